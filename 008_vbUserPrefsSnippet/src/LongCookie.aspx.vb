Imports System.Web

Public Class LongCookie
    Inherits System.Web.UI.Page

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
        ' Only display old values during request and not postback
        If IsPostBack Then Exit Sub
        ' We want to set a persistent cookie with the user's preferences only if 
        ' the user's browser supports cookies.
        If Request.Browser.Cookies Then
            ' Check to see if the cookie exists.  If so, get it.
            Dim userData As HttpCookie
            If Request.Cookies("UserInfo") Is Nothing Then
                litMessage.Text = _
                  "Please enter your name and address, then click " & _
                  "OK."
            Else
                ' If so, then display values from cookie.
                userData = Request.Cookies("UserInfo")
                txtFirstName.Text = userData("FirstName")
                txtLastName.Text = userData("LastName")
                txtStreet.Text = userData("Street")
                txtCity.Text = userData("City")
                drpState.SelectedIndex = drpState.Items.IndexOf(drpState.Items.FindByValue(userData("State")))
                txtZIP.Text = userData("ZIP")
                ' and set the expiration date another 30 days in the future
                userData.Expires = DateTime.Now.AddDays(30)
                Response.Cookies.Add(userData)
                litMessage.Text = _
                  "To change your address information, enter the " & _
                  "new information below and click OK."
            End If
        Else
            ' Inform user that cookie is not set.
            litMessage.Text = "Your browser does not accept cookies."
        End If
    End Sub

    Protected WithEvents litMessage As System.Web.UI.WebControls.Literal
    Protected WithEvents butOK As System.Web.UI.WebControls.Button
    Protected WithEvents txtZIP As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtFirstName As System.Web.UI.WebControls.TextBox
    Protected WithEvents drpState As System.Web.UI.WebControls.DropDownList
    Protected WithEvents txtLastName As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtStreet As System.Web.UI.WebControls.TextBox
    Protected WithEvents txtCity As System.Web.UI.WebControls.TextBox
    Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button

    Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
        Response.Cookies("UserInfo").Expires = DateTime.Now
    End Sub

    Private Sub butOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butOK.Click
        ' Save user information to a persistent cookie.
        Dim userData As New HttpCookie("UserInfo")

        ' Populate cookie.
        userData("FirstName") = txtFirstName.Text
        userData("LastName") = txtLastName.Text
        userData("Street") = txtStreet.Text
        userData("City") = txtCity.Text
        userData("State") = drpState.SelectedItem.Value
        userData("ZIP") = txtZIP.Text

        ' Make the cookie persistent for 30 days.
        userData.Expires = DateTime.Now.AddDays(30)
        ' Set cookie in browser.
        Response.Cookies.Add(userData)
    End Sub

End Class
