' Client for an auto-complete SOAP service with two operations, Lookup and ID, each offered as a
' blocking call and as a Begin/End pair. The constructor sets a default endpoint, which a caller
' can overwrite through Url before the first call. Every method passes its arguments by position
' in an object array to the inherited Invoke or BeginInvoke, then takes the first element of the
' reply. LookupType and LookupMethod values are passed through unchanged.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AutoComplete
    
    <System.ComponentModel.DesignerCategoryAttribute("code")>  _
    <System.Web.Services.WebServiceBindingAttribute(Name:="AutoCompleteSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete")>  _
    <System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class AutoComplete
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' MyBase.New runs first, so the assignment to Url overrides whatever default the base
        ''' construction left.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://webserver.example/WELMETEC_eTrack_ws/AutoComplete.asmx"
        End Sub
        
        ''' <summary>
        ''' Sends the prefix, type, method and count, followed by two each of Integer, String and
        ''' Date extras. Date is a value type, so d1 and d2 are always sent, and a caller passing
        ''' Nothing sends Date.MinValue.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete/Lookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Lookup(ByVal prefixText As String, ByVal type As LookupType, ByVal method As LookupMethod, ByVal count As Integer, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String, ByVal d1 As Date, ByVal d2 As Date) As String()
            Dim results() As Object = Me.Invoke("Lookup", New Object() {prefixText, type, method, count, i1, i2, s1, s2, d1, d2})
            ' This CType succeeds only if the reply is already a String array. A Nothing reply
            ' stays Nothing, so callers should check for Nothing as well as for zero length.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The array order here must match the blocking Lookup, because the values are bound by
        ''' position.
        ''' </summary>
        Public Function BeginLookup(ByVal prefixText As String, ByVal type As LookupType, ByVal method As LookupMethod, ByVal count As Integer, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String, ByVal d1 As Date, ByVal d2 As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Lookup", New Object() {prefixText, type, method, count, i1, i2, s1, s2, d1, d2}, callback, asyncState)
        End Function
        
        Public Function EndLookup(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Sends the value with the same type and the Integer and String extras that Lookup uses,
        ''' but with no count, method or dates.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete/ID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ID(ByVal value As String, ByVal type As LookupType, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String) As Object
            Dim results() As Object = Me.Invoke("ID", New Object() {value, type, i1, i2, s1, s2})
            ' Converting to Object changes nothing, so the caller gets whatever object the reply
            ' held and must test its type itself.
            Return CType(results(0),Object)
        End Function
        
        Public Function BeginID(ByVal value As String, ByVal type As LookupType, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ID", New Object() {value, type, i1, i2, s1, s2}, callback, asyncState)
        End Function
        
        Public Function EndID(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object)
        End Function
    End Class
End Namespace
