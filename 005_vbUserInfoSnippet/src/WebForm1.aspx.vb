Option Strict On
Option Explicit On

Imports System.Web

Public Class WebForm1
	Inherits System.Web.UI.Page
	Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button

#Region " Web Form Designer Generated Code "

	'This call is required by the Web Form Designer.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()

	End Sub

	Private Sub Page_Init(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Init
		'CODEGEN: This method call is required by the Web Form Designer
		'Do not modify it using the code editor.
		InitializeComponent()
	End Sub

#End Region

	Private Sub Page_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
		If Request.Browser.Cookies = True Then
			If Request.Cookies("LastVisit1") Is Nothing Then
				Dim cookie As New HttpCookie("LastVisit1", Date.Now.ToString)
				cookie.Expires = Date.Now.AddDays(1)
				Response.Cookies.Add(cookie)
				Response.Write("This is your first visit.")
			Else
				Dim cookie As HttpCookie = Request.Cookies("LastVisit1")
				Response.Write("You last visited this page: " & Server.HtmlEncode(cookie.Value))
				Response.Cookies("LastVisit1").Value = Now.ToString
				Response.Cookies("LastVisit1").Expires = Date.Now.AddDays(1)
			End If
		Else
			Response.Write("Your browser does not accept cookies.")
		End If
	End Sub

	Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
		Response.Cookies("LastVisit1").Expires = Date.Now
	End Sub
End Class
