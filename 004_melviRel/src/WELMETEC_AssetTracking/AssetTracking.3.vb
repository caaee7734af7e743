' Exposes a remote asset-tracking SOAP service as client methods that delete work-order records
' and add assets, parts, locations, vendors, message recipients, event actions, message templates,
' users, user groups and user tasks. Each operation comes as a set of three methods: a blocking
' call through the inherited Invoke, and a Begin/End pair through BeginInvoke and EndInvoke. The
' three methods in a set share no fields. Each one packs its arguments into an Object array in
' signature order and reads its answer from the first element of the returned array. The
' SoapDocumentMethod attribute on the blocking method supplies the action URI and namespaces, and
' the Begin method passes the same operation name so it reaches that metadata. Every operation
' returns a String except AddUserTask, which returns a Guid.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Document/literal, wrapped style: the request body is one element named after the
        ''' operation in RequestNamespace, with one child per parameter named after the VB
        ''' parameter. Renaming WorkOrderLineID in the signature therefore changes the message sent.
        ''' The first argument is the SOAPAction header value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrderLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWorkOrderLine(ByVal WorkOrderLineID As Integer) As String
            ' The operation name string must equal this method's name, because the client finds
            ' the attribute above by that name. The array holds the arguments in signature order,
            ' and a mismatch between the two raises an error before anything is sent.
            Dim results() As Object = Me.Invoke("DeleteWorkOrderLine", New Object() {WorkOrderLineID})
            ' results(0) is the deserialized return element. If the response carries no value,
            ' CType returns Nothing rather than an empty string, so callers must allow for
            ' Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the same DeleteWorkOrderLine request without blocking the caller. callback runs
        ''' when the call completes, and asyncState comes back unchanged as the AsyncState of the
        ''' returned IAsyncResult.
        ''' </summary>
        Public Function BeginDeleteWorkOrderLine(ByVal WorkOrderLineID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrderLine", New Object() {WorkOrderLineID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes only the IAsyncResult that BeginDeleteWorkOrderLine returned. If the call is still
        ''' running, it blocks until the call finishes. A SOAP fault or transport error from the
        ''' call is thrown here, not from Begin.
        ''' </summary>
        Public Function EndDeleteWorkOrderLine(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same wrapped shape as DeleteWorkOrderLine, but it uses its own SOAPAction and a child
        ''' element named WorkOrderLineItemID. The two operations cannot be swapped by changing only
        ''' the name string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrderLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWorkOrderLineItem(ByVal WorkOrderLineItemID As Integer) As String
            ' Example: DeleteWorkOrderLineItem(12) sends one WorkOrderLineItemID element with text
            ' 12. The call returns whatever string the server puts in the response.
            Dim results() As Object = Me.Invoke("DeleteWorkOrderLineItem", New Object() {WorkOrderLineItemID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form: it must use the operation name "DeleteWorkOrderLineItem" so the
        ''' attribute on the blocking method is found.
        ''' </summary>
        Public Function BeginDeleteWorkOrderLineItem(ByVal WorkOrderLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrderLineItem", New Object() {WorkOrderLineItemID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes the call started by BeginDeleteWorkOrderLineItem and casts its single result to
        ''' String, the same as the blocking method does.
        ''' </summary>
        Public Function EndDeleteWorkOrderLineItem(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The parameter is named DeleteWorkStatusID, not after the operation, and the wire element
        ''' takes that name. Renaming it alters the request, even though the method and action stay
        ''' DeleteWorkOrderStatus.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrderStatus", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteWorkOrderStatus(ByVal DeleteWorkStatusID As Integer) As String
            ' Example: DeleteWorkOrderStatus(7) sends a DeleteWorkStatusID element holding 7
            ' inside a DeleteWorkOrderStatus wrapper.
            Dim results() As Object = Me.Invoke("DeleteWorkOrderStatus", New Object() {DeleteWorkStatusID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Non-blocking counterpart. The integer is boxed into the array exactly as in the blocking
        ''' call, so both forms send the same body.
        ''' </summary>
        Public Function BeginDeleteWorkOrderStatus(ByVal DeleteWorkStatusID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrderStatus", New Object() {DeleteWorkStatusID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs only with an IAsyncResult from BeginDeleteWorkOrderStatus. A result from another
        ''' Begin method belongs to a different operation.
        ''' </summary>
        Public Function EndDeleteWorkOrderStatus(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' All three identifiers are typed String, unlike the Integer IDs of the delete operations.
        ''' The client sends them as text exactly as given and does no numeric check.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddAsset(ByVal serialNumber As String, ByVal locationID As String, ByVal partID As String) As String
            ' The order serialNumber, locationID, partID must match the signature. Swapping two
            ' array entries would send each value under the other's element name.
            Dim results() As Object = Me.Invoke("AddAsset", New Object() {serialNumber, locationID, partID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Callback and asyncState come after the three operation arguments. Only the first three
        ''' are serialized into the request.
        ''' </summary>
        Public Function BeginAddAsset(ByVal serialNumber As String, ByVal locationID As String, ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddAsset", New Object() {serialNumber, locationID, partID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the same String that AddAsset would return for the same request.
        ''' </summary>
        Public Function EndAddAsset(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends a single partName element and returns the service's string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPart(ByVal partName As String) As String
            ' A one-element array for the single parameter. Passing Nothing for partName still
            ' sends the call, and what the body contains for it is left to the serializer.
            Dim results() As Object = Me.Invoke("AddPart", New Object() {partName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts AddPart asynchronously with the same one-element argument array.
        ''' </summary>
        Public Function BeginAddPart(ByVal partName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPart", New Object() {partName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends an AddPart call and returns its string, or rethrows the failure of that call.
        ''' </summary>
        Public Function EndAddPart(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes AddPart's partName plus an Integer vendorID. It is a separate operation with its
        ''' own SOAPAction, not an overload, so both methods can be called side by side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddPart2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPart2(ByVal partName As String, ByVal vendorID As Integer) As String
            ' Example: AddPart2("Valve", 3) sends partName then vendorID, in that order, inside an
            ' AddPart2 wrapper.
            Dim results() As Object = Me.Invoke("AddPart2", New Object() {partName, vendorID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddPart2. The array order partName, vendorID must match the blocking
        ''' method.
        ''' </summary>
        Public Function BeginAddPart2(ByVal partName As String, ByVal vendorID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPart2", New Object() {partName, vendorID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes AddPart2 and casts results(0) to String.
        ''' </summary>
        Public Function EndAddPart2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Both parameters are strings, including clientID, so identifiers travel as text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddLocation(ByVal locationName As String, ByVal clientID As String) As String
            ' locationName comes first and clientID second, following the signature.
            Dim results() As Object = Me.Invoke("AddLocation", New Object() {locationName, clientID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts AddLocation without blocking, using the same two-element argument array.
        ''' </summary>
        Public Function BeginAddLocation(ByVal locationName As String, ByVal clientID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddLocation", New Object() {locationName, clientID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddLocation and returns its string result.
        ''' </summary>
        Public Function EndAddLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends one vendorName element and returns the service's string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddVendor", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddVendor(ByVal vendorName As String) As String
            ' A single-argument invoke, matching the one parameter in the signature.
            Dim results() As Object = Me.Invoke("AddVendor", New Object() {vendorName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddVendor. Its callback runs once the reply or a failure arrives.
        ''' </summary>
        Public Function BeginAddVendor(ByVal vendorName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddVendor", New Object() {vendorName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends AddVendor. An exception from the call surfaces here.
        ''' </summary>
        Public Function EndAddVendor(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends one element named name and returns a string reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddMessageRecipient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddMessageRecipient(ByVal name As String) As String
            ' The wire element is literally named name, because it follows the parameter name.
            Dim results() As Object = Me.Invoke("AddMessageRecipient", New Object() {name})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts AddMessageRecipient asynchronously.
        ''' </summary>
        Public Function BeginAddMessageRecipient(ByVal name As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddMessageRecipient", New Object() {name}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddMessageRecipient and casts the reply to String.
        ''' </summary>
        Public Function EndAddMessageRecipient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes two identifiers as strings, eventActionID then recipientID, and sends both as
        ''' text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddEventActionRecipient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddEventActionRecipient(ByVal eventActionID As String, ByVal recipientID As String) As String
            ' The argument order must stay eventActionID, recipientID. Swapping them would send
            ' each ID under the other's element name.
            Dim results() As Object = Me.Invoke("AddEventActionRecipient", New Object() {eventActionID, recipientID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddEventActionRecipient with the same argument order.
        ''' </summary>
        Public Function BeginAddEventActionRecipient(ByVal eventActionID As String, ByVal recipientID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddEventActionRecipient", New Object() {eventActionID, recipientID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes AddEventActionRecipient and returns its string.
        ''' </summary>
        Public Function EndAddEventActionRecipient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends eventID and messageTemplateID, both as strings, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddEventAction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddEventAction(ByVal eventID As String, ByVal messageTemplateID As String) As String
            ' A two-element array matching the signature.
            Dim results() As Object = Me.Invoke("AddEventAction", New Object() {eventID, messageTemplateID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts AddEventAction without blocking.
        ''' </summary>
        Public Function BeginAddEventAction(ByVal eventID As String, ByVal messageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddEventAction", New Object() {eventID, messageTemplateID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddEventAction and returns results(0) as a String.
        ''' </summary>
        Public Function EndAddEventAction(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends four strings: templateName, title, body and query. Each one travels as element
        ''' text, and the serializer escapes XML-special characters in body or query.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddMessageTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddMessageTemplate(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String) As String
            ' The four values go in the order of the signature.
            Dim results() As Object = Me.Invoke("AddMessageTemplate", New Object() {templateName, title, body, query})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddMessageTemplate. Its four operation arguments come before callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginAddMessageTemplate(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddMessageTemplate", New Object() {templateName, title, body, query}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddMessageTemplate.
        ''' </summary>
        Public Function EndAddMessageTemplate(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes AddMessageTemplate's first four parameters plus sender and reply-to fields, eight
        ''' strings in all. It is a distinct operation with its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddMessageTemplate2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddMessageTemplate2(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String, ByVal FromEmail As String, ByVal FromName As String, ByVal ReplyToEmail As String, ByVal ReplyToName As String) As String
            ' The eight values are in fixed order. The first four line up with AddMessageTemplate,
            ' and FromEmail, FromName, ReplyToEmail, ReplyToName follow.
            Dim results() As Object = Me.Invoke("AddMessageTemplate2", New Object() {templateName, title, body, query, FromEmail, FromName, ReplyToEmail, ReplyToName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddMessageTemplate2, with the same eight-element array.
        ''' </summary>
        Public Function BeginAddMessageTemplate2(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String, ByVal FromEmail As String, ByVal FromName As String, ByVal ReplyToEmail As String, ByVal ReplyToName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddMessageTemplate2", New Object() {templateName, title, body, query, FromEmail, FromName, ReplyToEmail, ReplyToName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends AddMessageTemplate2 and returns its string.
        ''' </summary>
        Public Function EndAddMessageTemplate2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same eight values as AddMessageTemplate2 plus GroupName as a ninth, last
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddMessageTemplate3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddMessageTemplate3(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String, ByVal FromEmail As String, ByVal FromName As String, ByVal ReplyToEmail As String, ByVal ReplyToName As String, ByVal GroupName As String) As String
            ' GroupName must stay last in the array to match its position in the signature.
            Dim results() As Object = Me.Invoke("AddMessageTemplate3", New Object() {templateName, title, body, query, FromEmail, FromName, ReplyToEmail, ReplyToName, GroupName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddMessageTemplate3. Nine operation arguments precede callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginAddMessageTemplate3(ByVal templateName As String, ByVal title As String, ByVal body As String, ByVal query As String, ByVal FromEmail As String, ByVal FromName As String, ByVal ReplyToEmail As String, ByVal ReplyToName As String, ByVal GroupName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddMessageTemplate3", New Object() {templateName, title, body, query, FromEmail, FromName, ReplyToEmail, ReplyToName, GroupName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddMessageTemplate3.
        ''' </summary>
        Public Function EndAddMessageTemplate3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' admin and _readonly are typed String, not Boolean, so whatever text the caller passes is
        ''' sent unchanged. The element for the last parameter is named _readonly, after the
        ''' parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddUser", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUser(ByVal FirstName As String, ByVal LastName As String, ByVal username As String, ByVal devicepassword As String, ByVal admin As String, ByVal _readonly As String) As String
            ' Six values in signature order: FirstName, LastName, username, devicepassword, admin,
            ' _readonly.
            Dim results() As Object = Me.Invoke("AddUser", New Object() {FirstName, LastName, username, devicepassword, admin, _readonly})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddUser with the same six-element array.
        ''' </summary>
        Public Function BeginAddUser(ByVal FirstName As String, ByVal LastName As String, ByVal username As String, ByVal devicepassword As String, ByVal admin As String, ByVal _readonly As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddUser", New Object() {FirstName, LastName, username, devicepassword, admin, _readonly}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes AddUser and returns its string.
        ''' </summary>
        Public Function EndAddUser(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same as AddUser but inserts mainUserName as the fourth parameter. This shifts
        ''' devicepassword, admin and _readonly back by one position, so a caller moving between the
        ''' two methods must reorder positional arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddUserWithMain", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUserWithMain(ByVal FirstName As String, ByVal LastName As String, ByVal username As String, ByVal mainUserName As String, ByVal devicepassword As String, ByVal admin As String, ByVal _readonly As String) As String
            ' Seven values in signature order, with mainUserName between username and
            ' devicepassword.
            Dim results() As Object = Me.Invoke("AddUserWithMain", New Object() {FirstName, LastName, username, mainUserName, devicepassword, admin, _readonly})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddUserWithMain, with the same seven-element order.
        ''' </summary>
        Public Function BeginAddUserWithMain(ByVal FirstName As String, ByVal LastName As String, ByVal username As String, ByVal mainUserName As String, ByVal devicepassword As String, ByVal admin As String, ByVal _readonly As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddUserWithMain", New Object() {FirstName, LastName, username, mainUserName, devicepassword, admin, _readonly}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes AddUserWithMain.
        ''' </summary>
        Public Function EndAddUserWithMain(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends one GroupName element and returns a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddUserGroup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUserGroup(ByVal GroupName As String) As String
            ' A single-argument invoke for the group name.
            Dim results() As Object = Me.Invoke("AddUserGroup", New Object() {GroupName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts AddUserGroup asynchronously.
        ''' </summary>
        Public Function BeginAddUserGroup(ByVal GroupName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddUserGroup", New Object() {GroupName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends AddUserGroup and casts the reply to String.
        ''' </summary>
        Public Function EndAddUserGroup(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The only operation here that returns a Guid instead of a String. It sends TaskName,
        ''' mainUserName and ApplicationName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddUserTask", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUserTask(ByVal TaskName As String, ByVal mainUserName As String, ByVal ApplicationName As String) As System.Guid
            ' The three strings go in signature order.
            Dim results() As Object = Me.Invoke("AddUserTask", New Object() {TaskName, mainUserName, ApplicationName})
            ' results(0) holds the deserialized Guid, and CType unboxes it to the value type.
            Return CType(results(0),System.Guid)
        End Function
        
        ''' <summary>
        ''' Asynchronous AddUserTask. The IAsyncResult must be passed to EndAddUserTask to obtain
        ''' the Guid.
        ''' </summary>
        Public Function BeginAddUserTask(ByVal TaskName As String, ByVal mainUserName As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddUserTask", New Object() {TaskName, mainUserName, ApplicationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns a Guid like AddUserTask, so its cast differs from every other End method, which
        ''' casts to String.
        ''' </summary>
        Public Function EndAddUserTask(ByVal asyncResult As System.IAsyncResult) As System.Guid
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Guid)
        End Function
    End Class

End Namespace
