Imports System.Drawing
Imports System.Web.UI
Imports System.Web.UI.WebControls
Imports System.Web.Security

Public Class WebForm1
    Inherits System.Web.UI.Page

#Region " Web Form Designer Generated Code "

    Protected WithEvents spnAuthenticationType As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents butSignOut As System.Web.UI.WebControls.Button
    Protected WithEvents spnUserName As System.Web.UI.HtmlControls.HtmlGenericControl
    Protected WithEvents spnAuthenticated As System.Web.UI.HtmlControls.HtmlGenericControl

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
        'Put user code to initialize the page here
        spnAuthenticated.InnerText = User.Identity.IsAuthenticated
        spnUserName.InnerText = User.Identity.Name
        spnAuthenticationType.InnerText = User.Identity.AuthenticationType

        Dim args As PassportAuthenticationEventArgs
        ' CType passes Nothing through but throws InvalidCastException if the session holds
        ' another type.
        args = CType(Session("PassportArgs"), PassportAuthenticationEventArgs)
    End Sub

    Private Sub butSignOut_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butSignOut.Click

        'To sign a user out in Passport-authenticated applications, expire the Passport cookies
        Response.Cookies("MSPProf").Expires = Now
        Response.Cookies("MSPAuth").Expires = Now
        Response.Cookies("MSPSecAuth").Expires = Now
        Response.Cookies("MSPProfC").Expires = Now
        Response.Cookies("MSPConsent").Expires = Now

        'Display the default page
        Response.Redirect("UserInfo.aspx")

    End Sub

End Class
