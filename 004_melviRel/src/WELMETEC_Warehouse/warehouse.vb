Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Warehouse
    
    ''' <summary>
    ''' Client for the warehouse SOAP service. Each operation has a blocking method plus a Begin/End
    ''' pair. All three share the SOAP action, namespaces and parameter metadata declared on the
    ''' blocking method, so that attribute alone fixes the wire contract. The binding name and
    ''' namespace must stay equal to the service's own, or the messages no longer line up with what
    ''' it expects.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="warehouseSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>  _
    Public Class warehouse
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Calls the base constructor first so the protocol settings exist before Url is assigned.
        ''' </summary>
        Public Sub New()
            ' Only Url is assigned after this call, so every other protocol setting keeps whatever
            ' value the base constructor leaves; a caller that needs different settings changes
            ' them on the instance before the first request.
            MyBase.New
            ' Fixed default endpoint. To target another host, assign Url after construction and
            ' before the first call; every call here reads the Url property at call time.
            Me.Url = "http://inventory-host.example/WELMETEC_eTrack_ws/warehouse.asmx"
        End Sub
        
        ''' <summary>
        ''' With Wrapped literal style the parameter names become the element names inside the
        ''' request wrapper. Renaming dblAssetID or strWarehouseLocation changes the message on the
        ''' wire even though every caller still compiles. The method name given to Invoke must also
        ''' match the attributed method's name exactly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_Asset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_Asset(ByVal dblAssetID As Double, ByVal strWarehouseLocation As String) As Boolean
            ' Values are matched to parameters by position in this array, not by name, so the
            ' order must follow the declared parameter list. Invoke blocks the calling thread
            ' until the reply arrives or the timeout runs out. A SOAP fault is thrown as
            ' SoapException and a transport failure as WebException, so the line below never runs
            ' in those cases.
            Dim results() As Object = Me.Invoke("WarehouseMove_Asset", New Object() {dblAssetID, strWarehouseLocation})
            ' results(0) holds the return value; ByRef parameters would follow it, and this method
            ' has none. CType turns Nothing into False for a Boolean, so an empty reply cannot be
            ' told apart from a False answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns at once, before the request completes. callback runs on a worker thread, not the
        ''' form's thread, so Windows Forms controls must be updated through Control.Invoke.
        ''' asyncState comes back untouched in IAsyncResult.AsyncState.
        ''' </summary>
        Public Function BeginWarehouseMove_Asset(ByVal dblAssetID As Double, ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The string passed here must spell the blocking method's name exactly, because that
            ' name is how BeginInvoke finds the SOAP action and parameter metadata declared on
            ' WarehouseMove_Asset. The array keeps the same order: the ID first, then the
            ' location.
            Return Me.BeginInvoke("WarehouseMove_Asset", New Object() {dblAssetID, strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits if the call is still running, and it rethrows any fault or transport
        ''' error, so exceptions surface here rather than in Begin. Pass only the IAsyncResult
        ''' returned by BeginWarehouseMove_Asset. A result from a call that returned a DataSet would
        ''' make the Boolean cast below throw InvalidCastException.
        ''' </summary>
        Public Function EndWarehouseMove_Asset(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke returns the same kind of array as the blocking Invoke. The reply value
            ' sits at index 0, and this operation has nothing after it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' This cast mirrors the one in WarehouseMove_Asset, so the synchronous and
            ' asynchronous paths report the same reply in the same way.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Picks the asset by serial-number text rather than numeric ID, and the answer is a
        ''' String. CType passes Nothing through, so check for Nothing before reading it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN(ByVal sAssetSN As String, ByVal strWarehouseLocation As String) As String
            ' The serial-number text and the location go out as the two wrapped elements, in this
            ' order. This method does not test, trim or reject either String before sending it.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN", New Object() {sAssetSN, strWarehouseLocation})
            ' When the reply holds a String, CType returns that same String. Nothing stays
            ' Nothing, and no empty string is put in its place.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WarehouseMove_AssetSN. It takes the same two values in the same
        ''' order, plus the callback and the state object that travel with the call. The String
        ''' answer is read later through EndWarehouseMove_AssetSN.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array is built at the moment of the call, so the values sent are the ones held
            ' right now. Reassigning the caller's variables after this line does not change the
            ' message.
            Return Me.BeginInvoke("WarehouseMove_AssetSN", New Object() {sAssetSN, strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult returned by BeginWarehouseMove_AssetSN. It blocks until the reply
        ''' has arrived, then returns the same String the blocking method would have returned.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN(ByVal asyncResult As System.IAsyncResult) As String
            ' A SOAP fault or transport error recorded during the asynchronous call is thrown from
            ' this line. A Try block placed around the End call is therefore where such errors are
            ' caught.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The answer is read from index 0, as in the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same as WarehouseMove_AssetSN with notes added as the third element. A Nothing notes
        ''' value is left out of the message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String) As String
            ' The first two positions are the same as in WarehouseMove_AssetSN. notes is added as
            ' the third element of the request wrapper.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN2", New Object() {sAssetSN, strWarehouseLocation, notes})
            ' Same String cast as the other AssetSN moves.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' notes is the third argument and callback the fourth. Shifting an argument into the
        ''' callback slot fails to compile because the types differ, but swapping the three Strings
        ''' among themselves compiles.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must hold three elements in the blocking method's order so that
            ' BeginInvoke can match them to the declared parameters.
            Return Me.BeginInvoke("WarehouseMove_AssetSN2", New Object() {sAssetSN, strWarehouseLocation, notes}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginWarehouseMove_AssetSN2. It blocks if the reply has not
        ''' arrived yet.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN2(ByVal asyncResult As System.IAsyncResult) As String
            ' A server-side SOAP fault is rethrown here rather than from the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String at index 0 is read exactly as in WarehouseMove_AssetSN2.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds UserName after notes. The four String arguments are matched by position, so
        ''' swapping notes and UserName compiles silently.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN3(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal UserName As String) As String
            ' Four Strings in order: serial number, location, notes, UserName. For example, the
            ' arguments ("A100", "B2", "moved", "user1") are sent as four elements in exactly that
            ' order.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN3", New Object() {sAssetSN, strWarehouseLocation, notes, UserName})
            ' The String reply passes through unchanged, and so does Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Four value Strings come before callback and asyncState. asyncState is handed back on the
        ''' IAsyncResult, which lets a shared callback tell this move apart from others.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN3(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and the array length must both agree with WarehouseMove_AssetSN3,
            ' which has four elements.
            Return Me.BeginInvoke("WarehouseMove_AssetSN3", New Object() {sAssetSN, strWarehouseLocation, notes, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pass the IAsyncResult returned by BeginWarehouseMove_AssetSN3. The String cast below
        ''' applies to whatever the call behind that result returned.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN3(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A String reply is returned as the same String, and Nothing is returned as Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' ReasonCodeID is a plain Integer, so it is always sent and cannot be left out; 0 goes
        ''' over as the number 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN4(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal UserName As String, ByVal ReasonCodeID As Integer) As String
            ' ReasonCodeID is boxed as an Integer in the fifth slot. The four Strings before it
            ' keep the order used by WarehouseMove_AssetSN3.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN4", New Object() {sAssetSN, strWarehouseLocation, notes, UserName, ReasonCodeID})
            ' Nothing from the reply stays Nothing, so test for it before reading the text.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' ReasonCodeID is the only value argument that is not a String. It sits fifth, directly
        ''' before callback.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN4(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal UserName As String, ByVal ReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Five elements, in the order WarehouseMove_AssetSN4 declares them.
            Return Me.BeginInvoke("WarehouseMove_AssetSN4", New Object() {sAssetSN, strWarehouseLocation, notes, UserName, ReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the call started by BeginWarehouseMove_AssetSN4 has ended, and rethrows any
        ''' error stored during that call.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN4(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String reply is read from index 0.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' ClientLocationID is a Double, unlike the Integer LocationID parameters elsewhere. An
        ''' Integer ID widens without loss, so 42 goes out as 42.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN2ToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN2ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String) As String
            ' ClientLocationID is boxed as a Double in the third slot, between the location and
            ' notes. An Integer ID widens into that slot with no change in value.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN2ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes})
            ' Nothing passes through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The third value argument is the Double ClientLocationID. It is surrounded by Strings:
        ''' serial number and location before it, notes after it.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN2ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must match WarehouseMove_AssetSN2ToLocation element by element: four
            ' values.
            Return Me.BeginInvoke("WarehouseMove_AssetSN2ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Rethrows any error stored during the asynchronous call, then reads the String at index
        ''' 0.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN2ToLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same order as WarehouseMove_AssetSN2ToLocation with username appended last. Notes and
        ''' username are both Strings and easy to swap.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseMove_AssetSN3ToLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseMove_AssetSN3ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal username As String) As String
            ' Five elements: serial number, location, ClientLocationID, notes, username. Putting
            ' username before notes here would swap what the two elements contain, and no error
            ' would be raised.
            Dim results() As Object = Me.Invoke("WarehouseMove_AssetSN3ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, username})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same five values as WarehouseMove_AssetSN3ToLocation, followed by callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginWarehouseMove_AssetSN3ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The returned IAsyncResult is the only handle EndWarehouseMove_AssetSN3ToLocation
            ' accepts. Keep it, or take it from the callback's argument.
            Return Me.BeginInvoke("WarehouseMove_AssetSN3ToLocation", New Object() {sAssetSN, strWarehouseLocation, ClientLocationID, notes, username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in. A call that has already finished returns at once.
        ''' </summary>
        Public Function EndWarehouseMove_AssetSN3ToLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The DataSet travels with its schema. Table and column names come from the reply and none
        ''' are fixed in this class. Nothing is returned when the reply holds no DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/AssetOwner", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AssetOwner(ByVal strSerialNumber As String) As System.Data.DataSet
            ' strSerialNumber is the only element inside the request wrapper. A Nothing value is
            ' left out, so the service then receives no serial number at all.
            Dim results() As Object = Me.Invoke("AssetOwner", New Object() {strSerialNumber})
            ' DataSet is a reference type, so this cast does no conversion. A DataSet reply comes
            ' back as the same object, and Nothing stays Nothing.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AssetOwner. The serial number is captured now, and the DataSet is
        ''' read in EndAssetOwner.
        ''' </summary>
        Public Function BeginAssetOwner(ByVal strSerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssetOwner", New Object() {strSerialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the DataSet of the finished AssetOwner call, blocking first if the call is still
        ''' running.
        ''' </summary>
        Public Function EndAssetOwner(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' When EndAssetOwner is called inside the callback, this DataSet is handed over on
            ' that worker thread.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a DataSet keyed by serial number, like AssetOwner. Callers must handle both
        ''' Nothing and a DataSet with no rows.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CurrentWHLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CurrentWHLocation(ByVal strSerialNumber As String) As System.Data.DataSet
            ' Sends one serial-number element, as AssetOwner does, but under the CurrentWHLocation
            ' operation name.
            Dim results() As Object = Me.Invoke("CurrentWHLocation", New Object() {strSerialNumber})
            ' A DataSet with no tables, or with tables but no rows, is returned exactly as it
            ' arrived.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The serial number is captured now, and the DataSet is read in EndCurrentWHLocation.
        ''' </summary>
        Public Function BeginCurrentWHLocation(ByVal strSerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CurrentWHLocation", New Object() {strSerialNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the CurrentWHLocation reply is available, then reads the DataSet at index
        ''' 0.
        ''' </summary>
        Public Function EndCurrentWHLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing passes through, so check for it before reading any table.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' dblQTY is a String despite its prefix, and the text goes onto the wire exactly as the
        ''' caller formatted it. Under a culture with a decimal comma, 2.5.ToString() gives "2,5".
        ''' Format with CultureInfo.InvariantCulture if a point is wanted.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String) As Boolean
            ' Nothing here parses or checks the quantity text. An empty string or a value such as
            ' "abc" reaches the service as is.
            Dim results() As Object = Me.Invoke("MovePartQTY", New Object() {strPartName, strFROM, strTO, dblQTY})
            ' Boolean outcome of the move. The method adds no check of its own before returning
            ' it.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The quantity is still a String here. Format it before this call, because the array
        ''' captures the text exactly as it is given.
        ''' </summary>
        Public Function BeginMovePartQTY(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Four elements in the order of MovePartQTY: part, from, to, quantity text.
            Return Me.BeginInvoke("MovePartQTY", New Object() {strPartName, strFROM, strTO, dblQTY}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the MovePartQTY reply is in, and rethrows any error stored during the call.
        ''' </summary>
        Public Function EndMovePartQTY(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' MovePartQTY with notes added last. dblQTY is still text with the same culture rule.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY2(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String) As Boolean
            ' Five elements: part, from, to, quantity text, notes. strFROM and strTO are adjacent
            ' Strings, so reversing them moves stock in the opposite direction and this class
            ' raises no error.
            Dim results() As Object = Me.Invoke("MovePartQTY2", New Object() {strPartName, strFROM, strTO, dblQTY, notes})
            ' The Boolean reply is returned without any further check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' notes comes last among the values, just before callback.
        ''' </summary>
        Public Function BeginMovePartQTY2(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same five-element order as MovePartQTY2.
            Return Me.BeginInvoke("MovePartQTY2", New Object() {strPartName, strFROM, strTO, dblQTY, notes}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMovePartQTY2.
        ''' </summary>
        Public Function EndMovePartQTY2(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean is read from index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds UserName after notes. Both are Strings next to each other, so their order is
        ''' checked only by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY3(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal UserName As String) As Boolean
            ' Six Strings in total. Only their position tells UserName from notes, and both of
            ' them from the part, bin and quantity values before them.
            Dim results() As Object = Me.Invoke("MovePartQTY3", New Object() {strPartName, strFROM, strTO, dblQTY, notes, UserName})
            ' The Boolean reply is returned without any further check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' All six value arguments are Strings, in the order of MovePartQTY3.
        ''' </summary>
        Public Function BeginMovePartQTY3(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array length must stay at six to match the declared parameters.
            Return Me.BeginInvoke("MovePartQTY3", New Object() {strPartName, strFROM, strTO, dblQTY, notes, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply arrives, then reads the Boolean answer.
        ''' </summary>
        Public Function EndMovePartQTY3(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Adds ReasonCodeID as an always-sent Integer after UserName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY4", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY4(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal UserName As String, ByVal ReasonCodeID As Integer) As Boolean
            ' ReasonCodeID is the seventh element and the only one that is not a String. The first
            ' six follow MovePartQTY3.
            Dim results() As Object = Me.Invoke("MovePartQTY4", New Object() {strPartName, strFROM, strTO, dblQTY, notes, UserName, ReasonCodeID})
            ' Boolean result at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ReasonCodeID, an Integer, comes just before callback.
        ''' </summary>
        Public Function BeginMovePartQTY4(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal UserName As String, ByVal ReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Seven elements, in the same order as MovePartQTY4.
            Return Me.BeginInvoke("MovePartQTY4", New Object() {strPartName, strFROM, strTO, dblQTY, notes, UserName, ReasonCodeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMovePartQTY4, rethrowing any stored error.
        ''' </summary>
        Public Function EndMovePartQTY4(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ClientLocationID sits between strTO and dblQTY in this method. In the
        ''' WarehouseMove_AssetSN...ToLocation methods it follows strWarehouseLocation instead, so
        ''' the position differs from one family to the next.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY2AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY2AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String) As Boolean
            ' Order is part, from, to, ClientLocationID, quantity text, notes. For example,
            ' ClientLocationID 42 with the quantity "2.5" puts the Double 42 fourth and the text
            ' "2.5" fifth.
            Dim results() As Object = Me.Invoke("MovePartQTY2AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes})
            ' Boolean outcome, returned as it came.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Six value arguments, with the Double ClientLocationID fourth.
        ''' </summary>
        Public Function BeginMovePartQTY2AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as MovePartQTY2AtLocation.
            Return Me.BeginInvoke("MovePartQTY2AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Boolean answer.
        ''' </summary>
        Public Function EndMovePartQTY2AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' MovePartQTY2AtLocation with username appended. ClientLocationID keeps its fourth
        ''' position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY3AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY3AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String, ByVal username As String) As Boolean
            ' Seven elements, ending with username after notes.
            Dim results() As Object = Me.Invoke("MovePartQTY3AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes, username})
            ' Boolean result at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Seven value arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginMovePartQTY3AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must keep ClientLocationID at index 3, counted from zero, as in the
            ' blocking method.
            Return Me.BeginInvoke("MovePartQTY3AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes, username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMovePartQTY3AtLocation.
        ''' </summary>
        Public Function EndMovePartQTY3AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' ClientLocationID (fourth) and ClientLocationIDTo (eighth) are both Doubles, split by the
        ''' quantity, notes and user name. Passing them in the wrong order compiles and moves
        ''' against the wrong site.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MovePartQTY4AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MovePartQTY4AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String, ByVal username As String, ByVal ClientLocationIDTo As Double) As Boolean
            ' Eight elements, with ClientLocationID fourth and ClientLocationIDTo last. A move
            ' from site 1 to site 2 therefore passes 1 as the fourth argument and 2 as the eighth.
            Dim results() As Object = Me.Invoke("MovePartQTY4AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes, username, ClientLocationIDTo})
            ' Boolean outcome, returned as it came.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Eight value arguments come before callback. The two Doubles keep the blocking method's
        ''' fourth and eighth positions.
        ''' </summary>
        Public Function BeginMovePartQTY4AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String, ByVal username As String, ByVal ClientLocationIDTo As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same eight-element order as MovePartQTY4AtLocation.
            Return Me.BeginInvoke("MovePartQTY4AtLocation", New Object() {strPartName, strFROM, strTO, ClientLocationID, dblQTY, notes, username, ClientLocationIDTo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndMovePartQTY4AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' QTY is an Integer here, unlike MoveLot2 and the AtLocation variants, which take a
        ''' Double. With implicit conversion a Double argument is rounded half to even: 2.5 becomes
        ''' 2 and 3.5 becomes 4. Use MoveLot2 when a fractional amount must survive.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveLot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveLot(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal LotNumber As String, ByVal QTY As Integer, ByVal info As LotMoveInformation) As LotMoveResult
            ' info is serialized as a nested element. A Nothing reference is left out of the
            ' message rather than sent as nil, since this parameter has no IsNullable marking.
            Dim results() As Object = Me.Invoke("MoveLot", New Object() {PartName, BinFrom, BinTo, LotNumber, QTY, info})
            ' The reply object is cast to LotMoveResult with no conversion. Nothing passes
            ' through, so test for it before reading the result.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' QTY is declared Integer here as well. Under implicit conversion a Double quantity is
        ''' therefore rounded when this method is called, before the value enters the array.
        ''' </summary>
        Public Function BeginMoveLot(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal LotNumber As String, ByVal QTY As Integer, ByVal info As LotMoveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Six elements, in the same order as MoveLot, with info last.
            Return Me.BeginInvoke("MoveLot", New Object() {PartName, BinFrom, BinTo, LotNumber, QTY, info}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMoveLot and returns its LotMoveResult.
        ''' </summary>
        Public Function EndMoveLot(ByVal asyncResult As System.IAsyncResult) As LotMoveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as MoveLot, and Nothing passes through.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' QTY is a Double here, so 2.5 is sent as 2.5 rather than rounded.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveLot2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveLot2(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation) As LotMoveResult
            ' QTY is boxed as a Double in the fifth slot and info sits sixth. An Integer quantity
            ' such as 3 widens to 3.0 with no loss.
            Dim results() As Object = Me.Invoke("MoveLot2", New Object() {PartName, BinFrom, BinTo, LotNumber, QTY, info})
            ' Nothing passes through unchanged.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' QTY is a Double here as well, so a fractional amount entered in this asynchronous form
        ''' is kept.
        ''' </summary>
        Public Function BeginMoveLot2(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same six-element order as MoveLot2.
            Return Me.BeginInvoke("MoveLot2", New Object() {PartName, BinFrom, BinTo, LotNumber, QTY, info}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the LotMoveResult.
        ''' </summary>
        Public Function EndMoveLot2(ByVal asyncResult As System.IAsyncResult) As LotMoveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' ClientLocationID comes before LotNumber, pushing LotNumber to fifth place, one later
        ''' than in MoveLot2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveLot2AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveLot2AtLocation(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation) As LotMoveResult
            ' Seven elements: part, bin from, bin to, ClientLocationID, lot, QTY, info. The two
            ' Doubles sit fourth and sixth, so swapping them compiles.
            Dim results() As Object = Me.Invoke("MoveLot2AtLocation", New Object() {PartName, BinFrom, BinTo, ClientLocationID, LotNumber, QTY, info})
            ' A LotMoveResult or Nothing is returned.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' Seven value arguments, with ClientLocationID fourth and QTY sixth.
        ''' </summary>
        Public Function BeginMoveLot2AtLocation(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as MoveLot2AtLocation.
            Return Me.BeginInvoke("MoveLot2AtLocation", New Object() {PartName, BinFrom, BinTo, ClientLocationID, LotNumber, QTY, info}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMoveLot2AtLocation.
        ''' </summary>
        Public Function EndMoveLot2AtLocation(ByVal asyncResult As System.IAsyncResult) As LotMoveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' LocationIDTo is appended after info, not next to ClientLocationID. Both are Doubles and
        ''' are told apart only by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveLot3AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveLot3AtLocation(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation, ByVal LocationIDTo As Double) As LotMoveResult
            ' Eight elements, with LocationIDTo last, after info. Moving lot stock from site 3 to
            ' site 5 puts 3 in the fourth slot and 5 in the eighth.
            Dim results() As Object = Me.Invoke("MoveLot3AtLocation", New Object() {PartName, BinFrom, BinTo, ClientLocationID, LotNumber, QTY, info, LocationIDTo})
            ' Nothing passes through unchanged.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' Eight value arguments. LocationIDTo is the last of them, directly before callback.
        ''' </summary>
        Public Function BeginMoveLot3AtLocation(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation, ByVal LocationIDTo As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same eight-element order as MoveLot3AtLocation.
            Return Me.BeginInvoke("MoveLot3AtLocation", New Object() {PartName, BinFrom, BinTo, ClientLocationID, LotNumber, QTY, info, LocationIDTo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndMoveLot3AtLocation(ByVal asyncResult As System.IAsyncResult) As LotMoveResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),LotMoveResult)
        End Function
        
        ''' <summary>
        ''' Answers a yes/no check by name. False covers both a False reply and an empty one.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseLocationExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
            ' Only strWarehouseLocation is sent. The Boolean in the reply is the whole answer.
            Dim results() As Object = Me.Invoke("WarehouseLocationExists", New Object() {strWarehouseLocation})
            ' Nothing is cached here, so each call makes a new round trip to the service.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The name is captured now, and the answer is read through EndWarehouseLocationExists.
        ''' </summary>
        Public Function BeginWarehouseLocationExists(ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseLocationExists", New Object() {strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Boolean.
        ''' </summary>
        Public Function EndWarehouseLocationExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same Boolean rule as WarehouseLocationExists. A True result depends only on what the
        ''' service returns for this name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/duplicateWarehouseLocationsExist", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function duplicateWarehouseLocationsExist(ByVal strWarehouseLocation As String) As Boolean
            ' The operation string starts with a lower-case letter and must match the method name
            ' exactly, or Invoke cannot find the attributed metadata.
            Dim results() As Object = Me.Invoke("duplicateWarehouseLocationsExist", New Object() {strWarehouseLocation})
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The Begin name is the operation name with Begin put in front, so no capital letter
        ''' follows Begin.
        ''' </summary>
        Public Function BeginduplicateWarehouseLocationsExist(ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same lower-case operation string as the blocking method.
            Return Me.BeginInvoke("duplicateWarehouseLocationsExist", New Object() {strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Boolean answer.
        ''' </summary>
        Public Function EndduplicateWarehouseLocationsExist(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' LocationID is an Integer here, while the ToLocation moves take a Double client location
        ''' ID. Convert explicitly when passing one to the other.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/duplicateWarehouseLocationsExistByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function duplicateWarehouseLocationsExistByLocation(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
            ' Name first, then LocationID, boxed as an Integer in the second slot.
            Dim results() As Object = Me.Invoke("duplicateWarehouseLocationsExistByLocation", New Object() {strWarehouseLocation, LocationID})
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Name, then Integer LocationID, then callback and asyncState.
        ''' </summary>
        Public Function BeginduplicateWarehouseLocationsExistByLocation(ByVal strWarehouseLocation As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("duplicateWarehouseLocationsExistByLocation", New Object() {strWarehouseLocation, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginduplicateWarehouseLocationsExistByLocation.
        ''' </summary>
        Public Function EndduplicateWarehouseLocationsExistByLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same name and LocationID pair as duplicateWarehouseLocationsExistByLocation. Only the
        ''' operation name differs on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseLocationInLocationExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
            ' Name first, LocationID second. A Double location ID has to be converted before this
            ' call because the parameter is an Integer.
            Dim results() As Object = Me.Invoke("WarehouseLocationInLocationExists", New Object() {strWarehouseLocation, LocationID})
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same two values as the blocking method, followed by callback and state.
        ''' </summary>
        Public Function BeginWarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseLocationInLocationExists", New Object() {strWarehouseLocation, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndWarehouseLocationInLocationExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Takes the name alone, with no LocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/ProcessWarehouseLocationExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessWarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
            ' A single name element under the ProcessWarehouseLocationExists operation.
            Dim results() As Object = Me.Invoke("ProcessWarehouseLocationExists", New Object() {strWarehouseLocation})
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The name is captured now, and the answer is read later through
        ''' EndProcessWarehouseLocationExists.
        ''' </summary>
        Public Function BeginProcessWarehouseLocationExists(ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ProcessWarehouseLocationExists", New Object() {strWarehouseLocation}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Boolean.
        ''' </summary>
        Public Function EndProcessWarehouseLocationExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Name plus Integer LocationID, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/ProcessWarehouseLocationInLocationExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcessWarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
            ' Two elements: the name String, then the Integer LocationID.
            Dim results() As Object = Me.Invoke("ProcessWarehouseLocationInLocationExists", New Object() {strWarehouseLocation, LocationID})
            ' Boolean answer at index 0.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same order as the blocking method, followed by callback and state.
        ''' </summary>
        Public Function BeginProcessWarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ProcessWarehouseLocationInLocationExists", New Object() {strWarehouseLocation, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginProcessWarehouseLocationInLocationExists.
        ''' </summary>
        Public Function EndProcessWarehouseLocationInLocationExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' CType turns Nothing into 0 for an Integer, so an absent value and an ID of 0 read the
        ''' same. Test for 0 before using the result as a key.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseLocationIDByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseLocationIDByLocation(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Integer
            ' Two elements, the name and then LocationID. The reply is a single Integer.
            Dim results() As Object = Me.Invoke("WarehouseLocationIDByLocation", New Object() {strWarehouseLocation, LocationID})
            ' A boxed Integer reply is unboxed here with no change in value.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Same two values as WarehouseLocationIDByLocation, then callback and state.
        ''' </summary>
        Public Function BeginWarehouseLocationIDByLocation(ByVal strWarehouseLocation As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseLocationIDByLocation", New Object() {strWarehouseLocation, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Integer.
        ''' </summary>
        Public Function EndWarehouseLocationIDByLocation(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so an empty reply reads 0 here too.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' locationID is a String here, while CommonWarehouseListByLocationID2 takes an Integer. An
        ''' ID of 7 must be passed as "7".
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseByLocation(ByVal locationID As String) As System.Data.DataSet
            ' The String locationID is sent exactly as given. No number is parsed or checked on
            ' this side.
            Dim results() As Object = Me.Invoke("WarehouseByLocation", New Object() {locationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The location ID text is captured now, and the DataSet is read later through
        ''' EndWarehouseByLocation.
        ''' </summary>
        Public Function BeginWarehouseByLocation(ByVal locationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseByLocation", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndWarehouseByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' New Object(-1) {} is a zero-length array, because VB array bounds are upper bounds. It
        ''' matches the empty parameter list; any element in it would not line up.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseList() As System.Data.DataSet
            ' Sends an empty request wrapper, because the array has no elements for it.
            Dim results() As Object = Me.Invoke("WarehouseList", New Object(-1) {})
            ' Even with no parameters, the reply value is still read from index 0.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Only callback and asyncState are taken, because the operation has no values to send.
        ''' </summary>
        Public Function BeginWarehouseList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Passes the same zero-length array as the blocking method.
            Return Me.BeginInvoke("WarehouseList", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataSet.
        ''' </summary>
        Public Function EndWarehouseList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing passes through unchanged.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the location ID as a String, like WarehouseByLocation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseListByLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseListByLocationID(ByVal locationID As String) As System.Data.DataSet
            ' One String element, sent unchanged.
            Dim results() As Object = Me.Invoke("WarehouseListByLocationID", New Object() {locationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The location ID text is captured now.
        ''' </summary>
        Public Function BeginWarehouseListByLocationID(ByVal locationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseListByLocationID", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginWarehouseListByLocationID.
        ''' </summary>
        Public Function EndWarehouseListByLocationID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' String location ID. The Integer form is CommonWarehouseListByLocationID2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CommonWarehouseListByLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CommonWarehouseListByLocationID(ByVal locationID As String) As System.Data.DataSet
            ' One String element under the CommonWarehouseListByLocationID operation.
            Dim results() As Object = Me.Invoke("CommonWarehouseListByLocationID", New Object() {locationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same single String value as the blocking method.
        ''' </summary>
        Public Function BeginCommonWarehouseListByLocationID(ByVal locationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CommonWarehouseListByLocationID", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndCommonWarehouseListByLocationID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Integer locationID, unlike the String form above. Both send a single element of the same
        ''' name, so only the operation name tells them apart on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CommonWarehouseListByLocationID2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CommonWarehouseListByLocationID2(ByVal locationID As Integer) As System.Data.DataSet
            ' locationID is boxed as an Integer. For example, 7 is sent as the number 7, where the
            ' String form would need the text "7".
            Dim results() As Object = Me.Invoke("CommonWarehouseListByLocationID2", New Object() {locationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the Integer form of the ID, as the blocking method does.
        ''' </summary>
        Public Function BeginCommonWarehouseListByLocationID2(ByVal locationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CommonWarehouseListByLocationID2", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginCommonWarehouseListByLocationID2.
        ''' </summary>
        Public Function EndCommonWarehouseListByLocationID2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes no argument and sends the same empty array as WarehouseList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CommonWarehouseListByLocationID3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CommonWarehouseListByLocationID3() As System.Data.DataSet
            ' The zero-length array gives an empty request wrapper under the
            ' CommonWarehouseListByLocationID3 operation.
            Dim results() As Object = Me.Invoke("CommonWarehouseListByLocationID3", New Object(-1) {})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Only callback and asyncState, since there are no values to send.
        ''' </summary>
        Public Function BeginCommonWarehouseListByLocationID3(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same zero-length array as the blocking method.
            Return Me.BeginInvoke("CommonWarehouseListByLocationID3", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataSet.
        ''' </summary>
        Public Function EndCommonWarehouseListByLocationID3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The value is a 64-bit Long. Storing it with CInt throws OverflowException for anything
        ''' past 2,147,483,647, for example 3,000,000,000, so keep it in a Long when comparing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseByLocationArrayHashcode", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseByLocationArrayHashcode(ByVal locationID As String) As Long
            ' The String locationID is the only element sent. The reply is a single Long.
            Dim results() As Object = Me.Invoke("WarehouseByLocationArrayHashcode", New Object() {locationID})
            ' A boxed Long is unboxed here with no change. An empty reply gives 0, just as the
            ' Integer methods do.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' The location ID text is captured now, and the Long is read through
        ''' EndWarehouseByLocationArrayHashcode.
        ''' </summary>
        Public Function BeginWarehouseByLocationArrayHashcode(ByVal locationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseByLocationArrayHashcode", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndWarehouseByLocationArrayHashcode(ByVal asyncResult As System.IAsyncResult) As Long
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Long cast as the blocking method.
            Return CType(results(0),Long)
        End Function
        
        ''' <summary>
        ''' CType passes Nothing through for arrays, so a missing list reaches the caller as Nothing
        ''' rather than as a zero-length array.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/WarehouseByLocationArray", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function WarehouseByLocationArray(ByVal locationID As String) As String()
            ' Same single String element as WarehouseByLocationArrayHashcode, under a different
            ' operation name.
            Dim results() As Object = Me.Invoke("WarehouseByLocationArray", New Object() {locationID})
            ' An array reply is returned as the same array object. No copy is made here.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' The location ID text is captured now, and the array is read later.
        ''' </summary>
        Public Function BeginWarehouseByLocationArray(ByVal locationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WarehouseByLocationArray", New Object() {locationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the String array.
        ''' </summary>
        Public Function EndWarehouseByLocationArray(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so Nothing passes through.
            Return CType(results(0),String())
        End Function
        
        ''' <summary>
        ''' All three arguments are Strings: child name, child name prefix, then parent name. A
        ''' caller that swaps child and parent still compiles, and the service receives the names in
        ''' the wrong roles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateChildWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String) As System.Data.DataSet
            ' Three elements, in the order child name, child prefix, parent name.
            Dim results() As Object = Me.Invoke("CreateChildWarehouseLocation", New Object() {ChildWarehouseLocationName, ChildWarehouseLocationNamePrefix, ParentWarehouseLocationName})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same three Strings in the same order, then callback and state.
        ''' </summary>
        Public Function BeginCreateChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateChildWarehouseLocation", New Object() {ChildWarehouseLocationName, ChildWarehouseLocationNamePrefix, ParentWarehouseLocationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginCreateChildWarehouseLocation.
        ''' </summary>
        Public Function EndCreateChildWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The result is a Double. CInt on it rounds half to even, so 2.5 becomes 2, and it throws
        ''' OverflowException outside the Integer range, so convert with care.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWarehouseLocation(ByVal NewWarehouseLocationName As String, ByVal LocationID As Integer) As Double
            ' Two elements: the new name, then the Integer LocationID.
            Dim results() As Object = Me.Invoke("CreateWarehouseLocation", New Object() {NewWarehouseLocationName, LocationID})
            ' A boxed Double reply is unboxed here. An empty reply reads 0.0.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Same two values as CreateWarehouseLocation, then callback and state.
        ''' </summary>
        Public Function BeginCreateWarehouseLocation(ByVal NewWarehouseLocationName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateWarehouseLocation", New Object() {NewWarehouseLocationName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Double.
        ''' </summary>
        Public Function EndCreateWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' The signature is identical to CreateWarehouseLocation; only the operation name sent on
        ''' the wire differs. Calling the wrong one compiles and runs without any sign.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateWarehouseLocationDeviceHidden", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWarehouseLocationDeviceHidden(ByVal NewWarehouseLocationName As String, ByVal LocationID As Integer) As Double
            ' Same two values as CreateWarehouseLocation. Only the operation string differs.
            Dim results() As Object = Me.Invoke("CreateWarehouseLocationDeviceHidden", New Object() {NewWarehouseLocationName, LocationID})
            ' A Double result, with 0.0 for an empty reply.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Uses the CreateWarehouseLocationDeviceHidden operation string. Mixing up this Begin
        ''' method with BeginCreateWarehouseLocation sends the other operation.
        ''' </summary>
        Public Function BeginCreateWarehouseLocationDeviceHidden(ByVal NewWarehouseLocationName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateWarehouseLocationDeviceHidden", New Object() {NewWarehouseLocationName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndCreateWarehouseLocationDeviceHidden(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Double cast as the blocking method.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' CreateChildWarehouseLocation with an Integer LocationID appended. The three leading
        ''' Strings keep the same order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateChildWarehouseLocationByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateChildWarehouseLocationByLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Four elements: three names in the CreateChildWarehouseLocation order, then
            ' LocationID.
            Dim results() As Object = Me.Invoke("CreateChildWarehouseLocationByLocation", New Object() {ChildWarehouseLocationName, ChildWarehouseLocationNamePrefix, ParentWarehouseLocationName, LocationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same four values as the blocking method, then callback and state.
        ''' </summary>
        Public Function BeginCreateChildWarehouseLocationByLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateChildWarehouseLocationByLocation", New Object() {ChildWarehouseLocationName, ChildWarehouseLocationNamePrefix, ParentWarehouseLocationName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginCreateChildWarehouseLocationByLocation.
        ''' </summary>
        Public Function EndCreateChildWarehouseLocationByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Needs only the parent name. The new pallet is described by the returned DataSet, which
        ''' may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateWarehousePallet", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWarehousePallet(ByVal ParentWarehouseLocationName As String) As System.Data.DataSet
            ' One parent-name element. A Nothing name is left out of the message.
            Dim results() As Object = Me.Invoke("CreateWarehousePallet", New Object() {ParentWarehouseLocationName})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The parent name is captured now, and the DataSet is read later.
        ''' </summary>
        Public Function BeginCreateWarehousePallet(ByVal ParentWarehouseLocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateWarehousePallet", New Object() {ParentWarehouseLocationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataSet.
        ''' </summary>
        Public Function EndCreateWarehousePallet(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Parent name then Integer LocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/CreateWarehousePalletByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateWarehousePalletByLocation(ByVal ParentWarehouseLocationName As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Two elements: the parent name String, then the boxed Integer LocationID.
            Dim results() As Object = Me.Invoke("CreateWarehousePalletByLocation", New Object() {ParentWarehouseLocationName, LocationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same two values as CreateWarehousePalletByLocation.
        ''' </summary>
        Public Function BeginCreateWarehousePalletByLocation(ByVal ParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateWarehousePalletByLocation", New Object() {ParentWarehouseLocationName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginCreateWarehousePalletByLocation.
        ''' </summary>
        Public Function EndCreateWarehousePalletByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Child first, new parent second. Both are Strings, so a reversed call compiles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveChildWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String) As System.Data.DataSet
            ' Two elements: the child name first, the new parent name second.
            Dim results() As Object = Me.Invoke("MoveChildWarehouseLocation", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Child and new parent are passed in the same order as in the blocking method.
        ''' </summary>
        Public Function BeginMoveChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveChildWarehouseLocation", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndMoveChildWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds username after the two names. All three are Strings matched only by position.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveChildWarehouseLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveChildWarehouseLocation2(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal username As String) As System.Data.DataSet
            ' Three Strings: child, new parent, username.
            Dim results() As Object = Me.Invoke("MoveChildWarehouseLocation2", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, username})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same three Strings in the same order, then callback and state.
        ''' </summary>
        Public Function BeginMoveChildWarehouseLocation2(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveChildWarehouseLocation2", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMoveChildWarehouseLocation2.
        ''' </summary>
        Public Function EndMoveChildWarehouseLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Adds an Integer LocationID after the child and new-parent names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveChildWarehouseLocationAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveChildWarehouseLocationAtLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer) As System.Data.DataSet
            ' Three elements: two names, then LocationID boxed as an Integer.
            Dim results() As Object = Me.Invoke("MoveChildWarehouseLocationAtLocation", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same three values as the blocking method.
        ''' </summary>
        Public Function BeginMoveChildWarehouseLocationAtLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveChildWarehouseLocationAtLocation", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataSet.
        ''' </summary>
        Public Function EndMoveChildWarehouseLocationAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' LocationID and ToLocationID are adjacent Integers, so swapping them compiles silently.
        ''' ChildWarehouseLocationName and NewParentWarehouseLocationName are adjacent Strings with
        ''' the same risk.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveChildWarehouseLocationAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveChildWarehouseLocationAtLocation2(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal ToLocationID As Integer) As System.Data.DataSet
            ' Four elements. A move from location 1 to location 2 passes 1 as LocationID in the
            ' third slot and 2 as ToLocationID in the fourth.
            Dim results() As Object = Me.Invoke("MoveChildWarehouseLocationAtLocation2", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID, ToLocationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The two Integer IDs keep the third and fourth positions, directly before callback.
        ''' </summary>
        Public Function BeginMoveChildWarehouseLocationAtLocation2(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal ToLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same four-element order as MoveChildWarehouseLocationAtLocation2.
            Return Me.BeginInvoke("MoveChildWarehouseLocationAtLocation2", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID, ToLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginMoveChildWarehouseLocationAtLocation2.
        ''' </summary>
        Public Function EndMoveChildWarehouseLocationAtLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' MoveChildWarehouseLocationAtLocation2 with username appended last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/MoveChildWarehouseLocationAtLocation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function MoveChildWarehouseLocationAtLocation3(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal ToLocationID As Integer, ByVal username As String) As System.Data.DataSet
            ' Five elements. username goes last, after the two Integer IDs.
            Dim results() As Object = Me.Invoke("MoveChildWarehouseLocationAtLocation3", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID, ToLocationID, username})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Five value arguments in the blocking method's order, then callback and state.
        ''' </summary>
        Public Function BeginMoveChildWarehouseLocationAtLocation3(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer, ByVal ToLocationID As Integer, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("MoveChildWarehouseLocationAtLocation3", New Object() {ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID, ToLocationID, username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndMoveChildWarehouseLocationAtLocation3(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Returns a String that may be Nothing when the reply carries no value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetChildWarehouseLocationParentBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetChildWarehouseLocationParentBin(ByVal ChildBinName As String) As String
            ' One child bin name element. The reply is a single String.
            Dim results() As Object = Me.Invoke("GetChildWarehouseLocationParentBin", New Object() {ChildBinName})
            ' A String reply passes through unchanged.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The child bin name is captured now, and the parent name is read later.
        ''' </summary>
        Public Function BeginGetChildWarehouseLocationParentBin(ByVal ChildBinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetChildWarehouseLocationParentBin", New Object() {ChildBinName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the String.
        ''' </summary>
        Public Function EndGetChildWarehouseLocationParentBin(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds an Integer LocationID after the child bin name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetChildWarehouseLocationParentBinAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetChildWarehouseLocationParentBinAtLocation(ByVal ChildBinName As String, ByVal LocationID As Integer) As String
            ' Two elements: the child bin name, then the boxed Integer LocationID.
            Dim results() As Object = Me.Invoke("GetChildWarehouseLocationParentBinAtLocation", New Object() {ChildBinName, LocationID})
            ' The String reply passes through unchanged, and Nothing stays Nothing.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same two values as the blocking method.
        ''' </summary>
        Public Function BeginGetChildWarehouseLocationParentBinAtLocation(ByVal ChildBinName As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetChildWarehouseLocationParentBinAtLocation", New Object() {ChildBinName, LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetChildWarehouseLocationParentBinAtLocation.
        ''' </summary>
        Public Function EndGetChildWarehouseLocationParentBinAtLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The String result may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetLocationName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationName(ByVal LocationID As Integer) As String
            ' The Integer LocationID is the only element sent.
            Dim results() As Object = Me.Invoke("GetLocationName", New Object() {LocationID})
            ' The String reply, or Nothing, is returned as is.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The ID is captured now, and the name is read later through EndGetLocationName.
        ''' </summary>
        Public Function BeginGetLocationName(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocationName", New Object() {LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndGetLocationName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same Integer rule: Nothing from the reply becomes 0, which cannot be told apart from a
        ''' real ID of 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLocationID(ByVal LocationName As String) As Integer
            ' The name String is the only element sent. The reply is one Integer.
            Dim results() As Object = Me.Invoke("GetLocationID", New Object() {LocationName})
            ' A boxed Integer reply is unboxed with no change in value.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The name is captured now, and the ID is read through EndGetLocationID.
        ''' </summary>
        Public Function BeginGetLocationID(ByVal LocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetLocationID", New Object() {LocationName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Integer.
        ''' </summary>
        Public Function EndGetLocationID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so an empty reply reads 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Takes shortUserName, not the full user name passed to the move calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetUserCheckInCheckOutPreferences", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetUserCheckInCheckOutPreferences(ByVal shortUserName As String) As System.Data.DataSet
            ' shortUserName is the only element sent.
            Dim results() As Object = Me.Invoke("GetUserCheckInCheckOutPreferences", New Object() {shortUserName})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The user name text is captured now, and the DataSet is read later.
        ''' </summary>
        Public Function BeginGetUserCheckInCheckOutPreferences(ByVal shortUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetUserCheckInCheckOutPreferences", New Object() {shortUserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetUserCheckInCheckOutPreferences.
        ''' </summary>
        Public Function EndGetUserCheckInCheckOutPreferences(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Integer ID in and String name out. The name may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetWarehouseName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWarehouseName(ByVal WarehouseLocationID As Integer) As String
            ' The Integer WarehouseLocationID is the only element sent.
            Dim results() As Object = Me.Invoke("GetWarehouseName", New Object() {WarehouseLocationID})
            ' The String reply, or Nothing, is returned as is.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The ID is captured now, and the name is read later.
        ''' </summary>
        Public Function BeginGetWarehouseName(ByVal WarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWarehouseName", New Object() {WarehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndGetWarehouseName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Returns an Integer, so a missing value arrives as 0 rather than Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetWarehouseLocationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWarehouseLocationID(ByVal WHName As String) As Integer
            ' The WHName String is the only element sent. GetWarehouseName goes the other way,
            ' from ID to name.
            Dim results() As Object = Me.Invoke("GetWarehouseLocationID", New Object() {WHName})
            ' A boxed Integer reply is unboxed unchanged.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The name is captured now, and the ID is read later.
        ''' </summary>
        Public Function BeginGetWarehouseLocationID(ByVal WHName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWarehouseLocationID", New Object() {WHName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Integer.
        ''' </summary>
        Public Function EndGetWarehouseLocationID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so an empty reply reads 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' WHName is a bin name String. The DataSet may be Nothing or have no rows.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetPartsInBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsInBin(ByVal WHName As String) As System.Data.DataSet
            ' One bin-name element.
            Dim results() As Object = Me.Invoke("GetPartsInBin", New Object() {WHName})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The bin name is captured now, and the DataSet is read later.
        ''' </summary>
        Public Function BeginGetPartsInBin(ByVal WHName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartsInBin", New Object() {WHName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetPartsInBin.
        ''' </summary>
        Public Function EndGetPartsInBin(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' This Sub returns nothing but is still a two-way call. The attribute does not set OneWay,
        ''' so Invoke waits for the reply and throws on a fault exactly as the value-returning
        ''' methods do.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/PartInventoryNotFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub PartInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String)
            ' The returned array is empty for a Sub and is dropped. The call has finished on the
            ' server side once this line returns without an exception.
            Me.Invoke("PartInventoryNotFound", New Object() {PartID, BinID, UserName})
        End Sub
        
        ''' <summary>
        ''' Three values: PartID and BinID as adjacent Integers, then UserName. Swapping the two IDs
        ''' compiles.
        ''' </summary>
        Public Function BeginPartInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three-element order as PartInventoryNotFound.
            Return Me.BeginInvoke("PartInventoryNotFound", New Object() {PartID, BinID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Call this even though no value comes back. It is where a fault or transport error from
        ''' BeginPartInventoryNotFound is rethrown; skipping it hides failures.
        ''' </summary>
        Public Sub EndPartInventoryNotFound(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded. What matters here is the wait for completion and
            ' any error rethrown.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Same rule as PartInventoryNotFound: no result, but still a blocking two-way call that
        ''' throws on a fault.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/LotInventoryNotFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub LotInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
            ' Four elements in the order PartID, BinID, LotNumber, UserName. The result array is
            ' dropped.
            Me.Invoke("LotInventoryNotFound", New Object() {PartID, BinID, LotNumber, UserName})
        End Sub
        
        ''' <summary>
        ''' Same four values as LotInventoryNotFound, then callback and state.
        ''' </summary>
        Public Function BeginLotInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as the blocking method.
            Return Me.BeginInvoke("LotInventoryNotFound", New Object() {PartID, BinID, LotNumber, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Call this even though no value comes back. It is where an error from the asynchronous
        ''' call is rethrown.
        ''' </summary>
        Public Sub EndLotInventoryNotFound(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' No LotNumber element; PartID, BinID and UserName only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/AssetsNotFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AssetsNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String)
            ' Three elements: PartID, BinID, UserName. The result array is dropped.
            Me.Invoke("AssetsNotFound", New Object() {PartID, BinID, UserName})
        End Sub
        
        ''' <summary>
        ''' Same three values as AssetsNotFound, then callback and state.
        ''' </summary>
        Public Function BeginAssetsNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as the blocking method.
            Return Me.BeginInvoke("AssetsNotFound", New Object() {PartID, BinID, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginAssetsNotFound, rethrowing any stored error.
        ''' </summary>
        Public Sub EndAssetsNotFound(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Username comes before LotNumber here. LotInventoryNotFound, InventoryNotFoundCommit and
        ''' InventoryNotFoundClear take them the other way round. All are Strings, so a swapped call
        ''' compiles and sends the user name as the lot.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/NotFoundEvent", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub NotFoundEvent(ByVal PartID As Integer, ByVal BinID As Integer, ByVal Username As String, ByVal LotNumber As String)
            ' Four elements: PartID, BinID, Username, LotNumber. The result array is dropped.
            Me.Invoke("NotFoundEvent", New Object() {PartID, BinID, Username, LotNumber})
        End Sub
        
        ''' <summary>
        ''' Username third and LotNumber fourth, as in NotFoundEvent.
        ''' </summary>
        Public Function BeginNotFoundEvent(ByVal PartID As Integer, ByVal BinID As Integer, ByVal Username As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as the blocking method.
            Return Me.BeginInvoke("NotFoundEvent", New Object() {PartID, BinID, Username, LotNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginNotFoundEvent, rethrowing any stored error.
        ''' </summary>
        Public Sub EndNotFoundEvent(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Same parameter order as LotInventoryNotFound: PartID, BinID, LotNumber, UserName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/InventoryNotFoundCommit", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InventoryNotFoundCommit(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
            ' Four elements with LotNumber before UserName. The result array is dropped.
            Me.Invoke("InventoryNotFoundCommit", New Object() {PartID, BinID, LotNumber, UserName})
        End Sub
        
        ''' <summary>
        ''' Same four values as InventoryNotFoundCommit.
        ''' </summary>
        Public Function BeginInventoryNotFoundCommit(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as the blocking method.
            Return Me.BeginInvoke("InventoryNotFoundCommit", New Object() {PartID, BinID, LotNumber, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginInventoryNotFoundCommit, rethrowing any stored error.
        ''' </summary>
        Public Sub EndInventoryNotFoundCommit(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Same order and types as InventoryNotFoundCommit. Only the operation name differs, so
        ''' calling the wrong one compiles unnoticed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/InventoryNotFoundClear", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub InventoryNotFoundClear(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
            ' Four elements with LotNumber before UserName, under the InventoryNotFoundClear
            ' operation. The result array is dropped.
            Me.Invoke("InventoryNotFoundClear", New Object() {PartID, BinID, LotNumber, UserName})
        End Sub
        
        ''' <summary>
        ''' Same four values as InventoryNotFoundClear.
        ''' </summary>
        Public Function BeginInventoryNotFoundClear(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same order as the blocking method.
            Return Me.BeginInvoke("InventoryNotFoundClear", New Object() {PartID, BinID, LotNumber, UserName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginInventoryNotFoundClear, rethrowing any stored error.
        ''' </summary>
        Public Sub EndInventoryNotFoundClear(ByVal asyncResult As System.IAsyncResult)
            ' The returned array is discarded.
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' Sends an empty parameter array like WarehouseList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetPartsNotFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsNotFound() As System.Data.DataSet
            ' The zero-length array gives an empty request wrapper.
            Dim results() As Object = Me.Invoke("GetPartsNotFound", New Object(-1) {})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Only callback and asyncState, since there are no values to send.
        ''' </summary>
        Public Function BeginGetPartsNotFound(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same zero-length array as the blocking method.
            Return Me.BeginInvoke("GetPartsNotFound", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataSet.
        ''' </summary>
        Public Function EndGetPartsNotFound(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes an Integer LocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetPartsNotFoundByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsNotFoundByLocation(ByVal LocationID As Integer) As System.Data.DataSet
            ' The Integer LocationID is the only element sent.
            Dim results() As Object = Me.Invoke("GetPartsNotFoundByLocation", New Object() {LocationID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The ID is captured now, and the DataSet is read later.
        ''' </summary>
        Public Function BeginGetPartsNotFoundByLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartsNotFoundByLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetPartsNotFoundByLocation.
        ''' </summary>
        Public Function EndGetPartsNotFoundByLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' LotNumber alone. The reply is cast to LotSerializedInformation, and Nothing passes
        ''' through.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/LotSerializedModeGetInformation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotSerializedModeGetInformation(ByVal LotNumber As String) As LotSerializedInformation
            ' The LotNumber String is the only element sent. A Nothing value is left out rather
            ' than sent as nil.
            Dim results() As Object = Me.Invoke("LotSerializedModeGetInformation", New Object() {LotNumber})
            ' The reply object is cast to LotSerializedInformation with no conversion.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' The lot number is captured now, and the result is read later.
        ''' </summary>
        Public Function BeginLotSerializedModeGetInformation(ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LotSerializedModeGetInformation", New Object() {LotNumber}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndLotSerializedModeGetInformation(ByVal asyncResult As System.IAsyncResult) As LotSerializedInformation
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so Nothing passes through.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' IsNullable:=True makes a Nothing PartID go out as an element marked xsi:nil rather than
        ''' being left out. The service therefore always receives a PartID element, either with a
        ''' number or flagged nil.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/LotSerializedModeGetInformation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotSerializedModeGetInformation2(ByVal LotNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal PartID As System.Nullable(Of Integer)) As LotSerializedInformation
            ' Boxing a Nullable(Of Integer) with no value gives Nothing in the array, which the
            ' serializer writes as nil. A PartID holding 7 becomes a plain boxed Integer 7 and is
            ' sent as the number.
            Dim results() As Object = Me.Invoke("LotSerializedModeGetInformation2", New Object() {LotNumber, PartID})
            ' Nothing passes through unchanged.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' This overload carries no XmlElement attribute, yet the nil handling still applies.
        ''' BeginInvoke serializes with the metadata of LotSerializedModeGetInformation2, found by
        ''' the operation name.
        ''' </summary>
        Public Function BeginLotSerializedModeGetInformation2(ByVal LotNumber As String, ByVal PartID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' PartID is boxed here as well, so a Nullable with no value enters the array as
            ' Nothing and one holding 5 enters as a boxed Integer 5.
            Return Me.BeginInvoke("LotSerializedModeGetInformation2", New Object() {LotNumber, PartID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the LotSerializedInformation.
        ''' </summary>
        Public Function EndLotSerializedModeGetInformation2(ByVal asyncResult As System.IAsyncResult) As LotSerializedInformation
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' Both PartID and WarehouseLocationID may be Nothing, and each is sent as an xsi:nil
        ''' element on its own. Passing 0 instead of Nothing sends the number 0, which is a
        ''' different message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/LotSerializedModeGetInformation3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LotSerializedModeGetInformation3(ByVal LotNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal PartID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal WarehouseLocationID As System.Nullable(Of Integer)) As LotSerializedInformation
            ' Three elements. Each Nullable is boxed on its own, so PartID 5 with no
            ' WarehouseLocationID sends 5 and a nil element.
            Dim results() As Object = Me.Invoke("LotSerializedModeGetInformation3", New Object() {LotNumber, PartID, WarehouseLocationID})
            ' Nothing passes through unchanged.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' Both Nullables are boxed when the array is built, and the nil handling comes from the
        ''' blocking method's attributes.
        ''' </summary>
        Public Function BeginLotSerializedModeGetInformation3(ByVal LotNumber As String, ByVal PartID As System.Nullable(Of Integer), ByVal WarehouseLocationID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three-element order as LotSerializedModeGetInformation3.
            Return Me.BeginInvoke("LotSerializedModeGetInformation3", New Object() {LotNumber, PartID, WarehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginLotSerializedModeGetInformation3, rethrowing any stored
        ''' error.
        ''' </summary>
        Public Function EndLotSerializedModeGetInformation3(ByVal asyncResult As System.IAsyncResult) As LotSerializedInformation
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),LotSerializedInformation)
        End Function
        
        ''' <summary>
        ''' Returns a DataTable rather than a DataSet, and Nothing passes through.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetReplenishmentsByReorderPoint", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReplenishmentsByReorderPoint(ByVal Username As String) As System.Data.DataTable
            ' Username is the only element sent.
            Dim results() As Object = Me.Invoke("GetReplenishmentsByReorderPoint", New Object() {Username})
            ' DataTable is a reference type, so the reply object is returned as the same table, or
            ' as Nothing.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' The user name is captured now, and the table is read later.
        ''' </summary>
        Public Function BeginGetReplenishmentsByReorderPoint(ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReplenishmentsByReorderPoint", New Object() {Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the DataTable.
        ''' </summary>
        Public Function EndGetReplenishmentsByReorderPoint(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Username, ToBin and PartName are all Strings in that order. They are matched by position
        ''' only.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetReplenishments", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReplenishments(ByVal Username As String, ByVal ToBin As String, ByVal PartName As String) As System.Data.DataTable
            ' Positional order is Username, ToBin, PartName, the same as
            ' GetWarehouseTransferIDForReplenishment.
            Dim results() As Object = Me.Invoke("GetReplenishments", New Object() {Username, ToBin, PartName})
            ' The DataTable reply, or Nothing, is returned as is.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Same three Strings in the same order as GetReplenishments.
        ''' </summary>
        Public Function BeginGetReplenishments(ByVal Username As String, ByVal ToBin As String, ByVal PartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same three-element order as the blocking method.
            Return Me.BeginInvoke("GetReplenishments", New Object() {Username, ToBin, PartName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetReplenishments, rethrowing any stored error.
        ''' </summary>
        Public Function EndGetReplenishments(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' Returns an Integer, so 0 stands for both a missing and a zero transfer ID. That value
        ''' feeds GetReplenishmentByWarehouseTransferID and LeaveReplenishment.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetWarehouseTransferIDForReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetWarehouseTransferIDForReplenishment(ByVal Username As String, ByVal ToBin As String, ByVal PartName As String) As Integer
            ' Three Strings in the same order as GetReplenishments.
            Dim results() As Object = Me.Invoke("GetWarehouseTransferIDForReplenishment", New Object() {Username, ToBin, PartName})
            ' A boxed Integer reply is unboxed with no change in value.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Same three values as GetWarehouseTransferIDForReplenishment.
        ''' </summary>
        Public Function BeginGetWarehouseTransferIDForReplenishment(ByVal Username As String, ByVal ToBin As String, ByVal PartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWarehouseTransferIDForReplenishment", New Object() {Username, ToBin, PartName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, then reads the Integer.
        ''' </summary>
        Public Function EndGetWarehouseTransferIDForReplenishment(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method, so an empty reply reads 0.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Takes the Integer from GetWarehouseTransferIDForReplenishment. Calling it with 0 sends
        ''' 0.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/GetReplenishmentByWarehouseTransferID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReplenishmentByWarehouseTransferID(ByVal WarehouseTransferID As Integer) As System.Data.DataSet
            ' The Integer WarehouseTransferID is the only element sent.
            Dim results() As Object = Me.Invoke("GetReplenishmentByWarehouseTransferID", New Object() {WarehouseTransferID})
            ' DataSet or Nothing, returned as is.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The ID is captured now, and the DataSet is read later.
        ''' </summary>
        Public Function BeginGetReplenishmentByWarehouseTransferID(ByVal WarehouseTransferID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReplenishmentByWarehouseTransferID", New Object() {WarehouseTransferID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginGetReplenishmentByWarehouseTransferID.
        ''' </summary>
        Public Function EndGetReplenishmentByWarehouseTransferID(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same cast as the blocking method.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' IsComplete is a plain Boolean and is always sent, so False is explicit rather than
        ''' missing. The Boolean answer reads False on an empty reply as well.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/LeaveReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeaveReplenishment(ByVal WarehouseTransferID As Integer, ByVal IsComplete As Boolean) As Boolean
            ' WarehouseTransferID first, IsComplete second.
            Dim results() As Object = Me.Invoke("LeaveReplenishment", New Object() {WarehouseTransferID, IsComplete})
            ' The Boolean answer from the service for this transfer is returned without any
            ' further check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' WarehouseTransferID first and IsComplete second, then callback and state.
        ''' </summary>
        Public Function BeginLeaveReplenishment(ByVal WarehouseTransferID As Integer, ByVal IsComplete As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same two-element order as LeaveReplenishment.
            Return Me.BeginInvoke("LeaveReplenishment", New Object() {WarehouseTransferID, IsComplete}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks until the reply is in, rethrowing any stored error.
        ''' </summary>
        Public Function EndLeaveReplenishment(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the blocking method.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Three Integer IDs sit next to each other: WarehouseTransferLineID,
        ''' FromWarehouseLocationID and ToWarehouseLocationID. Because they share a type and are
        ''' matched by position, swapping the from and to bins compiles without any warning. QTY is
        ''' a Double, so fractional amounts such as 2.5 go through unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/warehouse/RunReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function RunReplenishment(ByVal WarehouseTransferLineID As Integer, ByVal FromWarehouseLocationID As Integer, ByVal ToWarehouseLocationID As Integer, ByVal SerialNumber As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LotID As System.Nullable(Of Integer), ByVal QTY As Double, ByVal ApplicationName As String, ByVal Username As String) As Boolean
            ' LotID is a Nullable(Of Integer) marked IsNullable. Nothing goes out as an element
            ' flagged xsi:nil instead of being dropped, so the element is always present for
            ' serial-number moves that carry no lot.
            Dim results() As Object = Me.Invoke("RunReplenishment", New Object() {WarehouseTransferLineID, FromWarehouseLocationID, ToWarehouseLocationID, SerialNumber, LotID, QTY, ApplicationName, Username})
            ' Boolean result at index 0, returned without any further check.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The callback runs on a worker thread. LotID keeps its nil handling through the blocking
        ''' method's metadata.
        ''' </summary>
        Public Function BeginRunReplenishment(ByVal WarehouseTransferLineID As Integer, ByVal FromWarehouseLocationID As Integer, ByVal ToWarehouseLocationID As Integer, ByVal SerialNumber As String, ByVal LotID As System.Nullable(Of Integer), ByVal QTY As Double, ByVal ApplicationName As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Eight value elements in the blocking method's order. LotID is boxed, so a Nullable
            ' with no value enters the array as Nothing.
            Return Me.BeginInvoke("RunReplenishment", New Object() {WarehouseTransferLineID, FromWarehouseLocationID, ToWarehouseLocationID, SerialNumber, LotID, QTY, ApplicationName, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Faults from the replenishment move surface here, not in BeginRunReplenishment.
        ''' </summary>
        Public Function EndRunReplenishment(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Blocks here if the reply has not yet arrived.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' False covers both a False answer and an empty reply.
            Return CType(results(0),Boolean)
        End Function
    End Class
    
End Namespace
