Public Class [Global]
	Inherits System.Web.HttpApplication

	Private components As System.ComponentModel.IContainer

	Sub New()
		InitializeComponent()
	End Sub

	Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

	Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
	End Sub

#Region " Web Form Designer Generated Code "

	'NOTE: The following procedure is required by the Web Form Designer
	'DO NOT MODIFY it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container()
	End Sub

#End Region

End Class
