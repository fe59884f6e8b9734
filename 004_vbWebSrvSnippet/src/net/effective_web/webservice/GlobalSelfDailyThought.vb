' Client for a SOAP RPC service with four parameterless operations: version, about text, today's
' quote and today's thought. Each operation has a blocking call through Invoke, plus a Begin/End
' pair through BeginInvoke and EndInvoke. All of them return the response's Result element as an
' untyped Object. Callers must convert that Object themselves, as WebForm1 does by assigning the
' quote straight to a label. The constructor sets the endpoint before any call can be made.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace net.effective_web.webservice

    ''' <summary>
    ''' Each operation here is marked RPC style, which is SOAP-encoded by default, so messages are
    ''' named after the operation in the message namespace rather than wrapped as document literal.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="GlobalSelfSoapBinding", [Namespace]:="http://tempuri.org/wsdl/")>  _
    Public Class GlobalSelfDailyThought
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol

        '''<remarks/>
        Public Sub New()
            MyBase.New
            ' Every new instance starts at this plain HTTP endpoint, or at the appSettings value
            ' named after the class when it is set.
            Me.Url = "http://webservice.effective-web.net/globalself/GlobalSelfDailyThought.ASP"
            ' Keyed by the fully qualified class name, root namespace included.
            Dim urlSetting As String = System.Configuration.ConfigurationSettings.AppSettings("vbWebSrvSnippet.net.effective_web.webservice.GlobalSelfDailyThought")
            If Not urlSetting Is Nothing Then Me.Url = urlSetting
        End Sub

        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tempuri.org/action/GlobalSelf.getVersion", RequestNamespace:="http://tempuri.org/message/", ResponseNamespace:="http://tempuri.org/message/")>  _
        Public Function getVersion() As <System.Xml.Serialization.SoapElementAttribute("Result")> Object
            ' New Object(-1) {} is an empty argument array, since the operation takes no
            ' parameters. The first slot of the results holds the Result element.
            Dim results() As Object = Me.Invoke("getVersion", New Object(-1) {})
            Return results(0)
        End Function

        '''<remarks/>
        Public Function BegingetVersion(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once. The callback runs when the reply arrives and gets asyncState back
            ' through IAsyncResult.AsyncState.
            Return Me.BeginInvoke("getVersion", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndgetVersion(ByVal asyncResult As System.IAsyncResult) As Object
            ' Pass only the IAsyncResult from BegingetVersion on this instance. EndInvoke blocks
            ' until the reply arrives and rethrows any SOAP fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tempuri.org/action/GlobalSelf.getAbout", RequestNamespace:="http://tempuri.org/message/", ResponseNamespace:="http://tempuri.org/message/")>  _
        Public Function getAbout() As <System.Xml.Serialization.SoapElementAttribute("Result")> Object
            ' Invoke locates the method's SoapRpcMethod attribute by this name string, so renaming
            ' the function without changing the string breaks the call.
            Dim results() As Object = Me.Invoke("getAbout", New Object(-1) {})
            Return results(0)
        End Function

        '''<remarks/>
        Public Function BegingetAbout(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getAbout", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndgetAbout(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tempuri.org/action/GlobalSelf.getTodaysQuote", RequestNamespace:="http://tempuri.org/message/", ResponseNamespace:="http://tempuri.org/message/")>  _
        Public Function getTodaysQuote() As <System.Xml.Serialization.SoapElementAttribute("Result")> Object
            ' WebForm1 calls this synchronously on the first load of its page, so a slow or
            ' failing endpoint delays or aborts that page.
            Dim results() As Object = Me.Invoke("getTodaysQuote", New Object(-1) {})
            Return results(0)
        End Function

        '''<remarks/>
        Public Function BegingetTodaysQuote(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getTodaysQuote", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndgetTodaysQuote(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function

        '''<remarks/>
        <System.Web.Services.Protocols.SoapRpcMethodAttribute("http://tempuri.org/action/GlobalSelf.getTodaysThought", RequestNamespace:="http://tempuri.org/message/", ResponseNamespace:="http://tempuri.org/message/")>  _
        Public Function getTodaysThought() As <System.Xml.Serialization.SoapElementAttribute("Result")> Object
            ' Same empty-argument pattern as the other operations; only the operation name and the
            ' action differ.
            Dim results() As Object = Me.Invoke("getTodaysThought", New Object(-1) {})
            Return results(0)
        End Function

        '''<remarks/>
        Public Function BegingetTodaysThought(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("getTodaysThought", New Object(-1) {}, callback, asyncState)
        End Function

        '''<remarks/>
        Public Function EndgetTodaysThought(ByVal asyncResult As System.IAsyncResult) As Object
            ' The Result value comes back as Object with no conversion, and the caller decides how
            ' to treat it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
    End Class

End Namespace
