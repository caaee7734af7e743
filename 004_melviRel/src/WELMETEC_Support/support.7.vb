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
        
        ''' <summary>
        ''' This starts MoveAsset_KitBreak_ToLocation2 without blocking. Finish it with
        ''' EndMoveAsset_KitBreak_ToLocation2, passing the IAsyncResult returned here. asyncState is
        ''' handed back unchanged as that result's AsyncState.
        ''' </summary>
        Public Function BeginMoveAsset_KitBreak_ToLocation2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal SetIntegrationAdjQty As Boolean, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The name string must match a method of this class that carries the SOAP attribute.
            ' BeginInvoke takes the action, namespaces and element names from that method, not
            ' from this Begin method.
            Return Me.BeginInvoke("MoveAsset_KitBreak_ToLocation2", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, SetIntegrationAdjQty, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Calling this before the reply has arrived blocks the calling thread. When it is called
        ''' from inside the callback, the reply is already complete, so it returns without waiting.
        ''' </summary>
        Public Function EndMoveAsset_KitBreak_ToLocation2(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke waits until the reply has arrived. It rethrows any SOAP fault or transport
            ' failure from the call, so errors surface here and not at the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String result is taken from index 0. This call has no ByRef parameters, so the
            ' array has nothing after it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' With Literal use and Wrapped style, each parameter becomes a child element named after
        ''' the parameter, inside an element named after the method. Renaming a parameter therefore
        ''' changes the XML the service receives. The action URI and namespaces must stay equal to
        ''' what the service publishes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AuthorizeDevice", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthorizeDevice(ByVal uid As String, ByVal name As String) As Boolean
            ' The array is matched to this method's parameters by position. Its order must follow
            ' the parameter list exactly.
            Dim results() As Object = Me.Invoke("AuthorizeDevice", New Object() {uid, name})
            ' Option Strict Off lets CType convert the boxed Object at run time. If the slot held
            ' Nothing, the result would be False rather than an error, so an empty slot reads the
            ' same as a False answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' callback may be Nothing. The caller then waits on the returned IAsyncResult, for example
        ''' through its AsyncWaitHandle or by polling IsCompleted, before calling
        ''' EndAuthorizeDevice.
        ''' </summary>
        Public Function BeginAuthorizeDevice(ByVal uid As String, ByVal name As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback can run on a worker thread rather than the form's thread. Any control
            ' it updates has to be reached through Control.Invoke.
            Return Me.BeginInvoke("AuthorizeDevice", New Object() {uid, name}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same Boolean that the synchronous AuthorizeDevice would return, read from
        ''' slot 0 of the reply. A False here is an ordinary answer, distinct from the exceptions
        ''' EndInvoke raises.
        ''' </summary>
        Public Function EndAuthorizeDevice(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Call this only with the IAsyncResult from BeginAuthorizeDevice, and only once.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' AuthorizeDevice2 is a separate operation with its own action URI, not an overload of
        ''' AuthorizeDevice. Its request elements and reply shape both differ, so moving a caller
        ''' from one to the other changes what the service receives and what comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AuthorizeDevice2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AuthorizeDevice2(ByVal UID As String, ByVal DeviceCode As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String, ByVal Key4 As String, ByVal Key5 As String, ByRef Valid As Boolean) As String
            ' Valid is ByRef, so it is serialized into the request as well as read from the
            ' response. Whatever the caller passes in is sent to the service.
            Dim results() As Object = Me.Invoke("AuthorizeDevice2", New Object() {UID, DeviceCode, Key1, Key2, Key3, Key4, Key5, Valid})
            ' Invoke returns the method's return value at index 0, followed by each ByRef
            ' parameter in declared order. Valid is therefore read from index 1, and the caller's
            ' value is replaced with the one the service sent back.
            Valid = CType(results(1),Boolean)
            ' If Invoke throws, neither assignment runs, so the caller's Valid keeps its earlier
            ' value. Example: the caller passes Valid = False and the service replies True with a
            ' string. After return, Valid is True and that string is the result.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Here Valid is ByVal because it is only sent. Its answer comes back through
        ''' EndAuthorizeDevice2, not through this argument.
        ''' </summary>
        Public Function BeginAuthorizeDevice2(ByVal UID As String, ByVal DeviceCode As String, ByVal Key1 As String, ByVal Key2 As String, ByVal Key3 As String, ByVal Key4 As String, ByVal Key5 As String, ByVal Valid As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Valid is a Boolean boxed into the array at this moment. Changing the caller's
            ' variable after this returns has no effect on what is sent.
            Return Me.BeginInvoke("AuthorizeDevice2", New Object() {UID, DeviceCode, Key1, Key2, Key3, Key4, Key5, Valid}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The Valid passed here is unrelated to the value given to BeginAuthorizeDevice2. Its
        ''' incoming value is ignored and replaced, so any Boolean variable can be passed.
        ''' </summary>
        Public Function EndAuthorizeDevice2(ByVal asyncResult As System.IAsyncResult, ByRef Valid As Boolean) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' This uses the same layout as the synchronous call: index 0 holds the returned string
            ' and index 1 holds Valid. The service's Valid is only available through this ByRef
            ' argument.
            Valid = CType(results(1),Boolean)
            ' If EndInvoke throws, Valid is never assigned and keeps whatever the caller held
            ' before. The caller cannot tell a service answer from a leftover value unless it
            ' handles the exception.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' QTY is an Integer here, while the InsertPartQTY family sends Double quantities. With
        ''' Option Strict Off, passing a Double rounds it implicitly to even: 2.5 becomes 2 and 3.5
        ''' becomes 4 before anything is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WorkOrder(ByVal PartName As String, ByVal Bin As String, ByVal QTY As Integer, ByVal WorkOrderNumber As String, ByVal Notes As String, ByVal Username As String) As String
            ' Six values go in the same order as the parameters. The String that comes back is
            ' whatever the service wrote, and this proxy does not parse or check it.
            Dim results() As Object = Me.Invoke("WorkOrder", New Object() {PartName, Bin, QTY, WorkOrderNumber, Notes, Username})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same six values as WorkOrder, plus callback and asyncState. QTY and the
        ''' strings are captured into the array when this is called, not when the request is
        ''' written.
        ''' </summary>
        Public Function BeginWorkOrder(ByVal PartName As String, ByVal Bin As String, ByVal QTY As Integer, ByVal WorkOrderNumber As String, ByVal Notes As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrder", New Object() {PartName, Bin, QTY, WorkOrderNumber, Notes, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' CType of Nothing to String yields Nothing. An absent reply value therefore reaches the
        ''' caller as Nothing, not as an empty string.
        ''' </summary>
        Public Function EndWorkOrder(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends the same request as WorkOrder, with AuditReasonCodeID added as the seventh and
        ''' last element. The added value must stay last in the array so that positions still line
        ''' up with the parameter list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WorkOrder2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WorkOrder2(ByVal PartName As String, ByVal Bin As String, ByVal QTY As Integer, ByVal WorkOrderNumber As String, ByVal Notes As String, ByVal Username As String, ByVal AuditReasonCodeID As Integer) As String
            ' AuditReasonCodeID is an Integer sent as given. The proxy does not check it against
            ' any list of valid codes.
            Dim results() As Object = Me.Invoke("WorkOrder2", New Object() {PartName, Bin, QTY, WorkOrderNumber, Notes, Username, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin form of WorkOrder2. Every Begin call needs its own matching EndWorkOrder2 call to
        ''' observe the outcome; discarding the IAsyncResult loses the reply.
        ''' </summary>
        Public Function BeginWorkOrder2(ByVal PartName As String, ByVal Bin As String, ByVal QTY As Integer, ByVal WorkOrderNumber As String, ByVal Notes As String, ByVal Username As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrder2", New Object() {PartName, Bin, QTY, WorkOrderNumber, Notes, Username, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads only slot 0, because WorkOrder2 has no ByRef parameters.
        ''' </summary>
        Public Function EndWorkOrder2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The five arrays are serialized independently, and this proxy does not compare their
        ''' lengths or check them for Nothing. Username is one value sent once, not one per entry.
        ''' Pairing entry i across the arrays is left to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WorkOrders", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WorkOrders(ByVal PartNames() As String, ByVal Bins() As String, ByVal QTYs() As Integer, ByVal WorkOrderNumbers() As String, ByVal Notes() As String, ByVal Username As String) As String()
            ' The six values follow the parameter order. Passing the arrays as separate elements
            ' means a shorter Notes array still serializes without complaint here.
            Dim results() As Object = Me.Invoke("WorkOrders", New Object() {PartNames, Bins, QTYs, WorkOrderNumbers, Notes, Username})
            ' The reply's string array is returned as a whole. Any link between its entries and
            ' the request arrays is set by the service, not by this proxy.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The arrays enter the object array as references, not copies. Leave their contents
        ''' unchanged until EndWorkOrders has returned so that the request matches what the caller
        ''' intended.
        ''' </summary>
        Public Function BeginWorkOrders(ByVal PartNames() As String, ByVal Bins() As String, ByVal QTYs() As Integer, ByVal WorkOrderNumbers() As String, ByVal Notes() As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrders", New Object() {PartNames, Bins, QTYs, WorkOrderNumbers, Notes, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The CType to String() is a reference conversion. A Nothing slot gives Nothing, so
        ''' callers should check for Nothing as well as for a zero-length array.
        ''' </summary>
        Public Function EndWorkOrders(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' strWareHouselocation has a lowercase l here and in the other Insert methods, while the
        ''' Remove methods use strWareHouseLocation. XML element names are case-sensitive, so each
        ''' spelling must be kept exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTY(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double) As Boolean
            ' dblPartID and dblQTY are Doubles, so a quantity such as 2.5 is sent as written. The
            ' XML serializer writes numbers in invariant form, so the client's culture does not
            ' change the decimal separator.
            Dim results() As Object = Me.Invoke("InsertPartQTY", New Object() {dblPartID, strWareHouselocation, dblQTY})
            ' A False result is a normal reply from the service. Transport and SOAP failures
            ' arrive as exceptions from Invoke instead, so callers need to handle both outcomes.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns at once with an IAsyncResult. The three values were boxed when this was called,
        ''' so later changes to the caller's variables are not sent.
        ''' </summary>
        Public Function BeginInsertPartQTY(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTY", New Object() {dblPartID, strWareHouselocation, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Yields the Boolean that InsertPartQTY would have returned for the same request.
        ''' </summary>
        Public Function EndInsertPartQTY(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds AuditNotes and AuditReasonCodeID after the quantity. Each numbered name is a
        ''' distinct action URI, and the proxy never falls back from InsertPartQTY4 to InsertPartQTY
        ''' or to any other version.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTY4(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Five values, in parameter order. AuditNotes is a free string passed through
            ' unchanged.
            Dim results() As Object = Me.Invoke("InsertPartQTY4", New Object() {dblPartID, strWareHouselocation, dblQTY, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTY4, with the same five values followed by callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginInsertPartQTY4(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTY4", New Object() {dblPartID, strWareHouselocation, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads the single Boolean at slot 0, with nothing after it.
        ''' </summary>
        Public Function EndInsertPartQTY4(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds WorkOrderID after AuditReasonCodeID. Both are Integers side by side, so swapping
        ''' them in the array would still compile and would send each value under the other's
        ''' element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTY5", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTY5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Boolean
            ' Six values go in. WorkOrderID is last and must stay last to match the parameter
            ' list.
            Dim results() As Object = Me.Invoke("InsertPartQTY5", New Object() {dblPartID, strWareHouselocation, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTY5. The Integers and Doubles are copied into boxes when this
        ''' is called.
        ''' </summary>
        Public Function BeginInsertPartQTY5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTY5", New Object() {dblPartID, strWareHouselocation, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends one InsertPartQTY5 call. Only the IAsyncResult from BeginInsertPartQTY5 belongs
        ''' here.
        ''' </summary>
        Public Function EndInsertPartQTY5(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ClientLocationID sits between the warehouse location and the quantity, and both of those
        ''' are Doubles. With ClientLocationID 7 and dblQTY 3, swapping them would send 3 as the
        ''' location and 7 as the quantity, with no compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTYAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTYAtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double) As Boolean
            ' Four values; ClientLocationID is third and dblQTY fourth, matching the parameter
            ' list.
            Dim results() As Object = Me.Invoke("InsertPartQTYAtLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTYAtLocation. It keeps the same position of ClientLocationID as
        ''' the synchronous method.
        ''' </summary>
        Public Function BeginInsertPartQTYAtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTYAtLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the service's Boolean from slot 0.
        ''' </summary>
        Public Function EndInsertPartQTYAtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Like InsertPartQTYAtLocation, with AuditNotes and AuditReasonCodeID appended after the
        ''' quantity.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTYAtLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTYAtLocation4(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Six values. The location Double stays third, ahead of the quantity.
            Dim results() As Object = Me.Invoke("InsertPartQTYAtLocation4", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTYAtLocation4, taking the same six values in the same order.
        ''' </summary>
        Public Function BeginInsertPartQTYAtLocation4(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTYAtLocation4", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends one InsertPartQTYAtLocation4 call and returns its Boolean.
        ''' </summary>
        Public Function EndInsertPartQTYAtLocation4(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Like InsertPartQTYAtLocation4, with WorkOrderID added as the seventh value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTYAtLocation5", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTYAtLocation5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Boolean
            ' Seven values go in. The three trailing fields, AuditNotes, AuditReasonCodeID and
            ' WorkOrderID, keep the same relative order as in InsertPartQTY5.
            Dim results() As Object = Me.Invoke("InsertPartQTYAtLocation5", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTYAtLocation5. asyncState stays on the client and is never
        ''' serialized.
        ''' </summary>
        Public Function BeginInsertPartQTYAtLocation5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTYAtLocation5", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean at slot 0 of the InsertPartQTYAtLocation5 reply.
        ''' </summary>
        Public Function EndInsertPartQTYAtLocation5(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds username as the eighth and last value. The proxy sends it as given and neither
        ''' fills it in nor checks it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertPartQTYAtLocation6", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertPartQTYAtLocation6(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal username As String) As Boolean
            ' Eight values in parameter order. A username placed anywhere else would be sent under
            ' a different element name.
            Dim results() As Object = Me.Invoke("InsertPartQTYAtLocation6", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID, username})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of InsertPartQTYAtLocation6, with the same eight values before callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginInsertPartQTYAtLocation6(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertPartQTYAtLocation6", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, WorkOrderID, username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends one InsertPartQTYAtLocation6 call and returns its Boolean.
        ''' </summary>
        Public Function EndInsertPartQTYAtLocation6(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Mirrors InsertPartQTY in types and order. Its second element, however, is named
        ''' strWareHouseLocation with a capital L, so the request XML differs from the Insert form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemovePartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemovePartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double) As Boolean
            ' dblQTY is passed as given. The proxy neither negates it nor checks its sign, so
            ' whether zero or a negative amount is accepted is decided by the service.
            Dim results() As Object = Me.Invoke("RemovePartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of RemovePartQTY. It returns before the service has applied anything.
        ''' </summary>
        Public Function BeginRemovePartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RemovePartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the Boolean from slot 0. Until this returns, the caller has no confirmation that
        ''' anything was removed.
        ''' </summary>
        Public Function EndRemovePartQTY(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds AuditNotes and AuditReasonCodeID after the quantity, in the same positions that
        ''' InsertPartQTY4 uses.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemovePartQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemovePartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Five values, keeping the capital-L strWareHouseLocation element name from
            ' RemovePartQTY.
            Dim results() As Object = Me.Invoke("RemovePartQTY4", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of RemovePartQTY4, taking the same five values in the same order.
        ''' </summary>
        Public Function BeginRemovePartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RemovePartQTY4", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends one RemovePartQTY4 call and returns its Boolean.
        ''' </summary>
        Public Function EndRemovePartQTY4(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the same Double-Double ordering as InsertPartQTYAtLocation: ClientLocationID comes
        ''' third and dblQTY fourth. Swapping them compiles silently.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemovePartQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemovePartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double) As Boolean
            ' Four values in parameter order. The capital-L location name applies here as in the
            ' other Remove methods.
            Dim results() As Object = Me.Invoke("RemovePartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin form of RemovePartQTYFromLocation, with callback and asyncState after the four
        ''' request values.
        ''' </summary>
        Public Function BeginRemovePartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RemovePartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends one RemovePartQTYFromLocation call. Only the IAsyncResult from
        ''' BeginRemovePartQTYFromLocation belongs here, and it should be passed once.
        ''' </summary>
        Public Function EndRemovePartQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
