Imports Xunit

''' <summary>004: today's quote and the card check, through the stand-ins of stubs/.</summary>
Public Class WebServiceTests
    Private Const Page As String = "http://127.0.0.1:8004/WebForm1.aspx"

    <Fact>
    Public Sub FirstLoadShowsTodaysQuote()
        Assert.Matches("<span id=""lblQuote"">[^<]+</span>", New WebSession().GetPage(Page))
    End Sub

    <Fact>
    Public Sub ValidCardNumberShowsItsTypeAndTrue()
        Dim response = New WebSession().PostBack(Page, "butCheck", "txtNumber", "4111111111111111")
        Assert.Contains("<span id=""lblMsg"">VISA True</span>", response.Content.ReadAsStringAsync().Result)
    End Sub
End Class
