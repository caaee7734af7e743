' Client-side proxy methods for a remote SOAP web service that handles warehouse assets and lot
' quantities, declared on a partial class that derives from WS.SoapCookieHttpClientProtocol. Each
' remote operation comes as three methods: a synchronous one marked with
' SoapDocumentMethodAttribute that calls the inherited Invoke, and a Begin/End pair that call
' BeginInvoke and EndInvoke with the same operation name and the same argument array. Every call
' packs its arguments into an Object array in parameter order and unboxes element 0 of the
' returned array as the result type. The numbered suffixes follow one pattern: 2 adds a username,
' 4 adds audit notes and a reason code id, and 3 adds all three.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteAssetFromWarehouse", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAssetFromWarehouse(ByVal assetID As Integer) As Boolean
            ' The string given to Invoke is the remote operation name and must match the
            ' attribute's action suffix. The Object array carries the arguments in parameter
            ' order. Wrapped, literal style means they travel as child elements of one element
            ' named after the operation, inside the request namespace given above.
            Dim results() As Object = Me.Invoke("DeleteAssetFromWarehouse", New Object() {assetID})
            ' Invoke returns an array whose element 0 holds the service's return value. CType
            ' unboxes it to Boolean, and under CType a Nothing in element 0 becomes False rather
            ' than an error.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteAssetFromWarehouse(ByVal assetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the same request without waiting for the reply. The IAsyncResult returned is
            ' the only handle to the pending call and must later be passed to
            ' EndDeleteAssetFromWarehouse. The callback and asyncState are handed straight on to
            ' BeginInvoke.
            Return Me.BeginInvoke("DeleteAssetFromWarehouse", New Object() {assetID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteAssetFromWarehouse(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Takes the IAsyncResult returned by BeginDeleteAssetFromWarehouse. The array it
            ' yields has the same shape as the synchronous Invoke result, so element 0 is again
            ' the return value.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same conversion as the synchronous method, so callers get the same Boolean,
            ' including False for Nothing, on either path.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteAssetFromWarehouse2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAssetFromWarehouse2(ByVal assetID As Integer, ByVal Username As String) As Boolean
            ' Same request as DeleteAssetFromWarehouse with Username added as the second array
            ' element. The array order, assetID then Username, has to stay aligned with the
            ' parameter list.
            Dim results() As Object = Me.Invoke("DeleteAssetFromWarehouse2", New Object() {assetID, Username})
            ' Element 0 is unboxed to Boolean, and a Nothing value reads as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteAssetFromWarehouse2(ByVal assetID As Integer, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This array must be built exactly like the one in DeleteAssetFromWarehouse2, since
            ' both target the remote operation named DeleteAssetFromWarehouse2.
            Return Me.BeginInvoke("DeleteAssetFromWarehouse2", New Object() {assetID, Username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteAssetFromWarehouse2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Expects the handle from BeginDeleteAssetFromWarehouse2, not from another Begin
            ' method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean unboxing identical to the synchronous DeleteAssetFromWarehouse2.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteAssetFromWarehouse4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Three elements in order: assetID, AuditNotes, AuditReasonCodeID. A Nothing
            ' AuditNotes is still placed in the array as Nothing, and the code does not check the
            ' reason code id.
            Dim results() As Object = Me.Invoke("DeleteAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID})
            ' Element 0 becomes the Boolean result, and Nothing maps to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Builds the same three-element array as DeleteAssetFromWarehouse4, so the
            ' asynchronous path sends an identical request.
            Return Me.BeginInvoke("DeleteAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteAssetFromWarehouse4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Completes a call started by BeginDeleteAssetFromWarehouse4.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unboxed the same way as the synchronous variant.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteAssetFromWarehouse3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteAssetFromWarehouse3(ByVal assetID As Integer, ByVal Username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Carries both extras: Username sits between assetID and the audit fields, giving the
            ' four-element order assetID, Username, AuditNotes, AuditReasonCodeID.
            Dim results() As Object = Me.Invoke("DeleteAssetFromWarehouse3", New Object() {assetID, Username, AuditNotes, AuditReasonCodeID})
            ' Boolean result from element 0, where Nothing becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeleteAssetFromWarehouse3(ByVal assetID As Integer, ByVal Username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Four-element array in the same order as DeleteAssetFromWarehouse3. Reordering it
            ' here alone would make the two paths send different requests.
            Return Me.BeginInvoke("DeleteAssetFromWarehouse3", New Object() {assetID, Username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeleteAssetFromWarehouse3(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Needs the IAsyncResult from BeginDeleteAssetFromWarehouse3.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean conversion as the synchronous call.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAssetIDBySerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssetIDBySerialNumber(ByVal strSerialNumber As String) As Double
            ' Sends only the serial number string. A Nothing strSerialNumber is still placed in
            ' the array as Nothing.
            Dim results() As Object = Me.Invoke("GetAssetIDBySerialNumber", New Object() {strSerialNumber})
            ' The id comes back as Double, while assetID parameters in this class are Integer.
            ' With Option Strict Off, passing it straight into them narrows silently using
            ' banker's rounding, so 2.5 becomes 2 and 3.5 becomes 4, and values above 2147483647
            ' throw OverflowException. A Nothing element converts to 0.
            Return CType(results(0),Double)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAssetIDBySerialNumber(ByVal strSerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same single-element array as GetAssetIDBySerialNumber.
            Return Me.BeginInvoke("GetAssetIDBySerialNumber", New Object() {strSerialNumber}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAssetIDBySerialNumber(ByVal asyncResult As System.IAsyncResult) As Double
            ' Completes the call started by BeginGetAssetIDBySerialNumber.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns Double here as well, so the narrowing caveat of the synchronous method
            ' applies to this result too.
            Return CType(results(0),Double)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSerialNumber(ByVal AssetID As Integer) As String
            ' Looks up by Integer AssetID, the reverse of GetAssetIDBySerialNumber, which returns
            ' Double.
            Dim results() As Object = Me.Invoke("GetSerialNumber", New Object() {AssetID})
            ' CType to String leaves Nothing as Nothing, so callers can receive a null string.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginGetSerialNumber(ByVal AssetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Single-element array matching GetSerialNumber.
            Return Me.BeginInvoke("GetSerialNumber", New Object() {AssetID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetSerialNumber(ByVal asyncResult As System.IAsyncResult) As String
            ' Expects the handle from BeginGetSerialNumber.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String result, which may be Nothing, just as in the synchronous call.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAssetExistsInWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssetExistsInWarehouseLocation(ByVal assetID As Integer, ByVal warehouseLocationStr As String) As Boolean
            ' Two elements: the Integer assetID, then the location as a free-form string. The code
            ' does not validate the location.
            Dim results() As Object = Me.Invoke("GetAssetExistsInWarehouseLocation", New Object() {assetID, warehouseLocationStr})
            ' Boolean from element 0, with Nothing read as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAssetExistsInWarehouseLocation(ByVal assetID As Integer, ByVal warehouseLocationStr As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same two-element array as GetAssetExistsInWarehouseLocation.
            Return Me.BeginInvoke("GetAssetExistsInWarehouseLocation", New Object() {assetID, warehouseLocationStr}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAssetExistsInWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Completes BeginGetAssetExistsInWarehouseLocation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean conversion as in the synchronous method.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAssetExistsInWarehouseLocationByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAssetExistsInWarehouseLocationByLocation(ByVal assetID As Integer, ByVal warehouseLocationStr As String, ByVal ClientLocationID As Integer) As Boolean
            ' ClientLocationID is Integer here but Double in the lot-insert methods below. An
            ' Integer passed to those widens exactly, while a Double passed here narrows with
            ' rounding under Option Strict Off.
            Dim results() As Object = Me.Invoke("GetAssetExistsInWarehouseLocationByLocation", New Object() {assetID, warehouseLocationStr, ClientLocationID})
            ' Boolean from element 0, with Nothing read as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginGetAssetExistsInWarehouseLocationByLocation(ByVal assetID As Integer, ByVal warehouseLocationStr As String, ByVal ClientLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Three-element array in the order assetID, warehouseLocationStr, ClientLocationID,
            ' matching the synchronous call.
            Return Me.BeginInvoke("GetAssetExistsInWarehouseLocationByLocation", New Object() {assetID, warehouseLocationStr, ClientLocationID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndGetAssetExistsInWarehouseLocationByLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Needs the handle from BeginGetAssetExistsInWarehouseLocationByLocation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean unboxing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertLotQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Four elements: part id, location, lot number, quantity. Part id and quantity are
            ' Double, so fractional quantities such as 1.5 pass through unchanged. lotLocation and
            ' lotNumber are adjacent strings, so swapping them still compiles.
            Dim results() As Object = Me.Invoke("InsertLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY})
            ' Unlike the delete methods, the result is a String, and it is Nothing if element 0 is
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same four-element order as InsertLotQTY.
            Return Me.BeginInvoke("InsertLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertLotQTY(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes BeginInsertLotQTY.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String result, as in the synchronous call.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertLotQTYAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertLotQTYAtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' ClientLocationID goes third, between lotLocation and lotNumber, whereas methods
            ' without it put lotNumber directly after lotLocation. That gives five elements.
            Dim results() As Object = Me.Invoke("InsertLotQTYAtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY})
            ' String result from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertLotQTYAtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five-element array in the same order as InsertLotQTYAtLocation, with
            ' ClientLocationID third.
            Return Me.BeginInvoke("InsertLotQTYAtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertLotQTYAtLocation(ByVal asyncResult As System.IAsyncResult) As String
            ' Expects the handle from BeginInsertLotQTYAtLocation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String conversion.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' The parameter list is identical to InsertLotQTY, and only the operation name passed
            ' to Invoke differs. Calling the wrong one of the pair compiles cleanly.
            Dim results() As Object = Me.Invoke("InsertClientLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY})
            ' String result, possibly Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same four-element array as InsertClientLotQTY.
            Return Me.BeginInvoke("InsertClientLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTY(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes BeginInsertClientLotQTY.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String conversion as in the synchronous method.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTY2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTY2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String) As String
            ' username is appended as the fifth element, after dblQTY.
            Dim results() As Object = Me.Invoke("InsertClientLotQTY2", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username})
            ' String result from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTY2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five elements, ending in username, matching InsertClientLotQTY2.
            Return Me.BeginInvoke("InsertClientLotQTY2", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTY2(ByVal asyncResult As System.IAsyncResult) As String
            ' Needs the handle from BeginInsertClientLotQTY2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String unboxing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Six elements: the four lot fields followed by AuditNotes and the Integer
            ' AuditReasonCodeID.
            Dim results() As Object = Me.Invoke("InsertClientLotQTY4", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID})
            ' String result, which may be Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same six-element order as InsertClientLotQTY4.
            Return Me.BeginInvoke("InsertClientLotQTY4", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTY4(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes BeginInsertClientLotQTY4.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String conversion identical to the synchronous call.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTY3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTY3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Seven elements: the four lot fields, then username, AuditNotes and
            ' AuditReasonCodeID. username comes before the audit fields, as in
            ' DeleteAssetFromWarehouse3.
            Dim results() As Object = Me.Invoke("InsertClientLotQTY3", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID})
            ' String result from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTY3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Seven-element array that must match InsertClientLotQTY3 in order.
            Return Me.BeginInvoke("InsertClientLotQTY3", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTY3(ByVal asyncResult As System.IAsyncResult) As String
            ' Expects the handle from BeginInsertClientLotQTY3.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String unboxing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTYAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTYAtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Same argument layout as InsertLotQTYAtLocation, with ClientLocationID third, under a
            ' different operation name.
            Dim results() As Object = Me.Invoke("InsertClientLotQTYAtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY})
            ' String result, possibly Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTYAtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five-element array matching InsertClientLotQTYAtLocation.
            Return Me.BeginInvoke("InsertClientLotQTYAtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTYAtLocation(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes BeginInsertClientLotQTYAtLocation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String conversion as in the synchronous call.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTYAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTYAtLocation2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String) As String
            ' Six elements, with username last after dblQTY and ClientLocationID still third.
            Dim results() As Object = Me.Invoke("InsertClientLotQTYAtLocation2", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username})
            ' String result from element 0.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTYAtLocation2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same six-element order as InsertClientLotQTYAtLocation2.
            Return Me.BeginInvoke("InsertClientLotQTYAtLocation2", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTYAtLocation2(ByVal asyncResult As System.IAsyncResult) As String
            ' Needs the handle from BeginInsertClientLotQTYAtLocation2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String unboxing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTYAtLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTYAtLocation4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Seven elements: part id, location, Double ClientLocationID, lot number, quantity,
            ' AuditNotes and the Integer AuditReasonCodeID.
            Dim results() As Object = Me.Invoke("InsertClientLotQTYAtLocation4", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID})
            ' String result, possibly Nothing.
            Return CType(results(0),String)
        End Function
        
        '''<remarks/>
        Public Function BeginInsertClientLotQTYAtLocation4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Seven-element array that must stay in the same order as
            ' InsertClientLotQTYAtLocation4.
            Return Me.BeginInvoke("InsertClientLotQTYAtLocation4", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndInsertClientLotQTYAtLocation4(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes BeginInsertClientLotQTYAtLocation4.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' String conversion identical to the synchronous variant.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
