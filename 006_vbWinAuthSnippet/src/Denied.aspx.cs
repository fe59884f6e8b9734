/*
 * Serves a page with no logic of its own: the constructor hooks Page_Init and Page_Load, Init runs
 * the empty InitializeComponent, and Load does nothing.
 */
using System;
using System.ComponentModel;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace vbWinAuthSnippet {
	public class Denied: Page {
		public Denied() {
			// Hooked in the constructor so both run in the page lifecycle, Init before Load.
			Init += new EventHandler(Page_Init);
			Load += new EventHandler(Page_Load);
		}

#region "Designer Generated Code"

		private void InitializeComponent()
		{
		}

#endregion

		private void Page_Init(object sender, EventArgs e)
		{
			//CODEGEN: This call is required by the ASP.NET Web Form Designer.
			InitializeComponent();
		}

		private void Page_Load(object sender, EventArgs e)
		{

		}
	}
}
