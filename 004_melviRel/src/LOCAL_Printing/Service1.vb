' Client-side SOAP proxy for a printing web service that prints a part quantity label or a
' warehouse location label. Each remote operation is offered as a blocking call plus a Begin/End
' pair for asynchronous use. All three forms route through the base protocol's Invoke, BeginInvoke
' and EndInvoke, passing the operation name and an object array whose order must match the
' server's parameter order. The server's Boolean reply comes back as the first element of the
' results array.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace LOCAL_Printing
       
    ''' <summary>
    ''' The binding name and namespace here, and the SOAP action URIs on each method, must agree
    ''' with the server's service description for requests to be matched to operations.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="Service1Soap", [Namespace]:="http://tempuri.org/Printing/Service1"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class Service1
        Inherits WS.SoapCookieHttpClientProtocol
        
        Public Sub New()
            MyBase.New()
            ' This default points at the host of the host setting (WS.GetHost); callers set Url before
            ' calling to reach another print server.
            Me.Url = WS.URLReplace("http://localhost/Printing/Printing.asmx")
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Printing/Service1/PartQTYLabel", RequestNamespace:="http://tempuri.org/Printing/Service1", ResponseNamespace:="http://tempuri.org/Printing/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PartQTYLabel(ByVal strPartNumber As String, ByVal dblQTY As Double, ByVal strPONumber As String, ByVal strUserName As String) As Boolean
            ' Arguments are positional, and because the parameter style is Wrapped, results(0)
            ' holds the unwrapped Boolean return value.
            Dim results() As Object = Me.Invoke("PartQTYLabel", New Object() {strPartNumber, dblQTY, strPONumber, strUserName})
            Return CType(results(0), Boolean)
        End Function
        
        Public Function BeginPartQTYLabel(ByVal strPartNumber As String, ByVal dblQTY As Double, ByVal strPONumber As String, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback runs when the reply arrives, and asyncState comes back
            ' unchanged through IAsyncResult.AsyncState.
            Return Me.BeginInvoke("PartQTYLabel", New Object() {strPartNumber, dblQTY, strPONumber, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndPartQTYLabel(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Must be given the IAsyncResult from BeginPartQTYLabel; it waits for the reply and
            ' rethrows any fault raised by the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/Printing/Service1/PrintWHLocation", RequestNamespace:="http://tempuri.org/Printing/Service1", ResponseNamespace:="http://tempuri.org/Printing/Service1", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PrintWHLocation(ByVal strWarehouseLocationName As String) As Boolean
            Dim results() As Object = Me.Invoke("PrintWHLocation", New Object() {strWarehouseLocationName})
            Return CType(results(0), Boolean)
        End Function
        
        Public Function BeginPrintWHLocation(ByVal strWarehouseLocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' LocationName is sent alone as the single positional argument, mirroring the blocking
            ' PrintWHLocation call.
            Return Me.BeginInvoke("PrintWHLocation", New Object() {strWarehouseLocationName}, callback, asyncState)
        End Function
        
        Public Function EndPrintWHLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function
    End Class
    
End Namespace
