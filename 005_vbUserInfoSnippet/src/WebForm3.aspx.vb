Option Strict On
Option Explicit On

Imports System.Web

Public Class CookieXML
	Inherits System.Web.UI.Page
	Protected WithEvents txtStreet As System.Web.UI.WebControls.TextBox
	Protected WithEvents drpState As System.Web.UI.WebControls.DropDownList
	Protected WithEvents txtZIP As System.Web.UI.WebControls.TextBox
	Protected WithEvents butOK As System.Web.UI.WebControls.Button
	Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button
	Protected WithEvents litMessage As System.Web.UI.WebControls.Literal
	Protected WithEvents txtLastName As System.Web.UI.WebControls.TextBox
	Protected WithEvents txtFirstName As System.Web.UI.WebControls.TextBox
	Protected WithEvents txtCity As System.Web.UI.WebControls.TextBox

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
		If IsPostBack Then
		Else
			' Create a cookie if it does not exist.
			If Request.Browser.Cookies = True Then
				If Request.Cookies("UserID") Is Nothing Then
					litMessage.Text = "Please enter your name and address, then click OK."
				Else
					' Read cookie.
					Dim cookie As HttpCookie = Request.Cookies("UserID")
					' Call routine to populate controls.
					Call GetUserInfo(cookie.Value)
					' Update expiration date.
					Response.Cookies("UserID").Value = Request.Cookies("UserID").Value
					Response.Cookies("UserID").Expires = Date.Now.AddDays(30)

					litMessage.Text = "To change your address information, " & _
					  "enter the new information below and click OK."
				End If
			Else
				litMessage.Text = "Your browser does not accept cookies."
			End If
		End If
	End Sub

	Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
		Response.Cookies("UserID").Expires = Date.Now
	End Sub

	Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click

		Dim cookie As HttpCookie

		cookie = Request.Cookies("UserID")
		If cookie Is Nothing Then
			' Create a new cookie.
			cookie = New HttpCookie("UserID", _
			  System.Guid.NewGuid.ToString())
		End If
		' Update expiration date and send the cookie.
		cookie.Expires = Date.Now.AddDays(30)
		Response.Cookies.Add(cookie)

		' Update the XML file, one visitor at a time.
		SyncLock GetType(CookieXML)
			Call SetUserInfo(cookie.Value)
		End SyncLock
	End Sub


	Function GetUserData() As DataSet
		' Read the XML file into a new DataSet.
		Dim appDir As String = Server.MapPath(Request.ApplicationPath)
		Dim ds As New DataSet()
		ds.ReadXmlSchema(appDir & "\UserInfo.xsd")
		ds.ReadXml(appDir & "\UserInfo.xml")
		Return ds
	End Function

	Sub GetUserInfo(ByVal UserID As String)
		Dim ds As DataSet = GetUserData()
		Dim dr As DataRow = ds.Tables("User").Rows.Find(UserID)
		If dr Is Nothing Then
			' The user was not found in the XML file. 
			' There is nothing to do.
		Else
			' The user was found. Update the controls.
			txtFirstName.Text = CStr(dr.Item("FirstName"))
			txtLastName.Text = CStr(dr.Item("LastName"))
			txtStreet.Text = CStr(dr.Item("Street"))
			txtCity.Text = CStr(dr.Item("City"))
			drpState.SelectedIndex = drpState.Items.IndexOf(drpState.Items.FindByText(CStr(dr.Item("State"))))
			txtZIP.Text = CStr(dr.Item("ZIP"))
		End If
	End Sub

	Sub SetUserInfo(ByVal UserID As String)

		Dim appDir As String = Server.MapPath(Request.ApplicationPath)
		Dim ds As DataSet = GetUserData()

		Dim dr As DataRow = ds.Tables("User").Rows.Find(UserID)
		If dr Is Nothing Then
			' This is a new user. Add a new record.
			dr = ds.Tables("User").NewRow()
			dr.Item("ID") = UserID
			ds.Tables("User").Rows.Add(dr)
		End If
		' Update the values from the controls.
		dr.Item("FirstName") = txtFirstName.Text
		dr.Item("LastName") = txtLastName.Text
		dr.Item("Street") = txtStreet.Text
		dr.Item("City") = txtCity.Text
		dr.Item("State") = drpState.SelectedItem.Text
		dr.Item("ZIP") = txtZIP.Text
		dr.Item("ID") = UserID
		' Save the data to the file.
		ds.WriteXml(appDir & "\UserInfo.xml")
	End Sub
End Class
