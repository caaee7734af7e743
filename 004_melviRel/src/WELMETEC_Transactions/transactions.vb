' Acts as a SOAP client for a transactions web service: each public method turns a call on this
' object into a document/literal request to the endpoint set in the constructor, and turns the
' reply back into a .NET value. Every operation comes as a blocking method plus a Begin/End pair
' for asynchronous use. Only the blocking method carries the SoapDocumentMethod attribute; the
' Begin method reaches that metadata through the operation name string it passes. Arguments travel
' in an object array whose order must follow the blocking method's parameter list, and element 0
' of the returned array holds the result, which each method converts with CType (one method
' returns it raw). The only state shared between calls is what the base class holds, such as Url,
' and each asynchronous call must be finished by passing its IAsyncResult to the matching End
' method, which is where service faults are thrown.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Transactions
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these wrappers instead of into them,
    ''' DesignerCategory("code") keeps the designer from opening the class as a visual component,
    ''' and WebServiceBinding names the SOAP binding that the attributed methods belong to. Every
    ''' method below reaches the network through the Invoke, BeginInvoke and EndInvoke members that
    ''' WS.SoapCookieHttpClientProtocol makes available.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="transactionsSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/transactions")>  _
    Public Class transactions
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Construction only sets the endpoint; no request is sent until one of the operations
        ''' below is called.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The endpoint is fixed here, so a caller that needs another server must assign Url on
            ' the instance before making a call, because the request is built from Url at call
            ' time.
            Me.Url = "http://etrack/WELMETEC_eTrack_ws/transactions.asmx"
        End Sub
        
        ''' <summary>
        ''' Wraps the SaveDiscrepancy operation. The attribute's first argument is the SOAPAction
        ''' the service dispatches on, and Wrapped plus Literal means the four arguments are written
        ''' as child elements of one SaveDiscrepancy element in the request namespace, with no SOAP
        ''' encoding. The Double returned is whatever number the service puts in its response.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SaveDiscrepancy", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDiscrepancy(ByVal dblDocumentID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strReason As String) As Double
            ' Invoke finds this class's method by the name in the string, so the string must match
            ' the VB method name exactly. Values are paired with parameters by position, not by
            ' name, so swapping dblPartID and dblQTY in the array would compile and send a part ID
            ' as the quantity.
            Dim results() As Object = Me.Invoke("SaveDiscrepancy", New Object() {dblDocumentID, dblPartID, dblQTY, strReason})
            ' Element 0 of the reply array holds the return value, and CType unboxes it to Double;
            ' if it were Nothing, VB would give 0 instead of throwing.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking and returns at once. The callback runs when the
        ''' reply arrives, and it may be Nothing if the caller waits on the returned IAsyncResult
        ''' instead. asyncState comes back unchanged through IAsyncResult.AsyncState.
        ''' </summary>
        Public Function BeginSaveDiscrepancy(ByVal dblDocumentID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strReason As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This method has no SOAP attribute of its own; passing the name SaveDiscrepancy makes
            ' BeginInvoke use the blocking method's attributes, so both paths send the same
            ' message.
            Return Me.BeginInvoke("SaveDiscrepancy", New Object() {dblDocumentID, dblPartID, dblQTY, strReason}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult that BeginSaveDiscrepancy returned on this same instance,
        ''' and it blocks if the reply has not arrived yet.
        ''' </summary>
        Public Function EndSaveDiscrepancy(ByVal asyncResult As System.IAsyncResult) As Double
            ' A SOAP fault or transport error from the asynchronous call is thrown here, so error
            ' handling belongs around this call rather than around BeginSaveDiscrepancy.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Converted the same way as in the blocking method, so both paths give the caller the
            ' same value.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Like SaveDiscrepancy, with two more trailing arguments, createdBy and DocumentDetailID,
        ''' sent under its own SaveDiscrepancy2 action, so the two are separate operations on the
        ''' wire. DocumentDetailID is an Integer while the other IDs are Double. Converting a Double
        ''' for it with CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4, and a value
        ''' above 2,147,483,647 throws OverflowException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SaveDiscrepancy2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SaveDiscrepancy2(ByVal dblDocumentID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strReason As String, ByVal createdBy As String, ByVal DocumentDetailID As Integer) As Double
            ' The six values follow the signature order. A createdBy of Nothing is left out of the
            ' request rather than sent as nil, because this string parameter has no IsNullable
            ' setting.
            Dim results() As Object = Me.Invoke("SaveDiscrepancy2", New Object() {dblDocumentID, dblPartID, dblQTY, strReason, createdBy, DocumentDetailID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' callback and asyncState stay on the client; only the first six parameters go into the
        ''' array that becomes the message.
        ''' </summary>
        Public Function BeginSaveDiscrepancy2(ByVal dblDocumentID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strReason As String, ByVal createdBy As String, ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SaveDiscrepancy2", New Object() {dblDocumentID, dblPartID, dblQTY, strReason, createdBy, DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same Double the blocking SaveDiscrepancy2 would. Call it once for each
        ''' BeginSaveDiscrepancy2 call.
        ''' </summary>
        Public Function EndSaveDiscrepancy2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Fetches a DataSet for a document identified by its name. The reply carries the DataSet's
        ''' own schema, so its tables and columns are whatever the service sends and are not fixed
        ''' by this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocument(ByVal strDocumentName As String) As System.Data.DataSet
            ' With no element-name attribute, the request element is named after the parameter,
            ' strDocumentName. Renaming this VB parameter would therefore change the message the
            ' service receives.
            Dim results() As Object = Me.Invoke("SalesOrderDocument", New Object() {strDocumentName})
            ' CType on a reference type passes Nothing through, so a missing DataSet reaches the
            ' caller as Nothing rather than as an exception.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the name string ties it to the blocking method's attribute, so the
        ''' action and namespaces match.
        ''' </summary>
        Public Function BeginSalesOrderDocument(ByVal strDocumentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocument", New Object() {strDocumentName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in and rethrows any fault. Callers must check the DataSet for
        ''' Nothing just as with the blocking call.
        ''' </summary>
        Public Function EndSalesOrderDocument(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Extends SalesOrderDocument with two Boolean flags, bLoadPickList and
        ''' bShowPickListWithDetail, which are sent as xs:boolean elements after the name. What the
        ''' flags select happens in the service; this method only forwards them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocument2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocument2(ByVal strDocumentName As String, ByVal bLoadPickList As Boolean, ByVal bShowPickListWithDetail As Boolean) As System.Data.DataSet
            ' The flags must stay in this order; because they share a type, swapping them would
            ' compile and silently invert their meaning.
            Dim results() As Object = Me.Invoke("SalesOrderDocument2", New Object() {strDocumentName, bLoadPickList, bShowPickListWithDetail})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The two flags go into the asynchronous message in the same order as in the blocking
        ''' call.
        ''' </summary>
        Public Function BeginSalesOrderDocument2(ByVal strDocumentName As String, ByVal bLoadPickList As Boolean, ByVal bShowPickListWithDetail As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocument2", New Object() {strDocumentName, bLoadPickList, bShowPickListWithDetail}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginSalesOrderDocument2 and gives the same DataSet, possibly Nothing.
        ''' </summary>
        Public Function EndSalesOrderDocument2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same single-name request as SalesOrderDocument under a different action,
        ''' SalesOrderDocumentByBin. The two calls differ only in the operation the service runs,
        ''' not in the request shape.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocumentByBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocumentByBin(ByVal strDocumentName As String) As System.Data.DataSet
            ' Only the name string is sent; if it is Nothing, the element is omitted, and the
            ' service then sees no name at all.
            Dim results() As Object = Me.Invoke("SalesOrderDocumentByBin", New Object() {strDocumentName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the ByBin lookup.
        ''' </summary>
        Public Function BeginSalesOrderDocumentByBin(ByVal strDocumentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocumentByBin", New Object() {strDocumentName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the ByBin call; faults surface here.
        ''' </summary>
        Public Function EndSalesOrderDocumentByBin(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an Integer LocationID to the ByBin lookup. A location held as Double elsewhere in
        ''' this class, such as dblLocationID, must be converted by the caller, with the rounding
        ''' and overflow rules of CInt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocumentByBinByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocumentByBinByLocation(ByVal strDocumentName As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Name first, location second, matching the parameter order the serializer uses.
            Dim results() As Object = Me.Invoke("SalesOrderDocumentByBinByLocation", New Object() {strDocumentName, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; LocationID travels in the same position as in the blocking call.
        ''' </summary>
        Public Function BeginSalesOrderDocumentByBinByLocation(ByVal strDocumentName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocumentByBinByLocation", New Object() {strDocumentName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet, or Nothing if the reply had none.
        ''' </summary>
        Public Function EndSalesOrderDocumentByBinByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The action string is split across lines with the &amp; _ continuation; the two pieces
        ''' are joined at compile time, so the split in mid-word does not change the value sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocumentByBinRequireLoca"& _ 
            "tion", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocumentByBinRequireLocation(ByVal strDocumentName As String) As System.Data.DataSet
            ' The string passed to Invoke is the VB method name in one piece, which is different
            ' from the way the attribute's action is written across two lines.
            Dim results() As Object = Me.Invoke("SalesOrderDocumentByBinRequireLocation", New Object() {strDocumentName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the RequireLocation lookup.
        ''' </summary>
        Public Function BeginSalesOrderDocumentByBinRequireLocation(ByVal strDocumentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocumentByBinRequireLocation", New Object() {strDocumentName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call started by BeginSalesOrderDocumentByBinRequireLocation.
        ''' </summary>
        Public Function EndSalesOrderDocumentByBinRequireLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asks the service for a count keyed by a document number string and returns it as an
        ''' Integer. The count is computed by the service; this client only converts the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PickableLinesRemaining", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PickableLinesRemaining(ByVal DocNumber As String) As Integer
            Dim results() As Object = Me.Invoke("PickableLinesRemaining", New Object() {DocNumber})
            ' CType unboxes to Integer, and a Nothing reply would become 0, which is
            ' indistinguishable from a real count of zero.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the number string is the only message content.
        ''' </summary>
        Public Function BeginPickableLinesRemaining(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickableLinesRemaining", New Object() {DocNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Gives the same Integer as PickableLinesRemaining once the reply is in.
        ''' </summary>
        Public Function EndPickableLinesRemaining(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Purchase-order counterpart of SalesOrderDocument, with the same single strDocumentName
        ''' element and a DataSet reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PurchaseOrderDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseOrderDocument(ByVal strDocumentName As String) As System.Data.DataSet
            ' One argument, so the array has a single element.
            Dim results() As Object = Me.Invoke("PurchaseOrderDocument", New Object() {strDocumentName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the purchase-order lookup.
        ''' </summary>
        Public Function BeginPurchaseOrderDocument(ByVal strDocumentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PurchaseOrderDocument", New Object() {strDocumentName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it and converts to DataSet.
        ''' </summary>
        Public Function EndPurchaseOrderDocument(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same request shape as PurchaseOrderDocument under the PurchaseOrderDocument2 action; the
        ''' choice between them is made only by the action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PurchaseOrderDocument2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseOrderDocument2(ByVal strDocumentName As String) As System.Data.DataSet
            ' The argument array is identical to PurchaseOrderDocument's; only the operation name
            ' differs.
            Dim results() As Object = Me.Invoke("PurchaseOrderDocument2", New Object() {strDocumentName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of PurchaseOrderDocument2.
        ''' </summary>
        Public Function BeginPurchaseOrderDocument2(ByVal strDocumentName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PurchaseOrderDocument2", New Object() {strDocumentName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet from the reply, or Nothing.
        ''' </summary>
        Public Function EndPurchaseOrderDocument2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a detail line to a transaction and returns a Double from the service. The IDs and
        ''' the quantity are all Double, so a quantity such as 2.5 is sent as is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddTransactionDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTransactionDetail(ByVal dblTransactionID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double) As Double
            ' Transaction, part, then quantity; since all three are Double, a wrong order here
            ' cannot be caught by the compiler.
            Dim results() As Object = Me.Invoke("AddTransactionDetail", New Object() {dblTransactionID, dblPartID, dblQTY})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AddTransactionDetail.
        ''' </summary>
        Public Function BeginAddTransactionDetail(ByVal dblTransactionID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddTransactionDetail", New Object() {dblTransactionID, dblPartID, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it; the Double is unboxed as in the blocking call.
        ''' </summary>
        Public Function EndAddTransactionDetail(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds a nullable UnitPrice to AddTransactionDetail. IsNullable:=true makes Nothing go out
        ''' as an element marked xsi:nil, so the service can tell "no price" apart from a price of
        ''' 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddTransactionDetail2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTransactionDetail2(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitPrice As System.Nullable(Of Double)) As Double
            ' Boxing a Nullable(Of Double) with no value puts Nothing in the array, and a set
            ' value is boxed as a plain Double. The serializer then writes nil or the number.
            Dim results() As Object = Me.Invoke("AddTransactionDetail2", New Object() {TransactionID, PartID, QTY, UnitPrice})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The asynchronous signature drops the XmlElement attributes, but BeginInvoke reads them
        ''' from AddTransactionDetail2 by name, so a Nothing UnitPrice is still sent as nil here.
        ''' </summary>
        Public Function BeginAddTransactionDetail2(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, ByVal UnitPrice As System.Nullable(Of Double), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddTransactionDetail2", New Object() {TransactionID, PartID, QTY, UnitPrice}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same Double as the blocking form.
        ''' </summary>
        Public Function EndAddTransactionDetail2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds a nullable UnitOfMeasureID after UnitPrice. Both can be nil independently, for
        ''' example a price of 12.5 with no unit, or a unit with no price.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddTransactionDetail3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTransactionDetail3(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitPrice As System.Nullable(Of Double), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitOfMeasureID As System.Nullable(Of Integer)) As Double
            ' Five values in signature order; the two nullable ones become nil elements when
            ' empty.
            Dim results() As Object = Me.Invoke("AddTransactionDetail3", New Object() {TransactionID, PartID, QTY, UnitPrice, UnitOfMeasureID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AddTransactionDetail3.
        ''' </summary>
        Public Function BeginAddTransactionDetail3(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, ByVal UnitPrice As System.Nullable(Of Double), ByVal UnitOfMeasureID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddTransactionDetail3", New Object() {TransactionID, PartID, QTY, UnitPrice, UnitOfMeasureID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddTransactionDetail3.
        ''' </summary>
        Public Function EndAddTransactionDetail3(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds two free-text fields, Custom1 and Custom2, to AddTransactionDetail3. Unlike the
        ''' nullable numbers, they have no IsNullable setting, so Nothing strings are omitted from
        ''' the message rather than sent as nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddTransactionDetail4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTransactionDetail4(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitPrice As System.Nullable(Of Double), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitOfMeasureID As System.Nullable(Of Integer), ByVal Custom1 As String, ByVal Custom2 As String) As Double
            ' Seven values; Custom1 and Custom2 come last and share a type, so swapping them would
            ' not be caught.
            Dim results() As Object = Me.Invoke("AddTransactionDetail4", New Object() {TransactionID, PartID, QTY, UnitPrice, UnitOfMeasureID, Custom1, Custom2})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the seven message values precede callback and asyncState.
        ''' </summary>
        Public Function BeginAddTransactionDetail4(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, ByVal UnitPrice As System.Nullable(Of Double), ByVal UnitOfMeasureID As System.Nullable(Of Integer), ByVal Custom1 As String, ByVal Custom2 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddTransactionDetail4", New Object() {TransactionID, PartID, QTY, UnitPrice, UnitOfMeasureID, Custom1, Custom2}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddTransactionDetail4.
        ''' </summary>
        Public Function EndAddTransactionDetail4(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Creates a line item under a document detail. SerialNumber is a plain string, while
        ''' LotID, QTY, LocationID and WarehouseLocationID are nullable and go out as nil when
        ''' empty. LastUpdBy and the PreventOverQTY flag follow, and the result comes back as a
        ''' Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddPreDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPreDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal SerialNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LotID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal QTY As System.Nullable(Of Double), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LocationID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal WarehouseLocationID As System.Nullable(Of Integer), ByVal LastUpdBy As String, ByVal PreventOverQTY As Boolean) As Double
            ' Eight values in the signature order; the four nullable ones in the middle are easy
            ' to misplace, because three of them are Integer.
            Dim results() As Object = Me.Invoke("AddPreDocumentLineItem", New Object() {DocumentDetailID, SerialNumber, LotID, QTY, LocationID, WarehouseLocationID, LastUpdBy, PreventOverQTY})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the nil handling comes from the blocking method's attributes through
        ''' the name.
        ''' </summary>
        Public Function BeginAddPreDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal SerialNumber As String, ByVal LotID As System.Nullable(Of Integer), ByVal QTY As System.Nullable(Of Double), ByVal LocationID As System.Nullable(Of Integer), ByVal WarehouseLocationID As System.Nullable(Of Integer), ByVal LastUpdBy As String, ByVal PreventOverQTY As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPreDocumentLineItem", New Object() {DocumentDetailID, SerialNumber, LotID, QTY, LocationID, WarehouseLocationID, LastUpdBy, PreventOverQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddPreDocumentLineItem.
        ''' </summary>
        Public Function EndAddPreDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Same fields as AddPreDocumentLineItem, but keyed by PreDocumentLineItemID instead of
        ''' DocumentDetailID, so it targets an existing line item rather than a parent detail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/UpdatePreDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdatePreDocumentLineItem(ByVal PreDocumentLineItemID As Integer, ByVal SerialNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LotID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal QTY As System.Nullable(Of Double), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LocationID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal WarehouseLocationID As System.Nullable(Of Integer), ByVal LastUpdBy As String, ByVal PreventOverQTY As Boolean) As Double
            ' The first element is the line item's own ID; passing a DocumentDetailID here would
            ' compile but address a different record.
            Dim results() As Object = Me.Invoke("UpdatePreDocumentLineItem", New Object() {PreDocumentLineItemID, SerialNumber, LotID, QTY, LocationID, WarehouseLocationID, LastUpdBy, PreventOverQTY})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the update.
        ''' </summary>
        Public Function BeginUpdatePreDocumentLineItem(ByVal PreDocumentLineItemID As Integer, ByVal SerialNumber As String, ByVal LotID As System.Nullable(Of Integer), ByVal QTY As System.Nullable(Of Double), ByVal LocationID As System.Nullable(Of Integer), ByVal WarehouseLocationID As System.Nullable(Of Integer), ByVal LastUpdBy As String, ByVal PreventOverQTY As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdatePreDocumentLineItem", New Object() {PreDocumentLineItemID, SerialNumber, LotID, QTY, LocationID, WarehouseLocationID, LastUpdBy, PreventOverQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the update and returns its Double.
        ''' </summary>
        Public Function EndUpdatePreDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Removes a line item by ID and returns the service's Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DeletePreDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePreDocumentLineItem(ByVal PreDocumentLineItemID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("DeletePreDocumentLineItem", New Object() {PreDocumentLineItemID})
            ' A Nothing reply would convert to False, the same as an explicit failure.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of the delete.
        ''' </summary>
        Public Function BeginDeletePreDocumentLineItem(ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeletePreDocumentLineItem", New Object() {PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the delete and converts to Boolean.
        ''' </summary>
        Public Function EndDeletePreDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Fetches one line item by ID as a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetPreDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPreDocumentLineItem(ByVal PreDocumentLineItemID As Integer) As System.Data.DataSet
            ' The ID is the only message content.
            Dim results() As Object = Me.Invoke("GetPreDocumentLineItem", New Object() {PreDocumentLineItemID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of GetPreDocumentLineItem.
        ''' </summary>
        Public Function BeginGetPreDocumentLineItem(ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPreDocumentLineItem", New Object() {PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndGetPreDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a nullable DocumentDetailID to the lookup; Nothing is sent as nil instead of an ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetPreDocumentLineItem2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPreDocumentLineItem2(ByVal PreDocumentLineItemID As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DocumentDetailID As System.Nullable(Of Integer)) As System.Data.DataSet
            ' The line item ID comes first and the optional detail ID second.
            Dim results() As Object = Me.Invoke("GetPreDocumentLineItem2", New Object() {PreDocumentLineItemID, DocumentDetailID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; nil handling comes through the name lookup.
        ''' </summary>
        Public Function BeginGetPreDocumentLineItem2(ByVal PreDocumentLineItemID As Integer, ByVal DocumentDetailID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPreDocumentLineItem2", New Object() {PreDocumentLineItemID, DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetPreDocumentLineItem2.
        ''' </summary>
        Public Function EndGetPreDocumentLineItem2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a nullable DocumentID as well, so a call can send both optional keys as nil, or
        ''' either one alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetPreDocumentLineItem3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPreDocumentLineItem3(ByVal PreDocumentLineItemID As Integer, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DocumentDetailID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DocumentID As System.Nullable(Of Integer)) As System.Data.DataSet
            ' Three values; the two nullable Integers are easy to swap, and the compiler would not
            ' notice.
            Dim results() As Object = Me.Invoke("GetPreDocumentLineItem3", New Object() {PreDocumentLineItemID, DocumentDetailID, DocumentID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of GetPreDocumentLineItem3.
        ''' </summary>
        Public Function BeginGetPreDocumentLineItem3(ByVal PreDocumentLineItemID As Integer, ByVal DocumentDetailID As System.Nullable(Of Integer), ByVal DocumentID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPreDocumentLineItem3", New Object() {PreDocumentLineItemID, DocumentDetailID, DocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndGetPreDocumentLineItem3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Lists the line items under one document detail as a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetPreDocumentLineItems", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPreDocumentLineItems(ByVal DocumentDetailID As Integer) As System.Data.DataSet
            ' Single DocumentDetailID element.
            Dim results() As Object = Me.Invoke("GetPreDocumentLineItems", New Object() {DocumentDetailID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetPreDocumentLineItems(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPreDocumentLineItems", New Object() {DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetPreDocumentLineItems.
        ''' </summary>
        Public Function EndGetPreDocumentLineItems(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet keyed by an Integer DocumentID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetPreChosenAssets", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPreChosenAssets(ByVal DocumentID As Integer) As System.Data.DataSet
            ' Only the document ID is sent.
            Dim results() As Object = Me.Invoke("GetPreChosenAssets", New Object() {DocumentID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of GetPreChosenAssets.
        ''' </summary>
        Public Function BeginGetPreChosenAssets(ByVal DocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPreChosenAssets", New Object() {DocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndGetPreChosenAssets(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Sends detail, location, warehouse location, serial, lot and an optional quantity, and
        ''' returns an Integer. Here LocationID and WarehouseLocationID are required Integers, not
        ''' nullable as in AddPreDocumentLineItem, so a 0 is sent as 0 rather than nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/MatchPreDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MatchPreDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal SerialNumber As String, ByVal LotNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal QTY As System.Nullable(Of Double)) As Integer
            ' Six values; the lot is sent as a LotNumber string here, not the LotID integer that
            ' the add and update calls use.
            Dim results() As Object = Me.Invoke("MatchPreDocumentLineItem", New Object() {DocumentDetailID, LocationID, WarehouseLocationID, SerialNumber, LotNumber, QTY})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of MatchPreDocumentLineItem.
        ''' </summary>
        Public Function BeginMatchPreDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal SerialNumber As String, ByVal LotNumber As String, ByVal QTY As System.Nullable(Of Double), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MatchPreDocumentLineItem", New Object() {DocumentDetailID, LocationID, WarehouseLocationID, SerialNumber, LotNumber, QTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts the reply to Integer; a Nothing reply would become 0.
        ''' </summary>
        Public Function EndMatchPreDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Matches by document, location and serial number, and returns an Integer from the
        ''' service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/MatchPreChosenAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MatchPreChosenAsset(ByVal DocumentID As Integer, ByVal LocationID As Integer, ByVal SerialNumber As String) As Integer
            ' Three values in signature order.
            Dim results() As Object = Me.Invoke("MatchPreChosenAsset", New Object() {DocumentID, LocationID, SerialNumber})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginMatchPreChosenAsset(ByVal DocumentID As Integer, ByVal LocationID As Integer, ByVal SerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MatchPreChosenAsset", New Object() {DocumentID, LocationID, SerialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes MatchPreChosenAsset.
        ''' </summary>
        Public Function EndMatchPreChosenAsset(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Fetches the records for an Integer document ID as a DataSet. SaveDiscrepancy takes the
        ''' same kind of ID as a Double, so callers moving between them must convert.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetDiscrepancyByDocID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDiscrepancyByDocID(ByVal iDocumentID As Integer) As System.Data.DataSet
            ' Single iDocumentID element; the element name follows this parameter name.
            Dim results() As Object = Me.Invoke("GetDiscrepancyByDocID", New Object() {iDocumentID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetDiscrepancyByDocID(ByVal iDocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDiscrepancyByDocID", New Object() {iDocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetDiscrepancyByDocID.
        ''' </summary>
        Public Function EndGetDiscrepancyByDocID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the line item ID as Object, so the serializer writes whatever runtime value is
        ''' passed and marks it with an xsi:type. An Integer and a String holding the same digits
        ''' therefore produce differently typed elements, and a type the serializer cannot handle
        ''' fails before the request is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetDocumentDetailByPreDocumentLineIt"& _ 
            "emID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocumentDetailByPreDocumentLineItemID(ByVal PreDocumentLineItemID As Object) As Integer
            ' The Object is placed in the array as is; no conversion happens on the client.
            Dim results() As Object = Me.Invoke("GetDocumentDetailByPreDocumentLineItemID", New Object() {PreDocumentLineItemID})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; it also takes Object, with the same typing behavior.
        ''' </summary>
        Public Function BeginGetDocumentDetailByPreDocumentLineItemID(ByVal PreDocumentLineItemID As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDocumentDetailByPreDocumentLineItemID", New Object() {PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts the reply to Integer, giving 0 for Nothing.
        ''' </summary>
        Public Function EndGetDocumentDetailByPreDocumentLineItemID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Returns an Integer count for a document detail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PreDocumentLineCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PreDocumentLineCount(ByVal DocumentDetailID As Integer) As Integer
            ' Only the detail ID is sent.
            Dim results() As Object = Me.Invoke("PreDocumentLineCount", New Object() {DocumentDetailID})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of PreDocumentLineCount.
        ''' </summary>
        Public Function BeginPreDocumentLineCount(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PreDocumentLineCount", New Object() {DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndPreDocumentLineCount(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by document detail; it is a separate request from
        ''' PreDocumentLineCount, so the two can disagree if the data changes between calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/HasPreDocumentLines", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasPreDocumentLines(ByVal DocumentDetailID As Integer) As Boolean
            ' Single DocumentDetailID element.
            Dim results() As Object = Me.Invoke("HasPreDocumentLines", New Object() {DocumentDetailID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginHasPreDocumentLines(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("HasPreDocumentLines", New Object() {DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts to Boolean; a Nothing reply reads as False.
        ''' </summary>
        Public Function EndHasPreDocumentLines(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same check, keyed by the whole document instead of one detail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/HasPreDocumentLinesByDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function HasPreDocumentLinesByDocument(ByVal DocumentID As Integer) As Boolean
            ' Only DocumentID is sent.
            Dim results() As Object = Me.Invoke("HasPreDocumentLinesByDocument", New Object() {DocumentID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginHasPreDocumentLinesByDocument(ByVal DocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("HasPreDocumentLinesByDocument", New Object() {DocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes HasPreDocumentLinesByDocument.
        ''' </summary>
        Public Function EndHasPreDocumentLinesByDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by a document number string rather than an ID. The action is split
        ''' across two lines and joined at compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OrderIsPrePickedOrPreReceivedIncomple"& _ 
            "te", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderIsPrePickedOrPreReceivedIncomplete(ByVal DocNumber As String) As Boolean
            ' The VB method name is given in one piece.
            Dim results() As Object = Me.Invoke("OrderIsPrePickedOrPreReceivedIncomplete", New Object() {DocNumber})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOrderIsPrePickedOrPreReceivedIncomplete(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderIsPrePickedOrPreReceivedIncomplete", New Object() {DocNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it and converts to Boolean.
        ''' </summary>
        Public Function EndOrderIsPrePickedOrPreReceivedIncomplete(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' One-way style call: it sends a detail ID and a PO number and returns nothing to the
        ''' caller. Invoke still waits for the response, so a fault still throws here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AddPOToDocumentDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddPOToDocumentDetail(ByVal dblDocumentDetailID As Double, ByVal strPONumber As String)
            ' The reply array is discarded, since the operation has no result.
            Me.Invoke("AddPOToDocumentDetail", New Object() {dblDocumentDetailID, strPONumber})
        End Sub
        
        ''' <summary>
        ''' Asynchronous form; it returns an IAsyncResult even though the operation yields no value.
        ''' </summary>
        Public Function BeginAddPOToDocumentDetail(ByVal dblDocumentDetailID As Double, ByVal strPONumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPOToDocumentDetail", New Object() {dblDocumentDetailID, strPONumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Still has to be called, because EndInvoke is the only place a fault from the
        ''' asynchronous call is reported.
        ''' </summary>
        Public Sub EndAddPOToDocumentDetail(ByVal asyncResult As System.IAsyncResult)
            ' The return of EndInvoke is ignored; only its exceptions matter here.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Creates a document from a number, a location, a customer PO, a type, a vendor and a
        ''' source location, and returns a Double from the service. Four of the six values are
        ''' Double IDs, so their order can only be checked against the signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/CreateTransactionDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTransactionDocument(ByVal strDocumentNumber As String, ByVal dblLocationID As Double, ByVal strCustomerPO As String, ByVal dblDocumentTypeID As Double, ByVal dblVendorID As Double, ByVal dblFromLocationID As Double) As Double
            ' Values follow the signature: number, location, customer PO, type, vendor, then
            ' source location.
            Dim results() As Object = Me.Invoke("CreateTransactionDocument", New Object() {strDocumentNumber, dblLocationID, strCustomerPO, dblDocumentTypeID, dblVendorID, dblFromLocationID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of CreateTransactionDocument.
        ''' </summary>
        Public Function BeginCreateTransactionDocument(ByVal strDocumentNumber As String, ByVal dblLocationID As Double, ByVal strCustomerPO As String, ByVal dblDocumentTypeID As Double, ByVal dblVendorID As Double, ByVal dblFromLocationID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateTransactionDocument", New Object() {strDocumentNumber, dblLocationID, strCustomerPO, dblDocumentTypeID, dblVendorID, dblFromLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndCreateTransactionDocument(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Same as CreateTransactionDocument with a trailing UserName string, sent under its own
        ''' action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/CreateTransactionDocument2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateTransactionDocument2(ByVal strDocumentNumber As String, ByVal dblLocationID As Double, ByVal strCustomerPO As String, ByVal dblDocumentTypeID As Double, ByVal dblVendorID As Double, ByVal dblFromLocationID As Double, ByVal UserName As String) As Double
            ' UserName is appended last; a Nothing UserName is omitted from the request.
            Dim results() As Object = Me.Invoke("CreateTransactionDocument2", New Object() {strDocumentNumber, dblLocationID, strCustomerPO, dblDocumentTypeID, dblVendorID, dblFromLocationID, UserName})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginCreateTransactionDocument2(ByVal strDocumentNumber As String, ByVal dblLocationID As Double, ByVal strCustomerPO As String, ByVal dblDocumentTypeID As Double, ByVal dblVendorID As Double, ByVal dblFromLocationID As Double, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateTransactionDocument2", New Object() {strDocumentNumber, dblLocationID, strCustomerPO, dblDocumentTypeID, dblVendorID, dblFromLocationID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes CreateTransactionDocument2.
        ''' </summary>
        Public Function EndCreateTransactionDocument2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Creates a master document from a number and a user name and returns a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/CreateMasterDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateMasterDocument(ByVal strDocumentNumber As String, ByVal UserName As String) As Double
            ' Two strings in order; swapping them would compile.
            Dim results() As Object = Me.Invoke("CreateMasterDocument", New Object() {strDocumentNumber, UserName})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginCreateMasterDocument(ByVal strDocumentNumber As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateMasterDocument", New Object() {strDocumentNumber, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes CreateMasterDocument.
        ''' </summary>
        Public Function EndCreateMasterDocument(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet filtered by vendor, client, part, a direction flag and a date. The
        ''' Date is written as xs:dateTime, and its Kind decides whether an offset is written. A
        ''' Date of Nothing is 0001-01-01 in VB and would be sent as that date rather than omitted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/TransactionLookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionLookup(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal dblPartID As Double, ByVal isReceiving As Boolean, ByVal dtDate As Date) As System.Data.DataSet
            ' Five values in signature order.
            Dim results() As Object = Me.Invoke("TransactionLookup", New Object() {dblVendorID, dblClientID, dblPartID, isReceiving, dtDate})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of TransactionLookup.
        ''' </summary>
        Public Function BeginTransactionLookup(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal dblPartID As Double, ByVal isReceiving As Boolean, ByVal dtDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionLookup", New Object() {dblVendorID, dblClientID, dblPartID, isReceiving, dtDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndTransactionLookup(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a nullable UserLocation; Nothing is sent as nil, while dtDate stays required and
        ''' has no nil form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/TransactionLookup2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionLookup2(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal dblPartID As Double, ByVal isReceiving As Boolean, ByVal dtDate As Date, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UserLocation As System.Nullable(Of Integer)) As System.Data.DataSet
            ' UserLocation is the sixth and last value.
            Dim results() As Object = Me.Invoke("TransactionLookup2", New Object() {dblVendorID, dblClientID, dblPartID, isReceiving, dtDate, UserLocation})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginTransactionLookup2(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal dblPartID As Double, ByVal isReceiving As Boolean, ByVal dtDate As Date, ByVal UserLocation As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionLookup2", New Object() {dblVendorID, dblClientID, dblPartID, isReceiving, dtDate, UserLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes TransactionLookup2.
        ''' </summary>
        Public Function EndTransactionLookup2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet for a start date and a direction flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactions", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactions(ByVal dtStartDate As Date, ByVal isReceiving As Boolean) As System.Data.DataSet
            ' Date first, flag second.
            Dim results() As Object = Me.Invoke("GetOpenTransactions", New Object() {dtStartDate, isReceiving})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of GetOpenTransactions.
        ''' </summary>
        Public Function BeginGetOpenTransactions(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactions", New Object() {dtStartDate, isReceiving}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndGetOpenTransactions(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an optional dateToday. It is Nullable(Of Date), so Nothing goes out as nil, unlike
        ''' dtStartDate, which always carries a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactions2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactions2(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date)) As System.Data.DataSet
            ' Three values; dateToday is boxed to Nothing when empty.
            Dim results() As Object = Me.Invoke("GetOpenTransactions2", New Object() {dtStartDate, isReceiving, dateToday})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactions2(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, ByVal dateToday As System.Nullable(Of Date), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactions2", New Object() {dtStartDate, isReceiving, dateToday}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOpenTransactions2.
        ''' </summary>
        Public Function EndGetOpenTransactions2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an optional UserLocation after dateToday; either can be nil on its own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactions3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactions3(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UserLocation As System.Nullable(Of Integer)) As System.Data.DataSet
            ' Four values in signature order.
            Dim results() As Object = Me.Invoke("GetOpenTransactions3", New Object() {dtStartDate, isReceiving, dateToday, UserLocation})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactions3(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, ByVal dateToday As System.Nullable(Of Date), ByVal UserLocation As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactions3", New Object() {dtStartDate, isReceiving, dateToday, UserLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOpenTransactions3.
        ''' </summary>
        Public Function EndGetOpenTransactions3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a required doTimeConversion flag at the end. How the flag affects the dates is
        ''' decided by the service; this method only forwards it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactions4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactions4(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UserLocation As System.Nullable(Of Integer), ByVal doTimeConversion As Boolean) As System.Data.DataSet
            ' Five values; the flag is last.
            Dim results() As Object = Me.Invoke("GetOpenTransactions4", New Object() {dtStartDate, isReceiving, dateToday, UserLocation, doTimeConversion})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of GetOpenTransactions4.
        ''' </summary>
        Public Function BeginGetOpenTransactions4(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, ByVal dateToday As System.Nullable(Of Date), ByVal UserLocation As System.Nullable(Of Integer), ByVal doTimeConversion As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactions4", New Object() {dtStartDate, isReceiving, dateToday, UserLocation, doTimeConversion}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it.
        ''' </summary>
        Public Function EndGetOpenTransactions4(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shipping variant that takes only a start date and no direction flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactionsForShipping", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactionsForShipping(ByVal dtStartDate As Date) As System.Data.DataSet
            ' Single Date element.
            Dim results() As Object = Me.Invoke("GetOpenTransactionsForShipping", New Object() {dtStartDate})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactionsForShipping(ByVal dtStartDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactionsForShipping", New Object() {dtStartDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOpenTransactionsForShipping.
        ''' </summary>
        Public Function EndGetOpenTransactionsForShipping(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds the optional dateToday, nil when Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactionsForShipping2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactionsForShipping2(ByVal dtStartDate As Date, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date)) As System.Data.DataSet
            ' Two values: the start date, then the optional today date.
            Dim results() As Object = Me.Invoke("GetOpenTransactionsForShipping2", New Object() {dtStartDate, dateToday})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactionsForShipping2(ByVal dtStartDate As Date, ByVal dateToday As System.Nullable(Of Date), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactionsForShipping2", New Object() {dtStartDate, dateToday}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndGetOpenTransactionsForShipping2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds the optional UserLocation after dateToday.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactionsForShipping3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactionsForShipping3(ByVal dtStartDate As Date, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UserLocation As System.Nullable(Of Integer)) As System.Data.DataSet
            ' Three values in signature order.
            Dim results() As Object = Me.Invoke("GetOpenTransactionsForShipping3", New Object() {dtStartDate, dateToday, UserLocation})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactionsForShipping3(ByVal dtStartDate As Date, ByVal dateToday As System.Nullable(Of Date), ByVal UserLocation As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactionsForShipping3", New Object() {dtStartDate, dateToday, UserLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOpenTransactionsForShipping3.
        ''' </summary>
        Public Function EndGetOpenTransactionsForShipping3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds the required doTimeConversion flag, so it mirrors GetOpenTransactions4 without the
        ''' direction flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOpenTransactionsForShipping4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenTransactionsForShipping4(ByVal dtStartDate As Date, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal dateToday As System.Nullable(Of Date), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UserLocation As System.Nullable(Of Integer), ByVal doTimeConversion As Boolean) As System.Data.DataSet
            ' Four values; the flag is last.
            Dim results() As Object = Me.Invoke("GetOpenTransactionsForShipping4", New Object() {dtStartDate, dateToday, UserLocation, doTimeConversion})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOpenTransactionsForShipping4(ByVal dtStartDate As Date, ByVal dateToday As System.Nullable(Of Date), ByVal UserLocation As System.Nullable(Of Integer), ByVal doTimeConversion As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenTransactionsForShipping4", New Object() {dtStartDate, dateToday, UserLocation, doTimeConversion}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOpenTransactionsForShipping4.
        ''' </summary>
        Public Function EndGetOpenTransactionsForShipping4(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet keyed by an Integer part ID; elsewhere in this class part IDs are
        ''' Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/KitRequestLookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestLookup(ByVal iPartID As Integer) As System.Data.DataSet
            ' Single iPartID element.
            Dim results() As Object = Me.Invoke("KitRequestLookup", New Object() {iPartID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginKitRequestLookup(ByVal iPartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestLookup", New Object() {iPartID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes KitRequestLookup.
        ''' </summary>
        Public Function EndKitRequestLookup(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet for a start date; a Date of Nothing would be sent as 0001-01-01.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/KitRequestByDate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestByDate(ByVal StartDate As Date) As System.Data.DataSet
            ' Single StartDate element.
            Dim results() As Object = Me.Invoke("KitRequestByDate", New Object() {StartDate})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginKitRequestByDate(ByVal StartDate As Date, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestByDate", New Object() {StartDate}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes KitRequestByDate.
        ''' </summary>
        Public Function EndKitRequestByDate(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds the doTimeConversion flag after the date.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/KitRequestByDate2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestByDate2(ByVal StartDate As Date, ByVal doTimeConversion As Boolean) As System.Data.DataSet
            ' Date first, flag second.
            Dim results() As Object = Me.Invoke("KitRequestByDate2", New Object() {StartDate, doTimeConversion})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginKitRequestByDate2(ByVal StartDate As Date, ByVal doTimeConversion As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestByDate2", New Object() {StartDate, doTimeConversion}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes KitRequestByDate2.
        ''' </summary>
        Public Function EndKitRequestByDate2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Looks up by a request number string instead of a date or part.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/KitRequestByNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestByNumber(ByVal RequestNumber As String) As System.Data.DataSet
            ' Single RequestNumber element.
            Dim results() As Object = Me.Invoke("KitRequestByNumber", New Object() {RequestNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginKitRequestByNumber(ByVal RequestNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestByNumber", New Object() {RequestNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes KitRequestByNumber.
        ''' </summary>
        Public Function EndKitRequestByNumber(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DeviceTransactionTypes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeviceTransactionTypes() As System.Data.DataSet
            ' New Object(-1) {} is an array whose upper bound is -1, so it has zero elements and
            ' the request wrapper element is empty.
            Dim results() As Object = Me.Invoke("DeviceTransactionTypes", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the empty array is still required, because BeginInvoke expects an
        ''' array, not Nothing.
        ''' </summary>
        Public Function BeginDeviceTransactionTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeviceTransactionTypes", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DeviceTransactionTypes.
        ''' </summary>
        Public Function EndDeviceTransactionTypes(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Another argument-free DataSet call, built the same way as DeviceTransactionTypes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/ShippingTypes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ShippingTypes() As System.Data.DataSet
            ' Zero-element array, as the operation has no parameters.
            Dim results() As Object = Me.Invoke("ShippingTypes", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginShippingTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShippingTypes", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes ShippingTypes.
        ''' </summary>
        Public Function EndShippingTypes(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Turns a Double document ID into its number string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentNumber(ByVal dblDocumentID As Double) As String
            ' Single dblDocumentID element.
            Dim results() As Object = Me.Invoke("DocumentNumber", New Object() {dblDocumentID})
            ' CType to String passes Nothing through, so an unknown ID may come back as Nothing
            ' rather than as an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentNumber(ByVal dblDocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentNumber", New Object() {dblDocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DocumentNumber.
        ''' </summary>
        Public Function EndDocumentNumber(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same lookup for a master document ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/MasterDocumentNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MasterDocumentNumber(ByVal dblMasterDocumentID As Double) As String
            ' Single dblMasterDocumentID element.
            Dim results() As Object = Me.Invoke("MasterDocumentNumber", New Object() {dblMasterDocumentID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginMasterDocumentNumber(ByVal dblMasterDocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MasterDocumentNumber", New Object() {dblMasterDocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes MasterDocumentNumber; the result may be Nothing.
        ''' </summary>
        Public Function EndMasterDocumentNumber(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Reverse of DocumentNumber: it maps a number string back to a Double ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentID(ByVal strDocumentNumber As String) As Double
            ' Single strDocumentNumber element.
            Dim results() As Object = Me.Invoke("DocumentID", New Object() {strDocumentNumber})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentID(ByVal strDocumentNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentID", New Object() {strDocumentNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DocumentID; a Nothing reply would read as 0.
        ''' </summary>
        Public Function EndDocumentID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Maps a master document number to an Integer ID, while MasterDocumentNumber takes the ID
        ''' as a Double. Round-tripping through both needs a conversion, which is exact for whole
        ''' numbers up to 2,147,483,647.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/MasterDocumentID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MasterDocumentID(ByVal strDocNumber As String) As Integer
            ' Single strDocNumber element.
            Dim results() As Object = Me.Invoke("MasterDocumentID", New Object() {strDocNumber})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginMasterDocumentID(ByVal strDocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MasterDocumentID", New Object() {strDocNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes MasterDocumentID.
        ''' </summary>
        Public Function EndMasterDocumentID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Maps a document ID to its master document ID, both as Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/MasterDocumentIDFromSubDocumentID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MasterDocumentIDFromSubDocumentID(ByVal dblDocumentID As Double) As Double
            ' Single dblDocumentID element.
            Dim results() As Object = Me.Invoke("MasterDocumentIDFromSubDocumentID", New Object() {dblDocumentID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginMasterDocumentIDFromSubDocumentID(ByVal dblDocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MasterDocumentIDFromSubDocumentID", New Object() {dblDocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndMasterDocumentIDFromSubDocumentID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The parameter is named MasterDocumentID1 in VB, so it stays distinct from this class's
        ''' MasterDocumentID method, while the XmlElement attribute keeps the element name
        ''' MasterDocumentID on the wire. Renaming the VB parameter is therefore safe; changing the
        ''' attribute string is not.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OpenSubDocumentsOfMasterDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenSubDocumentsOfMasterDocument(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer) As System.Data.DataSet
            ' The renamed parameter is the only value sent.
            Dim results() As Object = Me.Invoke("OpenSubDocumentsOfMasterDocument", New Object() {MasterDocumentID1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous signature has no XmlElement attribute, but BeginInvoke uses the
        ''' blocking method's metadata, so the element is still named MasterDocumentID.
        ''' </summary>
        Public Function BeginOpenSubDocumentsOfMasterDocument(ByVal MasterDocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OpenSubDocumentsOfMasterDocument", New Object() {MasterDocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes OpenSubDocumentsOfMasterDocument.
        ''' </summary>
        Public Function EndOpenSubDocumentsOfMasterDocument(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an IsReceiving flag after the master ID; the element renaming works as in the
        ''' one-argument form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OpenSubDocumentsOfMasterDocument2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenSubDocumentsOfMasterDocument2(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer, ByVal IsReceiving As Boolean) As System.Data.DataSet
            ' ID first, flag second.
            Dim results() As Object = Me.Invoke("OpenSubDocumentsOfMasterDocument2", New Object() {MasterDocumentID1, IsReceiving})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOpenSubDocumentsOfMasterDocument2(ByVal MasterDocumentID1 As Integer, ByVal IsReceiving As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OpenSubDocumentsOfMasterDocument2", New Object() {MasterDocumentID1, IsReceiving}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndOpenSubDocumentsOfMasterDocument2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same single master ID request as OpenSubDocumentsOfMasterDocument, under the
        ''' ShipSubDocumentsOfMasterDocument action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/ShipSubDocumentsOfMasterDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ShipSubDocumentsOfMasterDocument(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer) As System.Data.DataSet
            ' Only the master ID is sent.
            Dim results() As Object = Me.Invoke("ShipSubDocumentsOfMasterDocument", New Object() {MasterDocumentID1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginShipSubDocumentsOfMasterDocument(ByVal MasterDocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShipSubDocumentsOfMasterDocument", New Object() {MasterDocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes ShipSubDocumentsOfMasterDocument.
        ''' </summary>
        Public Function EndShipSubDocumentsOfMasterDocument(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a LocationID after the master ID. The action string is split across two lines and
        ''' joined at compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OpenSubDocumentsOfMasterDocumentByLo"& _ 
            "cation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenSubDocumentsOfMasterDocumentByLocation(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer, ByVal LocationID As Integer) As System.Data.DataSet
            ' Master ID, then location; both are Integers, so their order is not checked by the
            ' compiler.
            Dim results() As Object = Me.Invoke("OpenSubDocumentsOfMasterDocumentByLocation", New Object() {MasterDocumentID1, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOpenSubDocumentsOfMasterDocumentByLocation(ByVal MasterDocumentID1 As Integer, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OpenSubDocumentsOfMasterDocumentByLocation", New Object() {MasterDocumentID1, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndOpenSubDocumentsOfMasterDocumentByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Combines the IsReceiving flag and the LocationID, in that order, after the master ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OpenSubDocumentsOfMasterDocumentByLo"& _ 
            "cation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenSubDocumentsOfMasterDocumentByLocation2(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer, ByVal IsReceiving As Boolean, ByVal LocationID As Integer) As System.Data.DataSet
            ' Three values: ID, flag, location.
            Dim results() As Object = Me.Invoke("OpenSubDocumentsOfMasterDocumentByLocation2", New Object() {MasterDocumentID1, IsReceiving, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOpenSubDocumentsOfMasterDocumentByLocation2(ByVal MasterDocumentID1 As Integer, ByVal IsReceiving As Boolean, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OpenSubDocumentsOfMasterDocumentByLocation2", New Object() {MasterDocumentID1, IsReceiving, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes OpenSubDocumentsOfMasterDocumentByLocation2.
        ''' </summary>
        Public Function EndOpenSubDocumentsOfMasterDocumentByLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Shipping counterpart of OpenSubDocumentsOfMasterDocumentByLocation, with the same two
        ''' Integer arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/ShipSubDocumentsOfMasterDocumentByLo"& _ 
            "cation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ShipSubDocumentsOfMasterDocumentByLocation(<System.Xml.Serialization.XmlElementAttribute("MasterDocumentID")> ByVal MasterDocumentID1 As Integer, ByVal LocationID As Integer) As System.Data.DataSet
            ' Master ID, then location.
            Dim results() As Object = Me.Invoke("ShipSubDocumentsOfMasterDocumentByLocation", New Object() {MasterDocumentID1, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginShipSubDocumentsOfMasterDocumentByLocation(ByVal MasterDocumentID1 As Integer, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ShipSubDocumentsOfMasterDocumentByLocation", New Object() {MasterDocumentID1, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes ShipSubDocumentsOfMasterDocumentByLocation.
        ''' </summary>
        Public Function EndShipSubDocumentsOfMasterDocumentByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Maps a type name string to a Double type ID, the same type as dblDocumentTypeID in
        ''' CreateTransactionDocument, so its result can be passed there unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentTypeID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentTypeID(ByVal strDocumetType As String) As Double
            ' The element is named strDocumetType after the parameter, spelled as it stands;
            ' correcting the spelling of the parameter would rename the element the service
            ' expects.
            Dim results() As Object = Me.Invoke("DocumentTypeID", New Object() {strDocumetType})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentTypeID(ByVal strDocumetType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentTypeID", New Object() {strDocumetType}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DocumentTypeID.
        ''' </summary>
        Public Function EndDocumentTypeID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Stores a named string value against a document and returns nothing.
        ''' DocumentIntegrationItemValue reads such a value back by the same document ID and item
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentIntegrationItemModifyOrCreate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DocumentIntegrationItemModifyOrCreate(ByVal dblDocumentID As Double, ByVal strItemName As String, ByVal strItemValue As String)
            ' Reply discarded; a fault still throws here.
            Me.Invoke("DocumentIntegrationItemModifyOrCreate", New Object() {dblDocumentID, strItemName, strItemValue})
        End Sub
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentIntegrationItemModifyOrCreate(ByVal dblDocumentID As Double, ByVal strItemName As String, ByVal strItemValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentIntegrationItemModifyOrCreate", New Object() {dblDocumentID, strItemName, strItemValue}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must still be called to surface faults from the asynchronous call.
        ''' </summary>
        Public Sub EndDocumentIntegrationItemModifyOrCreate(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Reads a named value for a document; it pairs with DocumentIntegrationItemModifyOrCreate
        ''' through the same ID and name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentIntegrationItemValue", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentIntegrationItemValue(ByVal dblDocumentID As Double, ByVal strItemName As String) As String
            ' Document ID, then item name.
            Dim results() As Object = Me.Invoke("DocumentIntegrationItemValue", New Object() {dblDocumentID, strItemName})
            ' May return Nothing when the reply carries no value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentIntegrationItemValue(ByVal dblDocumentID As Double, ByVal strItemName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentIntegrationItemValue", New Object() {dblDocumentID, strItemName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DocumentIntegrationItemValue.
        ''' </summary>
        Public Function EndDocumentIntegrationItemValue(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same write as DocumentIntegrationItemModifyOrCreate, but keyed by a document detail ID.
        ''' The action is split across two lines and joined at compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentDetailIntegrationItemModify"& _ 
            "OrCreate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub DocumentDetailIntegrationItemModifyOrCreate(ByVal dblDocumentDetailID As Double, ByVal strItemName As String, ByVal strItemValue As String)
            ' The reply is discarded.
            Me.Invoke("DocumentDetailIntegrationItemModifyOrCreate", New Object() {dblDocumentDetailID, strItemName, strItemValue})
        End Sub
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentDetailIntegrationItemModifyOrCreate(ByVal dblDocumentDetailID As Double, ByVal strItemName As String, ByVal strItemValue As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentDetailIntegrationItemModifyOrCreate", New Object() {dblDocumentDetailID, strItemName, strItemValue}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the write and surfaces any fault.
        ''' </summary>
        Public Sub EndDocumentDetailIntegrationItemModifyOrCreate(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Detail-level read that pairs with DocumentDetailIntegrationItemModifyOrCreate.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/DocumentDetailIntegrationItemValue", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DocumentDetailIntegrationItemValue(ByVal dblDocumentDetailID As Double, ByVal strItemName As String) As String
            ' Detail ID, then item name.
            Dim results() As Object = Me.Invoke("DocumentDetailIntegrationItemValue", New Object() {dblDocumentDetailID, strItemName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginDocumentDetailIntegrationItemValue(ByVal dblDocumentDetailID As Double, ByVal strItemName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentDetailIntegrationItemValue", New Object() {dblDocumentDetailID, strItemName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes DocumentDetailIntegrationItemValue; the result may be Nothing.
        ''' </summary>
        Public Function EndDocumentDetailIntegrationItemValue(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends a byte array as base64Binary text, four characters for every three bytes, so 3,000
        ''' bytes become 4,000 characters in the request. DocumentID1 travels as DocumentID because
        ''' of its attribute, captureTime goes out as nil when Nothing, and the String reply is
        ''' passed back to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SetSignature", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSignature(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal bytes() As Byte, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal captureTime As System.Nullable(Of Date)) As String
            ' The byte array is placed in the message as given; a Nothing array is omitted,
            ' because it has no IsNullable setting.
            Dim results() As Object = Me.Invoke("SetSignature", New Object() {DocumentID1, bytes, captureTime})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the base64 and element naming come from the blocking method's
        ''' metadata.
        ''' </summary>
        Public Function BeginSetSignature(ByVal DocumentID1 As Integer, ByVal bytes() As Byte, ByVal captureTime As System.Nullable(Of Date), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetSignature", New Object() {DocumentID1, bytes, captureTime}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes SetSignature.
        ''' </summary>
        Public Function EndSetSignature(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends a name string for a document and returns a String from the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SetSignatureName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetSignatureName(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, ByVal sigName As String) As String
            ' Document ID, then name.
            Dim results() As Object = Me.Invoke("SetSignatureName", New Object() {DocumentID1, sigName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginSetSignatureName(ByVal DocumentID1 As Integer, ByVal sigName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetSignatureName", New Object() {DocumentID1, sigName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes SetSignatureName.
        ''' </summary>
        Public Function EndSetSignatureName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by a document number string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/TransactionIsReceiving", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionIsReceiving(ByVal DocNumber As String) As Boolean
            ' Single DocNumber element.
            Dim results() As Object = Me.Invoke("TransactionIsReceiving", New Object() {DocNumber})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginTransactionIsReceiving(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionIsReceiving", New Object() {DocNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it; a Nothing reply reads as False.
        ''' </summary>
        Public Function EndTransactionIsReceiving(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Looks up by document number and an integration ID string and returns a String.
        ''' DocumentNumber1 is renamed in VB and kept as DocumentNumber on the wire, since this
        ''' class has a DocumentNumber method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/TransactionByDocumentNumberAndIntegra"& _ 
            "tionID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionByDocumentNumberAndIntegrationID(<System.Xml.Serialization.XmlElementAttribute("DocumentNumber")> ByVal DocumentNumber1 As String, ByVal IntegrationID As String) As String
            ' Number, then integration ID; both are strings, so their order is not checked by the
            ' compiler.
            Dim results() As Object = Me.Invoke("TransactionByDocumentNumberAndIntegrationID", New Object() {DocumentNumber1, IntegrationID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginTransactionByDocumentNumberAndIntegrationID(ByVal DocumentNumber1 As String, ByVal IntegrationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionByDocumentNumberAndIntegrationID", New Object() {DocumentNumber1, IntegrationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndTransactionByDocumentNumberAndIntegrationID(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet for one document ID, sent as element DocumentID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OrderPickLineAndBinList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderPickLineAndBinList(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As System.Data.DataSet
            ' Single value.
            Dim results() As Object = Me.Invoke("OrderPickLineAndBinList", New Object() {DocumentID1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOrderPickLineAndBinList(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderPickLineAndBinList", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes OrderPickLineAndBinList.
        ''' </summary>
        Public Function EndOrderPickLineAndBinList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a LocationID after the document ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OrderPickLineAndBinListByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderPickLineAndBinListByLocation(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, ByVal LocationID As Integer) As System.Data.DataSet
            ' Document ID, then location.
            Dim results() As Object = Me.Invoke("OrderPickLineAndBinListByLocation", New Object() {DocumentID1, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOrderPickLineAndBinListByLocation(ByVal DocumentID1 As Integer, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderPickLineAndBinListByLocation", New Object() {DocumentID1, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndOrderPickLineAndBinListByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same single document ID request under the WithDetail action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OrderPickLineAndBinListWithDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderPickLineAndBinListWithDetail(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As System.Data.DataSet
            ' Single value.
            Dim results() As Object = Me.Invoke("OrderPickLineAndBinListWithDetail", New Object() {DocumentID1})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOrderPickLineAndBinListWithDetail(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderPickLineAndBinListWithDetail", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes OrderPickLineAndBinListWithDetail.
        ''' </summary>
        Public Function EndOrderPickLineAndBinListWithDetail(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' WithDetail combined with LocationID. The action is split across two lines and joined at
        ''' compile time.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/OrderPickLineAndBinListWithDetailByL"& _ 
            "ocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderPickLineAndBinListWithDetailByLocation(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, ByVal LocationID As Integer) As System.Data.DataSet
            ' Document ID, then location.
            Dim results() As Object = Me.Invoke("OrderPickLineAndBinListWithDetailByLocation", New Object() {DocumentID1, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginOrderPickLineAndBinListWithDetailByLocation(ByVal DocumentID1 As Integer, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OrderPickLineAndBinListWithDetailByLocation", New Object() {DocumentID1, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndOrderPickLineAndBinListWithDetailByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by an Integer document ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PurchaseOrderIsCompleteByDocumentID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseOrderIsCompleteByDocumentID(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As Boolean
            ' Single value, sent as DocumentID.
            Dim results() As Object = Me.Invoke("PurchaseOrderIsCompleteByDocumentID", New Object() {DocumentID1})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginPurchaseOrderIsCompleteByDocumentID(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PurchaseOrderIsCompleteByDocumentID", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it; Nothing reads as False.
        ''' </summary>
        Public Function EndPurchaseOrderIsCompleteByDocumentID(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The same check keyed by a document number string instead of the ID. Because the two are
        ''' separate requests, the answers can differ if the number and the ID do not refer to the
        ''' same record.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PurchaseOrderIsCompleteByDocNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseOrderIsCompleteByDocNumber(ByVal DocNumber As String) As Boolean
            ' Single DocNumber element.
            Dim results() As Object = Me.Invoke("PurchaseOrderIsCompleteByDocNumber", New Object() {DocNumber})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginPurchaseOrderIsCompleteByDocNumber(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PurchaseOrderIsCompleteByDocNumber", New Object() {DocNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes PurchaseOrderIsCompleteByDocNumber.
        ''' </summary>
        Public Function EndPurchaseOrderIsCompleteByDocNumber(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a document number and a part name and returns an Integer chosen by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetOptimalDocumentDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOptimalDocumentDetail(ByVal DocNumber As String, ByVal PartName As String) As Integer
            ' Number, then part name.
            Dim results() As Object = Me.Invoke("GetOptimalDocumentDetail", New Object() {DocNumber, PartName})
            ' A Nothing reply would become 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetOptimalDocumentDetail(ByVal DocNumber As String, ByVal PartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOptimalDocumentDetail", New Object() {DocNumber, PartName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetOptimalDocumentDetail.
        ''' </summary>
        Public Function EndGetOptimalDocumentDetail(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends only a user name and returns a Double. Unlike CreateMasterDocument, no document
        ''' number is passed in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/AutoGenerateMasterDoc", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AutoGenerateMasterDoc(ByVal username As String) As Double
            ' Single username element.
            Dim results() As Object = Me.Invoke("AutoGenerateMasterDoc", New Object() {username})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginAutoGenerateMasterDoc(ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AutoGenerateMasterDoc", New Object() {username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AutoGenerateMasterDoc.
        ''' </summary>
        Public Function EndAutoGenerateMasterDoc(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/NextOpenTransaction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NextOpenTransaction() As String
            ' Zero-element array, as for the other parameterless operations.
            Dim results() As Object = Me.Invoke("NextOpenTransaction", New Object(-1) {})
            ' The result may be Nothing if the reply has no value.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; the empty array is still passed.
        ''' </summary>
        Public Function BeginNextOpenTransaction(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("NextOpenTransaction", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes NextOpenTransaction.
        ''' </summary>
        Public Function EndNextOpenTransaction(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Location-scoped form of NextOpenTransaction, taking one Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/NextOpenTransactionByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function NextOpenTransactionByLocation(ByVal locationID As Integer) As String
            ' Single locationID element, lower-case as in the parameter name.
            Dim results() As Object = Me.Invoke("NextOpenTransactionByLocation", New Object() {locationID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginNextOpenTransactionByLocation(ByVal locationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("NextOpenTransactionByLocation", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the call.
        ''' </summary>
        Public Function EndNextOpenTransactionByLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends a document ID, as element DocumentID, and returns an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/BackOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BackOrder(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As Integer
            ' Single value.
            Dim results() As Object = Me.Invoke("BackOrder", New Object() {DocumentID1})
            ' A Nothing reply becomes 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginBackOrder(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BackOrder", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BackOrder.
        ''' </summary>
        Public Function EndBackOrder(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Adds username and ApplicationName strings after the document ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/BackOrder2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BackOrder2(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, ByVal username As String, ByVal ApplicationName As String) As Integer
            ' Three values; the two strings are easy to swap, and the compiler would not notice.
            Dim results() As Object = Me.Invoke("BackOrder2", New Object() {DocumentID1, username, ApplicationName})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginBackOrder2(ByVal DocumentID1 As Integer, ByVal username As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BackOrder2", New Object() {DocumentID1, username, ApplicationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BackOrder2.
        ''' </summary>
        Public Function EndBackOrder2(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by document ID, a separate request from BackOrder, so its answer can
        ''' change between the two calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/IsBackOrderReady", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsBackOrderReady(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As Boolean
            ' Single value.
            Dim results() As Object = Me.Invoke("IsBackOrderReady", New Object() {DocumentID1})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginIsBackOrderReady(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("IsBackOrderReady", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes IsBackOrderReady.
        ''' </summary>
        Public Function EndIsBackOrderReady(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same request shape as BackOrder, under the UndoBackOrder action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/UndoBackOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UndoBackOrder(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As Integer
            ' Single value.
            Dim results() As Object = Me.Invoke("UndoBackOrder", New Object() {DocumentID1})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginUndoBackOrder(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UndoBackOrder", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes UndoBackOrder.
        ''' </summary>
        Public Function EndUndoBackOrder(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Adds username and ApplicationName, mirroring BackOrder2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/UndoBackOrder2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UndoBackOrder2(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer, ByVal username As String, ByVal ApplicationName As String) As Integer
            ' Document ID, user name, application name.
            Dim results() As Object = Me.Invoke("UndoBackOrder2", New Object() {DocumentID1, username, ApplicationName})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginUndoBackOrder2(ByVal DocumentID1 As Integer, ByVal username As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UndoBackOrder2", New Object() {DocumentID1, username, ApplicationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes UndoBackOrder2.
        ''' </summary>
        Public Function EndUndoBackOrder2(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Boolean check keyed by document ID, the undo counterpart of IsBackOrderReady.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/IsUndoBackOrderReady", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsUndoBackOrderReady(<System.Xml.Serialization.XmlElementAttribute("DocumentID")> ByVal DocumentID1 As Integer) As Boolean
            ' Single value.
            Dim results() As Object = Me.Invoke("IsUndoBackOrderReady", New Object() {DocumentID1})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginIsUndoBackOrderReady(ByVal DocumentID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("IsUndoBackOrderReady", New Object() {DocumentID1}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes IsUndoBackOrderReady.
        ''' </summary>
        Public Function EndIsUndoBackOrderReady(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a carton string and a user name and returns the reply's value untyped.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/GetDocIdFromUniqueCarton", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDocIdFromUniqueCarton(ByVal Carton As String, ByVal Username As String) As Object
            ' Carton, then user name.
            Dim results() As Object = Me.Invoke("GetDocIdFromUniqueCarton", New Object() {Carton, Username})
            ' No CType is applied, so the runtime type is whatever the serializer produced from
            ' the response, and callers should test it with TypeOf before converting.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginGetDocIdFromUniqueCarton(ByVal Carton As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDocIdFromUniqueCarton", New Object() {Carton, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes GetDocIdFromUniqueCarton.
        ''' </summary>
        Public Function EndGetDocIdFromUniqueCarton(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returned raw, like the blocking form.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Sends a document number, a carton, a user name and a WithConfirm flag, and deserializes
        ''' the reply into OrderVerifyResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/VerifyOrder2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function VerifyOrder2(ByVal DocNumber As String, ByVal Carton As String, ByVal Username As String, ByVal WithConfirm As Boolean) As OrderVerifyResult
            ' Three strings and then the flag; the strings share a type, so their order rests on
            ' the signature alone.
            Dim results() As Object = Me.Invoke("VerifyOrder2", New Object() {DocNumber, Carton, Username, WithConfirm})
            ' The cast to OrderVerifyResult gives Nothing if the reply held no result object.
            Return CType(results(0),OrderVerifyResult)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of VerifyOrder2.
        ''' </summary>
        Public Function BeginVerifyOrder2(ByVal DocNumber As String, ByVal Carton As String, ByVal Username As String, ByVal WithConfirm As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VerifyOrder2", New Object() {DocNumber, Carton, Username, WithConfirm}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes it with the same cast.
        ''' </summary>
        Public Function EndVerifyOrder2(ByVal asyncResult As System.IAsyncResult) As OrderVerifyResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),OrderVerifyResult)
        End Function
        
        ''' <summary>
        ''' Purchase-order lookup with an extra strOrderBy string, forwarded as is after the name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/PurchaseOrderDocumentOrderBy", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PurchaseOrderDocumentOrderBy(ByVal strDocumentName As String, ByVal strOrderBy As String) As System.Data.DataSet
            ' Name, then order-by text.
            Dim results() As Object = Me.Invoke("PurchaseOrderDocumentOrderBy", New Object() {strDocumentName, strOrderBy})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginPurchaseOrderDocumentOrderBy(ByVal strDocumentName As String, ByVal strOrderBy As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PurchaseOrderDocumentOrderBy", New Object() {strDocumentName, strOrderBy}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes PurchaseOrderDocumentOrderBy.
        ''' </summary>
        Public Function EndPurchaseOrderDocumentOrderBy(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Sales-order counterpart of PurchaseOrderDocumentOrderBy, with the same two strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/transactions/SalesOrderDocumentOrderBy", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SalesOrderDocumentOrderBy(ByVal strDocumentName As String, ByVal strOrderBy As String) As System.Data.DataSet
            ' Name, then order-by text.
            Dim results() As Object = Me.Invoke("SalesOrderDocumentOrderBy", New Object() {strDocumentName, strOrderBy})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form.
        ''' </summary>
        Public Function BeginSalesOrderDocumentOrderBy(ByVal strDocumentName As String, ByVal strOrderBy As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SalesOrderDocumentOrderBy", New Object() {strDocumentName, strOrderBy}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes SalesOrderDocumentOrderBy; the DataSet may be Nothing.
        ''' </summary>
        Public Function EndSalesOrderDocumentOrderBy(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
End Namespace
