' Wraps a remote SOAP receiving service for client code. Each operation packs its arguments into
' an object array in a fixed order, passes that array and the operation's name to the inherited
' Invoke, BeginInvoke or EndInvoke, and casts the first element of the reply to the declared
' result type. Operations come in triples: a blocking call that carries the SOAP attribute, a
' Begin method that starts the same request without waiting, and an End method that must later get
' the IAsyncResult from that Begin call to collect the reply. The only state set here is the
' endpoint Url, assigned in the constructor and used by every call on the instance.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Receiving
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these wrappers into the caller's code. The
    ''' designer category keeps the IDE from opening the class in a component designer. The binding
    ''' attribute declares the binding name and XML namespace that the per-operation SOAP attributes
    ''' below are matched against.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="receivingSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class receiving
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Each instance starts with the same fixed endpoint. To reach another server, a caller
        ''' reassigns Url after construction and before the first request; later calls on that
        ''' instance then use the new address.
        ''' </summary>
        Public Sub New()
            ' The base constructor must run first, since VB accepts a MyBase.New call only as the
            ' first statement, and the Url assignment below then goes onto a fully built base.
            MyBase.New
            ' Every request from this instance goes to this address unless a caller overwrites
            ' Url.
            Me.Url = "http://etrack/WELMETEC_eTrack_ws/receiving.asmx"
        End Sub
        
        ''' <summary>
        ''' The SOAP action and the request and response namespaces are declared here for
        ''' document/literal wrapped messages. The Begin and End methods below carry no attribute of
        ''' their own: BeginInvoke is given this same operation name, so the request is built from
        ''' this method's attribute and signature. The string passed to Invoke must therefore match
        ''' this method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/TransactionLookup_VendorClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionLookup_VendorClient(ByVal dblVendorID As Double, ByVal dblClientID As Double) As System.Data.DataSet
            ' In wrapped style, each parameter name of this method becomes an XML element name in
            ' the request, so renaming dblVendorID or dblClientID changes what the server
            ' receives. The array must also list the arguments in declaration order.
            Dim results() As Object = Me.Invoke("TransactionLookup_VendorClient", New Object() {dblVendorID, dblClientID})
            ' Index 0 of the reply array holds the deserialized return value. A reply with no data
            ' set gives Nothing, and CType passes Nothing through unchanged, so callers should
            ' check for it before reading tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns as soon as the request is started. The callback, if any, is run when the reply
        ''' arrives, possibly on another thread. asyncState comes back unchanged through the
        ''' AsyncState of the returned IAsyncResult, so a caller can use it to tell overlapping
        ''' lookups apart.
        ''' </summary>
        Public Function BeginTransactionLookup_VendorClient(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransactionLookup_VendorClient", New Object() {dblVendorID, dblClientID}, callback, asyncState)
        End Function
        
        Public Function EndTransactionLookup_VendorClient(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke blocks until the request has finished if it has not already. It also
            ' rethrows any SOAP fault or transport error from that request, so failures show up
            ' here rather than in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast matches the synchronous method, so both paths hand the caller the same kind
            ' of data set.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same pattern as the vendor and client lookup, keyed by a single part id sent as a double
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/TransactionLookup_Part", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransactionLookup_Part(ByVal dblPartID As Double) As System.Data.DataSet
            ' A one-element argument array. Its single entry is matched by position to the one
            ' parameter of the operation.
            Dim results() As Object = Me.Invoke("TransactionLookup_Part", New Object() {dblPartID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginTransactionLookup_Part(ByVal dblPartID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async form sends the identical one-element array, so the server cannot tell it
            ' apart from the blocking call.
            Return Me.BeginInvoke("TransactionLookup_Part", New Object() {dblPartID}, callback, asyncState)
        End Function
        
        Public Function EndTransactionLookup_Part(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The serial number travels both ways: it is sent in the request, and a value for it comes
        ''' back in the reply beside the Boolean result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CheckSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckSerialNumber(ByRef strSerialNumber As String, ByVal dblPartID As Double) As Boolean
            ' The serial number sent is whatever the caller's variable holds at the moment of the
            ' call.
            Dim results() As Object = Me.Invoke("CheckSerialNumber", New Object() {strSerialNumber, dblPartID})
            ' The reply array holds the return value at index 0, followed by the ByRef parameters
            ' in declaration order, so index 1 is the serial number returned by the server. The
            ' caller's variable is overwritten with it. If the reply carries no value, CType of
            ' Nothing to String leaves the variable Nothing.
            strSerialNumber = CType(results(1),String)
            ' CType of Nothing to Boolean yields False, so a reply without a result value reads
            ' the same as a negative check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the serial number ByVal, because nothing can be returned when the request starts.
        ''' The possibly rewritten value becomes available only through EndCheckSerialNumber.
        ''' </summary>
        Public Function BeginCheckSerialNumber(ByVal strSerialNumber As String, ByVal dblPartID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckSerialNumber", New Object() {strSerialNumber, dblPartID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The caller must pass a variable here. It receives the serial number from the reply the
        ''' same way the blocking call fills its ByRef argument.
        ''' </summary>
        Public Function EndCheckSerialNumber(ByVal asyncResult As System.IAsyncResult, ByRef strSerialNumber As String) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            strSerialNumber = CType(results(1),String)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The part id here is an Integer, while most asset calls send a Double, and the declared
        ''' type decides the XML schema type of the element. A caller holding a Double id must
        ''' convert it. CInt rounds half to even, so 2.5 becomes 2 and 3.5 becomes 4, and values
        ''' outside the Int32 range throw OverflowException before any request is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetPrompt", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetPrompt(ByVal PartID As Integer) As AssetReceivePrompt
            ' The reply object is built by the XML serializer from the response element. Only the
            ' members that serializer maps are filled in.
            Dim results() As Object = Me.Invoke("ReceiveAssetPrompt", New Object() {PartID})
            ' A reply with no result element gives Nothing here rather than an empty prompt
            ' object.
            Return CType(results(0),AssetReceivePrompt)
        End Function
        
        Public Function BeginReceiveAssetPrompt(ByVal PartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetPrompt", New Object() {PartID}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetPrompt(ByVal asyncResult As System.IAsyncResult) As AssetReceivePrompt
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),AssetReceivePrompt)
        End Function
        
        ''' <summary>
        ''' Takes the same eight arguments as ReceiveAsset. Only the operation name differs, so
        ''' picking this method instead of that one is the only way the server's alternative
        ''' behaviour is selected.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetNoOverrec", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetNoOverrec(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As System.Data.DataSet
            ' The eight values must stay in this order: part, client location, purchase order,
            ' warehouse location, serial number, document, document detail, user name.
            Dim results() As Object = Me.Invoke("ReceiveAssetNoOverrec", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Callback and state follow the eight request arguments and are not sent to the server.
        ''' </summary>
        Public Function BeginReceiveAssetNoOverrec(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetNoOverrec", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetNoOverrec(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Same reply handling as the blocking call: the data set is at index 0 and may be
            ' Nothing.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an AssetReceiveInformation object as a ninth argument after the user name. It is
        ''' serialized as a nested element, so its public serializable members define the custom
        ''' data the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetNoOverrecWithCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetNoOverrecWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation) As System.Data.DataSet
            ' info is last in the array, matching its position as the last parameter.
            Dim results() As Object = Me.Invoke("ReceiveAssetNoOverrecWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, info})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetNoOverrecWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetNoOverrecWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetNoOverrecWithCustomFields(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an Integer line item id as the ninth argument after the user name. The operation
        ''' name spells PreLine with a capital L, unlike ReceiveAssetWithPreline further down, and
        ''' SOAP operation names are case-sensitive.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetNoOverrecWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As System.Data.DataSet
            ' The line item id goes ninth, just as info does in the custom-fields variant, so the
            ' two cannot share an array layout.
            Dim results() As Object = Me.Invoke("ReceiveAssetNoOverrecWithPreLine", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetNoOverrecWithPreLine", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetNoOverrecWithPreLine(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' When both extras are present, the line item id comes ninth and info tenth. This order
        ''' must match the parameter list, because wrapped elements are read in sequence.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetNoOverrecWithPreLineWithCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetNoOverrecWithPreLineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation) As System.Data.DataSet
            ' The array mirrors the parameter order exactly, PreDocumentLineItemID before info.
            Dim results() As Object = Me.Invoke("ReceiveAssetNoOverrecWithPreLineWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetNoOverrecWithPreLineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same ten values as the blocking call, then callback and state, which stay on the
            ' client.
            Return Me.BeginInvoke("ReceiveAssetNoOverrecWithPreLineWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetNoOverrecWithPreLineWithCustomFields(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Uses the same eight arguments as ReceiveAssetNoOverrec, in the same order, so a caller
        ''' can switch between the two by name alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAsset(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As System.Data.DataSet
            ' This argument order is shared with every other asset-receiving call in this class.
            Dim results() As Object = Me.Invoke("ReceiveAsset", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAsset(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAsset", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The End form returns the same data set shape as the blocking call.
        ''' </summary>
        Public Function EndReceiveAsset(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Counterpart of ReceiveAssetNoOverrecWithCustomFields, with info again as the ninth
        ''' argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetWithCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation) As System.Data.DataSet
            ' The same nine-value layout as the NoOverrec custom-fields call, under a different
            ' operation name.
            Dim results() As Object = Me.Invoke("ReceiveAssetWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, info})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetWithCustomFields(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The operation name ends in Preline with a lower-case l, which differs from the NoOverrec
        ''' variant. The string passed to Invoke must keep that exact spelling, or the server will
        ''' not recognise the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetWithPreline", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetWithPreline(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As System.Data.DataSet
            ' The line item id sits ninth, after the user name.
            Dim results() As Object = Me.Invoke("ReceiveAssetWithPreline", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetWithPreline(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetWithPreline", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetWithPreline(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Lower-case l spelling again. As with the NoOverrec form, the line item id comes ninth
        ''' and info tenth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveAssetWithPrelineWithCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveAssetWithPrelineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation) As System.Data.DataSet
            ' Ten values, in the same order as the parameter list.
            Dim results() As Object = Me.Invoke("ReceiveAssetWithPrelineWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReceiveAssetWithPrelineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveAssetWithPrelineWithCustomFields", New Object() {dblPartID, dblClientLocation, strPurchaseOrder, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveAssetWithPrelineWithCustomFields(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' A Sub because the operation returns nothing. A SOAP fault still surfaces as an exception
        ''' from Invoke, so a normal return means the server replied without a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/SetAssetCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetAssetCustomFields(ByVal AssetID As Double, ByVal info As AssetReceiveInformation)
            ' The reply array is discarded, since it carries no return value.
            Me.Invoke("SetAssetCustomFields", New Object() {AssetID, info})
        End Sub
        
        Public Function BeginSetAssetCustomFields(ByVal AssetID As Double, ByVal info As AssetReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async start sends the same id and info pair as the blocking call.
            Return Me.BeginInvoke("SetAssetCustomFields", New Object() {AssetID, info}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke must still be called, even with nothing to return, because that is where a
        ''' fault or transport error from the request is rethrown.
        ''' </summary>
        Public Sub EndSetAssetCustomFields(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' The quantity-based receive needs no serial number, purchase order or client location. It
        ''' sends five values and gets back one Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYNoOverrec", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYNoOverrec(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
            ' Order: part, warehouse location, document detail, quantity, user name. The quantity
            ' is a Double, so fractional amounts can be sent.
            Dim results() As Object = Me.Invoke("ReceivePartQTYNoOverrec", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName})
            ' CType of Nothing to Double yields 0, so a reply without a value cannot be told apart
            ' from a real 0.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYNoOverrec(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYNoOverrec", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYNoOverrec(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds the Integer line item id as a sixth and last argument, after the user name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYNoOverrecWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
            ' Same five values as ReceivePartQTYNoOverrec, with the line item id appended.
            Dim results() As Object = Me.Invoke("ReceivePartQTYNoOverrecWithPreLine", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYNoOverrecWithPreLine", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYNoOverrecWithPreLine(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' ClientLocationID is inserted third, between the warehouse location and the document
        ''' detail, not appended at the end. Code converted from the non-location call must shift
        ''' every later argument, not just add one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYNoOverrecToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYNoOverrecToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
            ' The array follows the parameter order, with the location id in third place.
            Dim results() As Object = Me.Invoke("ReceivePartQTYNoOverrecToLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYNoOverrecToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYNoOverrecToLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYNoOverrecToLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Combines both extras: the location id third and the line item id seventh and last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYNoOverrecToLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYNoOverrecToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
            ' Seven values; only the last one is an Integer, and the ids before it are Doubles.
            Dim results() As Object = Me.Invoke("ReceivePartQTYNoOverrecToLocationWithPreLine", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYNoOverrecToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYNoOverrecToLocationWithPreLine", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYNoOverrecToLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Same five arguments and order as ReceivePartQTYNoOverrec; only the operation name
        ''' differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTY(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
            ' The argument layout is identical to the NoOverrec call, so the two can be swapped
            ' without reordering.
            Dim results() As Object = Me.Invoke("ReceivePartQTY", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTY(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTY", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTY(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The line item id is sixth, as in the NoOverrec counterpart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
            Dim results() As Object = Me.Invoke("ReceivePartQTYWithPreLine", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYWithPreLine", New Object() {dblPartID, strWareHouselocation, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYWithPreLine(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The location id is again third, between the warehouse location and the document detail.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
            ' The six values are in parameter order.
            Dim results() As Object = Me.Invoke("ReceivePartQTYToLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYToLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYToLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Location third and line item id seventh, the same layout as the NoOverrec counterpart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceivePartQTYToLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceivePartQTYToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
            ' Seven values, the same order as the NoOverrec form.
            Dim results() As Object = Me.Invoke("ReceivePartQTYToLocationWithPreLine", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginReceivePartQTYToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceivePartQTYToLocationWithPreLine", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceivePartQTYToLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Sends only a part id and a lot number, both as their declared types, and returns a lot
        ''' prompt object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLotPromptNoValidation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLotPromptNoValidation(ByVal PartID As Integer, ByVal LotNumber As String) As LotReceivePrompt
            ' Two-element array, in parameter order.
            Dim results() As Object = Me.Invoke("ReceiveLotPromptNoValidation", New Object() {PartID, LotNumber})
            Return CType(results(0),LotReceivePrompt)
        End Function
        
        Public Function BeginReceiveLotPromptNoValidation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLotPromptNoValidation", New Object() {PartID, LotNumber}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLotPromptNoValidation(ByVal asyncResult As System.IAsyncResult) As LotReceivePrompt
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceivePrompt)
        End Function
        
        ''' <summary>
        ''' Sends the document detail, part, bin and lot number. The ids here are Integers, unlike
        ''' the Double ids of the asset and quantity calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLotPrompt", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotReceivePrompt
            ' The four values must stay in this order.
            Dim results() As Object = Me.Invoke("ReceiveLotPrompt", New Object() {DocumentDetailID, PartID, Bin, LotNumber})
            Return CType(results(0),LotReceivePrompt)
        End Function
        
        Public Function BeginReceiveLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLotPrompt", New Object() {DocumentDetailID, PartID, Bin, LotNumber}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLotPrompt(ByVal asyncResult As System.IAsyncResult) As LotReceivePrompt
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceivePrompt)
        End Function
        
        ''' <summary>
        ''' Same four leading arguments as ReceiveLotPrompt, plus a LotReceiveInformation object
        ''' fifth. Returns a result object rather than a prompt.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLot2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
            ' info comes fifth, right after the lot number.
            Dim results() As Object = Me.Invoke("ReceiveLot2", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginReceiveLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLot2", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLot2(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' The line item id is sixth, after info. This is the reverse of the asset calls, where the
        ''' line item id comes before info.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLot2WithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer) As LotReceiveResult
            ' Six values, with info before the line item id.
            Dim results() As Object = Me.Invoke("ReceiveLot2WithPreLine", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info, PreDocumentLineItemID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginReceiveLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLot2WithPreLine", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLot2WithPreLine(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' ClientLocationID is a Double placed fourth, between Bin and LotNumber, so every later
        ''' argument moves one place compared with ReceiveLot2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLot2ToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLot2ToLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
            ' Order: detail, part, bin, location, lot number, info.
            Dim results() As Object = Me.Invoke("ReceiveLot2ToLocation", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginReceiveLot2ToLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLot2ToLocation", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLot2ToLocation(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Location fourth and line item id seventh and last, after info.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLot2ToLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLot2ToLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer) As LotReceiveResult
            ' Seven values in parameter order.
            Dim results() As Object = Me.Invoke("ReceiveLot2ToLocationWithPreLine", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, PreDocumentLineItemID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginReceiveLot2ToLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLot2ToLocationWithPreLine", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, PreDocumentLineItemID}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLot2ToLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' This lot call takes an Integer quantity, so fractional amounts cannot be sent. It
        ''' returns the server's reply as a plain String rather than a result object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ReceiveLot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReceiveLot(ByVal intDocumentDetailID As Integer, ByVal intQTY As Integer, ByVal strLot As String, ByVal strWHName As String, ByVal strUserName As String) As String
            ' Order: detail, quantity, lot, warehouse name, user name.
            Dim results() As Object = Me.Invoke("ReceiveLot", New Object() {intDocumentDetailID, intQTY, strLot, strWHName, strUserName})
            ' A reply with no value gives Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginReceiveLot(ByVal intDocumentDetailID As Integer, ByVal intQTY As Integer, ByVal strLot As String, ByVal strWHName As String, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReceiveLot", New Object() {intDocumentDetailID, intQTY, strLot, strWHName, strUserName}, callback, asyncState)
        End Function
        
        Public Function EndReceiveLot(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The parameter is spelled partID with a lower-case p, and in wrapped style that spelling
        ''' becomes the request element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/ValidPartLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidPartLocation(ByVal partID As Double, ByVal strWareHouselocation As String) As Boolean
            Dim results() As Object = Me.Invoke("ValidPartLocation", New Object() {partID, strWareHouselocation})
            ' CType of Nothing to Boolean yields False, so a missing value reads as an invalid
            ' location.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginValidPartLocation(ByVal partID As Double, ByVal strWareHouselocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidPartLocation", New Object() {partID, strWareHouselocation}, callback, asyncState)
        End Function
        
        Public Function EndValidPartLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends part, lot number, bin name, info, audit notes and an audit reason code id, and
        ''' returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventory", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventory(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Six values in parameter order, with info between the bin name and the audit notes.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventory", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginCreateLotNumberAndInventory(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventory", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventory(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same six arguments as CreateLotNumberAndInventory, but it returns a LotReceiveResult
        ''' instead of a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventory2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventory2(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As LotReceiveResult
            ' The same array as the String-returning form; only the operation name and result cast
            ' differ.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventory2", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginCreateLotNumberAndInventory2(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventory2", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventory2(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Adds an Integer WorkOrderID as a seventh and last argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventory3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventory3(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As LotReceiveResult
            ' The work order id is appended after the audit reason code.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventory3", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID, WorkOrderID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginCreateLotNumberAndInventory3(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventory3", New Object() {PartID, LotNumber, BinName, info, AuditNotes, AuditReasonCodeID, WorkOrderID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventory3(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' LocationID is an Integer inserted fourth, between the bin name and info. This differs
        ''' from the Double ClientLocationID used by the lot receive calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventoryWithLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventoryWithLocation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Seven values, with the location id fourth.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventoryWithLocation", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginCreateLotNumberAndInventoryWithLocation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventoryWithLocation", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventoryWithLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same arguments as the WithLocation call, but returns a LotReceiveResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventoryWithLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventoryWithLocation2(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As LotReceiveResult
            ' The array matches CreateLotNumberAndInventoryWithLocation exactly.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventoryWithLocation2", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginCreateLotNumberAndInventoryWithLocation2(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventoryWithLocation2", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventoryWithLocation2(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Location fourth, then info, audit notes and reason code, with WorkOrderID appended
        ''' eighth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/CreateLotNumberAndInventoryWithLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateLotNumberAndInventoryWithLocation3(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As LotReceiveResult
            ' Eight values in parameter order.
            Dim results() As Object = Me.Invoke("CreateLotNumberAndInventoryWithLocation3", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID, WorkOrderID})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginCreateLotNumberAndInventoryWithLocation3(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal LocationID As Integer, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateLotNumberAndInventoryWithLocation3", New Object() {PartID, LotNumber, BinName, LocationID, info, AuditNotes, AuditReasonCodeID, WorkOrderID}, callback, asyncState)
        End Function
        
        Public Function EndCreateLotNumberAndInventoryWithLocation3(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Sends part, lot number, bin name, info and a user name, and returns a String. There are
        ''' no audit arguments, unlike the CreateLotNumberAndInventory calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/receiving/KitBreak_Child_Lot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Child_Lot(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal Username As String) As String
            ' The user name goes fifth, after info.
            Dim results() As Object = Me.Invoke("KitBreak_Child_Lot", New Object() {PartID, LotNumber, BinName, info, Username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginKitBreak_Child_Lot(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async start sends the same five values, with callback and state kept on the
            ' client.
            Return Me.BeginInvoke("KitBreak_Child_Lot", New Object() {PartID, LotNumber, BinName, info, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Child_Lot(ByVal asyncResult As System.IAsyncResult) As String
            ' As with every End method here, this blocks until the reply arrives and rethrows any
            ' fault from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
