' Exposes a set of remote SOAP operations as ordinary methods on one client class, so callers can
' read task statuses, attribute and reason-code data sets and user lists, write attribute values
' and break kits without building messages themselves. Each synchronous method packs its arguments
' into an object array in declared order, passes it with the operation name to the inherited
' Invoke, and casts the first element of the returned array to its result type. Most operations
' also have a Begin/End pair. Begin starts the same call through BeginInvoke and returns an
' IAsyncResult, which the caller later hands to the matching End method to collect and cast the
' result. The constructor fixes the endpoint address, and callers can replace it by setting Url
' before any call.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports WS

Namespace WELMETEC_Support
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="supportSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Builds the proxy with the base defaults and then points it at one fixed service address.
        ''' Nothing else is configured here, so any other setting is left to the base class or to
        ''' the caller.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' The address is hard-coded. To reach another server, assign Url on the instance after
            ' construction and before the first Invoke or BeginInvoke, because each request reads
            ' Url when it is sent.
            Me.Url = "http://appserver.example/WELMETEC_eTrack_ws/support.asmx"
        End Sub
        
        ''' <summary>
        ''' This attribute supplies the SOAP action and the namespaces. With Literal use and Wrapped
        ''' style, the arguments travel as child elements of one element named after the operation,
        ''' so parameter names become element names. Renaming a parameter, even only its case,
        ''' changes the message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetUserTaskStatusList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserTaskStatusList() As System.Data.DataTable
            ' New Object(-1) {} is an array whose upper bound is -1, that is, one with zero
            ' elements, which is how an operation with no inputs is sent. The name string must
            ' equal this method's own name so the base protocol can find this method's SOAP
            ' attribute.
            Dim results() As Object = Me.Invoke("GetUserTaskStatusList", New Object(-1) {})
            ' results(0) holds the operation's single return value. If the server sends something
            ' other than a DataTable, CType throws InvalidCastException. If results(0) is Nothing,
            ' the cast yields Nothing, so callers should check for it before reading rows.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Starts the same operation without blocking the caller. The callback, if one is given,
        ''' runs when the call completes, and asyncState rides along unchanged on the returned
        ''' IAsyncResult for the callback to read. Pass the returned object to
        ''' EndGetUserTaskStatusList to obtain the table.
        ''' </summary>
        Public Function BeginGetUserTaskStatusList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUserTaskStatusList", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits if the call has not finished yet, and it rethrows any failure from the
        ''' request. Errors from an asynchronous call therefore surface here, not in the Begin
        ''' method.
        ''' </summary>
        Public Function EndGetUserTaskStatusList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            ' The IAsyncResult must be the one returned by BeginGetUserTaskStatusList. One from
            ' another Begin method carries a different operation's result, which the cast below
            ' does not expect.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Sends a task identifier and a status identifier and returns whatever text the server
        ''' replies with. This client gives that text no meaning of its own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/UserTaskSetStatus", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserTaskSetStatus(ByVal TaskGUID As System.Guid, ByVal TaskStatusGUID As System.Guid) As String
            ' Both arguments are Guids, so the compiler cannot catch them being swapped. The array
            ' must list TaskGUID first and TaskStatusGUID second, matching the signature.
            Dim results() As Object = Me.Invoke("UserTaskSetStatus", New Object() {TaskGUID, TaskStatusGUID})
            ' CType of Nothing to String stays Nothing, so an absent reply reaches the caller as
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginUserTaskSetStatus(ByVal TaskGUID As System.Guid, ByVal TaskStatusGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Guid is a value type, so the values are copied into the array at call time. Later
            ' changes to the caller's variables do not affect the request already started.
            Return Me.BeginInvoke("UserTaskSetStatus", New Object() {TaskGUID, TaskStatusGUID}, callback, asyncState)
        End Function
        
        Public Function EndUserTaskSetStatus(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' GetAttributes1, 2 and 3 form a ladder in which each adds one more identifier string to
        ''' the request. The record identifiers are typed as strings, so the caller does any number
        ''' formatting and the text goes to the server exactly as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAttributes1", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttributes1(ByVal AttributeType As String) As System.Data.DataSet
            ' A one-element array, because the wrapped request for this operation carries only
            ' AttributeType.
            Dim results() As Object = Me.Invoke("GetAttributes1", New Object() {AttributeType})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetAttributes1(ByVal AttributeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAttributes1", New Object() {AttributeType}, callback, asyncState)
        End Function
        
        Public Function EndGetAttributes1(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAttributes2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttributes2(ByVal AttributeType As String, ByVal AttributeRecordID As String) As System.Data.DataSet
            ' The order here is AttributeType, then AttributeRecordID. For example,
            ' GetAttributes2("A", "5") sends two child elements with those values in that order.
            Dim results() As Object = Me.Invoke("GetAttributes2", New Object() {AttributeType, AttributeRecordID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetAttributes2(ByVal AttributeType As String, ByVal AttributeRecordID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAttributes2", New Object() {AttributeType, AttributeRecordID}, callback, asyncState)
        End Function
        
        Public Function EndGetAttributes2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAttributes3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttributes3(ByVal AttributeType As String, ByVal AttributeRecordID As String, ByVal AttributeDetailRecordID As String) As System.Data.DataSet
            ' The deepest level of the ladder. GetAttributes3("A", "5", "9") sends AttributeType
            ' "A", AttributeRecordID "5" and AttributeDetailRecordID "9", in that order.
            Dim results() As Object = Me.Invoke("GetAttributes3", New Object() {AttributeType, AttributeRecordID, AttributeDetailRecordID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetAttributes3(ByVal AttributeType As String, ByVal AttributeRecordID As String, ByVal AttributeDetailRecordID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAttributes3", New Object() {AttributeType, AttributeRecordID, AttributeDetailRecordID}, callback, asyncState)
        End Function
        
        Public Function EndGetAttributes3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Unlike most methods here, this one returns Object without a cast, so the runtime type of
        ''' the reply is decided by what the base protocol deserializes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AttributeDetailsValueUpdate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AttributeDetailsValueUpdate(ByVal AttributeDetailID As Integer, ByVal AttributeValue As String, ByVal AttributeValueID As Integer) As Object
            ' The two Integer arguments surround the string. Their order in the array must match
            ' the signature, or the detail ID and the value ID would be exchanged without any
            ' compile error.
            Dim results() As Object = Me.Invoke("AttributeDetailsValueUpdate", New Object() {AttributeDetailID, AttributeValue, AttributeValueID})
            ' results(0) is returned as is. Callers must test its type, or whether it is Nothing,
            ' before using it.
            Return results(0)
        End Function
        
        Public Function BeginAttributeDetailsValueUpdate(ByVal AttributeDetailID As Integer, ByVal AttributeValue As String, ByVal AttributeValueID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AttributeDetailsValueUpdate", New Object() {AttributeDetailID, AttributeValue, AttributeValueID}, callback, asyncState)
        End Function
        
        Public Function EndAttributeDetailsValueUpdate(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same uncast result as the synchronous call, so the same type checks apply in
            ' callback code.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Takes an AttributeID and a string RecordID rather than a detail ID, and returns the
        ''' reply uncast as Object, like the update operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AttributeDetailsValueInsert", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AttributeDetailsValueInsert(ByVal AttributeID As Integer, ByVal RecordID As String, ByVal AttributeValue As String, ByVal AttributeValueID As Integer) As Object
            ' Four elements in this order: AttributeID, RecordID, AttributeValue,
            ' AttributeValueID. Two of them are Integers, so swapping the first and last compiles
            ' but sends different data.
            Dim results() As Object = Me.Invoke("AttributeDetailsValueInsert", New Object() {AttributeID, RecordID, AttributeValue, AttributeValueID})
            Return results(0)
        End Function
        
        Public Function BeginAttributeDetailsValueInsert(ByVal AttributeID As Integer, ByVal RecordID As String, ByVal AttributeValue As String, ByVal AttributeValueID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AttributeDetailsValueInsert", New Object() {AttributeID, RecordID, AttributeValue, AttributeValueID}, callback, asyncState)
        End Function
        
        Public Function EndAttributeDetailsValueInsert(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Looks values up by an Integer AttributeID and returns them as a DataSet. A non-DataSet
        ''' reply makes the cast throw InvalidCastException.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetAttributeDDValues", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAttributeDDValues(ByVal AttributeID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetAttributeDDValues", New Object() {AttributeID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetAttributeDDValues(ByVal AttributeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAttributeDDValues", New Object() {AttributeID}, callback, asyncState)
        End Function
        
        Public Function EndGetAttributeDDValues(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Filters by a reason-code type passed as a string and returns the server's DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetReasonCodes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReasonCodes(ByVal ReasonCodeType As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetReasonCodes", New Object() {ReasonCodeType})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetReasonCodes(ByVal ReasonCodeType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReasonCodes", New Object() {ReasonCodeType}, callback, asyncState)
        End Function
        
        Public Function EndGetReasonCodes(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetUserList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserList() As System.Data.DataSet
            ' No inputs, so the same empty array form as GetUserTaskStatusList is used.
            Dim results() As Object = Me.Invoke("GetUserList", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetUserList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUserList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetUserList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' LocationID is an Integer here, while the kit-break methods take ClientLocationID as a
        ''' Double. An Integer such as 12 converts to 12.0 exactly, so a value read from this result
        ''' can be passed on to those methods without loss.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetUserListByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserListByLocation(ByVal LocationID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetUserListByLocation", New Object() {LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetUserListByLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUserListByLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndGetUserListByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Part ID and quantity are Doubles. The result is a Boolean taken from the first element
        ''' of the reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Master_Item", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Master_Item(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String) As Boolean
            Dim results() As Object = Me.Invoke("KitBreak_Master_Item", New Object() {dblPartID, strWareHouseLocation, dblQTY, Username})
            ' CType(Nothing, Boolean) gives False, so a missing result and an explicit False from
            ' the server look the same to the caller.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginKitBreak_Master_Item(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Master_Item", New Object() {dblPartID, strWareHouseLocation, dblQTY, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Master_Item(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same as KitBreak_Master_Item, with ClientLocationID added as the third element, between
        ''' the warehouse location and the quantity.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Master_Item_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Master_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal Username As String) As Boolean
            ' Element order: dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, Username.
            ' ClientLocationID and dblQTY are both Doubles, so exchanging them compiles but sends
            ' a location as a quantity.
            Dim results() As Object = Me.Invoke("KitBreak_Master_Item_AtLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, Username})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginKitBreak_Master_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Master_Item_AtLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Master_Item_AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Identifies the asset by an Integer ID and sends no quantity or location. It is the only
        ''' kit-break operation here with just two inputs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Master_Asset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Master_Asset(ByVal assetID As Integer, ByVal Username As String) As Boolean
            Dim results() As Object = Me.Invoke("KitBreak_Master_Asset", New Object() {assetID, Username})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginKitBreak_Master_Asset(ByVal assetID As Integer, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Master_Asset", New Object() {assetID, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Master_Asset(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns a String rather than a Boolean, so success or failure is whatever text the
        ''' server sends. The lot number travels between the lot location and the quantity.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Master_Lot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Master_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
            ' Five elements: dblPartID, lotLocation, lotNumber, dblQTY, Username. lotLocation and
            ' lotNumber are both strings and must not be reversed.
            Dim results() As Object = Me.Invoke("KitBreak_Master_Lot", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, Username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginKitBreak_Master_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Master_Lot", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Master_Lot(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' ClientLocationID is inserted as the third element, before lotNumber, so the argument
        ''' positions differ from KitBreak_Master_Lot from the third one on.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Master_Lot_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Master_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
            ' With six arguments, three of them strings, the array must follow the signature
            ' exactly. For example, (7, "L1", 3, "LOT9", 2, "u") sends part 7, location "L1",
            ' client location 3, lot "LOT9" and quantity 2.
            Dim results() As Object = Me.Invoke("KitBreak_Master_Lot_AtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, Username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginKitBreak_Master_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Master_Lot_AtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, Username}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Master_Lot_AtLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Has the same shape as KitBreak_Master_Item, but the parameter names differ in case:
        ''' strWareHouselocation and UserName. Under wrapped literal encoding these names become the
        ''' element names, so they must stay as the server expects.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Item", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Child_Item(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
            Dim results() As Object = Me.Invoke("KitBreak_Child_Item", New Object() {dblPartID, strWareHouselocation, dblQTY, UserName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginKitBreak_Child_Item(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Child_Item", New Object() {dblPartID, strWareHouselocation, dblQTY, UserName}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Child_Item(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The child counterpart of KitBreak_Master_Item_AtLocation, with ClientLocationID again
        ''' placed third, before the quantity.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Item_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Child_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
            Dim results() As Object = Me.Invoke("KitBreak_Child_Item_AtLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, UserName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginKitBreak_Child_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Child_Item_AtLocation", New Object() {dblPartID, strWareHouselocation, ClientLocationID, dblQTY, UserName}, callback, asyncState)
        End Function
        
        Public Function EndKitBreak_Child_Item_AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes two location values, dblLocationID first and ClientLocationID sixth, both typed as
        ''' Double. The compiler cannot tell them apart, so their positions must be kept. The result
        ''' is a Double rather than a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Asset_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitBreak_Child_Asset_AtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal userName As String) As Double
            ' Seven elements, in order: dblLocationID, dblPartID, strSerialNumber, strBarcode,
            ' strWarehouseLocation, ClientLocationID, userName. Three of the strings sit next to
            ' each other, so misordering them sends the serial number or barcode in the wrong
            ' field.
            Dim results() As Object = Me.Invoke("KitBreak_Child_Asset_AtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, userName})
            ' CType(Nothing, Double) gives 0, so a missing reply reads as zero rather than raising
            ' an error.
            Return CType(results(0),Double)
        End Function
    End Class
    
End Namespace
