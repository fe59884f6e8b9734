Option Strict On
Option Explicit On

Imports System.Web

''' <summary>
''' Stores the visitor's name and address in a persistent "UserInfo" cookie with subkeys, refills
''' the form from it on each first visit, and lets the visitor remove it.
''' </summary>
Public Class LongCookie
	Inherits System.Web.UI.Page
	Protected WithEvents litMessage As System.Web.UI.WebControls.Literal
	Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button
	Protected WithEvents butOK As System.Web.UI.WebControls.Button
	Protected WithEvents txtZIP As System.Web.UI.WebControls.TextBox
	Protected WithEvents txtFirstName As System.Web.UI.WebControls.TextBox
	Protected WithEvents drpState As System.Web.UI.WebControls.DropDownList
	Protected WithEvents txtCity As System.Web.UI.WebControls.TextBox
	Protected WithEvents txtLastName As System.Web.UI.WebControls.TextBox
	Protected WithEvents txtStreet As System.Web.UI.WebControls.TextBox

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
		' On postback the controls already hold the posted values, so the cookie is read only on
		' the first request.
		If IsPostBack Then
		Else
			' This reports whether the browser type supports cookies, not whether this visitor has
			' them enabled.
			If Request.Browser.Cookies = True Then
				If Request.Cookies("UserInfo") Is Nothing Then
					litMessage.Text = "Please enter your name and address, then click OK."
				Else
					' Read cookie.
					Dim cookie As HttpCookie = Request.Cookies("UserInfo")
					' Populate controls.
					txtFirstName.Text = cookie("FirstName")
					txtLastName.Text = cookie("LastName")
					txtStreet.Text = cookie("Street")
					txtCity.Text = cookie("City")
					' When no item matches the stored State value, FindByValue gives Nothing and
					' IndexOf yields -1.
					drpState.SelectedIndex = drpState.Items.IndexOf(drpState.Items.FindByValue(cookie("State")))
					txtZIP.Text = cookie("ZIP")

					' Update expiration date.
					cookie.Expires = Date.Now.AddDays(1)
					' The browser does not send expiry back, so the cookie must be re-added to the
					' response for the one-day sliding renewal to reach it.
					Response.Cookies.Add(cookie)

					litMessage.Text = "To change your address information, " & _
					  "enter the new information below and click OK."
				End If
			Else
				litMessage.Text = "Your browser does not accept cookies."
			End If
		End If
	End Sub

	Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
		' Indexing Response.Cookies adds an empty "UserInfo" cookie if none is there, and an
		' expiry of now makes the browser discard its stored copy.
		Response.Cookies("UserInfo").Expires = Date.Now
	End Sub

	Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
		' Create a new cookie and initialize values.
		Dim cookie As New HttpCookie("UserInfo")
		cookie("FirstName") = txtFirstName.Text
		cookie("LastName") = txtLastName.Text
		cookie("Street") = txtStreet.Text
		cookie("City") = txtCity.Text
		cookie("State") = drpState.SelectedItem.Value
		cookie("ZIP") = txtZIP.Text
		cookie.Expires = Date.Now.AddDays(1)
		Response.Cookies.Add(cookie)
	End Sub
End Class
