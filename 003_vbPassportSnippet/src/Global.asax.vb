Imports System.Web
Imports System.Web.SessionState
Imports System.Web.Security

Public Class [Global]
	Inherits System.Web.HttpApplication

#Region " Component Designer Generated Code "

	Public Sub New()
		MyBase.New()

		'This call is required by the Component Designer.
		InitializeComponent()

		'Add any initialization after the InitializeComponent() call
	End Sub

	'Required by the Component Designer
	Private components As System.ComponentModel.IContainer

	'NOTE: The following procedure is required by the Component Designer
	'It can be modified using the Component Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		components = New System.ComponentModel.Container
	End Sub

#End Region

#Region " Member Variables "

	''' <summary>
	''' Set only by the authenticate handler below on this application instance; cleared at the
	''' start of each request, so it stays Nothing unless this request is authenticated.
	''' </summary>
	Private m_PassportArgs As Object


#End Region

#Region " Application Events "

	Sub Application_Start(ByVal sender As Object, ByVal e As EventArgs)
		' Fires when the application is started

	End Sub

	Sub Session_Start(ByVal sender As Object, ByVal e As EventArgs)
		' Fires when the session is started

		Session("PassportArgs") = m_PassportArgs

	End Sub

	Sub Application_BeginRequest(ByVal sender As Object, ByVal e As EventArgs)
		' Fires at the beginning of each request
		m_PassportArgs = Nothing
	End Sub

	Sub Application_AuthenticateRequest(ByVal sender As Object, ByVal e As EventArgs)
		' Fires upon attempting to authenticate the use

	End Sub

	Sub Application_Error(ByVal sender As Object, ByVal e As EventArgs)
		' Fires when an error occurs
	End Sub

	Sub Session_End(ByVal sender As Object, ByVal e As EventArgs)
		' Fires when the session ends

	End Sub

	Sub Application_End(ByVal sender As Object, ByVal e As EventArgs)
		' Fires when the application ends

	End Sub

#End Region

	''' <summary>
	''' ASP.NET binds this to the Passport module's Authenticate event by its name, so renaming
	''' it stops it from running.
	''' </summary>
	Private Sub PassportAuthentication_OnAuthenticate(ByVal sender As Object, ByVal e As System.Web.Security.PassportAuthenticationEventArgs)
		' Unauthenticated requests write nothing and leave the stored arguments empty.
		' Profile values are HTML-encoded because they go into the response as markup.
		If e.Identity.IsAuthenticated Then

			'In this sample, we are outputting minimal information just to show we are 
			'correctly authenticated.
			Response.Write("Name: " & HttpUtility.HtmlEncode(e.Identity("FirstName")) & " " & HttpUtility.HtmlEncode(e.Identity("LastName")) & "<br>")
			Response.Write("Address: " & HttpUtility.HtmlEncode(e.Identity("City")) & "    " & HttpUtility.HtmlEncode(e.Identity("PostalCode")) & "<br>")
			Response.Write("Email: " & HttpUtility.HtmlEncode(e.Identity("PreferredEmail")) & "<br>")
			Response.Write("Passport ID: " & HttpUtility.HtmlEncode(e.Identity.Name) & "<br>")

			m_PassportArgs = e
		End If
	End Sub

End Class
