' Client-side SOAP proxy calls that send lot quantity inserts, removals and deletions, a
' purchase-order update, a part/location check and a part-location query to a remote web service
' in document/literal wrapped style. Every operation appears as a trio: a blocking method that
' calls Invoke and casts the first element of the returned array, a Begin method that starts the
' same call through BeginInvoke, and an End method that takes that Begin's IAsyncResult and
' unpacks the result the same way. No fields or state are declared here, so the endpoint and
' connection settings come from the inherited protocol class and the other parts of this partial
' class. The Begin and End forms are described by the blocking method's name and attribute, so all
' three must be renamed or changed together.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' The attribute supplies the SOAPAction header and the request and response wrapper
        ''' namespaces. Because the style is Wrapped, the arguments go out as child elements of one
        ''' element named after the operation, each element named after its parameter, so renaming a
        ''' parameter here changes the message the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/InsertClientLotQTYAtLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function InsertClientLotQTYAtLocation3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Invoke matches this array to the parameters of the method whose name is passed, so
            ' the values must keep the declared order and count. For example, part 12, a location
            ' string, client location 3, a lot string, quantity 5.0, then user, notes and reason
            ' code go out as eight elements in that sequence.
            Dim results() As Object = Me.Invoke("InsertClientLotQTYAtLocation3", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID})
            ' Element 0 holds the operation's single return value. If the response carries no
            ' value, the element is Nothing, and CType to String then also gives Nothing rather
            ' than throwing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Starts the same operation without blocking. The array has to mirror
        ''' InsertClientLotQTYAtLocation3's parameters, because the call is serialized from that
        ''' method's metadata. The callback runs when the response arrives, and asyncState is handed
        ''' back on the IAsyncResult.
        ''' </summary>
        Public Function BeginInsertClientLotQTYAtLocation3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("InsertClientLotQTYAtLocation3", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Expects the IAsyncResult returned by BeginInsertClientLotQTYAtLocation3. EndInvoke
        ''' blocks if the call is still running and rethrows any SOAP fault or transport error
        ''' raised while it ran, so it should be called even when the result is not needed.
        ''' </summary>
        Public Function EndInsertClientLotQTYAtLocation3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the shortest argument set used by the removal operations: part, location text, lot
        ''' number and quantity, with no client location, user or audit values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveLotQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Four values are sent in declared order, so RemoveLotQTY(7, "A1", "L9", 2) sends 7,
            ' "A1", "L9" and 2.0 in that order inside the wrapper element.
            Dim results() As Object = Me.Invoke("RemoveLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Pairs with EndRemoveLotQTY; the array must stay identical in order to the blocking
            ' method's parameters.
            Return Me.BeginInvoke("RemoveLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndRemoveLotQTY(ByVal asyncResult As System.IAsyncResult) As String
            ' A fault raised by the server during the asynchronous call surfaces here as an
            ' exception, not at Begin time.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Identical to RemoveLotQTY except that ClientLocationID is inserted between the location
        ''' text and the lot number, which is the position it holds in every FromLocation operation
        ''' in this file.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveLotQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' ClientLocationID sits third in the array; moving it would send the lot number under
            ' the wrong element.
            Dim results() As Object = Me.Invoke("RemoveLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five values, the same order as the blocking method, so one list edit must be applied
            ' to both.
            Return Me.BeginInvoke("RemoveLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndRemoveLotQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Has exactly the same four parameters as RemoveLotQTY but a different operation name and
        ''' SOAPAction. The two are told apart only by that name, so copying one into the other
        ''' silently calls a different server operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' The operation name passed to Invoke must equal this method's name, or the call
            ' metadata cannot be found.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Mirrors RemoveClientLotQTY's array so the asynchronous and blocking forms send
            ' identical messages.
            Return Me.BeginInvoke("RemoveClientLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTY(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds username as a fifth argument after the quantity; otherwise it matches
        ''' RemoveClientLotQTY.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTY2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTY2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String) As String
            ' username travels last, after dblQTY, in both this array and the one in
            ' BeginRemoveClientLotQTY2.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTY2", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTY2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Any new parameter has to be added here in the same place as in RemoveClientLotQTY2.
            Return Me.BeginInvoke("RemoveClientLotQTY2", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTY2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds AuditNotes and AuditReasonCodeID after the quantity but no username. The numeric
        ''' suffixes do not follow the number of extra arguments: 2 adds one, 4 adds two and 3 adds
        ''' three.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Six values; AuditReasonCodeID is an Integer, so it is serialized as an integer
            ' element while the IDs and quantity go out as doubles.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTY4", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keeps the same six-value order as RemoveClientLotQTY4.
            Return Me.BeginInvoke("RemoveClientLotQTY4", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTY4(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Carries all three optional values in the order username, AuditNotes, AuditReasonCodeID
        ''' after the quantity, which is the same tail used by InsertClientLotQTYAtLocation3.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTY3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTY3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Seven values; for example, part 12, "A1", "L9", 5.0, a user string, a note and
            ' reason 2 are sent in exactly that sequence.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTY3", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTY3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Must list the same seven values in the same order as RemoveClientLotQTY3.
            Return Me.BeginInvoke("RemoveClientLotQTY3", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTY3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The FromLocation counterpart of RemoveClientLotQTY, with ClientLocationID placed after
        ''' the location text.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Five values: part, location text, client location, lot number, quantity.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same five values and order as the blocking call.
            Return Me.BeginInvoke("RemoveClientLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds username after the quantity, matching the tail of RemoveClientLotQTY2 while keeping
        ''' ClientLocationID third.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTYFromLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTYFromLocation2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String) As String
            ' Six values, with username last.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTYFromLocation2", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTYFromLocation2(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Mirrors RemoveClientLotQTYFromLocation2's array exactly.
            Return Me.BeginInvoke("RemoveClientLotQTYFromLocation2", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTYFromLocation2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds AuditNotes and AuditReasonCodeID after the quantity with no username, following the
        ''' same pattern as RemoveClientLotQTY4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTYFromLocation4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTYFromLocation4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Seven values, with the Integer reason code last.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTYFromLocation4", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTYFromLocation4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Keeps the same seven-value order as the blocking method.
            Return Me.BeginInvoke("RemoveClientLotQTYFromLocation4", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTYFromLocation4(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Carries the full argument set: client location third, then username, AuditNotes and
        ''' AuditReasonCodeID after the quantity. Its parameter list is identical to
        ''' InsertClientLotQTYAtLocation3 and differs only in the operation invoked.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/RemoveClientLotQTYFromLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RemoveClientLotQTYFromLocation3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
            ' Eight values, the longest request in this file; order must match the parameter list
            ' exactly.
            Dim results() As Object = Me.Invoke("RemoveClientLotQTYFromLocation3", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginRemoveClientLotQTYFromLocation3(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal username As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same eight values in the same order as RemoveClientLotQTYFromLocation3.
            Return Me.BeginInvoke("RemoveClientLotQTYFromLocation3", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, username, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndRemoveClientLotQTYFromLocation3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same four arguments as RemoveLotQTY and RemoveClientLotQTY but invokes a
        ''' separate Delete operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteLotQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Four values: part, location text, lot number, quantity.
            Dim results() As Object = Me.Invoke("DeleteLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteLotQTY(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteLotQTY", New Object() {dblPartID, lotLocation, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndDeleteLotQTY(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The FromLocation form of DeleteLotQTY, with ClientLocationID third as in the other
        ''' FromLocation operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeleteLotQTYFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double) As String
            ' Five values, with the client location between the location text and the lot number.
            Dim results() As Object = Me.Invoke("DeleteLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteLotQTYFromLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteLotQTYFromLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY}, callback, asyncState)
        End Function
        
        Public Function EndDeleteLotQTYFromLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The operation returns no value, so this is a Sub. Faults still arrive as exceptions from
        ''' Invoke even though nothing is returned.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/SetPO", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetPO(ByVal strAssetID As String, ByVal strPO As String)
            ' The array Invoke returns is discarded because the response carries no result element
            ' to read.
            Me.Invoke("SetPO", New Object() {strAssetID, strPO})
        End Sub
        
        Public Function BeginSetPO(ByVal strAssetID As String, ByVal strPO As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous form still returns an IAsyncResult, which EndSetPO needs.
            Return Me.BeginInvoke("SetPO", New Object() {strAssetID, strPO}, callback, asyncState)
        End Function
        
        Public Sub EndSetPO(ByVal asyncResult As System.IAsyncResult)
            ' Called only to finish the call and let any fault surface; there is no result to
            ' unpack.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Returns a Boolean for a part ID and a warehouse location string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/ValidPartLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ValidPartLocation(ByVal partID As Double, ByVal strWarehouseLocation As String) As Boolean
            ' Two values: the part ID as a double, then the location text.
            Dim results() As Object = Me.Invoke("ValidPartLocation", New Object() {partID, strWarehouseLocation})
            ' CType of Nothing to Boolean yields False, so a response with no value reads as False
            ' rather than raising an error.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginValidPartLocation(ByVal partID As Double, ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ValidPartLocation", New Object() {partID, strWarehouseLocation}, callback, asyncState)
        End Function
        
        Public Function EndValidPartLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same conversion as ValidPartLocation: a missing result becomes False here too.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes only a part ID and returns a DataSet deserialized from the response, so the tables
        ''' and columns come from what the server sends, not from this code.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartIDBinTypeQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartIDBinTypeQty(ByVal partID As Double) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartIDBinTypeQty", New Object() {partID})
            ' If the first result is Nothing, the cast returns Nothing, so callers need to check
            ' for that before reading tables. A value of another type would make the cast throw
            ' InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetPartLocationsByPartIDBinTypeQty(ByVal partID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' One-value array, matching the single partID parameter of the blocking method.
            Return Me.BeginInvoke("GetPartLocationsByPartIDBinTypeQty", New Object() {partID}, callback, asyncState)
        End Function
        
        Public Function EndGetPartLocationsByPartIDBinTypeQty(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same unpacking as the blocking form; the DataSet is available only after EndInvoke
            ' completes.
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
End Namespace
