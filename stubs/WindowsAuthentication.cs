// Stand-in for IIS's Windows sign-in, which Mono does not have (its WindowsAuthenticationModule is
// not implemented). It signs in whoever an HTTP Basic Authorization header names, without checking
// a password, and asks for credentials on every 401 answer. start.sh builds it into 006's bin/.
using System;
using System.Security.Principal;
using System.Text;
using System.Web;

namespace WindowsAuthStub
{
	public class BasicSignInModule : IHttpModule
	{
		public void Init(HttpApplication application)
		{
			application.AuthenticateRequest += new EventHandler(SignIn);
			application.EndRequest += new EventHandler(AskForCredentials);
		}

		public void Dispose()
		{
		}

		private void SignIn(object sender, EventArgs e)
		{
			HttpContext context = ((HttpApplication)sender).Context;
			string header = context.Request.Headers["Authorization"];
			if (header == null || !header.StartsWith("Basic "))
				return;
			string credentials = Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim()));
			string name = credentials.Split(':')[0];
			context.User = new GenericPrincipal(new GenericIdentity(name, "Basic"), new string[0]);
		}

		private void AskForCredentials(object sender, EventArgs e)
		{
			HttpResponse response = ((HttpApplication)sender).Response;
			if (response.StatusCode == 401)
				response.AppendHeader("WWW-Authenticate", "Basic");
		}
	}
}
