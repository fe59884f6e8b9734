/*
 * Application class whose handlers all have empty bodies, so application start and end, session
 * start and end, each request, authentication and errors get no custom handling here.
 */
using System;
using System.Web;
using System.Web.SessionState;

namespace vbWinAuthSnippet {
	public partial class Global: HttpApplication {

		public Global() {
			// The method it calls is empty, so construction sets nothing up.
			InitializeComponent();
		}

		private void InitializeComponent() {}

		public void Application_Start(object sender, EventArgs e) {}
		public void Session_Start(object sender, EventArgs e) {}
		public void Application_BeginRequest(object sender, EventArgs e) {}
		public void Application_AuthenticateRequest(object sender, EventArgs e) {}
		public void Application_Error(object sender, EventArgs e) {}
		public void Session_End(object sender, EventArgs e) {}
		public void Application_End(object sender, EventArgs e) {}
	}
}
