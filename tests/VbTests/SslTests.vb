Imports System.Net
Imports Xunit

''' <summary>007: both pages over HTTPS.</summary>
Public Class SslTests

    <Fact>
    Public Sub DefaultPageAnswersOverHttps()
        Assert.Contains("HTTPS", New WebSession().GetPage("https://127.0.0.1:8007/Default.aspx"))
    End Sub

    <Fact>
    Public Sub SentDataComesBackOverHttps()
        Dim response = New WebSession().PostBack("https://127.0.0.1:8007/WebForm1.aspx", "butSend", "txtData", "secret")
        Assert.Equal(HttpStatusCode.OK, response.StatusCode)
        Assert.Contains("value=""secret"" name=""txtData""", response.Content.ReadAsStringAsync().Result)
    End Sub
End Class
