Imports System.IO
Imports System.Net
Imports Xunit

''' <summary>005 and 008: the same three cookie jobs under each part's page names.</summary>
Public Class UserPrefsTests

    <Theory>
    <InlineData("http://127.0.0.1:8005/WebForm1.aspx")>
    <InlineData("http://127.0.0.1:8008/WebForm1.aspx")>
    Public Sub LastVisitIsStoredShownAndRemoved(page As String)
        Dim session As New WebSession()
        Assert.StartsWith("This is your first visit.", session.GetPage(page))
        Dim stored As String = session.Cookies.GetCookies(New Uri(page))("LastVisit1").Value
        Assert.StartsWith("You last visited this page: " & WebUtility.HtmlEncode(stored), session.GetPage(page))
        session.PostBack(page, "butRemoveCookie")
        Assert.Null(session.Cookies.GetCookies(New Uri(page))("LastVisit1"))
    End Sub

    <Theory>
    <InlineData("http://127.0.0.1:8005/WebForm2.aspx")>
    <InlineData("http://127.0.0.1:8008/LongCookie.aspx")>
    Public Sub LongCookieKeepsTheAddressAndFillsTheFormLater(page As String)
        Dim session As New WebSession()
        session.PostBack(page, "butOK", Address("Ann"))
        Assert.Contains("FirstName=Ann", session.Cookies.GetCookies(New Uri(page))("UserInfo").Value)
        AssertFormFilled(session.GetPage(page), "Ann")
        ' The later visit renews the cookie with its values.
        AssertFormFilled(session.GetPage(page), "Ann")
    End Sub

    <Theory>
    <InlineData("http://127.0.0.1:8005/WebForm3.aspx", "005_vbUserInfoSnippet")>
    <InlineData("http://127.0.0.1:8008/CookieXML.aspx", "008_vbUserPrefsSnippet")>
    Public Sub CookieXmlKeepsOneRowForEachUser(page As String, part As String)
        Dim session As New WebSession()
        session.PostBack(page, "butOK", Address("Ann"))
        Dim userID As String = session.Cookies.GetCookies(New Uri(page))("UserID").Value
        Assert.Equal({"Ann"}, FirstNamesStored(part, userID))
        AssertFormFilled(session.GetPage(page), "Ann")
        session.PostBack(page, "butOK", Address("Bob"))
        Assert.Equal({"Bob"}, FirstNamesStored(part, userID))
    End Sub

    Private Shared Function Address(firstName As String) As String()
        Return {"txtFirstName", firstName, "txtLastName", "Lee", "txtStreet", "Main", "txtCity", "Reno", "drpState", "NY", "txtZIP", "89501"}
    End Function

    Private Shared Sub AssertFormFilled(html As String, firstName As String)
        Assert.Contains("value=""" & firstName & """ name=""txtFirstName""", html)
        Assert.Contains("value=""Reno"" name=""txtCity""", html)
        Assert.Contains("<option selected=""selected"" value=""NY"">NY</option>", html)
        Assert.Contains("<option value=""CA"">CA</option>", html)
    End Sub

    Private Shared Function FirstNamesStored(part As String, userID As String) As String()
        Dim file As String = Path.Combine(AppContext.BaseDirectory, "..", "..", "..", "..", "..", part, "src", "UserInfo.xml")
        Return XDocument.Load(file).Descendants("User").Where(Function(u) u.Element("ID").Value = userID).Select(Function(u) u.Element("FirstName").Value).ToArray()
    End Function
End Class
