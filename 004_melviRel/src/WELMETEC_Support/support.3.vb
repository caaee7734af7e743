' Declares client-side SOAP calls for wave-pick operations on a remote support service, as one
' part of the support class. Each operation comes as three methods: a blocking call that packs its
' arguments into an object array and passes it to the inherited Invoke, and a Begin/End pair that
' does the same through BeginInvoke and EndInvoke. Only the blocking method carries the
' SoapDocumentMethod attribute with the action URI and the literal, wrapped binding, and its Begin
' method passes the same operation name string. Each result comes back as an object array whose
' first element is cast to DataResult, or to Integer for the tote count. An End call needs the
' IAsyncResult returned by its own Begin call.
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
        Public Function BeginWavePick_Carts2(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the asynchronous form of WavePick_Carts2, whose blocking method is not in
            ' this part of the class; the name string must match that method so the request is
            ' described by its attribute. The single LocationID travels as the only array element.
            Return Me.BeginInvoke("WavePick_Carts2", New Object() {LocationID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Carts2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' asyncResult must be the object returned by BeginWavePick_Carts2; a handle from
            ' another Begin call would be read against the wrong operation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The first element of the result array holds the operation's return value; with
            ' Option Strict Off the cast is explicit here anyway, and a Nothing element yields
            ' Nothing.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Totes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Totes() As DataResult
            ' New Object(-1) {} is an array with zero elements, because the bound -1 means no last
            ' index; the operation takes no arguments.
            Dim results() As Object = Me.Invoke("WavePick_Totes", New Object(-1) {})
            ' Element 0 is the service's return value, cast to DataResult; an unexpected type
            ' raises an InvalidCastException here rather than later in the caller.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Totes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same operation name as the blocking WavePick_Totes, so the asynchronous request
            ' takes its action and namespaces from that method's attribute; the empty array again
            ' means no arguments.
            Return Me.BeginInvoke("WavePick_Totes", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Totes(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Blocks until the request started by BeginWavePick_Totes finishes, then hands back
            ' its result array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast mirrors WavePick_Totes so both forms return the same DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Totes2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Totes2(ByVal LocationID As Integer) As DataResult
            ' Unlike WavePick_Totes, this operation sends one argument; the array holds the boxed
            ' LocationID in the position of the method's only parameter.
            Dim results() As Object = Me.Invoke("WavePick_Totes2", New Object() {LocationID})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Totes2(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Passes the same one-element argument array as WavePick_Totes2, so the asynchronous
            ' and blocking requests carry identical bodies.
            Return Me.BeginInvoke("WavePick_Totes2", New Object() {LocationID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Totes2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Takes the handle returned by BeginWavePick_Totes2 and waits for that request's
            ' result array.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult, as in the blocking form.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_PickCartClearTotes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_PickCartClearTotes(ByVal PickCartWarehouseLocationID As Integer) As DataResult
            ' The warehouse location of the pick cart is the only argument, boxed into a
            ' one-element array.
            Dim results() As Object = Me.Invoke("WavePick_PickCartClearTotes", New Object() {PickCartWarehouseLocationID})
            ' Element 0 carries the DataResult returned for the clear request.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_PickCartClearTotes(ByVal PickCartWarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous twin of WavePick_PickCartClearTotes; the name string, not this method's
            ' own name, selects which attributed method describes the request.
            Return Me.BeginInvoke("WavePick_PickCartClearTotes", New Object() {PickCartWarehouseLocationID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_PickCartClearTotes(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Must receive the handle from BeginWavePick_PickCartClearTotes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult, matching the blocking form.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_PickCartClearTotes2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_PickCartClearTotes2(ByVal PickCartWarehouseLocationID As Integer, ByVal UserName As String) As DataResult
            ' Array order follows the parameter order, location first and UserName second;
            ' swapping them would send each value under the other's slot. A Nothing UserName is
            ' still placed in the array as an empty element.
            Dim results() As Object = Me.Invoke("WavePick_PickCartClearTotes2", New Object() {PickCartWarehouseLocationID, UserName})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_PickCartClearTotes2(ByVal PickCartWarehouseLocationID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same two values in the same order as WavePick_PickCartClearTotes2, ahead of the
            ' callback and state that BeginInvoke keeps for the completion.
            Return Me.BeginInvoke("WavePick_PickCartClearTotes2", New Object() {PickCartWarehouseLocationID, UserName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_PickCartClearTotes2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Waits on the handle returned by BeginWavePick_PickCartClearTotes2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_TotesCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_TotesCount(ByVal PickCartWarehouseLocationID As Integer) As Integer
            ' This is the only operation in this part of the class that returns a number instead
            ' of a DataResult; the cart location is its sole argument.
            Dim results() As Object = Me.Invoke("WavePick_TotesCount", New Object() {PickCartWarehouseLocationID})
            ' CType to Integer unboxes element 0; if that element were Nothing, the cast would
            ' yield 0 rather than throw, so a zero count can also come from an empty result.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_TotesCount(ByVal PickCartWarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of WavePick_TotesCount with the same one-element argument array.
            Return Me.BeginInvoke("WavePick_TotesCount", New Object() {PickCartWarehouseLocationID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_TotesCount(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Expects the handle from BeginWavePick_TotesCount.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Integer conversion as the blocking form, so a Nothing element gives 0 here too.
            Return CType(results(0),Integer)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Five arguments in fixed order: task GUID, the BinZoneIDs string, cart location, then
            ' the two flags. The GUID and Booleans are boxed value types, so the array copies
            ' their values at call time.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same five arguments in the same order as WavePick_Retrieve, followed by callback and
            ' asyncState for the completion.
            Return Me.BeginInvoke("WavePick_Retrieve", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Must be given the handle from BeginWavePick_Retrieve.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Matches WavePick_Retrieve but inserts username as the fifth element, before
            ' bSaveWavePickCurrent; the flag therefore moves from index 4 to index 5.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Argument order is identical to WavePick_Retrieve2, with username fifth.
            Return Me.BeginInvoke("WavePick_Retrieve2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Expects the handle from BeginWavePick_Retrieve2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve_AtLocation(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Adds LocationID at index 4, between bReloadCurrent and bSaveWavePickCurrent;
            ' LocationID and the cart location are both Integer, so the compiler cannot flag a
            ' mix-up between them.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve_AtLocation", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, LocationID, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve_AtLocation(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same six arguments in the same order as WavePick_Retrieve_AtLocation.
            Return Me.BeginInvoke("WavePick_Retrieve_AtLocation", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, LocationID, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve_AtLocation(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Waits on the handle from BeginWavePick_Retrieve_AtLocation.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve_AtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve_AtLocation2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Seven arguments: username comes at index 4 and LocationID at index 5, before the
            ' save flag; this is the only retrieve call in this part that carries both.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve_AtLocation2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, LocationID, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve_AtLocation2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same seven arguments in the same order as WavePick_Retrieve_AtLocation2.
            Return Me.BeginInvoke("WavePick_Retrieve_AtLocation2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, LocationID, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve_AtLocation2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Expects the handle from BeginWavePick_Retrieve_AtLocation2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve_ExcludeTable2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Sends exactly the same five arguments as WavePick_Retrieve; only the operation name
            ' and SOAP action differ, so the two are told apart solely by this string.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same name string and argument order as WavePick_Retrieve_ExcludeTable2.
            Return Me.BeginInvoke("WavePick_Retrieve_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve_ExcludeTable2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Must receive the handle from BeginWavePick_Retrieve_ExcludeTable2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve2_ExcludeTable2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve2_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Same six arguments as WavePick_Retrieve2, username fifth, sent under the
            ' ExcludeTable2 action instead.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve2_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve2_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Argument order matches WavePick_Retrieve2_ExcludeTable2.
            Return Me.BeginInvoke("WavePick_Retrieve2_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve2_ExcludeTable2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Expects the handle from BeginWavePick_Retrieve2_ExcludeTable2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve_AtLocation_ExcludeTable2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve_AtLocation_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Same six arguments as WavePick_Retrieve_AtLocation, LocationID at index 4, under the
            ' ExcludeTable2 action.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve_AtLocation_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, LocationID, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve_AtLocation_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same name string and six arguments as the blocking
            ' WavePick_Retrieve_AtLocation_ExcludeTable2.
            Return Me.BeginInvoke("WavePick_Retrieve_AtLocation_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, LocationID, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve_AtLocation_ExcludeTable2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Waits on the handle from BeginWavePick_Retrieve_AtLocation_ExcludeTable2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Retrieve_AtLocation2_ExcludeTable2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Retrieve_AtLocation2_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
            ' Same seven arguments as WavePick_Retrieve_AtLocation2, username at index 4 and
            ' LocationID at index 5, sent under the ExcludeTable2 action.
            Dim results() As Object = Me.Invoke("WavePick_Retrieve_AtLocation2_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, LocationID, bSaveWavePickCurrent})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Retrieve_AtLocation2_ExcludeTable2(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal username As String, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Argument order matches WavePick_Retrieve_AtLocation2_ExcludeTable2 exactly.
            Return Me.BeginInvoke("WavePick_Retrieve_AtLocation2_ExcludeTable2", New Object() {TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, bReloadCurrent, username, LocationID, bSaveWavePickCurrent}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Retrieve_AtLocation2_ExcludeTable2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Expects the handle from BeginWavePick_Retrieve_AtLocation2_ExcludeTable2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Current", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Current() As DataResult
            ' Takes no arguments, so an empty array is sent; any narrowing has to come from the
            ' service's own state, since nothing identifies a task or user here.
            Dim results() As Object = Me.Invoke("WavePick_Current", New Object(-1) {})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Current(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of WavePick_Current with the same empty argument array.
            Return Me.BeginInvoke("WavePick_Current", New Object(-1) {}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Current(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Must receive the handle from BeginWavePick_Current.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Current2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Current2(ByVal UserName As String) As DataResult
            ' The numbered Current variants differ only in what they send: this one sends UserName
            ' alone, Current3 the task GUID alone, and Current4 both.
            Dim results() As Object = Me.Invoke("WavePick_Current2", New Object() {UserName})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Current2(ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' One-element array holding UserName, as in the blocking form.
            Return Me.BeginInvoke("WavePick_Current2", New Object() {UserName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Current2(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Waits on the handle from BeginWavePick_Current2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Current3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Current3(ByVal TaskGUID As System.Guid) As DataResult
            ' The Guid is a value type, so an unset TaskGUID goes out as Guid.Empty rather than as
            ' a missing element.
            Dim results() As Object = Me.Invoke("WavePick_Current3", New Object() {TaskGUID})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Current3(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same one-element GUID array as WavePick_Current3.
            Return Me.BeginInvoke("WavePick_Current3", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Current3(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Expects the handle from BeginWavePick_Current3.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Current4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Current4(ByVal TaskGUID As System.Guid, ByVal UserName As String) As DataResult
            ' TaskGUID first and UserName second, the same order as the parameters.
            Dim results() As Object = Me.Invoke("WavePick_Current4", New Object() {TaskGUID, UserName})
            ' Element 0 carries the returned DataResult.
            Return CType(results(0),DataResult)
        End Function
        
        '''<remarks/>
        Public Function BeginWavePick_Current4(ByVal TaskGUID As System.Guid, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same two arguments in the same order as WavePick_Current4.
            Return Me.BeginInvoke("WavePick_Current4", New Object() {TaskGUID, UserName}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndWavePick_Current4(ByVal asyncResult As System.IAsyncResult) As DataResult
            ' Must receive the handle from BeginWavePick_Current4.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 cast to DataResult, as in the blocking form.
            Return CType(results(0),DataResult)
        End Function
        
    End Class
    
End Namespace
