' Gives the program typed calls to a remote SOAP web service that answers questions about clients
' and their locations, returning DataSets, strings and numeric IDs. Each operation comes in three
' forms: a blocking method, and a Begin/End pair for asynchronous use. All three forms pass the
' operation name and an object array of arguments to the inherited Invoke machinery. That
' machinery serializes the request, posts it to the Url set in the constructor, and deserializes
' the reply. Only the blocking method carries the SOAP attribute that fixes the action and
' namespaces, and the Begin/End forms reach that metadata through the same name string.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Client
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these proxy methods instead of into them.
    ''' DesignerCategory("code") makes the editor open the class as code rather than in a designer.
    ''' The binding namespace given here matches the request and response namespaces in every
    ''' SoapDocumentMethod attribute below, so a change to one must be copied to all of them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="client_locationSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/client_location")>  _
    Public Class client_location
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' The endpoint is fixed when the object is built, after the base constructor has run. A
        ''' caller that needs another server must assign Url after construction and before the first
        ''' call, because each Invoke or BeginInvoke reads Url when the request is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://appserver.example/WELMETEC_eTrack_ws/client_location.asmx"
        End Sub
        
        ''' <summary>
        ''' The action URI goes into the SOAPAction header. Literal/Wrapped means the body is one
        ''' element named after the operation in the request namespace, with one child per parameter
        ''' named after that parameter. Renaming intClientID would therefore change the XML the
        ''' server receives, even though callers compiled against this class would not notice.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/LocationList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LocationList(ByVal intClientID As Double) As System.Data.DataSet
            ' The string must equal this method's own name: Invoke looks up the method of that
            ' name on this class to read its SOAP attribute and parameter list. The array must
            ' hold the arguments in declaration order, one per parameter, so the value is sent as
            ' a Double exactly as declared.
            Dim results() As Object = Me.Invoke("LocationList", New Object() {intClientID})
            ' The reply's values arrive as an object array whose first element is the return
            ' value. CType only casts it, so a Nothing reply becomes a Nothing DataSet and a reply
            ' of another type throws InvalidCastException.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns at once without waiting for the server. The callback, if given, runs when the
        ''' reply arrives, and asyncState travels unchanged to IAsyncResult.AsyncState so the
        ''' callback can tell calls apart. No SOAP attribute is needed here because the name string
        ''' points BeginInvoke at LocationList's metadata.
        ''' </summary>
        Public Function BeginLocationList(ByVal intClientID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LocationList", New Object() {intClientID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult returned by BeginLocationList on this same instance.
        ''' EndInvoke waits if the call has not finished. Any failure raised during the call, such
        ''' as a SOAP fault or a network error, is thrown from here rather than from the Begin
        ''' method.
        ''' </summary>
        Public Function EndLocationList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The filter text is sent unchanged as a single string element; no trimming, escaping or
        ''' filtering happens on this side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/FilteredClientList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FilteredClientList(ByVal filterString As String) As System.Data.DataSet
            ' Same pattern as LocationList: the name must match the method, and the one-element
            ' array carries filterString.
            Dim results() As Object = Me.Invoke("FilteredClientList", New Object() {filterString})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginFilteredClientList(ByVal filterString As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("FilteredClientList", New Object() {filterString}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair with BeginFilteredClientList; the DataSet comes back as element 0 of the reply
        ''' values.
        ''' </summary>
        Public Function EndFilteredClientList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes no arguments, so the wrapped request element has no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/ClientList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientList() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, because the upper bound -1 gives no
            ' elements. It matches the zero parameters declared on this method.
            Dim results() As Object = Me.Invoke("ClientList", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginClientList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' An empty argument array is passed here too, so that the argument count matches the
            ' sync method's signature.
            Return Me.BeginInvoke("ClientList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndClientList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The client ID is an Integer here, while LocationList takes a Double and
        ''' GetAccountNumberByClientID takes a String. Callers must convert to each operation's
        ''' declared type, and that type also sets how the value is written in XML.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/ClientName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientName(ByVal ClientID As Integer) As String
            Dim results() As Object = Me.Invoke("ClientName", New Object() {ClientID})
            ' A String reply is returned as is; if the reply element is absent, this cast yields
            ' Nothing rather than an empty string.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginClientName(ByVal ClientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientName", New Object() {ClientID}, callback, asyncState)
        End Function
        
        Public Function EndClientName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The Boolean is serialized as an XML boolean, true or false, under the element name
        ''' isReceiving.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/ClientListOpen", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientListOpen(ByVal isReceiving As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ClientListOpen", New Object() {isReceiving})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginClientListOpen(ByVal isReceiving As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientListOpen", New Object() {isReceiving}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair with BeginClientListOpen on the same proxy instance.
        ''' </summary>
        Public Function EndClientListOpen(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Parameterless operation; it is built the same way as ClientList, with an empty argument
        ''' array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/ShipToClientList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ShipToClientList() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ShipToClientList", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginShipToClientList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name string must stay in step with the ShipToClientList method name,
            ' or BeginInvoke cannot find the SOAP metadata.
            Return Me.BeginInvoke("ShipToClientList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndShipToClientList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns the ID as a Double. This side defines no "not found" value, so callers have to
        ''' handle whatever number the server sends back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetClientID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientID(ByVal clientName As String) As Double
            Dim results() As Object = Me.Invoke("GetClientID", New Object() {clientName})
            ' Unboxes the Double held in element 0. Under VB conversion rules a Nothing element
            ' becomes 0 rather than throwing.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetClientID(ByVal clientName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetClientID", New Object() {clientName}, callback, asyncState)
        End Function
        
        Public Function EndGetClientID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The argument is an Integer, but the result is a Double, matching GetClientID. A caller
        ''' that needs an Integer must convert it explicitly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetClientIDByLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientIDByLocationID(ByVal LocationID As Integer) As Double
            Dim results() As Object = Me.Invoke("GetClientIDByLocationID", New Object() {LocationID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetClientIDByLocationID(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetClientIDByLocationID", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndGetClientIDByLocationID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Unlike ClientName, this operation takes the client ID as a String. The value is sent as
        ''' text, so numeric formatting is up to the caller.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetAccountNumberByClientID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAccountNumberByClientID(ByVal clientID As String) As String
            Dim results() As Object = Me.Invoke("GetAccountNumberByClientID", New Object() {clientID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetAccountNumberByClientID(ByVal clientID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAccountNumberByClientID", New Object() {clientID}, callback, asyncState)
        End Function
        
        Public Function EndGetAccountNumberByClientID(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Account number goes in as a String and the client ID comes back as a Double, the same
        ''' return type GetClientID uses.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetClientIDByAccountNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetClientIDByAccountNumber(ByVal accountNumber As String) As Double
            Dim results() As Object = Me.Invoke("GetClientIDByAccountNumber", New Object() {accountNumber})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetClientIDByAccountNumber(ByVal accountNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetClientIDByAccountNumber", New Object() {accountNumber}, callback, asyncState)
        End Function
        
        Public Function EndGetClientIDByAccountNumber(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Despite the name, the reply is a Double, not a Boolean. Nothing here maps it to true or
        ''' false, so callers decide how to read the number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/IsClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsClient(ByVal clientName As String) As Double
            Dim results() As Object = Me.Invoke("IsClient", New Object() {clientName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginIsClient(ByVal clientName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("IsClient", New Object() {clientName}, callback, asyncState)
        End Function
        
        Public Function EndIsClient(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Two parameters. The request carries both as sibling elements named clientName and
        ''' locationName, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationID(ByVal clientName As String, ByVal locationName As String) As Double
            ' The array order must follow the parameter order, because Invoke pairs array
            ' positions with the method's parameters. Swapping the two entries would send each
            ' value under the other element name.
            Dim results() As Object = Me.Invoke("GetLocationID", New Object() {clientName, locationName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetLocationID(ByVal clientName As String, ByVal locationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same two arguments in the same order as the sync call, followed by the callback
            ' and state that BeginInvoke needs.
            Return Me.BeginInvoke("GetLocationID", New Object() {clientName, locationName}, callback, asyncState)
        End Function
        
        Public Function EndGetLocationID(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Same shape as GetLocationID, but the client is identified by account number instead of
        ''' by name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetLocationIDByAccountNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationIDByAccountNumber(ByVal accountNumber As String, ByVal locationName As String) As Double
            ' accountNumber comes first and locationName second, matching the declaration.
            Dim results() As Object = Me.Invoke("GetLocationIDByAccountNumber", New Object() {accountNumber, locationName})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginGetLocationIDByAccountNumber(ByVal accountNumber As String, ByVal locationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocationIDByAccountNumber", New Object() {accountNumber, locationName}, callback, asyncState)
        End Function
        
        Public Function EndGetLocationIDByAccountNumber(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Parameterless; the result set is chosen entirely by the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/LocationsWithWH", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LocationsWithWH() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("LocationsWithWH", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginLocationsWithWH(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LocationsWithWH", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndLocationsWithWH(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Parameterless, like LocationsWithWH, and also returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/ClientsWithWH", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ClientsWithWH() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ClientsWithWH", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginClientsWithWH(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ClientsWithWH", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndClientsWithWH(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes a location ID as an Integer and returns one String. Any structure inside the
        ''' address text is not split apart here.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/LocationAddress", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LocationAddress(ByVal locationID As Integer) As String
            Dim results() As Object = Me.Invoke("LocationAddress", New Object() {locationID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginLocationAddress(ByVal locationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LocationAddress", New Object() {locationID}, callback, asyncState)
        End Function
        
        Public Function EndLocationAddress(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This is one of the few operations whose result is an Integer instead of a Double.
        ''' Callers switching between lookups must not assume one ID type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetLocationIdByBinName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationIdByBinName(ByVal binName As String) As Integer
            Dim results() As Object = Me.Invoke("GetLocationIdByBinName", New Object() {binName})
            ' Unboxes element 0 as an Integer; a Nothing element converts to 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginGetLocationIdByBinName(ByVal binName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocationIdByBinName", New Object() {binName}, callback, asyncState)
        End Function
        
        Public Function EndGetLocationIdByBinName(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Mixes a String bin name with a Double location ID and returns an Integer. The array
        ''' below must keep binName first to match the declaration.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/client_location/GetLocationIDByClientWarehouse", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationIDByClientWarehouse(ByVal binName As String, ByVal ClientLocationID As Double) As Integer
            ' Element order follows the declaration: binName, then ClientLocationID.
            Dim results() As Object = Me.Invoke("GetLocationIDByClientWarehouse", New Object() {binName, ClientLocationID})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginGetLocationIDByClientWarehouse(ByVal binName As String, ByVal ClientLocationID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocationIDByClientWarehouse", New Object() {binName, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pair with BeginGetLocationIDByClientWarehouse. Errors from the remote call appear here,
        ''' and the Integer result is read from element 0.
        ''' </summary>
        Public Function EndGetLocationIDByClientWarehouse(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
    End Class
End Namespace
