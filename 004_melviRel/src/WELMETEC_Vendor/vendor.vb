' Client proxy for a SOAP service with three operations: two without arguments that return
' DataSets, and one taking a name and returning a Double. Each operation has a blocking form and a
' Begin/End pair. All of them go through the inherited Invoke, BeginInvoke and EndInvoke with the
' operation name and an argument array, then cast the first result element. The constructor sets
' the endpoint address.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace WELMETEC_Vendor

    ''' <summary>
    ''' Binding name and namespace select the service binding; DebuggerStepThrough makes the
    ''' debugger step over these members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="vendorSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/vendor")> _
    Public Class vendor
        Inherits WS.SoapCookieHttpClientProtocol

        Public Sub New()
            MyBase.New
            ' Fixed endpoint; set Url on an instance before the first call to point it at another
            ' server.
            Me.Url = "http://appserver.example/WELMETEC_eTrack_ws/vendor.asmx"
        End Sub

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/vendor/VendorList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function VendorList() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("VendorList", New Object(-1) {})
            ' The DataSet is deserialized from the response XML; CType succeeds only if the first
            ' result element is a DataSet or Nothing.
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Function BeginVendorList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VendorList", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndVendorList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/vendor/VendorListOpen", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function VendorListOpen() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("VendorListOpen", New Object(-1) {})
            Return CType(results(0), System.Data.DataSet)
        End Function

        Public Function BeginVendorListOpen(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VendorListOpen", New Object(-1) {}, callback, asyncState)
        End Function

        Public Function EndVendorListOpen(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/vendor/GetVendorID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetVendorID(ByVal vendorName As String) As Double
            ' vendorName is the only argument, so the array has one element, and it must stay
            ' first to match the parameter.
            Dim results() As Object = Me.Invoke("GetVendorID", New Object() {vendorName})
            ' If the first element is Nothing, CType to Double gives 0 rather than throwing, so
            ' this method alone cannot tell a 0 result from a missing value.
            Return CType(results(0), Double)
        End Function

        Public Function BeginGetVendorID(ByVal vendorName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetVendorID", New Object() {vendorName}, callback, asyncState)
        End Function

        Public Function EndGetVendorID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same Nothing-to-0 conversion as in GetVendorID applies to the asynchronous
            ' result.
            Return CType(results(0), Double)
        End Function
    End Class

End Namespace
