' Client proxy for the diagnostics SOAP service, where each remote operation has a blocking call
' plus a Begin/End pair for asynchronous use. LogError sends an error report made of system,
' subsystem, serial number, host, error type and message characters, and returns the service's
' string reply. StoreFile uploads a byte array and an extension under an integer error ID. Every
' call goes through the inherited Invoke, BeginInvoke and EndInvoke against the Url set in the
' constructor.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WELMETEC_Diagnostics
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ErrorSoap", [Namespace]:="http://tempuri.org/WelmetecDiagnostics/Error")>  _
    Public Class [Error]
        Inherits WS.SoapCookieHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Default endpoint, on the host of the host setting (WS.GetHost); callers can assign Url
            ' after construction to reach another server.
            Me.Url = WS.URLReplace("http://203.0.113.10/WelmetecDiagnostics/Error.asmx")
        End Sub
        
        ''' <summary>
        ''' The action URI and the request and response namespaces in this attribute must match the
        ''' service's contract, and the argument array below must list values in the parameter order
        ''' shown.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WelmetecDiagnostics/Error/LogError", RequestNamespace:="http://tempuri.org/WelmetecDiagnostics/Error", ResponseNamespace:="http://tempuri.org/WelmetecDiagnostics/Error", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogError(ByVal System As String, ByVal SubSystem As String, ByVal SerialNumber As String, ByVal Host As String, ByVal ErrorType As String, ByVal Msg() As Char) As String
            ' Invoke returns the response values as an array, and element 0 holds the single
            ' string result, converted with CType.
            Dim results() As Object = Me.Invoke("LogError", New Object() {System, SubSystem, SerialNumber, Host, ErrorType, Msg})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback runs on completion, and
        ''' asyncState comes back through the returned IAsyncResult, which must later be passed to
        ''' EndLogError to get the reply.
        ''' </summary>
        Public Function BeginLogError(ByVal System As String, ByVal SubSystem As String, ByVal SerialNumber As String, ByVal Host As String, ByVal ErrorType As String, ByVal Msg() As Char, ByVal callback As Global.System.AsyncCallback, ByVal asyncState As Object) As Global.System.IAsyncResult
            Return Me.BeginInvoke("LogError", New Object() {System, SubSystem, SerialNumber, Host, ErrorType, Msg}, callback, asyncState)
        End Function
        
        Public Function EndLogError(ByVal asyncResult As Global.System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WelmetecDiagnostics/Error/StoreFile", RequestNamespace:="http://tempuri.org/WelmetecDiagnostics/Error", ResponseNamespace:="http://tempuri.org/WelmetecDiagnostics/Error", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub StoreFile(ByVal ErrorID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal file() As Byte, ByVal ext As String)
            Me.Invoke("StoreFile", New Object() {ErrorID, file, ext})
        End Sub
        
        Public Function BeginStoreFile(ByVal ErrorID As Integer, ByVal file() As Byte, ByVal ext As String, ByVal callback As Global.System.AsyncCallback, ByVal asyncState As Object) As Global.System.IAsyncResult
            Return Me.BeginInvoke("StoreFile", New Object() {ErrorID, file, ext}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns no value, but it takes the IAsyncResult from BeginStoreFile and waits for that
        ''' request to finish.
        ''' </summary>
        Public Sub EndStoreFile(ByVal asyncResult As Global.System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
    
End Namespace
