<%@ WebService Language="C#" Class="LUHNChecker" %>
// Stand-in for the card-number check service at secure.cdyne.com, which can't be reached from here:
// CheckCC answers the card type from the issuer prefix and the Luhn mod-10 check of the number.
using System;
using System.Web.Services;

[WebService(Namespace = "http://ws.cdyne.com/")]
public class LUHNChecker : WebService
{
	[WebMethod]
	public ReturnIndicator CheckCC(string CardNumber)
	{
		ReturnIndicator result = new ReturnIndicator();
		result.CardType = CardType(CardNumber);
		result.CardValid = PassesLuhn(CardNumber);
		return result;
	}

	static string CardType(string number)
	{
		if (number.StartsWith("4"))
			return "VISA";
		if (number.Length >= 2 && String.CompareOrdinal(number, 0, "51", 0, 2) >= 0 && String.CompareOrdinal(number, 0, "55", 0, 2) <= 0)
			return "MASTERCARD";
		if (number.StartsWith("34") || number.StartsWith("37"))
			return "AMEX";
		if (number.StartsWith("6011"))
			return "DISCOVER";
		return "UNKNOWN";
	}

	// From the rightmost digit, every second digit is doubled (less 9 when over 9); the sum must end in 0.
	static bool PassesLuhn(string number)
	{
		if (number == null || number.Length == 0)
			return false;
		int sum = 0;
		for (int i = 0; i < number.Length; i++)
		{
			char c = number[number.Length - 1 - i];
			if (c < '0' || c > '9')
				return false;
			int digit = c - '0';
			if (i % 2 == 1)
			{
				digit *= 2;
				if (digit > 9)
					digit -= 9;
			}
			sum += digit;
		}
		return sum % 10 == 0;
	}
}

public class ReturnIndicator
{
	public string CardType;
	public bool CardValid;
}
