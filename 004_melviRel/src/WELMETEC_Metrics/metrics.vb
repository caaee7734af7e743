' A SOAP client proxy for a metrics web service: two connection checks and a call that reports a
' response time for a device. Each operation comes three ways: a blocking call through Invoke, and
' a Begin/End pair that runs it asynchronously. End must get the IAsyncResult returned by the
' matching Begin. All calls use the endpoint held in Url.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Metrics

    ''' <summary>
    ''' The binding namespace matches the namespace in each method's SOAP action and
    ''' request/response namespaces, so these must be changed together.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="metricsSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts"), _
     System.ComponentModel.DesignerCategory("code"), _
     System.Diagnostics.DebuggerStepThrough()> _
    Public Class metrics
        Inherits WS.SoapCookieHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' Callers can assign a different Url after construction, before the first call.
            Me.Url = "http://metrics-server.example/service/metrics.asmx"
        End Sub

        ''' <summary>
        ''' Wrapped literal style sends the arguments as child elements of one element named after
        ''' the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TestConnection", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function TestConnection() As Boolean
            ' The empty array means no arguments. Invoke returns the response values in order, so
            ' element 0 is the return value.
            Dim results() As Object = Me.Invoke("TestConnection", New Object(-1) {})
            Return CType(results(0), Boolean)
        End Function

        Public Function BeginTestConnection(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TestConnection", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndTestConnection(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke waits for the call started by BeginTestConnection and rethrows any failure
            ' from it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Boolean)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TestConnection2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function TestConnection2() As String
            Dim results() As Object = Me.Invoke("TestConnection2", New Object(-1) {})
            ' A missing string result stays Nothing and is not turned into an empty string.
            Return CType(results(0), String)
        End Function

        Public Function BeginTestConnection2(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TestConnection2", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndTestConnection2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/ReportResponseTime", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub ReportResponseTime(ByVal msTaken As Integer, ByVal DeviceUID As String)
            ' Invoke matches the array to the method's parameters by position, so msTaken must
            ' come before DeviceUID. The operation returns nothing, so the result is ignored.
            Me.Invoke("ReportResponseTime", New Object() {msTaken, DeviceUID})
        End Sub

        Public Function BeginReportResponseTime(ByVal msTaken As Integer, ByVal DeviceUID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array must use the same order as in ReportResponseTime.
            Return Me.BeginInvoke("ReportResponseTime", New Object() {msTaken, DeviceUID}, callback, asyncState)
        End Function

        Public Sub EndReportResponseTime(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
    End Class
End Namespace
