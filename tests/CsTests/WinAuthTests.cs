using System;
using System.Net;
using System.Net.Http.Headers;
using System.Text;
using Xunit;

namespace CsTests
{
	/// <summary>006: who is signed in, and the page for refused access.</summary>
	public class WinAuthTests
	{
		const string Page = "http://127.0.0.1:8006/WebForm1.aspx";

		[Fact]
		public void SignedInUserSeesTheirName()
		{
			var session = new WebSession();
			session.Client.DefaultRequestHeaders.Authorization = new AuthenticationHeaderValue("Basic", Convert.ToBase64String(Encoding.UTF8.GetBytes("alice:secret")));
			string html = session.GetPage(Page).EnsureSuccessStatusCode().Content.ReadAsStringAsync().Result;
			Assert.Contains("<span id=\"spnAuthenticated\">True</span>", html);
			Assert.Contains("<span id=\"spnUserName\">alice</span>", html);
			Assert.Contains("<span id=\"spnAuthenticationType\">Basic</span>", html);
		}

		[Fact]
		public void VisitorWithoutCredentialsIsRefusedWithTheDeniedPage()
		{
			var response = new WebSession().GetPage(Page);
			Assert.Equal(HttpStatusCode.Unauthorized, response.StatusCode);
			Assert.Equal("Basic", response.Headers.WwwAuthenticate.ToString());
			Assert.Contains("Access denied", response.Content.ReadAsStringAsync().Result);
		}
	}
}
