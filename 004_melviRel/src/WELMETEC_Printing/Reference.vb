' A SOAP client proxy for a printing service, plus the XML data types it exchanges. Class printing
' sets its endpoint Url in the constructor and exposes each service operation three ways. A
' synchronous method passes the operation name and an argument array to the inherited Invoke and
' casts the first result element. A Begin method starts the same call asynchronously, and the
' matching End method, given that IAsyncResult, returns the cast result.
' GCP_SubmitPrintJob_Response derives from the abstract aApiModel, and XmlInclude attributes let
' the serializer recognise that derived type.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Printing
    
    ''' <summary>
    ''' XmlInclude of aApiModel lets the serializer handle types derived from it in messages of this
    ''' proxy.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(aApiModel)),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="printingSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/printing"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class printing
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' The endpoint is fixed here, but Url is assignable, so callers can point an instance at
        ''' another server before calling.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/printing.asmx"
        End Sub

        ''' <summary>
        ''' This sets the SOAP action and namespaces for document/literal wrapped style: the request
        ''' element is named after the operation, with parameters as children, so names must match
        ''' the service contract exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/printing/GCP_GetPrinters", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GCP_GetPrinters() As GCP_Printer()
            ' New Object(-1) {} has upper bound -1, which makes an empty array: this operation
            ' sends no parameters.
            Dim results() As Object = Me.Invoke("GCP_GetPrinters", New Object(-1) {})
            ' Element 0 holds the return value; an empty response casts to Nothing rather than to
            ' an empty array.
            Return CType(results(0),GCP_Printer())
        End Function
        
        ''' <summary>
        ''' Starts the call without blocking; callback runs on completion with asyncState passed
        ''' through, and the result must be collected with EndGCP_GetPrinters.
        ''' </summary>
        Public Function BeginGCP_GetPrinters(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GCP_GetPrinters", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass the IAsyncResult returned by BeginGCP_GetPrinters; results are read and cast
        ''' exactly as in the synchronous method.
        ''' </summary>
        Public Function EndGCP_GetPrinters(ByVal asyncResult As System.IAsyncResult) As GCP_Printer()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GCP_Printer())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/printing/GCP_GetPrinters_ByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GCP_GetPrinters_ByLocation(<System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LocationID As System.Nullable(Of Integer)) As GCP_Printer()
            ' A Nothing LocationID is boxed as Nothing in the argument array.
            Dim results() As Object = Me.Invoke("GCP_GetPrinters_ByLocation", New Object() {LocationID})
            Return CType(results(0),GCP_Printer())
        End Function
        
        Public Function BeginGCP_GetPrinters_ByLocation(ByVal LocationID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GCP_GetPrinters_ByLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndGCP_GetPrinters_ByLocation(ByVal asyncResult As System.IAsyncResult) As GCP_Printer()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GCP_Printer())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/printing/GCP_SubmitPrintJob_Document", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GCP_SubmitPrintJob_Document(ByVal DocumentID As Integer, ByVal DocumentTemplateID As Integer, ByVal PrinterID As String, ByVal Username As String) As GCP_SubmitPrintJob_Response
            ' Array order must match the operation's parameter order, e.g. DocumentID 12 and
            ' DocumentTemplateID 3 swapped would print the wrong template.
            Dim results() As Object = Me.Invoke("GCP_SubmitPrintJob_Document", New Object() {DocumentID, DocumentTemplateID, PrinterID, Username})
            Return CType(results(0),GCP_SubmitPrintJob_Response)
        End Function
        
        Public Function BeginGCP_SubmitPrintJob_Document(ByVal DocumentID As Integer, ByVal DocumentTemplateID As Integer, ByVal PrinterID As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GCP_SubmitPrintJob_Document", New Object() {DocumentID, DocumentTemplateID, PrinterID, Username}, callback, asyncState)
        End Function
        
        Public Function EndGCP_SubmitPrintJob_Document(ByVal asyncResult As System.IAsyncResult) As GCP_SubmitPrintJob_Response
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),GCP_SubmitPrintJob_Response)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/printing/TestPrint", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function TestPrint() As Object
            Dim results() As Object = Me.Invoke("TestPrint", New Object(-1) {})
            Return CType(results(0),Object)
        End Function
        
        Public Function BeginTestPrint(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TestPrint", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndTestPrint(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object)
        End Function
    End Class
    
    ''' <summary>
    ''' A printer entry; id is a String, the same type as the PrinterID parameter of
    ''' GCP_SubmitPrintJob_Document.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/printing"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class GCP_Printer
        
        Public displayName As String
        
        Public id As String
    End Class
    
    ''' <summary>
    ''' Abstract base with no members; XmlInclude lets a GCP_SubmitPrintJob_Response typed as
    ''' aApiModel serialize with its own fields.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/printing"),  _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(GCP_SubmitPrintJob_Response)),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public MustInherit Class aApiModel
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/printing"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class GCP_SubmitPrintJob_Response
        Inherits aApiModel
        
        ''' <summary>
        ''' Fields missing from the response XML keep their defaults: False, 0 and Nothing.
        ''' </summary>
        Public success As Boolean
        
        Public errorCode As Integer
        
        Public message As String
    End Class
    
End Namespace
