using System;
using System.Net;
using Xunit;

namespace CsTests
{
	/// <summary>001: the sign-out button.</summary>
	public class PassportTests
	{
		const string Page = "http://127.0.0.1:8001/UserInfo.aspx";

		[Fact]
		public void SignOutExpiresThePassportCookiesAndGoesToUserInfo()
		{
			var session = new WebSession();
			string[] names = { "MSPProf", "MSPAuth", "MSPSecAuth", "MSPProfC", "MSPConsent" };
			foreach (string name in names)
				session.Cookies.Add(new Cookie(name, "signed-in", "/", "127.0.0.1"));
			var response = session.PostBack(Page, "butSignOut");
			Assert.Equal(HttpStatusCode.Found, response.StatusCode);
			Assert.EndsWith("UserInfo.aspx", response.Headers.Location.ToString());
			foreach (string name in names)
				Assert.Null(session.Cookies.GetCookies(new Uri(Page))[name]);
		}
	}
}
