Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Notification

    ''' <summary>
    ''' DebuggerStepThroughAttribute makes the debugger step over these members instead of into
    ''' them. DesignerCategoryAttribute("code") has designers treat the class as plain code.
    ''' WebServiceBindingAttribute names the binding "notificationSoap" in the same namespace that
    ''' every operation below uses for its request and response elements. Each operation appears as
    ''' a blocking method plus a Begin/End pair, and all three send the same operation name and the
    ''' same argument list in the same order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="notificationSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/notification")> _
    Public Class notification
        Inherits WS.SoapCookieHttpClientProtocol

        ''' <summary>
        ''' The constructor sets only the endpoint address. No other instance state is declared in
        ''' this class, so every call goes to whatever Url holds at the moment it is made.
        ''' </summary>
        Public Sub New()
            MyBase.New
            ' This runs after MyBase.New, so the address replaces any value the base constructor
            ' left in Url. Callers that need another host can assign Url again after construction
            ' and before the first call.
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/notification.asmx"
        End Sub

        ''' <summary>
        ''' The request is document/literal and wrapped: fields and MessageTemplateID become child
        ''' elements, named after the parameters, inside one wrapper element in the namespace given
        ''' here. Renaming a parameter therefore changes the XML sent. The operation name in Invoke
        ''' and BeginInvoke, the last segment of the SOAPAction URI and the method name are the same
        ''' text and should stay identical.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/AddInventory", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddInventory(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' The array lists the parameters in declaration order, with fields at index 0 and
            ' MessageTemplateID at index 1. Adding or reordering a parameter means changing this
            ' array, the one in BeginAddInventory and the signature together.
            Dim results() As Object = Me.Invoke("AddInventory", New Object() {fields, MessageTemplateID})
            ' Only the first element of the returned array is read. CType yields Nothing when that
            ' element is Nothing and throws InvalidCastException when it holds anything other than
            ' a String array.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Starts the same AddInventory request and returns an IAsyncResult at once. callback may
        ''' be given to be told of completion, and asyncState is handed through for the caller's own
        ''' use.
        ''' </summary>
        Public Function BeginAddInventory(ByVal fields As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and argument order match the blocking call exactly, so both paths
            ' build the same request.
            Return Me.BeginInvoke("AddInventory", New Object() {fields, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult returned by BeginAddInventory, because the cast below assumes
        ''' AddInventory's String array result.
        ''' </summary>
        Public Function EndAddInventory(ByVal asyncResult As System.IAsyncResult) As String()
            ' The result comes back as an Object array in the same shape Invoke returns, which is
            ' why the unpacking matches AddInventory line for line.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same contract as the blocking form applies: Nothing passes through, and any
            ' non-String-array value throws.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' WorkOrder has the same two-string shape as AddInventory, but its first element is named
        ''' WorkOrderID instead of fields. The service sees the difference both in the action URI
        ''' and in that element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/WorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WorkOrder(ByVal WorkOrderID As String, ByVal MessageTemplateID As String) As String()
            ' WorkOrderID goes at index 0 and MessageTemplateID at index 1, matching the parameter
            ' order.
            Dim results() As Object = Me.Invoke("WorkOrder", New Object() {WorkOrderID, MessageTemplateID})
            ' Reads slot 0 only. The result is a String array, or Nothing if the response carried
            ' none.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Non-blocking form of WorkOrder. Both strings are placed in the argument array when this
        ''' method runs, so reassigning the caller's variables afterwards does not change the
        ''' request.
        ''' </summary>
        Public Function BeginWorkOrder(ByVal WorkOrderID As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same operation name string as the blocking WorkOrder call above.
            Return Me.BeginInvoke("WorkOrder", New Object() {WorkOrderID, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginWorkOrder. The String array cast below fails for operations whose
        ''' result is a Char array.
        ''' </summary>
        Public Function EndWorkOrder(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as WorkOrder, so both forms hand callers identical values.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' DocumentTemplate takes DocumentID and MessageTemplateID and, like the two operations
        ''' above, returns a String array taken from the first result slot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/DocumentTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DocumentTemplate(ByVal DocumentID As String, ByVal MessageTemplateID As String) As String()
            ' Two-element argument array, in the same order as the parameters.
            Dim results() As Object = Me.Invoke("DocumentTemplate", New Object() {DocumentID, MessageTemplateID})
            ' InvalidCastException is thrown here if the first result is not a String array.
            Return CType(results(0), String())
        End Function

        Public Function BeginDocumentTemplate(ByVal DocumentID As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DocumentTemplate", New Object() {DocumentID, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes a call started by BeginDocumentTemplate only.
        ''' </summary>
        Public Function EndDocumentTemplate(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking form.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' AssetTemplate is the first operation here whose result is a Char array rather than a
        ''' String array. Its six string inputs are sent in the order declared. A caller wanting
        ''' text can pass the result to New String(chars), which gives an empty string when chars is
        ''' Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/AssetTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AssetTemplate(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' The indexes run 0 to 5: SerialNumber, PONumber, PartNumber, FullUserName, WHName,
            ' TemplateName. ItemTemplate and LotTemplate end with the same five values in the same
            ' relative order.
            Dim results() As Object = Me.Invoke("AssetTemplate", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' The first result slot is converted to Char(). Code that later reads it as a String
            ' array would need this cast and the return type changed together.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Non-blocking AssetTemplate. callback and asyncState follow the six data arguments and
        ''' are not part of the request body.
        ''' </summary>
        Public Function BeginAssetTemplate(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetTemplate", New Object() {SerialNumber, PONumber, PartNumber, FullUserName, WHName, TemplateName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginAssetTemplate. The Char array cast matches the blocking form.
        ''' </summary>
        Public Function EndAssetTemplate(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same conversion as AssetTemplate, so both paths return the same value for the
            ' same response.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' LotTemplate puts LotNumber and Qty ahead of the five values shared with AssetTemplate,
        ''' seven strings in all. Qty is sent as text here, unlike the Integer qty of
        ''' GenericParameterTemplateWithQty.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/LotTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function LotTemplate(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' Index 0 is LotNumber and index 1 is Qty. PONumber through TemplateName fill indexes
            ' 2 to 6.
            Dim results() As Object = Me.Invoke("LotTemplate", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' Returns the first result slot as a Char array.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Asynchronous start of LotTemplate. The seven data arguments come before callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginLotTemplate(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotTemplate", New Object() {LotNumber, Qty, PONumber, PartNumber, FullUserName, WHName, TemplateName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only for results from BeginLotTemplate.
        ''' </summary>
        Public Function EndLotTemplate(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' ItemTemplate is AssetTemplate with QTY in place of SerialNumber at the front. QTY is a
        ''' String, so no numeric check happens on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/ItemTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ItemTemplate(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
            ' Six elements: QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName.
            Dim results() As Object = Me.Invoke("ItemTemplate", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName})
            ' The Char array result is read from slot 0, as in the other template operations.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Non-blocking ItemTemplate, with the same six arguments in the same order.
        ''' </summary>
        Public Function BeginItemTemplate(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemTemplate", New Object() {QTY, PONumber, PartNumber, FullUserName, WHName, TemplateName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginItemTemplate call.
        ''' </summary>
        Public Function EndItemTemplate(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' The name GenericTeplateSQLReplace is used as written in the action URI and in both
        ''' Invoke strings. Any change to it must be made in all of those places at once. It sends
        ''' TemplateName, strToReplace and strReplaceWith as three string elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GenericTeplateSQLReplace", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GenericTeplateSQLReplace(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String) As Char()
            ' strToReplace sits at index 1 and strReplaceWith at index 2. Swapping them here would
            ' swap what the service receives.
            Dim results() As Object = Me.Invoke("GenericTeplateSQLReplace", New Object() {TemplateName, strToReplace, strReplaceWith})
            ' The Char array result is read from the first slot.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Asynchronous form. The operation name string must match the blocking call's exactly,
        ''' spelling included.
        ''' </summary>
        Public Function BeginGenericTeplateSQLReplace(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GenericTeplateSQLReplace", New Object() {TemplateName, strToReplace, strReplaceWith}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginGenericTeplateSQLReplace.
        ''' </summary>
        Public Function EndGenericTeplateSQLReplace(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' GenericParameterTemplate sends one field name and one value alongside TemplateName, all
        ''' as strings, and returns a Char array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GenericParameterTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String) As Char()
            ' The order is TemplateName, FieldName, Value.
            Dim results() As Object = Me.Invoke("GenericParameterTemplate", New Object() {TemplateName, FieldName, Value})
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Non-blocking GenericParameterTemplate, with the same three arguments.
        ''' </summary>
        Public Function BeginGenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GenericParameterTemplate", New Object() {TemplateName, FieldName, Value}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginGenericParameterTemplate call.
        ''' </summary>
        Public Function EndGenericParameterTemplate(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' GenericParameterTemplateWithQty matches GenericParameterTemplate plus qty, which is an
        ''' Integer here. It is boxed into the argument array and sent as a number, not as text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GenericParameterTemplateWithQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GenericParameterTemplateWithQty(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer) As Char()
            ' qty is the fourth element. Its Integer type must be kept in this array and in the
            ' Begin form alike.
            Dim results() As Object = Me.Invoke("GenericParameterTemplateWithQty", New Object() {TemplateName, FieldName, Value, qty})
            ' The Char array result is taken from slot 0.
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Asynchronous form. qty stays an Integer here too, so both paths serialize it the same
        ''' way.
        ''' </summary>
        Public Function BeginGenericParameterTemplateWithQty(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String, ByVal qty As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GenericParameterTemplateWithQty", New Object() {TemplateName, FieldName, Value, qty}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginGenericParameterTemplateWithQty.
        ''' </summary>
        Public Function EndGenericParameterTemplateWithQty(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' CustomQuery passes the Query string to the service unchanged, together with
        ''' MessageTemplateID, and returns a String array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/CustomQuery", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CustomQuery(ByVal Query As String, ByVal MessageTemplateID As String) As String()
            ' Nothing here inspects or alters Query before it is placed in the array.
            Dim results() As Object = Me.Invoke("CustomQuery", New Object() {Query, MessageTemplateID})
            ' The String array result is read from slot 0. Nothing is returned as Nothing.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Non-blocking CustomQuery, with the same argument order.
        ''' </summary>
        Public Function BeginCustomQuery(ByVal Query As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CustomQuery", New Object() {Query, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginCustomQuery call.
        ''' </summary>
        Public Function EndCustomQuery(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' POReceiptGP80 has the same fields/MessageTemplateID shape and String array result as
        ''' AddInventory. Only the operation name and action URI differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/POReceiptGP80", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function POReceiptGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Two elements: fields, then MessageTemplateID.
            Dim results() As Object = Me.Invoke("POReceiptGP80", New Object() {fields, MessageTemplateID})
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Asynchronous start of POReceiptGP80.
        ''' </summary>
        Public Function BeginPOReceiptGP80(ByVal fields As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("POReceiptGP80", New Object() {fields, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginPOReceiptGP80 call.
        ''' </summary>
        Public Function EndPOReceiptGP80(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' SOTransactionGP80 shares POReceiptGP80's parameter shape and return type. Only the
        ''' operation name distinguishes the requests.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/SOTransactionGP80", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SOTransactionGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' Same two-element layout as POReceiptGP80.
            Dim results() As Object = Me.Invoke("SOTransactionGP80", New Object() {fields, MessageTemplateID})
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Non-blocking SOTransactionGP80.
        ''' </summary>
        Public Function BeginSOTransactionGP80(ByVal fields As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SOTransactionGP80", New Object() {fields, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginSOTransactionGP80.
        ''' </summary>
        Public Function EndSOTransactionGP80(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' TrackingNumbersGP80 is the third operation in this group with the
        ''' fields/MessageTemplateID shape and a String array result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/TrackingNumbersGP80", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function TrackingNumbersGP80(ByVal fields As String, ByVal MessageTemplateID As String) As String()
            ' fields at index 0, MessageTemplateID at index 1.
            Dim results() As Object = Me.Invoke("TrackingNumbersGP80", New Object() {fields, MessageTemplateID})
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Asynchronous start of TrackingNumbersGP80.
        ''' </summary>
        Public Function BeginTrackingNumbersGP80(ByVal fields As String, ByVal MessageTemplateID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TrackingNumbersGP80", New Object() {fields, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginTrackingNumbersGP80 call.
        ''' </summary>
        Public Function EndTrackingNumbersGP80(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' GenericTemplate sends just TemplateName and returns a Char array. It is the one-argument
        ''' member of the template family.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GenericTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GenericTemplate(ByVal TemplateName As String) As Char()
            ' The argument array is a single-element array holding TemplateName.
            Dim results() As Object = Me.Invoke("GenericTemplate", New Object() {TemplateName})
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Non-blocking GenericTemplate, with TemplateName as the only data argument.
        ''' </summary>
        Public Function BeginGenericTemplate(ByVal TemplateName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GenericTemplate", New Object() {TemplateName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginGenericTemplate.
        ''' </summary>
        Public Function EndGenericTemplate(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' GenericTemplateWithData sends a whole DataSet next to TemplateName. The DataSet is
        ''' serialized into the request, so its size directly affects the message size.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GenericTemplateWithData", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GenericTemplateWithData(ByVal TemplateName As String, ByVal ds As System.Data.DataSet) As Char()
            ' ds is placed in the array as the object reference the caller passed, with no copy or
            ' validation on this side.
            Dim results() As Object = Me.Invoke("GenericTemplateWithData", New Object() {TemplateName, ds})
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' Asynchronous form. The caller should not change ds until the call completes, because
        ''' serialization of the argument array may happen after this method returns.
        ''' </summary>
        Public Function BeginGenericTemplateWithData(ByVal TemplateName As String, ByVal ds As System.Data.DataSet, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GenericTemplateWithData", New Object() {TemplateName, ds}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginGenericTemplateWithData call.
        ''' </summary>
        Public Function EndGenericTemplateWithData(ByVal asyncResult As System.IAsyncResult) As Char()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Char())
        End Function

        ''' <summary>
        ''' ETrackEvent is a Sub: it sends eventName, sendingType and field and reads no result.
        ''' UpdateIntegrationOut takes the same three arguments but returns a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/ETrackEvent", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
            ' The array returned by Invoke is discarded because this operation declares no return
            ' value.
            Me.Invoke("ETrackEvent", New Object() {eventName, sendingType, field})
        End Sub

        ''' <summary>
        ''' Non-blocking ETrackEvent. The IAsyncResult is still needed to finish the call through
        ''' EndETrackEvent.
        ''' </summary>
        Public Function BeginETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ETrackEvent", New Object() {eventName, sendingType, field}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Finishes the call started by BeginETrackEvent. There is no value to unpack, so
        ''' EndInvoke's result is ignored.
        ''' </summary>
        Public Sub EndETrackEvent(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' ETrackEvent2 is ETrackEvent with inEmailAddressList added as a fourth string. That list
        ''' is passed as one string, so any internal format is up to the caller and the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/ETrackEvent2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub ETrackEvent2(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String)
            ' The order is eventName, sendingType, field, inEmailAddressList, and no result is
            ' read.
            Me.Invoke("ETrackEvent2", New Object() {eventName, sendingType, field, inEmailAddressList})
        End Sub

        ''' <summary>
        ''' Asynchronous start of ETrackEvent2.
        ''' </summary>
        Public Function BeginETrackEvent2(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal inEmailAddressList As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ETrackEvent2", New Object() {eventName, sendingType, field, inEmailAddressList}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes a BeginETrackEvent2 call and returns nothing.
        ''' </summary>
        Public Sub EndETrackEvent2(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' MassLabels sends LabelSet, two parallel string arrays and two paging integers, and
        ''' returns one page as a String array. massLabelsCount takes the same first three arguments
        ''' without the paging values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/MassLabels", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function MassLabels(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer) As String()
            ' keys and values travel as two separate array elements. Nothing in this method
            ' compares their lengths, so any pairing between them is left to the caller and the
            ' service.
            Dim results() As Object = Me.Invoke("MassLabels", New Object() {LabelSet, keys, values, pageSize, page})
            ' One page of results is read from slot 0.
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' Non-blocking MassLabels. The arrays are placed in the argument array as the references
        ''' passed in, so altering them before completion may alter what is sent.
        ''' </summary>
        Public Function BeginMassLabels(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MassLabels", New Object() {LabelSet, keys, values, pageSize, page}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginMassLabels.
        ''' </summary>
        Public Function EndMassLabels(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String())
        End Function

        ''' <summary>
        ''' massLabelsCount begins with a lowercase m, and its Begin/End methods carry that spelling
        ''' as BeginmassLabelsCount and EndmassLabelsCount. It takes the same LabelSet, keys and
        ''' values as MassLabels and returns an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/massLabelsCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function massLabelsCount(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String) As Integer
            ' Three elements, matching the first three of MassLabels in the same order.
            Dim results() As Object = Me.Invoke("massLabelsCount", New Object() {LabelSet, keys, values})
            ' CType to Integer turns a Nothing result into 0, so 0 can mean either an empty count
            ' or no value at all.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' Asynchronous start of massLabelsCount.
        ''' </summary>
        Public Function BeginmassLabelsCount(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("massLabelsCount", New Object() {LabelSet, keys, values}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginmassLabelsCount call. The Integer conversion matches the blocking
        ''' form, so Nothing again becomes 0.
        ''' </summary>
        Public Function EndmassLabelsCount(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' SendNotificationEmail sends eventName, subject, body and recipients as four strings and
        ''' returns a single String rather than an array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/SendNotificationEmail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendNotificationEmail(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String) As String
            ' Four elements, in parameter order.
            Dim results() As Object = Me.Invoke("SendNotificationEmail", New Object() {eventName, msgSubject, msgBody, MessageRecipients})
            ' CType to String returns Nothing when slot 0 is Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Non-blocking SendNotificationEmail.
        ''' </summary>
        Public Function BeginSendNotificationEmail(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendNotificationEmail", New Object() {eventName, msgSubject, msgBody, MessageRecipients}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginSendNotificationEmail.
        ''' </summary>
        Public Function EndSendNotificationEmail(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' SendNotificationEmail2 adds MessageTemplateID as an Integer, whereas AddInventory and
        ''' its kin pass a MessageTemplateID as a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/SendNotificationEmail2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendNotificationEmail2(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer) As String
            ' MessageTemplateID is the fifth element and is boxed as an Integer.
            Dim results() As Object = Me.Invoke("SendNotificationEmail2", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID})
            Return CType(results(0), String)
        End Function

        Public Function BeginSendNotificationEmail2(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendNotificationEmail2", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginSendNotificationEmail2 call.
        ''' </summary>
        Public Function EndSendNotificationEmail2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' SendNotificationEmail3 extends SendNotificationEmail2 with the AddMessageRecipients
        ''' Boolean as a sixth argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/SendNotificationEmail3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendNotificationEmail3(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean) As String
            ' The Boolean goes last, at index 5.
            Dim results() As Object = Me.Invoke("SendNotificationEmail3", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Non-blocking SendNotificationEmail3, with the six data arguments before callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginSendNotificationEmail3(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendNotificationEmail3", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginSendNotificationEmail3.
        ''' </summary>
        Public Function EndSendNotificationEmail3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' SendNotificationEmail4 extends SendNotificationEmail3 with an attachment passed as a
        ''' string at index 6.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/SendNotificationEmail4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SendNotificationEmail4(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal attachment As String) As String
            ' Seven elements. Each numbered SendNotificationEmail variant keeps the earlier
            ' variant's order and appends its new argument at the end.
            Dim results() As Object = Me.Invoke("SendNotificationEmail4", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, attachment})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Asynchronous start of SendNotificationEmail4.
        ''' </summary>
        Public Function BeginSendNotificationEmail4(ByVal eventName As String, ByVal msgSubject As String, ByVal msgBody As String, ByVal MessageRecipients As String, ByVal MessageTemplateID As Integer, ByVal AddMessageRecipients As Boolean, ByVal attachment As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SendNotificationEmail4", New Object() {eventName, msgSubject, msgBody, MessageRecipients, MessageTemplateID, AddMessageRecipients, attachment}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginSendNotificationEmail4 call, and returns the String result or
        ''' Nothing.
        ''' </summary>
        Public Function EndSendNotificationEmail4(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' UpdateIntegrationOut takes the same eventName, sendingType and field as ETrackEvent but
        ''' reads back a String result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/UpdateIntegrationOut", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateIntegrationOut(ByVal eventName As String, ByVal sendingType As String, ByVal field As String) As String
            ' Three elements, in the same order as ETrackEvent.
            Dim results() As Object = Me.Invoke("UpdateIntegrationOut", New Object() {eventName, sendingType, field})
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Non-blocking UpdateIntegrationOut.
        ''' </summary>
        Public Function BeginUpdateIntegrationOut(ByVal eventName As String, ByVal sendingType As String, ByVal field As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateIntegrationOut", New Object() {eventName, sendingType, field}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginUpdateIntegrationOut.
        ''' </summary>
        Public Function EndUpdateIntegrationOut(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' GetPrinters takes no arguments and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GetPrinters", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPrinters() As System.Data.DataSet
            ' New Object(-1) {} declares an array whose upper bound is -1, which means zero
            ' elements, so the request carries no parameters.
            Dim results() As Object = Me.Invoke("GetPrinters", New Object(-1) {})
            ' The DataSet cast throws InvalidCastException for any other non-Nothing value.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Asynchronous start of GetPrinters. Only callback and asyncState are passed.
        ''' </summary>
        Public Function BeginGetPrinters(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same empty argument array as the blocking call.
            Return Me.BeginInvoke("GetPrinters", New Object(-1) {}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair only with BeginGetPrinters.
        ''' </summary>
        Public Function EndGetPrinters(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' GetPrintersByLocation filters by an Integer LocationID and returns a DataSet in the same
        ''' form as GetPrinters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/notification/GetPrintersByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetPrintersByLocation(ByVal LocationID As Integer) As System.Data.DataSet
            ' LocationID is boxed as the only element.
            Dim results() As Object = Me.Invoke("GetPrintersByLocation", New Object() {LocationID})
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Non-blocking GetPrintersByLocation.
        ''' </summary>
        Public Function BeginGetPrintersByLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPrintersByLocation", New Object() {LocationID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Completes only a BeginGetPrintersByLocation call. The DataSet cast matches the blocking
        ''' form.
        ''' </summary>
        Public Function EndGetPrintersByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0), System.Data.DataSet)
        End Function
    End Class

End Namespace
