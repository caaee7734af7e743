' Client-side SOAP proxy calls for a remote wave-picking service: each operation comes in three
' forms, a blocking call, a Begin call that starts the same request and returns an IAsyncResult,
' and an End call that takes that IAsyncResult and unwraps the reply. Every form packs its
' parameters into an Object array in declared order and passes it, with an operation-name string,
' to the inherited Invoke, BeginInvoke or EndInvoke. Replies arrive as an Object array whose first
' element is cast to the declared return type, while the Sub operations drop the reply. Numbered
' variants send the same base data plus UserName, TaskGUID or LocationID under their own operation
' names. This part of the class declares no fields, so the only shared state is whatever the base
' class holds.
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
        ''' Document/literal with wrapped parameters: the request body is one element named after
        ''' the operation in the request namespace, with each parameter as a child element named
        ''' after that parameter. The reply is read from the matching wrapper in the response
        ''' namespace, and the first attribute argument is the SOAPAction header the server uses to
        ''' route the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_CurrentAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_CurrentAtLocation(ByVal LocationID As Integer) As DataResult
            ' Invoke runs the round trip synchronously and finds this attribute's metadata through
            ' the name string, so the string must stay identical to the method's own name.
            ' Renaming one without the other breaks the call at run time, not at compile time.
            Dim results() As Object = Me.Invoke("WavePick_CurrentAtLocation", New Object() {LocationID})
            ' Element 0 of the reply array holds the return value. CType to a class type is a
            ' plain reference conversion, so an empty reply gives Nothing rather than an
            ' exception.
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Starts the same request without waiting. It has no SOAP attribute of its own: passing
        ''' the synchronous method's name lets BeginInvoke reuse that method's metadata. callback
        ''' fires when the reply is in, and asyncState comes back through the IAsyncResult's
        ''' AsyncState.
        ''' </summary>
        Public Function BeginWavePick_CurrentAtLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_CurrentAtLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult that BeginWavePick_CurrentAtLocation returned. EndInvoke
        ''' waits if the reply is still pending, and a fault from the request is raised here, not in
        ''' the Begin call.
        ''' </summary>
        Public Function EndWavePick_CurrentAtLocation(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Same request as WavePick_CurrentAtLocation plus UserName. The server tells the two apart
        ''' by the distinct operation name and SOAPAction, not by the number of parameters, which is
        ''' why each combination gets its own numbered name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_CurrentAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_CurrentAtLocation2(ByVal LocationID As Integer, ByVal UserName As String) As DataResult
            ' Array positions are matched to the declared parameters during serialization, so
            ' {LocationID, UserName} must keep the same order as the signature.
            Dim results() As Object = Me.Invoke("WavePick_CurrentAtLocation2", New Object() {LocationID, UserName})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Asynchronous counterpart. The name string and argument array here must change in step
        ''' with the synchronous method above.
        ''' </summary>
        Public Function BeginWavePick_CurrentAtLocation2(ByVal LocationID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_CurrentAtLocation2", New Object() {LocationID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs only with an IAsyncResult from BeginWavePick_CurrentAtLocation2. A result from
        ''' another Begin method would be unwrapped against the wrong operation.
        ''' </summary>
        Public Function EndWavePick_CurrentAtLocation2(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Adds TaskGUID in place of UserName. System.Guid is a value type, so this element always
        ''' carries a value and can never be Nothing the way the String parameters can.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_CurrentAtLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_CurrentAtLocation3(ByVal LocationID As Integer, ByVal TaskGUID As System.Guid) As DataResult
            ' The Guid is boxed into the Object array but keeps its runtime type, so it is
            ' serialized as a Guid value.
            Dim results() As Object = Me.Invoke("WavePick_CurrentAtLocation3", New Object() {LocationID, TaskGUID})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Starts the TaskGUID variant without blocking. The element order {LocationID, TaskGUID}
        ''' must match the synchronous signature.
        ''' </summary>
        Public Function BeginWavePick_CurrentAtLocation3(ByVal LocationID As Integer, ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_CurrentAtLocation3", New Object() {LocationID, TaskGUID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the request started by BeginWavePick_CurrentAtLocation3 and casts the first
        ''' reply element to DataResult.
        ''' </summary>
        Public Function EndWavePick_CurrentAtLocation3(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Widest CurrentAtLocation variant, sending LocationID, TaskGUID and UserName together.
        ''' The three-element array order must follow these parameters exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_CurrentAtLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_CurrentAtLocation4(ByVal LocationID As Integer, ByVal TaskGUID As System.Guid, ByVal UserName As String) As DataResult
            Dim results() As Object = Me.Invoke("WavePick_CurrentAtLocation4", New Object() {LocationID, TaskGUID, UserName})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of the three-argument call, with the same operation name as the
        ''' synchronous method.
        ''' </summary>
        Public Function BeginWavePick_CurrentAtLocation4(ByVal LocationID As Integer, ByVal TaskGUID As System.Guid, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_CurrentAtLocation4", New Object() {LocationID, TaskGUID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the request started by BeginWavePick_CurrentAtLocation4. Any failure of that
        ''' request is raised from this call.
        ''' </summary>
        Public Function EndWavePick_CurrentAtLocation4(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Declared as Sub, so whatever the service sends back is ignored. A SOAP fault still comes
        ''' out of Invoke as an exception, which is the caller's only sign that the move failed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_MoveTotes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub WavePick_MoveTotes(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String)
            ' The Object array that Invoke returns is discarded here.
            Me.Invoke("WavePick_MoveTotes", New Object() {PickCartWarehouseLocationID, BinTo})
        End Sub
        
        ''' <summary>
        ''' Starts the tote move in the background. The returned IAsyncResult is the only handle for
        ''' finishing it later.
        ''' </summary>
        Public Function BeginWavePick_MoveTotes(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_MoveTotes", New Object() {PickCartWarehouseLocationID, BinTo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke is still needed although nothing is returned: it completes the request and
        ''' surfaces any fault that happened during it.
        ''' </summary>
        Public Sub EndWavePick_MoveTotes(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' MoveTotes with UserName added. In wrapped literal style the parameter names are the XML
        ''' element names, so renaming BinTo or UserName changes what the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_MoveTotes2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub WavePick_MoveTotes2(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal UserName As String)
            ' Three arguments, in the order PickCartWarehouseLocationID, BinTo, UserName, to match
            ' the signature.
            Me.Invoke("WavePick_MoveTotes2", New Object() {PickCartWarehouseLocationID, BinTo, UserName})
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of MoveTotes2 with the same argument order.
        ''' </summary>
        Public Function BeginWavePick_MoveTotes2(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_MoveTotes2", New Object() {PickCartWarehouseLocationID, BinTo, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes a MoveTotes2 request. Its fault, if any, is raised here.
        ''' </summary>
        Public Sub EndWavePick_MoveTotes2(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' MoveTotes variant that also sends LocationID. Both Integer IDs are positional in the
        ''' array, so swapping them in the array would send each value under the other's element
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_MoveTotesAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub WavePick_MoveTotesAtLocation(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal LocationID As Integer)
            ' LocationID sits third, after BinTo, as in the declared parameter list.
            Me.Invoke("WavePick_MoveTotesAtLocation", New Object() {PickCartWarehouseLocationID, BinTo, LocationID})
        End Sub
        
        ''' <summary>
        ''' Starts the MoveTotesAtLocation request and returns immediately.
        ''' </summary>
        Public Function BeginWavePick_MoveTotesAtLocation(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_MoveTotesAtLocation", New Object() {PickCartWarehouseLocationID, BinTo, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a MoveTotesAtLocation request started by the matching Begin method.
        ''' </summary>
        Public Sub EndWavePick_MoveTotesAtLocation(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Four-argument move carrying the cart, target bin, location and user. The element names
        ''' come from these parameter names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_MoveTotesAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub WavePick_MoveTotesAtLocation2(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal LocationID As Integer, ByVal UserName As String)
            ' The array order must be PickCartWarehouseLocationID, BinTo, LocationID, UserName.
            Me.Invoke("WavePick_MoveTotesAtLocation2", New Object() {PickCartWarehouseLocationID, BinTo, LocationID, UserName})
        End Sub
        
        ''' <summary>
        ''' Non-blocking form of MoveTotesAtLocation2. Callers must keep the returned IAsyncResult
        ''' to end it.
        ''' </summary>
        Public Function BeginWavePick_MoveTotesAtLocation2(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal LocationID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_MoveTotesAtLocation2", New Object() {PickCartWarehouseLocationID, BinTo, LocationID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends a MoveTotesAtLocation2 request. Without this call the outcome of the request is
        ''' never observed.
        ''' </summary>
        Public Sub EndWavePick_MoveTotesAtLocation2(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' This operation spells its cart parameter PickCart_WarehouseLocationID, with an
        ''' underscore, unlike the MoveTotes operations. Because parameter names become element
        ''' names on the wire, that spelling has to be kept as is.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_SetBinOnPickLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub WavePick_SetBinOnPickLine(ByVal DocumentLineItemID As Integer, ByVal PickCart_WarehouseLocationID As Integer, ByVal ToteBinName As String)
            ' Sends the line item ID, cart location ID and tote bin name, in that order, and
            ' ignores any reply.
            Me.Invoke("WavePick_SetBinOnPickLine", New Object() {DocumentLineItemID, PickCart_WarehouseLocationID, ToteBinName})
        End Sub
        
        ''' <summary>
        ''' Starts SetBinOnPickLine asynchronously. The argument order must match the synchronous
        ''' method.
        ''' </summary>
        Public Function BeginWavePick_SetBinOnPickLine(ByVal DocumentLineItemID As Integer, ByVal PickCart_WarehouseLocationID As Integer, ByVal ToteBinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_SetBinOnPickLine", New Object() {DocumentLineItemID, PickCart_WarehouseLocationID, ToteBinName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes SetBinOnPickLine and raises any fault it produced.
        ''' </summary>
        Public Sub EndWavePick_SetBinOnPickLine(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Keyed only by TaskGUID. It returns the service's DataResult, so the outcome is read from
        ''' that object rather than from the absence of an exception alone.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Finish", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Finish(ByVal TaskGUID As System.Guid) As DataResult
            ' The single-element array carries only the boxed Guid.
            Dim results() As Object = Me.Invoke("WavePick_Finish", New Object() {TaskGUID})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of WavePick_Finish with the same operation name.
        ''' </summary>
        Public Function BeginWavePick_Finish(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_Finish", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unwraps the reply of a WavePick_Finish request. An empty reply element casts to Nothing.
        ''' </summary>
        Public Function EndWavePick_Finish(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Finish with UserName added, sent as a separate operation so the server can route it by
        ''' name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Finish2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_Finish2(ByVal TaskGUID As System.Guid, ByVal UserName As String) As DataResult
            ' TaskGUID comes first, then UserName, matching the parameter order.
            Dim results() As Object = Me.Invoke("WavePick_Finish2", New Object() {TaskGUID, UserName})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Starts WavePick_Finish2 without waiting for the reply.
        ''' </summary>
        Public Function BeginWavePick_Finish2(ByVal TaskGUID As System.Guid, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_Finish2", New Object() {TaskGUID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes WavePick_Finish2 and returns the cast DataResult.
        ''' </summary>
        Public Function EndWavePick_Finish2(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Finish variant scoped by LocationID. Here the Guid precedes the Integer, the reverse of
        ''' the CurrentAtLocation operations, and the array follows that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FinishAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_FinishAtLocation(ByVal TaskGUID As System.Guid, ByVal LocationID As Integer) As DataResult
            ' The array is {TaskGUID, LocationID}, in declared order.
            Dim results() As Object = Me.Invoke("WavePick_FinishAtLocation", New Object() {TaskGUID, LocationID})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of WavePick_FinishAtLocation.
        ''' </summary>
        Public Function BeginWavePick_FinishAtLocation(ByVal TaskGUID As System.Guid, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FinishAtLocation", New Object() {TaskGUID, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends WavePick_FinishAtLocation and casts reply element 0.
        ''' </summary>
        Public Function EndWavePick_FinishAtLocation(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Finish variant that sends TaskGUID, LocationID and UserName together under its own
        ''' operation name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FinishAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_FinishAtLocation2(ByVal TaskGUID As System.Guid, ByVal LocationID As Integer, ByVal UserName As String) As DataResult
            ' Three elements, Guid first, then the Integer, then the String.
            Dim results() As Object = Me.Invoke("WavePick_FinishAtLocation2", New Object() {TaskGUID, LocationID, UserName})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Starts WavePick_FinishAtLocation2 asynchronously with the same three arguments.
        ''' </summary>
        Public Function BeginWavePick_FinishAtLocation2(ByVal TaskGUID As System.Guid, ByVal LocationID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FinishAtLocation2", New Object() {TaskGUID, LocationID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes WavePick_FinishAtLocation2. A fault from the request surfaces here.
        ''' </summary>
        Public Function EndWavePick_FinishAtLocation2(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Sends two warehouse location IDs, cart first and tote second. Both are Integers, so the
        ''' compiler cannot catch them being swapped by a caller; only their position and element
        ''' names tell them apart.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_PickCartAddTote", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_PickCartAddTote(ByVal PickCart_WarehouseLocationID As Integer, ByVal Tote_WarehouseLocationID As Integer) As DataResult
            ' Position 0 is the cart location and position 1 is the tote location.
            Dim results() As Object = Me.Invoke("WavePick_PickCartAddTote", New Object() {PickCart_WarehouseLocationID, Tote_WarehouseLocationID})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of PickCartAddTote with the same argument order.
        ''' </summary>
        Public Function BeginWavePick_PickCartAddTote(ByVal PickCart_WarehouseLocationID As Integer, ByVal Tote_WarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_PickCartAddTote", New Object() {PickCart_WarehouseLocationID, Tote_WarehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Ends a PickCartAddTote request and returns its DataResult.
        ''' </summary>
        Public Function EndWavePick_PickCartAddTote(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' PickCartAddTote plus UserName, under its own numbered operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_PickCartAddTote2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_PickCartAddTote2(ByVal PickCart_WarehouseLocationID As Integer, ByVal Tote_WarehouseLocationID As Integer, ByVal UserName As String) As DataResult
            ' Cart ID, tote ID and user name, in declared order.
            Dim results() As Object = Me.Invoke("WavePick_PickCartAddTote2", New Object() {PickCart_WarehouseLocationID, Tote_WarehouseLocationID, UserName})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Starts WavePick_PickCartAddTote2 and returns the handle that the End method needs.
        ''' </summary>
        Public Function BeginWavePick_PickCartAddTote2(ByVal PickCart_WarehouseLocationID As Integer, ByVal Tote_WarehouseLocationID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_PickCartAddTote2", New Object() {PickCart_WarehouseLocationID, Tote_WarehouseLocationID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes WavePick_PickCartAddTote2 and casts reply element 0 to DataResult.
        ''' </summary>
        Public Function EndWavePick_PickCartAddTote2(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Largest request in this set: eight parameters, including two complex objects that the
        ''' XML serializer writes as nested elements. totalQtyPicking is a Decimal, so fractional
        ''' quantities reach the service without binary floating-point rounding. The reply is a
        ''' WavePickSaveResult, not a DataResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_SaveItems", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_SaveItems(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal totalQtyPicking As Decimal, ByVal bRequireLocationID As Boolean, ByVal LocationID As Integer, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput) As WavePickSaveResult
            ' All eight values must stay in signature order. The two Boolean flags sit apart
            ' (positions 1 and 3), so moving one silently sends it under the other's element name.
            Dim results() As Object = Me.Invoke("WavePick_SaveItems", New Object() {rowTotal, bUsingTotes, totalQtyPicking, bRequireLocationID, LocationID, UserName, PickCartWarehouseLocationID, retrieveInput})
            Return CType(results(0),WavePickSaveResult)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of WavePick_SaveItems. The same eight-element array is passed ahead of
        ''' callback and asyncState.
        ''' </summary>
        Public Function BeginWavePick_SaveItems(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal totalQtyPicking As Decimal, ByVal bRequireLocationID As Boolean, ByVal LocationID As Integer, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_SaveItems", New Object() {rowTotal, bUsingTotes, totalQtyPicking, bRequireLocationID, LocationID, UserName, PickCartWarehouseLocationID, retrieveInput}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The reply is cast to WavePickSaveResult. Using this method to end a request started by
        ''' another Begin method would mismatch the reply type.
        ''' </summary>
        Public Function EndWavePick_SaveItems(ByVal asyncResult As System.IAsyncResult) As WavePickSaveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WavePickSaveResult)
        End Function
        
        ''' <summary>
        ''' Counterpart of SaveItems that sends a SerialNumber in place of a quantity and location
        ''' flags. It shares rowTotal, bUsingTotes, UserName, the cart ID and retrieveInput with
        ''' SaveItems.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_SaveAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_SaveAsset(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal SerialNumber As String, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput) As WavePickSaveResult
            ' Six elements in declared order, with SerialNumber third.
            Dim results() As Object = Me.Invoke("WavePick_SaveAsset", New Object() {rowTotal, bUsingTotes, SerialNumber, UserName, PickCartWarehouseLocationID, retrieveInput})
            Return CType(results(0),WavePickSaveResult)
        End Function
        
        ''' <summary>
        ''' Starts WavePick_SaveAsset asynchronously with the same six arguments.
        ''' </summary>
        Public Function BeginWavePick_SaveAsset(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal SerialNumber As String, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_SaveAsset", New Object() {rowTotal, bUsingTotes, SerialNumber, UserName, PickCartWarehouseLocationID, retrieveInput}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes WavePick_SaveAsset and returns its WavePickSaveResult.
        ''' </summary>
        Public Function EndWavePick_SaveAsset(ByVal asyncResult As System.IAsyncResult) As WavePickSaveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),WavePickSaveResult)
        End Function
        
        ''' <summary>
        ''' Returns a bare Integer rather than a result object, so a failure can only show up as an
        ''' exception, not as a status field.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_GetOrderCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WavePick_GetOrderCount(ByVal TaskGUID As System.Guid) As Integer
            Dim results() As Object = Me.Invoke("WavePick_GetOrderCount", New Object() {TaskGUID})
            ' CType of Nothing to Integer yields 0, so an empty return element reads as a count of
            ' zero rather than raising.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of the order-count query.
        ''' </summary>
        Public Function BeginWavePick_GetOrderCount(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_GetOrderCount", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same cast as the synchronous form: an empty reply element becomes 0.
        ''' </summary>
        Public Function EndWavePick_GetOrderCount(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Sends an ExtraClientInfo object and gets back an ExtraServerInfo. Both are serialized as
        ''' nested XML elements in the support namespace.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/LogAndGetExtraInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LogAndGetExtraInfo(ByVal info As ExtraClientInfo) As ExtraServerInfo
            ' The single argument is the info object. If it is Nothing, its element is written
            ' according to the serializer's rules for null values.
            Dim results() As Object = Me.Invoke("LogAndGetExtraInfo", New Object() {info})
            Return CType(results(0),ExtraServerInfo)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of LogAndGetExtraInfo.
        ''' </summary>
        Public Function BeginLogAndGetExtraInfo(ByVal info As ExtraClientInfo, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LogAndGetExtraInfo", New Object() {info}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes LogAndGetExtraInfo and casts reply element 0 to ExtraServerInfo.
        ''' </summary>
        Public Function EndLogAndGetExtraInfo(ByVal asyncResult As System.IAsyncResult) As ExtraServerInfo
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ExtraServerInfo)
        End Function
        
    End Class
    
End Namespace
