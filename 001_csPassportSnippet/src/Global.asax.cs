/*
 * Hooks into the ASP.NET application lifecycle, leaving most handlers empty. Its only active code
 * runs when Passport authenticates a request, writing the signed-in user's profile fields,
 * HTML-encoded, straight into the response.
 */
using System;
using System.ComponentModel;
using System.Web;
using System.Web.Security;
using System.Web.SessionState;

namespace csPassportSnippet
{
	/// <summary>
	/// Summary description for Global.
	/// </summary>
	public class Global : System.Web.HttpApplication
	{

		public Global()
		{
			// The designer method called here is empty, so construction sets up nothing.
			InitializeComponent();
		}	
		

		protected void Application_Start(Object sender, EventArgs e)
		{

		}
 
		protected void Session_Start(Object sender, EventArgs e)
		{

		}

		protected void Application_BeginRequest(Object sender, EventArgs e)
		{

		}

		protected void Application_EndRequest(Object sender, EventArgs e)
		{

		}

		protected void Application_AuthenticateRequest(Object sender, EventArgs e)
		{

		}

		protected void Application_Error(Object sender, EventArgs e)
		{

		}

		protected void Session_End(Object sender, EventArgs e)
		{

		}

		protected void Application_End(Object sender, EventArgs e)
		{

		}
		
		/// <summary>
		/// ASP.NET binds this by name to the Passport authentication module's Authenticate event,
		/// which fires during request authentication, before the page runs.
		/// </summary>
		protected void PassportAuthentication_OnAuthenticate(Object sender, PassportAuthenticationEventArgs e)
		{
			// Anonymous requests write nothing.
			if (e.Identity.IsAuthenticated)
			{
				// Each profile value is HTML-encoded so markup in profile data shows as text.
				Response.Write("Name: " + HttpUtility.HtmlEncode(e.Identity["FirstName"]) + " " + HttpUtility.HtmlEncode(e.Identity["LastName"]) + "<br>");
				Response.Write("Address: " + HttpUtility.HtmlEncode(e.Identity["City"]) + "    " + HttpUtility.HtmlEncode(e.Identity["PostalCode"]) + "<br>");
				Response.Write("Email: " + HttpUtility.HtmlEncode(e.Identity["PreferredEmail"]) + "<br>");
				// The identity's Name is the value labelled as the Passport ID.
				Response.Write("Passport ID: " + HttpUtility.HtmlEncode(e.Identity.Name) + "<br>");
			}
		}
		
		#region Web Form Designer generated code
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
		}
		#endregion
	}
}
