Imports System.Web.UI.WebControls
Imports vbWebSrvSnippet.net.effective_web.webservice

Public Class WebForm1
    Inherits System.Web.UI.Page

    ''' <summary>
    ''' These field names must match the control IDs in the markup, or the controls are not bound to
    ''' them.
    ''' </summary>
    Protected WithEvents lblMsg As System.Web.UI.WebControls.Label
    Protected WithEvents lblQuote As System.Web.UI.WebControls.Label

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
        'Put user code to initialize the page here
        If (Not IsPostBack) Then
            Dim quote As Object
            Dim myGlSlQuote As New GlobalSelfDailyThought
            quote = myGlSlQuote.getTodaysQuote()
            ' quote is an Object, so it is converted to a string at run time.
            lblQuote.Text = quote
        End If

    End Sub

    Protected WithEvents butCheck As System.Web.UI.WebControls.Button
    Protected WithEvents txtNumber As System.Web.UI.WebControls.TextBox

    Private Sub butCheck_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles butCheck.Click

        Dim cCheck As New com.cdyne.secure.LUHNChecker
        Dim cRes As com.cdyne.secure.ReturnIndicator
        ' Each click makes a blocking call and passes the text unchanged.
        cRes = cCheck.CheckCC(txtNumber.Text)
        ' The result reads as the card type, then True or False.
        lblMsg.Text = cRes.CardType & " " & cRes.CardValid.ToString()

    End Sub

End Class
