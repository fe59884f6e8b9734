Imports System.Net
Imports Xunit

''' <summary>003: the user-info page and its sign-out button.</summary>
Public Class PassportTests
    Private Const Page As String = "http://127.0.0.1:8003/UserInfo.aspx"

    <Fact>
    Public Sub UserInfoShowsAnAnonymousVisitor()
        Dim html As String = New WebSession().GetPage(Page)
        Assert.Contains("<span id=""spnAuthenticated"">False</span>", html)
        Assert.Contains("<span id=""spnUserName""></span>", html)
    End Sub

    <Fact>
    Public Sub SignOutExpiresThePassportCookiesAndGoesBackToUserInfo()
        Dim session As New WebSession()
        Dim names() As String = {"MSPProf", "MSPAuth", "MSPSecAuth", "MSPProfC", "MSPConsent"}
        For Each name As String In names
            session.Cookies.Add(New Cookie(name, "signed-in", "/", "127.0.0.1"))
        Next
        Dim response = session.PostBack(Page, "butSignOut")
        Assert.Equal(HttpStatusCode.Found, response.StatusCode)
        Assert.EndsWith("UserInfo.aspx", response.Headers.Location.ToString())
        For Each name As String In names
            Assert.Null(session.Cookies.GetCookies(New Uri(Page))(name))
        Next
    End Sub
End Class
