Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' With literal use and wrapped parameters, the request body is one element named after the
        ''' operation, in the request namespace, with one child per parameter. Each child is named
        ''' after its parameter. Renaming a parameter here changes the element the service receives,
        ''' and no Visual Basic caller would notice. The action and both namespaces must match the
        ''' service's own.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddUserGroupScreen", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddUserGroupScreen(ByVal UserGroupID As Integer, ByVal ScreenID As Integer, ByVal bAllow As Boolean) As String
            ' Invoke finds this call's metadata by the name given here. The string must match the
            ' name of the function that carries the SoapDocumentMethod attribute, or every call
            ' fails before a request is sent. The object array is matched to the parameter list by
            ' position, so its order must follow the signature exactly.
            Dim results() As Object = Me.Invoke("AddUserGroupScreen", New Object() {UserGroupID, ScreenID, bAllow})
            ' results holds the response values in order, with the return value first. CType of
            ' Nothing gives Nothing, so a response with no result element reaches the caller as
            ' Nothing rather than as an error.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The callback and asyncState arguments stay on the client. They are not in the object
        ''' array, so they never reach the service. The state object comes back through the
        ''' AsyncState property of the returned IAsyncResult, which lets one shared callback tell
        ''' several pending calls apart.
        ''' </summary>
        Public Function BeginAddUserGroupScreen(ByVal UserGroupID As Integer, ByVal ScreenID As Integer, ByVal bAllow As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The begin form passes the synchronous method's name. It takes the action, namespaces
            ' and parameter layout from that method's attribute, since it has none of its own, so
            ' the two must stay in step.
            Return Me.BeginInvoke("AddUserGroupScreen", New Object() {UserGroupID, ScreenID, bAllow}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' If the call has not finished yet, EndInvoke blocks the calling thread until it does.
        ''' Calling this right after the begin method therefore waits just as long as the
        ''' synchronous AddUserGroupScreen would.
        ''' </summary>
        Public Function EndAddUserGroupScreen(ByVal asyncResult As System.IAsyncResult) As String
            ' A SOAP fault or transport error from the call is thrown here, not from the begin
            ' method, so code in a callback must be ready to catch it. The asyncResult must be the
            ' one returned by the matching begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response was read using the signature of the synchronous AddUserGroupScreen,
            ' whose return type is String. The first value is therefore a string or Nothing, and
            ' this cast only converts it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The action and both namespaces follow the same pattern as every other operation in this
        ''' class, and only the last segment of the action changes. The single parameter becomes one
        ''' child element named type inside an AddShippingType element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddShippingType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddShippingType(ByVal type As String) As String
            ' Even a single argument must go inside an object array, because Invoke takes the
            ' whole parameter list as one array matched by position.
            Dim results() As Object = Me.Invoke("AddShippingType", New Object() {type})
            ' The string returned is whatever text the service put in its result element. Its
            ' meaning is decided by the service, not by anything on this side.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This must name AddShippingType exactly. The begin form borrows that method's attribute
        ''' for the action and namespaces.
        ''' </summary>
        Public Function BeginAddShippingType(ByVal type As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddShippingType", New Object() {type}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Any fault from the AddShippingType call surfaces here, so a callback that calls this
        ''' needs its own error handling.
        ''' </summary>
        Public Function EndAddShippingType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' serviceID is an Integer, so it is sent as an XML integer and can never be Nothing.
        ''' accountName is a String and can be Nothing.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddShippingAccount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddShippingAccount(ByVal accountName As String, ByVal serviceID As Integer) As String
            ' The Integer is boxed into the Object array. The message layout comes from the
            ' parameter list of AddShippingAccount, so the array must hold a name first and an
            ' Integer second.
            Dim results() As Object = Me.Invoke("AddShippingAccount", New Object() {accountName, serviceID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The argument order here must match AddShippingAccount, because BeginInvoke uses that
        ''' method's parameter layout.
        ''' </summary>
        Public Function BeginAddShippingAccount(ByVal accountName As String, ByVal serviceID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddShippingAccount", New Object() {accountName, serviceID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The result is cast to String in the same way as in the synchronous form, so both give
        ''' the caller the same value for the same response.
        ''' </summary>
        Public Function EndAddShippingAccount(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' AddClient and AddClientIgnoreDuplicateClientName take the same two strings and differ
        ''' only in operation name and action. The one a caller picks decides which server operation
        ''' runs, and nothing on this side checks client names for duplicates.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddClient(ByVal clientName As String, ByVal accountNumber As String) As String
            ' Both arguments are strings. Swapping clientName and accountNumber in this array
            ' would still compile, but each value would then be sent under the other's element
            ' name.
            Dim results() As Object = Me.Invoke("AddClient", New Object() {clientName, accountNumber})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The begin form sends the same two strings in the same order as AddClient.
        ''' </summary>
        Public Function BeginAddClient(ByVal clientName As String, ByVal accountNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddClient", New Object() {clientName, accountNumber}, callback, asyncState)
        End Function
        
        Public Function EndAddClient(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The action's last segment must be the full operation name. Any mismatch with the
        ''' service's action makes the server reject or misroute the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddClientIgnoreDuplicateClientName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddClientIgnoreDuplicateClientName(ByVal clientName As String, ByVal accountNumber As String) As String
            ' The name passed to Invoke must be the full function name, exactly as written on the
            ' function that carries the attribute.
            Dim results() As Object = Me.Invoke("AddClientIgnoreDuplicateClientName", New Object() {clientName, accountNumber})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The begin form passes the same long operation name, so renaming the synchronous function
        ''' means changing this string too.
        ''' </summary>
        Public Function BeginAddClientIgnoreDuplicateClientName(ByVal clientName As String, ByVal accountNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddClientIgnoreDuplicateClientName", New Object() {clientName, accountNumber}, callback, asyncState)
        End Function
        
        Public Function EndAddClientIgnoreDuplicateClientName(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' reason is the only parameter, sent as one child element named reason.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddDiscrepancyReason", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDiscrepancyReason(ByVal reason As String) As String
            ' A Nothing reason still goes into the array. How it shows up on the wire is decided
            ' by the XML serializer, and how it is treated is decided by the service.
            Dim results() As Object = Me.Invoke("AddDiscrepancyReason", New Object() {reason})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddDiscrepancyReason(ByVal reason As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddDiscrepancyReason", New Object() {reason}, callback, asyncState)
        End Function
        
        Public Function EndAddDiscrepancyReason(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' All five parameters are strings, including the three that look like flags. A Boolean
        ''' passed by a caller is converted by Visual Basic first, so True arrives as the text True,
        ''' and the service alone decides how to read it.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddDocumentType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDocumentType(ByVal documentType As String, ByVal autoNumberPrefix As String, ByVal isReceiving As String, ByVal requiresSerialNumber As String, ByVal autoCreateOnReceive As String) As String
            ' Positions two to five are all strings, so the compiler cannot catch two of them
            ' being swapped. The array must keep the exact signature order, from documentType
            ' through autoCreateOnReceive.
            Dim results() As Object = Me.Invoke("AddDocumentType", New Object() {documentType, autoNumberPrefix, isReceiving, requiresSerialNumber, autoCreateOnReceive})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The begin form repeats the five-string order, so any change to the signature above must
        ''' be made here as well.
        ''' </summary>
        Public Function BeginAddDocumentType(ByVal documentType As String, ByVal autoNumberPrefix As String, ByVal isReceiving As String, ByVal requiresSerialNumber As String, ByVal autoCreateOnReceive As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddDocumentType", New Object() {documentType, autoNumberPrefix, isReceiving, requiresSerialNumber, autoCreateOnReceive}, callback, asyncState)
        End Function
        
        Public Function EndAddDocumentType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' bCommonLocation is a String here, unlike bAllow in AddUserGroupScreen, which is a
        ''' Boolean and is written as an XML boolean. Any text the caller passes is sent as it
        ''' stands.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWarehouseLocation(ByVal locationID As String, ByVal WHName As String, ByVal bCommonLocation As String) As String
            ' locationID, WHName and bCommonLocation are all strings, so only their position keeps
            ' them apart.
            Dim results() As Object = Me.Invoke("AddWarehouseLocation", New Object() {locationID, WHName, bCommonLocation})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddWarehouseLocation(ByVal locationID As String, ByVal WHName As String, ByVal bCommonLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWarehouseLocation", New Object() {locationID, WHName, bCommonLocation}, callback, asyncState)
        End Function
        
        Public Function EndAddWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This operation has the same three parameters as AddWarehouseLocation and differs only in
        ''' its name and action. Which of the two is called decides which server operation runs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWarehouseLocationAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWarehouseLocationAtLocation(ByVal locationID As String, ByVal WHName As String, ByVal bCommonLocation As String) As String
            ' The array matches AddWarehouseLocation's one, but the operation name differs.
            Dim results() As Object = Me.Invoke("AddWarehouseLocationAtLocation", New Object() {locationID, WHName, bCommonLocation})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The begin form must use the name AddWarehouseLocationAtLocation, not
        ''' AddWarehouseLocation. Either string would compile, but the wrong one would call the
        ''' other operation.
        ''' </summary>
        Public Function BeginAddWarehouseLocationAtLocation(ByVal locationID As String, ByVal WHName As String, ByVal bCommonLocation As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWarehouseLocationAtLocation", New Object() {locationID, WHName, bCommonLocation}, callback, asyncState)
        End Function
        
        Public Function EndAddWarehouseLocationAtLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' clientID is a String here, while IDs such as PartID in AddKit are Integers. A numeric
        ''' client ID must be turned into text before this call, and any text is sent unchecked.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddLease", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddLease(ByVal clientID As String, ByVal leaseName As String) As String
            ' The client ID goes first and the lease name second. Both are strings, so swapping
            ' them would not be caught.
            Dim results() As Object = Me.Invoke("AddLease", New Object() {clientID, leaseName})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Same two strings in the same order as AddLease.
        ''' </summary>
        Public Function BeginAddLease(ByVal clientID As String, ByVal leaseName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddLease", New Object() {clientID, leaseName}, callback, asyncState)
        End Function
        
        Public Function EndAddLease(ByVal asyncResult As System.IAsyncResult) As String
            ' Same pattern as every end method in this class: the string result is cast from the
            ' first value of the response.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the response held no result element, this returns Nothing, so callers comparing
            ' the text should allow for that.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' AddKit sends QTY as an Integer, while AddKit2 sends it as a Double. A whole-number
        ''' quantity works with either, but only AddKit2 can carry a fraction such as 0.5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddKit", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddKit(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Integer) As String
            ' With MasterPartID 10, PartID 20 and QTY 3, the request holds three child elements
            ' carrying 10, 20 and 3, in that order.
            Dim results() As Object = Me.Invoke("AddKit", New Object() {MasterPartID, PartID, QTY})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The same three Integers are sent as in AddKit. Passing a Double here is converted to
        ''' Integer by Visual Basic before the call, because the parameter is typed Integer.
        ''' </summary>
        Public Function BeginAddKit(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddKit", New Object() {MasterPartID, PartID, QTY}, callback, asyncState)
        End Function
        
        Public Function EndAddKit(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The XML serializer writes a Double in a culture-invariant form. A QTY of 2.5 is sent as
        ''' 2.5 even on a machine whose culture uses a comma as the decimal separator.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddKit2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddKit2(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Double) As String
            ' The QTY here is boxed as a Double, so the request carries it as a decimal number
            ' instead of an integer.
            Dim results() As Object = Me.Invoke("AddKit2", New Object() {MasterPartID, PartID, QTY})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' QTY is a Double here too, matching AddKit2, so no rounding happens before the call.
        ''' </summary>
        Public Function BeginAddKit2(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddKit2", New Object() {MasterPartID, PartID, QTY}, callback, asyncState)
        End Function
        
        Public Function EndAddKit2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Four quantities are sent together: QTY, then the usual, minimum and maximum dynamic
        ''' quantities. Nothing on this side checks that the minimum is no greater than the usual
        ''' value or that the usual value is no greater than the maximum.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddDynamicKit", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddDynamicKit(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal UsualDynamicQTY As Double, ByVal MinDynamicQTY As Double, ByVal MaxDynamicQTY As Double) As String
            ' Positions three to six are all Doubles. Swapping, for example, MinDynamicQTY and
            ' MaxDynamicQTY would compile and silently send each value under the other's name.
            Dim results() As Object = Me.Invoke("AddDynamicKit", New Object() {MasterPartID, PartID, QTY, UsualDynamicQTY, MinDynamicQTY, MaxDynamicQTY})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The six values must stay in the same order as in AddDynamicKit.
        ''' </summary>
        Public Function BeginAddDynamicKit(ByVal MasterPartID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal UsualDynamicQTY As Double, ByVal MinDynamicQTY As Double, ByVal MaxDynamicQTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddDynamicKit", New Object() {MasterPartID, PartID, QTY, UsualDynamicQTY, MinDynamicQTY, MaxDynamicQTY}, callback, asyncState)
        End Function
        
        Public Function EndAddDynamicKit(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The result is a DynamicQtyInfo built by the XML serializer from the result element. Its
        ''' public members must match the element names the service sends, because unmatched
        ''' elements are ignored and those members keep their default values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/GetKitPartDynamicQtys", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetKitPartDynamicQtys(ByVal KitRequestID As Integer, ByVal PartID As Integer) As DynamicQtyInfo
            Dim results() As Object = Me.Invoke("GetKitPartDynamicQtys", New Object() {KitRequestID, PartID})
            ' CType of Nothing gives Nothing, so a response with no result element reaches the
            ' caller as Nothing. A caller must check for it before reading any member.
            Return CType(results(0),DynamicQtyInfo)
        End Function
        
        ''' <summary>
        ''' The begin form takes the same KitRequestID and PartID pair, and its end method returns
        ''' the same DynamicQtyInfo type.
        ''' </summary>
        Public Function BeginGetKitPartDynamicQtys(ByVal KitRequestID As Integer, ByVal PartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetKitPartDynamicQtys", New Object() {KitRequestID, PartID}, callback, asyncState)
        End Function
        
        Public Function EndGetKitPartDynamicQtys(ByVal asyncResult As System.IAsyncResult) As DynamicQtyInfo
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DynamicQtyInfo)
        End Function
        
        ''' <summary>
        ''' Only KitRequestID is sent, and the result is an array with one DynamicQtyInfo per
        ''' returned element. Each element is deserialized in the same way as in
        ''' GetKitPartDynamicQtys.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/GetAllKitPartDynamicQtys", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetAllKitPartDynamicQtys(ByVal KitRequestID As Integer) As DynamicQtyInfo()
            Dim results() As Object = Me.Invoke("GetAllKitPartDynamicQtys", New Object() {KitRequestID})
            ' The cast is to an array type. A Nothing result must be tested for before looping or
            ' reading its Length.
            Return CType(results(0),DynamicQtyInfo())
        End Function
        
        Public Function BeginGetAllKitPartDynamicQtys(ByVal KitRequestID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetAllKitPartDynamicQtys", New Object() {KitRequestID}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' The asynchronous form returns the same array type, with the same need to test for
        ''' Nothing.
        ''' </summary>
        Public Function EndGetAllKitPartDynamicQtys(ByVal asyncResult As System.IAsyncResult) As DynamicQtyInfo()
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DynamicQtyInfo())
        End Function
        
        ''' <summary>
        ''' This call takes the same KitRequestID and PartID pair as GetKitPartDynamicQtys, plus a
        ''' Double quantity. It returns text, not a DynamicQtyInfo.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/SetKitRequestDynamicQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function SetKitRequestDynamicQty(ByVal KitRequestID As Integer, ByVal PartID As Integer, ByVal QTY As Double) As String
            ' QTY is boxed as a Double, so a fractional value such as 1.25 is sent as it stands.
            Dim results() As Object = Me.Invoke("SetKitRequestDynamicQty", New Object() {KitRequestID, PartID, QTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginSetKitRequestDynamicQty(ByVal KitRequestID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetKitRequestDynamicQty", New Object() {KitRequestID, PartID, QTY}, callback, asyncState)
        End Function
        
        Public Function EndSetKitRequestDynamicQty(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' QTY is an Integer here and a Double in AddKitRequest2, the same split as between AddKit
        ''' and AddKit2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddKitRequest", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddKitRequest(ByVal PartID As Integer, ByVal QTY As Integer) As String
            ' The part ID goes first and the quantity second. Because their types differ, a swap
            ' in the signature would show up as a type mismatch, not be caught silently.
            Dim results() As Object = Me.Invoke("AddKitRequest", New Object() {PartID, QTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddKitRequest(ByVal PartID As Integer, ByVal QTY As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddKitRequest", New Object() {PartID, QTY}, callback, asyncState)
        End Function
        
        Public Function EndAddKitRequest(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This is the Double-quantity form of AddKitRequest. It uses its own operation name and
        ''' action, so the two reach different server operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddKitRequest2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddKitRequest2(ByVal PartID As Integer, ByVal QTY As Double) As String
            ' A QTY of 2.5 goes out as 2.5 here, whereas AddKitRequest would need it converted to
            ' an Integer first.
            Dim results() As Object = Me.Invoke("AddKitRequest2", New Object() {PartID, QTY})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddKitRequest2(ByVal PartID As Integer, ByVal QTY As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddKitRequest2", New Object() {PartID, QTY}, callback, asyncState)
        End Function
        
        Public Function EndAddKitRequest2(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Both IDs are strings here, so Integer IDs from other calls in this class, such as PartID
        ''' in AddKit, must be turned into text before being passed.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddPartLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPartLocation(ByVal partID As String, ByVal warehouseLocationID As String) As String
            ' The part ID comes first and the warehouse location ID second. Both are strings, so
            ' only their position decides which element each value is sent under.
            Dim results() As Object = Me.Invoke("AddPartLocation", New Object() {partID, warehouseLocationID})
            Return CType(results(0),String)
        End Function
        
    End Class
    
End Namespace
