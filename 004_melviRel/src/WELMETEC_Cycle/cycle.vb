Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Cycle
    
    ''' <summary>
    ''' Exposes each operation of a remote SOAP cycle-count service as typed methods, three per
    ''' operation: a blocking call, a Begin half that starts the request and an End half that
    ''' collects it. Every member packs its arguments, in parameter order, into an Object array and
    ''' passes it with the operation name to the inherited Invoke, BeginInvoke or EndInvoke, then
    ''' casts element 0 of the returned array to the declared type. The only state set here is Url,
    ''' assigned in the constructor and used by every call on the instance. An End method must
    ''' receive the IAsyncResult from its own Begin method.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="cycleSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/cycle")>  _
    Public Class cycle
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Takes no arguments and reads no configuration, so a caller that needs a different server
        ''' assigns Url after construction and before the first call.
        ''' </summary>
        Public Sub New()
            ' The base constructor runs first so the protocol object exists before its Url
            ' property is written on the next line.
            MyBase.New
            ' Every request from this instance, blocking or asynchronous, goes to this fixed
            ' address until a caller overwrites Url.
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/cycle.asmx"
        End Sub
        
        ''' <summary>
        ''' Document style with Literal use and Wrapped parameters means the request body is one
        ''' element named after the operation, holding one child element per parameter. Renaming a
        ''' parameter here therefore changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/CreateCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCycleCount(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean) As SimpleResult
            ' The string must name this method so the inherited Invoke can find its attribute, and
            ' the array order must match the parameter list. For example, Bin "A-01", Username
            ' "u1" and bBlind True become three child elements in that order, the last with the
            ' text true.
            Dim results() As Object = Me.Invoke("CreateCycleCount", New Object() {Bin, Username, bBlind})
            ' The service's return value arrives as element 0. CType yields Nothing when the
            ' response carries no value, and throws InvalidCastException if the deserialized
            ' object is some other type.
            Return CType(results(0),SimpleResult)
        End Function
        
        ''' <summary>
        ''' Starts the same request without blocking. The callback, if given, runs when the response
        ''' or a failure arrives, possibly on another thread, and asyncState comes back unchanged as
        ''' the IAsyncResult's AsyncState.
        ''' </summary>
        Public Function BeginCreateCycleCount(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Uses the same operation name and argument order as the blocking call, so both paths
            ' must be edited together when the signature changes.
            Return Me.BeginInvoke("CreateCycleCount", New Object() {Bin, Username, bBlind}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult that BeginCreateCycleCount returned. It waits if the
        ''' request is still running, and it is where any fault from the asynchronous request is
        ''' thrown.
        ''' </summary>
        Public Function EndCreateCycleCount(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            ' EndInvoke returns the same array shape that Invoke returns, so the result is again
            ' at index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/CreateCycleCountAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCycleCountAtLocation(ByVal Bin As String, ByVal ClientLocationID As Double, ByVal Username As String, ByVal bBlind As Boolean) As SimpleResult
            ' ClientLocationID is a Double, and it sits between Bin and Username in the array just
            ' as in the parameter list. A whole ID such as 17 goes out as 17, but a fractional
            ' value would be sent unchanged rather than rejected here.
            Dim results() As Object = Me.Invoke("CreateCycleCountAtLocation", New Object() {Bin, ClientLocationID, Username, bBlind})
            Return CType(results(0),SimpleResult)
        End Function
        
        ''' <summary>
        ''' When several requests run at once, a shared callback can tell them apart by the
        ''' asyncState each one was started with.
        ''' </summary>
        Public Function BeginCreateCycleCountAtLocation(ByVal Bin As String, ByVal ClientLocationID As Double, ByVal Username As String, ByVal bBlind As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CreateCycleCountAtLocation", New Object() {Bin, ClientLocationID, Username, bBlind}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Passing an IAsyncResult from another operation's Begin method would return that
        ''' operation's results, and the cast below could then fail.
        ''' </summary>
        Public Function EndCreateCycleCountAtLocation(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        ''' <summary>
        ''' Differs from AddBlindDetail2 only in the operation it names and in Qty being an Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AddBlindDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddBlindDetail(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Integer) As SimpleResult
            ' Qty is an Integer. A caller compiled with Option Strict Off that passes 2.5 has it
            ' converted by banker's rounding to 2 (3.5 would become 4) before this array is built.
            ' AddBlindDetail2 keeps fractions.
            Dim results() As Object = Me.Invoke("AddBlindDetail", New Object() {CycleCountID, Part, Qty})
            Return CType(results(0),SimpleResult)
        End Function
        
        ''' <summary>
        ''' Same three values as AddBlindDetail, so any rounding of Qty has already happened before
        ''' the request is queued.
        ''' </summary>
        Public Function BeginAddBlindDetail(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddBlindDetail", New Object() {CycleCountID, Part, Qty}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the SimpleResult for the blind detail that was added, or throws the fault that
        ''' the Begin call met.
        ''' </summary>
        Public Function EndAddBlindDetail(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AddBlindDetail2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddBlindDetail2(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double) As SimpleResult
            ' The three slots are the same as in AddBlindDetail, but Qty is a Double, so 2.5
            ' reaches the server as 2.5. The operation name in the string decides which server
            ' method runs.
            Dim results() As Object = Me.Invoke("AddBlindDetail2", New Object() {CycleCountID, Part, Qty})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginAddBlindDetail2(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Choosing this Begin method rather than BeginAddBlindDetail is what keeps fractional
            ' quantities on the asynchronous path.
            Return Me.BeginInvoke("AddBlindDetail2", New Object() {CycleCountID, Part, Qty}, callback, asyncState)
        End Function
        
        Public Function EndAddBlindDetail2(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCountingBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCountingBin(ByVal CycleCountID As Integer) As String
            ' The result is a String, and CType leaves Nothing as Nothing, so a missing value
            ' reaches the caller as Nothing rather than as empty text.
            Dim results() As Object = Me.Invoke("GetCycleCountingBin", New Object() {CycleCountID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetCycleCountingBin(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Needs only the cycle count ID, sent as a single child element.
            Return Me.BeginInvoke("GetCycleCountingBin", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCountingBin(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/DoneCountingBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DoneCountingBin(ByVal CycleCountID As Integer) As String
            ' The String the server returns is passed on untouched, so its content and format are
            ' whatever the service sends.
            Dim results() As Object = Me.Invoke("DoneCountingBin", New Object() {CycleCountID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDoneCountingBin(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' A caller that needs to know the outcome must still call EndDoneCountingBin; without
            ' it a failure goes unobserved.
            Return Me.BeginInvoke("DoneCountingBin", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndDoneCountingBin(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/FindAndAddTechnicalDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FindAndAddTechnicalDetail(ByVal CycleCountID As Integer, ByVal PartName As String, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean) As SimpleResult
            ' The four values go out in this order. A Nothing SerialNumber is left out of the
            ' request rather than sent as empty text, because this parameter is not marked
            ' nullable.
            Dim results() As Object = Me.Invoke("FindAndAddTechnicalDetail", New Object() {CycleCountID, PartName, SerialNumber, RequiresSerialNumber})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginFindAndAddTechnicalDetail(ByVal CycleCountID As Integer, ByVal PartName As String, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' RequiresSerialNumber travels as a plain true or false element beside the serial
            ' number, so the server gets both no matter which one the caller fills in.
            Return Me.BeginInvoke("FindAndAddTechnicalDetail", New Object() {CycleCountID, PartName, SerialNumber, RequiresSerialNumber}, callback, asyncState)
        End Function
        
        Public Function EndFindAndAddTechnicalDetail(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AddDetailForTechnical", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDetailForTechnical(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double) As SimpleResult
            ' Takes the same shape as AddBlindDetail2: a cycle count ID, part text and a
            ' fractional quantity. Only the operation name differs.
            Dim results() As Object = Me.Invoke("AddDetailForTechnical", New Object() {CycleCountID, Part, Qty})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginAddDetailForTechnical(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Double Qty is boxed into the array as is, so 0.25 is sent as 0.25.
            Return Me.BeginInvoke("AddDetailForTechnical", New Object() {CycleCountID, Part, Qty}, callback, asyncState)
        End Function
        
        Public Function EndAddDetailForTechnical(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AddTechnicalDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTechnicalDetail(ByVal CycleCountDetailID As Integer, ByVal Qty As Integer, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean) As SimpleResult
            ' This operation is keyed by a detail ID rather than by a cycle count ID, and Qty is
            ' an Integer. Under Option Strict Off, a caller passing 1.5 would send 2.
            Dim results() As Object = Me.Invoke("AddTechnicalDetail", New Object() {CycleCountDetailID, Qty, SerialNumber, RequiresSerialNumber})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginAddTechnicalDetail(ByVal CycleCountDetailID As Integer, ByVal Qty As Integer, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The detail ID comes first in the array, as in the blocking form. Swapping it with
            ' Qty would still compile, since both are Integers, but the server would read the
            ' wrong values.
            Return Me.BeginInvoke("AddTechnicalDetail", New Object() {CycleCountDetailID, Qty, SerialNumber, RequiresSerialNumber}, callback, asyncState)
        End Function
        
        Public Function EndAddTechnicalDetail(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AddTechnicalDetail2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddTechnicalDetail2(ByVal CycleCountDetailID As Integer, ByVal Qty As Double, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean) As SimpleResult
            ' Same slots as AddTechnicalDetail, but Qty is a Double, so fractional technical
            ' quantities reach the server unrounded.
            Dim results() As Object = Me.Invoke("AddTechnicalDetail2", New Object() {CycleCountDetailID, Qty, SerialNumber, RequiresSerialNumber})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginAddTechnicalDetail2(ByVal CycleCountDetailID As Integer, ByVal Qty As Double, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddTechnicalDetail2", New Object() {CycleCountDetailID, Qty, SerialNumber, RequiresSerialNumber}, callback, asyncState)
        End Function
        
        Public Function EndAddTechnicalDetail2(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetDetailIDQetails", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDetailIDQetails(ByVal CycleCountDetailID As Integer) As Details
            ' The operation string must match the server's name letter for letter. It differs from
            ' GetDetailIDDetails by one letter, and that operation also takes LotOrSN.
            Dim results() As Object = Me.Invoke("GetDetailIDQetails", New Object() {CycleCountDetailID})
            ' A single Details object comes back. Nothing is possible if the response carries no
            ' element.
            Return CType(results(0),Details)
        End Function
        
        Public Function BeginGetDetailIDQetails(ByVal CycleCountDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDetailIDQetails", New Object() {CycleCountDetailID}, callback, asyncState)
        End Function
        
        Public Function EndGetDetailIDQetails(ByVal asyncResult As System.IAsyncResult) As Details
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Details)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetDetailIDDetails", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetDetailIDDetails(ByVal CycleCountDetailID As Integer, ByVal LotOrSN As String) As Details
            ' LotOrSN goes out as the second child element. If it is Nothing it is omitted, as
            ' with other string parameters not marked nullable.
            Dim results() As Object = Me.Invoke("GetDetailIDDetails", New Object() {CycleCountDetailID, LotOrSN})
            Return CType(results(0),Details)
        End Function
        
        Public Function BeginGetDetailIDDetails(ByVal CycleCountDetailID As Integer, ByVal LotOrSN As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetDetailIDDetails", New Object() {CycleCountDetailID, LotOrSN}, callback, asyncState)
        End Function
        
        Public Function EndGetDetailIDDetails(ByVal asyncResult As System.IAsyncResult) As Details
            ' Returns the Details for the asynchronous form, with the same cast and the same
            ' Nothing behavior as the blocking call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Details)
        End Function
        
        ''' <summary>
        ''' The base64Binary data type on the bytes parameter makes the array travel as base64 text
        ''' inside its element. Every 3 bytes become 4 characters, so 1000 bytes grow to 1336
        ''' characters.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/CloseCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub CloseCycleCount(ByVal CycleCountID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal bytes As Byte())
            ' The results are discarded because the operation returns nothing, but Invoke still
            ' blocks until the response arrives and throws if the server reports a fault.
            Me.Invoke("CloseCycleCount", New Object() {CycleCountID, bytes})
        End Sub
        
        ''' <summary>
        ''' This signature carries no base64 attribute. The inherited BeginInvoke finds the
        ''' operation by name, so the request is built from the blocking method's declaration and
        ''' bytes are encoded the same way.
        ''' </summary>
        Public Function BeginCloseCycleCount(ByVal CycleCountID As Integer, ByVal bytes() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloseCycleCount", New Object() {CycleCountID, bytes}, callback, asyncState)
        End Function
        
        Public Sub EndCloseCycleCount(ByVal asyncResult As System.IAsyncResult)
            ' The only place the asynchronous path reports a failed close. Skipping this call
            ' hides any fault.
            Me.EndInvoke(asyncResult)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetLastCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLastCycleCount(ByVal Bin As String, ByVal bBlind As Boolean) As SimpleResult
            ' Looks a bin up by its text and the blind flag alone, with no user name, unlike the
            ' create operations.
            Dim results() As Object = Me.Invoke("GetLastCycleCount", New Object() {Bin, bBlind})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginGetLastCycleCount(ByVal Bin As String, ByVal bBlind As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Two arguments, Bin then bBlind, in the same order as the blocking form.
            Return Me.BeginInvoke("GetLastCycleCount", New Object() {Bin, bBlind}, callback, asyncState)
        End Function
        
        Public Function EndGetLastCycleCount(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetLastCycleCountAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetLastCycleCountAtLocation(ByVal Bin As String, ByVal ClientLocationID As Double, ByVal bBlind As Boolean) As SimpleResult
            ' The location ID is a Double here as well, placed between Bin and bBlind to match the
            ' parameter list.
            Dim results() As Object = Me.Invoke("GetLastCycleCountAtLocation", New Object() {Bin, ClientLocationID, bBlind})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginGetLastCycleCountAtLocation(ByVal Bin As String, ByVal ClientLocationID As Double, ByVal bBlind As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Adds the location ID to the bin-based lookup without changing how the request is
            ' started or collected.
            Return Me.BeginInvoke("GetLastCycleCountAtLocation", New Object() {Bin, ClientLocationID, bBlind}, callback, asyncState)
        End Function
        
        Public Function EndGetLastCycleCountAtLocation(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCountDetailID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCountDetailID(ByVal CycleCountID As Integer, ByVal PartName As String) As Integer
            ' Sends the cycle count ID and the part name, and the service answers with a detail
            ' ID.
            Dim results() As Object = Me.Invoke("GetCycleCountDetailID", New Object() {CycleCountID, PartName})
            ' An Integer cannot hold Nothing, and CType turns Nothing into 0, so an absent value
            ' and a real 0 look the same to the caller.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginGetCycleCountDetailID(ByVal CycleCountID As Integer, ByVal PartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCycleCountDetailID", New Object() {CycleCountID, PartName}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCountDetailID(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same conversion as the blocking form, so 0 from this method carries the same
            ' ambiguity.
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetSNsLotsFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSNsLotsFound(ByVal CycleCountDetailID As Integer) As String()
            ' The service returns a string array. It may be Nothing or have zero length, and
            ' callers that index it should check both first.
            Dim results() As Object = Me.Invoke("GetSNsLotsFound", New Object() {CycleCountDetailID})
            ' CType on an array only checks that the object is a String array. It neither copies
            ' the array nor checks its length.
            Return CType(results(0),String())
        End Function
        
        Public Function BeginGetSNsLotsFound(ByVal CycleCountDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetSNsLotsFound", New Object() {CycleCountDetailID}, callback, asyncState)
        End Function
        
        Public Function EndGetSNsLotsFound(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetQtysFound", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetQtysFound(ByVal CycleCountDetailID As Integer) As String()
            ' Quantities come back as text, so parsing is left to the caller. Culture-dependent
            ' parsing of text such as 2.5 can give different results on machines with different
            ' decimal separators.
            Dim results() As Object = Me.Invoke("GetQtysFound", New Object() {CycleCountDetailID})
            Return CType(results(0),String())
        End Function
        
        Public Function BeginGetQtysFound(ByVal CycleCountDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetQtysFound", New Object() {CycleCountDetailID}, callback, asyncState)
        End Function
        
        Public Function EndGetQtysFound(ByVal asyncResult As System.IAsyncResult) As String()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same String array cast as the blocking form, with the same Nothing and empty cases
            ' for callers to handle.
            Return CType(results(0),String())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCount(ByVal CycleCountID As Integer) As SimpleResult
            ' Takes the same ID and returns the same type as GetCycleCountByID, but names a
            ' different server operation, so the two are not interchangeable.
            Dim results() As Object = Me.Invoke("GetCycleCount", New Object() {CycleCountID})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginGetCycleCount(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCycleCount", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCount(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCountFullDetails", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCountFullDetails(ByVal CycleCountID As Integer) As Details()
            ' Returns every Details entry for one cycle count in a single response, as an array
            ' rather than one object.
            Dim results() As Object = Me.Invoke("GetCycleCountFullDetails", New Object() {CycleCountID})
            ' The cast succeeds only if the deserialized object is a Details array. An empty array
            ' or Nothing passes through unchanged.
            Return CType(results(0),Details())
        End Function
        
        Public Function BeginGetCycleCountFullDetails(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCycleCountFullDetails", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCountFullDetails(ByVal asyncResult As System.IAsyncResult) As Details()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Details())
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetGuidedCycleCounts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGuidedCycleCounts() As System.Data.DataTable
            ' New Object(-1) {} has upper bound -1 and therefore no elements, so the request
            ' wrapper element carries no children.
            Dim results() As Object = Me.Invoke("GetGuidedCycleCounts", New Object(-1) {})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginGetGuidedCycleCounts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The zero-length array is still required, since BeginInvoke expects an argument array
            ' even when the operation takes no parameters.
            Return Me.BeginInvoke("GetGuidedCycleCounts", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetGuidedCycleCounts(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The DataTable is rebuilt from the XML in the response, so it is a new local object
            ' that is not connected to any server-side data source.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetGuidedCycleCounts2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetGuidedCycleCounts2(ByVal Username As String, ByVal Search As String) As System.Data.DataTable
            ' Username and then Search, as two string elements. Either one is omitted from the
            ' request when it is Nothing.
            Dim results() As Object = Me.Invoke("GetGuidedCycleCounts2", New Object() {Username, Search})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginGetGuidedCycleCounts2(ByVal Username As String, ByVal Search As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetGuidedCycleCounts2", New Object() {Username, Search}, callback, asyncState)
        End Function
        
        Public Function EndGetGuidedCycleCounts2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/OpenGuidedCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenGuidedCycleCount(ByVal CycleCountTaskName As String) As System.Data.DataTable
            ' Takes only the task name and returns a DataTable. Its columns are whatever the
            ' service puts in the response.
            Dim results() As Object = Me.Invoke("OpenGuidedCycleCount", New Object() {CycleCountTaskName})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginOpenGuidedCycleCount(ByVal CycleCountTaskName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("OpenGuidedCycleCount", New Object() {CycleCountTaskName}, callback, asyncState)
        End Function
        
        Public Function EndOpenGuidedCycleCount(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        ''' <summary>
        ''' IsNullable True on LocationID means Nothing is sent as an element marked nil rather than
        ''' left out, so the server can tell "no location" apart from a missing parameter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/OpenGuidedCycleCount2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OpenGuidedCycleCount2(ByVal CycleCountTaskName As String, ByVal Username As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal LocationID As System.Nullable(Of Integer)) As System.Data.DataTable
            ' With LocationID 12 the request carries 12. With Nothing it carries the nil-marked
            ' element described in the attribute.
            Dim results() As Object = Me.Invoke("OpenGuidedCycleCount2", New Object() {CycleCountTaskName, Username, LocationID})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginOpenGuidedCycleCount2(ByVal CycleCountTaskName As String, ByVal Username As String, ByVal LocationID As System.Nullable(Of Integer), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' LocationID has no attribute in this signature. The request is built from the
            ' blocking method's declaration, so Nothing is still sent as nil.
            Return Me.BeginInvoke("OpenGuidedCycleCount2", New Object() {CycleCountTaskName, Username, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndOpenGuidedCycleCount2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCountStatus", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCountStatus(ByVal CycleCountID As Integer) As System.Data.DataTable
            ' Returns a DataTable keyed by one cycle count ID, with the same deserialization as
            ' the other table-returning operations.
            Dim results() As Object = Me.Invoke("GetCycleCountStatus", New Object() {CycleCountID})
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginGetCycleCountStatus(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCycleCountStatus", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCountStatus(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/GetCycleCountByID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetCycleCountByID(ByVal CycleCountID As Integer) As SimpleResult
            ' The blocking call returns a SimpleResult that may be Nothing. Check it before
            ' reading any members.
            Dim results() As Object = Me.Invoke("GetCycleCountByID", New Object() {CycleCountID})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginGetCycleCountByID(ByVal CycleCountID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetCycleCountByID", New Object() {CycleCountID}, callback, asyncState)
        End Function
        
        Public Function EndGetCycleCountByID(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/AssociateCycleCountWithTask", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AssociateCycleCountWithTask(ByVal CycleCountID As Integer, ByVal TaskGUID As System.Guid)
            ' A Guid is a structure and cannot be Nothing, so a value is always sent, as its text
            ' form. The operation returns nothing, but Invoke still throws on a fault.
            Me.Invoke("AssociateCycleCountWithTask", New Object() {CycleCountID, TaskGUID})
        End Sub
        
        Public Function BeginAssociateCycleCountWithTask(ByVal CycleCountID As Integer, ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AssociateCycleCountWithTask", New Object() {CycleCountID, TaskGUID}, callback, asyncState)
        End Function
        
        Public Sub EndAssociateCycleCountWithTask(ByVal asyncResult As System.IAsyncResult)
            ' The only way the asynchronous path learns whether the association failed.
            Me.EndInvoke(asyncResult)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/MarkTaskRecordAsComplete", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub MarkTaskRecordAsComplete(ByVal TaskGUID As System.Guid, ByVal RecordID As Integer, ByVal RecordTableName As String, ByVal RecordObjectName As String, ByVal Completed As Boolean)
            ' Five arguments go out in this exact order. RecordID is an Integer and
            ' RecordTableName and RecordObjectName are strings, so mixing up the two string slots
            ' compiles but sends the wrong values.
            Me.Invoke("MarkTaskRecordAsComplete", New Object() {TaskGUID, RecordID, RecordTableName, RecordObjectName, Completed})
        End Sub
        
        Public Function BeginMarkTaskRecordAsComplete(ByVal TaskGUID As System.Guid, ByVal RecordID As Integer, ByVal RecordTableName As String, ByVal RecordObjectName As String, ByVal Completed As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Completed False is sent as an ordinary false element, so the same operation both
            ' sets and clears the flag.
            Return Me.BeginInvoke("MarkTaskRecordAsComplete", New Object() {TaskGUID, RecordID, RecordTableName, RecordObjectName, Completed}, callback, asyncState)
        End Function
        
        Public Sub EndMarkTaskRecordAsComplete(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/CreateCycleCountWithTask", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCycleCountWithTask(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As System.Guid) As SimpleResult
            ' Adds the task GUID as a fourth element after the three values that CreateCycleCount
            ' sends.
            Dim results() As Object = Me.Invoke("CreateCycleCountWithTask", New Object() {Bin, Username, bBlind, TaskGUID})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginCreateCycleCountWithTask(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Same four values in the same order as the blocking form.
            Return Me.BeginInvoke("CreateCycleCountWithTask", New Object() {Bin, Username, bBlind, TaskGUID}, callback, asyncState)
        End Function
        
        Public Function EndCreateCycleCountWithTask(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/cycle/CreateCycleCountWithTask2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CreateCycleCountWithTask2(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As System.Guid, ByVal PartIDs() As String) As SimpleResult
            ' PartIDs goes out as a nested element with one child per string. A zero-length array
            ' sends an empty element, while Nothing leaves the element out.
            Dim results() As Object = Me.Invoke("CreateCycleCountWithTask2", New Object() {Bin, Username, bBlind, TaskGUID, PartIDs})
            Return CType(results(0),SimpleResult)
        End Function
        
        Public Function BeginCreateCycleCountWithTask2(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As System.Guid, ByVal PartIDs() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array is put into the request as a reference, so changing its contents before
            ' the request is serialized could change what is sent.
            Return Me.BeginInvoke("CreateCycleCountWithTask2", New Object() {Bin, Username, bBlind, TaskGUID, PartIDs}, callback, asyncState)
        End Function
        
        Public Function EndCreateCycleCountWithTask2(ByVal asyncResult As System.IAsyncResult) As SimpleResult
            ' Collects the SimpleResult of the task-linked create, or throws the fault that the
            ' Begin call met.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),SimpleResult)
        End Function
    End Class
    
End Namespace
