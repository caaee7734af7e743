' Wraps a SOAP web service for asset records so callers can run table lookups and updates, fetch
' the client list, and delete many kinds of record by integer ID through ordinary method calls.
' Each operation comes in three forms: a blocking call, a Begin call that starts the request and
' returns an IAsyncResult, and an End call that takes that same IAsyncResult and gives back the
' typed result. Every form packs its arguments into an Object array in declared order and passes
' it, with the operation name, to the inherited Invoke, BeginInvoke or EndInvoke. The result is
' element zero of the returned array, cast to the method's return type. The only state set here is
' the endpoint Url, which the constructor assigns.
Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace WELMETEC_AssetTracking
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="AssetTrackingSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking")>  _
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Each new proxy starts pointed at one fixed endpoint. To reach another server, assign Url
        ''' after construction and before the first request, because the requests below go to
        ''' whatever Url holds when they are made.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first so that the inherited protocol state exists before
            ' Url is assigned on it.
            MyBase.New
            ' The address is a literal with no configuration lookup, so changing servers means
            ' setting Url in the calling code.
            Me.Url = "http://assets.example/WELMETEC_eTrack_ws/AssetTracking.asmx"
        End Sub
        
        ''' <summary>
        ''' The action string and the request and response namespaces must match the service binding
        ''' exactly. With Literal use and Wrapped style, the three arguments travel as child
        ''' elements of one wrapper element named after the operation, and each element name comes
        ''' from its parameter name, so renaming table, field or filter changes the message the
        ''' server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/Lookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Lookup(ByVal table As String, ByVal field As String, ByVal filter As String) As System.Data.DataSet
            ' The operation name must equal this method's name, because Invoke uses that name to
            ' find the attribute above. The array order table, field, filter must follow the
            ' declared parameter order, since each value is written under the element name at the
            ' same position.
            Dim results() As Object = Me.Invoke("Lookup", New Object() {table, field, filter})
            ' The reply arrives as a one-element array holding the DataSet. A reply with no
            ' DataSet casts to Nothing rather than failing, so check the result before reading its
            ' Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the same Lookup request without blocking. The callback may be Nothing when the
        ''' caller plans to wait on or poll the returned IAsyncResult, and asyncState comes back as
        ''' that result's AsyncState, so one callback can tell several lookups apart.
        ''' </summary>
        Public Function BeginLookup(ByVal table As String, ByVal field As String, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Lookup", New Object() {table, field, filter}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Use this only with the IAsyncResult returned by BeginLookup, because element zero is
        ''' cast to DataSet with no check of which operation produced it.
        ''' </summary>
        Public Function EndLookup(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Uses the same binding rules as Lookup. The valueList and where strings are sent exactly
        ''' as given, so their syntax is whatever the service accepts; nothing here validates or
        ''' escapes them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/Update", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Update(ByVal table As String, ByVal valueList As String, ByVal where As String) As Double
            ' The array order table, valueList, where must match the parameter order above.
            Dim results() As Object = Me.Invoke("Update", New Object() {table, valueList, where})
            ' Element zero is converted to Double. Under Visual Basic CType rules a Nothing reply
            ' converts to 0, so a result of 0 alone cannot tell an empty reply from a real zero.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Starts the Update without blocking. Pass something in asyncState, such as the table
        ''' name, so a shared callback can tell concurrent updates apart.
        ''' </summary>
        Public Function BeginUpdate(ByVal table As String, ByVal valueList As String, ByVal where As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Update", New Object() {table, valueList, where}, callback, asyncState)
        End Function
        
        Public Function EndUpdate(ByVal asyncResult As System.IAsyncResult) As Double
            ' EndInvoke gives back the same one-element array that the blocking Update reads.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Uses the same Double conversion as Update, so a missing value again becomes 0.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Takes the same three strings as Lookup but is bound to its own SOAP action. How its rows
        ''' differ from Lookup's is decided by the service; the client path here is identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/LookupNotDistinct", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookupNotDistinct(ByVal table As String, ByVal field As String, ByVal filter As String) As System.Data.DataSet
            ' Only the operation name differs from the Lookup call, and the arguments keep the
            ' order table, field, filter.
            Dim results() As Object = Me.Invoke("LookupNotDistinct", New Object() {table, field, filter})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState behave as in BeginLookup.
        ''' </summary>
        Public Function BeginLookupNotDistinct(ByVal table As String, ByVal field As String, ByVal filter As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LookupNotDistinct", New Object() {table, field, filter}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginLookupNotDistinct, since the cast to DataSet does not check
        ''' which operation the result came from.
        ''' </summary>
        Public Function EndLookupNotDistinct(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes no arguments, so the wrapper request element is sent with no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/GetClients", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClients() As System.Data.DataSet
            ' New Object(-1) {} declares an array whose upper bound is -1, which means zero
            ' elements. An empty array is passed rather than Nothing so the argument list matches
            ' the zero parameters of GetClients.
            Dim results() As Object = Me.Invoke("GetClients", New Object(-1) {})
            ' A reply without a DataSet casts to Nothing, the same as in Lookup.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetClients(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async form passes the same empty argument array.
            Return Me.BeginInvoke("GetClients", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginGetClients.
        ''' </summary>
        Public Function EndGetClients(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The delete operations from here on share one shape: integer IDs go in and the service's
        ''' reply comes back as a String. Nothing here turns that String into success or failure, so
        ''' callers must inspect its content.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteClient(ByVal clientID As Integer) As String
            ' The Integer is boxed into the Object array and sent as an element named clientID.
            Dim results() As Object = Me.Invoke("DeleteClient", New Object() {clientID})
            ' A reply with no string element gives Nothing, not an empty string, so compare with
            ' care.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState work as in the other Begin methods, and the ID is captured
        ''' into the array when the call starts.
        ''' </summary>
        Public Function BeginDeleteClient(ByVal clientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteClient", New Object() {clientID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginDeleteClient; element zero is cast to String.
        ''' </summary>
        Public Function EndDeleteClient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Follows the single-ID pattern of DeleteClient, bound to its own action, with the ID sent
        ''' under the element name userID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteUser", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteUser(ByVal userID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteUser", New Object() {userID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form sends the same one-element array as DeleteUser.
        ''' </summary>
        Public Function BeginDeleteUser(ByVal userID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteUser", New Object() {userID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteUser(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Follows the single-ID pattern; the element name comes from userGroupID, so keep that
        ''' spelling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteUserGroup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteUserGroup(ByVal userGroupID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteUserGroup", New Object() {userGroupID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Arguments and state flow as in BeginDeleteUser.
        ''' </summary>
        Public Function BeginDeleteUserGroup(ByVal userGroupID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteUserGroup", New Object() {userGroupID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteUserGroup(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes two IDs. Both are needed to identify the entry, and each is sent under its own
        ''' element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteEventActionRecipient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteEventActionRecipient(ByVal eventActionID As Integer, ByVal recipientID As Integer) As String
            ' The array must hold eventActionID first and recipientID second. Swapping them would
            ' send each value under the other's element name, for example 5 and 9 arriving as
            ' recipientID=5 and eventActionID=9.
            Dim results() As Object = Me.Invoke("DeleteEventActionRecipient", New Object() {eventActionID, recipientID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteEventActionRecipient(ByVal eventActionID As Integer, ByVal recipientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async form must keep the same order, eventActionID then recipientID.
            Return Me.BeginInvoke("DeleteEventActionRecipient", New Object() {eventActionID, recipientID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginDeleteEventActionRecipient.
        ''' </summary>
        Public Function EndDeleteEventActionRecipient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by eventActionID. It is a separate action from
        ''' DeleteEventActionRecipient, which also takes a recipient ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteEventAction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteEventAction(ByVal eventActionID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteEventAction", New Object() {eventActionID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form of DeleteEventAction sends the same single-element array.
        ''' </summary>
        Public Function BeginDeleteEventAction(ByVal eventActionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteEventAction", New Object() {eventActionID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteEventAction(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes only recipientID, unlike DeleteEventActionRecipient, which also needs an event
        ''' action ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteMessageRecipient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteMessageRecipient(ByVal recipientID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteMessageRecipient", New Object() {recipientID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState behave as in the other Begin methods.
        ''' </summary>
        Public Function BeginDeleteMessageRecipient(ByVal recipientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteMessageRecipient", New Object() {recipientID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteMessageRecipient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by messageTemplateID, returning the service's String reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteMessageTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteMessageTemplate(ByVal messageTemplateID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteMessageTemplate", New Object() {messageTemplateID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form sends the same one-element array.
        ''' </summary>
        Public Function BeginDeleteMessageTemplate(ByVal messageTemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteMessageTemplate", New Object() {messageTemplateID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteMessageTemplate(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The second parameter is spelled WarehouseLocationID with a capital W, unlike
        ''' DeletePartLocation. Wrapped literal element names follow parameter names and XML names
        ''' are case-sensitive, so changing this spelling changes the element the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeletePartWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartWarehouseLocations(ByVal partID As Integer, ByVal WarehouseLocationID As Integer) As String
            ' The order partID then WarehouseLocationID must match the parameter order above.
            Dim results() As Object = Me.Invoke("DeletePartWarehouseLocations", New Object() {partID, WarehouseLocationID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeletePartWarehouseLocations(ByVal partID As Integer, ByVal WarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async form keeps the same two-element order.
            Return Me.BeginInvoke("DeletePartWarehouseLocations", New Object() {partID, WarehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginDeletePartWarehouseLocations.
        ''' </summary>
        Public Function EndDeletePartWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by locationID, separate from the warehouse-location deletes
        ''' below.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteLocation(ByVal locationID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteLocation", New Object() {locationID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form sends the same one-element array as DeleteLocation.
        ''' </summary>
        Public Function BeginDeleteLocation(ByVal locationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteLocation", New Object() {locationID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete; the element name is taken from reasonID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDiscrepancyReason", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDiscrepancyReason(ByVal reasonID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteDiscrepancyReason", New Object() {reasonID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState behave as in the other Begin methods.
        ''' </summary>
        Public Function BeginDeleteDiscrepancyReason(ByVal reasonID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDiscrepancyReason", New Object() {reasonID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteDiscrepancyReason(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by shippingTypeID, bound to its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteShippingType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteShippingType(ByVal shippingTypeID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteShippingType", New Object() {shippingTypeID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form sends the same one-element array.
        ''' </summary>
        Public Function BeginDeleteShippingType(ByVal shippingTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteShippingType", New Object() {shippingTypeID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteShippingType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by shippingAccountID. The reply String is returned unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteShippingAccount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteShippingAccount(ByVal shippingAccountID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteShippingAccount", New Object() {shippingAccountID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form of DeleteShippingAccount.
        ''' </summary>
        Public Function BeginDeleteShippingAccount(ByVal shippingAccountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteShippingAccount", New Object() {shippingAccountID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteShippingAccount(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete; the parameter name docTypeID becomes the element name on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDocumentType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDocumentType(ByVal docTypeID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteDocumentType", New Object() {docTypeID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form sends the same one-element array.
        ''' </summary>
        Public Function BeginDeleteDocumentType(ByVal docTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDocumentType", New Object() {docTypeID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteDocumentType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Deletes by warehouseLocationID alone, unlike the part-scoped deletes that also take a
        ''' part ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWarehouseLocation(ByVal warehouseLocationID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteWarehouseLocation", New Object() {warehouseLocationID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The async form of DeleteWarehouseLocation.
        ''' </summary>
        Public Function BeginDeleteWarehouseLocation(ByVal warehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWarehouseLocation", New Object() {warehouseLocationID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same two IDs as DeletePartWarehouseLocations but is a distinct action, and its
        ''' second element name is the lowercase warehouseLocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeletePartLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartLocation(ByVal partID As Integer, ByVal warehouseLocationID As Integer) As String
            ' The order partID then warehouseLocationID must follow the parameter order.
            Dim results() As Object = Me.Invoke("DeletePartLocation", New Object() {partID, warehouseLocationID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeletePartLocation(ByVal partID As Integer, ByVal warehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The async form keeps the same two-element order.
            Return Me.BeginInvoke("DeletePartLocation", New Object() {partID, warehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair this only with BeginDeletePartLocation.
        ''' </summary>
        Public Function EndDeletePartLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-ID delete keyed by deviceID, following the same pattern as the other deletes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteMobileDevice", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteMobileDevice(ByVal deviceID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteMobileDevice", New Object() {deviceID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState behave as in the other Begin methods.
        ''' </summary>
        Public Function BeginDeleteMobileDevice(ByVal deviceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteMobileDevice", New Object() {deviceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts element zero to String; pair this only with the IAsyncResult from
        ''' BeginDeleteMobileDevice.
        ''' </summary>
        Public Function EndDeleteMobileDevice(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
