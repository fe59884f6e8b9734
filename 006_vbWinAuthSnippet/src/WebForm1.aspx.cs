using System;
using System.ComponentModel;
using System.Runtime.CompilerServices;
using System.Web;
using System.Web.SessionState;
using System.Web.UI;
using System.Web.UI.WebControls;
using System.Web.UI.HtmlControls;

namespace vbWinAuthSnippet {
	public partial class WebForm1: Page
	{
		public WebForm1()
		{
			Init += new EventHandler(Page_Init);
			Load += new EventHandler(Page_Load);
		}

		private HtmlGenericControl _spnAuthenticationType;
		private HtmlGenericControl _spnAuthenticated;
		private HtmlGenericControl _spnUserName;

		protected virtual HtmlGenericControl spnAuthenticationType
		{
			get
			{
                return this._spnAuthenticationType;
			}
			// Synchronized locks on this page instance for the duration of the set. The getter
			// takes no lock.
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._spnAuthenticationType = value;
			}
		}

		protected virtual HtmlGenericControl spnAuthenticated
		{
			get
			{
				return this._spnAuthenticated;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._spnAuthenticated = value;
			}
		}

		protected virtual HtmlGenericControl spnUserName
		{
			get
			{
				return this._spnUserName;
			}
			[MethodImpl(MethodImplOptions.Synchronized)]
			set
			{
				this._spnUserName = value;
			}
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

		/// <summary>
		/// InnerText HTML-encodes the text, so a name containing markup is shown literally rather
		/// than rendered. The spans must already be assigned when Load runs, or these lines throw.
		/// </summary>
		private void Page_Load(object sender, EventArgs e)
		{
			spnAuthenticated.InnerText = User.Identity.IsAuthenticated.ToString();
			spnUserName.InnerText = User.Identity.Name;
			spnAuthenticationType.InnerText = User.Identity.AuthenticationType;
		}
	}
}
