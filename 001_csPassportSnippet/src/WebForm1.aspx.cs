using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace csPassportSnippet
{
	/// <summary>
	/// Summary description for WebForm1.
	/// </summary>
	public class WebForm1 : System.Web.UI.Page
	{
			
		public WebForm1()
		{
		}
	
		protected System.Web.UI.WebControls.Button butSignOut;
		
		
		private void Page_Load(object sender, System.EventArgs e)
		{
		}

		#region Web Form Designer generated code
		protected override void OnInit(EventArgs e)
		{
			//
			// CODEGEN: This call is required by the ASP.NET Web Form Designer.
			//
			InitializeComponent();
			
			base.OnInit(e);
		}
		
		/// <summary>
		/// Required method for Designer support - do not modify
		/// the contents of this method with the code editor.
		/// </summary>
		private void InitializeComponent()
		{    
			this.butSignOut.Click += new System.EventHandler(this.butSignOut_Click);
			this.Load += new System.EventHandler(this.Page_Load);
		}
		#endregion

		/// <summary>
		/// Setting Expires to the current time makes the browser discard each cookie. They must be
		/// set before the redirect so they travel with its response.
		/// </summary>
		private void butSignOut_Click(object sender, System.EventArgs e)
		{
		
			//delete all cookies
			Response.Cookies["MSPProf"].Expires = DateTime.Now;
			Response.Cookies["MSPAuth"].Expires = DateTime.Now;
			Response.Cookies["MSPSecAuth"].Expires = DateTime.Now;
			Response.Cookies["MSPProfC"].Expires = DateTime.Now;
			Response.Cookies["MSPConsent"].Expires = DateTime.Now;
			
			// Redirect ends the response here, so no code after this line runs.
			Response.Redirect("UserInfo.aspx");			
		}
		
	}
}
