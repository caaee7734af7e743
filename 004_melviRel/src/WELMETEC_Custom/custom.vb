' Client-side proxy for a SOAP web service. Each remote operation is offered as a blocking method
' plus a Begin/End pair for asynchronous use, and all of them go through the inherited Invoke,
' BeginInvoke and EndInvoke. Callers construct the class, optionally reassign Url, then call
' either the blocking method or Begin followed by End with the IAsyncResult it returned. Arguments
' travel as an Object array in the service's parameter order. Replies come back as an Object array
' whose element 0 is the return value and whose later elements carry ByRef outputs. The class
' declares no fields of its own, so only inherited settings such as Url are shared between calls.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Custom
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these methods, and DesignerCategory "code"
    ''' keeps the class out of the visual designer. The binding name and namespace must agree with
    ''' those used in each SoapDocumentMethod attribute below.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="customSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/custom")>  _
    Public Class custom
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Url is set once here, so pointing the proxy at another server means assigning Url after
        ''' construction and before the first call.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/custom.asmx"
        End Sub
        
        ''' <summary>
        ''' The action URI and namespaces must match what the server expects, or the request is
        ''' rejected. Literal use with Wrapped style puts the parameters inside one element named
        ''' after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/GetLease", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLease(ByVal serialNumber As String) As System.Data.DataSet
            ' The array order must follow the remote parameter order, because values are matched
            ' by position.
            Dim results() As Object = Me.Invoke("GetLease", New Object() {serialNumber})
            ' If element 0 is Nothing, CType yields Nothing rather than an empty DataSet. Any
            ' other type raises InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetLease(ByVal serialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The returned IAsyncResult must later be handed to EndGetLease to obtain the DataSet
            ' and any fault the call raised.
            Return Me.BeginInvoke("GetLease", New Object() {serialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits for the call if it has not finished, so calling this too early blocks
        ''' the caller.
        ''' </summary>
        Public Function EndGetLease(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/GetNotFoundLease", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNotFoundLease() As System.Data.DataSet
            ' New Object(-1) {} has upper bound -1, so the array is empty and the operation is
            ' sent with no parameters.
            Dim results() As Object = Me.Invoke("GetNotFoundLease", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNotFoundLease(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNotFoundLease", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetNotFoundLease(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/SerialLookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SerialLookup(ByVal partialSerial As String, ByVal partNumber As String) As System.Data.DataSet
            ' Two arguments in order, partialSerial then partNumber. Swapping them still compiles
            ' but sends each value under the other parameter's position.
            Dim results() As Object = Me.Invoke("SerialLookup", New Object() {partialSerial, partNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginSerialLookup(ByVal partialSerial As String, ByVal partNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SerialLookup", New Object() {partialSerial, partNumber}, callback, asyncState)
        End Function
        
        Public Function EndSerialLookup(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/SerialFind", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SerialFind(ByVal incorrectSerial As String, ByVal partNumber As String) As System.Data.DataSet
            ' This has the same positional layout as SerialLookup: incorrectSerial first,
            ' partNumber second.
            Dim results() As Object = Me.Invoke("SerialFind", New Object() {incorrectSerial, partNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginSerialFind(ByVal incorrectSerial As String, ByVal partNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SerialFind", New Object() {incorrectSerial, partNumber}, callback, asyncState)
        End Function
        
        Public Function EndSerialFind(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/GetLookups", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLookups() As System.Data.DataSet
            ' This is an empty argument array, as with GetNotFoundLease.
            Dim results() As Object = Me.Invoke("GetLookups", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetLookups(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLookups", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetLookups(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' strMessage is ByRef. The caller's value is sent to the server, and on return the
        ''' variable is replaced with the server's message, so a caller relying on its old value
        ''' loses it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/Lookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Lookup(ByVal strPrmNames() As String, ByVal strPrmValues() As String, ByVal strCommandName As String, ByRef strMessage As String) As System.Data.DataSet
            ' The two arrays are passed as they stand. The pairing of strPrmNames(i) with
            ' strPrmValues(i) is up to the server, not checked here.
            Dim results() As Object = Me.Invoke("Lookup", New Object() {strPrmNames, strPrmValues, strCommandName, strMessage})
            ' The ByRef output arrives as element 1, after the DataSet return value in element 0.
            ' For example, a reply {dataSet, "ok"} sets strMessage to "ok" and returns dataSet.
            strMessage = CType(results(1),String)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Here strMessage is ByVal because the async start cannot write back. The updated message
        ''' is delivered only through EndLookup's ByRef parameter.
        ''' </summary>
        Public Function BeginLookup(ByVal strPrmNames() As String, ByVal strPrmValues() As String, ByVal strCommandName As String, ByVal strMessage As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Lookup", New Object() {strPrmNames, strPrmValues, strCommandName, strMessage}, callback, asyncState)
        End Function
        
        Public Function EndLookup(ByVal asyncResult As System.IAsyncResult, ByRef strMessage As String) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The message must be read before returning, because the results array is not kept
            ' after this method ends.
            strMessage = CType(results(1),String)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The base64Binary data type means the byte array crosses the wire as base64 text inside
        ''' the XML element and is decoded back into bytes on receipt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/custom/GetFormattedPictureFromUrl", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetFormattedPictureFromUrl(ByVal imageUrl As String, ByVal desiredWidth As Integer, ByVal desiredHeight As Integer) As <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> Byte()
            ' desiredWidth and desiredHeight are boxed into the Object array as Integers, in that
            ' order after imageUrl.
            Dim results() As Object = Me.Invoke("GetFormattedPictureFromUrl", New Object() {imageUrl, desiredWidth, desiredHeight})
            Return CType(results(0),Byte())
        End Function
        
        Public Function BeginGetFormattedPictureFromUrl(ByVal imageUrl As String, ByVal desiredWidth As Integer, ByVal desiredHeight As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same three arguments in the same order as the blocking call, followed by the
            ' callback and state that are passed through to BeginInvoke.
            Return Me.BeginInvoke("GetFormattedPictureFromUrl", New Object() {imageUrl, desiredWidth, desiredHeight}, callback, asyncState)
        End Function
        
        Public Function EndGetFormattedPictureFromUrl(ByVal asyncResult As System.IAsyncResult) As Byte()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is cast straight to Byte(). A Nothing reply returns Nothing, so callers
            ' should check before reading its Length.
            Return CType(results(0),Byte())
        End Function
    End Class
    
End Namespace
