<%@ WebService Language="C#" Class="GlobalSelfDailyThought" %>
// Stand-in for the daily-quote service at webservice.effective-web.net, which can't be reached from
// here: getTodaysQuote answers, as an RPC call, one quote of a short list chosen by today's date.
using System;
using System.Web.Services;
using System.Web.Services.Protocols;
using System.Xml.Serialization;

public class GlobalSelfDailyThought : WebService
{
	static readonly string[] Quotes = {
		"Well begun is half done. (Aristotle)",
		"Knowing yourself is the beginning of all wisdom. (Aristotle)",
		"The journey of a thousand miles begins with one step. (Lao Tzu)",
		"Nothing is so difficult but that it may be found out by seeking. (Terence)",
		"He who has a why to live can bear almost any how. (Nietzsche)",
		"Do what you can, with what you have, where you are. (Theodore Roosevelt)",
		"Patience is bitter, but its fruit is sweet. (Rousseau)"
	};

	[WebMethod]
	[SoapRpcMethod("http://tempuri.org/action/GlobalSelf.getTodaysQuote", RequestNamespace = "http://tempuri.org/message/", ResponseNamespace = "http://tempuri.org/message/")]
	[return: SoapElement("Result")]
	public string getTodaysQuote()
	{
		return Quotes[DateTime.Today.DayOfYear % Quotes.Length];
	}
}
