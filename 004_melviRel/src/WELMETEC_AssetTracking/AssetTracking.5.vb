' This partial class is a SOAP client proxy for an asset-tracking web service. It exposes each
' remote operation in up to three forms: a blocking call, and a Begin/End pair for asynchronous
' use. Every form packs its arguments into an Object array in parameter order and hands it, with
' the operation name, to the inherited Invoke, BeginInvoke or EndInvoke. The first element of the
' returned array is then cast to the declared result type. An asynchronous call is finished by
' passing the IAsyncResult from a Begin method to the End method of the same operation, on the
' same proxy instance.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Starts the AddPartLocation call without blocking and returns at once. The callback runs
        ''' when the response arrives, and asyncState is passed through untouched so the caller can
        ''' match the completion to its request. The call stays pending until EndAddPartLocation
        ''' receives the returned IAsyncResult.
        ''' </summary>
        Public Function BeginAddPartLocation(ByVal partID As String, ByVal warehouseLocationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The operation name string must match the name of the proxied method on this class,
            ' because the protocol base looks up the SOAP metadata for the call by that name.
            ' Renaming a method without also changing its string breaks the call at run time, not
            ' at compile time.
            Return Me.BeginInvoke("AddPartLocation", New Object() {partID, warehouseLocationID}, callback, asyncState)
        End Function
        
        Public Function EndAddPartLocation(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke blocks until the response is in if it has not arrived yet. A SOAP fault or
            ' transport error raised during the call is thrown here, not in the Begin method.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The response has a single return element, so the result is always at index 0. If the
            ' service returns no value, CType on Nothing gives Nothing for String.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' This attribute sets the SOAPAction header value and the XML namespaces of the request
        ''' and response. Literal use with Wrapped style means the parameters are sent as child
        ''' elements of one element named after the operation. These strings must stay identical to
        ''' what the service publishes, or the server will not recognise the call.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddPartWarehouseLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddPartWarehouseLocation(ByVal partID As String, ByVal WarehouseLocationID As String) As String
            ' The array order must follow the parameter order of this method, because the
            ' serializer maps array slots to parameters by position. Both values are strings here,
            ' so a swap would still compile and would silently send the IDs under the wrong
            ' element names.
            Dim results() As Object = Me.Invoke("AddPartWarehouseLocation", New Object() {partID, WarehouseLocationID})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of AddPartWarehouseLocation. It takes the same two string IDs plus the
        ''' callback and caller state.
        ''' </summary>
        Public Function BeginAddPartWarehouseLocation(ByVal partID As String, ByVal WarehouseLocationID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddPartWarehouseLocation", New Object() {partID, WarehouseLocationID}, callback, asyncState)
        End Function
        
        Public Function EndAddPartWarehouseLocation(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke must receive the IAsyncResult from BeginAddPartWarehouseLocation. It
            ' rethrows any fault from the server call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddClientPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddClientPart(ByVal clientID As String, ByVal partID As String) As String
            ' The clientID and partID values travel as strings in this operation, unlike the
            ' integer IDs of the cycle count and work order operations below.
            Dim results() As Object = Me.Invoke("AddClientPart", New Object() {clientID, partID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddClientPart(ByVal clientID As String, ByVal partID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Starts AddClientPart without blocking. The argument array must stay in the same
            ' order as in the synchronous form.
            Return Me.BeginInvoke("AddClientPart", New Object() {clientID, partID}, callback, asyncState)
        End Function
        
        Public Function EndAddClientPart(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the call started by BeginAddClientPart and surfaces any exception from it.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddClientVendor", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddClientVendor(ByVal clientID As String, ByVal VendorID As String) As String
            ' Sends the client and vendor IDs as strings in the order clientID, VendorID. The
            ' result string is passed back as received, with no parsing.
            Dim results() As Object = Me.Invoke("AddClientVendor", New Object() {clientID, VendorID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddClientVendor(ByVal clientID As String, ByVal VendorID As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of AddClientVendor. The callback may run on a different thread
            ' from the caller's.
            Return Me.BeginInvoke("AddClientVendor", New Object() {clientID, VendorID}, callback, asyncState)
        End Function
        
        Public Function EndAddClientVendor(ByVal asyncResult As System.IAsyncResult) As String
            ' Waits for and unpacks the AddClientVendor response, the same way as the other End
            ' methods.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddCycleCount", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCycleCount(ByVal RecipientID As Integer) As String
            ' Here the ID is an Integer, so it is serialized as an XML int. Unlike a string,
            ' Nothing cannot be passed for it.
            Dim results() As Object = Me.Invoke("AddCycleCount", New Object() {RecipientID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddCycleCount(ByVal RecipientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins AddCycleCount with a one-element argument array.
            Return Me.BeginInvoke("AddCycleCount", New Object() {RecipientID}, callback, asyncState)
        End Function
        
        Public Function EndAddCycleCount(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The String result of AddCycleCount is whatever the service returns. This method does
            ' not turn it into a number.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddCycleCountBin", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddCycleCountBin(ByVal CycleCountID As Integer, ByVal WarehouseLocationID As Integer) As String
            ' Both IDs are Integers here, whereas AddPartWarehouseLocation takes its warehouse
            ' location ID as a String. Callers must convert to the type each operation declares.
            Dim results() As Object = Me.Invoke("AddCycleCountBin", New Object() {CycleCountID, WarehouseLocationID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddCycleCountBin(ByVal CycleCountID As Integer, ByVal WarehouseLocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of AddCycleCountBin with the same positional argument order.
            Return Me.BeginInvoke("AddCycleCountBin", New Object() {CycleCountID, WarehouseLocationID}, callback, asyncState)
        End Function
        
        Public Function EndAddCycleCountBin(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes the AddCycleCountBin call and throws any fault it produced.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddBinType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddBinType(ByVal BinTypeName As String) As String
            ' Sends the single bin type name. Validating the name is left to the service.
            Dim results() As Object = Me.Invoke("AddBinType", New Object() {BinTypeName})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddBinType(ByVal BinTypeName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins AddBinType. Pair it with EndAddBinType to get the result or the error.
            Return Me.BeginInvoke("AddBinType", New Object() {BinTypeName}, callback, asyncState)
        End Function
        
        Public Function EndAddBinType(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' If the response element is absent, CType returns Nothing for this String result.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWorkOrderStatus", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWorkOrderStatus(ByVal WorkOrderStatusName As String) As String
            ' Sends only the status name. The result comes back as a String.
            Dim results() As Object = Me.Invoke("AddWorkOrderStatus", New Object() {WorkOrderStatusName})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddWorkOrderStatus(ByVal WorkOrderStatusName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of AddWorkOrderStatus.
            Return Me.BeginInvoke("AddWorkOrderStatus", New Object() {WorkOrderStatusName}, callback, asyncState)
        End Function
        
        Public Function EndAddWorkOrderStatus(ByVal asyncResult As System.IAsyncResult) As String
            ' Blocks until the AddWorkOrderStatus response is available if it has not completed
            ' yet.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWorkOrderType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWorkOrderType(ByVal WorkOrderTypeName As String) As String
            ' Same shape as AddWorkOrderStatus, but for work order types.
            Dim results() As Object = Me.Invoke("AddWorkOrderType", New Object() {WorkOrderTypeName})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddWorkOrderType(ByVal WorkOrderTypeName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins AddWorkOrderType with its single name argument.
            Return Me.BeginInvoke("AddWorkOrderType", New Object() {WorkOrderTypeName}, callback, asyncState)
        End Function
        
        Public Function EndAddWorkOrderType(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes AddWorkOrderType and returns the String from index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWorkOrderTypeLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWorkOrderTypeLine(ByVal WorkOrderTypeID As Integer, ByVal PartID As Integer) As Integer
            ' Unlike most add operations in this class, this one returns an Integer.
            Dim results() As Object = Me.Invoke("AddWorkOrderTypeLine", New Object() {WorkOrderTypeID, PartID})
            ' CType converts the deserialized value to Integer. If the value were Nothing, the
            ' result would be 0 rather than an error, so callers cannot tell a missing value from
            ' a real 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginAddWorkOrderTypeLine(ByVal WorkOrderTypeID As Integer, ByVal PartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of AddWorkOrderTypeLine. It takes the type ID and then the part
            ' ID.
            Return Me.BeginInvoke("AddWorkOrderTypeLine", New Object() {WorkOrderTypeID, PartID}, callback, asyncState)
        End Function
        
        Public Function EndAddWorkOrderTypeLine(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Same Integer conversion as the synchronous form. For example, a deserialized value
            ' of 42 comes back as 42.
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWorkOrder(ByVal WorkOrderName As String, ByVal WorkOrderTypeID As Integer, ByVal LocationID As Integer) As Integer
            ' Three arguments go in name, type ID, location ID order. The two Integers sit next to
            ' each other, so a swap would compile and still send wrong data.
            Dim results() As Object = Me.Invoke("AddWorkOrder", New Object() {WorkOrderName, WorkOrderTypeID, LocationID})
            ' Returns the Integer the service sends back.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginAddWorkOrder(ByVal WorkOrderName As String, ByVal WorkOrderTypeID As Integer, ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins AddWorkOrder with the same three-slot argument array as the synchronous call.
            Return Me.BeginInvoke("AddWorkOrder", New Object() {WorkOrderName, WorkOrderTypeID, LocationID}, callback, asyncState)
        End Function
        
        Public Function EndAddWorkOrder(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes AddWorkOrder, with the same Nothing-to-0 behaviour of CType for Integer.
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddWorkOrderLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddWorkOrderLine(ByVal WorkOrderID As Integer, ByVal PartID As Integer) As Integer
            ' Sends the work order ID and part ID as Integers, in that order.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine", New Object() {WorkOrderID, PartID})
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginAddWorkOrderLine(ByVal WorkOrderID As Integer, ByVal PartID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of AddWorkOrderLine.
            Return Me.BeginInvoke("AddWorkOrderLine", New Object() {WorkOrderID, PartID}, callback, asyncState)
        End Function
        
        Public Function EndAddWorkOrderLine(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Returns the Integer from the AddWorkOrderLine response.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' IDs is a jagged array. The first XmlArrayItem attribute names each outer item
        ''' ArrayOfString, and the NestingLevel 1 attribute covers the strings inside each inner
        ''' array. For example, {{"a","b"},{"c"}} is sent as two ArrayOfString elements holding two
        ''' strings and one string.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/AddBatchPrinted", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function AddBatchPrinted(ByVal BatchPrintTypeID As Integer, <System.Xml.Serialization.XmlArrayItemAttribute("ArrayOfString"),  _
                    System.Xml.Serialization.XmlArrayItemAttribute(NestingLevel:=1)> ByVal IDs()() As String) As String
            ' The jagged array is passed as one slot of the argument array. The serializer, not
            ' this method, expands it into nested XML.
            Dim results() As Object = Me.Invoke("AddBatchPrinted", New Object() {BatchPrintTypeID, IDs})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginAddBatchPrinted(ByVal BatchPrintTypeID As Integer, ByVal IDs()() As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The Begin form has no XmlArrayItem attributes on IDs. It reuses the serialization
            ' metadata of the synchronous AddBatchPrinted, which it finds through the operation
            ' name string.
            Return Me.BeginInvoke("AddBatchPrinted", New Object() {BatchPrintTypeID, IDs}, callback, asyncState)
        End Function
        
        Public Function EndAddBatchPrinted(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes AddBatchPrinted and returns its String result.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The byte array is sent inline as base64 text in the SOAP body. Every 3 bytes become 4
        ''' characters, so a 300,000-byte file adds about 400,000 characters to the request. The
        ''' whole file must fit in memory and in one message.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/FileUpload", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function FileUpload(ByVal strFileName As String, ByVal strTbl As String,  _
                    ByVal strIndex1 As String, ByVal strIndex2 As String, ByVal strIndex3 As String,  _
                    <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal bytes() As Byte) As Object
            ' The three index strings are passed in order after the table name. Their meaning is
            ' decided by the service, not by this method.
            Dim results() As Object = Me.Invoke("FileUpload", New Object() {strFileName, strTbl, strIndex1, strIndex2, strIndex3, bytes})
            ' The return type is Object, so this cast changes nothing. The caller gets whatever
            ' the XML serializer produced and must check its type itself.
            Return CType(results(0),Object)
        End Function
        
        Public Function BeginFileUpload(ByVal strFileName As String, ByVal strTbl As String,  _
                    ByVal strIndex1 As String, ByVal strIndex2 As String, ByVal strIndex3 As String,  _
                    ByVal bytes() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous upload. The byte array is referenced by the argument array until the
            ' request is serialized, so callers should not change it before the call completes.
            Return Me.BeginInvoke("FileUpload", New Object() {strFileName, strTbl, strIndex1, strIndex2, strIndex3, bytes}, callback, asyncState)
        End Function
        
        Public Function EndFileUpload(ByVal asyncResult As System.IAsyncResult) As Object
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes FileUpload and returns the untyped result as received.
            Return CType(results(0),Object)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/Search", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function Search(ByVal Table As String, ByVal TopCount As Integer, ByVal SearchField1 As Boolean, ByVal SearchField2 As Boolean, ByVal SearchField3 As Boolean, ByVal SearchFieldColumn1 As String, ByVal SearchFieldColumn2 As String, ByVal SearchFieldColumn3 As String, ByVal SearchFieldText1 As String, ByVal SearchFieldText2 As String, ByVal SearchFieldText3 As String, ByVal ClientID As Integer) As SearchResult
            ' Twelve arguments are passed by position. The flag, column and text for each of the
            ' three search fields sit in separate groups of parameters, so reordering any group
            ' would still compile and would send mismatched values.
            Dim results() As Object = Me.Invoke("Search", New Object() {Table, TopCount, SearchField1, SearchField2, SearchField3, SearchFieldColumn1, SearchFieldColumn2, SearchFieldColumn3, SearchFieldText1, SearchFieldText2, SearchFieldText3, ClientID})
            ' The response is deserialized into SearchResult using that type's XML mapping.
            Return CType(results(0),SearchResult)
        End Function
        
        Public Function BeginSearch(ByVal Table As String, ByVal TopCount As Integer, ByVal SearchField1 As Boolean, ByVal SearchField2 As Boolean, ByVal SearchField3 As Boolean, ByVal SearchFieldColumn1 As String, ByVal SearchFieldColumn2 As String, ByVal SearchFieldColumn3 As String, ByVal SearchFieldText1 As String, ByVal SearchFieldText2 As String, ByVal SearchFieldText3 As String, ByVal ClientID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous Search. The array must stay identical in order to the synchronous call.
            Return Me.BeginInvoke("Search", New Object() {Table, TopCount, SearchField1, SearchField2, SearchField3, SearchFieldColumn1, SearchFieldColumn2, SearchFieldColumn3, SearchFieldText1, SearchFieldText2, SearchFieldText3, ClientID}, callback, asyncState)
        End Function
        
        Public Function EndSearch(ByVal asyncResult As System.IAsyncResult) As SearchResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes Search and casts index 0 to SearchResult. An absent response element gives
            ' Nothing.
            Return CType(results(0),SearchResult)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/GetColumnInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetColumnInfo(ByVal strTableName As String) As DataSet
            ' Requests column information for one table by name.
            Dim results() As Object = Me.Invoke("GetColumnInfo", New Object() {strTableName})
            ' The DataSet is rebuilt on the client from the XML response.
            Return CType(results(0),DataSet)
        End Function
        
        Public Function BeginGetColumnInfo(ByVal strTableName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of GetColumnInfo.
            Return Me.BeginInvoke("GetColumnInfo", New Object() {strTableName}, callback, asyncState)
        End Function
        
        Public Function EndGetColumnInfo(ByVal asyncResult As System.IAsyncResult) As DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes GetColumnInfo and returns the rebuilt DataSet.
            Return CType(results(0),DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/GetSetting", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetSetting(ByVal key As String) As String
            ' Reads one setting by key and returns it as a String.
            Dim results() As Object = Me.Invoke("GetSetting", New Object() {key})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginGetSetting(ByVal key As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of GetSetting.
            Return Me.BeginInvoke("GetSetting", New Object() {key}, callback, asyncState)
        End Function
        
        Public Function EndGetSetting(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Completes GetSetting. If the response carries no value, the result is Nothing.
            Return CType(results(0),String)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/SetSetting", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Sub SetSetting(ByVal key As String, ByVal val As String)
            ' This operation returns nothing, so the results array is discarded. A server fault
            ' still surfaces as an exception from Invoke.
            Me.Invoke("SetSetting", New Object() {key, val})
        End Sub
        
        Public Function BeginSetSetting(ByVal key As String, ByVal val As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Begins SetSetting with the key and value, in that order.
            Return Me.BeginInvoke("SetSetting", New Object() {key, val}, callback, asyncState)
        End Function
        
        Public Sub EndSetSetting(ByVal asyncResult As System.IAsyncResult)
            ' There is no result to return, but this call is still needed to learn whether the
            ' write failed, because EndInvoke rethrows any fault.
            Me.EndInvoke(asyncResult)
        End Sub
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteReasonCode", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteReasonCode(ByVal ReasonCodeID As Integer) As String
            ' Sends the reason code ID as an Integer. The outcome comes back as a String.
            Dim results() As Object = Me.Invoke("DeleteReasonCode", New Object() {ReasonCodeID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteReasonCode(ByVal ReasonCodeID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Asynchronous form of DeleteReasonCode.
            Return Me.BeginInvoke("DeleteReasonCode", New Object() {ReasonCodeID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteReasonCode(ByVal asyncResult As System.IAsyncResult) As String
            ' Completes DeleteReasonCode, rethrowing any fault, and returns the String at index 0.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
    End Class
End Namespace
