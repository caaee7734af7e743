Imports System
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Every delete call in this class follows one pattern: a synchronous method that carries
        ''' the SOAP metadata, and a Begin/End pair that reuses that metadata by name. The first
        ''' attribute argument is sent as the SOAPAction header, and the service uses it to choose
        ''' the operation, so it must match the service's operation exactly. Bare parameter style
        ''' places each argument directly under the SOAP Body as its own element, named after the
        ''' parameter, with no wrapper named after the method. Renaming a parameter therefore
        ''' changes the XML the server receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteAsset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteAsset(ByVal assetID As Integer) As String
            ' Invoke finds this method's metadata through the string name, so the string must
            ' match the method name. If one is renamed without the other, the call fails at run
            ' time, not at compile time. The argument array is serialized in order and must line
            ' up with the method's parameters. A failure on the server comes back as a
            ' SoapException thrown from here, not as a return value.
            Dim results() As Object = Me.Invoke("DeleteAsset", New Object() {assetID})
            ' The operation's return value is the first element of the results. It is cast, not
            ' parsed, so an absent value arrives as Nothing, and callers must check for that
            ' before using the text.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This method has no SOAP attribute of its own. BeginInvoke looks up the metadata of
        ''' DeleteAsset by the name passed in, so that method must keep both its name and its
        ''' attribute. The call returns before the server answers. The callback runs on a worker
        ''' thread, not the form's thread, so any control update made from it has to be marshalled
        ''' back to the UI thread.
        ''' </summary>
        Public Function BeginDeleteAsset(ByVal assetID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The ID is boxed into a one-element Object array, in the same position the
            ' synchronous call uses. Whatever is passed as asyncState comes back unchanged through
            ' the AsyncState of the returned IAsyncResult. That lets one shared callback tell
            ' apart several deletes that are in flight at once.
            Return Me.BeginInvoke("DeleteAsset", New Object() {assetID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs with BeginDeleteAsset. If the call has not finished yet, End blocks the calling
        ''' thread until the response arrives, so calling it straight after Begin gains nothing over
        ''' DeleteAsset. A caller that passes no callback can wait on the AsyncWaitHandle of the
        ''' IAsyncResult and then call this method.
        ''' </summary>
        Public Function EndDeleteAsset(ByVal asyncResult As System.IAsyncResult) As String
            ' asyncResult must be the value that BeginDeleteAsset returned on this same client.
            ' Server and transport errors are raised here, not in the Begin call. End must
            ' therefore be called even when the result is not needed, or a failure goes unseen.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndInvoke hands back the response in the same shape Invoke does, so the first
            ' element is read and cast exactly as in DeleteAsset, and the same check for Nothing
            ' applies.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Only the action string and the method name differ from the DeleteAsset attribute. The
        ''' namespaces, Literal use and Bare style are identical in every attribute of this class,
        ''' so a change to the service namespace has to be made in each attribute, in the action URI
        ''' and in both namespace arguments.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeletePart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeletePart(ByVal partID As Integer) As String
            ' The client makes no range check on the ID. Zero and negative values are sent to the
            ' server unchanged, and the outcome comes back either as the returned string or as a
            ' SoapException.
            Dim results() As Object = Me.Invoke("DeletePart", New Object() {partID})
            ' A returned string only shows that the call completed without a fault. This client
            ' never inspects the text, so deciding whether it reports success or a refusal is left
            ' to the caller.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The string passed to BeginInvoke selects the metadata of DeletePart, so the SOAPAction
        ''' and namespaces come from the attribute above DeletePart, not from this method.
        ''' </summary>
        Public Function BeginDeletePart(ByVal partID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The request is already under way when this returns. The IAsyncResult is the only
            ' handle to it and must be kept for EndDeletePart.
            Return Me.BeginInvoke("DeletePart", New Object() {partID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Every End method in this class has the same body and differs only in name. Matching each
        ''' End call to the right Begin method is therefore kept by the caller, not by the code.
        ''' </summary>
        Public Function EndDeletePart(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DocumentDetailID starts with a capital letter, while several other parameters here start
        ''' in lower case. Visual Basic ignores case but XML element names do not, so under Bare
        ''' style the casing of each parameter name is part of the message and must not be
        ''' normalized.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDocumentDetail", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteDocumentDetail(ByVal DocumentDetailID As Integer) As String
            ' Example: DeleteDocumentDetail(15) produces a SOAP Body holding a single element
            ' named DocumentDetailID with the text 15, and nothing else.
            Dim results() As Object = Me.Invoke("DeleteDocumentDetail", New Object() {DocumentDetailID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Serialization follows the parameters of DeleteDocumentDetail, found by the name string,
        ''' so the parameter name written here never reaches the wire. It is kept the same only so
        ''' the two forms stay easy to compare.
        ''' </summary>
        Public Function BeginDeleteDocumentDetail(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDocumentDetail", New Object() {DocumentDetailID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Blocks if the reply for DeleteDocumentDetail is still pending. Called from inside the
        ''' callback it returns at once, because the callback runs only after the call has
        ''' completed.
        ''' </summary>
        Public Function EndDeleteDocumentDetail(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteDocument takes a documentID, a different key from the DocumentDetailID used by
        ''' DeleteDocumentDetail and DeleteAllDocumentLineItem. The three are separate operations,
        ''' and this client never calls one of them on the caller's behalf when another is called.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteDocument(ByVal documentID As Integer) As String
            ' Invoke runs on the calling thread. Called from a form's event handler, it leaves the
            ' UI unresponsive until the server answers or the request times out, which is when the
            ' Begin/End form is the better choice.
            Dim results() As Object = Me.Invoke("DeleteDocument", New Object() {documentID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteDocument(ByVal documentID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDocument", New Object() {documentID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteDocument(ByVal asyncResult As System.IAsyncResult) As String
            ' When a callback was given, this call is normally made inside it, passing the same
            ' IAsyncResult the callback receives.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteDocumentLineItem is keyed by one line item's own DocumentLineItemID.
        ''' DeleteAllDocumentLineItem, further down, is a separate operation keyed by a
        ''' DocumentDetailID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteDocumentLineItem(ByVal DocumentLineItemID As Integer) As String
            ' An Integer variable that was never assigned holds 0, and that 0 is sent like any
            ' other key. A caller that skipped loading the ID still causes a request to go out,
            ' with key 0.
            Dim results() As Object = Me.Invoke("DeleteDocumentLineItem", New Object() {DocumentLineItemID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteDocumentLineItem(ByVal DocumentLineItemID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDocumentLineItem", New Object() {DocumentLineItemID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' End methods carry no SOAP attribute of their own. The response is read with the metadata
        ''' of DeleteDocumentLineItem, which was looked up by name when the Begin call started.
        ''' </summary>
        Public Function EndDeleteDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single-key pattern again. The capitalized parameter name DiscrepancyID is the element
        ''' name the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDiscrepancy", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteDiscrepancy(ByVal DiscrepancyID As Integer) As String
            ' Example: DeleteDiscrepancy(8) sends one element DiscrepancyID holding 8, and the
            ' string the service returns comes back as results(0).
            Dim results() As Object = Me.Invoke("DeleteDiscrepancy", New Object() {DiscrepancyID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteDiscrepancy(ByVal DiscrepancyID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDiscrepancy", New Object() {DiscrepancyID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The End methods return String, the same type as the synchronous methods. Code that
        ''' switches from DeleteDiscrepancy to the Begin/End pair therefore handles the result the
        ''' same way.
        ''' </summary>
        Public Function EndDeleteDiscrepancy(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The parameter carries a DocumentDetailID, not a line item ID. The value passed must be
        ''' the document detail's key, the same kind of value DeleteDocumentDetail takes.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteAllDocumentLineItem", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteAllDocumentLineItem(ByVal DocumentDetailID As Integer) As String
            ' The element sent here has the same name as the one DeleteDocumentDetail sends, so
            ' for equal IDs the two request bodies are identical. The SOAPAction from each
            ' attribute is the only part of the two requests that differs, so those action strings
            ' must stay distinct.
            Dim results() As Object = Me.Invoke("DeleteAllDocumentLineItem", New Object() {DocumentDetailID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' asyncState can carry the DocumentDetailID, so the callback knows which detail the
        ''' finished call was for.
        ''' </summary>
        Public Function BeginDeleteAllDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteAllDocumentLineItem", New Object() {DocumentDetailID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteAllDocumentLineItem(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteClientPart and DeletePart take different keys. A clientPartID and a partID are not
        ''' interchangeable, even though both are Integers and the compiler accepts either.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteClientPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteClientPart(ByVal clientPartID As Integer) As String
            ' Nothing in the array ties the number to a kind of record. The element name
            ' clientPartID is the only label the server sees.
            Dim results() As Object = Me.Invoke("DeleteClientPart", New Object() {clientPartID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteClientPart(ByVal clientPartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteClientPart", New Object() {clientPartID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteClientPart(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteClientVendor and DeleteVendor also take different keys. A vendorID passed here
        ''' compiles and is sent as clientVendorID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteClientVendor", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteClientVendor(ByVal clientVendorID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteClientVendor", New Object() {clientVendorID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteClientVendor(ByVal clientVendorID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' asyncState may be Nothing. It is only handed back to the caller and is never sent to
            ' the server.
            Return Me.BeginInvoke("DeleteClientVendor", New Object() {clientVendorID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteClientVendor(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same single-key pattern. leaseID, with its lower-case first letter, is sent as the
        ''' element name exactly as written.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteLease", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteLease(ByVal leaseID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteLease", New Object() {leaseID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The delete may not have been processed yet when this returns, so lease data reloaded at
        ''' that point can still show the lease. Reload after EndDeleteLease has returned.
        ''' </summary>
        Public Function BeginDeleteLease(ByVal leaseID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteLease", New Object() {leaseID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteLease(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteKit and DeleteKitRequest are distinct operations. A kitID and a kitRequestID both
        ''' travel as Integers under different element names, so the client does not catch a call to
        ''' the wrong method with a plausible number.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteKit", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteKit(ByVal kitID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteKit", New Object() {kitID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteKit(ByVal kitID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteKit", New Object() {kitID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteKit(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteKitRequest", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteKitRequest(ByVal kitRequestID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteKitRequest", New Object() {kitRequestID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteKitRequest(ByVal kitRequestID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteKitRequest", New Object() {kitRequestID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteKitRequest(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' vendorID is the counterpart key to the clientVendorID that DeleteClientVendor sends. The
        ''' two are separate elements under separate actions.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteVendor", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteVendor(ByVal vendorID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteVendor", New Object() {vendorID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteVendor(ByVal vendorID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteVendor", New Object() {vendorID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteVendor(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Only the fileID is sent. No file content or path passes through this method, and it
        ''' reads or changes nothing on the local machine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteFile", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteFile(ByVal fileID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteFile", New Object() {fileID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteFile(ByVal fileID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteFile", New Object() {fileID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteFile(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Example: DeleteCycleCountBin(7, 3) sends CycleCountID 7 followed by WarehouseLocationID
        ''' 3. If it is called as DeleteCycleCountBin(3, 7) by mistake, the server receives cycle
        ''' count 3 and location 7, and nothing here notices.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteCycleCountBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteCycleCountBin(ByVal CycleCountID As Integer, ByVal WarehouseLocationID As Integer) As String
            ' This is the only call that takes two keys. Both are Integers, so swapping
            ' CycleCountID and WarehouseLocationID still compiles. Invoke pairs values with
            ' parameters by position, so this array must list them in parameter order.
            Dim results() As Object = Me.Invoke("DeleteCycleCountBin", New Object() {CycleCountID, WarehouseLocationID})
            ' One string comes back for the pair of keys, so any outcome involving either key
            ' arrives through this single result or through one fault.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The extra key moves callback and asyncState to the third and fourth positions. A call
        ''' adapted from a single-key Begin method must add the location argument before the
        ''' callback.
        ''' </summary>
        Public Function BeginDeleteCycleCountBin(ByVal CycleCountID As Integer, ByVal WarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The asynchronous form must keep the same order as DeleteCycleCountBin, because it is
            ' serialized through that method's metadata.
            Return Me.BeginInvoke("DeleteCycleCountBin", New Object() {CycleCountID, WarehouseLocationID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Only the IAsyncResult reaches this method, so both keys are gone by now. Pass them in
        ''' asyncState if the callback has to know which bin the finished call was for.
        ''' </summary>
        Public Function EndDeleteCycleCountBin(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Single key again, sent as the element BinTypeID with its capital letters kept.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteBinType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteBinType(ByVal BinTypeID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteBinType", New Object() {BinTypeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteBinType(ByVal BinTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteBinType", New Object() {BinTypeID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteBinType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same pattern. The parameter name LotID is the element name the service receives.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteLot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteLot(ByVal LotID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteLot", New Object() {LotID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteLot(ByVal LotID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteLot", New Object() {LotID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteLot(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteWorkOrderType, DeleteWorkOrderTypeLine and DeleteWorkOrder are three separate
        ''' operations, each with its own key and action string. None of them calls another from the
        ''' client side.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrderType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteWorkOrderType(ByVal WorkOrderTypeID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteWorkOrderType", New Object() {WorkOrderTypeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteWorkOrderType(ByVal WorkOrderTypeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrderType", New Object() {WorkOrderTypeID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Each BeginDeleteWorkOrderType call returns its own IAsyncResult, so each one needs its
        ''' own End call.
        ''' </summary>
        Public Function EndDeleteWorkOrderType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrderTypeLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteWorkOrderTypeLine(ByVal WorkOrderLineID As Integer) As String
            ' The parameter is named WorkOrderLineID, although the operation is
            ' DeleteWorkOrderTypeLine. Under Bare style that name becomes the element that is
            ' sent, so it has to stay in step with what the service expects.
            Dim results() As Object = Me.Invoke("DeleteWorkOrderTypeLine", New Object() {WorkOrderLineID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The Begin form repeats the name WorkOrderLineID, but only the parameter name of
        ''' DeleteWorkOrderTypeLine reaches the wire. Renaming this parameter alone changes nothing
        ''' that is sent.
        ''' </summary>
        Public Function BeginDeleteWorkOrderTypeLine(ByVal WorkOrderLineID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrderTypeLine", New Object() {WorkOrderLineID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteWorkOrderTypeLine(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' DeleteWorkOrder is the last single-key operation, and its key is sent as WorkOrderID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteWorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function DeleteWorkOrder(ByVal WorkOrderID As Integer) As String
            ' Each call is its own round trip. No method here accepts a list, so deleting several
            ' work orders means one request per ID.
            Dim results() As Object = Me.Invoke("DeleteWorkOrder", New Object() {WorkOrderID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteWorkOrder(ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteWorkOrder", New Object() {WorkOrderID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Same End body as the rest. When no fault is thrown, the returned string is the only
        ''' outcome the caller gets.
        ''' </summary>
        Public Function EndDeleteWorkOrder(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
