' Lets client code call a SOAP web service's operations as ordinary methods, with a blocking
' method and a Begin/End pair for each remote operation. Each blocking method packs its arguments
' into an object array in parameter order and passes it, with the operation's name, to the
' inherited Invoke. It then returns slot 0 of the result array, cast to the declared type unless
' that type is Object. Each Begin method sends the same array through BeginInvoke and returns an
' IAsyncResult, which the caller later passes to the matching End method to get the value. A
' separate class gives a four-field data type its XML shape in the service's namespace.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' The attribute gives the SOAPAction URI, the request and response namespaces, literal use
        ''' and the wrapped parameter style that the SOAP client framework uses to build the
        ''' message. Wrapped style puts all arguments as child elements of one element named after
        ''' the operation. This operation has the same signature as
        ''' GetPartLocationsByPartIDAndLocation, so only the operation name and SOAPAction tell the
        ''' two apart. A copy of one that keeps the other's strings would call the wrong server
        ''' operation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartIDBinTypeQtyAndLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartIDBinTypeQtyAndLocation(ByVal partID As Double, ByVal LocationID As Integer) As System.Data.DataSet
            ' The name string is the same as this method's own name, which links the call to the
            ' attribute above. Array order must follow parameter order, so partID goes first and
            ' LocationID second. A swap would send each value under the other parameter's element.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartIDBinTypeQtyAndLocation", New Object() {partID, LocationID})
            ' Slot 0 of the result array holds the operation's return value. CType passes Nothing
            ' through unchanged and throws InvalidCastException if the slot holds anything other
            ' than a DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the same operation without waiting. The callback, if one is given, runs when the
        ''' call completes, and asyncState comes back as the AsyncState of the returned IAsyncResult
        ''' so that a callback can tell concurrent calls apart.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartIDBinTypeQtyAndLocation(ByVal partID As Double, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartIDBinTypeQtyAndLocation", New Object() {partID, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult returned by the matching Begin call and unpacks slot 0 the same
        ''' way as the blocking method, so both paths give the same DataSet for the same reply.
        ''' </summary>
        Public Function EndGetPartLocationsByPartIDBinTypeQtyAndLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' partID is typed Double, so a caller holding an integer ID relies on VB widening it
        ''' before it is boxed into the argument array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartID(ByVal partID As Double) As System.Data.DataSet
            ' A one-element array carries the lone argument. With the wrapped style the element
            ' name comes from the parameter name, so renaming partID here would change the XML the
            ' server receives.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartID", New Object() {partID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the same leading argument as the blocking method, followed by the two standard
        ''' asynchronous parameters, callback and asyncState.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartID(ByVal partID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartID", New Object() {partID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Valid only for an IAsyncResult produced by BeginGetPartLocationsByPartID; mixing results
        ''' between operations pairs a reply with the wrong unpacking.
        ''' </summary>
        Public Function EndGetPartLocationsByPartID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The request wrapper is written in RequestNamespace and the reply is read in
        ''' ResponseNamespace, so both have to agree with the service description or the message and
        ''' its result will not line up.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartIDAndLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartIDAndLocation(ByVal partID As Double, ByVal LocationID As Integer) As System.Data.DataSet
            ' Both values are boxed into the array in declaration order: a Double, then an
            ' Integer.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartIDAndLocation", New Object() {partID, LocationID})
            ' A DataSet reply is cast directly; an empty result set and a Nothing reply are
            ' different cases for the caller to handle.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Mirrors the blocking method's arguments exactly, so the server sees the same request
        ''' whichever path is used.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartIDAndLocation(ByVal partID As Double, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartIDAndLocation", New Object() {partID, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet from slot 0, with the same Nothing and cast behaviour as
        ''' GetPartLocationsByPartIDAndLocation.
        ''' </summary>
        Public Function EndGetPartLocationsByPartIDAndLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' serialNumber is a String and is passed on unchecked, so an empty or Nothing value goes
        ''' to the server as given.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsBySerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsBySerialNumber(ByVal serialNumber As String) As System.Data.DataSet
            ' A single-element array; the element written for the argument is named serialNumber
            ' after the parameter.
            Dim results() As Object = Me.Invoke("GetPartLocationsBySerialNumber", New Object() {serialNumber})
            ' Same slot-0 cast as the other DataSet lookups.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous form takes the serial number first, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetPartLocationsBySerialNumber(ByVal serialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsBySerialNumber", New Object() {serialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the reply of a BeginGetPartLocationsBySerialNumber call.
        ''' </summary>
        Public Function EndGetPartLocationsBySerialNumber(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a LocationID argument after serialNumber. The pair must stay in this order in both
        ''' the signature and the array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsBySerialNumberAndLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsBySerialNumberAndLocation(ByVal serialNumber As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Boxes the String and the Integer in parameter order.
            Dim results() As Object = Me.Invoke("GetPartLocationsBySerialNumberAndLocation", New Object() {serialNumber, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous form carries both lookup arguments ahead of callback and asyncState.
        ''' </summary>
        Public Function BeginGetPartLocationsBySerialNumberAndLocation(ByVal serialNumber As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsBySerialNumberAndLocation", New Object() {serialNumber, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts slot 0 to DataSet, as every DataSet-returning method in this class does.
        ''' </summary>
        Public Function EndGetPartLocationsBySerialNumberAndLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The string lookup counterpart of GetPartLocationsByPartID, keyed by partNumber instead
        ''' of a numeric ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartNumber(ByVal partNumber As String) As System.Data.DataSet
            ' The operation name must match the attribute's SOAPAction suffix and this method's
            ' name exactly.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartNumber", New Object() {partNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Begins the partNumber lookup; the returned IAsyncResult must be kept for
        ''' EndGetPartLocationsByPartNumber.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartNumber(ByVal partNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartNumber", New Object() {partNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the partNumber lookup and returns the DataSet.
        ''' </summary>
        Public Function EndGetPartLocationsByPartNumber(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The operation name ends in LocationID, unlike the similar methods ending in Location.
        ''' Because the string is matched by name, it has to be copied exactly when this method is
        ''' edited or duplicated.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartNumberAndLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartNumberAndLocationID(ByVal partNumber As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' partNumber comes first and LocationID second in the array, matching the parameter
            ' list.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartNumberAndLocationID", New Object() {partNumber, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous start repeats the operation name string, so a rename must change it
        ''' here too.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartNumberAndLocationID(ByVal partNumber As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartNumberAndLocationID", New Object() {partNumber, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Finishes a BeginGetPartLocationsByPartNumberAndLocationID call.
        ''' </summary>
        Public Function EndGetPartLocationsByPartNumberAndLocationID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' One string argument, with a different operation name from GetPartLocationsByPartNumber;
        ''' the distinct SOAPAction is what selects this server query.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartNumberBinTypeQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartNumberBinTypeQty(ByVal partNumber As String) As System.Data.DataSet
            ' A one-element argument array keyed by partNumber.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartNumberBinTypeQty", New Object() {partNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous form of the same single-argument call.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartNumberBinTypeQty(ByVal partNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartNumberBinTypeQty", New Object() {partNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same DataSet cast as the blocking form.
        ''' </summary>
        Public Function EndGetPartLocationsByPartNumberBinTypeQty(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The Location-qualified form of the previous operation; its signature matches
        ''' GetPartLocationsByPartNumberAndLocationID, so again only the name strings separate them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetPartLocationsByPartNumberBinTypeQtyAndLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartLocationsByPartNumberBinTypeQtyAndLocation(ByVal partNumber As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Boxes partNumber then LocationID.
            Dim results() As Object = Me.Invoke("GetPartLocationsByPartNumberBinTypeQtyAndLocation", New Object() {partNumber, LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous start passes the same two arguments.
        ''' </summary>
        Public Function BeginGetPartLocationsByPartNumberBinTypeQtyAndLocation(ByVal partNumber As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartLocationsByPartNumberBinTypeQtyAndLocation", New Object() {partNumber, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the DataSet for the asynchronous call.
        ''' </summary>
        Public Function EndGetPartLocationsByPartNumberBinTypeQtyAndLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a String rather than a DataSet, from a single Double argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Test", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test(ByVal partID As Double) As String
            ' The argument array holds partID as a boxed Double.
            Dim results() As Object = Me.Invoke("Test", New Object() {partID})
            ' CType on a Nothing slot yields Nothing, so callers must allow for a missing string
            ' as well as an empty one.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The asynchronous form takes partID followed by the standard pair.
        ''' </summary>
        Public Function BeginTest(ByVal partID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Test", New Object() {partID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts slot 0 to String just as Test does.
        ''' </summary>
        Public Function EndTest(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes a serial number string and returns a string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Test2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test2(ByVal serialNumber As String) As String
            ' A single-element argument array.
            Dim results() As Object = Me.Invoke("Test2", New Object() {serialNumber})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The asynchronous form with serialNumber first.
        ''' </summary>
        Public Function BeginTest2(ByVal serialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Test2", New Object() {serialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' String cast of slot 0.
        ''' </summary>
        Public Function EndTest2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' strVersionsXml is typed Object, so any value compiles and goes into the array unchanged;
        ''' the serializer then has to handle whatever runtime type is passed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/CheckForUpdate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForUpdate(ByVal strVersionsXml As Object) As String()
            ' The object is placed in the array as is, without conversion to a string.
            Dim results() As Object = Me.Invoke("CheckForUpdate", New Object() {strVersionsXml})
            ' The reply is a String array. The cast passes Nothing through, so callers should
            ' check for Nothing as well as for zero length.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The asynchronous form accepts the same untyped argument.
        ''' </summary>
        Public Function BeginCheckForUpdate(ByVal strVersionsXml As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckForUpdate", New Object() {strVersionsXml}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the String array from an asynchronous CheckForUpdate call.
        ''' </summary>
        Public Function EndCheckForUpdate(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The argument-free variant of CheckForUpdate, returning the same String array type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/CheckForUpdateSimple", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckForUpdateSimple() As String()
            ' New Object(-1) {} has upper bound -1 and so is a zero-length array, which gives
            ' Invoke no arguments to write into the wrapper element.
            Dim results() As Object = Me.Invoke("CheckForUpdateSimple", New Object(-1) {})
            ' Same String array cast and Nothing handling as CheckForUpdate.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The asynchronous start also sends an empty argument array.
        ''' </summary>
        Public Function BeginCheckForUpdateSimple(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckForUpdateSimple", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Casts slot 0 to a String array.
        ''' </summary>
        Public Function EndCheckForUpdateSimple(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' Takes no arguments and returns a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Test3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Test3() As Boolean
            ' Sends an empty argument array, as the other argument-free calls do.
            Dim results() As Object = Me.Invoke("Test3", New Object(-1) {})
            ' CType turns a Nothing slot into False, so a missing value cannot be told apart from
            ' a real False. A value VB cannot convert to Boolean raises an exception.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous form needs only the callback and state.
        ''' </summary>
        Public Function BeginTest3(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Test3", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Applies the same Boolean conversion, including Nothing becoming False.
        ''' </summary>
        Public Function EndTest3(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Argument-free operation returning a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/ResetConnectionString", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ResetConnectionString() As Boolean
            ' The zero-length array means no parameters are serialized.
            Dim results() As Object = Me.Invoke("ResetConnectionString", New Object(-1) {})
            ' A False result may mean either a False reply or an absent value, because of the
            ' Nothing-to-False conversion.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous start with no operation arguments.
        ''' </summary>
        Public Function BeginResetConnectionString(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ResetConnectionString", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The Boolean result of the asynchronous call.
        ''' </summary>
        Public Function EndResetConnectionString(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Existence check by serial number returning a Boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/SerialNumberExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SerialNumberExists(ByVal serialNumber As String) As Boolean
            ' serialNumber is the only argument.
            Dim results() As Object = Me.Invoke("SerialNumberExists", New Object() {serialNumber})
            ' The Boolean reply is the whole result; the asynchronous pair applies the same
            ' conversion in EndSerialNumberExists.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The asynchronous start with serialNumber first.
        ''' </summary>
        Public Function BeginSerialNumberExists(ByVal serialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SerialNumberExists", New Object() {serialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Converts slot 0 to Boolean.
        ''' </summary>
        Public Function EndSerialNumberExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends five arguments in a fixed order: part ID, warehouse location string, quantity,
        ''' DocumentID and DocumentLineItem. dblQTY is a Double, so fractional quantities pass
        ''' through unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/TransferPartQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransferPartQty(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal DocumentID As Integer, ByVal DocumentLineItem As Integer) As Object
            ' The array must keep the five values in parameter order, or each value would be sent
            ' under a neighbouring parameter's element.
            Dim results() As Object = Me.Invoke("TransferPartQty", New Object() {dblPartID, strWareHouseLocation, dblQTY, DocumentID, DocumentLineItem})
            ' Returns slot 0 uncast, so the caller gets whatever object came back for the reply,
            ' or Nothing, and must check its type itself.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' The asynchronous start takes the same five arguments before callback and asyncState.
        ''' </summary>
        Public Function BeginTransferPartQty(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal DocumentID As Integer, ByVal DocumentLineItem As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransferPartQty", New Object() {dblPartID, strWareHouseLocation, dblQTY, DocumentID, DocumentLineItem}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the raw slot 0 object, with no cast, like TransferPartQty.
        ''' </summary>
        Public Function EndTransferPartQty(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Extends TransferPartQty's argument list with ClientLocationID inserted third, between
        ''' strWareHouseLocation and dblQTY. ClientLocationID is a Double, while the LocationID
        ''' parameters elsewhere in this class are Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/TransferPartQtyFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TransferPartQtyFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal DocumentID As Integer, ByVal DocumentLineItem As Integer) As Object
            ' Six values in parameter order; ClientLocationID sits in the third slot.
            Dim results() As Object = Me.Invoke("TransferPartQtyFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, DocumentID, DocumentLineItem})
            ' The uncast return, matching TransferPartQty.
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Carries all six arguments in the same order as the blocking form.
        ''' </summary>
        Public Function BeginTransferPartQtyFromLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal DocumentID As Integer, ByVal DocumentLineItem As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TransferPartQtyFromLocation", New Object() {dblPartID, strWareHouseLocation, ClientLocationID, dblQTY, DocumentID, DocumentLineItem}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the raw result object.
        ''' </summary>
        Public Function EndTransferPartQtyFromLocation(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return results(0)
        End Function
        
        ''' <summary>
        ''' Takes a user name string and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetOpenUserTaskList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetOpenUserTaskList(ByVal UserName As String) As System.Data.DataSet
            ' UserName goes into a one-element array unchecked.
            Dim results() As Object = Me.Invoke("GetOpenUserTaskList", New Object() {UserName})
            ' DataSet cast of slot 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous start of the task-list query.
        ''' </summary>
        Public Function BeginGetOpenUserTaskList(ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetOpenUserTaskList", New Object() {UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes the task-list query.
        ''' </summary>
        Public Function EndGetOpenUserTaskList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' TaskGUID is a Guid, which is a Structure and so can never be Nothing; it is boxed into
        ''' the array like the numeric arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/UserTaskGetRelatedRecords", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserTaskGetRelatedRecords(ByVal TaskGUID As System.Guid) As System.Data.DataSet
            ' The single boxed Guid is the only argument.
            Dim results() As Object = Me.Invoke("UserTaskGetRelatedRecords", New Object() {TaskGUID})
            ' Returns the DataSet from slot 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The asynchronous form takes the Guid followed by the standard pair.
        ''' </summary>
        Public Function BeginUserTaskGetRelatedRecords(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UserTaskGetRelatedRecords", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unpacks the DataSet for the asynchronous call.
        ''' </summary>
        Public Function EndUserTaskGetRelatedRecords(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
    ''' <summary>
    ''' XmlType places this type in the service's namespace so its XML matches the messages above.
    ''' DesignerCategory("code") makes Visual Studio open the class as code rather than in a
    ''' designer, and DebuggerStepThrough tells the debugger to step over its code.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class clsDynByCustomer
        
        ''' <summary>
        ''' XmlSerializer writes public fields as elements named after the field, so renaming any
        ''' field here changes the element name in the message.
        ''' </summary>
        Public instance As InstanceType
        
        ''' <summary>
        ''' Serialized as an element named type, the same as the field name.
        ''' </summary>
        Public type As ActionType
        
        ''' <summary>
        ''' A String field left as Nothing is omitted from the serialized XML by default.
        ''' </summary>
        Public input1 As String
        
        ''' <summary>
        ''' Handled like input1: written when set, omitted when Nothing.
        ''' </summary>
        Public input2 As String
    End Class
End Namespace
