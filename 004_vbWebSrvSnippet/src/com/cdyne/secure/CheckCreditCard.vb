' Sends a card number to a document-literal SOAP operation and reads back a card type and a
' validity flag. CheckCC makes the call and blocks until it completes. BeginCheckCC and EndCheckCC
' split the same call so the caller is not blocked, and must be paired on one instance.
Imports System.Web.Services

Namespace com.cdyne.secure
<System.Diagnostics.DebuggerStepThroughAttribute(), _
 System.ComponentModel.DesignerCategoryAttribute("code"), _
 System.Web.Services.WebServiceBindingAttribute(Name:="LUHNCheckerSoap", [Namespace]:="http://ws.cdyne.com/")> _
Public Class LUHNChecker
    Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

    Public Sub New()
        MyBase.New()
        ' Every new instance starts at this endpoint, or at the appSettings value named after the
        ' class when it is set. Changing Url on an instance redirects only that instance.
        Me.Url = "https://secure.cdyne.com/creditcardverify/luhnchecker.asmx"
        ' The key includes the project's root namespace, so renaming the class or namespace drops
        ' any configured override without error.
        Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("vbWebSrvSnippet.com.cdyne.secure.LUHNChecker")
        If Not urlSetting Is Nothing Then Me.Url = urlSetting
    End Sub


    <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://ws.cdyne.com/CheckCC", RequestNamespace:="http://ws.cdyne.com/", ResponseNamespace:="http://ws.cdyne.com/", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
    Public Function CheckCC(ByVal CardNumber As String) As ReturnIndicator
        ' Invoke finds this method's attribute by the name string, so it must match the function
        ' name. A SOAP fault or transport error is thrown here instead of a result being returned.
        Dim results() As Object = Me.Invoke("CheckCC", New Object() {CardNumber})
        Return CType(results(0), ReturnIndicator)
    End Function

    Public Function BeginCheckCC(ByVal CardNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
        Return Me.BeginInvoke("CheckCC", New Object() {CardNumber}, callback, asyncState)
    End Function

    Public Function EndCheckCC(ByVal asyncResult As System.IAsyncResult) As ReturnIndicator
        ' Takes only the IAsyncResult from BeginCheckCC on this instance, and rethrows the call's
        ' failure.
        Dim results() As Object = Me.EndInvoke(asyncResult)
        Return CType(results(0), ReturnIndicator)
    End Function
End Class

''' <summary>
''' XmlSerializer fills these public fields from same-named response elements in this namespace.
''' </summary>
<System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://ws.cdyne.com/")> _
Public Class ReturnIndicator
    Public CardType As String


    Public CardValid As Boolean

End Class

End Namespace
