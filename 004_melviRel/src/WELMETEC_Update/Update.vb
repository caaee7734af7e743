' Client proxy for a SOAP service with five operations, each offered as a blocking call plus a
' Begin/End pair for asynchronous use. Every method puts its arguments into an object array in
' parameter order and passes it, with the operation name, to the inherited Invoke or BeginInvoke.
' It then casts the first element of the result array to String. The constructor fixes the
' endpoint, which callers can change through Url before a call. The per-method attributes supply
' the SOAPAction and namespaces for literal, wrapped messages, so they must match the service
' description.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace WELMETEC_Update

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members, DesignerCategory("code")
    ''' opens the class in the code editor rather than a designer, and the binding name and
    ''' namespace pick the service binding this proxy speaks.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="UpdateSoap", [Namespace]:="http://tempuri.org/WebUpdate/WebUpdates")> _
    Public Class Update
        Inherits WS.SoapCookieHttpClientProtocol

        ''' <summary>
        ''' The base constructor runs first, so the Url assigned next overrides any default it sets;
        ''' every new instance starts on this one endpoint.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://appserver.example/WebUpdate/Update.asmx"
        End Sub

        ''' <summary>
        ''' The SOAPAction URI and the request and response namespaces must equal the server's; with
        ''' Wrapped style the three arguments travel as child elements of a GetFile element, named
        ''' after the parameters, so renaming a parameter changes the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebUpdate/WebUpdates/GetFile", RequestNamespace:="http://tempuri.org/WebUpdate/WebUpdates", ResponseNamespace:="http://tempuri.org/WebUpdate/WebUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetFile(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String) As String
            ' The array order must follow the parameter order of the attributed method, because
            ' the inherited Invoke pairs values with parameters by position.
            Dim results() As Object = Me.Invoke("GetFile", New Object() {strDeviceCode, strDeviceID, strPath})
            ' The return value is element zero; if it is Nothing, CType to String passes Nothing
            ' through rather than throwing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Starts the same GetFile request without blocking; the returned IAsyncResult must later
        ''' go to EndGetFile, which yields the string.
        ''' </summary>
        Public Function BeginGetFile(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetFile", New Object() {strDeviceCode, strDeviceID, strPath}, callback, asyncState)
        End Function

        Public Function EndGetFile(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebUpdate/WebUpdates/GetUrl", RequestNamespace:="http://tempuri.org/WebUpdate/WebUpdates", ResponseNamespace:="http://tempuri.org/WebUpdate/WebUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetUrl(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String) As String
            Dim results() As Object = Me.Invoke("GetUrl", New Object() {strDeviceCode, strDeviceID, strPath})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetUrl(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUrl", New Object() {strDeviceCode, strDeviceID, strPath}, callback, asyncState)
        End Function

        Public Function EndGetUrl(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebUpdate/WebUpdates/GetLatestVersionNumber", RequestNamespace:="http://tempuri.org/WebUpdate/WebUpdates", ResponseNamespace:="http://tempuri.org/WebUpdate/WebUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetLatestVersionNumber() As String
            ' New Object(-1) {} has an upper bound of -1, i.e. zero elements, so the request
            ' carries an empty wrapper element with no parameters.
            Dim results() As Object = Me.Invoke("GetLatestVersionNumber", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetLatestVersionNumber(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLatestVersionNumber", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetLatestVersionNumber(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebUpdate/WebUpdates/GetUrl2", RequestNamespace:="http://tempuri.org/WebUpdate/WebUpdates", ResponseNamespace:="http://tempuri.org/WebUpdate/WebUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetUrl2() As String
            Dim results() As Object = Me.Invoke("GetUrl2", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetUrl2(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUrl2", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetUrl2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WebUpdate/WebUpdates/GetFile2", RequestNamespace:="http://tempuri.org/WebUpdate/WebUpdates", ResponseNamespace:="http://tempuri.org/WebUpdate/WebUpdates", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetFile2() As String
            ' The name passed to Invoke must equal the name of the method that carries the SOAP
            ' attribute, since that is where the inherited Invoke finds its message settings.
            Dim results() As Object = Me.Invoke("GetFile2", New Object(-1) {})
            Return CType(results(0), String)
        End Function

        Public Function BeginGetFile2(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetFile2", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndGetFile2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function
    End Class

End Namespace
