' Client-side SOAP proxy calls for reason codes, re-order points, re-order-point actions and
' document templates. Each call sends its arguments to the service and turns the first value of
' the reply into an Integer or a Boolean. Every operation comes in three forms: a blocking method
' that goes through Invoke, and a Begin/End pair that goes through BeginInvoke and EndInvoke. The
' IAsyncResult returned by a Begin method must later be passed to the matching End method, which
' produces the value or rethrows the failure. All of them share the state of the inherited
' protocol base class, so settings made on one instance apply to every call made through it.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Document/literal, wrapped binding: the arguments become child elements of one request
        ''' element named after the operation, in the request namespace. The first attribute
        ''' argument is sent as the SOAPAction header. The framework finds this attribute through
        ''' the method name string passed to Invoke and BeginInvoke, so renaming the method without
        ''' updating that string breaks both the blocking form and the asynchronous form.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddReasonCode", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddReasonCode(ByVal ReasonCode As String, ByVal ReasonCodeTypeID As Integer, ByVal bDisabled As Boolean) As Integer
            ' Invoke maps the array to this method's parameters by position, so the array order
            ' must match the parameter list exactly. A fault returned by the server surfaces here
            ' as a SoapException, and a transport failure surfaces as a WebException.
            Dim results() As Object = Me.Invoke("AddReasonCode", New Object() {ReasonCode, ReasonCodeTypeID, bDisabled})
            ' The reply carries its single return value at index 0. CType unboxes it, and if it
            ' were Nothing the conversion would give 0 instead of throwing.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback runs once the reply is in, and
        ''' asyncState comes back unchanged through the returned IAsyncResult's AsyncState; neither
        ''' of them is sent to the service.
        ''' </summary>
        Public Function BeginAddReasonCode(ByVal ReasonCode As String, ByVal ReasonCodeTypeID As Integer, ByVal bDisabled As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Passes the name of the blocking method so that its SOAP attribute applies here too,
            ' with the three values in the same order.
            Return Me.BeginInvoke("AddReasonCode", New Object() {ReasonCode, ReasonCodeTypeID, bDisabled}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must receive the IAsyncResult from BeginAddReasonCode. It blocks until the reply has
        ''' arrived if it has not yet come, and rethrows any exception the request raised.
        ''' </summary>
        Public Function EndAddReasonCode(ByVal asyncResult As System.IAsyncResult) As Integer
            ' EndInvoke returns the same object array that Invoke would have returned, so the
            ' value is read from index 0 in the same way.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The two Decimal quantities are serialized as decimal text, so a fractional quantity such
        ''' as 2.5 reaches the service without binary rounding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/InsertReOrderPoint", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertReOrderPoint(ByVal PartID As Integer, ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal ReOrderPointQTY As Decimal, ByVal DesiredQTY As Decimal, ByVal bIncludeHiddenBins As Boolean, ByVal bIncludeNonDepots As Boolean, ByVal username As String, ByVal bIncludeUnfulfilledReceiving As Boolean, ByVal bIncludeUnfulfilledShipping As Boolean, ByVal bIncludeNonclosedWO As Boolean, ByVal bIncludeUnbuiltKits As Boolean, ByVal bDisabled As Boolean) As Integer
            ' Fourteen values in declaration order, with username ninth, between bIncludeNonDepots
            ' and bIncludeUnfulfilledReceiving. Many of the neighbours are Boolean, so swapping
            ' two flags here would still compile and would be sent silently. Keep this array in
            ' step with the parameter list and with the array in BeginInsertReOrderPoint.
            Dim results() As Object = Me.Invoke("InsertReOrderPoint", New Object() {PartID, ClientID, LocationID, WarehouseLocationID, ReOrderPointQTY, DesiredQTY, bIncludeHiddenBins, bIncludeNonDepots, username, bIncludeUnfulfilledReceiving, bIncludeUnfulfilledShipping, bIncludeNonclosedWO, bIncludeUnbuiltKits, bDisabled})
            ' The Integer returned is passed through unchanged; its meaning is decided by the
            ' service.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of InsertReOrderPoint: the same fourteen parameters, followed by the
        ''' callback and the state object.
        ''' </summary>
        Public Function BeginInsertReOrderPoint(ByVal PartID As Integer, ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal ReOrderPointQTY As Decimal, ByVal DesiredQTY As Decimal, ByVal bIncludeHiddenBins As Boolean, ByVal bIncludeNonDepots As Boolean, ByVal username As String, ByVal bIncludeUnfulfilledReceiving As Boolean, ByVal bIncludeUnfulfilledShipping As Boolean, ByVal bIncludeNonclosedWO As Boolean, ByVal bIncludeUnbuiltKits As Boolean, ByVal bDisabled As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This array must list the fourteen values in the same order as the blocking call,
            ' because both are bound to the same operation metadata.
            Return Me.BeginInvoke("InsertReOrderPoint", New Object() {PartID, ClientID, LocationID, WarehouseLocationID, ReOrderPointQTY, DesiredQTY, bIncludeHiddenBins, bIncludeNonDepots, username, bIncludeUnfulfilledReceiving, bIncludeUnfulfilledShipping, bIncludeNonclosedWO, bIncludeUnbuiltKits, bDisabled}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginInsertReOrderPoint and returns its Integer result,
        ''' or rethrows the failure.
        ''' </summary>
        Public Function EndInsertReOrderPoint(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Takes the same parameter list as InsertReOrderPoint, except that the first value is
        ''' ReOrderPointID instead of PartID, and the result is a Boolean instead of an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/UpdateReOrderPoint", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateReOrderPoint(ByVal ReOrderPointID As Integer, ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal ReOrderPointQTY As Decimal, ByVal DesiredQTY As Decimal, ByVal bIncludeHiddenBins As Boolean, ByVal bIncludeNonDepots As Boolean, ByVal username As String, ByVal bIncludeUnfulfilledReceiving As Boolean, ByVal bIncludeUnfulfilledShipping As Boolean, ByVal bIncludeNonclosedWO As Boolean, ByVal bIncludeUnbuiltKits As Boolean, ByVal bDisabled As Boolean) As Boolean
            ' Same fourteen-value order as the insert call, with ReOrderPointID in the first slot.
            Dim results() As Object = Me.Invoke("UpdateReOrderPoint", New Object() {ReOrderPointID, ClientID, LocationID, WarehouseLocationID, ReOrderPointQTY, DesiredQTY, bIncludeHiddenBins, bIncludeNonDepots, username, bIncludeUnfulfilledReceiving, bIncludeUnfulfilledShipping, bIncludeNonclosedWO, bIncludeUnbuiltKits, bDisabled})
            ' If the first element were Nothing, CType would give False instead of throwing.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of UpdateReOrderPoint; callback and asyncState stay on the client.
        ''' </summary>
        Public Function BeginUpdateReOrderPoint(ByVal ReOrderPointID As Integer, ByVal ClientID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal ReOrderPointQTY As Decimal, ByVal DesiredQTY As Decimal, ByVal bIncludeHiddenBins As Boolean, ByVal bIncludeNonDepots As Boolean, ByVal username As String, ByVal bIncludeUnfulfilledReceiving As Boolean, ByVal bIncludeUnfulfilledShipping As Boolean, ByVal bIncludeNonclosedWO As Boolean, ByVal bIncludeUnbuiltKits As Boolean, ByVal bDisabled As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The values must keep the order used in UpdateReOrderPoint.
            Return Me.BeginInvoke("UpdateReOrderPoint", New Object() {ReOrderPointID, ClientID, LocationID, WarehouseLocationID, ReOrderPointQTY, DesiredQTY, bIncludeHiddenBins, bIncludeNonDepots, username, bIncludeUnfulfilledReceiving, bIncludeUnfulfilledShipping, bIncludeNonclosedWO, bIncludeUnbuiltKits, bDisabled}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginUpdateReOrderPoint. It blocks until the reply is in
        ''' and returns the Boolean at index 0.
        ''' </summary>
        Public Function EndUpdateReOrderPoint(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends a single value, so the wrapped request holds one child element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteReOrderPoint", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteReOrderPoint(ByVal ReOrderPointID As Integer) As Boolean
            ' The one-element array carries only the identifier to remove.
            Dim results() As Object = Me.Invoke("DeleteReOrderPoint", New Object() {ReOrderPointID})
            ' The Boolean result is passed through as the service reports it.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of DeleteReOrderPoint.
        ''' </summary>
        Public Function BeginDeleteReOrderPoint(ByVal ReOrderPointID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same one-value array as the blocking call.
            Return Me.BeginInvoke("DeleteReOrderPoint", New Object() {ReOrderPointID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginDeleteReOrderPoint, or rethrows the failure.
        ''' </summary>
        Public Function EndDeleteReOrderPoint(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends twenty values. The GUID-named parameters are declared as String, so they are sent
        ''' as text and are not parsed or checked on the client side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/InsertReOrderPointAction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertReOrderPointAction(ByVal ReOrderPointID As Integer, ByVal ReOrderPointActionTypeID As Integer, ByVal AutomaticallyCreateKitRequest_Notes As String, ByVal AutomaticallyCreateReceiving_VendorID As Integer, ByVal AutomaticallyCreateReceiving_FromLocationID As Integer, ByVal AutomaticallyCreateReceiving_Notes As String, ByVal AutomaticallyCreateTask_StatusGUID As String, ByVal AutomaticallyCreateTask_PriorityGUID As String, ByVal AutomaticallyCreateTask_Comment As String, ByVal AutomaticallyCreateTask_AssignedUsers As String, ByVal SendEmail_ToClient As Boolean, ByVal SendEmail_ToLocation As Boolean, ByVal SendEmail_ToUsers As String, ByVal SendEmail_ToOtherEmails As String, ByVal username As String, ByVal MessageTemplateID As Integer, ByVal AutomaticallyCreateReceiving_LocationID As Integer, ByVal AutomaticallyCreateReceiving_DocTypeID As Integer, ByVal SendEmail_bExcludeCreatedRecordInfo As Boolean, ByVal bDisabled As Boolean) As Integer
            ' Order matters here: AutomaticallyCreateReceiving_LocationID and
            ' AutomaticallyCreateReceiving_DocTypeID come after MessageTemplateID, not next to the
            ' other receiving values. SendEmail_bExcludeCreatedRecordInfo and bDisabled close the
            ' list.
            Dim results() As Object = Me.Invoke("InsertReOrderPointAction", New Object() {ReOrderPointID, ReOrderPointActionTypeID, AutomaticallyCreateKitRequest_Notes, AutomaticallyCreateReceiving_VendorID, AutomaticallyCreateReceiving_FromLocationID, AutomaticallyCreateReceiving_Notes, AutomaticallyCreateTask_StatusGUID, AutomaticallyCreateTask_PriorityGUID, AutomaticallyCreateTask_Comment, AutomaticallyCreateTask_AssignedUsers, SendEmail_ToClient, SendEmail_ToLocation, SendEmail_ToUsers, SendEmail_ToOtherEmails, username, MessageTemplateID, AutomaticallyCreateReceiving_LocationID, AutomaticallyCreateReceiving_DocTypeID, SendEmail_bExcludeCreatedRecordInfo, bDisabled})
            ' The Integer result is returned exactly as the service sent it.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of InsertReOrderPointAction: the same twenty parameters, then callback
        ''' and asyncState.
        ''' </summary>
        Public Function BeginInsertReOrderPointAction(ByVal ReOrderPointID As Integer, ByVal ReOrderPointActionTypeID As Integer, ByVal AutomaticallyCreateKitRequest_Notes As String, ByVal AutomaticallyCreateReceiving_VendorID As Integer, ByVal AutomaticallyCreateReceiving_FromLocationID As Integer, ByVal AutomaticallyCreateReceiving_Notes As String, ByVal AutomaticallyCreateTask_StatusGUID As String, ByVal AutomaticallyCreateTask_PriorityGUID As String, ByVal AutomaticallyCreateTask_Comment As String, ByVal AutomaticallyCreateTask_AssignedUsers As String, ByVal SendEmail_ToClient As Boolean, ByVal SendEmail_ToLocation As Boolean, ByVal SendEmail_ToUsers As String, ByVal SendEmail_ToOtherEmails As String, ByVal username As String, ByVal MessageTemplateID As Integer, ByVal AutomaticallyCreateReceiving_LocationID As Integer, ByVal AutomaticallyCreateReceiving_DocTypeID As Integer, ByVal SendEmail_bExcludeCreatedRecordInfo As Boolean, ByVal bDisabled As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The twenty-value array must match the blocking call's array element for element.
            Return Me.BeginInvoke("InsertReOrderPointAction", New Object() {ReOrderPointID, ReOrderPointActionTypeID, AutomaticallyCreateKitRequest_Notes, AutomaticallyCreateReceiving_VendorID, AutomaticallyCreateReceiving_FromLocationID, AutomaticallyCreateReceiving_Notes, AutomaticallyCreateTask_StatusGUID, AutomaticallyCreateTask_PriorityGUID, AutomaticallyCreateTask_Comment, AutomaticallyCreateTask_AssignedUsers, SendEmail_ToClient, SendEmail_ToLocation, SendEmail_ToUsers, SendEmail_ToOtherEmails, username, MessageTemplateID, AutomaticallyCreateReceiving_LocationID, AutomaticallyCreateReceiving_DocTypeID, SendEmail_bExcludeCreatedRecordInfo, bDisabled}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginInsertReOrderPointAction and returns the Integer at
        ''' index 0.
        ''' </summary>
        Public Function EndInsertReOrderPointAction(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Nineteen values. Compared with InsertReOrderPointAction, ReOrderPointActionID replaces
        ''' ReOrderPointID and there is no ReOrderPointActionTypeID, so every later value sits one
        ''' position earlier.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/UpdateReOrderPointAction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateReOrderPointAction(ByVal ReOrderPointActionID As Integer, ByVal AutomaticallyCreateKitRequest_Notes As String, ByVal AutomaticallyCreateReceiving_VendorID As Integer, ByVal AutomaticallyCreateReceiving_FromLocationID As Integer, ByVal AutomaticallyCreateReceiving_Notes As String, ByVal AutomaticallyCreateTask_StatusGUID As String, ByVal AutomaticallyCreateTask_PriorityGUID As String, ByVal AutomaticallyCreateTask_Comment As String, ByVal AutomaticallyCreateTask_AssignedUsers As String, ByVal SendEmail_ToClient As Boolean, ByVal SendEmail_ToLocation As Boolean, ByVal SendEmail_ToUsers As String, ByVal SendEmail_ToOtherEmails As String, ByVal username As String, ByVal MessageTemplateID As Integer, ByVal AutomaticallyCreateReceiving_LocationID As Integer, ByVal AutomaticallyCreateReceiving_DocTypeID As Integer, ByVal SendEmail_bExcludeCreatedRecordInfo As Boolean, ByVal bDisabled As Boolean) As Boolean
            ' For example, AutomaticallyCreateKitRequest_Notes is the second element here but the
            ' third in InsertReOrderPointAction. Copying an array between the two calls without
            ' adjusting it would shift every value into the wrong parameter.
            Dim results() As Object = Me.Invoke("UpdateReOrderPointAction", New Object() {ReOrderPointActionID, AutomaticallyCreateKitRequest_Notes, AutomaticallyCreateReceiving_VendorID, AutomaticallyCreateReceiving_FromLocationID, AutomaticallyCreateReceiving_Notes, AutomaticallyCreateTask_StatusGUID, AutomaticallyCreateTask_PriorityGUID, AutomaticallyCreateTask_Comment, AutomaticallyCreateTask_AssignedUsers, SendEmail_ToClient, SendEmail_ToLocation, SendEmail_ToUsers, SendEmail_ToOtherEmails, username, MessageTemplateID, AutomaticallyCreateReceiving_LocationID, AutomaticallyCreateReceiving_DocTypeID, SendEmail_bExcludeCreatedRecordInfo, bDisabled})
            ' The Boolean result is read from index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of UpdateReOrderPointAction with the same nineteen parameters.
        ''' </summary>
        Public Function BeginUpdateReOrderPointAction(ByVal ReOrderPointActionID As Integer, ByVal AutomaticallyCreateKitRequest_Notes As String, ByVal AutomaticallyCreateReceiving_VendorID As Integer, ByVal AutomaticallyCreateReceiving_FromLocationID As Integer, ByVal AutomaticallyCreateReceiving_Notes As String, ByVal AutomaticallyCreateTask_StatusGUID As String, ByVal AutomaticallyCreateTask_PriorityGUID As String, ByVal AutomaticallyCreateTask_Comment As String, ByVal AutomaticallyCreateTask_AssignedUsers As String, ByVal SendEmail_ToClient As Boolean, ByVal SendEmail_ToLocation As Boolean, ByVal SendEmail_ToUsers As String, ByVal SendEmail_ToOtherEmails As String, ByVal username As String, ByVal MessageTemplateID As Integer, ByVal AutomaticallyCreateReceiving_LocationID As Integer, ByVal AutomaticallyCreateReceiving_DocTypeID As Integer, ByVal SendEmail_bExcludeCreatedRecordInfo As Boolean, ByVal bDisabled As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The values must keep the order used in UpdateReOrderPointAction.
            Return Me.BeginInvoke("UpdateReOrderPointAction", New Object() {ReOrderPointActionID, AutomaticallyCreateKitRequest_Notes, AutomaticallyCreateReceiving_VendorID, AutomaticallyCreateReceiving_FromLocationID, AutomaticallyCreateReceiving_Notes, AutomaticallyCreateTask_StatusGUID, AutomaticallyCreateTask_PriorityGUID, AutomaticallyCreateTask_Comment, AutomaticallyCreateTask_AssignedUsers, SendEmail_ToClient, SendEmail_ToLocation, SendEmail_ToUsers, SendEmail_ToOtherEmails, username, MessageTemplateID, AutomaticallyCreateReceiving_LocationID, AutomaticallyCreateReceiving_DocTypeID, SendEmail_bExcludeCreatedRecordInfo, bDisabled}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginUpdateReOrderPointAction. It blocks until the reply
        ''' is in and rethrows any failure.
        ''' </summary>
        Public Function EndUpdateReOrderPointAction(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Single-value delete, built like DeleteReOrderPoint but bound to its own operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteReOrderPointAction", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteReOrderPointAction(ByVal ReOrderPointActionID As Integer) As Boolean
            ' Only the action identifier is sent.
            Dim results() As Object = Me.Invoke("DeleteReOrderPointAction", New Object() {ReOrderPointActionID})
            ' The Boolean result is passed through unchanged.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of DeleteReOrderPointAction.
        ''' </summary>
        Public Function BeginDeleteReOrderPointAction(ByVal ReOrderPointActionID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same one-value array as the blocking call.
            Return Me.BeginInvoke("DeleteReOrderPointAction", New Object() {ReOrderPointActionID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginDeleteReOrderPointAction and returns its Boolean.
        ''' </summary>
        Public Function EndDeleteReOrderPointAction(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends forty-seven values. After the name, type, flag, margins, page settings, styles and
        ''' sort come the header trio and then repeated sections: Lines, PreLines, Bins and
        ''' LinesDetails. Each section runs in this order: include flag, section header, section
        ''' body, filter ID, header preview, preview. Bins adds bIncludeDetailWithBin between its
        ''' body and its filter ID. The footer closes the list with its include flag, body and
        ''' preview.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddDocumentTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDocumentTemplate(ByVal Name As String, ByVal Type As String, ByVal bDisabled As Boolean, ByVal LeftMarginPoints As Integer, ByVal TopMarginPoints As Integer, ByVal RightMarginPoints As Integer, ByVal BottomMarginPoints As Integer, ByVal PageSize As String, ByVal PageSizeRotation As Integer, ByVal PageSizeLLXPoints As Integer, ByVal PageSizeLLYPoints As Integer, ByVal PageSizeURXPoints As Integer, ByVal PageSizeURYPoints As Integer, ByVal PageStyles As String, ByVal DocumentSort As String, ByVal Header As String, ByVal HeaderFilterID As Integer, ByVal HeaderPreview As String, ByVal bIncludeLines As Boolean, ByVal LinesHeader As String, ByVal Lines As String, ByVal LinesFilterID As Integer, ByVal LinesHeaderPreview As String, ByVal LinesPreview As String, ByVal bIncludePreLines As Boolean, ByVal PreLinesHeader As String, ByVal PreLines As String, ByVal PreLinesFilterID As Integer, ByVal PreLinesHeaderPreview As String, ByVal PreLinesPreview As String, ByVal bIncludeBins As Boolean, ByVal BinsHeader As String, ByVal Bins As String, ByVal bIncludeDetailWithBin As Boolean, ByVal BinsFilterID As Integer, ByVal BinsHeaderPreview As String, ByVal BinsPreview As String, ByVal bIncludeLinesDetails As Boolean, ByVal LinesDetailsHeader As String, ByVal LinesDetails As String, ByVal LinesDetailsFilterID As Integer, ByVal LinesDetailsHeaderPreview As String, ByVal LinesDetailsPreview As String, ByVal Transaction_bIsReceiving As Integer, ByVal bIncludeFooter As Boolean, ByVal Footer As String, ByVal FooterPreview As String) As Integer
            ' Because the sections repeat the same String and Integer pattern, a value dropped or
            ' moved in one section shifts every later value and still compiles.
            ' Transaction_bIsReceiving, the 44th value, is declared Integer, so it is serialized
            ' as a number, not as true or false.
            Dim results() As Object = Me.Invoke("AddDocumentTemplate", New Object() {Name, Type, bDisabled, LeftMarginPoints, TopMarginPoints, RightMarginPoints, BottomMarginPoints, PageSize, PageSizeRotation, PageSizeLLXPoints, PageSizeLLYPoints, PageSizeURXPoints, PageSizeURYPoints, PageStyles, DocumentSort, Header, HeaderFilterID, HeaderPreview, bIncludeLines, LinesHeader, Lines, LinesFilterID, LinesHeaderPreview, LinesPreview, bIncludePreLines, PreLinesHeader, PreLines, PreLinesFilterID, PreLinesHeaderPreview, PreLinesPreview, bIncludeBins, BinsHeader, Bins, bIncludeDetailWithBin, BinsFilterID, BinsHeaderPreview, BinsPreview, bIncludeLinesDetails, LinesDetailsHeader, LinesDetails, LinesDetailsFilterID, LinesDetailsHeaderPreview, LinesDetailsPreview, Transaction_bIsReceiving, bIncludeFooter, Footer, FooterPreview})
            ' The Integer result is returned as the service sent it.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AddDocumentTemplate: the same forty-seven parameters, then callback
        ''' and asyncState.
        ''' </summary>
        Public Function BeginAddDocumentTemplate(ByVal Name As String, ByVal Type As String, ByVal bDisabled As Boolean, ByVal LeftMarginPoints As Integer, ByVal TopMarginPoints As Integer, ByVal RightMarginPoints As Integer, ByVal BottomMarginPoints As Integer, ByVal PageSize As String, ByVal PageSizeRotation As Integer, ByVal PageSizeLLXPoints As Integer, ByVal PageSizeLLYPoints As Integer, ByVal PageSizeURXPoints As Integer, ByVal PageSizeURYPoints As Integer, ByVal PageStyles As String, ByVal DocumentSort As String, ByVal Header As String, ByVal HeaderFilterID As Integer, ByVal HeaderPreview As String, ByVal bIncludeLines As Boolean, ByVal LinesHeader As String, ByVal Lines As String, ByVal LinesFilterID As Integer, ByVal LinesHeaderPreview As String, ByVal LinesPreview As String, ByVal bIncludePreLines As Boolean, ByVal PreLinesHeader As String, ByVal PreLines As String, ByVal PreLinesFilterID As Integer, ByVal PreLinesHeaderPreview As String, ByVal PreLinesPreview As String, ByVal bIncludeBins As Boolean, ByVal BinsHeader As String, ByVal Bins As String, ByVal bIncludeDetailWithBin As Boolean, ByVal BinsFilterID As Integer, ByVal BinsHeaderPreview As String, ByVal BinsPreview As String, ByVal bIncludeLinesDetails As Boolean, ByVal LinesDetailsHeader As String, ByVal LinesDetails As String, ByVal LinesDetailsFilterID As Integer, ByVal LinesDetailsHeaderPreview As String, ByVal LinesDetailsPreview As String, ByVal Transaction_bIsReceiving As Integer, ByVal bIncludeFooter As Boolean, ByVal Footer As String, ByVal FooterPreview As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This array must list the forty-seven values in the same order as the blocking call,
            ' since both use the AddDocumentTemplate operation metadata.
            Return Me.BeginInvoke("AddDocumentTemplate", New Object() {Name, Type, bDisabled, LeftMarginPoints, TopMarginPoints, RightMarginPoints, BottomMarginPoints, PageSize, PageSizeRotation, PageSizeLLXPoints, PageSizeLLYPoints, PageSizeURXPoints, PageSizeURYPoints, PageStyles, DocumentSort, Header, HeaderFilterID, HeaderPreview, bIncludeLines, LinesHeader, Lines, LinesFilterID, LinesHeaderPreview, LinesPreview, bIncludePreLines, PreLinesHeader, PreLines, PreLinesFilterID, PreLinesHeaderPreview, PreLinesPreview, bIncludeBins, BinsHeader, Bins, bIncludeDetailWithBin, BinsFilterID, BinsHeaderPreview, BinsPreview, bIncludeLinesDetails, LinesDetailsHeader, LinesDetails, LinesDetailsFilterID, LinesDetailsHeaderPreview, LinesDetailsPreview, Transaction_bIsReceiving, bIncludeFooter, Footer, FooterPreview}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a request started by BeginAddDocumentTemplate. It blocks until the reply is in
        ''' if needed, then returns its Integer or rethrows the failure.
        ''' </summary>
        Public Function EndAddDocumentTemplate(ByVal asyncResult As System.IAsyncResult) As Integer
            ' The reply array has the same shape as the one Invoke returns.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' CType unboxes the first element, and would give 0 if it were Nothing.
            Return CType(results(0),Integer)
        End Function
        
    End Class
    
End Namespace
