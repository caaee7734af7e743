' Client-side proxy for a SOAP web service covering parts, lots, kits, warehouse locations, assets
' and units of measure. Its one class, parts, inherits the call machinery of
' WS.SoapCookieHttpClientProtocol, and its constructor sets the endpoint address. Each remote
' operation appears as three members. The first is a blocking method carrying a SoapDocumentMethod
' attribute: it packs its arguments into an Object array for Invoke and, when it returns
' something, converts result slot 0 back to a typed value. The other two are a Begin/End pair
' doing the same through BeginInvoke and EndInvoke; End must receive the IAsyncResult its Begin
' returned.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization
Imports WS

Namespace WELMETEC_Parts
    
    ''' <summary>
    ''' The binding is named partsSoap in the same namespace that every method attribute below uses
    ''' for its request and response elements, so the XML of each call is qualified by it.
    ''' DebuggerStepThrough makes the debugger step over these members, so breakpoints belong in the
    ''' caller. DesignerCategory("code") makes Visual Studio open the file in code view.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="partsSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class parts
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Callers may assign Url after construction to point the same instance at another server,
        ''' since the SOAP client reads the address when each request is sent, not when the object
        ''' is built.
        ''' </summary>
        Public Sub New()
            ' Base construction runs before the address assignment below, so whatever default
            ' address the base sets is replaced by this one.
            MyBase.New
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/parts.asmx"
        End Sub
        
        ''' <summary>
        ''' Literal use with Wrapped style makes the request one element named after the operation,
        ''' with one child element per parameter; here dblPartID travels as an xsd:double.
        ''' BeginPartRequiresSerialNumber has no attribute of its own, because BeginInvoke is given
        ''' the same operation name and the library looks up this method's metadata by that name.
        ''' Renaming this method without changing the strings breaks both the blocking and the
        ''' asynchronous call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartRequiresSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartRequiresSerialNumber(ByVal dblPartID As Double) As Boolean
            ' Invoke blocks until the response arrives. A SOAP fault surfaces as a SoapException
            ' and a transport failure as a WebException, so on failure the conversion below never
            ' runs and no partial value reaches the caller.
            Dim results() As Object = Me.Invoke("PartRequiresSerialNumber", New Object() {dblPartID})
            ' Slot 0 holds the deserialized return value. CType from Object unboxes it to Boolean;
            ' if the slot were Nothing, the VB conversion would yield False rather than throw, so
            ' a missing value and a real False look the same to the caller.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin returns at once with an IAsyncResult. The callback runs when the response arrives,
        ''' and asyncState comes back unchanged as the AsyncState of that result. Only the values in
        ''' the array are sent; callback and asyncState never leave the client.
        ''' </summary>
        Public Function BeginPartRequiresSerialNumber(ByVal dblPartID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartRequiresSerialNumber", New Object() {dblPartID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass exactly the IAsyncResult that BeginPartRequiresSerialNumber returned. EndInvoke
        ''' waits if the call is still running and rethrows any fault or transport error from the
        ''' request, so error handling belongs around End, not around Begin.
        ''' </summary>
        Public Function EndPartRequiresSerialNumber(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Unlike PartRequiresSerialNumber, this operation takes the part id as an Integer, sent as
        ''' xsd:int, so a caller holding a Double id such as 12.0 must convert it first. The result
        ''' is a PartType object rebuilt by the XML serializer from the response element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartRequires", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartRequires(ByVal PartID As Integer) As PartType
            Dim results() As Object = Me.Invoke("PartRequires", New Object() {PartID})
            ' Both conversions target PartType, so the value returned is the deserialized object
            ' itself; a Nothing slot passes through as Nothing, which callers must check before
            ' reading members.
            Return CType(CType(results(0),PartType),PartType)
        End Function
        
        ''' <summary>
        ''' The id is boxed into the array when Begin runs, so changing the caller's variable
        ''' afterwards does not alter the request already under way.
        ''' </summary>
        Public Function BeginPartRequires(ByVal PartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartRequires", New Object() {PartID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The same double conversion as in PartRequires; a response carrying no PartType yields
        ''' Nothing here as well.
        ''' </summary>
        Public Function EndPartRequires(ByVal asyncResult As System.IAsyncResult) As PartType
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(CType(results(0),PartType),PartType)
        End Function
        
        ''' <summary>
        ''' Same result type as PartRequires, but keyed by a name string. A Nothing PartName is
        ''' omitted from the request rather than sent as an empty element, because the parameter is
        ''' not marked nullable; the server then sees no name at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartRequiresByName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartRequiresByName(ByVal PartName As String) As PartType
            Dim results() As Object = Me.Invoke("PartRequiresByName", New Object() {PartName})
            Return CType(CType(results(0),PartType),PartType)
        End Function
        
        ''' <summary>
        ''' The name is sent as element PartName, taken from this parameter's name on the
        ''' synchronous method whose metadata BeginInvoke reuses.
        ''' </summary>
        Public Function BeginPartRequiresByName(ByVal PartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartRequiresByName", New Object() {PartName}, callback, asyncState)
        End Function
        
        Public Function EndPartRequiresByName(ByVal asyncResult As System.IAsyncResult) As PartType
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(CType(results(0),PartType),PartType)
        End Function
        
        ''' <summary>
        ''' No parameters; the reply is a DataSet whose schema travels with its data, so the tables
        ''' and columns a caller sees are whatever the server put in it, and nothing in this proxy
        ''' names them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartNumberList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartNumberList() As DataSet
            ' An array declared with upper bound -1 has zero elements. Invoke still needs an
            ' array, and its length must match the parameter count of the named method, here 0.
            Dim results() As Object = Me.Invoke("PartNumberList", New Object(-1) {})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Begin also sends an empty argument array; only callback and asyncState are supplied, and
        ''' neither goes over the wire.
        ''' </summary>
        Public Function BeginPartNumberList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartNumberList", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' CType from Object to DataSet is a reference conversion: Nothing stays Nothing, and only
        ''' a slot holding some other type would throw InvalidCastException.
        ''' </summary>
        Public Function EndPartNumberList(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Same empty-argument shape as PartNumberList under a different operation name; what
        ''' distinguishes the two results is decided by the server, not by anything in this proxy.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/SimplePartNumberList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SimplePartNumberList() As DataSet
            Dim results() As Object = Me.Invoke("SimplePartNumberList", New Object(-1) {})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginSimplePartNumberList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SimplePartNumberList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndSimplePartNumberList(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The element names sent are filter and numb, exactly the parameter names, since no
        ''' XmlElement attribute renames them; renaming a parameter here changes what the server
        ''' receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/SimpleFilteredPartNumberList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer) As DataSet
            ' Array order must follow the parameter order, because Invoke serializes the array
            ' positionally against this method's parameters: {"AB", 10} goes out as filter "AB"
            ' and numb 10.
            Dim results() As Object = Me.Invoke("SimpleFilteredPartNumberList", New Object() {filter, numb})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Begin sends the same two values in the same order; a different order here would put the
        ''' count into the filter element.
        ''' </summary>
        Public Function BeginSimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SimpleFilteredPartNumberList", New Object() {filter, numb}, callback, asyncState)
        End Function
        
        Public Function EndSimpleFilteredPartNumberList(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Two filter strings and a count go out as elements filter1, filter2 and numb, in that
        ''' order; either filter set to Nothing is omitted from the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/ComplexFilteredPartNumberList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ComplexFilteredPartNumberList( _
                    ByVal filter1 As String,  _
                    ByVal filter2 As String,  _
                    ByVal numb As Integer) As DataSet
            ' The three values are boxed here in signature order; numb, an Integer, travels as
            ' xsd:int.
            Dim results() As Object = Me.Invoke("ComplexFilteredPartNumberList", New Object() {filter1, filter2, numb})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Only the first three parameters form the request; callback and asyncState stay on the
        ''' client and are handed back when the call completes.
        ''' </summary>
        Public Function BeginComplexFilteredPartNumberList( _
                    ByVal filter1 As String,  _
                    ByVal filter2 As String,  _
                    ByVal numb As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ComplexFilteredPartNumberList", New Object() {filter1, filter2, numb}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' As with the other list calls, the returned DataSet is whatever the response contained,
        ''' and Nothing if the slot is empty.
        ''' </summary>
        Public Function EndComplexFilteredPartNumberList(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Converts a part name into its id, returned as a Double, whereas PartIDFromAssetID
        ''' returns an Integer. A caller storing this in an Integer must narrow it; CInt(7.0) gives
        ''' 7.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartID(ByVal partName As String) As Double
            Dim results() As Object = Me.Invoke("PartID", New Object() {partName})
            ' An empty slot converts to 0.0, so a caller cannot tell it apart from a real id of 0
            ' by the value alone.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginPartID(ByVal partName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartID", New Object() {partName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The id is unboxed the same way as in PartID, so the async path yields the same Double.
        ''' </summary>
        Public Function EndPartID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Here the part id comes back as an Integer, so an empty slot converts to 0 rather than to
        ''' 0.0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartIDFromAssetID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartIDFromAssetID(ByVal AssetID As Integer) As Integer
            Dim results() As Object = Me.Invoke("PartIDFromAssetID", New Object() {AssetID})
            ' The Integer is unboxed from slot 0; with Option Strict Off, a Double in the slot
            ' would be converted with VB rounding instead of failing.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginPartIDFromAssetID(ByVal AssetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartIDFromAssetID", New Object() {AssetID}, callback, asyncState)
        End Function
        
        Public Function EndPartIDFromAssetID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Keyed by a string integration id and returning a Double, the same type PartID returns,
        ''' so ids from both lookups compare without conversion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartIDFromIntegrationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartIDFromIntegrationID(ByVal integrationID As String) As Double
            Dim results() As Object = Me.Invoke("PartIDFromIntegrationID", New Object() {integrationID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginPartIDFromIntegrationID(ByVal integrationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartIDFromIntegrationID", New Object() {integrationID}, callback, asyncState)
        End Function
        
        Public Function EndPartIDFromIntegrationID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Takes the part id as an Integer and returns the name as a String; this method shares its
        ''' name with the PartName element used by other operations, which is unrelated to what this
        ''' one sends.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartName(ByVal partId As Integer) As String
            Dim results() As Object = Me.Invoke("PartName", New Object() {partId})
            ' A String slot converts directly, and Nothing stays Nothing, so callers must handle a
            ' missing name before using string members.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginPartName(ByVal partId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartName", New Object() {partId}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same conversion as PartName; EndInvoke must have the IAsyncResult from BeginPartName.
        ''' </summary>
        Public Function EndPartName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same shape as PartName: Integer id in, String out, Nothing when the response carries no
        ''' value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartDescription", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartDescription(ByVal partId As Integer) As String
            Dim results() As Object = Me.Invoke("PartDescription", New Object() {partId})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginPartDescription(ByVal partId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartDescription", New Object() {partId}, callback, asyncState)
        End Function
        
        Public Function EndPartDescription(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Here the part id is a String, sent as xsd:string, although several other operations take
        ''' it as an Integer; an id of 42 must be passed as "42". A caller compiled with Option
        ''' Strict Off may pass the Integer, which VB converts to "42" before the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartWarehouseLocations(ByVal partID As String) As DataSet
            ' The string id is boxed as given; a Nothing id is omitted from the request rather
            ' than sent as an empty value.
            Dim results() As Object = Me.Invoke("PartWarehouseLocations", New Object() {partID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginPartWarehouseLocations(ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartWarehouseLocations", New Object() {partID}, callback, asyncState)
        End Function
        
        Public Function EndPartWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the same string id as PartWarehouseLocations and returns a DataSet; only the
        ''' operation name differs on the client side, so any difference in rows comes from the
        ''' server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartWarehouseLocationsSupportLifoFifoPer", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartWarehouseLocationsSupportLifoFifoPer(ByVal partID As String) As DataSet
            Dim results() As Object = Me.Invoke("PartWarehouseLocationsSupportLifoFifoPer", New Object() {partID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginPartWarehouseLocationsSupportLifoFifoPer(ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartWarehouseLocationsSupportLifoFifoPer", New Object() {partID}, callback, asyncState)
        End Function
        
        Public Function EndPartWarehouseLocationsSupportLifoFifoPer(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' XmlElementAttribute("PartName") makes the parameter PartName1 travel as element
        ''' PartName. BeginPartQuantities has no such attribute yet sends the same element name,
        ''' because BeginInvoke reads the metadata of this synchronous method through the operation
        ''' name string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartQuantities", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartQuantities(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String) As DataSet
            Dim results() As Object = Me.Invoke("PartQuantities", New Object() {PartName1})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The argument is sent as PartName by way of the synchronous method's attribute; renaming
        ''' the attribute there would change this call too.
        ''' </summary>
        Public Function BeginPartQuantities(ByVal PartName1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartQuantities", New Object() {PartName1}, callback, asyncState)
        End Function
        
        Public Function EndPartQuantities(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' PartID1 is sent as element PartID, an Integer, followed by Bin. The Double result lets
        ''' fractional stock such as 2.5 come back without rounding.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartQuantityByBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartQuantityByBin(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer, ByVal Bin As String) As Double
            ' The array holds PartID1 then Bin, matching the signature; Bin set to Nothing is
            ' omitted from the request.
            Dim results() As Object = Me.Invoke("PartQuantityByBin", New Object() {PartID1, Bin})
            ' An empty slot converts to 0.0, the same as a real quantity of zero.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginPartQuantityByBin(ByVal PartID1 As Integer, ByVal Bin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartQuantityByBin", New Object() {PartID1, Bin}, callback, asyncState)
        End Function
        
        Public Function EndPartQuantityByBin(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Adds ClientLocationID as a third element after PartID and Bin; the array below must keep
        ''' that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartQuantityByBinAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartQuantityByBinAtLocation(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer, ByVal Bin As String, ByVal ClientLocationID As Integer) As Double
            Dim results() As Object = Me.Invoke("PartQuantityByBinAtLocation", New Object() {PartID1, Bin, ClientLocationID})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The continuation lines carry the same three request values plus the callback and state
        ''' that stay local.
        ''' </summary>
        Public Function BeginPartQuantityByBinAtLocation( _
                    ByVal PartID1 As Integer,  _
                    ByVal Bin As String,  _
                    ByVal ClientLocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartQuantityByBinAtLocation", New Object() {PartID1, Bin, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Unboxes the Double quantity from slot 0, exactly as the blocking variant does.
        ''' </summary>
        Public Function EndPartQuantityByBinAtLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' A String part id plus an Integer location; the location travels as element
        ''' ClientLocationID, the same name PartQuantityByBinAtLocation uses.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartWarehouseLocationsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartWarehouseLocationsByLocation(ByVal partID As String, ByVal ClientLocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("PartWarehouseLocationsByLocation", New Object() {partID, ClientLocationID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginPartWarehouseLocationsByLocation( _
                    ByVal partID As String,  _
                    ByVal ClientLocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartWarehouseLocationsByLocation", New Object() {partID, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet from slot 0, or Nothing when the response has none.
        ''' </summary>
        Public Function EndPartWarehouseLocationsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Both the part id and the bin are strings; the Boolean result converts from slot 0, where
        ''' an empty slot would read as False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartExistsAtWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartExistsAtWarehouseLocation(ByVal partID As String, ByVal Bin As String) As Boolean
            Dim results() As Object = Me.Invoke("PartExistsAtWarehouseLocation", New Object() {partID, Bin})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginPartExistsAtWarehouseLocation(ByVal partID As String, ByVal Bin As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartExistsAtWarehouseLocation", New Object() {partID, Bin}, callback, asyncState)
        End Function
        
        Public Function EndPartExistsAtWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same check with a location added; its three values are sent as partID, Bin and
        ''' ClientLocationID in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartExistsAtWarehouseLocationByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartExistsAtWarehouseLocationByLocation(ByVal partID As String, ByVal Bin As String, ByVal ClientLocationID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("PartExistsAtWarehouseLocationByLocation", New Object() {partID, Bin, ClientLocationID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginPartExistsAtWarehouseLocationByLocation( _
                    ByVal partID As String,  _
                    ByVal Bin As String,  _
                    ByVal ClientLocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartExistsAtWarehouseLocationByLocation", New Object() {partID, Bin, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' An empty slot gives False here too, so a failed lookup reported without a fault reads as
        ''' not present.
        ''' </summary>
        Public Function EndPartExistsAtWarehouseLocationByLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The name goes out as element PartName via the attribute on PartName1; the reply is a
        ''' DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotWarehouseLocations(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String) As DataSet
            Dim results() As Object = Me.Invoke("LotWarehouseLocations", New Object() {PartName1})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' No attribute is needed on this overload's parameter, since the element name comes from
        ''' the synchronous LotWarehouseLocations.
        ''' </summary>
        Public Function BeginLotWarehouseLocations(ByVal PartName1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotWarehouseLocations", New Object() {PartName1}, callback, asyncState)
        End Function
        
        Public Function EndLotWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Adds LotNumber as a second element after PartName; a Nothing lot number is omitted from
        ''' the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotWarehouseLocations2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotWarehouseLocations2(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LotNumber As String) As DataSet
            Dim results() As Object = Me.Invoke("LotWarehouseLocations2", New Object() {PartName1, LotNumber})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginLotWarehouseLocations2(ByVal PartName1 As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotWarehouseLocations2", New Object() {PartName1, LotNumber}, callback, asyncState)
        End Function
        
        Public Function EndLotWarehouseLocations2(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The location parameter here is LocationID, not ClientLocationID as in the part-level
        ''' calls; since element names follow parameter names, the server receives a LocationID
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotWarehouseLocationsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotWarehouseLocationsByLocation(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("LotWarehouseLocationsByLocation", New Object() {PartName1, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Sends PartName and LocationID in signature order; callback and asyncState are kept on
        ''' the client.
        ''' </summary>
        Public Function BeginLotWarehouseLocationsByLocation( _
                    ByVal PartName1 As String,  _
                    ByVal LocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotWarehouseLocationsByLocation", New Object() {PartName1, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndLotWarehouseLocationsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Three elements go out in order: PartName, LotNumber, LocationID; the array below must
        ''' keep that order or the values land in the wrong elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotWarehouseLocationsByLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotWarehouseLocationsByLocation2(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LotNumber As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("LotWarehouseLocationsByLocation2", New Object() {PartName1, LotNumber, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The Begin overload repeats that order, with the element name PartName coming from the
        ''' synchronous method's attribute.
        ''' </summary>
        Public Function BeginLotWarehouseLocationsByLocation2( _
                    ByVal PartName1 As String,  _
                    ByVal LotNumber As String,  _
                    ByVal LocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotWarehouseLocationsByLocation2", New Object() {PartName1, LotNumber, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndLotWarehouseLocationsByLocation2(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Takes a name only, sent as element PartName, and returns the DataSet the server builds.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TotalLotWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalLotWarehouseLocations(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String) As DataSet
            Dim results() As Object = Me.Invoke("TotalLotWarehouseLocations", New Object() {PartName1})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginTotalLotWarehouseLocations(ByVal PartName1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TotalLotWarehouseLocations", New Object() {PartName1}, callback, asyncState)
        End Function
        
        Public Function EndTotalLotWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Adds a LocationID element after PartName, using the same naming as
        ''' LotWarehouseLocationsByLocation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TotalLotWarehouseLocationsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalLotWarehouseLocationsByLocation(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("TotalLotWarehouseLocationsByLocation", New Object() {PartName1, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginTotalLotWarehouseLocationsByLocation( _
                    ByVal PartName1 As String,  _
                    ByVal LocationID As Integer,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TotalLotWarehouseLocationsByLocation", New Object() {PartName1, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndTotalLotWarehouseLocationsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Keyed by a serial number rather than a part, with LocationID as the second element; the
        ''' name is singular, unlike AssetWarehouseLocationsByLocation, which takes a part name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/AssetWarehouseLocationByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetWarehouseLocationByLocation(ByVal SerialNumber As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("AssetWarehouseLocationByLocation", New Object() {SerialNumber, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Sends SerialNumber and LocationID; a Nothing serial number is omitted from the request.
        ''' </summary>
        Public Function BeginAssetWarehouseLocationByLocation(ByVal SerialNumber As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetWarehouseLocationByLocation", New Object() {SerialNumber, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndAssetWarehouseLocationByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' PartID1 is a String here yet travels under the same element name PartID that
        ''' PartQuantityByBin sends as an Integer; the XML type on the wire differs between the two
        ''' operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TotalAssetWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalAssetWarehouseLocations(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As String) As DataSet
            Dim results() As Object = Me.Invoke("TotalAssetWarehouseLocations", New Object() {PartID1})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginTotalAssetWarehouseLocations(ByVal PartID1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TotalAssetWarehouseLocations", New Object() {PartID1}, callback, asyncState)
        End Function
        
        Public Function EndTotalAssetWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Adds LocationID after the string PartID element; the Begin overload below sends the same
        ''' pair.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/TotalAssetWarehouseLocationsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function TotalAssetWarehouseLocationsByLocation(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("TotalAssetWarehouseLocationsByLocation", New Object() {PartID1, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginTotalAssetWarehouseLocationsByLocation(ByVal PartID1 As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("TotalAssetWarehouseLocationsByLocation", New Object() {PartID1, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndTotalAssetWarehouseLocationsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' No parameters, so the argument array is empty, and the reply is a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartsWithKitsList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartsWithKitsList() As DataSet
            Dim results() As Object = Me.Invoke("PartsWithKitsList", New Object(-1) {})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginPartsWithKitsList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartsWithKitsList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndPartsWithKitsList(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The part id here is a Double, sent as xsd:double; a whole id such as 42 is serialized
        ''' without a fraction.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/KitInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitInfo(ByVal partID As Double) As DataSet
            Dim results() As Object = Me.Invoke("KitInfo", New Object() {partID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginKitInfo(ByVal partID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitInfo", New Object() {partID}, callback, asyncState)
        End Function
        
        Public Function EndKitInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Two Integers, KitRequestID and WHLocID, go out in that order; HeaderInfo below needs
        ''' only the request id.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/KitRequestDetailInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestDetailInfo(ByVal KitRequestID As Integer, ByVal WHLocID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("KitRequestDetailInfo", New Object() {KitRequestID, WHLocID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginKitRequestDetailInfo(ByVal KitRequestID As Integer, ByVal WHLocID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestDetailInfo", New Object() {KitRequestID, WHLocID}, callback, asyncState)
        End Function
        
        Public Function EndKitRequestDetailInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' A single Integer key; the reply is a DataSet as with the detail call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/KitRequestHeaderInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function KitRequestHeaderInfo(ByVal KitRequestID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("KitRequestHeaderInfo", New Object() {KitRequestID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginKitRequestHeaderInfo(ByVal KitRequestID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitRequestHeaderInfo", New Object() {KitRequestID}, callback, asyncState)
        End Function
        
        Public Function EndKitRequestHeaderInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' A part name sent as element PartName, returning every asset location the server lists in
        ''' its DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/AssetWarehouseLocations", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetWarehouseLocations(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String) As DataSet
            Dim results() As Object = Me.Invoke("AssetWarehouseLocations", New Object() {PartName1})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginAssetWarehouseLocations(ByVal PartName1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetWarehouseLocations", New Object() {PartName1}, callback, asyncState)
        End Function
        
        Public Function EndAssetWarehouseLocations(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Adds LocationID to the part-name lookup; the Begin overload takes the same two values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/AssetWarehouseLocationsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetWarehouseLocationsByLocation(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LocationID As Integer) As DataSet
            Dim results() As Object = Me.Invoke("AssetWarehouseLocationsByLocation", New Object() {PartName1, LocationID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginAssetWarehouseLocationsByLocation(ByVal PartName1 As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetWarehouseLocationsByLocation", New Object() {PartName1, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndAssetWarehouseLocationsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' A single serial number as key; unlike AssetWarehouseLocationByLocation, no location
        ''' narrows the lookup.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/AssetWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetWarehouseLocation(ByVal SerialNumber As String) As DataSet
            Dim results() As Object = Me.Invoke("AssetWarehouseLocation", New Object() {SerialNumber})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginAssetWarehouseLocation(ByVal SerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetWarehouseLocation", New Object() {SerialNumber}, callback, asyncState)
        End Function
        
        Public Function EndAssetWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' message is ByRef: its current value is sent, and the reply's value overwrites it. Under
        ''' Wrapped style, slot 0 holds the return value and slot 1 the out value of message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartLookup", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartLookup(ByVal ref As String, ByRef message As String) As DataSet
            ' The caller's message is boxed into the request here; if it is Nothing, the element
            ' is omitted rather than sent empty.
            Dim results() As Object = Me.Invoke("PartLookup", New Object() {ref, message})
            ' message is assigned before the DataSet is converted, so if the return slot fails to
            ' convert, the caller's message has already changed. With results {ds, "x"}, message
            ' becomes "x" and ds is returned.
            message = CType(results(1),String)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Here message is ByVal, so it is only sent; the reply's value is obtained through
        ''' EndPartLookup's ByRef parameter.
        ''' </summary>
        Public Function BeginPartLookup(ByVal ref As String, ByVal message As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartLookup", New Object() {ref, message}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End receives the out value through its own ByRef message, since the Begin call could not
        ''' hold a reference to the caller's variable.
        ''' </summary>
        Public Function EndPartLookup(ByVal asyncResult As System.IAsyncResult, ByRef message As String) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 1 is read before slot 0, mirroring the blocking method; a Nothing slot leaves
            ' message as Nothing.
            message = CType(results(1),String)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Seven values are sent, with PartID1 named PartID on the wire. This is a Sub and no value
        ''' returns, so success shows only as the absence of an exception.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BreakKitPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub BreakKitPart( _
                    ByVal QtyToBreak As Double,  _
                    <System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer,  _
                    ByVal LotNumber As String,  _
                    ByVal SerialNumber As String,  _
                    ByVal WarehouseLocationID As Integer,  _
                    ByVal UserName As String,  _
                    ByVal DynamicData As String)
            ' Invoke still waits for the server's reply; its result array is discarded, but a
            ' fault still raises an exception here.
            Me.Invoke("BreakKitPart", New Object() {QtyToBreak, PartID1, LotNumber, SerialNumber, WarehouseLocationID, UserName, DynamicData})
        End Sub
        
        ''' <summary>
        ''' Begin passes all seven values in the same order as the blocking BreakKitPart.
        ''' </summary>
        Public Function BeginBreakKitPart( _
                    ByVal QtyToBreak As Double,  _
                    ByVal PartID1 As Integer,  _
                    ByVal LotNumber As String,  _
                    ByVal SerialNumber As String,  _
                    ByVal WarehouseLocationID As Integer,  _
                    ByVal UserName As String,  _
                    ByVal DynamicData As String,  _
                    ByVal callback As System.AsyncCallback,  _
                    ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BreakKitPart", New Object() {QtyToBreak, PartID1, LotNumber, SerialNumber, WarehouseLocationID, UserName, DynamicData}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndBreakKitPart still has to be called to learn whether the break failed, because
        ''' EndInvoke is where a fault is rethrown; the result array is ignored.
        ''' </summary>
        Public Sub EndBreakKitPart(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' The part name travels as PartName and the lot as LotNumber; the expiry date comes back
        ''' as a String, so parsing it is left to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetLotExpireDate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLotExpireDate(<System.Xml.Serialization.XmlElementAttribute("PartName")> ByVal PartName1 As String, ByVal LotNumber As String) As String
            Dim results() As Object = Me.Invoke("GetLotExpireDate", New Object() {PartName1, LotNumber})
            ' A missing date yields Nothing, not an empty string, so callers must check before
            ' parsing.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetLotExpireDate(ByVal PartName1 As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLotExpireDate", New Object() {PartName1, LotNumber}, callback, asyncState)
        End Function
        
        Public Function EndGetLotExpireDate(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The kit request id is a String here, the quantity a Double, and the result an Integer;
        ''' the seven values are sent in signature order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitParts2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitParts2(ByVal KitRequestID As String, ByVal QtyToBuild As Double, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal SerialNumber As String) As Integer
            Dim results() As Object = Me.Invoke("BuildKitParts2", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, SerialNumber})
            ' An empty slot converts to 0, indistinguishable from a real result of zero.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginBuildKitParts2(ByVal KitRequestID As String, ByVal QtyToBuild As Double, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal SerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitParts2", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, SerialNumber}, callback, asyncState)
        End Function
        
        Public Function EndBuildKitParts2(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' info, a LotReceiveInformation, is serialized as a nested element after LotNumber, and
        ''' the reply is rebuilt as a LotReceiveResult object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitPartsLot3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitPartsLot3(ByVal KitRequestID As String, ByVal QtyToBuild As Double, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
            ' Eight values are boxed in signature order; info goes as an object reference and is
            ' serialized when the request is written.
            Dim results() As Object = Me.Invoke("BuildKitPartsLot3", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginBuildKitPartsLot3(ByVal KitRequestID As String, ByVal QtyToBuild As Double, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitPartsLot3", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info}, callback, asyncState)
        End Function
        
        Public Function EndBuildKitPartsLot3(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Identical to BuildKitPartsLot3 except that QtyToBuild is a Decimal, sent as xsd:decimal;
        ''' a Decimal holds 0.1 exactly, whereas a Double holds only its nearest binary value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitPartsLot4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitPartsLot4(ByVal KitRequestID As String, ByVal QtyToBuild As Decimal, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
            Dim results() As Object = Me.Invoke("BuildKitPartsLot4", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' The Decimal quantity is boxed as a Decimal, so the async request carries the same
        ''' xsd:decimal value.
        ''' </summary>
        Public Function BeginBuildKitPartsLot4(ByVal KitRequestID As String, ByVal QtyToBuild As Decimal, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitPartsLot4", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info}, callback, asyncState)
        End Function
        
        Public Function EndBuildKitPartsLot4(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' QtyToBuild is an Integer here, so a fractional quantity cannot be sent; a caller
        ''' converting with CInt gets banker's rounding, where 2.5 becomes 2 and 3.5 becomes 4.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitParts2Lot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitParts2Lot(ByVal KitRequestID As String, ByVal QtyToBuild As Integer, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
            Dim results() As Object = Me.Invoke("BuildKitParts2Lot", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info})
            Return CType(results(0),LotReceiveResult)
        End Function
        
        Public Function BeginBuildKitParts2Lot(ByVal KitRequestID As String, ByVal QtyToBuild As Integer, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitParts2Lot", New Object() {KitRequestID, QtyToBuild, WarehouseLocationID, UserName, DynamicPartIDs, DynamicPartQTYs, LotNumber, info}, callback, asyncState)
        End Function
        
        Public Function EndBuildKitParts2Lot(ByVal asyncResult As System.IAsyncResult) As LotReceiveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),LotReceiveResult)
        End Function
        
        ''' <summary>
        ''' Qty is ByRef: its value goes into the request, and the reply's value replaces it. The
        ''' String result comes from slot 0 and the new quantity from slot 1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitParts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitParts(ByVal KitRequestID As String, ByRef Qty As Integer, ByVal WHLocID As Integer, ByVal UserName As String) As String
            ' Qty is boxed when the array is built, so the request carries the value at the moment
            ' of the call.
            Dim results() As Object = Me.Invoke("BuildKitParts", New Object() {KitRequestID, Qty, WHLocID, UserName})
            ' The caller's variable is overwritten before the string is returned: passing 5 with a
            ' reply slot holding 3 leaves Qty at 3.
            Qty = CType(results(1),Integer)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Begin takes Qty by value and only sends it; the returned quantity arrives through
        ''' EndBuildKitParts.
        ''' </summary>
        Public Function BeginBuildKitParts(ByVal KitRequestID As String, ByVal Qty As Integer, ByVal WHLocID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitParts", New Object() {KitRequestID, Qty, WHLocID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End writes slot 1 into its ByRef Qty, so the async caller reads the updated quantity
        ''' from the variable passed to End.
        ''' </summary>
        Public Function EndBuildKitParts(ByVal asyncResult As System.IAsyncResult, ByRef Qty As Integer) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Qty = CType(results(1),Integer)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same as BuildKitParts plus two strings sent as elements sDynamicKitPNs and
        ''' sDynamicKitPQs; Qty again travels in and out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/BuildKitPartsWithDynamicQtys", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function BuildKitPartsWithDynamicQtys(ByVal KitRequestID As String, ByRef Qty As Integer, ByVal WHLocID As Integer, ByVal UserName As String, ByVal sDynamicKitPNs As String, ByVal sDynamicKitPQs As String) As String
            Dim results() As Object = Me.Invoke("BuildKitPartsWithDynamicQtys", New Object() {KitRequestID, Qty, WHLocID, UserName, sDynamicKitPNs, sDynamicKitPQs})
            ' Slot 1 is the returned Qty, assigned before the String result is converted, as in
            ' BuildKitParts.
            Qty = CType(results(1),Integer)
            Return CType(results(0),String)
        End Function
        
        Public Function BeginBuildKitPartsWithDynamicQtys(ByVal KitRequestID As String, ByVal Qty As Integer, ByVal WHLocID As Integer, ByVal UserName As String, ByVal sDynamicKitPNs As String, ByVal sDynamicKitPQs As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("BuildKitPartsWithDynamicQtys", New Object() {KitRequestID, Qty, WHLocID, UserName, sDynamicKitPNs, sDynamicKitPQs}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End mirrors the blocking method: Qty from slot 1, the String from slot 0.
        ''' </summary>
        Public Function EndBuildKitPartsWithDynamicQtys(ByVal asyncResult As System.IAsyncResult, ByRef Qty As Integer) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Qty = CType(results(1),Integer)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' PartListXML is a plain string, so the XML serializer escapes its markup: "&lt;a&gt;"
        ''' travels as "&amp;lt;a&amp;gt;" and the server receives the same text, not nested XML
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetQuantityValues", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQuantityValues(ByVal PartListXML As String) As String
            ' A Nothing PartListXML is omitted from the request; an empty string is sent as an
            ' empty element.
            Dim results() As Object = Me.Invoke("GetQuantityValues", New Object() {PartListXML})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetQuantityValues(ByVal PartListXML As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetQuantityValues", New Object() {PartListXML}, callback, asyncState)
        End Function
        
        Public Function EndGetQuantityValues(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same as GetQuantityValues plus UsageType as a second string element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetQuantityValuesWithUsage", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQuantityValuesWithUsage(ByVal PartListXML As String, ByVal UsageType As String) As String
            Dim results() As Object = Me.Invoke("GetQuantityValuesWithUsage", New Object() {PartListXML, UsageType})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetQuantityValuesWithUsage(ByVal PartListXML As String, ByVal UsageType As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetQuantityValuesWithUsage", New Object() {PartListXML, UsageType}, callback, asyncState)
        End Function
        
        Public Function EndGetQuantityValuesWithUsage(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Integer part id in, DataSet out; compare GetPartUnitOfMeasure, a separate operation with
        ''' the same signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetPartUnitOfMeasures", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartUnitOfMeasures(ByVal PartId As Integer) As DataSet
            Dim results() As Object = Me.Invoke("GetPartUnitOfMeasures", New Object() {PartId})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginGetPartUnitOfMeasures(ByVal PartId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartUnitOfMeasures", New Object() {PartId}, callback, asyncState)
        End Function
        
        Public Function EndGetPartUnitOfMeasures(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' DocumentDetailID is a Nullable(Of Integer) marked IsNullable, so Nothing goes out as an
        ''' element flagged xsi:nil="true" rather than being omitted, while a value such as 17 goes
        ''' as 17. Action is a free string here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetPartUnitOfMeasuresWithDefault", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DocumentDetailID As System.Nullable(Of Integer)) As DataSet
            ' Boxing a Nullable with no value gives Nothing in the array, and a Nullable with a
            ' value boxes as a plain Integer, which the serializer writes as xsd:int.
            Dim results() As Object = Me.Invoke("GetPartUnitOfMeasuresWithDefault", New Object() {PartId, Action, DocumentDetailID})
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' The Begin overload's DocumentDetailID carries no attribute, yet the nil handling still
        ''' applies, because the metadata comes from the synchronous method.
        ''' </summary>
        Public Function BeginGetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, ByVal DocumentDetailID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartUnitOfMeasuresWithDefault", New Object() {PartId, Action, DocumentDetailID}, callback, asyncState)
        End Function
        
        Public Function EndGetPartUnitOfMeasuresWithDefault(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Same operation shape as GetPartUnitOfMeasuresWithDefault, but Action is typed UoMActions
        ''' instead of a string, so its XML form is set by that type's serialization.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetPartUnitOfMeasuresWithDefault2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartUnitOfMeasuresWithDefault2(ByVal PartId As Integer, ByVal Action As UoMActions, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal DocumentDetailID As System.Nullable(Of Integer)) As DataSet
            Dim results() As Object = Me.Invoke("GetPartUnitOfMeasuresWithDefault2", New Object() {PartId, Action, DocumentDetailID})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginGetPartUnitOfMeasuresWithDefault2(ByVal PartId As Integer, ByVal Action As UoMActions, ByVal DocumentDetailID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartUnitOfMeasuresWithDefault2", New Object() {PartId, Action, DocumentDetailID}, callback, asyncState)
        End Function
        
        Public Function EndGetPartUnitOfMeasuresWithDefault2(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' Singular name, same signature and result type as GetPartUnitOfMeasures; the difference
        ''' lies in the operation the server runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/GetPartUnitOfMeasure", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartUnitOfMeasure(ByVal PartId As Integer) As DataSet
            Dim results() As Object = Me.Invoke("GetPartUnitOfMeasure", New Object() {PartId})
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginGetPartUnitOfMeasure(ByVal PartId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartUnitOfMeasure", New Object() {PartId}, callback, asyncState)
        End Function
        
        Public Function EndGetPartUnitOfMeasure(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataSet)
        End Function
        
        ''' <summary>
        ''' A part id and a lot number in; the Boolean converts from slot 0, with an empty slot
        ''' reading as False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotExistForPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotExistForPart(ByVal PartId As Integer, ByVal LotNumber As String) As Boolean
            Dim results() As Object = Me.Invoke("LotExistForPart", New Object() {PartId, LotNumber})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginLotExistForPart(ByVal PartId As Integer, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotExistForPart", New Object() {PartId, LotNumber}, callback, asyncState)
        End Function
        
        Public Function EndLotExistForPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' PartID1 is sent as PartID; checking FIFO, LIFO and perishable status for one part takes
        ''' three separate round trips through these methods.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartIsFIFO", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartIsFIFO(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer) As Boolean
            Dim results() As Object = Me.Invoke("PartIsFIFO", New Object() {PartID1})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginPartIsFIFO(ByVal PartID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartIsFIFO", New Object() {PartID1}, callback, asyncState)
        End Function
        
        Public Function EndPartIsFIFO(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same request shape as PartIsFIFO under another operation name; the Boolean comes from
        ''' slot 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartIsLIFO", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartIsLIFO(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer) As Boolean
            Dim results() As Object = Me.Invoke("PartIsLIFO", New Object() {PartID1})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginPartIsLIFO(ByVal PartID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartIsLIFO", New Object() {PartID1}, callback, asyncState)
        End Function
        
        Public Function EndPartIsLIFO(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same request shape again; an empty slot converts to False, as in the other Boolean
        ''' checks.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/PartIsPerishable", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartIsPerishable(<System.Xml.Serialization.XmlElementAttribute("PartID")> ByVal PartID1 As Integer) As Boolean
            Dim results() As Object = Me.Invoke("PartIsPerishable", New Object() {PartID1})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginPartIsPerishable(ByVal PartID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PartIsPerishable", New Object() {PartID1}, callback, asyncState)
        End Function
        
        Public Function EndPartIsPerishable(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Integer lot id in, lot number out as a String, Nothing when the response carries none.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/parts/LotNumberByLotID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotNumberByLotID(ByVal LotID As Integer) As String
            Dim results() As Object = Me.Invoke("LotNumberByLotID", New Object() {LotID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginLotNumberByLotID(ByVal LotID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotNumberByLotID", New Object() {LotID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The last async End in the class; like the others, it needs the IAsyncResult from its own
        ''' Begin call, and passing one from another operation fails.
        ''' </summary>
        Public Function EndLotNumberByLotID(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
