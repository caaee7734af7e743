Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_WorkOrder

    ''' <summary>
    ''' XmlInclude of Object() lets a value typed only as Object serialize when it holds an Object
    ''' array. Without it, such a value in UpdateCustomFields would make serialization throw.
    ''' DebuggerStepThrough makes the debugger step over these members, and the binding name must
    ''' match the one in the service description.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Web.Services.WebServiceBindingAttribute(Name:="work_ordersSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders"), _
     System.Xml.Serialization.XmlIncludeAttribute(GetType(Object()))> _
    Public Class work_orders
        Inherits WS.SoapCookieHttpClientProtocol

        ''' <summary>
        ''' The constructor takes no arguments, so the only per-instance setup done here is the
        ''' service address. Each instance keeps its own Url value, so two clients created from this
        ''' class can point at different servers once one of them has its Url changed.
        ''' </summary>
        Public Sub New()
            ' In Visual Basic, MyBase.New must be the first statement of a constructor. The Url
            ' assignment that follows therefore replaces any address the base constructor may have
            ' set.
            MyBase.New()
            ' Every new instance starts at this fixed address. To reach another server, set Url on
            ' the instance after construction; editing it here changes the default for all
            ' instances created afterwards.
            Me.Url = "http://appserver.example/WELMETEC_eTrack_ws/work_orders.asmx"
        End Sub

        ''' <summary>
        ''' Wrapped literal style sends one element named after the method, in the request
        ''' namespace, and puts each parameter inside it as a child element named after the VB
        ''' parameter. Renaming a parameter therefore renames the element on the wire unless an
        ''' XmlElement attribute pins the name. The namespace and action strings must match the
        ''' service's description for the request to be recognised. The synchronous form blocks the
        ''' calling thread until the response arrives or the request times out.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SearchWorkOrderName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SearchWorkOrderName(ByVal WorkOrderName As String) As System.Data.DataSet
            ' Invoke finds this call's SOAP settings by the method name in the string, so the
            ' string must equal the name of this synchronous function exactly. If either one is
            ' renamed without the other, Invoke throws before any request is built. The object
            ' array is matched to this function's parameter list by position, so its order must
            ' follow the signature, not the element names.
            Dim results() As Object = Me.Invoke("SearchWorkOrderName", New Object() {WorkOrderName})
            ' results(0) holds the return value. If the response carries no DataSet, the cast
            ' yields Nothing, so callers must check before reading tables.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The Begin form returns at once. The callback runs on a worker thread, not the form's
        ''' thread, so Windows Forms controls must be updated through Control.Invoke from there.
        ''' asyncState comes back unchanged as AsyncState on the IAsyncResult.
        ''' </summary>
        Public Function BeginSearchWorkOrderName(ByVal WorkOrderName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' BeginInvoke reads the settings of the synchronous SearchWorkOrderName through the
            ' same string, so this pair keeps working only while that function keeps its name,
            ' parameters and attributes. Attributes put on this Begin signature would never be
            ' consulted.
            Return Me.BeginInvoke("SearchWorkOrderName", New Object() {WorkOrderName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method takes the IAsyncResult returned by BeginSearchWorkOrderName and turns
        ''' the finished call into the same DataSet that the synchronous SearchWorkOrderName
        ''' returns.
        ''' </summary>
        Public Function EndSearchWorkOrderName(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke waits if the call has not finished yet. It rethrows a SOAP fault or
            ' network error from the call, so failures of the asynchronous path surface here. Call
            ' it once per Begin, with the IAsyncResult that Begin returned.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast type must match the return type of SearchWorkOrderName, because the
            ' response is read through that method's settings. Casting to any other type would
            ' raise InvalidCastException here instead of inside the service call.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The action string and both namespaces follow the same pattern on every operation in this
        ''' class. The namespace is the one named on the class's binding attribute, and the action
        ''' is that namespace plus a slash plus the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SearchWorkOrderClient", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SearchWorkOrderClient(ByVal ClientName As String, ByVal bOpenOnly As Boolean) As System.Data.DataSet
            ' bOpenOnly is sent as an XML Boolean element named after the parameter. Renaming it
            ' changes the request element name.
            Dim results() As Object = Me.Invoke("SearchWorkOrderClient", New Object() {ClientName, bOpenOnly})
            ' results holds one element here because the function returns a single value. Element
            ' 0 is the DataSet read from the response.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The Boolean bOpenOnly is boxed into the Object array. Its position, second after
        ''' ClientName, must match the synchronous signature, or the values would be written under
        ''' the wrong element names.
        ''' </summary>
        Public Function BeginSearchWorkOrderClient(ByVal ClientName As String, ByVal bOpenOnly As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array built here must list the same values in the same order as the one passed
            ' to Invoke in SearchWorkOrderClient. The two methods share one set of serialization
            ' settings.
            Return Me.BeginInvoke("SearchWorkOrderClient", New Object() {ClientName, bOpenOnly}, callback, asyncState)
        End Function

        ''' <summary>
        ''' The End method for SearchWorkOrderClient. The DataSet it returns has the same shape as
        ''' the one from the synchronous call.
        ''' </summary>
        Public Function EndSearchWorkOrderClient(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke blocks until the response is read, so calling it from the Begin callback
            ' does not wait.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is cast to DataSet to match SearchWorkOrderClient's return type.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The action ends in SearchOpenWorkOrdersByDate, with no suffix. The variant with a 2
        ''' suffix is a separate operation with its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SearchOpenWorkOrdersByDate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SearchOpenWorkOrdersByDate(ByVal CreateDate As System.DateTime) As System.Data.DataSet
            ' CreateDate is sent as xsd:dateTime text. The date is passed as given, with no
            ' conversion on this side.
            Dim results() As Object = Me.Invoke("SearchOpenWorkOrdersByDate", New Object() {CreateDate})
            ' As with the other search calls, a response without a DataSet yields Nothing here,
            ' not an empty DataSet.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The DateTime is boxed into the Object array. It reaches the serializer unchanged, the
        ''' same as in the synchronous call.
        ''' </summary>
        Public Function BeginSearchOpenWorkOrdersByDate(ByVal CreateDate As System.DateTime, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SearchOpenWorkOrdersByDate", New Object() {CreateDate}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs only with BeginSearchOpenWorkOrdersByDate, not with the variant
        ''' that has a 2 suffix.
        ''' </summary>
        Public Function EndSearchOpenWorkOrdersByDate(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Any fault from the date search surfaces here as an exception, not in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Element 0 holds the returned DataSet, or Nothing if the response carries none.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' SearchOpenWorkOrdersByDate2 differs from SearchOpenWorkOrdersByDate only by the added
        ''' doTimeConversion element. Nothing in this class chooses between the two, so each caller
        ''' picks the operation it needs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SearchOpenWorkOrdersByDate2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SearchOpenWorkOrdersByDate2(ByVal CreateDate As System.DateTime, ByVal doTimeConversion As Boolean) As System.Data.DataSet
            ' doTimeConversion is sent as a plain Boolean next to CreateDate. Nothing on this side
            ' changes the date before it is sent.
            Dim results() As Object = Me.Invoke("SearchOpenWorkOrdersByDate2", New Object() {CreateDate, doTimeConversion})
            ' The cast matches the DataSet return type, like the method without the 2 suffix.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The order is CreateDate first, then doTimeConversion, the same order the synchronous
        ''' call uses. Both are value types, so both are boxed when the array is built.
        ''' </summary>
        Public Function BeginSearchOpenWorkOrdersByDate2(ByVal CreateDate As System.DateTime, ByVal doTimeConversion As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SearchOpenWorkOrdersByDate2", New Object() {CreateDate, doTimeConversion}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginSearchOpenWorkOrdersByDate2. It reads the response
        ''' through SearchOpenWorkOrdersByDate2's settings.
        ''' </summary>
        Public Function EndSearchOpenWorkOrdersByDate2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke rethrows a fault from the service here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' This yields Nothing when the response has no DataSet.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' GetWorkOrderStatuses is the only operation in this class that takes no parameters. Its
        ''' request body holds just the wrapper element named after the method.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/GetWorkOrderStatuses", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWorkOrderStatuses() As System.Data.DataSet
            ' New Object(-1) {} is a zero-length array, which matches a method with no parameters.
            ' The request is just the empty wrapper element.
            Dim results() As Object = Me.Invoke("GetWorkOrderStatuses", New Object(-1) {})
            ' Element 0 is the status DataSet. The method has no parameters that could change what
            ' is returned.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The empty array also goes to BeginInvoke. Its length, zero, must equal the number of
        ''' parameters on GetWorkOrderStatuses.
        ''' </summary>
        Public Function BeginGetWorkOrderStatuses(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWorkOrderStatuses", New Object(-1) {}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginGetWorkOrderStatuses.
        ''' </summary>
        Public Function EndGetWorkOrderStatuses(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Network errors and SOAP faults from the status query surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to DataSet matches GetWorkOrderStatuses.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' RetrieveWorkOrderData sends the same single WorkOrderName element as
        ''' SearchWorkOrderName. On the wire the two differ only in the action and the wrapper
        ''' element name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/RetrieveWorkOrderData", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function RetrieveWorkOrderData(ByVal WorkOrderName As String) As System.Data.DataSet
            ' WorkOrderName is sent as text. A Nothing value is left out of the request rather
            ' than sent as an empty string.
            Dim results() As Object = Me.Invoke("RetrieveWorkOrderData", New Object() {WorkOrderName})
            ' The result is a DataSet, or Nothing if the response holds none.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The Begin method for RetrieveWorkOrderData. The single string is the only value in the
        ''' array.
        ''' </summary>
        Public Function BeginRetrieveWorkOrderData(ByVal WorkOrderName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("RetrieveWorkOrderData", New Object() {WorkOrderName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginRetrieveWorkOrderData and must receive the IAsyncResult
        ''' that method returned.
        ''' </summary>
        Public Function EndRetrieveWorkOrderData(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' EndInvoke waits here if the retrieval has not finished yet.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' This returns the DataSet from the response, cast as in the synchronous form.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' WorkOrderDocument takes the same one-string request as RetrieveWorkOrderData and also
        ''' returns a DataSet. Only the operation name tells the service which result to build.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/WorkOrderDocument", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WorkOrderDocument(ByVal WorkOrderName As String) As System.Data.DataSet
            ' WorkOrderName is the only parameter, so the array has one element.
            Dim results() As Object = Me.Invoke("WorkOrderDocument", New Object() {WorkOrderName})
            ' The cast yields Nothing when the response has no DataSet.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' The Begin method for WorkOrderDocument. The callback gets the IAsyncResult, which is
        ''' then passed to EndWorkOrderDocument.
        ''' </summary>
        Public Function BeginWorkOrderDocument(ByVal WorkOrderName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrderDocument", New Object() {WorkOrderName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginWorkOrderDocument.
        ''' </summary>
        Public Function EndWorkOrderDocument(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            ' Faults from the document call are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to DataSet mirrors WorkOrderDocument.
            Return CType(results(0), System.Data.DataSet)
        End Function

        ''' <summary>
        ''' Here WorkOrderID is a String, while UpdateStatus and most other calls in this class take
        ''' it as an Integer. Its element is sent as text, so a caller holding an Integer id must
        ''' convert it before calling.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/UpdateInProcessNotes", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateInProcessNotes(ByVal WorkOrderID As String, ByVal InProcessNotes As String) As String
            ' Both parameters are String, so swapping WorkOrderID and InProcessNotes in this array
            ' would still compile. The notes would then go out in the WorkOrderID element, and the
            ' id in the InProcessNotes element.
            Dim results() As Object = Me.Invoke("UpdateInProcessNotes", New Object() {WorkOrderID, InProcessNotes})
            ' The String result is passed back without any check. It is Nothing if the response
            ' has no value.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The array order must match UpdateInProcessNotes, because a swap between the two strings
        ''' is not caught at compile time.
        ''' </summary>
        Public Function BeginUpdateInProcessNotes(ByVal WorkOrderID As String, ByVal InProcessNotes As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateInProcessNotes", New Object() {WorkOrderID, InProcessNotes}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginUpdateInProcessNotes.
        ''' </summary>
        Public Function EndUpdateInProcessNotes(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows a failed notes update here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The returned string is given to the caller unchanged.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' UpdateStatus takes WorkOrderID as an Integer. Passing a String id, as
        ''' UpdateInProcessNotes expects, would need a conversion first.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/UpdateStatus", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateStatus(ByVal WorkOrderID As Integer, ByVal WorkOrderStatusID As Integer) As String
            ' Both ids are Integer. The String result is passed back as returned.
            Dim results() As Object = Me.Invoke("UpdateStatus", New Object() {WorkOrderID, WorkOrderStatusID})
            ' Element 0 is the String returned by the service, or Nothing if absent.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Both Integer values are boxed. The order is WorkOrderID first, then WorkOrderStatusID,
        ''' as in UpdateStatus.
        ''' </summary>
        Public Function BeginUpdateStatus(ByVal WorkOrderID As Integer, ByVal WorkOrderStatusID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateStatus", New Object() {WorkOrderID, WorkOrderStatusID}, callback, asyncState)
        End Function

        Public Function EndUpdateStatus(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' EndUpdateStatus must be handed the IAsyncResult from BeginUpdateStatus. A result
            ' from a different Begin call does not belong to this method.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' StatusIsClosed takes one status id and returns a Boolean. It is the only call here that
        ''' asks about a status rather than a work order.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/StatusIsClosed", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function StatusIsClosed(ByVal WorkOrderStatusID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("StatusIsClosed", New Object() {WorkOrderStatusID})
            ' If results(0) were Nothing, CType to Boolean would give False. A missing value would
            ' then look the same as a negative answer.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin method for StatusIsClosed. Its single Integer is boxed into the array.
        ''' </summary>
        Public Function BeginStatusIsClosed(ByVal WorkOrderStatusID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("StatusIsClosed", New Object() {WorkOrderStatusID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginStatusIsClosed.
        ''' </summary>
        Public Function EndStatusIsClosed(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' A SOAP fault surfaces here as an exception, not as a False result.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' Unboxing to Boolean has the same Nothing-gives-False behaviour as the synchronous
            ' form.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' AddLaborHours sends an Integer id and a Double number of hours. It returns a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddLaborHours", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddLaborHours(ByVal WorkOrderID As Integer, ByVal Hours As Double) As Double
            ' The order is WorkOrderID, then Hours. For example, Hours of 1.5 is written as the
            ' text 1.5 in the Hours element.
            Dim results() As Object = Me.Invoke("AddLaborHours", New Object() {WorkOrderID, Hours})
            ' The Double result is returned as sent. Binary doubles cannot hold every decimal
            ' exactly, so comparing sums of hours for equality can fail by tiny amounts.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' This array must keep WorkOrderID before Hours, as the synchronous call does. An Integer
        ''' and a Double in swapped places would serialize under the wrong element names.
        ''' </summary>
        Public Function BeginAddLaborHours(ByVal WorkOrderID As Integer, ByVal Hours As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddLaborHours", New Object() {WorkOrderID, Hours}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddLaborHours.
        ''' </summary>
        Public Function EndAddLaborHours(ByVal asyncResult As System.IAsyncResult) As Double
            ' Faults from recording the hours are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A missing result would unbox to 0.0, which cannot be told apart from a returned
            ' zero.
            Return CType(results(0), Double)
        End Function

        ''' <summary>
        ''' AddWorkOrderLine is the base form of a family: the 2, 3, 2WithPrice and 3WithPrice
        ''' operations each add parameters after Qty. They are separate operations on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddWorkOrderLine", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWorkOrderLine(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double) As String
            ' Qty is a Double, so fractional line quantities reach the service. The result string
            ' is returned without any interpretation.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine", New Object() {workOrderID, PartName, Qty})
            ' The String result is returned as is, or Nothing if absent.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The three values must stay in the order workOrderID, PartName, Qty.
        ''' </summary>
        Public Function BeginAddWorkOrderLine(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWorkOrderLine", New Object() {workOrderID, PartName, Qty}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddWorkOrderLine.
        ''' </summary>
        Public Function EndAddWorkOrderLine(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows any fault from adding the line.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String mirrors AddWorkOrderLine.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' AddWorkOrderLine2 adds the Boolean Consumes after Qty. Otherwise it sends the same
        ''' elements as AddWorkOrderLine.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddWorkOrderLine2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWorkOrderLine2(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean) As String
            ' Consumes is boxed as a Boolean and written as the fourth element.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine2", New Object() {workOrderID, PartName, Qty, Consumes})
            ' The returned string comes back unchanged.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The Begin array must match AddWorkOrderLine2's four values, in order.
        ''' </summary>
        Public Function BeginAddWorkOrderLine2(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWorkOrderLine2", New Object() {workOrderID, PartName, Qty, Consumes}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddWorkOrderLine2.
        ''' </summary>
        Public Function EndAddWorkOrderLine2(ByVal asyncResult As System.IAsyncResult) As String
            ' Faults surface here rather than in the Begin call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String matches AddWorkOrderLine2's return type.
            Return CType(results(0), String)
        End Function

        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddWorkOrderLine3", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWorkOrderLine3(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, ByVal PartUnitOfMeasureID As Integer) As String
            ' PartUnitOfMeasureID is appended after Consumes. Keep this order when calling
            ' positionally.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine3", New Object() {workOrderID, PartName, Qty, Consumes, PartUnitOfMeasureID})
            ' The String result is returned without checks.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This array has five values, in the same order as AddWorkOrderLine3.
        ''' </summary>
        Public Function BeginAddWorkOrderLine3(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, ByVal PartUnitOfMeasureID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWorkOrderLine3", New Object() {workOrderID, PartName, Qty, Consumes, PartUnitOfMeasureID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddWorkOrderLine3.
        ''' </summary>
        Public Function EndAddWorkOrderLine3(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows failures of the asynchronous add.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String mirrors the synchronous form.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' IsNullable on UnitPrice makes a Nullable with no value go out as an element marked nil.
        ''' For example, UnitPrice of 12.5 sends the text 12.5, while an empty UnitPrice sends the
        ''' element with no content and a nil flag.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddWorkOrderLine2WithPrice", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWorkOrderLine2WithPrice(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal UnitPrice As System.Nullable(Of Double)) As String
            ' Boxing a Nullable(Of Double) that has no value gives Nothing, and boxing one that
            ' has a value gives a plain boxed Double. The serializer therefore sees either Nothing
            ' or a Double in the fifth position.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine2WithPrice", New Object() {workOrderID, PartName, Qty, Consumes, UnitPrice})
            ' The result string is returned unchanged.
            Return CType(results(0), String)
        End Function

        Public Function BeginAddWorkOrderLine2WithPrice(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, ByVal UnitPrice As System.Nullable(Of Double), ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' This signature has no IsNullable attribute, yet Nothing is still sent as a nil
            ' element. BeginInvoke serializes through the parameters of
            ' AddWorkOrderLine2WithPrice.
            Return Me.BeginInvoke("AddWorkOrderLine2WithPrice", New Object() {workOrderID, PartName, Qty, Consumes, UnitPrice}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddWorkOrderLine2WithPrice.
        ''' </summary>
        Public Function EndAddWorkOrderLine2WithPrice(ByVal asyncResult As System.IAsyncResult) As String
            ' Faults from the priced add are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String matches AddWorkOrderLine2WithPrice.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' UnitPrice comes before PartUnitOfMeasureID here. AddWorkOrderLine3 has no price and ends
        ''' with PartUnitOfMeasureID right after Consumes. The positions of the shared values
        ''' therefore differ between the two operations.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddWorkOrderLine3WithPrice", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddWorkOrderLine3WithPrice(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> ByVal UnitPrice As System.Nullable(Of Double), ByVal PartUnitOfMeasureID As Integer) As String
            ' The array has six values. UnitPrice is fifth and boxes to Nothing when it has no
            ' value.
            Dim results() As Object = Me.Invoke("AddWorkOrderLine3WithPrice", New Object() {workOrderID, PartName, Qty, Consumes, UnitPrice, PartUnitOfMeasureID})
            ' The String result comes back unchanged.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' Both IsNullable on UnitPrice and the six-value order come from
        ''' AddWorkOrderLine3WithPrice, so this array must follow its order exactly.
        ''' </summary>
        Public Function BeginAddWorkOrderLine3WithPrice(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double, ByVal Consumes As Boolean, ByVal UnitPrice As System.Nullable(Of Double), ByVal PartUnitOfMeasureID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddWorkOrderLine3WithPrice", New Object() {workOrderID, PartName, Qty, Consumes, UnitPrice, PartUnitOfMeasureID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddWorkOrderLine3WithPrice.
        ''' </summary>
        Public Function EndAddWorkOrderLine3WithPrice(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows any fault from the call.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String mirrors the synchronous form.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' CustomFieldNames and CustomFieldValues are sent as two separate arrays, and nothing here
        ''' checks that they have the same length. Each value is typed only as Object, so the
        ''' serializer writes its runtime type with it. A value whose type the serializer does not
        ''' know makes the call throw before sending.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/UpdateCustomFields", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function UpdateCustomFields(ByVal WorkOrderID As Integer, ByVal WorkOrderIsClosed As Boolean, ByVal CustomFieldNames() As String, ByVal CustomFieldValues() As Object) As String
            ' The four values keep the signature order, with the two arrays last.
            Dim results() As Object = Me.Invoke("UpdateCustomFields", New Object() {WorkOrderID, WorkOrderIsClosed, CustomFieldNames, CustomFieldValues})
            ' The String result is returned as received.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' The Begin method for UpdateCustomFields. Both arrays are placed into the Object array as
        ''' they are, in the same order as the synchronous call.
        ''' </summary>
        Public Function BeginUpdateCustomFields(ByVal WorkOrderID As Integer, ByVal WorkOrderIsClosed As Boolean, ByVal CustomFieldNames() As String, ByVal CustomFieldValues() As Object, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateCustomFields", New Object() {WorkOrderID, WorkOrderIsClosed, CustomFieldNames, CustomFieldValues}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginUpdateCustomFields.
        ''' </summary>
        Public Function EndUpdateCustomFields(ByVal asyncResult As System.IAsyncResult) As String
            ' A serialization or service failure from the asynchronous update surfaces here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to String matches UpdateCustomFields.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' PickPartNoOverpick takes QTY as an Integer. PickPartNoOverpick2 takes it as a Double.
        ''' The two are separate operations on the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPartNoOverpick", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPartNoOverpick(ByVal PartID As Integer, ByVal QTY As Integer, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            Dim results() As Object = Me.Invoke("PickPartNoOverpick", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName})
            ' If results(0) were Nothing, this cast would return False, the same as a refused
            ' pick.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The six values must follow the order of PickPartNoOverpick: part, quantity, bin, work
        ''' order, line, user.
        ''' </summary>
        Public Function BeginPickPartNoOverpick(ByVal PartID As Integer, ByVal QTY As Integer, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPartNoOverpick", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPartNoOverpick.
        ''' </summary>
        Public Function EndPickPartNoOverpick(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Faults from the pick are rethrown here rather than reported as False.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The unboxing to Boolean mirrors the synchronous form.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' QTY is a Double here, so a fractional amount such as 2.5 can be sent. The Integer form
        ''' of this call cannot carry such a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPartNoOverpick2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPartNoOverpick2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            ' The same six positions are used as in PickPartNoOverpick. Only the type of QTY
            ' differs.
            Dim results() As Object = Me.Invoke("PickPartNoOverpick2", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin method for PickPartNoOverpick2. Its array mirrors the synchronous call.
        ''' </summary>
        Public Function BeginPickPartNoOverpick2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPartNoOverpick2", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPartNoOverpick2.
        ''' </summary>
        Public Function EndPickPartNoOverpick2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows a fault from the asynchronous pick.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean as in PickPartNoOverpick2.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' ClientLocationID is a Double placed right after Bin, so WorkOrderID and the values after
        ''' it each move one position later than in PickPartNoOverpick2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPartNoOverpick2AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPartNoOverpick2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            ' The array has seven values, with ClientLocationID fourth.
            Dim results() As Object = Me.Invoke("PickPartNoOverpick2AtLocation", New Object() {PartID, QTY, Bin, ClientLocationID, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This array must match PickPartNoOverpick2AtLocation's seven-value order.
        ''' </summary>
        Public Function BeginPickPartNoOverpick2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPartNoOverpick2AtLocation", New Object() {PartID, QTY, Bin, ClientLocationID, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPartNoOverpick2AtLocation.
        ''' </summary>
        Public Function EndPickPartNoOverpick2AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Failures of the asynchronous pick are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Boolean mirrors the synchronous form.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' PickPart has the same parameter list as PickPartNoOverpick. Only the operation name, and
        ''' so the action and wrapper element, differs on the wire.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPart(ByVal PartID As Integer, ByVal QTY As Integer, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            ' The six values are in the same order as PickPartNoOverpick, so switching between the
            ' two calls needs no change to the arguments.
            Dim results() As Object = Me.Invoke("PickPart", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin method for PickPart. Its array mirrors the synchronous call.
        ''' </summary>
        Public Function BeginPickPart(ByVal PartID As Integer, ByVal QTY As Integer, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPart", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPart.
        ''' </summary>
        Public Function EndPickPart(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Faults surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean as in PickPart.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' PickPart2 is PickPart with QTY as a Double. It has the same parameter list as
        ''' PickPartNoOverpick2.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPart2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPart2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            ' The six values are in PickPart's order, with QTY sent as xsd:double.
            Dim results() As Object = Me.Invoke("PickPart2", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This array must match PickPart2's order.
        ''' </summary>
        Public Function BeginPickPart2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPart2", New Object() {PartID, QTY, Bin, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPart2.
        ''' </summary>
        Public Function EndPickPart2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows a fault from the pick.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Boolean mirrors PickPart2.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' PickPart2AtLocation matches PickPartNoOverpick2AtLocation's seven-value list, with
        ''' ClientLocationID as a Double in fourth place.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickPart2AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickPart2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
            ' The array has seven values, in signature order.
            Dim results() As Object = Me.Invoke("PickPart2AtLocation", New Object() {PartID, QTY, Bin, ClientLocationID, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin array repeats PickPart2AtLocation's order.
        ''' </summary>
        Public Function BeginPickPart2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickPart2AtLocation", New Object() {PartID, QTY, Bin, ClientLocationID, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickPart2AtLocation.
        ''' </summary>
        Public Function EndPickPart2AtLocation(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Faults from the asynchronous pick are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' PickLotPrompt takes the same work order, line, part and bin values as the pick calls,
        ''' plus a lot number. The order is different: WorkOrderID and WorkOrderLineID come first,
        ''' and PartID follows them.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickLotPrompt", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLotPrompt(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotPickPrompt
            ' The LotPickPrompt result is rebuilt from the response by its public members. A
            ' member the response does not carry keeps its default value.
            Dim results() As Object = Me.Invoke("PickLotPrompt", New Object() {WorkOrderID, WorkOrderLineID, PartID, Bin, LotNumber})
            ' The cast requires the response to have been read as a LotPickPrompt. It yields
            ' Nothing when the response carries no object.
            Return CType(results(0), LotPickPrompt)
        End Function

        ''' <summary>
        ''' The array must keep WorkOrderID, WorkOrderLineID, PartID, Bin and LotNumber in that
        ''' order.
        ''' </summary>
        Public Function BeginPickLotPrompt(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickLotPrompt", New Object() {WorkOrderID, WorkOrderLineID, PartID, Bin, LotNumber}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickLotPrompt.
        ''' </summary>
        Public Function EndPickLotPrompt(ByVal asyncResult As System.IAsyncResult) As LotPickPrompt
            ' EndInvoke rethrows faults from the prompt request.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast mirrors PickLotPrompt's return type.
            Return CType(results(0), LotPickPrompt)
        End Function

        ''' <summary>
        ''' PickLot2 sends the same five leading values as PickLotPrompt and adds info. The
        ''' serializer writes info from its public members, and nothing here checks info for Nothing
        ''' before sending.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickLot2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickLot2(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
            ' info is sixth in the array and is placed there as the caller passed it.
            Dim results() As Object = Me.Invoke("PickLot2", New Object() {WorkOrderID, WorkOrderLineID, PartID, Bin, LotNumber, info})
            ' The result is cast to LotPickResult. It yields Nothing if the response has no
            ' object.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' The Begin array must match PickLot2's six-value order.
        ''' </summary>
        Public Function BeginPickLot2(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickLot2", New Object() {WorkOrderID, WorkOrderLineID, PartID, Bin, LotNumber, info}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickLot2.
        ''' </summary>
        Public Function EndPickLot2(ByVal asyncResult As System.IAsyncResult) As LotPickResult
            ' Faults from the asynchronous lot pick surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast mirrors PickLot2.
            Return CType(results(0), LotPickResult)
        End Function

        ''' <summary>
        ''' Here PartID and WorkOrderLineID are Doubles, while the part pick calls take them as
        ''' Integers. An Integer variable passed in widens to Double without an explicit conversion.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickSerialNumberNoOverpick", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickSerialNumberNoOverpick(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String) As Boolean
            ' The order is PartID, SerialNumber, NewLocationID, WorkOrderID, WorkOrderLineID,
            ' UserName. This differs from the part pick calls, which have no serial number and put
            ' Bin third.
            Dim results() As Object = Me.Invoke("PickSerialNumberNoOverpick", New Object() {PartID, SerialNumber, NewLocationID, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' This array must match PickSerialNumberNoOverpick's order.
        ''' </summary>
        Public Function BeginPickSerialNumberNoOverpick(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickSerialNumberNoOverpick", New Object() {PartID, SerialNumber, NewLocationID, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickSerialNumberNoOverpick.
        ''' </summary>
        Public Function EndPickSerialNumberNoOverpick(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows faults from the serial pick.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' PickSerialNumber has the same six parameters and types as PickSerialNumberNoOverpick.
        ''' Only the operation name differs.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/PickSerialNumber", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function PickSerialNumber(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String) As Boolean
            ' The array has the same six-value order as the other serial-number call.
            Dim results() As Object = Me.Invoke("PickSerialNumber", New Object() {PartID, SerialNumber, NewLocationID, WorkOrderID, WorkOrderLineID, UserName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin array repeats PickSerialNumber's order.
        ''' </summary>
        Public Function BeginPickSerialNumber(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PickSerialNumber", New Object() {PartID, SerialNumber, NewLocationID, WorkOrderID, WorkOrderLineID, UserName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginPickSerialNumber.
        ''' </summary>
        Public Function EndPickSerialNumber(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Faults from the asynchronous serial pick surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Boolean mirrors PickSerialNumber.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The base64Binary DataType makes the byte array go out as base64 text, which is about
        ''' four characters for every three bytes. For example, 3000 bytes of signature become 4000
        ''' characters in the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SetSignature", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SetSignature(ByVal WorkOrderID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal bytes() As Byte) As Boolean
            ' bytes is placed into the array as the caller passed it, with no size or content
            ' check here.
            Dim results() As Object = Me.Invoke("SetSignature", New Object() {WorkOrderID, bytes})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin parameter has no DataType attribute. The bytes are still sent as base64
        ''' because SetSignature's parameter settings are the ones used.
        ''' </summary>
        Public Function BeginSetSignature(ByVal WorkOrderID As Integer, ByVal bytes() As Byte, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetSignature", New Object() {WorkOrderID, bytes}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginSetSignature.
        ''' </summary>
        Public Function EndSetSignature(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' Failures of the signature upload are rethrown here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' SetSignature2 adds SignatureName after the bytes. The byte array is still sent as base64
        ''' text through its DataType attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/SetSignature2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function SetSignature2(ByVal WorkOrderID As Integer, <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> ByVal bytes() As Byte, ByVal SignatureName As String) As Boolean
            ' The three values keep the signature order: id, bytes, name.
            Dim results() As Object = Me.Invoke("SetSignature2", New Object() {WorkOrderID, bytes, SignatureName})
            ' A missing result would unbox to False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin array must match SetSignature2's order.
        ''' </summary>
        Public Function BeginSetSignature2(ByVal WorkOrderID As Integer, ByVal bytes() As Byte, ByVal SignatureName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("SetSignature2", New Object() {WorkOrderID, bytes, SignatureName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginSetSignature2.
        ''' </summary>
        Public Function EndSetSignature2(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows faults from the upload.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Boolean mirrors SetSignature2.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' CloneWorkOrder sends an id, a user name and an application name, and returns a single
        ''' Integer. The other clone calls build on these same three leading values.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/CloneWorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloneWorkOrder(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String) As Integer
            ' The three values keep the signature order.
            Dim results() As Object = Me.Invoke("CloneWorkOrder", New Object() {WorkOrderID, Username, ApplicationName})
            ' The returned Integer is cast directly. A missing value would become 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The Begin array repeats CloneWorkOrder's three values in order.
        ''' </summary>
        Public Function BeginCloneWorkOrder(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneWorkOrder", New Object() {WorkOrderID, Username, ApplicationName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginCloneWorkOrder.
        ''' </summary>
        Public Function EndCloneWorkOrder(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Faults from the clone surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' As in the synchronous form, a missing value unboxes to 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' CloneWorkOrder2 adds IncrementScheduledDateByNumberOfDays as a fourth Integer after the
        ''' three values CloneWorkOrder sends.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/CloneWorkOrder2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloneWorkOrder2(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal IncrementScheduledDateByNumberOfDays As Integer) As Integer
            ' IncrementScheduledDateByNumberOfDays is sent as given, with no range or sign check
            ' on this side.
            Dim results() As Object = Me.Invoke("CloneWorkOrder2", New Object() {WorkOrderID, Username, ApplicationName, IncrementScheduledDateByNumberOfDays})
            ' A missing result would unbox to 0.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' This array must match CloneWorkOrder2's four-value order.
        ''' </summary>
        Public Function BeginCloneWorkOrder2(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal IncrementScheduledDateByNumberOfDays As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneWorkOrder2", New Object() {WorkOrderID, Username, ApplicationName, IncrementScheduledDateByNumberOfDays}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginCloneWorkOrder2.
        ''' </summary>
        Public Function EndCloneWorkOrder2(ByVal asyncResult As System.IAsyncResult) As Integer
            ' EndInvoke rethrows any fault from the clone.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Integer mirrors CloneWorkOrder2.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' CloneWorkOrderWithNumberOfCopies adds iCopies after the three common clone values and
        ''' returns an Integer array rather than a single Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/CloneWorkOrderWithNumberOfCopies", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloneWorkOrderWithNumberOfCopies(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal iCopies As Integer) As Integer()
            ' The result is an Integer array. Nothing here checks that its length equals iCopies,
            ' so callers should loop over the returned array rather than over iCopies.
            Dim results() As Object = Me.Invoke("CloneWorkOrderWithNumberOfCopies", New Object() {WorkOrderID, Username, ApplicationName, iCopies})
            ' If results(0) is Nothing, the cast yields Nothing rather than an empty array, so a
            ' For Each over the result would throw in that case.
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' The Begin array matches the four values of the synchronous call.
        ''' </summary>
        Public Function BeginCloneWorkOrderWithNumberOfCopies(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal iCopies As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneWorkOrderWithNumberOfCopies", New Object() {WorkOrderID, Username, ApplicationName, iCopies}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginCloneWorkOrderWithNumberOfCopies.
        ''' </summary>
        Public Function EndCloneWorkOrderWithNumberOfCopies(ByVal asyncResult As System.IAsyncResult) As Integer()
            ' Faults from the asynchronous clone surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Integer() mirrors the synchronous form. It is Nothing if the response
            ' has no array.
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' CloneWorkOrderWithNumberOfCopies2 takes both extra values, iCopies fourth and
        ''' IncrementScheduledDateByNumberOfDays fifth.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/CloneWorkOrderWithNumberOfCopies2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloneWorkOrderWithNumberOfCopies2(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal iCopies As Integer, ByVal IncrementScheduledDateByNumberOfDays As Integer) As Integer()
            ' iCopies and IncrementScheduledDateByNumberOfDays are passed unchecked, so zero or
            ' negative values go to the service as given.
            Dim results() As Object = Me.Invoke("CloneWorkOrderWithNumberOfCopies2", New Object() {WorkOrderID, Username, ApplicationName, iCopies, IncrementScheduledDateByNumberOfDays})
            ' The result is an Integer array and may be Nothing, as with the variant without the 2
            ' suffix.
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' This array must keep iCopies before IncrementScheduledDateByNumberOfDays. Both are
        ''' Integer, so a swap would compile but send each value under the other's name.
        ''' </summary>
        Public Function BeginCloneWorkOrderWithNumberOfCopies2(ByVal WorkOrderID As Integer, ByVal Username As String, ByVal ApplicationName As String, ByVal iCopies As Integer, ByVal IncrementScheduledDateByNumberOfDays As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneWorkOrderWithNumberOfCopies2", New Object() {WorkOrderID, Username, ApplicationName, iCopies, IncrementScheduledDateByNumberOfDays}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginCloneWorkOrderWithNumberOfCopies2.
        ''' </summary>
        Public Function EndCloneWorkOrderWithNumberOfCopies2(ByVal asyncResult As System.IAsyncResult) As Integer()
            ' EndInvoke rethrows faults from the clone.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to Integer() mirrors the synchronous form.
            Return CType(results(0), Integer())
        End Function

        ''' <summary>
        ''' CloneWorkOrderType takes a type id plus the same user and application names as
        ''' CloneWorkOrder. It returns a single Integer.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/CloneWorkOrderType", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function CloneWorkOrderType(ByVal WorkOrderTypeID As Integer, ByVal UserName As String, ByVal ApplicationName As String) As Integer
            Dim results() As Object = Me.Invoke("CloneWorkOrderType", New Object() {WorkOrderTypeID, UserName, ApplicationName})
            ' WorkOrderTypeID is sent where the other clone calls send a WorkOrderID. The returned
            ' Integer is cast as is.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The Begin array keeps WorkOrderTypeID, UserName and ApplicationName in order.
        ''' </summary>
        Public Function BeginCloneWorkOrderType(ByVal WorkOrderTypeID As Integer, ByVal UserName As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneWorkOrderType", New Object() {WorkOrderTypeID, UserName, ApplicationName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginCloneWorkOrderType.
        ''' </summary>
        Public Function EndCloneWorkOrderType(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Faults surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A missing value unboxes to 0, as in the synchronous form.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' GetWorkOrderIndicatorInfo sends a single Integer id and reads back an IndicatorInfo
        ''' object.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/GetWorkOrderIndicatorInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetWorkOrderIndicatorInfo(ByVal WorkOrderID As Integer) As IndicatorInfo
            Dim results() As Object = Me.Invoke("GetWorkOrderIndicatorInfo", New Object() {WorkOrderID})
            ' The IndicatorInfo result is rebuilt from the response by its public members.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' The Begin method for GetWorkOrderIndicatorInfo. Its single Integer id is boxed into the
        ''' array.
        ''' </summary>
        Public Function BeginGetWorkOrderIndicatorInfo(ByVal WorkOrderID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetWorkOrderIndicatorInfo", New Object() {WorkOrderID}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginGetWorkOrderIndicatorInfo.
        ''' </summary>
        Public Function EndGetWorkOrderIndicatorInfo(ByVal asyncResult As System.IAsyncResult) As IndicatorInfo
            ' EndInvoke rethrows any fault from the query.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast yields Nothing if the response carries no object.
            Return CType(results(0), IndicatorInfo)
        End Function

        ''' <summary>
        ''' The function named WorkOrderID looks up an Integer id by name. WorkOrderName, below,
        ''' does the reverse lookup from id to name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/WorkOrderID", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WorkOrderID(ByVal WorkOrderName As String) As Integer
            ' WorkOrderName is the only value sent.
            Dim results() As Object = Me.Invoke("WorkOrderID", New Object() {WorkOrderName})
            ' A missing result would cast to 0 rather than raise an error.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The Begin method for the WorkOrderID lookup.
        ''' </summary>
        Public Function BeginWorkOrderID(ByVal WorkOrderName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrderID", New Object() {WorkOrderName}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginWorkOrderID.
        ''' </summary>
        Public Function EndWorkOrderID(ByVal asyncResult As System.IAsyncResult) As Integer
            ' Faults from the lookup surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' A missing value unboxes to 0, as in the synchronous form.
            Return CType(results(0), Integer)
        End Function

        ''' <summary>
        ''' The VB parameter is WorkOrderID1, but the XmlElement attribute keeps the element on the
        ''' wire named WorkOrderID. Renaming the parameter therefore does not change the request.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/WorkOrderName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function WorkOrderName(<System.Xml.Serialization.XmlElementAttribute("WorkOrderID")> ByVal WorkOrderID1 As Integer) As String
            ' The single Integer id is boxed into the array.
            Dim results() As Object = Me.Invoke("WorkOrderName", New Object() {WorkOrderID1})
            ' The String result may be Nothing if the response carries no value.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' This Begin parameter has no XmlElement attribute, yet the element is still sent as
        ''' WorkOrderID, because the synchronous WorkOrderName's settings are used.
        ''' </summary>
        Public Function BeginWorkOrderName(ByVal WorkOrderID1 As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WorkOrderName", New Object() {WorkOrderID1}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginWorkOrderName.
        ''' </summary>
        Public Function EndWorkOrderName(ByVal asyncResult As System.IAsyncResult) As String
            ' EndInvoke rethrows faults from the lookup.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is the name string, or Nothing.
            Return CType(results(0), String)
        End Function

        ''' <summary>
        ''' XmlElement keeps the first element named WorkOrderName even though the VB parameter is
        ''' WorkOrderName1. UserName needs no attribute because its parameter name already matches
        ''' its element.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/VerifyWorkOrder", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Sub VerifyWorkOrder(<System.Xml.Serialization.XmlElementAttribute("WorkOrderName")> ByVal WorkOrderName1 As String, ByVal UserName As String)
            ' There is no return value, so the results array is discarded. Success shows only as a
            ' normal return; a fault from the service comes back as an exception raised by Invoke.
            Me.Invoke("VerifyWorkOrder", New Object() {WorkOrderName1, UserName})
        End Sub

        ''' <summary>
        ''' The Begin method for VerifyWorkOrder. It still returns an IAsyncResult, which
        ''' EndVerifyWorkOrder needs.
        ''' </summary>
        Public Function BeginVerifyWorkOrder(ByVal WorkOrderName1 As String, ByVal UserName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("VerifyWorkOrder", New Object() {WorkOrderName1, UserName}, callback, asyncState)
        End Function

        Public Sub EndVerifyWorkOrder(ByVal asyncResult As System.IAsyncResult)
            ' EndInvoke still has to be called here, even with nothing to return. It is where any
            ' fault raised during the asynchronous call is rethrown.
            Me.EndInvoke(asyncResult)
        End Sub

        ''' <summary>
        ''' GetFinishedGoodInfo sends the name in an element called WorkOrderName, through the
        ''' XmlElement attribute on WorkOrderName1.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/GetFinishedGoodInfo", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function GetFinishedGoodInfo(<System.Xml.Serialization.XmlElementAttribute("WorkOrderName")> ByVal WorkOrderName1 As String) As System.Data.DataTable
            ' The single name string is the only value sent.
            Dim results() As Object = Me.Invoke("GetFinishedGoodInfo", New Object() {WorkOrderName1})
            ' The result is a single DataTable, not a DataSet like the search calls. It is Nothing
            ' if the response has no table.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' The Begin method for GetFinishedGoodInfo. The element name still comes from the
        ''' synchronous method's attribute.
        ''' </summary>
        Public Function BeginGetFinishedGoodInfo(ByVal WorkOrderName1 As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetFinishedGoodInfo", New Object() {WorkOrderName1}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginGetFinishedGoodInfo.
        ''' </summary>
        Public Function EndGetFinishedGoodInfo(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            ' Faults from the query surface here.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The cast to DataTable mirrors GetFinishedGoodInfo and yields Nothing when no table
            ' is returned.
            Return CType(results(0), System.Data.DataTable)
        End Function

        ''' <summary>
        ''' AddFinishedGoodQty sends the name as WorkOrderName through XmlElement, and the amount as
        ''' an xsd:double. For example, an AddQty of 2.5 is written as 2.5.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/work_orders/AddFinishedGoodQty", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)> _
        Public Function AddFinishedGoodQty(<System.Xml.Serialization.XmlElementAttribute("WorkOrderName")> ByVal WorkOrderName1 As String, ByVal AddQty As Double) As Boolean
            ' AddQty is a Double and is not checked here. A negative or zero amount is sent as it
            ' is.
            Dim results() As Object = Me.Invoke("AddFinishedGoodQty", New Object() {WorkOrderName1, AddQty})
            ' A missing result would unbox to False, the same as a returned False.
            Return CType(results(0), Boolean)
        End Function

        ''' <summary>
        ''' The Begin array keeps the name first and the amount second, matching AddFinishedGoodQty.
        ''' </summary>
        Public Function BeginAddFinishedGoodQty(ByVal WorkOrderName1 As String, ByVal AddQty As Double, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("AddFinishedGoodQty", New Object() {WorkOrderName1, AddQty}, callback, asyncState)
        End Function

        ''' <summary>
        ''' This End method pairs with BeginAddFinishedGoodQty.
        ''' </summary>
        Public Function EndAddFinishedGoodQty(ByVal asyncResult As System.IAsyncResult) As Boolean
            ' EndInvoke rethrows faults from adding the quantity.
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' The result is unboxed to Boolean as in the synchronous form.
            Return CType(results(0), Boolean)
        End Function
    End Class

End Namespace
