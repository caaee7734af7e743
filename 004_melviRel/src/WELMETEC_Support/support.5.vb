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
        ''' Each operation is bound by this attribute, not by the method name. The action URI and
        ''' the two namespaces must match the service's WSDL exactly, or the server rejects the
        ''' message or leaves the parameters unbound. With Wrapped parameter style, the arguments go
        ''' inside one element named after the operation, and each child element takes its
        ''' parameter's name. Renaming SerialNumber or DocumentID therefore changes the XML that is
        ''' sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/IsAssetPackedForDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsAssetPackedForDocument(ByVal SerialNumber As String, ByVal DocumentID As Double) As Boolean
            ' Invoke finds this method's SOAP metadata by the name string, so the string and the
            ' method name must stay identical. The object array is matched to the parameters by
            ' position, so its order must follow the signature. The call blocks the calling thread
            ' until a reply arrives or the request times out. A server fault comes back as a
            ' SoapException and a transport failure as a WebException. Neither is caught here, so
            ' callers must handle them.
            Dim results() As Object = Me.Invoke("IsAssetPackedForDocument", New Object() {SerialNumber, DocumentID})
            ' The return value is always the first element of the results array. Out or ByRef
            ' parameters, if there were any, would follow it. CType only unboxes what the
            ' serializer produced, so a type mismatch fails at this point, not on the server.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' Begin and End must be used as a pair. The IAsyncResult from this call is the only valid
        ''' argument to the matching End method. The callback runs on a worker thread, not the
        ''' Windows Forms UI thread, so any control updates from it must be marshalled back with
        ''' Invoke on the form.
        ''' </summary>
        Public Function BeginIsAssetPackedForDocument(ByVal SerialNumber As String, ByVal DocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke finds the SOAP metadata through the name string, which points at the
            ' attributed synchronous method, and sends the same wrapped request. It returns at
            ' once. The asyncState object is handed back untouched as the AsyncState of the
            ' returned IAsyncResult, so a caller running several lookups can tell them apart. If
            ' callback is Nothing, the caller must wait on the result's AsyncWaitHandle or simply
            ' call the End method.
            Return Me.BeginInvoke("IsAssetPackedForDocument", New Object() {SerialNumber, DocumentID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End methods carry no SOAP attribute because they only read the reply that the paired
        ''' Begin call collected. The return type must match the synchronous method's, here Boolean,
        ''' or the cast below fails.
        ''' </summary>
        Public Function EndIsAssetPackedForDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke blocks if the call has not finished yet. It also rethrows any fault or
            ' transport error raised during the call, so the try/catch belongs around End, not
            ' Begin.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If results(0) were Nothing, CType to Boolean would give False instead of throwing.
            ' Such a reply could not be told apart from a real False answer.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The signature and wire shape match IsAssetPackedForDocument. Only the action URI and the
        ''' wrapper element name differ. If the Invoke string here named the other operation, the
        ''' other query would be sent with no compile-time error.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/IsAssetPickedForDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function IsAssetPickedForDocument(ByVal SerialNumber As String, ByVal DocumentID As Double) As Boolean
            ' DocumentID is a Double, so it is written in XML double format. A whole value such as
            ' 1234.0 goes out as 1234, with no fractional part.
            Dim results() As Object = Me.Invoke("IsAssetPickedForDocument", New Object() {SerialNumber, DocumentID})
            ' The Boolean comes from the serializer's reading of the response element. Nothing on
            ' this side checks it, so False covers both "not picked" and whatever else the server
            ' maps to False.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginIsAssetPickedForDocument(ByVal SerialNumber As String, ByVal DocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The argument array here must list SerialNumber before DocumentID, exactly as the
            ' synchronous call does. Begin and sync paths share the same metadata, so a different
            ' order in either one would send mismatched elements.
            Return Me.BeginInvoke("IsAssetPickedForDocument", New Object() {SerialNumber, DocumentID}, callback, asyncState)
        End Function
        
        Public Function EndIsAssetPickedForDocument(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Pass only the IAsyncResult returned by BeginIsAssetPickedForDocument. One from
            ' another Begin method on this proxy would be read against the wrong operation's
            ' response.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' The single argument is a clsDynByCustomer object. XmlSerializer writes its public fields
        ''' and read/write properties as child elements inside the dynByCustomer wrapper. Adding,
        ''' renaming or retyping a member of that class therefore changes this request as well.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/dynByCustomer", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function dynByCustomer(ByVal actionInformation As clsDynByCustomer) As DataResult
            ' The whole clsDynByCustomer instance fills one slot of the array. The positional rule
            ' still holds with a single parameter.
            Dim results() As Object = Me.Invoke("dynByCustomer", New Object() {actionInformation})
            ' DataResult is rebuilt from the response by XmlSerializer. Only members it can set
            ' come back filled: public, writable, and on a type with a parameterless constructor.
            ' Anything else keeps its default value.
            Return CType(results(0),DataResult)
        End Function
        
        Public Function BegindynByCustomer(ByVal actionInformation As clsDynByCustomer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The object placed in the array is the caller's own instance. It is serialized when
            ' the request is written, so changing it on another thread before that happens can
            ' alter what is sent.
            Return Me.BeginInvoke("dynByCustomer", New Object() {actionInformation}, callback, asyncState)
        End Function
        
        Public Function EnddynByCustomer(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast must stay DataResult to match the synchronous dynByCustomer. Both read
            ' element 0 of the same kind of results array.
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' The returned DataSet is reconstructed from the schema and diffgram XML in the reply. Its
        ''' tables and columns are defined by the server's answer, not by any type declared in this
        ''' project.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Queues_GetByCustomer", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Queues_GetByCustomer(ByVal UserName As String) As System.Data.DataSet
            ' UserName is the only element inside the Queues_GetByCustomer wrapper.
            Dim results() As Object = Me.Invoke("Queues_GetByCustomer", New Object() {UserName})
            ' CType to DataSet is a reference conversion, so a Nothing result passes through as
            ' Nothing. Check it before reading Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginQueues_GetByCustomer(ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' UserName is the only entry in the array, matching the one-parameter synchronous
            ' signature.
            Return Me.BeginInvoke("Queues_GetByCustomer", New Object() {UserName}, callback, asyncState)
        End Function
        
        Public Function EndQueues_GetByCustomer(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same reference conversion applies here, so Nothing can reach the caller from the
            ' asynchronous path too.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Queues_GetCurrent and the three Queues_ operations after it all take UserName then
        ''' QueueName. They differ only in the action they name and in their return types.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Queues_GetCurrent", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Queues_GetCurrent(ByVal UserName As String, ByVal QueueName As String) As DataResult
            ' Both arguments are Strings, so swapping UserName and QueueName in this array would
            ' still compile. Each value would then travel under the other's element name.
            Dim results() As Object = Me.Invoke("Queues_GetCurrent", New Object() {UserName, QueueName})
            ' DataResult is deserialized the same way as in dynByCustomer, so the same rules about
            ' settable members apply.
            Return CType(results(0),DataResult)
        End Function
        
        Public Function BeginQueues_GetCurrent(ByVal UserName As String, ByVal QueueName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array order must stay UserName, QueueName, matching the synchronous call above.
            Return Me.BeginInvoke("Queues_GetCurrent", New Object() {UserName, QueueName}, callback, asyncState)
        End Function
        
        Public Function EndQueues_GetCurrent(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Queues_NewWaveOnly returns a String rather than a Boolean or DataResult. Its meaning
        ''' comes only from the server.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Queues_NewWaveOnly", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Queues_NewWaveOnly(ByVal UserName As String, ByVal QueueName As String) As String
            ' The order rule again applies to two same-typed Strings, and the compiler cannot
            ' catch a swap.
            Dim results() As Object = Me.Invoke("Queues_NewWaveOnly", New Object() {UserName, QueueName})
            ' CType leaves a Nothing string as Nothing, while an empty element gives "". Use
            ' String.IsNullOrEmpty if callers should treat both alike.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginQueues_NewWaveOnly(ByVal UserName As String, ByVal QueueName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Queues_NewWaveOnly", New Object() {UserName, QueueName}, callback, asyncState)
        End Function
        
        Public Function EndQueues_NewWaveOnly(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The same String conversion as the synchronous form, so the Nothing and empty-string
            ' distinction holds here as well.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Queues_SetQueue sends the same two elements as Queues_RemoveFromQueue. Only the action
        ''' URI decides which one the server runs, so the attribute strings must not be copied
        ''' between them unchanged.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Queues_SetQueue", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Queues_SetQueue(ByVal UserName As String, ByVal QueueName As String) As Boolean
            ' The Boolean answer is the server's result for this user and queue pair.
            Dim results() As Object = Me.Invoke("Queues_SetQueue", New Object() {UserName, QueueName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginQueues_SetQueue(ByVal UserName As String, ByVal QueueName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Queues_SetQueue", New Object() {UserName, QueueName}, callback, asyncState)
        End Function
        
        Public Function EndQueues_SetQueue(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A missing value again reads as False here, the same as in the synchronous form.
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/Queues_RemoveFromQueue", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Queues_RemoveFromQueue(ByVal UserName As String, ByVal QueueName As String) As Boolean
            ' The argument order matches Queues_SetQueue, so code switching between the two only
            ' needs the method name changed.
            Dim results() As Object = Me.Invoke("Queues_RemoveFromQueue", New Object() {UserName, QueueName})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginQueues_RemoveFromQueue(ByVal UserName As String, ByVal QueueName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("Queues_RemoveFromQueue", New Object() {UserName, QueueName}, callback, asyncState)
        End Function
        
        Public Function EndQueues_RemoveFromQueue(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Boolean cast as the other End methods. Faults from the removal surface on this
            ' line, not at Begin.
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' DocumentID is an Integer here, unlike the Double used by the asset checks, so it is
        ''' written as an XML int. A Double ID passed in with Option Strict Off is narrowed with
        ''' banker's rounding: 12.5 becomes 12 and 13.5 becomes 14. Any value above 2,147,483,647
        ''' throws OverflowException before the request is built.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/OrderPickCustomizableAllowCartons", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function OrderPickCustomizableAllowCartons(ByVal DocumentID As Integer) As Boolean
            ' The Integer is boxed into the array. The serializer picks the XML type from the
            ' parameter's declared type, not from the boxed value.
            Dim results() As Object = Me.Invoke("OrderPickCustomizableAllowCartons", New Object() {DocumentID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginOrderPickCustomizableAllowCartons(ByVal DocumentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin signature also declares Integer, so the same narrowing happens at the
            ' caller before this line.
            Return Me.BeginInvoke("OrderPickCustomizableAllowCartons", New Object() {DocumentID}, callback, asyncState)
        End Function
        
        Public Function EndOrderPickCustomizableAllowCartons(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' A Guid is written as its 36-character hyphenated text form. Because Guid is a value
        ''' type, a caller cannot pass Nothing and always sends some value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetTaskNameByGUID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetTaskNameByGUID(ByVal TaskGUID As System.Guid) As String
            ' TaskGUID is the only element in the wrapper.
            Dim results() As Object = Me.Invoke("GetTaskNameByGUID", New Object() {TaskGUID})
            ' The task name arrives as a String, which may be Nothing. Callers should check for it
            ' before using it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The Guid is copied into the array as a boxed value, so later changes to the caller's
        ''' variable do not affect the request.
        ''' </summary>
        Public Function BeginGetTaskNameByGUID(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetTaskNameByGUID", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        Public Function EndGetTaskNameByGUID(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' UserLogin sends strUserName and strPassword as two ordinary string elements, in that
        ''' order. The password is serialized into the SOAP body exactly as passed, with no encoding
        ''' added by this method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/UserLogin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UserLogin(ByVal strUserName As String, ByVal strPassword As String) As System.Data.DataSet
            ' The array order must stay user name then password. Both are Strings, so a swap would
            ' compile and send each under the other's element name.
            Dim results() As Object = Me.Invoke("UserLogin", New Object() {strUserName, strPassword})
            ' Results come back as a DataSet, not a Boolean. What counts as a successful login has
            ' to be read from its tables by the caller.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginUserLogin(ByVal strUserName As String, ByVal strPassword As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UserLogin", New Object() {strUserName, strPassword}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The IAsyncResult must come from BeginUserLogin. Any fault from the login call is
        ''' rethrown here.
        ''' </summary>
        Public Function EndUserLogin(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' GetMainUserName maps one string argument to one string result. Both are plain text
        ''' elements.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/GetMainUserName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetMainUserName(ByVal shortUserName As String) As String
            Dim results() As Object = Me.Invoke("GetMainUserName", New Object() {shortUserName})
            ' A Nothing reply stays Nothing after CType, so callers comparing names must allow for
            ' it.
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetMainUserName(ByVal shortUserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetMainUserName", New Object() {shortUserName}, callback, asyncState)
        End Function
        
        Public Function EndGetMainUserName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeviceInfo sends strUID as its only element and returns a DataSet rebuilt from the
        ''' reply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DeviceInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeviceInfo(ByVal strUID As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("DeviceInfo", New Object() {strUID})
            ' As with the other DataSet results, a Nothing value passes through unchanged.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginDeviceInfo(ByVal strUID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeviceInfo", New Object() {strUID}, callback, asyncState)
        End Function
        
        Public Function EndDeviceInfo(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' DuplicateExistingTransactionDocument takes and returns a Double. A Double holds whole
        ''' numbers exactly up to 9,007,199,254,740,992, so an integral ID below that round-trips
        ''' without loss.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/DuplicateExistingTransactionDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DuplicateExistingTransactionDocument(ByVal dblTransactionDocumentID As Double) As Double
            ' The source document ID is the only element sent.
            Dim results() As Object = Me.Invoke("DuplicateExistingTransactionDocument", New Object() {dblTransactionDocumentID})
            ' CType to Double turns a Nothing result into 0. A returned 0 cannot be told apart
            ' from a missing value on this side.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginDuplicateExistingTransactionDocument(ByVal dblTransactionDocumentID As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DuplicateExistingTransactionDocument", New Object() {dblTransactionDocumentID}, callback, asyncState)
        End Function
        
        Public Function EndDuplicateExistingTransactionDocument(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' UpdateAssetOwner takes two Doubles followed by a String.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/UpdateAssetOwner", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateAssetOwner(ByVal dblAssetID As Double, ByVal dblLocationID As Double, ByVal strWHID As String) As Boolean
            ' dblAssetID and dblLocationID are both Double. Swapping them in this array compiles
            ' and sends each value under the other's element name.
            Dim results() As Object = Me.Invoke("UpdateAssetOwner", New Object() {dblAssetID, dblLocationID, strWHID})
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginUpdateAssetOwner(ByVal dblAssetID As Double, ByVal dblLocationID As Double, ByVal strWHID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous array must keep the same three-element order as the synchronous one
            ' above.
            Return Me.BeginInvoke("UpdateAssetOwner", New Object() {dblAssetID, dblLocationID, strWHID}, callback, asyncState)
        End Function
        
        Public Function EndUpdateAssetOwner(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        ''' <summary>
        ''' PartNumberList takes no arguments, so the request wrapper is an empty PartNumberList
        ''' element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/PartNumberList", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PartNumberList() As System.Data.DataSet
            ' New Object(-1) {} declares an array with upper bound -1, which means zero elements.
            ' Invoke still requires an array even when the operation takes no parameters, so
            ' passing Nothing is not equivalent.
            Dim results() As Object = Me.Invoke("PartNumberList", New Object(-1) {})
            ' The part list comes back as a DataSet built from the reply's own schema.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginPartNumberList(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The same zero-length array is needed on the Begin path, for the same reason as in
            ' the synchronous call.
            Return Me.BeginInvoke("PartNumberList", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndPartNumberList(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' ReasonCodes is another parameterless DataSet query and follows the same empty-array
        ''' pattern as PartNumberList.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/ReasonCodes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function ReasonCodes() As System.Data.DataSet
            ' An empty array, not Nothing, keeps the call valid with no parameters.
            Dim results() As Object = Me.Invoke("ReasonCodes", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginReasonCodes(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("ReasonCodes", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndReasonCodes(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' AddAsset sends five elements in this order: location ID, part ID, serial number,
        ''' barcode, warehouse location. The three Strings are adjacent, so a swap among them would
        ''' compile unnoticed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddAsset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String) As Double
            ' The order in this array defines the XML element order. It must match both the
            ' signature and the service's operation definition.
            Dim results() As Object = Me.Invoke("AddAsset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation})
            ' The Double result is converted as in DuplicateExistingTransactionDocument, so a
            ' missing value becomes 0.
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginAddAsset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddAsset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation}, callback, asyncState)
        End Function
        
        Public Function EndAddAsset(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' AddAsset2 repeats AddAsset's five arguments and adds AuditNotes and AuditReasonCodeID.
        ''' It is a separate server operation, so moving a caller from AddAsset to AddAsset2 changes
        ''' which action is sent.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddAsset2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddAsset2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Double
            ' All seven values must stay in signature order. AuditReasonCodeID is an Integer and
            ' is written as an XML int.
            Dim results() As Object = Me.Invoke("AddAsset2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID})
            Return CType(results(0),Double)
        End Function
        
        Public Function BeginAddAsset2(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin array mirrors the seven-element synchronous array exactly, with callback
            ' and asyncState kept outside it.
            Return Me.BeginInvoke("AddAsset2", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, AuditNotes, AuditReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndAddAsset2(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' AddAssetAtLocation takes AddAsset's five arguments plus ClientLocationID, a Double
        ''' placed last.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/AddAssetAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddAssetAtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double) As Double
            ' ClientLocationID sits sixth, after strWarehouseLocation. Inserting it anywhere else
            ' would shift every later element.
            Dim results() As Object = Me.Invoke("AddAssetAtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID})
            ' As with the other Double results, a Nothing value here would convert to 0.
            Return CType(results(0),Double)
        End Function
        
    End Class
    
End Namespace
