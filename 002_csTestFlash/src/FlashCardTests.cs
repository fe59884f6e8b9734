/*
 * Runs a console self-test of FlashCardClass, and Main prints a success line only when
 * TestFlashCardClass returns true. The test shuffles a card across the full int range and checks
 * Answer against the sum of its numbers. It reshuffles and warns if either number repeats. It then
 * sets Operation to "-", "x" and "+" in turn and compares each Answer. Any mismatch prints an
 * error and clears the flag, but every check still runs.
 */
using System;
using csFlashCards;

namespace csTestFlash
{
    class FlashCardTests
    {
        [STAThread]
        static void Main(string[] args)
        {
            if (TestFlashCardClass())
                Console.WriteLine("Success: FlashCardClass passed unit tests.");
        }

        /// <summary>
        /// Unit test
        /// </summary>
        /// <returns>true if passed without error</returns>
        private static bool TestFlashCardClass()
        {
            FlashCardClass f1 = new FlashCardClass();
            if (f1 == null)
            {
                Console.WriteLine("FlashCardClass failed");
                return false;
            }
            //test default case where operation = +
            f1.Shuffle(int.MinValue, int.MaxValue);
            bool flag = true;
            int first = f1.FirstNumber;
            int second = f1.SecondNumber;
            //add with implicit conversion from int to double
            double d = first + second;
            if (d != f1.Answer())
            {
                Console.WriteLine("Error: Numbers don't add up!");
                flag = false;
            }
            // The second shuffle uses the same range, and a repeated number only prints a warning
            // without clearing the flag.
            f1.Shuffle(int.MinValue, int.MaxValue);
            if (first == f1.FirstNumber)
                Console.WriteLine("Warning: FirstNumber not unique after shuffle");
            if (second == f1.SecondNumber)
                Console.WriteLine("Warning: SecondNumber not unique after shuffle");

            // test other operations
            f1.Operation = "-";
            // No reshuffle happens between these checks, so each one relies on setting Operation
            // alone to change what Answer returns for the current numbers.
            if (f1.FirstNumber - f1.SecondNumber != f1.Answer())
            {
                Console.WriteLine("Error: - operator doesn't substract.");
                flag = false;
            }
            f1.Operation = "x";
            if (f1.FirstNumber * f1.SecondNumber != f1.Answer())
            {
                Console.WriteLine("Error: x operator doesn't multiply.");
                flag = false;
            }
            f1.Operation = "+";
            if (f1.FirstNumber + f1.SecondNumber != f1.Answer())
            {
                Console.WriteLine("Error: + operator doesn't add.");
                flag = false;
            }

            // The result is false if any of the four error checks failed, and warnings never
            // affect it.
            return flag;
        }
    }
}
