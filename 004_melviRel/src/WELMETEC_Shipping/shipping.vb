Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Shipping

    ''' <summary>
    ''' Both names must match the service's binding exactly; Namespace sits in brackets because it
    ''' is a Visual Basic keyword. Every SOAPAction string in this class starts with this namespace,
    ''' so changing it here also means changing each method attribute below. The attributes that
    ''' follow keep the designer from opening the class as a component, and make the debugger step
    ''' over these methods.
    ''' </summary>
    <System.Web.Services.WebServiceBindingAttribute(Name:="shippingSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    <System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class shipping
        Inherits WS.SoapCookieHttpClientProtocol

        ''' <summary>
        ''' Every instance starts pointed at the default service address. A caller that needs
        ''' another host sets Url on the instance after construction and before the first request.
        ''' </summary>
        Public Sub New()
            ' Visual Basic requires MyBase.New as the first statement of a constructor, so the Url
            ' assignment must come after it.
            MyBase.New()
            ' This is only the starting value. Url is a public property read when each request is
            ' made, so a later assignment redirects later calls from this instance.
            Me.Url = "http://warehouse-server.example/WELMETEC_eTrack_ws/shipping.asmx"
        End Sub

        ''' <summary>
        ''' The first argument is the SOAPAction header value, and the two namespaces qualify the
        ''' request wrapper and the reply wrapper. Literal use with Wrapped style sends one element
        ''' named after the operation, isSerialNumber, whose children carry the parameter names. The
        ''' answer is read from isSerialNumberResult inside isSerialNumberResponse. Renaming the
        ''' serialNumber parameter therefore renames the element the service receives, while every
        ''' caller still compiles. The same holds for each parameter name in this class, letter case
        ''' included, because XML element names are case-sensitive.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/isSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function isSerialNumber(ByVal serialNumber As String) As Boolean
            ' Invoke returns one slot for the return value followed by any out parameters. With
            ' none of those, the return value sits at index 0.
            Dim results() As Object = Me.Invoke("isSerialNumber", New Object() {serialNumber})
            ' CType of a missing value (Nothing) to Boolean yields False. An empty reply therefore
            ' reads the same as a negative answer.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Begin returns at once. A server error or network failure is raised when the matching End
        ''' is called, not here. The callback runs on a worker thread, so it must reach form
        ''' controls through Control.Invoke.
        ''' </summary>
        Public Function BeginisSerialNumber(ByVal serialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke reaches the same attribute metadata as Invoke through the operation
            ' name, so the request carries the same elements as the synchronous one. callback and
            ' asyncState stay on the client and come back through the returned IAsyncResult.
            ' asyncState is how a caller tells overlapping requests apart.
            Return Me.BeginInvoke("isSerialNumber", New Object() {serialNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass exactly the IAsyncResult from BeginisSerialNumber. If the reply has not arrived
        ''' yet, End blocks until it does.
        ''' </summary>
        Public Function EndisSerialNumber(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke hands back an array laid out like the one Invoke returns, so the Boolean
            ' sits at index 0 here as well.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same conversion as isSerialNumber applies, so a reply carrying no value arrives
            ' as False rather than as an error.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments are the serial number, then the part ID. Both are Strings, so swapping
        ''' them compiles and is sent unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/isSerialNumberOfPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function isSerialNumberOfPart(ByVal serialNumber As String, ByVal partID As String) As Boolean
            ' Array slots map to parameters by position: slot 0 goes out as the serialNumber
            ' element and slot 1 as partID. Reordering the array would send each value under the
            ' other's name.
            Dim results() As Object = Me.Invoke("isSerialNumberOfPart", New Object() {serialNumber, partID})
            ' Nothing in slot 0 converts to False, so a missing answer cannot be told apart from a
            ' negative one.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The asynchronous form takes the two strings in the same order, followed by the callback
        ''' and the state object, neither of which is sent.
        ''' </summary>
        Public Function BeginisSerialNumberOfPart(ByVal serialNumber As String, ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This operation name must be the same string as in the synchronous call, since
            ' BeginInvoke finds the SOAPAction and element names through it.
            Return Me.BeginInvoke("isSerialNumberOfPart", New Object() {serialNumber, partID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginisSerialNumberOfPart belongs here, because a result from
        ''' another Begin call carries a different operation.
        ''' </summary>
        Public Function EndisSerialNumberOfPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows here any SoapException or transport error raised while the
            ' request was in flight.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As with the synchronous form, False covers both a negative answer and an empty
            ' reply.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The lot number comes first, then the part ID as a String. VerifyLotNumber takes PartID
        ''' as an Integer, so a caller holding one value must convert it for one of the two calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/isLotNumberOfPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function isLotNumberOfPart(ByVal lotNumber As String, ByVal partID As String) As Boolean
            ' lotNumber goes out first and partID second, each under its parameter name as the
            ' element name.
            Dim results() As Object = Me.Invoke("isLotNumberOfPart", New Object() {lotNumber, partID})
            ' Slot 0 converts to Boolean, and Nothing there becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments are the same two as isLotNumberOfPart, in the same order, before callback
        ''' and asyncState.
        ''' </summary>
        Public Function BeginisLotNumberOfPart(ByVal lotNumber As String, ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name string ties this request to the attribute on isLotNumberOfPart,
            ' which supplies its SOAPAction.
            Return Me.BeginInvoke("isLotNumberOfPart", New Object() {lotNumber, partID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair this only with the IAsyncResult from BeginisLotNumberOfPart.
        ''' </summary>
        Public Function EndisLotNumberOfPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' An error from the asynchronous request is thrown from this call, not from Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Index 0 holds the answer, and no out parameters follow it.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The serial number comes before the document number, and both are Strings.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/isSerialAlreadyPicked", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function isSerialAlreadyPicked(ByVal serialNumber As String, ByVal DocNumber As String) As Boolean
            ' The two strings go out as serialNumber and DocNumber elements. DocNumber keeps its
            ' capital D on the wire, because the element name follows the parameter name exactly.
            Dim results() As Object = Me.Invoke("isSerialAlreadyPicked", New Object() {serialNumber, DocNumber})
            ' False covers both a negative answer from the service and a reply that held no value.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The serial number and document number come before callback and asyncState, matching the
        ''' synchronous order.
        ''' </summary>
        Public Function BeginisSerialAlreadyPicked(ByVal serialNumber As String, ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' callback runs once the reply arrives or the request fails, and asyncState comes back
            ' through IAsyncResult.AsyncState.
            Return Me.BeginInvoke("isSerialAlreadyPicked", New Object() {serialNumber, DocNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Use only the IAsyncResult returned by BeginisSerialAlreadyPicked here.
        ''' </summary>
        Public Function EndisSerialAlreadyPicked(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows any failure of the request, so error handling belongs around this
            ' call rather than around Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 becomes the Boolean result, and Nothing maps to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' There are five arguments in a fixed order: part, serial, new location, document detail,
        ''' user. The three IDs are Double, so mixing up their order compiles silently.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumberNoOverpick", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumberNoOverpick(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' Five values go out in parameter order: a Double part ID, the serial String, two
            ' Double IDs, and the user name. A whole-number Double such as 1234.0 is written as
            ' 1234 in the request.
            Dim results() As Object = Me.Invoke("ShipSerialNumberNoOverpick", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName})
            ' The Boolean in slot 0 is the only outcome reported. Nothing there reads as False,
            ' the same as a False answer from the service.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments match ShipSerialNumberNoOverpick in number and order, followed by callback
        ''' and asyncState.
        ''' </summary>
        Public Function BeginShipSerialNumberNoOverpick(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Double IDs are boxed into the Object array, and the serializer writes them as
            ' doubles because this operation's parameter metadata says Double.
            Return Me.BeginInvoke("ShipSerialNumberNoOverpick", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass the IAsyncResult from BeginShipSerialNumberNoOverpick, and call this even when the
        ''' answer is not needed, since a failure is raised only here.
        ''' </summary>
        Public Function EndShipSerialNumberNoOverpick(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke returns the reply array once the request has completed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean at index 0 is converted the same way as in the synchronous method.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This sends the same five arguments as ShipSerialNumberNoOverpick but returns a
        ''' PickAssetResult instead of a Boolean. CType of a missing value gives Nothing here, so
        ''' check the result before reading it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumberNoOverpick2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumberNoOverpick2(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickAssetResult
            ' The request matches ShipSerialNumberNoOverpick except for the operation name, so the
            ' service tells the two apart by SOAPAction and wrapper element alone.
            Dim results() As Object = Me.Invoke("ShipSerialNumberNoOverpick2", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName})
            ' CType on a reference type only casts, so the object built by the deserializer is
            ' returned as is, or Nothing when the reply held no value.
            Return CType(results(0), PickAssetResult)
        End Function

        ''' <summary>
        ''' The arguments are the same five as ShipSerialNumberNoOverpick2, followed by callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginShipSerialNumberNoOverpick2(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "ShipSerialNumberNoOverpick2" selects the attribute with the 2 SOAPAction. Dropping
            ' the suffix would send the Boolean operation, and the cast in the End method would
            ' then fail.
            Return Me.BeginInvoke("ShipSerialNumberNoOverpick2", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipSerialNumberNoOverpick2.
        ''' </summary>
        Public Function EndShipSerialNumberNoOverpick2(ByVal asyncResult As System.IAsyncResult) As PickAssetResult
            ' Any error raised by the asynchronous request surfaces from this EndInvoke.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast returns the deserialized PickAssetResult unchanged, with Nothing standing
            ' for an empty reply.
            Return CType(results(0), PickAssetResult)
        End Function

        ''' <summary>
        ''' PreDocumentLineItemID is an Integer appended sixth, while the IDs before it are Double.
        ''' Whole-number Double IDs convert to Integer without loss.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumberNoOverpickWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumberNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' PreDocumentLineItemID fills the sixth slot, boxed as an Integer and written as an
            ' int element.
            Dim results() As Object = Me.Invoke("ShipSerialNumberNoOverpickWithPreLine", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' Nothing in slot 0 becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Six request arguments come first, then callback and asyncState. PreDocumentLineItemID
        ''' stays an Integer here too.
        ''' </summary>
        Public Function BeginShipSerialNumberNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must list the six values in the synchronous method's order, since slots
            ' map to parameter elements by position.
            Return Me.BeginInvoke("ShipSerialNumberNoOverpickWithPreLine", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pair this only with BeginShipSerialNumberNoOverpickWithPreLine.
        ''' </summary>
        Public Function EndShipSerialNumberNoOverpickWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' A SoapException from the service or a network failure is rethrown from EndInvoke
            ' here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean, and an empty reply gives False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This has the same signature as ShipSerialNumberNoOverpick. Only the SOAPAction and
        ''' operation name tell the two apart, so calling the wrong one compiles and sends cleanly.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumber(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' The argument array is identical to ShipSerialNumberNoOverpick's. Sending it through
            ' this operation name picks this method's own attribute and the ShipSerialNumber
            ' wrapper element.
            Dim results() As Object = Me.Invoke("ShipSerialNumber", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName})
            ' Slot 0 holds the Boolean reply, and Nothing there converts to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The argument list matches ShipSerialNumber, with callback and asyncState added at the
        ''' end.
        ''' </summary>
        Public Function BeginShipSerialNumber(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The callback fires once the reply is in or the request fails. EndShipSerialNumber
            ' still has to be called from it or later.
            Return Me.BeginInvoke("ShipSerialNumber", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Use only the IAsyncResult from BeginShipSerialNumber.
        ''' </summary>
        Public Function EndShipSerialNumber(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke is where a failed asynchronous request throws.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean conversion is the same as in the synchronous method.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The serial and asset calls come in three forms: a plain form that returns a Boolean, a 2
        ''' form that returns PickAssetResult, and a WithPreLine form. All three take the same first
        ''' five arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumber2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumber2(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickAssetResult
            ' Five values are sent in parameter order. Whole numbers up to 9007199254740992 are
            ' held exactly in a Double, so IDs in that range reach the service unchanged.
            Dim results() As Object = Me.Invoke("ShipSerialNumber2", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName})
            ' The deserialized PickAssetResult is returned as is, or Nothing when the reply is
            ' empty.
            Return CType(results(0), PickAssetResult)
        End Function

        ''' <summary>
        ''' The arguments are the same five as ShipSerialNumber2, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipSerialNumber2(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "ShipSerialNumber2" must match the synchronous Invoke string so that the 2
            ' SOAPAction is used.
            Return Me.BeginInvoke("ShipSerialNumber2", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipSerialNumber2.
        ''' </summary>
        Public Function EndShipSerialNumber2(ByVal asyncResult As System.IAsyncResult) As PickAssetResult
            ' EndInvoke rethrows a SoapException or transport error from the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing here means the reply carried no PickAssetResult.
            Return CType(results(0), PickAssetResult)
        End Function

        ''' <summary>
        ''' This takes the same six arguments, in the same order, as
        ''' ShipSerialNumberNoOverpickWithPreLine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipSerialNumberWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipSerialNumberWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' Six values go out in order. The sixth is the Integer PreDocumentLineItemID, and the
            ' others match ShipSerialNumber.
            Dim results() As Object = Me.Invoke("ShipSerialNumberWithPreLine", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' An empty reply reads as False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments are the same six as ShipSerialNumberWithPreLine, then callback and
        ''' asyncState.
        ''' </summary>
        Public Function BeginShipSerialNumberWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name picks the WithPreLine attribute, and the array layout must match
            ' its six parameters.
            Return Me.BeginInvoke("ShipSerialNumberWithPreLine", New Object() {dblPartID, strSerialNumber, dblNewLocationID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipSerialNumberWithPreLine.
        ''' </summary>
        Public Function EndShipSerialNumberWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors from the asynchronous request are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The carton ID is a Double here, while ReturnCartonLines and DeleteCarton take an Integer
        ''' CartonID. A DataSet reference comes back, and it may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/CartonLabelContents", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CartonLabelContents(ByVal dblCartonID As Double) As DataSet
            ' One Double goes out as dblCartonID. A carton ID such as 57 is written as 57, with no
            ' decimal point.
            Dim results() As Object = Me.Invoke("CartonLabelContents", New Object() {dblCartonID})
            ' CType only casts, so the DataSet is returned as deserialized, or Nothing if the
            ' reply held none.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes the same single Double argument, then callback and asyncState.
        ''' </summary>
        Public Function BeginCartonLabelContents(ByVal dblCartonID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request sent is the same CartonLabelContents request as the synchronous
            ' method's.
            Return Me.BeginInvoke("CartonLabelContents", New Object() {dblCartonID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginCartonLabelContents.
        ''' </summary>
        Public Function EndCartonLabelContents(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' A SoapException or transport error is rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means the reply held no DataSet, so check before reading its Tables.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The operation name appears in the attribute, in Invoke and in BeginInvoke. All three
        ''' must be spelled identically, and exactly as the service publishes it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/CommitShippment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CommitShippment(ByVal strDocumentNumber As String) As Boolean
            ' The document number is the single element sent, under the name strDocumentNumber.
            Dim results() As Object = Me.Invoke("CommitShippment", New Object() {strDocumentNumber})
            ' A missing value gives False, the same as a False answer.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginCommitShippment(ByVal strDocumentNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The CommitShippment request starts without waiting. Its reply or its failure reaches
            ' the caller through EndCommitShippment.
            Return Me.BeginInvoke("CommitShippment", New Object() {strDocumentNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginCommitShippment.
        ''' </summary>
        Public Function EndCommitShippment(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors from the request are thrown here, not from Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean, and Nothing becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The document name comes first, then the tracking number. Both are Strings, so their
        ''' order is not checked by the compiler.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipDocument(ByVal strDocumentName As String, ByVal strTrackingNumber As String) As Boolean
            ' strDocumentName and strTrackingNumber go out as two elements, in that order.
            Dim results() As Object = Me.Invoke("ShipDocument", New Object() {strDocumentName, strTrackingNumber})
            ' Nothing in slot 0 reads as False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This takes the same two Strings, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipDocument(ByVal strDocumentName As String, ByVal strTrackingNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array order matches the synchronous call, so each string lands under its own
            ' element name.
            Return Me.BeginInvoke("ShipDocument", New Object() {strDocumentName, strTrackingNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipDocument belongs here.
        ''' </summary>
        Public Function EndShipDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' A SoapException or transport error surfaces from EndInvoke.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result converts to Boolean as in ShipDocument.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The quantity calls take dblQTY as a Double, so fractional quantities can be sent. The
        ''' location is a String name here, not an ID, and both the document ID and the detail ID
        ''' are required.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpick", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpick(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' Six values go out in order: part ID, quantity, location name, document ID, detail ID
            ' and user. A quantity of 2.5 is written as 2.5, and an ID of 1234.0 as 1234.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpick", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName})
            ' The Boolean in slot 0 is the only result, and an empty reply reads as False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments are the same six as ShipPartNoOverpick, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpick(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' dblPartID and dblQTY are both Double, as are dblDocumentID and dblDocumentDetailID.
            ' Each pair can trade places without a compile error, so keep the array in parameter
            ' order.
            Return Me.BeginInvoke("ShipPartNoOverpick", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipPartNoOverpick.
        ''' </summary>
        Public Function EndShipPartNoOverpick(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Any error from the request is thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean conversion is the same as in the synchronous form.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This takes the same six arguments as ShipPartNoOverpick but returns a PickItemResult.
        ''' That result is Nothing when no value came back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpick2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpick2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickItemResult
            ' The request differs from ShipPartNoOverpick only by the operation name, which
            ' selects the 2 SOAPAction and wrapper.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpick2", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName})
            ' CType here casts without converting, so the object built by the deserializer is
            ' handed back unchanged.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes the same six arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpick2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "ShipPartNoOverpick2" must be used here, not the plain name, or the Boolean
            ' operation would be sent.
            Return Me.BeginInvoke("ShipPartNoOverpick2", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipPartNoOverpick2.
        ''' </summary>
        Public Function EndShipPartNoOverpick2(ByVal asyncResult As System.IAsyncResult) As PickItemResult
            ' EndInvoke throws here if the request failed.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no PickItemResult came back.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' PreDocumentLineItemID is appended seventh, as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpickWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' Seven values are sent. PreDocumentLineItemID is the only Integer among the numbers,
            ' and it goes last.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpickWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' An empty reply reads as False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Seven arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name picks the WithPreLine attribute for this asynchronous request.
            Return Me.BeginInvoke("ShipPartNoOverpickWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Use only the IAsyncResult from BeginShipPartNoOverpickWithPreLine.
        ''' </summary>
        Public Function EndShipPartNoOverpickWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' A failed request throws from here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The FromLocation calls insert dblClientLocationID after strWHLocation and before
        ''' dblDocumentID. That ID and dblDocumentID are both Double, so swapping them compiles and
        ''' goes out unnoticed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpickFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpickFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' dblClientLocationID occupies the fourth slot, so the document ID moves to fifth
            ' compared with ShipPartNoOverpick.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpickFromLocation", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName})
            ' Nothing in slot 0 becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Seven arguments come in the FromLocation order, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpickFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array order here must equal the synchronous one, with dblClientLocationID
            ' fourth.
            Return Me.BeginInvoke("ShipPartNoOverpickFromLocation", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipPartNoOverpickFromLocation.
        ''' </summary>
        Public Function EndShipPartNoOverpickFromLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' SoapExceptions and transport errors surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This is the FromLocation form with a PickItemResult return. It takes seven arguments,
        ''' and the client location ID is fourth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpickFromLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpickFromLocation2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickItemResult
            ' Seven values are sent in the same order as ShipPartNoOverpickFromLocation, under the
            ' 2 wrapper element.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpickFromLocation2", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName})
            ' The deserialized PickItemResult is returned as is, and an empty reply gives Nothing.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes the same seven arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpickFromLocation2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The 2 suffix in the operation name selects the PickItemResult operation.
            Return Me.BeginInvoke("ShipPartNoOverpickFromLocation2", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPartNoOverpickFromLocation2 belongs here.
        ''' </summary>
        Public Function EndShipPartNoOverpickFromLocation2(ByVal asyncResult As System.IAsyncResult) As PickItemResult
            ' A failed request throws here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Check for Nothing before reading the PickItemResult.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes eight arguments: the seven of ShipPartNoOverpickFromLocation, then
        ''' PreDocumentLineItemID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartNoOverpickFromLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartNoOverpickFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' Eight slots are filled: the seven FromLocation values, then the Integer
            ' PreDocumentLineItemID.
            Dim results() As Object = Me.Invoke("ShipPartNoOverpickFromLocationWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' An empty reply becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Eight arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartNoOverpickFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name picks the FromLocationWithPreLine attribute.
            Return Me.BeginInvoke("ShipPartNoOverpickFromLocationWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipPartNoOverpickFromLocationWithPreLine.
        ''' </summary>
        Public Function EndShipPartNoOverpickFromLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors surface from EndInvoke.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This has the same parameters as ShipPartNoOverpick, and only the operation name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPart(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' The array equals ShipPartNoOverpick's, and the string "ShipPart" sends it to the
            ' ShipPart operation instead.
            Dim results() As Object = Me.Invoke("ShipPart", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName})
            ' Nothing in slot 0 reads as False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The arguments are the same six as ShipPart, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPart(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke uses this name to reach ShipPart's SOAPAction and element names.
            Return Me.BeginInvoke("ShipPart", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPart belongs here.
        ''' </summary>
        Public Function EndShipPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' The request's failure, if any, is thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The Boolean conversion is the same as in ShipPart.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This returns a PickItemResult where ShipPart returns a Boolean, with the same six
        ''' arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPart2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPart2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickItemResult
            ' Six values go out in ShipPart order, under the ShipPart2 wrapper element.
            Dim results() As Object = Me.Invoke("ShipPart2", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName})
            ' The PickItemResult comes back as deserialized, or as Nothing.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes the same six arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPart2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Using "ShipPart" here instead would send the Boolean operation, and the cast in
            ' EndShipPart2 would then fail.
            Return Me.BeginInvoke("ShipPart2", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginShipPart2.
        ''' </summary>
        Public Function EndShipPart2(ByVal asyncResult As System.IAsyncResult) As PickItemResult
            ' EndInvoke rethrows any failure of the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means the reply held no result.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes the same seven arguments as ShipPartNoOverpickWithPreLine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' PreDocumentLineItemID fills the seventh slot, after the user name.
            Dim results() As Object = Me.Invoke("ShipPartWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' An empty reply gives False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Seven arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array layout matches ShipPartWithPreLine exactly.
            Return Me.BeginInvoke("ShipPartWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPartWithPreLine belongs here.
        ''' </summary>
        Public Function EndShipPartWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Slot 0 converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The client location ID is fourth, between the location name and the document ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartFromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
            ' Seven values are sent. If a client location ID of 12 and a document ID of 34 were
            ' swapped, they would go out as 34 and 12 under each other's element names, with no
            ' compile error.
            Dim results() As Object = Me.Invoke("ShipPartFromLocation", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName})
            ' Nothing becomes False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Seven arguments come in FromLocation order, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in ShipPartFromLocation.
            Return Me.BeginInvoke("ShipPartFromLocation", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPartFromLocation belongs here.
        ''' </summary>
        Public Function EndShipPartFromLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Failures come out of EndInvoke here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This is the PickItemResult form of ShipPartFromLocation, with the same seven arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartFromLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartFromLocation2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As PickItemResult
            ' The seven FromLocation values are sent under the ShipPartFromLocation2 wrapper.
            Dim results() As Object = Me.Invoke("ShipPartFromLocation2", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName})
            ' The deserialized PickItemResult is returned, or Nothing.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' Seven arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartFromLocation2(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The 2 suffix selects the PickItemResult operation.
            Return Me.BeginInvoke("ShipPartFromLocation2", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPartFromLocation2 belongs here.
        ''' </summary>
        Public Function EndShipPartFromLocation2(ByVal asyncResult As System.IAsyncResult) As PickItemResult
            ' EndInvoke rethrows any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Check for Nothing before use.
            Return CType(results(0), PickItemResult)
        End Function

        ''' <summary>
        ''' This takes eight arguments, with the PreDocumentLineItemID last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipPartFromLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipPartFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
            ' Eight slots are filled, with the Integer PreDocumentLineItemID last.
            Dim results() As Object = Me.Invoke("ShipPartFromLocationWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID})
            ' An empty reply gives False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Eight arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipPartFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array layout matches ShipPartFromLocationWithPreLine.
            Return Me.BeginInvoke("ShipPartFromLocationWithPreLine", New Object() {dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipPartFromLocationWithPreLine belongs here.
        ''' </summary>
        Public Function EndShipPartFromLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' DocumentDetailID and PartID are Integer here, unlike the Double IDs of the ShipPart
        ''' calls. Converting a Double with CInt rounds halves to even, so 2.5 becomes 2. IDs should
        ''' already be whole numbers.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/PickLotPrompt", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotPickPrompt
            ' Four values are sent: two Integers, then Bin and LotNumber as Strings. A Double ID
            ' above 2147483647 cannot reach this call, because CInt throws OverflowException on
            ' it.
            Dim results() As Object = Me.Invoke("PickLotPrompt", New Object() {DocumentDetailID, PartID, Bin, LotNumber})
            ' The LotPickPrompt is returned as deserialized, or Nothing for an empty reply.
            Return CType(results(0), LotPickPrompt)
        End Function

        ''' <summary>
        ''' This takes the same four arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginPickLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name ties this request to PickLotPrompt's attribute.
            Return Me.BeginInvoke("PickLotPrompt", New Object() {DocumentDetailID, PartID, Bin, LotNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginPickLotPrompt belongs here.
        ''' </summary>
        Public Function EndPickLotPrompt(ByVal asyncResult As System.IAsyncResult) As LotPickPrompt
            ' Failures surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Check the result for Nothing.
            Return CType(results(0), LotPickPrompt)
        End Function

        ''' <summary>
        ''' The info object goes out fifth, after LotNumber. It is serialized into the request body
        ''' along with the other values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/PickLot2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
            ' Changing info after this call has no effect on the request, because Invoke has
            ' already serialized and sent it before returning.
            Dim results() As Object = Me.Invoke("PickLot2", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info})
            ' The LotPickResult comes back as deserialized, or Nothing.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' This takes the same five arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginPickLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The info object travels in the fifth slot, as in PickLot2.
            Return Me.BeginInvoke("PickLot2", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginPickLot2 belongs here.
        ''' </summary>
        Public Function EndPickLot2(ByVal asyncResult As System.IAsyncResult) As LotPickResult
            ' EndInvoke rethrows any failure of the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no LotPickResult came back.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' PreDocumentLineItemID follows info as the sixth argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/PickLot2WithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer) As LotPickResult
            ' Six slots are filled: the PickLot2 values, then the Integer PreDocumentLineItemID.
            Dim results() As Object = Me.Invoke("PickLot2WithPreLine", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info, PreDocumentLineItemID})
            ' The LotPickResult is returned, or Nothing.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' Six arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginPickLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name picks the WithPreLine attribute.
            Return Me.BeginInvoke("PickLot2WithPreLine", New Object() {DocumentDetailID, PartID, Bin, LotNumber, info, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginPickLot2WithPreLine belongs here.
        ''' </summary>
        Public Function EndPickLot2WithPreLine(ByVal asyncResult As System.IAsyncResult) As LotPickResult
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Check for Nothing.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' Here ClientLocationID sits between Bin and LotNumber, unlike the other FromLocation
        ''' calls, where it comes right after the location name. It is a Double while
        ''' DocumentDetailID and PartID are Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/PickLot2FromLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLot2FromLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
            ' The array order must match the parameter order exactly, because the values are
            ' serialized by position into the wrapped request element.
            Dim results() As Object = Me.Invoke("PickLot2FromLocation", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info})
            ' The LotPickResult is returned as deserialized, or Nothing when the reply held none.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' ClientLocationID stays fourth here too, as a Double between Bin and LotNumber.
        ''' </summary>
        Public Function BeginPickLot2FromLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array mirrors the synchronous order, so both versions send the same elements.
            Return Me.BeginInvoke("PickLot2FromLocation", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginPickLot2FromLocation belongs here.
        ''' </summary>
        Public Function EndPickLot2FromLocation(ByVal asyncResult As System.IAsyncResult) As LotPickResult
            ' A SoapException or transport error is raised here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Check for Nothing before use.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' This uses the same order as PickLot2FromLocation, with PreDocumentLineItemID appended
        ''' last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/PickLot2FromLocationWithPreLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLot2FromLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer) As LotPickResult
            ' Seven slots go out in the PickLot2FromLocation order, with PreDocumentLineItemID
            ' last.
            Dim results() As Object = Me.Invoke("PickLot2FromLocationWithPreLine", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, PreDocumentLineItemID})
            ' The LotPickResult is returned, or Nothing.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' Seven arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginPickLot2FromLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in the synchronous method.
            Return Me.BeginInvoke("PickLot2FromLocationWithPreLine", New Object() {DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, PreDocumentLineItemID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginPickLot2FromLocationWithPreLine belongs here.
        ''' </summary>
        Public Function EndPickLot2FromLocationWithPreLine(ByVal asyncResult As System.IAsyncResult) As LotPickResult
            ' Failures surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no result in the reply.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' The quantity is an Integer here, so unlike the Double dblQTY of ShipPart, fractions
        ''' cannot be sent. After the lot, the warehouse name comes before the user name, and both
        ''' are Strings. The result is a String and may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ShipLot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ShipLot(ByVal intDocumentDetailID As Integer, ByVal intQTY As Integer, ByVal strLot As String, ByVal strWHName As String, ByVal strUserName As String) As String
            ' Five values are sent: two Integers, then lot, warehouse name and user as Strings. A
            ' quantity held as the Double 3.5 becomes 4 through CInt, since halves round to even.
            Dim results() As Object = Me.Invoke("ShipLot", New Object() {intDocumentDetailID, intQTY, strLot, strWHName, strUserName})
            ' CType on a String only casts, so the text comes back exactly as deserialized, or
            ' Nothing when absent.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes the same five arguments, then callback and asyncState.
        ''' </summary>
        Public Function BeginShipLot(ByVal intDocumentDetailID As Integer, ByVal intQTY As Integer, ByVal strLot As String, ByVal strWHName As String, ByVal strUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name picks ShipLot's attribute and wrapper element.
            Return Me.BeginInvoke("ShipLot", New Object() {intDocumentDetailID, intQTY, strLot, strWHName, strUserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginShipLot belongs here.
        ''' </summary>
        Public Function EndShipLot(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The arguments are the carton ID, the tracking number, then the notes. The two strings
        ''' have the same type, so their order is not checked.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/UpdateCartonWithNotes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateCartonWithNotes(ByVal dblCartonID As Double, ByVal strTrackingNumber As String, ByVal strNotes As String) As Double
            ' Three values are sent: the Double carton ID, then the tracking number and the notes.
            Dim results() As Object = Me.Invoke("UpdateCartonWithNotes", New Object() {dblCartonID, strTrackingNumber, strNotes})
            ' Nothing in slot 0 converts to 0.0, so an empty reply cannot be told from a returned
            ' zero.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' Three arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginUpdateCartonWithNotes(ByVal dblCartonID As Double, ByVal strTrackingNumber As String, ByVal strNotes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array is the same as in UpdateCartonWithNotes.
            Return Me.BeginInvoke("UpdateCartonWithNotes", New Object() {dblCartonID, strTrackingNumber, strNotes}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginUpdateCartonWithNotes belongs here.
        ''' </summary>
        Public Function EndUpdateCartonWithNotes(ByVal asyncResult As System.IAsyncResult) As Double
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Double, and Nothing gives 0.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' This is the same call as UpdateCartonWithNotes without the notes argument, and it also
        ''' returns a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/UpdateCarton", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateCarton(ByVal dblCartonID As Double, ByVal strTrackingNumber As String) As Double
            ' Two values are sent: the carton ID and the tracking number.
            Dim results() As Object = Me.Invoke("UpdateCarton", New Object() {dblCartonID, strTrackingNumber})
            ' An empty reply yields 0.0 through CType.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' Two arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginUpdateCarton(ByVal dblCartonID As Double, ByVal strTrackingNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in UpdateCarton.
            Return Me.BeginInvoke("UpdateCarton", New Object() {dblCartonID, strTrackingNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginUpdateCarton belongs here.
        ''' </summary>
        Public Function EndUpdateCarton(ByVal asyncResult As System.IAsyncResult) As Double
            ' Failures come out here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Double.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' There are nine arguments: the carton ID, weight, length, width and height, all Double,
        ''' then four custom strings. The five Doubles accept each other's places without complaint.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/UpdateCartonAttributes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateCartonAttributes(ByVal dblCartonID As Double, ByVal dblWeight As Double, ByVal dblLength As Double, ByVal dblWidth As Double, ByVal dblHeight As Double, ByVal strCustom01 As String, ByVal strCustom02 As String, ByVal strCustom03 As String, ByVal strCustom04 As String) As Double
            ' Nine slots go out in parameter order. A weight of 1.25 is written as 1.25, and each
            ' custom string goes under its own numbered element name.
            Dim results() As Object = Me.Invoke("UpdateCartonAttributes", New Object() {dblCartonID, dblWeight, dblLength, dblWidth, dblHeight, strCustom01, strCustom02, strCustom03, strCustom04})
            ' An empty reply gives 0.0.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' Nine arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginUpdateCartonAttributes(ByVal dblCartonID As Double, ByVal dblWeight As Double, ByVal dblLength As Double, ByVal dblWidth As Double, ByVal dblHeight As Double, ByVal strCustom01 As String, ByVal strCustom02 As String, ByVal strCustom03 As String, ByVal strCustom04 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array must keep the nine values in the synchronous order, since slots map to
            ' elements by position.
            Return Me.BeginInvoke("UpdateCartonAttributes", New Object() {dblCartonID, dblWeight, dblLength, dblWidth, dblHeight, strCustom01, strCustom02, strCustom03, strCustom04}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginUpdateCartonAttributes belongs here.
        ''' </summary>
        Public Function EndUpdateCartonAttributes(ByVal asyncResult As System.IAsyncResult) As Double
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Double.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' This String overload travels as the ReturnCartonListWithDocNumber element.
        ''' RequestElementName and ResponseElementName decide what the service sees, not the method
        ''' name. The XmlElement on the return names the child element that holds the DataSet, and
        ''' all three must match the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ReturnCartonListWithDocNumber", RequestElementName:="ReturnCartonListWithDocNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="ReturnCartonListWithDocNumberResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReturnCartonList(ByVal strDocumentNumber As String) As <System.Xml.Serialization.XmlElementAttribute("ReturnCartonListWithDocNumberResult")> DataSet
            ' Invoke looks up this method's metadata by its message name. With no MessageName set,
            ' that name is the method name itself, so the string must stay "ReturnCartonList" even
            ' though the request element on the wire is ReturnCartonListWithDocNumber.
            Dim results() As Object = Me.Invoke("ReturnCartonList", New Object() {strDocumentNumber})
            ' The DataSet read from ReturnCartonListWithDocNumberResult is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Begin and End keep the plain name because this overload's message name is the method
        ''' name itself.
        ''' </summary>
        Public Function BeginReturnCartonList(ByVal strDocumentNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "ReturnCartonList" reaches the String overload's metadata, so the request goes out
            ' as ReturnCartonListWithDocNumber.
            Return Me.BeginInvoke("ReturnCartonList", New Object() {strDocumentNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginReturnCartonList, not one from
        ''' BeginReturnCartonList1.
        ''' </summary>
        Public Function EndReturnCartonList(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Any failure of the request is thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no DataSet came back.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Two overloads cannot share a message name, so the Integer overload is registered as
        ''' ReturnCartonList1 through MessageName. Its wire element is still
        ''' ReturnCartonListWithDocID, and its SOAPAction is unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ReturnCartonListWithDocID", RequestElementName:="ReturnCartonListWithDocID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="ReturnCartonListWithDocIDResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="ReturnCartonList1")> _
        Public Function ReturnCartonList(ByVal DocumentID As Integer) As <System.Xml.Serialization.XmlElementAttribute("ReturnCartonListWithDocIDResult")> DataSet
            ' This must pass "ReturnCartonList1", the MessageName, and not the plain method name.
            ' The plain name selects the String overload's message, whose single parameter is a
            ' String, not this Integer.
            Dim results() As Object = Me.Invoke("ReturnCartonList1", New Object() {DocumentID})
            ' The DataSet is read from the ReturnCartonListWithDocIDResult element named on the
            ' return type.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The asynchronous pair carries the 1 suffix because Begin and End need a distinct name
        ''' for each message. They hand Invoke the same "ReturnCartonList1" name as the synchronous
        ''' call.
        ''' </summary>
        Public Function BeginReturnCartonList1(ByVal DocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Integer DocumentID fills the single slot of the ReturnCartonList1 message, which
            ' is sent as ReturnCartonListWithDocID.
            Return Me.BeginInvoke("ReturnCartonList1", New Object() {DocumentID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult returned by BeginReturnCartonList1, never one from
        ''' BeginReturnCartonList. The result is a DataSet, or Nothing when no value came back.
        ''' </summary>
        Public Function EndReturnCartonList1(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' EndInvoke rethrows any failure of the request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned as deserialized.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This returns a DataSet for one carton, and CartonID is an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ReturnCartonLines", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReturnCartonLines(ByVal CartonID As Integer) As DataSet
            ' The single Integer goes out as the CartonID element.
            Dim results() As Object = Me.Invoke("ReturnCartonLines", New Object() {CartonID})
            ' The deserialized DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginReturnCartonLines(ByVal CartonID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in ReturnCartonLines.
            Return Me.BeginInvoke("ReturnCartonLines", New Object() {CartonID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginReturnCartonLines belongs here.
        ''' </summary>
        Public Function EndReturnCartonLines(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors from the request surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no DataSet in the reply.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This five-argument form carries no lot and maps to InsertCartonLineWithoutLotID on the
        ''' wire. The XmlElement on the return names the response child that holds the DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonLineWithoutLotID", RequestElementName:="InsertCartonLineWithoutLotID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="InsertCartonLineWithoutLotIDResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String) As <System.Xml.Serialization.XmlElementAttribute("InsertCartonLineWithoutLotIDResult")> DataSet
            ' No MessageName is set here, so the lookup name is the plain method name. The LotID
            ' and LotNumber overloads use InsertCartonLine1 and InsertCartonLine2 instead.
            Dim results() As Object = Me.Invoke("InsertCartonLine", New Object() {CartonID, PartID, QTY, Notes, SerialNumber})
            ' The DataSet is read from InsertCartonLineWithoutLotIDResult, or is Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Five arguments come first, then callback and asyncState. The plain Begin name matches
        ''' the plain message name.
        ''' </summary>
        Public Function BeginInsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "InsertCartonLine" selects the five-parameter message, so the request goes out as
            ' InsertCartonLineWithoutLotID.
            Return Me.BeginInvoke("InsertCartonLine", New Object() {CartonID, PartID, QTY, Notes, SerialNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonLine belongs here.
        ''' </summary>
        Public Function EndInsertCartonLine(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Failures are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The LotID and LotNumber overloads differ only by the type of the sixth parameter,
        ''' Integer or String. Visual Basic chooses between them by the static type of that
        ''' argument, so a lot value held in a String goes out as a lot number, not a lot ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonLineWithLotID", RequestElementName:="InsertCartonLineWithLotID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="InsertCartonLineWithLotIDResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="InsertCartonLine1")> _
        Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotID As Integer) As <System.Xml.Serialization.XmlElementAttribute("InsertCartonLineWithLotIDResult")> DataSet
            ' "InsertCartonLine1" must equal the MessageName above. The six values go out in
            ' parameter order, with LotID last.
            Dim results() As Object = Me.Invoke("InsertCartonLine1", New Object() {CartonID, PartID, QTY, Notes, SerialNumber, LotID})
            ' The DataSet is read from InsertCartonLineWithLotIDResult, or is Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The 1 suffix follows the MessageName, not the wire element name
        ''' InsertCartonLineWithLotID.
        ''' </summary>
        Public Function BeginInsertCartonLine1(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The six values, LotID last, go out under the InsertCartonLineWithLotID wrapper.
            Return Me.BeginInvoke("InsertCartonLine1", New Object() {CartonID, PartID, QTY, Notes, SerialNumber, LotID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonLine1 belongs here.
        ''' </summary>
        Public Function EndInsertCartonLine1(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' EndInvoke rethrows any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This is the LotNumber form, registered as InsertCartonLine2 and sent as
        ''' InsertCartonLineWithLotNumber. The first five parameters match the other two forms, so
        ''' switching forms changes only the sixth argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonLineWithLotNumber", RequestElementName:="InsertCartonLineWithLotNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="InsertCartonLineWithLotNumberResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="InsertCartonLine2")> _
        Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotNumber As String) As <System.Xml.Serialization.XmlElementAttribute("InsertCartonLineWithLotNumberResult")> DataSet
            ' The lookup name is "InsertCartonLine2", which must stay in step with the MessageName
            ' above.
            Dim results() As Object = Me.Invoke("InsertCartonLine2", New Object() {CartonID, PartID, QTY, Notes, SerialNumber, LotNumber})
            ' The DataSet is read from InsertCartonLineWithLotNumberResult.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The 2 suffix on this pair comes from the MessageName. The wire still carries
        ''' InsertCartonLineWithLotNumber.
        ''' </summary>
        Public Function BeginInsertCartonLine2(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "InsertCartonLine2" selects the message whose sixth slot is the String LotNumber.
            Return Me.BeginInvoke("InsertCartonLine2", New Object() {CartonID, PartID, QTY, Notes, SerialNumber, LotNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonLine2 belongs here.
        ''' </summary>
        Public Function EndInsertCartonLine2(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' CartonLineID comes first, ahead of CartonID. Both are Integer, so swapping them compiles
        ''' and is sent without complaint.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/UpdateCartonLineWithoutLotID", RequestElementName:="UpdateCartonLineWithoutLotID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="UpdateCartonLineWithoutLotIDResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateCartonLine(ByVal CartonLineID As Integer, ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String) As <System.Xml.Serialization.XmlElementAttribute("UpdateCartonLineWithoutLotIDResult")> DataSet
            ' With no MessageName set, "UpdateCartonLine" is the lookup name, and the request goes
            ' out as UpdateCartonLineWithoutLotID with six elements.
            Dim results() As Object = Me.Invoke("UpdateCartonLine", New Object() {CartonLineID, CartonID, PartID, QTY, Notes, SerialNumber})
            ' The DataSet comes from UpdateCartonLineWithoutLotIDResult.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Six arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginUpdateCartonLine(ByVal CartonLineID As Integer, ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The lookup name and array are the same as in the synchronous six-parameter form.
            Return Me.BeginInvoke("UpdateCartonLine", New Object() {CartonLineID, CartonID, PartID, QTY, Notes, SerialNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginUpdateCartonLine belongs here, not one from
        ''' BeginUpdateCartonLine1.
        ''' </summary>
        Public Function EndUpdateCartonLine(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Failures are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The LotID update form is registered as UpdateCartonLine1 and sent as
        ''' UpdateCartonLineWithLotID. LotID is appended as the seventh argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/UpdateCartonLineWithLotID", RequestElementName:="UpdateCartonLineWithLotID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseElementName:="UpdateCartonLineWithLotIDResponse", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped), _
         System.Web.Services.WebMethodAttribute(MessageName:="UpdateCartonLine1")> _
        Public Function UpdateCartonLine(ByVal CartonLineID As Integer, ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotID As Integer) As <System.Xml.Serialization.XmlElementAttribute("UpdateCartonLineWithLotIDResult")> DataSet
            ' The lookup name must stay "UpdateCartonLine1" to match the MessageName above.
            Dim results() As Object = Me.Invoke("UpdateCartonLine1", New Object() {CartonLineID, CartonID, PartID, QTY, Notes, SerialNumber, LotID})
            ' The DataSet is read from UpdateCartonLineWithLotIDResult.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The suffixed Begin and End names follow the MessageName. Pass the IAsyncResult from this
        ''' Begin only to EndUpdateCartonLine1.
        ''' </summary>
        Public Function BeginUpdateCartonLine1(ByVal CartonLineID As Integer, ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Seven values, LotID last, are sent as UpdateCartonLineWithLotID.
            Return Me.BeginInvoke("UpdateCartonLine1", New Object() {CartonLineID, CartonID, PartID, QTY, Notes, SerialNumber, LotID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This receives the IAsyncResult from BeginUpdateCartonLine1.
        ''' </summary>
        Public Function EndUpdateCartonLine1(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' EndInvoke rethrows any failure.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Only the carton ID is sent, and a DataSet comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonLinesForRemainingParts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCartonLinesForRemainingParts(ByVal CartonID As Integer) As DataSet
            ' The one Integer goes out as CartonID.
            Dim results() As Object = Me.Invoke("InsertCartonLinesForRemainingParts", New Object() {CartonID})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCartonLinesForRemainingParts(ByVal CartonID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in the synchronous method.
            Return Me.BeginInvoke("InsertCartonLinesForRemainingParts", New Object() {CartonID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonLinesForRemainingParts belongs here.
        ''' </summary>
        Public Function EndInsertCartonLinesForRemainingParts(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Nothing means no DataSet.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes the document number as a String and returns a Double. InsertCarton2 takes the
        ''' document ID instead and returns a DataSet, so choose by which key the caller holds.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCarton", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCarton(ByVal strTrackingNumber As String, ByVal dblCartonNumber As Double, ByVal dblCartonTotal As Double, ByVal strDocumentNumber As String) As Double
            ' The two Doubles sit between the Strings. dblCartonNumber comes before
            ' dblCartonTotal, and the compiler cannot catch a swap.
            Dim results() As Object = Me.Invoke("InsertCarton", New Object() {strTrackingNumber, dblCartonNumber, dblCartonTotal, strDocumentNumber})
            ' Nothing in slot 0 converts to 0.0.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' Four arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCarton(ByVal strTrackingNumber As String, ByVal dblCartonNumber As Double, ByVal dblCartonTotal As Double, ByVal strDocumentNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array is the same as in InsertCarton.
            Return Me.BeginInvoke("InsertCarton", New Object() {strTrackingNumber, dblCartonNumber, dblCartonTotal, strDocumentNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCarton belongs here.
        ''' </summary>
        Public Function EndInsertCarton(ByVal asyncResult As System.IAsyncResult) As Double
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Double, and an empty reply gives 0.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' Only the tracking number and the document ID, as a Double, are sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCarton2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCarton2(ByVal strTrackingNumber As String, ByVal dblDocumentID As Double) As DataSet
            ' Two values are sent: the tracking number String and the Double document ID.
            Dim results() As Object = Me.Invoke("InsertCarton2", New Object() {strTrackingNumber, dblDocumentID})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Two arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCarton2(ByVal strTrackingNumber As String, ByVal dblDocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in InsertCarton2.
            Return Me.BeginInvoke("InsertCarton2", New Object() {strTrackingNumber, dblDocumentID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCarton2 belongs here.
        ''' </summary>
        Public Function EndInsertCarton2(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' DocumentID is an Integer here, unlike the Double in InsertCarton2. Notes follow as the
        ''' third argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCarton3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCarton3(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String) As DataSet
            ' Three values are sent: tracking number, Integer DocumentID and notes. A caller
            ' holding the Double ID from InsertCarton2 needs CInt, which throws OverflowException
            ' above 2147483647.
            Dim results() As Object = Me.Invoke("InsertCarton3", New Object() {TrackingNumber, DocumentID, Notes})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Three arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCarton3(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in InsertCarton3.
            Return Me.BeginInvoke("InsertCarton3", New Object() {TrackingNumber, DocumentID, Notes}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCarton3 belongs here.
        ''' </summary>
        Public Function EndInsertCarton3(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This is InsertCarton3 with Username appended fourth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCarton3_2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCarton3_2(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal Username As String) As DataSet
            ' Four values are sent, Username last, under the InsertCarton3_2 wrapper element.
            Dim results() As Object = Me.Invoke("InsertCarton3_2", New Object() {TrackingNumber, DocumentID, Notes, Username})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Four arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCarton3_2(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' "InsertCarton3_2" must keep its underscore, since it is the exact operation name
            ' used for the lookup.
            Return Me.BeginInvoke("InsertCarton3_2", New Object() {TrackingNumber, DocumentID, Notes, Username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCarton3_2 belongs here.
        ''' </summary>
        Public Function EndInsertCarton3_2(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' LblPrintOut follows Notes as a fourth String. The three trailing Strings can be swapped
        ''' without a compile error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonWithLbl", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCartonWithLbl(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String) As DataSet
            ' Four values are sent: TrackingNumber, DocumentID, Notes and LblPrintOut, each under
            ' its parameter name.
            Dim results() As Object = Me.Invoke("InsertCartonWithLbl", New Object() {TrackingNumber, DocumentID, Notes, LblPrintOut})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Four arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCartonWithLbl(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in InsertCartonWithLbl.
            Return Me.BeginInvoke("InsertCartonWithLbl", New Object() {TrackingNumber, DocumentID, Notes, LblPrintOut}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonWithLbl belongs here.
        ''' </summary>
        Public Function EndInsertCartonWithLbl(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This is InsertCartonWithLbl with Username appended fifth. The four trailing Strings must
        ''' keep this order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/InsertCartonWithLbl2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function InsertCartonWithLbl2(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String, ByVal Username As String) As DataSet
            ' Five values are sent, Username last, under the InsertCartonWithLbl2 wrapper.
            Dim results() As Object = Me.Invoke("InsertCartonWithLbl2", New Object() {TrackingNumber, DocumentID, Notes, LblPrintOut, Username})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Five arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginInsertCartonWithLbl2(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array keeps the five values in the synchronous order.
            Return Me.BeginInvoke("InsertCartonWithLbl2", New Object() {TrackingNumber, DocumentID, Notes, LblPrintOut, Username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginInsertCartonWithLbl2 belongs here.
        ''' </summary>
        Public Function EndInsertCartonWithLbl2(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The result is a String, not a Boolean. A missing value comes back as Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/DeleteCarton", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DeleteCarton(ByVal CartonID As Integer) As String
            ' The single Integer goes out as the CartonID element.
            Dim results() As Object = Me.Invoke("DeleteCarton", New Object() {CartonID})
            ' CType only casts, so the String comes back as received.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginDeleteCarton(ByVal CartonID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in DeleteCarton.
            Return Me.BeginInvoke("DeleteCarton", New Object() {CartonID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginDeleteCarton belongs here.
        ''' </summary>
        Public Function EndDeleteCarton(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors from the request are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The document is looked up by its String number, not by an ID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/OpenForShipping", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function OpenForShipping(ByVal strDocNumber As String) As DataSet
            ' The single String goes out as the strDocNumber element.
            Dim results() As Object = Me.Invoke("OpenForShipping", New Object() {strDocNumber})
            ' The DataSet is returned as deserialized, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginOpenForShipping(ByVal strDocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in OpenForShipping.
            Return Me.BeginInvoke("OpenForShipping", New Object() {strDocNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginOpenForShipping belongs here.
        ''' </summary>
        Public Function EndOpenForShipping(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' With no parameters, the request is an empty GetShippers wrapper element. The reply still
        ''' carries the DataSet in GetShippersResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetShippers", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetShippers() As DataSet
            ' Operations without parameters still pass an array. New Object(-1) {} has an upper
            ' bound of -1, which means length 0, matching the zero parameters.
            Dim results() As Object = Me.Invoke("GetShippers", New Object(-1) {})
            ' The DataSet is returned as deserialized, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Only callback and asyncState are taken, since the operation has no parameters.
        ''' </summary>
        Public Function BeginGetShippers(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The empty argument array is required here as well.
            Return Me.BeginInvoke("GetShippers", New Object(-1) {}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetShippers belongs here.
        ''' </summary>
        Public Function EndGetShippers(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors from the request are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The shipper ID is sent as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetShipperAccounts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetShipperAccounts(ByVal iShipperId As Integer) As DataSet
            ' iShipperId goes out as an element with exactly that name, lower-case i included.
            Dim results() As Object = Me.Invoke("GetShipperAccounts", New Object() {iShipperId})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetShipperAccounts(ByVal iShipperId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetShipperAccounts.
            Return Me.BeginInvoke("GetShipperAccounts", New Object() {iShipperId}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetShipperAccounts belongs here.
        ''' </summary>
        Public Function EndGetShipperAccounts(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This sends no arguments and returns a DataSet that may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetAvailableShippersAndAccountInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAvailableShippersAndAccountInfo() As DataSet
            ' The zero-length array is the same as in GetShippers, so the wrapper element carries
            ' no children.
            Dim results() As Object = Me.Invoke("GetAvailableShippersAndAccountInfo", New Object(-1) {})
            ' The DataSet is returned as deserialized.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Only callback and asyncState are taken, since there are no request values.
        ''' </summary>
        Public Function BeginGetAvailableShippersAndAccountInfo(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The empty array is the same as in the synchronous call.
            Return Me.BeginInvoke("GetAvailableShippersAndAccountInfo", New Object(-1) {}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetAvailableShippersAndAccountInfo belongs here.
        ''' </summary>
        Public Function EndGetAvailableShippersAndAccountInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The location ID is sent as an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetShipperAccountsByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetShipperAccountsByLocation(ByVal iLocationId As Integer) As DataSet
            ' iLocationId goes out as the one element of the request.
            Dim results() As Object = Me.Invoke("GetShipperAccountsByLocation", New Object() {iLocationId})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetShipperAccountsByLocation(ByVal iLocationId As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetShipperAccountsByLocation.
            Return Me.BeginInvoke("GetShipperAccountsByLocation", New Object() {iLocationId}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetShipperAccountsByLocation belongs here.
        ''' </summary>
        Public Function EndGetShipperAccountsByLocation(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' CType of a missing value gives 0.0, which reads the same as nothing left on the line.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetLineQtyLeft", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetLineQtyLeft(ByVal DocumentDetailID As Integer) As Double
            ' DocumentDetailID is sent as an Integer, although the reply is a Double.
            Dim results() As Object = Me.Invoke("GetLineQtyLeft", New Object() {DocumentDetailID})
            ' Because the result type is Double, a remaining quantity such as 2.5 comes back
            ' intact.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetLineQtyLeft(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetLineQtyLeft.
            Return Me.BeginInvoke("GetLineQtyLeft", New Object() {DocumentDetailID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetLineQtyLeft belongs here.
        ''' </summary>
        Public Function EndGetLineQtyLeft(ByVal asyncResult As System.IAsyncResult) As Double
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Double, and Nothing gives 0.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' This sends no arguments and returns a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetAllShipperAccounts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetAllShipperAccounts() As DataSet
            ' The zero-length array sends an empty GetAllShipperAccounts element.
            Dim results() As Object = Me.Invoke("GetAllShipperAccounts", New Object(-1) {})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' Only callback and asyncState are taken.
        ''' </summary>
        Public Function BeginGetAllShipperAccounts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The empty array is the same as in the synchronous call.
            Return Me.BeginInvoke("GetAllShipperAccounts", New Object(-1) {}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetAllShipperAccounts belongs here.
        ''' </summary>
        Public Function EndGetAllShipperAccounts(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' The document is looked up by its String name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetDocShippingInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDocShippingInfo(ByVal DocName As String) As DataSet
            ' DocName goes out as the one element, under that exact name.
            Dim results() As Object = Me.Invoke("GetDocShippingInfo", New Object() {DocName})
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetDocShippingInfo(ByVal DocName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetDocShippingInfo.
            Return Me.BeginInvoke("GetDocShippingInfo", New Object() {DocName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetDocShippingInfo belongs here.
        ''' </summary>
        Public Function EndGetDocShippingInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataSet is returned, or Nothing.
            Return CType(results(0), DataSet)
        End Function

        ''' <summary>
        ''' PartID is an Integer and LotNumber a String. The result is a String that may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyLotNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function VerifyLotNumber(ByVal PartID As Integer, ByVal LotNumber As String) As String
            ' PartID comes before LotNumber here, unlike isLotNumberOfPart, where the lot comes
            ' first and the part ID is a String.
            Dim results() As Object = Me.Invoke("VerifyLotNumber", New Object() {PartID, LotNumber})
            ' CType only casts, so the String is returned as received.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Two arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginVerifyLotNumber(ByVal PartID As Integer, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in VerifyLotNumber.
            Return Me.BeginInvoke("VerifyLotNumber", New Object() {PartID, LotNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginVerifyLotNumber belongs here.
        ''' </summary>
        Public Function EndVerifyLotNumber(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' LocationID is an Integer appended third.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyLotNumberByLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function VerifyLotNumberByLocation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal LocationID As Integer) As String
            ' Three values are sent: PartID, LotNumber, then LocationID.
            Dim results() As Object = Me.Invoke("VerifyLotNumberByLocation", New Object() {PartID, LotNumber, LocationID})
            ' The String is returned as received, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Three arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginVerifyLotNumberByLocation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array keeps the synchronous order, with LocationID third.
            Return Me.BeginInvoke("VerifyLotNumberByLocation", New Object() {PartID, LotNumber, LocationID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginVerifyLotNumberByLocation belongs here.
        ''' </summary>
        Public Function EndVerifyLotNumberByLocation(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The operation has no result element, so the reply wrapper carries nothing to read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyDocIsComplete", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub VerifyDocIsComplete(ByVal DocNumber As String, ByVal username As String)
            ' This is a Sub, so the service returns no value. Failure shows only as an exception
            ' from Invoke: a SoapException for an error reported by the service, or a WebException
            ' for transport trouble. Returning normally is the only sign of success.
            Me.Invoke("VerifyDocIsComplete", New Object() {DocNumber, username})
        End Sub

        ''' <summary>
        ''' Begin returns an IAsyncResult even though the operation has no result, so End can still
        ''' be paired with it.
        ''' </summary>
        Public Function BeginVerifyDocIsComplete(ByVal DocNumber As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' DocNumber and username go out in that order, as in the synchronous call.
            Return Me.BeginInvoke("VerifyDocIsComplete", New Object() {DocNumber, username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginVerifyDocIsComplete.
        ''' </summary>
        Public Sub EndVerifyDocIsComplete(ByVal asyncResult As System.IAsyncResult)
            ' End must still be called, because that is where an error from the asynchronous
            ' request is thrown. Skipping it hides the failure.
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' As with VerifyDocIsComplete, the reply holds no value to read.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyDocIsDelivered", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub VerifyDocIsDelivered(ByVal DocNumber As String, ByVal username As String)
            ' There is no return value; as with VerifyDocIsComplete, success is judged by the
            ' absence of an exception.
            Me.Invoke("VerifyDocIsDelivered", New Object() {DocNumber, username})
        End Sub

        ''' <summary>
        ''' Two Strings come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginVerifyDocIsDelivered(ByVal DocNumber As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in VerifyDocIsDelivered.
            Return Me.BeginInvoke("VerifyDocIsDelivered", New Object() {DocNumber, username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginVerifyDocIsDelivered.
        ''' </summary>
        Public Sub EndVerifyDocIsDelivered(ByVal asyncResult As System.IAsyncResult)
            ' Call this to receive any exception from the asynchronous request.
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' This is another operation with no result, so only an exception signals failure.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyCartonIsComplete", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub VerifyCartonIsComplete(ByVal DocNumber As String, ByVal Carton As String, ByVal username As String)
            ' The carton is a String here, not a numeric ID, sent between the document number and
            ' the user name.
            Me.Invoke("VerifyCartonIsComplete", New Object() {DocNumber, Carton, username})
        End Sub

        ''' <summary>
        ''' Three Strings come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginVerifyCartonIsComplete(ByVal DocNumber As String, ByVal Carton As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array keeps DocNumber, Carton and username in the synchronous order.
            Return Me.BeginInvoke("VerifyCartonIsComplete", New Object() {DocNumber, Carton, username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginVerifyCartonIsComplete.
        ''' </summary>
        Public Sub EndVerifyCartonIsComplete(ByVal asyncResult As System.IAsyncResult)
            ' Errors from the asynchronous call surface only here.
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' The reply carries no value, and success means Invoke returned without throwing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/VerifyCartonIsDelivered", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub VerifyCartonIsDelivered(ByVal DocNumber As String, ByVal Carton As String, ByVal username As String)
            ' This takes the same three Strings, in the same order, as VerifyCartonIsComplete.
            Me.Invoke("VerifyCartonIsDelivered", New Object() {DocNumber, Carton, username})
        End Sub

        ''' <summary>
        ''' Three Strings come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginVerifyCartonIsDelivered(ByVal DocNumber As String, ByVal Carton As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in VerifyCartonIsDelivered.
            Return Me.BeginInvoke("VerifyCartonIsDelivered", New Object() {DocNumber, Carton, username}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Pass only the IAsyncResult from BeginVerifyCartonIsDelivered.
        ''' </summary>
        Public Sub EndVerifyCartonIsDelivered(ByVal asyncResult As System.IAsyncResult)
            ' Errors from the asynchronous call surface only here.
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' This uses the same wrapped literal layout as the other operations, with the reply in
        ''' CartonExistsResult.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/CartonExists", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CartonExists(ByVal DocNumber As String, ByVal Carton As String) As Boolean
            ' The document number comes before the carton, and both are Strings.
            Dim results() As Object = Me.Invoke("CartonExists", New Object() {DocNumber, Carton})
            ' Nothing in slot 0 converts to False, so an empty reply reads the same as a carton
            ' that is not found.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' Two Strings come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginCartonExists(ByVal DocNumber As String, ByVal Carton As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in CartonExists.
            Return Me.BeginInvoke("CartonExists", New Object() {DocNumber, Carton}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginCartonExists belongs here.
        ''' </summary>
        Public Function EndCartonExists(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' A missing value becomes 0 through CType, which is indistinguishable from a count of
        ''' zero.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/CartonsLeftToVerify", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CartonsLeftToVerify(ByVal DocNumber As String) As Integer
            ' DocNumber is the single element sent.
            Dim results() As Object = Me.Invoke("CartonsLeftToVerify", New Object() {DocNumber})
            ' Slot 0 converts to Integer.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginCartonsLeftToVerify(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in CartonsLeftToVerify.
            Return Me.BeginInvoke("CartonsLeftToVerify", New Object() {DocNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginCartonsLeftToVerify belongs here.
        ''' </summary>
        Public Function EndCartonsLeftToVerify(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Integer, and Nothing gives 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' As with CartonsLeftToVerify, 0 stands both for none left and for no value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/CartonsLeftToDeliver", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CartonsLeftToDeliver(ByVal DocNumber As String) As Integer
            ' DocNumber is the single element sent.
            Dim results() As Object = Me.Invoke("CartonsLeftToDeliver", New Object() {DocNumber})
            ' Slot 0 converts to Integer.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginCartonsLeftToDeliver(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in CartonsLeftToDeliver.
            Return Me.BeginInvoke("CartonsLeftToDeliver", New Object() {DocNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginCartonsLeftToDeliver belongs here.
        ''' </summary>
        Public Function EndCartonsLeftToDeliver(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The reply converts to Integer, and Nothing gives 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The result is an IndicatorInfo reference, which may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetDocumentIndicatorInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetDocumentIndicatorInfo(ByVal DocumentID As Integer) As IndicatorInfo
            ' DocumentID is sent as an Integer.
            Dim results() As Object = Me.Invoke("GetDocumentIndicatorInfo", New Object() {DocumentID})
            ' CType only casts, so the deserialized IndicatorInfo is returned as is.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetDocumentIndicatorInfo(ByVal DocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetDocumentIndicatorInfo.
            Return Me.BeginInvoke("GetDocumentIndicatorInfo", New Object() {DocumentID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetDocumentIndicatorInfo belongs here.
        ''' </summary>
        Public Function EndGetDocumentIndicatorInfo(ByVal asyncResult As System.IAsyncResult) As IndicatorInfo
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The IndicatorInfo is returned, or Nothing.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' The carton is a String while DocumentID is an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/GetCartonIndicatorInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetCartonIndicatorInfo(ByVal DocumentID As Integer, ByVal carton As String) As IndicatorInfo
            ' DocumentID comes first, then carton, whose element name is lower-case here, unlike
            ' the Carton of the Verify calls.
            Dim results() As Object = Me.Invoke("GetCartonIndicatorInfo", New Object() {DocumentID, carton})
            ' The IndicatorInfo is returned as deserialized, or Nothing.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' Two arguments come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginGetCartonIndicatorInfo(ByVal DocumentID As Integer, ByVal carton As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in GetCartonIndicatorInfo.
            Return Me.BeginInvoke("GetCartonIndicatorInfo", New Object() {DocumentID, carton}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginGetCartonIndicatorInfo belongs here.
        ''' </summary>
        Public Function EndGetCartonIndicatorInfo(ByVal asyncResult As System.IAsyncResult) As IndicatorInfo
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The IndicatorInfo is returned, or Nothing.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' CartonID is an Integer, and the result is a String that may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/AddAndGetCartonPublicID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddAndGetCartonPublicID(ByVal CartonID As Integer) As String
            ' CartonID is the single element sent.
            Dim results() As Object = Me.Invoke("AddAndGetCartonPublicID", New Object() {CartonID})
            ' CType only casts, so the String is returned as received.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes one Integer, then callback and asyncState.
        ''' </summary>
        Public Function BeginAddAndGetCartonPublicID(ByVal CartonID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in AddAndGetCartonPublicID.
            Return Me.BeginInvoke("AddAndGetCartonPublicID", New Object() {CartonID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginAddAndGetCartonPublicID belongs here.
        ''' </summary>
        Public Function EndAddAndGetCartonPublicID(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Only the bin name is sent, and a String comes back.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ValidateOrderBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ValidateOrderBin(ByVal BinName As String) As String
            ' BinName is the single element sent.
            Dim results() As Object = Me.Invoke("ValidateOrderBin", New Object() {BinName})
            ' The String is returned as received, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginValidateOrderBin(ByVal BinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in ValidateOrderBin.
            Return Me.BeginInvoke("ValidateOrderBin", New Object() {BinName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginValidateOrderBin belongs here.
        ''' </summary>
        Public Function EndValidateOrderBin(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The only argument is the document number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ReleaseBinsFromOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReleaseBinsFromOrder(ByVal DocNumber As String) As String
            ' DocNumber is the single element sent.
            Dim results() As Object = Me.Invoke("ReleaseBinsFromOrder", New Object() {DocNumber})
            ' The String is returned as received, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginReleaseBinsFromOrder(ByVal DocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in ReleaseBinsFromOrder.
            Return Me.BeginInvoke("ReleaseBinsFromOrder", New Object() {DocNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginReleaseBinsFromOrder belongs here.
        ''' </summary>
        Public Function EndReleaseBinsFromOrder(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The document number comes first, then the bin name. Both are Strings, so swapping them
        ''' compiles.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/ReserveBinToOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function ReserveBinToOrder(ByVal DocNumber As String, ByVal BinName As String) As String
            ' DocNumber fills slot 0 and BinName slot 1, each under its own element name.
            Dim results() As Object = Me.Invoke("ReserveBinToOrder", New Object() {DocNumber, BinName})
            ' The String is returned as received, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Two Strings come first, then callback and asyncState.
        ''' </summary>
        Public Function BeginReserveBinToOrder(ByVal DocNumber As String, ByVal BinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array keeps DocNumber before BinName, as in the synchronous call.
            Return Me.BeginInvoke("ReserveBinToOrder", New Object() {DocNumber, BinName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginReserveBinToOrder belongs here.
        ''' </summary>
        Public Function EndReserveBinToOrder(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The bin name is sent, and the result is a String that may be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/shipping/DocNumberFromReservedBinName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function DocNumberFromReservedBinName(ByVal BinName As String) As String
            ' BinName is the single element sent.
            Dim results() As Object = Me.Invoke("DocNumberFromReservedBinName", New Object() {BinName})
            ' CType only casts, so the String comes back as received.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This takes one String, then callback and asyncState.
        ''' </summary>
        Public Function BeginDocNumberFromReservedBinName(ByVal BinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name and array are the same as in DocNumberFromReservedBinName.
            Return Me.BeginInvoke("DocNumberFromReservedBinName", New Object() {BinName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' Only the IAsyncResult from BeginDocNumberFromReservedBinName belongs here.
        ''' </summary>
        Public Function EndDocNumberFromReservedBinName(ByVal asyncResult As System.IAsyncResult) As String
            ' Errors from the request are thrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String is returned, or Nothing.
            Return CType(results(0), String)
        End Function
    End Class

End Namespace
