Imports System.Web

Public Class WebForm1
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
        ' We only want to set our cookie if the client supports cookies
        If Request.Browser.Cookies Then
            ' Check to see if our cookie exists
            Dim LastVisit As HttpCookie
            If Request.Cookies("LastVisit1") Is Nothing Then
                ' This is the first time we're setting our cookie
                ' Create the cookie object
                LastVisit = New HttpCookie("LastVisit1", Now.ToString)
                ' Set the Expires property 1 day from now
                LastVisit.Expires = DateTime.Now.AddDays(1)
                ' Add it to the client's cookie collection
                Response.Cookies.Add(LastVisit)
                Response.Write("This is your first visit.")
            Else
                LastVisit = Request.Cookies("LastVisit1")
                Response.Write("You last visited this page: " & Server.HtmlEncode(LastVisit.Value))
                Response.Cookies("LastVisit1").Value = Now.ToString
                Response.Cookies("LastVisit1").Expires = DateTime.Now.AddDays(1)

            End If
        Else
            Response.Write("Your browser does not accept cookies.")
        End If
    End Sub

    Protected WithEvents butRemoveCookie As System.Web.UI.WebControls.Button

    Private Sub butRemoveCookie_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butRemoveCookie.Click
        Response.Cookies("LastVisit1").Expires = DateTime.Now
    End Sub
End Class
