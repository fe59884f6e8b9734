using System;

namespace csFlashCards
{
	/// <summary>
	/// A flash card: two random numbers and the operation that joins them.
	/// </summary>
	public class FlashCardClass
	{
		// One generator per card, so each shuffle draws a new pair.
		private Random random = new Random();
		private int firstNumber;
		private int secondNumber;
		private string operation = "+";

		public FlashCardClass()
		{
		}

		public int FirstNumber
		{
			get { return firstNumber; }
		}

		public int SecondNumber
		{
			get { return secondNumber; }
		}

		/// <summary>
		/// "+" adds, "-" subtracts, "x" multiplies.
		/// </summary>
		public string Operation
		{
			get { return operation; }
			set { operation = value; }
		}

		public void Shuffle(int min, int max)
		{
			firstNumber = random.Next(min, max);
			secondNumber = random.Next(min, max);
		}

		/// <summary>
		/// Ordinary int arithmetic: an overflow wraps around, as in the caller's own sums.
		/// </summary>
		public int Answer()
		{
			unchecked
			{
				if (operation == "-")
					return firstNumber - secondNumber;
				if (operation == "x")
					return firstNumber * secondNumber;
				return firstNumber + secondNumber;
			}
		}
	}
}
