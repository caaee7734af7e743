' Turns the operations of a remote SOAP service into ordinary methods: each one packs its
' arguments into an object array, hands them to the inherited Invoke call under the operation's
' name, and casts the first value of the reply to its own return type. Every operation has three
' forms. The blocking call waits for the reply. The Begin call starts the same request and returns
' an IAsyncResult at once. The End call takes that IAsyncResult and yields the same typed result.
' The SOAP action and namespaces sit on the blocking methods only, and the Begin and End forms
' reach them through the shared operation name. All calls share the endpoint set in the
' constructor.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Integration
    
    <System.Web.Services.WebServiceBindingAttribute(Name:="integrationSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/integration"),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Partial Public Class integration
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Runs the base constructor before assigning Url, so the protocol object exists before its
        ''' endpoint is set. Code that must reach another server should assign Url after
        ''' construction and before the first request, because each request goes to whatever Url
        ''' holds when it is sent.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = "http://appserver.example/WELMETEC_eTrack_ws/integration.asmx"
        End Sub
        
        ''' <summary>
        ''' With literal use and wrapped parameters, the request body is one element named after the
        ''' operation, with one child element per parameter, named exactly as the parameter is.
        ''' Renaming strVendorName, or any parameter on the operations below, changes the XML the
        ''' service receives. Parameter names are therefore part of the contract, not just local
        ''' names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsVendor", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsVendor(ByVal strVendorName As String) As Boolean
            ' Invoke finds this method's SOAP attributes by the name passed, serialises the array
            ' entries against the parameters by position, and blocks until the reply arrives. A
            ' SOAP fault from the service surfaces as an exception here, not as a False result.
            Dim results() As Object = Me.Invoke("ExistsVendor", New Object() {strVendorName})
            ' Element 0 of the reply array is the return value. If it comes back as Nothing, CType
            ' turns it into False, so a reply without a value reads the same as a negative answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Returns as soon as the request has started. If callback is given, it runs once the reply
        ''' is ready. asyncState is carried in the returned IAsyncResult so the caller can tell
        ''' concurrent requests apart.
        ''' </summary>
        Public Function BeginExistsVendor(ByVal strVendorName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsVendor", New Object() {strVendorName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Must be given the IAsyncResult that BeginExistsVendor returned on this same instance. It
        ''' waits if the reply has not arrived yet. Any error raised during the request is rethrown
        ''' here, not from the Begin call.
        ''' </summary>
        Public Function EndExistsVendor(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Reads the reply the same way as ExistsVendor, so Nothing again becomes False.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Same single-string shape as ExistsVendor. Only the operation name, the SOAP action and
        ''' the element name strPartName differ.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsPart(ByVal strPartName As String) As Boolean
            ' The one-entry array matches the single parameter, so the part name is the only child
            ' of the request element.
            Dim results() As Object = Me.Invoke("ExistsPart", New Object() {strPartName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginExistsPart(ByVal strPartName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsPart", New Object() {strPartName}, callback, asyncState)
        End Function
        
        Public Function EndExistsPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The key travels under the element name strAccountNumber. A caller holding some other
        ''' client key still has to pass it through this parameter, since the element name is fixed
        ''' by the signature.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsClient(ByVal strAccountNumber As String) As Boolean
            Dim results() As Object = Me.Invoke("ExistsClient", New Object() {strAccountNumber})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginExistsClient(ByVal strAccountNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsClient", New Object() {strAccountNumber}, callback, asyncState)
        End Function
        
        Public Function EndExistsClient(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Sends two strings. The service sees them only as the elements strClientID and
        ''' strLocationName, in that order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsLocation(ByVal strClientID As String, ByVal strLocationName As String) As Boolean
            ' Invoke pairs array entries with parameters by position. Swapping the two entries
            ' here would send the location name under the client ID element, and no error would
            ' appear on this side.
            Dim results() As Object = Me.Invoke("ExistsLocation", New Object() {strClientID, strLocationName})
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The two values come first and callback and asyncState last. Only the leading values go
        ''' into the request; the last two stay local to the asynchronous machinery.
        ''' </summary>
        Public Function BeginExistsLocation(ByVal strClientID As String, ByVal strLocationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsLocation", New Object() {strClientID, strLocationName}, callback, asyncState)
        End Function
        
        Public Function EndExistsLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsDocument(ByVal strDocNumber As String) As Boolean
            Dim results() As Object = Me.Invoke("ExistsDocument", New Object() {strDocNumber})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginExistsDocument(ByVal strDocNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsDocument", New Object() {strDocNumber}, callback, asyncState)
        End Function
        
        Public Function EndExistsDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The document ID is typed Double, so it is written as an XML double. Whole IDs such as
        ''' 1234 still round-trip exactly, as every integer up to 2^53 (9,007,199,254,740,992) does.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ExistsDocumentDetailByIntegrationID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ExistsDocumentDetailByIntegrationID(ByVal dblDocumentID As Double, ByVal strIntegrationID As String) As Boolean
            ' The Double ID comes first and the string second, matching the signature. Both are
            ' required to build the request.
            Dim results() As Object = Me.Invoke("ExistsDocumentDetailByIntegrationID", New Object() {dblDocumentID, strIntegrationID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginExistsDocumentDetailByIntegrationID(ByVal dblDocumentID As Double, ByVal strIntegrationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ExistsDocumentDetailByIntegrationID", New Object() {dblDocumentID, strIntegrationID}, callback, asyncState)
        End Function
        
        Public Function EndExistsDocumentDetailByIntegrationID(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' strShippingTypeName is declared Object, so the XML serializer writes the value with its
        ''' runtime type marked. A String is sent as text. A type the serializer does not know makes
        ''' the request fail while it is being built, before anything is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/AddShippingType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddShippingType(ByVal strShippingTypeName As Object) As String
            Dim results() As Object = Me.Invoke("AddShippingType", New Object() {strShippingTypeName})
            ' Unlike the Boolean operations, a missing value stays Nothing after CType to String.
            ' Callers reading the result should be ready for Nothing as well as an empty string.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Takes the same Object-typed value. Serialisation follows the blocking method with the
        ''' same operation name, so what is sent matches AddShippingType.
        ''' </summary>
        Public Function BeginAddShippingType(ByVal strShippingTypeName As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddShippingType", New Object() {strShippingTypeName}, callback, asyncState)
        End Function
        
        Public Function EndAddShippingType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Declared as a Sub, so the operation returns no value. The only sign of failure is an
        ''' exception from Invoke.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/AddIntegrationIDToDocumentDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub AddIntegrationIDToDocumentDetail(ByVal dblDocumentDetailID As Double, ByVal strIntegrationID As String)
            ' The reply array from Invoke is dropped because there is no return value to read from
            ' it.
            Me.Invoke("AddIntegrationIDToDocumentDetail", New Object() {dblDocumentDetailID, strIntegrationID})
        End Sub
        
        Public Function BeginAddIntegrationIDToDocumentDetail(ByVal dblDocumentDetailID As Double, ByVal strIntegrationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddIntegrationIDToDocumentDetail", New Object() {dblDocumentDetailID, strIntegrationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Still has to be called to finish the request and to see any fault, even though it
        ''' returns nothing. Skipping it leaves errors from the asynchronous call unobserved.
        ''' </summary>
        Public Sub EndAddIntegrationIDToDocumentDetail(ByVal asyncResult As System.IAsyncResult)
            Me.EndInvoke(asyncResult)
        End Sub
        
        ''' <summary>
        ''' UnitPrice is Nullable(Of Double) and marked IsNullable. Passing Nothing still writes a
        ''' UnitPrice element flagged as nil instead of leaving it out, while a value such as 12.5
        ''' is written as an ordinary double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/AddDocumentLineToIntegrationOut", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDocumentLineToIntegrationOut(ByVal DocNumber As String, ByVal PartName As String, ByVal QTY As Double, ByVal IsReceiving As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal UnitPrice As System.Nullable(Of Double)) As String
            ' Five values in signature order: DocNumber, PartName, QTY, IsReceiving, UnitPrice.
            ' QTY is a Double, so a fractional quantity such as 0.5 is sent unchanged, and
            ' IsReceiving goes out as an XML true or false.
            Dim results() As Object = Me.Invoke("AddDocumentLineToIntegrationOut", New Object() {DocNumber, PartName, QTY, IsReceiving, UnitPrice})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This signature has no XmlElement attribute on UnitPrice. Request metadata comes from the
        ''' blocking method with the operation name given, so nil handling is the same as in
        ''' AddDocumentLineToIntegrationOut.
        ''' </summary>
        Public Function BeginAddDocumentLineToIntegrationOut(ByVal DocNumber As String, ByVal PartName As String, ByVal QTY As Double, ByVal IsReceiving As Boolean, ByVal UnitPrice As System.Nullable(Of Double), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddDocumentLineToIntegrationOut", New Object() {DocNumber, PartName, QTY, IsReceiving, UnitPrice}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the string reply of the operation. Nothing stays Nothing, as in the blocking
        ''' form.
        ''' </summary>
        Public Function EndAddDocumentLineToIntegrationOut(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends a procedure name and two arrays, peramArray of Object and names of String. Each
        ''' Object entry is written with its runtime type, so every entry must be a type the XML
        ''' serializer can handle.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/CheckProcedure", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CheckProcedure(ByVal procedureName As String, ByVal peramArray() As Object, ByVal names() As String) As Boolean
            ' The two arrays go out exactly as passed. Their lengths are not compared here, and
            ' any link between an entry of peramArray and an entry of names is left to the
            ' service.
            Dim results() As Object = Me.Invoke("CheckProcedure", New Object() {procedureName, peramArray, names})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginCheckProcedure(ByVal procedureName As String, ByVal peramArray() As Object, ByVal names() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CheckProcedure", New Object() {procedureName, peramArray, names}, callback, asyncState)
        End Function
        
        Public Function EndCheckProcedure(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The procedure name is sent with five separate arrays: values, directions, names, types
        ''' and sizes. directions is a Char array, and the XML serializer writes each Char as its
        ''' numeric code, so a character such as 'A' is sent as 65.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ProcedureCall", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcedureCall(ByVal procedureName As String, ByVal values() As Object, ByVal directions() As Char, ByVal names() As String, ByVal types() As Integer, ByVal sizes() As Integer) As Object()
            ' All six values keep their signature order. The arrays are not checked for matching
            ' lengths, so the service receives whatever sizes the caller built.
            Dim results() As Object = Me.Invoke("ProcedureCall", New Object() {procedureName, values, directions, names, types, sizes})
            ' Element 0 is cast to an Object array. A missing value gives Nothing, and a reply
            ' value that is not an Object array makes CType throw InvalidCastException.
            Return CType(results(0),Object())
        End Function
        
        Public Function BeginProcedureCall(ByVal procedureName As String, ByVal values() As Object, ByVal directions() As Char, ByVal names() As String, ByVal types() As Integer, ByVal sizes() As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ProcedureCall", New Object() {procedureName, values, directions, names, types, sizes}, callback, asyncState)
        End Function
        
        Public Function EndProcedureCall(ByVal asyncResult As System.IAsyncResult) As Object()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Object())
        End Function
        
        ''' <summary>
        ''' oResult is ByRef. Its current contents are sent as the seventh value of the request, and
        ''' the reply replaces it, so whatever the caller passed in is overwritten.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ProcedureRead", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ProcedureRead(ByVal procedureName As String, ByVal values() As Object, ByVal directions() As Char, ByVal names() As String, ByVal types() As Integer, ByVal sizes() As Integer, ByRef oResult() As Object) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("ProcedureRead", New Object() {procedureName, values, directions, names, types, sizes, oResult})
            ' Invoke puts the return value at index 0 and the ByRef parameters after it in
            ' declaration order, so index 1 is the new oResult. For a reply of {ds, arr}, oResult
            ' becomes arr and ds is returned. oResult is set before the DataSet is cast, so a
            ' failed DataSet cast still leaves oResult updated.
            oResult = CType(results(1),Object())
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Here oResult is ByVal, because this call only starts the request. The updated value
        ''' comes back through the ByRef parameter of EndProcedureRead.
        ''' </summary>
        Public Function BeginProcedureRead(ByVal procedureName As String, ByVal values() As Object, ByVal directions() As Char, ByVal names() As String, ByVal types() As Integer, ByVal sizes() As Integer, ByVal oResult() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ProcedureRead", New Object() {procedureName, values, directions, names, types, sizes, oResult}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Reads the same two slots as ProcedureRead: index 1 into oResult and index 0 as the
        ''' returned DataSet. Callers of the asynchronous form must supply a variable for oResult
        ''' again at this point.
        ''' </summary>
        Public Function EndProcedureRead(ByVal asyncResult As System.IAsyncResult, ByRef oResult() As Object) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            oResult = CType(results(1),Object())
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' TaskGUID is a plain String, so nothing here checks its format before it is sent.
        ''' bSeparateOrdersForTotes is written as an XML boolean.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickFromTask", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickFromTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetNeededWavePickFromTask", New Object() {sPickBinWHName, TaskGUID, sBinTypeIDFilter, bSeparateOrdersForTotes})
            ' The DataSet is carried in the reply as its schema plus its data, and rebuilt on this
            ' side. If the reply has no such element, the cast yields Nothing rather than an empty
            ' DataSet.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickFromTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickFromTask", New Object() {sPickBinWHName, TaskGUID, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickFromTask(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same arguments as GetNeededWavePickFromTask, with sSort inserted third. Because entries
        ''' are matched to parameters by position, the array must keep sSort between TaskGUID and
        ''' sBinTypeIDFilter, as the signature does.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickFromTaskSort", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickFromTaskSort(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            ' Five values; sSort is a free-form string passed unchanged, so any checking of its
            ' contents is up to the service.
            Dim results() As Object = Me.Invoke("GetNeededWavePickFromTaskSort", New Object() {sPickBinWHName, TaskGUID, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickFromTaskSort(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickFromTaskSort", New Object() {sPickBinWHName, TaskGUID, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickFromTaskSort(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' ClientLocationID is a Double, like the document IDs above. sDocNumbers is sent as one
        ''' element holding a string per entry. An empty array and Nothing serialise differently, so
        ''' callers should choose between them deliberately.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProductsAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProductsAtLocation(ByVal sPickBinWHName As String, ByVal ClientLocationID As Double, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            ' Five values in signature order, with the array placed third, after the location ID.
            Dim results() As Object = Me.Invoke("GetNeededWavePickProductsAtLocation", New Object() {sPickBinWHName, ClientLocationID, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProductsAtLocation(ByVal sPickBinWHName As String, ByVal ClientLocationID As Double, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProductsAtLocation", New Object() {sPickBinWHName, ClientLocationID, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProductsAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Six values with sSort fourth, after sDocNumbers. This differs from
        ''' GetNeededWavePickFromTaskSort, where sSort is third, so switching between the two
        ''' operations means rebuilding the argument list rather than reusing it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProductsSortAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProductsSortAtLocation(ByVal sPickBinWHName As String, ByVal ClientLocationID As Double, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetNeededWavePickProductsSortAtLocation", New Object() {sPickBinWHName, ClientLocationID, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProductsSortAtLocation(ByVal sPickBinWHName As String, ByVal ClientLocationID As Double, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProductsSortAtLocation", New Object() {sPickBinWHName, ClientLocationID, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProductsSortAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same argument list as GetNeededWavePickProducts. The two differ only in operation name
        ''' and SOAP action, so any difference in their results is decided by the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProducts2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProducts2(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            ' Four values: warehouse name, document array, filter string and the tote flag, in
            ' that order.
            Dim results() As Object = Me.Invoke("GetNeededWavePickProducts2", New Object() {sPickBinWHName, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProducts2(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProducts2", New Object() {sPickBinWHName, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProducts2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same argument list as GetNeededWavePickProductsSort, with sSort third. Only the
        ''' operation name tells the service which of the two to run.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProductsSort2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProductsSort2(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetNeededWavePickProductsSort2", New Object() {sPickBinWHName, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProductsSort2(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProductsSort2", New Object() {sPickBinWHName, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProductsSort2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the warehouse name, a document array, a filter and the tote flag, and returns a
        ''' DataSet built by the service. It has no location or task argument, unlike the AtLocation
        ''' and FromTask forms.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProducts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProducts(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetNeededWavePickProducts", New Object() {sPickBinWHName, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProducts(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProducts", New Object() {sPickBinWHName, sDocNumbers, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProducts(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same as GetNeededWavePickProducts plus sSort, placed third, between sDocNumbers and
        ''' sBinTypeIDFilter.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetNeededWavePickProductsSort", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetNeededWavePickProductsSort(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetNeededWavePickProductsSort", New Object() {sPickBinWHName, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetNeededWavePickProductsSort(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetNeededWavePickProductsSort", New Object() {sPickBinWHName, sDocNumbers, sSort, sBinTypeIDFilter, bSeparateOrdersForTotes}, callback, asyncState)
        End Function
        
        Public Function EndGetNeededWavePickProductsSort(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the same warehouse name and document array as the wave-pick queries, so a caller
        ''' can pass the values it used for a query straight through. The Boolean result again turns
        ''' Nothing into False.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/SetDetailLinePickBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDetailLinePickBin(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String) As Boolean
            Dim results() As Object = Me.Invoke("SetDetailLinePickBin", New Object() {sPickBinWHName, sDocNumbers})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSetDetailLinePickBin(ByVal sPickBinWHName As String, ByVal sDocNumbers() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetDetailLinePickBin", New Object() {sPickBinWHName, sDocNumbers}, callback, asyncState)
        End Function
        
        Public Function EndSetDetailLinePickBin(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Keyed by TaskGUID instead of a document list. It pairs with GetNeededWavePickFromTask
        ''' the way SetDetailLinePickBin pairs with the document-based queries.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/SetDetailLinePickBinByTask", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetDetailLinePickBinByTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String) As Boolean
            Dim results() As Object = Me.Invoke("SetDetailLinePickBinByTask", New Object() {sPickBinWHName, TaskGUID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginSetDetailLinePickBinByTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetDetailLinePickBinByTask", New Object() {sPickBinWHName, TaskGUID}, callback, asyncState)
        End Function
        
        Public Function EndSetDetailLinePickBinByTask(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The detail line ID is an Integer here, while other operations carry IDs as Double. IDs
        ''' above 2,147,483,647 cannot be passed to this operation at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/IncrementDetailLineWavePickedQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IncrementDetailLineWavePickedQty(ByVal iDetailLineID As Integer, ByVal dAddQty As Double) As String
            ' Each call is a separate request carrying one dAddQty value, such as 1.5. Two calls
            ' send two requests, and nothing on this side combines or deduplicates them.
            Dim results() As Object = Me.Invoke("IncrementDetailLineWavePickedQty", New Object() {iDetailLineID, dAddQty})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginIncrementDetailLineWavePickedQty(ByVal iDetailLineID As Integer, ByVal dAddQty As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("IncrementDetailLineWavePickedQty", New Object() {iDetailLineID, dAddQty}, callback, asyncState)
        End Function
        
        Public Function EndIncrementDetailLineWavePickedQty(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Declared with no parameters, so the request element for this operation has no children.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/GetAvailibleBinTypes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAvailibleBinTypes() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, matching the empty parameter list. Passing
            ' Nothing in its place would not describe an empty argument list.
            Dim results() As Object = Me.Invoke("GetAvailibleBinTypes", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetAvailibleBinTypes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Also passes a zero-length array. Only callback and asyncState are supplied by the
            ' caller.
            Return Me.BeginInvoke("GetAvailibleBinTypes", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndGetAvailibleBinTypes(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' This form sends username as a third value after the source and destination bin names.
        ''' The unnumbered ItemMassBinMove sends only the two bin names.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ItemMassBinMove2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemMassBinMove2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal username As String) As String
            ' Source bin first, destination second. Swapping them in the array would send the
            ' names under the wrong elements with no error on this side.
            Dim results() As Object = Me.Invoke("ItemMassBinMove2", New Object() {sBinNameSource, sBinNameDestination, username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginItemMassBinMove2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemMassBinMove2", New Object() {sBinNameSource, sBinNameDestination, username}, callback, asyncState)
        End Function
        
        Public Function EndItemMassBinMove2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Two-value form, without a user name. Its reply string is returned as is, and Nothing
        ''' stays Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ItemMassBinMove", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemMassBinMove(ByVal sBinNameSource As String, ByVal sBinNameDestination As String) As String
            Dim results() As Object = Me.Invoke("ItemMassBinMove", New Object() {sBinNameSource, sBinNameDestination})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginItemMassBinMove(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemMassBinMove", New Object() {sBinNameSource, sBinNameDestination}, callback, asyncState)
        End Function
        
        Public Function EndItemMassBinMove(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Adds ClientLocationID, a Double, third and username fourth. The order matches the
        ''' signature, and the array on the next line must keep it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ItemMassBinMoveAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemMassBinMoveAtLocation2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double, ByVal username As String) As String
            Dim results() As Object = Me.Invoke("ItemMassBinMoveAtLocation2", New Object() {sBinNameSource, sBinNameDestination, ClientLocationID, username})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginItemMassBinMoveAtLocation2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double, ByVal username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemMassBinMoveAtLocation2", New Object() {sBinNameSource, sBinNameDestination, ClientLocationID, username}, callback, asyncState)
        End Function
        
        Public Function EndItemMassBinMoveAtLocation2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Three-value form: the two bin names and ClientLocationID, without the user name sent by
        ''' ItemMassBinMoveAtLocation2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/integration/ItemMassBinMoveAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ItemMassBinMoveAtLocation(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double) As String
            Dim results() As Object = Me.Invoke("ItemMassBinMoveAtLocation", New Object() {sBinNameSource, sBinNameDestination, ClientLocationID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginItemMassBinMoveAtLocation(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ItemMassBinMoveAtLocation", New Object() {sBinNameSource, sBinNameDestination, ClientLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes BeginItemMassBinMoveAtLocation. It must receive that call's IAsyncResult, and
        ''' it rethrows any fault from the request.
        ''' </summary>
        Public Function EndItemMassBinMoveAtLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
    
End Namespace
