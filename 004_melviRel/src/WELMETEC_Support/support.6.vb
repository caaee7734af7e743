' Wraps asset operations on a remote SOAP support service: adding or re-adding assets at a
' location, inserting assets, and kit-break moves to a warehouse location. Each operation usually
' has up to three members. The synchronous member blocks in the inherited Invoke. The Begin member
' starts the same request through BeginInvoke and returns an IAsyncResult. The matching End member
' collects that result through EndInvoke. Every member packs its arguments into an object array in
' signature order and casts element zero of the reply to the declared return type. Numbered
' variants are separate server operations that add audit notes, a reason code, a user name or a
' work order.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Starts the AddAssetAtLocation request without blocking. The callback may be Nothing, and
        ''' asyncState comes back unchanged as the AsyncState of the returned IAsyncResult. The six
        ''' arguments go into the array in the same order as the parameters, which is also the order
        ''' of the message parts.
        ''' </summary>
        Public Function BeginAddAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the request started by BeginAddAssetAtLocation has finished. The
        ''' asyncResult must be the one that method returned. A SOAP fault or transport error raised
        ''' during the call is thrown here, not in Begin.
        ''' </summary>
        Public Function EndAddAssetAtLocation(ByVal asyncResult As System.IAsyncResult) As Double
            ' EndInvoke returns the return value first, followed by any out parameters. This
            ' operation has no out parameters, so the array holds one element.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the reply carries no value, results(0) is Nothing and CType turns it into 0. A
            ' zero result therefore cannot be told apart from a missing one.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The first attribute argument becomes the SOAPAction header. Literal use with Bare style
        ''' puts each argument directly under the SOAP Body as its own element, with no wrapper
        ''' element named after the operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddAssetAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Double
            ' Invoke finds this method's attribute by the operation name, so the string must match
            ' the method name exactly. Compared with AddAssetAtLocation, the array gains
            ' AuditNotes at index 6 and AuditReasonCodeID at index 7, eight elements in all.
            Dim results() As Object = Me.Invoke("AddAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID})
            ' Same conversion as the other Double replies: an absent value comes back as 0.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Sends the same eight values as AddAssetAtLocation2. The callback and asyncState are not
        ''' part of the message; they only drive completion notification.
        ''' </summary>
        Public Function BeginAddAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with an IAsyncResult from BeginAddAssetAtLocation2. EndInvoke is not tied
        ''' to one operation, so a result from another Begin method would be read with this method's
        ''' Double cast.
        ''' </summary>
        Public Function EndAddAssetAtLocation2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Differs from the Add family by taking an IntegrationOut flag. It has its own action URI,
        ''' so the server handles it as a separate operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddReaddAssetAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddReaddAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean) As Double
            ' IntegrationOut is a Boolean at index 6. Literal serialization sends it as the XML
            ' boolean text true or false.
            Dim results() As Object = Me.Invoke("AddReaddAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts AddReaddAssetAtLocation asynchronously with the same seven values in the same
        ''' order as the blocking call.
        ''' </summary>
        Public Function BeginAddReaddAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddReaddAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Any exception from the remote call surfaces here. Call this exactly once for each
        ''' BeginAddReaddAssetAtLocation.
        ''' </summary>
        Public Function EndAddReaddAssetAtLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The second re-add variant appends the audit pair after IntegrationOut, unlike
        ''' AddAssetAtLocation2, where the pair follows ClientLocationID directly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddReaddAssetAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddReaddAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Double
            ' Nine elements: IntegrationOut at index 6, AuditNotes at index 7, AuditReasonCodeID
            ' at index 8. Reordering these would send values under the wrong element names.
            Dim results() As Object = Me.Invoke("AddReaddAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AddReaddAssetAtLocation2. Keep the array identical to the one in
        ''' the blocking call.
        ''' </summary>
        Public Function BeginAddReaddAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddReaddAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the Double reply for BeginAddReaddAssetAtLocation2. As in the other End
        ''' methods, a missing value becomes 0.
        ''' </summary>
        Public Function EndAddReaddAssetAtLocation2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The third re-add variant adds WorkOrderID, not userName, after the audit pair. This is
        ''' where it departs from the numbering of the Insert family.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddReaddAssetAtLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function AddReaddAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Double
            ' Ten elements, indexes 0 through 9, with WorkOrderID last at index 9. For example, a
            ' WorkOrderID of 15 with reason code 3 goes out as index 8 = 3 and index 9 = 15.
            Dim results() As Object = Me.Invoke("AddReaddAssetAtLocation3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut, AuditNotes, AuditReasonCodeID, WorkOrderID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts AddReaddAssetAtLocation3 with the ten values. The callback and state follow them
        ''' as separate parameters, outside the message array.
        ''' </summary>
        Public Function BeginAddReaddAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddReaddAssetAtLocation3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, IntegrationOut, AuditNotes, AuditReasonCodeID, WorkOrderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the AddReaddAssetAtLocation3 reply arrives, then returns its Double. A
        ''' server fault is rethrown here.
        ''' </summary>
        Public Function EndAddReaddAssetAtLocation3(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The base insert takes no ClientLocationID and no flags, only the location, part, serial
        ''' number, barcode and warehouse location.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAsset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String) As Double
            ' Five elements in signature order. Strings that are Nothing are still passed through
            ' to serialization, and how they are encoded is left to the serializer.
            Dim results() As Object = Me.Invoke("InsertAsset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts InsertAsset asynchronously. The request array must stay in step with InsertAsset,
        ''' since both describe the same message.
        ''' </summary>
        Public Function BeginInsertAsset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAsset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Double from the InsertAsset reply, or 0 if the reply has no value.
        ''' </summary>
        Public Function EndInsertAsset(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds the audit notes and reason code to InsertAsset and is dispatched under its own
        ''' action URI.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAsset2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAsset2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Double
            ' AuditNotes sits at index 5 and AuditReasonCodeID at index 6. With no
            ' ClientLocationID in this family, both indexes are one lower than in
            ' AddAssetAtLocation2.
            Dim results() As Object = Me.Invoke("InsertAsset2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of InsertAsset2, using the same seven values as the blocking call.
        ''' </summary>
        Public Function BeginInsertAsset2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAsset2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a BeginInsertAsset2 call and applies the same Double conversion.
        ''' </summary>
        Public Function EndInsertAsset2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The third insert variant appends a userName string to the audited insert.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAsset3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAsset3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal userName As String) As Double
            ' Eight elements, with userName last at index 7. Each numbered variant appends to the
            ' end, so the first five arguments keep their positions throughout the family.
            Dim results() As Object = Me.Invoke("InsertAsset3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID, userName})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts InsertAsset3 without blocking. The userName is sent as message data like the
        ''' other strings.
        ''' </summary>
        Public Function BeginInsertAsset3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAsset3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the InsertAsset3 result. It must receive the IAsyncResult from
        ''' BeginInsertAsset3.
        ''' </summary>
        Public Function EndInsertAsset3(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds ClientLocationID to InsertAsset. Its parameter list is the same as
        ''' AddAssetAtLocation's, but the operation name sent is different.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAssetAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double) As Double
            ' ClientLocationID is the sixth element, at index 5, after the warehouse location
            ' string.
            Dim results() As Object = Me.Invoke("InsertAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of InsertAssetAtLocation, with an identical six-element array.
        ''' </summary>
        Public Function BeginInsertAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the InsertAssetAtLocation Double. Errors raised during the asynchronous call are
        ''' thrown here.
        ''' </summary>
        Public Function EndInsertAssetAtLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Audited version of InsertAssetAtLocation, with the audit pair appended after
        ''' ClientLocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAssetAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Double
            ' Eight elements, with AuditNotes at index 6 and AuditReasonCodeID at index 7. This is
            ' the same layout as AddAssetAtLocation2, so only the operation name separates the two
            ' requests.
            Dim results() As Object = Me.Invoke("InsertAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts InsertAssetAtLocation2 asynchronously. The callback runs once the reply or an
        ''' error is available.
        ''' </summary>
        Public Function BeginInsertAssetAtLocation2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAssetAtLocation2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BeginInsertAssetAtLocation2 and converts element zero to Double.
        ''' </summary>
        Public Function EndInsertAssetAtLocation2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The fullest insert variant, combining ClientLocationID, the audit pair and userName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertAssetAtLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function InsertAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal userName As String) As Double
            ' Nine elements, with userName last at index 8. Compared with InsertAsset3, every item
            ' after strWarehouseLocation shifts up by one because ClientLocationID comes in at
            ' index 5.
            Dim results() As Object = Me.Invoke("InsertAssetAtLocation3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID, userName})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Asynchronous start of InsertAssetAtLocation3 with the same nine values.
        ''' </summary>
        Public Function BeginInsertAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertAssetAtLocation3", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, AuditNotes, AuditReasonCodeID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the InsertAssetAtLocation3 reply as a Double, with 0 for a missing value.
        ''' </summary>
        Public Function EndInsertAssetAtLocation3(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The kit-break moves identify the asset by serial number instead of by location and part
        ''' IDs. They return a String, not a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/MoveAsset_KitBreak", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MoveAsset_KitBreak(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean) As String
            ' Four elements: serial number, warehouse location, notes, then the
            ' SetIntegrationAdjQty flag at index 3.
            Dim results() As Object = Me.Invoke("MoveAsset_KitBreak", New Object() {sAssetSN, strWarehouseLocation, notes, SetIntegrationAdjQty})
            ' CType of Nothing to String stays Nothing. Callers must handle a Nothing reply as
            ' well as an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts MoveAsset_KitBreak asynchronously, using the four values in the same order as the
        ''' blocking call.
        ''' </summary>
        Public Function BeginMoveAsset_KitBreak(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveAsset_KitBreak", New Object() {sAssetSN, strWarehouseLocation, notes, SetIntegrationAdjQty}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BeginMoveAsset_KitBreak. Any fault from the server is thrown here.
        ''' </summary>
        Public Function EndMoveAsset_KitBreak(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String cast passes a missing reply through as Nothing, where the Double members
            ' return 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds userName after the flag, extending MoveAsset_KitBreak by one trailing parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/MoveAsset_KitBreak2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MoveAsset_KitBreak2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal userName As String) As String
            ' Five elements, with userName at index 4.
            Dim results() As Object = Me.Invoke("MoveAsset_KitBreak2", New Object() {sAssetSN, strWarehouseLocation, notes, SetIntegrationAdjQty, userName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of MoveAsset_KitBreak2. Its array mirrors the blocking call.
        ''' </summary>
        Public Function BeginMoveAsset_KitBreak2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveAsset_KitBreak2", New Object() {sAssetSN, strWarehouseLocation, notes, SetIntegrationAdjQty, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the String result of MoveAsset_KitBreak2, or Nothing if the reply has no value.
        ''' </summary>
        Public Function EndMoveAsset_KitBreak2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds a ClientLocationID to the kit-break move. Here it sits in the middle of the list,
        ''' not at the end.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/MoveAsset_KitBreak_ToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MoveAsset_KitBreak_ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean) As String
            ' ClientLocationID is at index 2, between the warehouse location and the notes, so
            ' notes moves to index 3 and the flag to index 4.
            Dim results() As Object = Me.Invoke("MoveAsset_KitBreak_ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, SetIntegrationAdjQty})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts MoveAsset_KitBreak_ToLocation asynchronously, keeping ClientLocationID third in
        ''' the array.
        ''' </summary>
        Public Function BeginMoveAsset_KitBreak_ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveAsset_KitBreak_ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, SetIntegrationAdjQty}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BeginMoveAsset_KitBreak_ToLocation and returns its String reply.
        ''' </summary>
        Public Function EndMoveAsset_KitBreak_ToLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Extends MoveAsset_KitBreak_ToLocation by appending userName and is sent under its own
        ''' action URI.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/MoveAsset_KitBreak_ToLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function MoveAsset_KitBreak_ToLocation2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal userName As String) As String
            ' Six elements, with userName last at index 5. The earlier items keep the positions
            ' they have in MoveAsset_KitBreak_ToLocation.
            Dim results() As Object = Me.Invoke("MoveAsset_KitBreak_ToLocation2", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, SetIntegrationAdjQty, userName})
            ' Returns the reply text. It is Nothing when the response carries no value.
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
