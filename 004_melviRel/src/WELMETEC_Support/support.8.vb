' Client-side calls that ask a remote SOAP service to remove or delete part quantities and assets
' from warehouse stock, each returning the service's Boolean answer. Every operation comes in
' three forms: a blocking call that hands its arguments to the inherited Invoke, a Begin call that
' starts the same request through BeginInvoke and returns an IAsyncResult, and an End call that
' takes that IAsyncResult back and unpacks the reply. The Begin and End forms carry no SOAP
' attribute of their own; they reach the action, namespaces and wrapped literal format of the
' blocking form through the operation name string, so that string must stay equal to the blocking
' method's name. Numbered variants of an operation add audit notes, a reason code or a user name
' to the arguments.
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
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemovePartQTYFromLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemovePartQTYFromLocation4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Invoke finds this operation's SOAP settings by the name string, so renaming the
            ' method without the string breaks the call. Each array element becomes the child
            ' element for the parameter in the same position, so the array order must follow the
            ' signature. For example, RemovePartQTYFromLocation4(12, "A3", 7, 2.5, "damaged", 4)
            ' sends part 12, location "A3", client location 7, quantity 2.5, the note and reason
            ' code 4, in that order.
            Dim results() As Object = Me.Invoke("RemovePartQTYFromLocation4", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID})
            ' The deserialized return value sits at index 0 of the reply array; if it is Nothing,
            ' CType turns it into False instead of raising an error.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemovePartQTYFromLocation4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once while the request runs in the background; callback fires when the
            ' reply or a failure arrives, and asyncState comes back through the IAsyncResult's
            ' AsyncState so the caller can match replies to requests.
            Return Me.BeginInvoke("RemovePartQTYFromLocation4", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemovePartQTYFromLocation4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Blocks until the call started by BeginRemovePartQTYFromLocation4 finishes; a
            ' transport error or SOAP fault from that call is raised here, not in the Begin call,
            ' so only the IAsyncResult that Begin returned belongs here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as the blocking form: the Boolean answer is the first reply element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientPartQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientPartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double) As Boolean
            ' Four arguments with no audit fields: part, warehouse location, client location and
            ' quantity, in that order, matching the parameter list.
            Dim results() As Object = Me.Invoke("RemoveClientPartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY})
            ' A Nothing first element becomes False here, as in the other blocking calls.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientPartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Arguments are fixed into the array when the call starts, so changing the caller's
            ' variables afterwards does not alter the request.
            Return Me.BeginInvoke("RemoveClientPartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientPartQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Must receive the IAsyncResult from BeginRemoveClientPartQTYFromLocation; EndInvoke
            ' waits for completion if the reply has not yet arrived.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The service's Boolean sits at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientPartQTYFromLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientPartQTYFromLocation4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Same six arguments in the same order as RemovePartQTYFromLocation4, but sent under
            ' its own operation name and SOAP action.
            Dim results() As Object = Me.Invoke("RemoveClientPartQTYFromLocation4", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID})
            ' CType converts the boxed reply to Boolean; Nothing gives False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientPartQTYFromLocation4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback may run on a different thread from the caller, so any shared state it
            ' touches must be guarded by the caller.
            Return Me.BeginInvoke("RemoveClientPartQTYFromLocation4", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientPartQTYFromLocation4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Faults from the request surface when this End call runs, so callers handle
            ' exceptions here rather than in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' First reply element converted to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientPartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientPartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double) As Boolean
            ' No client location and no audit fields: only part, warehouse location and quantity
            ' are sent.
            Dim results() As Object = Me.Invoke("RemoveClientPartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY})
            ' The reply's first element is the result; a missing value reads as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientPartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Three arguments followed by the standard callback and state pair; the pair is not
            ' sent to the service.
            Return Me.BeginInvoke("RemoveClientPartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientPartQTY(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Waits for the call begun by BeginRemoveClientPartQTY and raises any fault it
            ' produced.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer taken from index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientPartQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientPartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Adds the audit note and reason code after the quantity, keeping the same order as
            ' the parameters.
            Dim results() As Object = Me.Invoke("RemoveClientPartQTY4", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID})
            ' CType on index 0 yields the service's answer, or False for Nothing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientPartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the five-argument request; the array must keep the same order as in
            ' RemoveClientPartQTY4 because both use the same operation name.
            Return Me.BeginInvoke("RemoveClientPartQTY4", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientPartQTY4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Only an IAsyncResult from BeginRemoveClientPartQTY4 belongs here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result read from the first reply element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientPartQTY3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientPartQTY3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Username comes before AuditNotes in this operation, while DeletePartQTY3 sends it
            ' last; moving it would send the values under the wrong element names.
            Dim results() As Object = Me.Invoke("RemoveClientPartQTY3", New Object() {dblPartID, strWareHouseLocation, dblQTY, Username, AuditNotes, AuditReasonCodeID})
            ' Boolean reply at index 0; Nothing converts to False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientPartQTY3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keeps the same argument order as RemoveClientPartQTY3, with Username ahead of the
            ' audit fields.
            Return Me.BeginInvoke("RemoveClientPartQTY3", New Object() {dblPartID, strWareHouseLocation, dblQTY, Username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientPartQTY3(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Blocks if the request is still running and rethrows any fault from it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' First reply element cast to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double) As Boolean
            ' Part, warehouse location and quantity only, with no client location or audit data.
            Dim results() As Object = Me.Invoke("DeletePartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY})
            ' The service's answer is the sole value read from the reply.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTY(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback and asyncState stay on the client and are not part of the SOAP message.
            Return Me.BeginInvoke("DeletePartQTY", New Object() {dblPartID, strWareHouseLocation, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTY(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Pairs with BeginDeletePartQTY; EndInvoke waits for completion and raises any
            ' transport or SOAP fault.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTY2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTY2(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Audit note and reason code follow the quantity, matching the parameter order.
            Dim results() As Object = Me.Invoke("DeletePartQTY2", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID})
            ' Nothing at index 0 becomes False under CType.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTY2(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same argument order as DeletePartQTY2, so both forms produce the same request body.
            Return Me.BeginInvoke("DeletePartQTY2", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTY2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Needs the IAsyncResult returned by BeginDeletePartQTY2.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result taken from the first reply element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTY3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTY3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal Username As String) As Boolean
            ' Username is the last argument here, after the reason code, unlike
            ' RemoveClientPartQTY3 where it precedes the notes.
            Dim results() As Object = Me.Invoke("DeletePartQTY3", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID, Username})
            ' CType converts the boxed first element; a missing value gives False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTY3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Username stays last, mirroring DeletePartQTY3, before the callback and state that
            ' remain local.
            Return Me.BeginInvoke("DeletePartQTY3", New Object() {dblPartID, strWareHouseLocation, dblQTY, AuditNotes, AuditReasonCodeID, Username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTY3(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Waits for the call begun by BeginDeletePartQTY3 and raises any fault it met.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer from index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double) As Boolean
            ' Client location sits between warehouse location and quantity, the same position as
            ' in the remove-from-location operations.
            Dim results() As Object = Me.Invoke("DeletePartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY})
            ' Reply index 0 holds the answer; Nothing reads as False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTYFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Arguments are boxed into the array when the call starts; later changes to the
            ' caller's values do not reach the request.
            Return Me.BeginInvoke("DeletePartQTYFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Only the IAsyncResult from BeginDeletePartQTYFromLocation belongs here; faults from
            ' the request are raised at this point.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' First reply element cast to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTYFromLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTYFromLocation2(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Same six-argument layout as RemovePartQTYFromLocation4, sent under the delete
            ' operation name.
            Dim results() As Object = Me.Invoke("DeletePartQTYFromLocation2", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID})
            ' CType on index 0 yields the answer, False for Nothing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTYFromLocation2(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Array order must follow DeletePartQTYFromLocation2 because both share one operation
            ' name.
            Return Me.BeginInvoke("DeletePartQTYFromLocation2", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTYFromLocation2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Blocks until completion and rethrows any fault from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeletePartQTYFromLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeletePartQTYFromLocation3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal Username As String) As Boolean
            ' Seven arguments, with Username last after the reason code, matching the signature
            ' order.
            Dim results() As Object = Me.Invoke("DeletePartQTYFromLocation3", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, Username})
            ' The first reply element becomes the result; a missing value gives False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginDeletePartQTYFromLocation3(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Username stays in seventh place, mirroring DeletePartQTYFromLocation3; callback and
            ' state are not sent.
            Return Me.BeginInvoke("DeletePartQTYFromLocation3", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, AuditNotes, AuditReasonCodeID, Username}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndDeletePartQTYFromLocation3(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Pairs with BeginDeletePartQTYFromLocation3 and waits for its reply.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result read from the first reply element.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveAssetFromWarehouse", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveAssetFromWarehouse(ByVal assetID As Integer) As Boolean
            ' Assets are sent by Integer ID, unlike the parts calls, which pass Double IDs; a
            ' single-element array carries it.
            Dim results() As Object = Me.Invoke("RemoveAssetFromWarehouse", New Object() {assetID})
            ' Boolean answer at index 0; Nothing becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveAssetFromWarehouse(ByVal assetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts the one-argument request; asyncState returns through the IAsyncResult for the
            ' caller's own use.
            Return Me.BeginInvoke("RemoveAssetFromWarehouse", New Object() {assetID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveAssetFromWarehouse(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Needs the IAsyncResult from BeginRemoveAssetFromWarehouse; faults from the request
            ' appear here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' First reply element cast to Boolean.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveAssetFromWarehouse4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Asset ID followed by the audit note and reason code, in parameter order.
            Dim results() As Object = Me.Invoke("RemoveAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID})
            ' CType converts the reply's first element; a missing value gives False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three-argument order as RemoveAssetFromWarehouse4.
            Return Me.BeginInvoke("RemoveAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveAssetFromWarehouse4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Blocks until the request started by BeginRemoveAssetFromWarehouse4 finishes.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientAssetFromWarehouse", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientAssetFromWarehouse(ByVal assetID As Integer) As Boolean
            ' Same single Integer argument as RemoveAssetFromWarehouse, sent under its own
            ' operation name and SOAP action.
            Dim results() As Object = Me.Invoke("RemoveClientAssetFromWarehouse", New Object() {assetID})
            ' The first reply element is the result; Nothing yields False.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientAssetFromWarehouse(ByVal assetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Returns at once; the callback fires when the reply or a failure arrives.
            Return Me.BeginInvoke("RemoveClientAssetFromWarehouse", New Object() {assetID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientAssetFromWarehouse(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Only the IAsyncResult from BeginRemoveClientAssetFromWarehouse belongs here;
            ' EndInvoke waits if the reply is pending.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientAssetFromWarehouse4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
            ' Asset ID, audit note and reason code, in the same order as the parameter list.
            Dim results() As Object = Me.Invoke("RemoveClientAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID})
            ' CType on the first reply element gives the answer, or False when it is Nothing.
            Return CType(results(0),Boolean)
        End Function
        
        '''<remarks/>
        Public Function BeginRemoveClientAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Array order must match RemoveClientAssetFromWarehouse4, which shares this operation
            ' name.
            Return Me.BeginInvoke("RemoveClientAssetFromWarehouse4", New Object() {assetID, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        '''<remarks/>
        Public Function EndRemoveClientAssetFromWarehouse4(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Waits for completion and rethrows any transport or SOAP fault from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Result taken from the first reply element.
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
