' Stand-in for the support web service (proxy: 004_melviRel/src/WELMETEC_Support, class support).
'
' How every service of this stand-in is written (one file per proxy in Services/):
' - the class has the proxy class's name, <ServicePath(path of the proxy's Url)> and <WebService(Namespace:=the
'   namespace of the proxy's WebServiceBinding)>; Open:=True only where the program sends no Basic login.
' - a web method is a <WebMethod()> Public Function (or Sub) with the proxy method's name and its parameter names
'   and types: they are the element names on the wire. It returns what the proxy casts: a DataSet, a DataTable
'   with a TableName, or a class declared in the service's file with the proxy type's name and its public fields.
' - its data is Store.Data (Store.vb): Find/FindOne give rows, the method changes them, Reply/DataSetOf build the
'   tables and columns the program reads. New tables and columns go into seed.xml. A refusal the program shows:
'   Throw Refuse("message"). Answers come from the request and the data, never fixed.
<ServicePath("/WELMETEC_eTrack_ws/support.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/support")>
Public Class support
    Inherits WebService

    ''' <summary>The licence check: the device is recorded and always refused.</summary>
    <WebMethod()>
    Public Function AuthorizeDevice(ByVal uid As String, ByVal name As String) As Boolean
        Dim d As DataRow = Device(uid)
        d("Name") = name
        d("LastSeen") = Now
        Return False
    End Function

    <WebMethod()>
    Public Function LogAndGetExtraInfo(ByVal info As ExtraClientInfo) As ExtraServerInfo
        Dim d As DataRow = Device(info.DeviceUID)
        d("CurrentVersion") = info.CurrentVersion
        d("LastSeen") = Now
        Return New ExtraServerInfo With {.isBeta = d("isBeta").Equals(True)}
    End Function

    ''' <summary>The user row, the permissions of the user's group (Name, Flags) and the settings as one
    ''' "Name=Value;..." text in table Settings, the group's own first. A wrong name or password is refused.</summary>
    <WebMethod()>
    Public Function UserLogin(ByVal strUserName As String, ByVal strPassword As String) As DataSet
        Dim u As DataRow = FindOne("Users", "username", strUserName)
        If u Is Nothing OrElse Not String.Equals(u("password").ToString(), strPassword) Then Throw Refuse("Invalid username or password.")
        u("dtLogin") = Now
        Dim settings As New DataTable("Settings")
        settings.Columns.Add("Settings")
        settings.Rows.Add(String.Join(";", Find("Settings", "GroupName", u("GroupName")).Concat(Find("Settings", "GroupName", Nothing)).Select(Function(s) s("Name") & "=" & s("Value"))))
        Return DataSetOf(Reply("User", {u}, "username", "FirstName", "LastName", "LocationID", "MainUsername", "dtLogin"),
                         Reply("Permissions", Find("Permissions", "GroupName", u("GroupName")), "Name", "Flags"),
                         settings)
    End Function

    <WebMethod()>
    Public Function GetMainUserName(ByVal shortUserName As String) As String
        Dim u As DataRow = FindOne("Users", "username", shortUserName)
        If u Is Nothing Then Throw Refuse("Unknown user " & shortUserName & ".")
        Return u("MainUsername").ToString()
    End Function

    <WebMethod()>
    Public Function ReasonCodes() As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("Reasons"), "Reason"))
    End Function

    Private Function Device(ByVal uid As String) As DataRow
        Dim d As DataRow = FindOne("Devices", "DeviceUID", uid)
        If d Is Nothing Then
            d = Data.Tables("Devices").Rows.Add(uid)
            d("isBeta") = False
        End If
        Return d
    End Function

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The bins holding assets of the same part as the serial (WHName, QTY); an unknown serial is refused.</summary>
    <WebMethod()>
    Public Function GetPartLocationsBySerialNumber(ByVal serialNumber As String) As DataSet
        Return AssetPartLocations(serialNumber, -1)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsBySerialNumberAndLocation(ByVal serialNumber As String, ByVal LocationID As Integer) As DataSet
        Return AssetPartLocations(serialNumber, LocationID)
    End Function

    ''' <summary>The bins holding stock of a part (WHName, QTY over all its lots), most first.</summary>
    <WebMethod()>
    Public Function GetPartLocationsByPartNumber(ByVal partNumber As String) As DataSet
        Return PartLocations(partNumber, -1)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartNumberAndLocationID(ByVal partNumber As String, ByVal LocationID As Integer) As DataSet
        Return PartLocations(partNumber, LocationID)
    End Function

    Private Function AssetPartLocations(ByVal serial As String, ByVal locationID As Integer) As DataSet
        Dim a As DataRow = FindOne("Assets", "SerialNumber", serial)
        If a Is Nothing Then Throw Refuse("Serial number " & serial & " not found.")
        Return BinQuantities(Find("Assets", "PartID", a("PartID")).Where(Function(x) Not IsDBNull(x("WarehouseLocationID"))).Select(Function(x) New KeyValuePair(Of Integer, Decimal)(CInt(x("WarehouseLocationID")), 1D)), locationID)
    End Function

    Private Function PartLocations(ByVal partName As String, ByVal locationID As Integer) As DataSet
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        If p Is Nothing Then Return BinQuantities(New KeyValuePair(Of Integer, Decimal)() {}, locationID)
        Return BinQuantities(Find("Stock", "PartID", p("PartID")).Select(Function(s) New KeyValuePair(Of Integer, Decimal)(CInt(s("WarehouseLocationID")), CDec(s("QTY")))), locationID)
    End Function

    ''' <summary>One row (WHName, QTY) per bin of the quantities given, within the location when one is given.</summary>
    Private Function BinQuantities(ByVal held As IEnumerable(Of KeyValuePair(Of Integer, Decimal)), ByVal locationID As Integer) As DataSet
        Dim t As New DataTable("PartLocations")
        t.Columns.Add("WHName")
        t.Columns.Add("QTY", GetType(Decimal))
        For Each g In held.GroupBy(Function(x) x.Key).Select(Function(x) New With {.Bin = FindOne("Bins", "WarehouseLocationID", x.Key), .Qty = x.Sum(Function(y) y.Value)}).OrderByDescending(Function(x) x.Qty)
            If g.Qty > 0 AndAlso (locationID < 0 OrElse g.Bin("LocationID").Equals(locationID)) Then t.Rows.Add(g.Bin("WHName"), g.Qty)
        Next
        Return DataSetOf(t)
    End Function

    ' --- Order Pick ---
    ''' <summary>The asset's ID, -1 for an unknown serial number.</summary>
    <WebMethod()>
    Public Function GetAssetIDBySerialNumber(ByVal strSerialNumber As String) As Double
        Dim a As DataRow = FindOne("Assets", "SerialNumber", strSerialNumber)
        Return If(a Is Nothing, -1, CDbl(a("AssetID")))
    End Function

    ' --- Packing ---

    ''' <summary>A customer's own action. Lorsavex / WavePickBindersEmail: the binders (the orders) of the wave
    ''' pick task named in input1 are sent to the printer in input2 and logged in table BinderEmails.</summary>
    <WebMethod()>
    Public Function dynByCustomer(ByVal actionInformation As clsDynByCustomer) As DataResult
        Dim wave As String = If(actionInformation.input1, "").Trim(), printer As String = If(actionInformation.input2, "").Trim()
        If wave = "" Then Return New DataResult With {.bIsError = True, .message = "Wave Pick Number is required."}
        If printer = "" Then Return New DataResult With {.bIsError = True, .message = "Printer is required."}
        Dim w As DataRow = FindOne("Tasks", "TaskName", wave, "TaskType", "Wave Pick")
        If w Is Nothing Then Return New DataResult With {.bIsError = True, .message = "Wave pick " & wave & " not found."}
        Dim orders As List(Of String) = Find("Orders", "TaskGUID", w("GUID")).Select(Function(o) CStr(o("DocNumber"))).ToList()
        If orders.Count = 0 Then Return New DataResult With {.bIsError = True, .message = "Wave pick " & wave & " has no orders."}
        Data.Tables("BinderEmails").Rows.Add(w("TaskName"), printer, String.Join(",", orders), Now)
        Return New DataResult With {.message = orders.Count & " binder(s) of wave pick " & w("TaskName") & " (" & String.Join(", ", orders) & ") sent to " & printer & "."}
    End Function

    ' --- Check In / Out, My Tasks ---
    ''' <summary>The users of the site (UserID, Name, username); Name is the short name the USER- bins of Check In / Out carry.</summary>
    <WebMethod()>
    Public Function GetUserList() As DataSet
        Return UserList(Find("Users"))
    End Function

    <WebMethod()>
    Public Function GetUserListByLocation(ByVal LocationID As Integer) As DataSet
        Return UserList(Find("Users", "LocationID", LocationID))
    End Function

    Private Function UserList(ByVal users As IEnumerable(Of DataRow)) As DataSet
        Dim t As DataTable = Reply("Users", users.OrderBy(Function(u) CStr(u("username"))), "UserID", "username")
        t.Columns.Add("Name")
        For Each r As DataRow In t.Rows
            r("Name") = r("username")
        Next
        Return DataSetOf(t)
    End Function

    ''' <summary>The open tasks assigned to a user (by main user name); column 6 is the task's GUID.</summary>
    <WebMethod()>
    Public Function GetOpenUserTaskList(ByVal UserName As String) As DataSet
        Dim rows = Find("Tasks", "AssignedTo", UserName).Where(Function(t) Not Done(t)).OrderBy(Function(t) If(IsDBNull(t("DueDate")), Date.MaxValue, CDate(t("DueDate"))))
        Return DataSetOf(Reply("Table", rows, "TaskName", "TaskType", "Status", "Priority", "DueDate", "Notes", "GUID"))
    End Function

    Private Shared Function Done(ByVal w As DataRow) As Boolean
        Return String.Equals(Convert.ToString(w("Status")), "Completed")
    End Function

    <WebMethod()>
    Public Function GetUserTaskStatusList() As DataTable
        Return Reply("TaskStatuses", Find("TaskStatuses"), "GUID", "StatusName")
    End Function

    ''' <summary>Gives a task the status's name; "" when done, else why not.</summary>
    <WebMethod()>
    Public Function UserTaskSetStatus(ByVal TaskGUID As Guid, ByVal TaskStatusGUID As Guid) As String
        Dim t As DataRow = FindOne("Tasks", "GUID", TaskGUID)
        Dim s As DataRow = FindOne("TaskStatuses", "GUID", TaskStatusGUID)
        If t Is Nothing Then Return "Task " & TaskGUID.ToString() & " not found."
        If s Is Nothing Then Return "Task status " & TaskStatusGUID.ToString() & " not found."
        t("Status") = s("StatusName")
        t("ModifiedDate") = Now
        t("CompletedDate") = If(Done(t), CObj(Now), DBNull.Value)
        Return ""
    End Function

    ''' <summary>The records a task is about: RecordType (Transactions, Work Orders, Kit Requests), RecordID, DocNumber.</summary>
    <WebMethod()>
    Public Function UserTaskGetRelatedRecords(ByVal TaskGUID As Guid) As DataSet
        If FindOne("Tasks", "GUID", TaskGUID) Is Nothing Then Throw Refuse("Task " & TaskGUID.ToString() & " not found.")
        Return DataSetOf(Reply("Table", Find("TaskRecords", "TaskGUID", TaskGUID), "RecordType", "RecordID", "DocNumber"))
    End Function
    ' --- Lookup (attributes) ---
    <WebMethod()>
    Public Function GetAttributes2(ByVal AttributeType As String, ByVal AttributeRecordID As String) As DataSet
        Return GetAttributes3(AttributeType, AttributeRecordID, Nothing)
    End Function

    ''' <summary>The attributes of an object type with the values of one record (the detail record, else the record):
    ''' name, value and how the value is edited.</summary>
    <WebMethod()>
    Public Function GetAttributes3(ByVal AttributeType As String, ByVal AttributeRecordID As String, ByVal AttributeDetailRecordID As String) As DataSet
        Dim record As String = If(String.IsNullOrEmpty(AttributeDetailRecordID) OrElse AttributeDetailRecordID = "-1", AttributeRecordID, AttributeDetailRecordID)
        Dim t As DataTable = NewTable("Table", "AttributeID:int,Attb Name,Attb Value,AttributeDetailID:int,IsCheckBox:bool,IsDropDown:bool,ReadOnly:bool,Required:bool,ConfirmLeaveBlank:bool,DefaultAttributeValueID:int")
        For Each a As DataRow In Find("Attributes", "ObjectType", AttributeType)
            Dim d As DataRow = FindOne("AttributeDetails", "AttributeID", a("AttributeID"), "RecordID", record)
            t.Rows.Add(a("AttributeID"), a("Name"), If(d Is Nothing, Nothing, d("Value")), If(d Is Nothing, Nothing, d("AttributeDetailID")), a("IsCheckBox"), a("IsDropDown"),
                       a("ReadOnly"), a("Required"), a("ConfirmLeaveBlank"), a("DefaultAttributeValueID"))
        Next
        Return DataSetOf(t)
    End Function

    <WebMethod()>
    Public Function GetAttributeDDValues(ByVal AttributeID As Integer) As DataSet
        Return DataSetOf(Reply("Table", Find("AttributeValues", "AttributeID", AttributeID), "AttributeValueID", "ValueOption"))
    End Function

    ''' <summary>The text stored for a value: the text given, or the option chosen from the attribute's list.</summary>
    Private Shared Function AttributeText(ByVal attributeID As Integer, ByVal value As String, ByVal valueID As Integer) As Object
        If value IsNot Nothing Then Return value
        Dim v As DataRow = FindOne("AttributeValues", "AttributeValueID", valueID, "AttributeID", attributeID)
        If v Is Nothing Then Throw Refuse("Not an option of this attribute.")
        Return v("ValueOption")
    End Function

    <WebMethod()>
    Public Function AttributeDetailsValueInsert(ByVal AttributeID As Integer, ByVal RecordID As String, ByVal AttributeValue As String, ByVal AttributeValueID As Integer) As Object
        Dim a As DataRow = FindOne("Attributes", "AttributeID", AttributeID)
        If a Is Nothing Then Throw Refuse("No attribute " & AttributeID & ".")
        If a("ReadOnly").Equals(True) Then Throw Refuse(a("Name") & " is read only.")
        Dim id As Integer = NextID("AttributeDetails", "AttributeDetailID")
        Data.Tables("AttributeDetails").Rows.Add(id, AttributeID, RecordID, AttributeText(AttributeID, AttributeValue, AttributeValueID))
        Return id
    End Function

    <WebMethod()>
    Public Function AttributeDetailsValueUpdate(ByVal AttributeDetailID As Integer, ByVal AttributeValue As String, ByVal AttributeValueID As Integer) As Object
        Dim d As DataRow = FindOne("AttributeDetails", "AttributeDetailID", AttributeDetailID)
        If d Is Nothing Then Throw Refuse("No attribute value " & AttributeDetailID & ".")
        If FindOne("Attributes", "AttributeID", d("AttributeID"))("ReadOnly").Equals(True) Then Throw Refuse("This attribute is read only.")
        d("Value") = AttributeText(CInt(d("AttributeID")), AttributeValue, AttributeValueID)
        Return AttributeDetailID
    End Function

    ' --- Receiving ---
    <WebMethod()>
    Public Function GetSerialNumber(ByVal AssetID As Integer) As String
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        Return CStr(a("SerialNumber"))
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartID(ByVal partID As Double) As DataSet
        Return Receipts.PartLocations(CInt(partID), Nothing)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartIDAndLocation(ByVal partID As Double, ByVal LocationID As Integer) As DataSet
        Return Receipts.PartLocations(CInt(partID), LocationID)
    End Function

    ' --- Add and Remove Client Inventory ---
    ''' <summary>The enabled reason codes of a type (e.g. "Add Client Inventory").</summary>
    <WebMethod()>
    Public Function GetReasonCodes(ByVal ReasonCodeType As String) As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("ReasonCodes", "ReasonCodeType", ReasonCodeType, "bDisabled", False), "ReasonCodeID", "ReasonCodeTypeID", "ReasonCode", "bDisabled"))
    End Function

    ''' <summary>Adds a quantity of an item (not lot or serial) part to a bin.</summary>
    <WebMethod()>
    Public Function InsertPartQTY5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Boolean
        Dim b As DataRow = BinNamed(strWareHouselocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Item" Then Throw Refuse(p("PartName") & " is tracked by " & Kind(p).ToLower() & ", not by quantity.")
        If dblQTY <= 0 Then Throw Refuse("The quantity must be greater than 0.")
        Inventory.AddStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(dblQTY))
        Audit("Add Client Inventory", p("PartID"), b("WarehouseLocationID"), CDec(dblQTY), AuditReasonCodeID, AuditNotes)
        Return True
    End Function

    ''' <summary>Puts an asset into a bin: a new serial becomes a new asset, one out of the warehouse is re-added;
    ''' -1 when the serial is already in a bin. The proxy sends this call's parameters bare (no wrapper element).</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function AddReaddAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Double
        Dim b As DataRow = BinNamed(strWarehouseLocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Asset" Then Throw Refuse(p("PartName") & " is not a serialized part.")
        Dim sn As String = If(strSerialNumber, "").Trim()
        If sn = "." Then sn = p("PartName") & "-" & NextID("Assets", "AssetID").ToString("00000")
        Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
        If a IsNot Nothing AndAlso Not a("PartID").Equals(p("PartID")) Then Throw Refuse("Serial " & sn & " belongs to part " & PartRow(a("PartID"))("PartName") & ".")
        If a IsNot Nothing AndAlso Not IsDBNull(a("WarehouseLocationID")) Then Return -1
        If a Is Nothing Then a = Data.Tables("Assets").Rows.Add(NextID("Assets", "AssetID"), p("PartID"), sn)
        a("WarehouseLocationID") = b("WarehouseLocationID")
        Audit("Add Client Inventory", p("PartID"), b("WarehouseLocationID"), 1, AuditReasonCodeID, AuditNotes)
        Return CDbl(a("AssetID"))
    End Function

    <WebMethod()>
    Public Function RemoveClientPartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
        Dim b As DataRow = BinNamed(strWareHouseLocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Item" OrElse dblQTY <= 0 Then Return False
        TakeStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(dblQTY))
        Audit("Remove Client Inventory", p("PartID"), b("WarehouseLocationID"), -CDec(dblQTY), AuditReasonCodeID, AuditNotes)
        Return True
    End Function

    ''' <summary>Takes a quantity of one lot out of a bin; the answer is empty, or what went wrong.</summary>
    <WebMethod()>
    Public Function RemoveClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
        Try
            Dim b As DataRow = BinNamed(lotLocation)
            Dim l As DataRow = LotRow(CInt(dblPartID), lotNumber)
            If l Is Nothing OrElse OnHand(b("WarehouseLocationID"), l("PartID"), l("LotID")) = 0 Then Return "Lot '" & lotNumber & "' is not in bin " & b("WHName") & "."
            If dblQTY <= 0 Then Return "The quantity must be greater than 0."
            TakeStock(b("WarehouseLocationID"), l("PartID"), l("LotID"), CDec(dblQTY))
            Audit("Remove Client Inventory", l("PartID"), b("WarehouseLocationID"), -CDec(dblQTY), AuditReasonCodeID, AuditNotes)
            Return ""
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

    ''' <summary>Takes an asset out of the warehouse (it keeps its serial and can be re-added); False when it is in no bin.</summary>
    <WebMethod()>
    Public Function RemoveClientAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
        Dim a As DataRow = FindOne("Assets", "AssetID", assetID)
        If a Is Nothing OrElse IsDBNull(a("WarehouseLocationID")) Then Return False
        Audit("Remove Client Inventory", a("PartID"), a("WarehouseLocationID"), -1, AuditReasonCodeID, AuditNotes)
        a("WarehouseLocationID") = DBNull.Value
        Return True
    End Function

    ' --- Wave Pick ---
    ''' <summary>The user of a call that names none: the program puts the active user into its User-Agent.</summary>
    Private Function CallUser() As String
        Dim m = Text.RegularExpressions.Regex.Match(If(Context.Request.UserAgent, ""), "username=([^;)]*)")
        Return If(m.Success, m.Groups(1).Value, "")
    End Function

    Private Shared Function Result(ByVal message As String, ByVal isError As Boolean, ByVal ParamArray tables() As DataTable) As DataResult
        Return New DataResult With {.message = message, .bIsError = isError, .ds = DataSetOf(tables)}
    End Function

    Private Shared Function SplitID(ByVal w As DataRow, ByVal column As String) As Integer
        Return If(IsDBNull(w(column)), -1, CInt(w(column)))
    End Function

    Private Shared Function AtLocationCount(ByVal w As DataRow, ByVal locationID As Integer) As Integer
        If locationID <= 0 Then Return OpenOrders(w).Count
        Return Allocate(OpenOrders(w), "", locationID).Select(Function(p) p.Order).Distinct().Count()
    End Function

    ''' <summary>The waves the caller started and did not finish (table WaveCurrent), with the zones and the pick cart.</summary>
    Private Function Current(ByVal guid As Guid?, ByVal locationID As Integer) As DataResult
        Dim rows As New List(Of Object())
        For Each c As DataRow In Find("WaveCurrent", "UserName", CallUser())
            Dim w As DataRow = Wave(CType(c("TaskGUID"), Guid))
            If w Is Nothing OrElse Done(w) OrElse (guid.HasValue AndAlso Not guid.Value.Equals(c("TaskGUID"))) Then Continue For
            If locationID > 0 AndAlso AtLocationCount(w, locationID) = 0 Then Continue For
            Dim cart As DataRow = FindOne("Bins", "WarehouseLocationID", c("PickCart_WarehouseLocationID"))
            rows.Add({w("GUID"), w("TaskName"), OpenOrders(w).Count, AtLocationCount(w, locationID), c("BinZoneIDs"), c("PickCart_WarehouseLocationID"), If(cart Is Nothing, Nothing, cart("WHName"))})
        Next
        Return Result(Nothing, False, TableOf("Table", "GUID:Guid,TaskName,UnfinishedOrderCount:Int32,UnfinishedOrderCountAtLocation:Int32,BinZoneIDs,PickCart_WarehouseLocationID:Int32,PickCart_WHName", rows))
    End Function

    <WebMethod()>
    Public Function WavePick_Current() As DataResult
        Return Current(Nothing, 0)
    End Function

    <WebMethod()>
    Public Function WavePick_CurrentAtLocation(ByVal LocationID As Integer) As DataResult
        Return Current(Nothing, LocationID)
    End Function

    <WebMethod()>
    Public Function WavePick_Current3(ByVal TaskGUID As Guid) As DataResult
        Return Current(TaskGUID, 0)
    End Function

    <WebMethod()>
    Public Function WavePick_CurrentAtLocation3(ByVal LocationID As Integer, ByVal TaskGUID As Guid) As DataResult
        Return Current(TaskGUID, LocationID)
    End Function

    ''' <summary>A wave by its name; a name that is no wave is refused.</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_GetByName(ByVal WavePickName As String) As DataResult
        Dim w As DataRow = FindOne("Tasks", "TaskName", If(WavePickName, "").Trim(), "TaskType", "Wave Pick")
        If w Is Nothing Then Return Result(String.Format("Wave ""{0}"" not found.", WavePickName), True)
        Return Result(Nothing, False, Reply("Table", {w}, "GUID", "TaskName", "AcrossUsers_WavePickingSplitMethodID", "AcrossUsers_WavePickingSplitMethodName", "AcrossTotes_WavePickingSplitMethodID"))
    End Function

    Private Function OpenWaves(ByVal locationID As Integer) As DataSet
        Dim rows = Find("Tasks", "TaskType", "Wave Pick").Where(Function(w) Not Done(w) AndAlso AtLocationCount(w, locationID) > 0).OrderBy(Function(w) CDate(w("CreatedDate")))
        Return DataSetOf(TableOf("Table", "TaskName,UnfinishedOrderCount:Int32,UnfinishedOrderCountAtLocation:Int32", rows.Select(Function(w) New Object() {w("TaskName"), OpenOrders(w).Count, AtLocationCount(w, locationID)})))
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindWaves() As DataSet
        Return OpenWaves(0)
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindWavesAtLocation(ByVal LocationID As Integer) As DataSet
        Return OpenWaves(LocationID)
    End Function

    Private Function CompletedWaves(ByVal locationID As Integer) As DataSet
        Dim rows = Find("Tasks", "TaskType", "Wave Pick", "Status", "Completed").Where(Function(w) locationID <= 0 OrElse w("LocationID").Equals(locationID)).OrderByDescending(Function(w) CDate(w("CompletedDate")))
        Return DataSetOf(TableOf("Table", "WaveNumber,OrderCount:Int32,WaveCompletedDate:DateTime", rows.Select(Function(w) New Object() {w("TaskName"), Find("Orders", "TaskGUID", w("GUID")).Count, w("CompletedDate")})))
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindCompletedWaves() As DataSet
        Return CompletedWaves(0)
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindCompletedWavesAtLocation(ByVal LocationID As Integer) As DataSet
        Return CompletedWaves(LocationID)
    End Function

    Private Function AllWaves(ByVal locationID As Integer) As DataSet
        Dim rows = Find("Tasks", "TaskType", "Wave Pick").Where(Function(w) locationID <= 0 OrElse w("LocationID").Equals(locationID))
        Return DataSetOf(Reply("Table", rows, "TaskName", "ModifiedDate", "CreatedDate"))
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindAll() As DataSet
        Return AllWaves(0)
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindAllAtLocation(ByVal LocationID As Integer) As DataSet
        Return AllWaves(LocationID)
    End Function

    ''' <summary>Zones the other pickers of the wave have taken (their WaveCurrent rows).</summary>
    Private Function TakenZones(ByVal guid As Guid) As List(Of Integer)
        Return Find("WaveCurrent", "TaskGUID", guid).Where(Function(c) Not String.Equals(CStr(c("UserName")), CallUser(), StringComparison.OrdinalIgnoreCase)).
            SelectMany(Function(c) Convert.ToString(c("BinZoneIDs")).Split(","c)).Where(Function(z) z.Trim() <> "").Select(Function(z) CInt(z)).ToList()
    End Function

    ''' <summary>The zones whose bins hold stock for the wave's open lines and that no other picker has taken.</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_FindAvailableZones(ByVal TaskGUID As Guid) As DataSet
        Dim w As DataRow = Wave(TaskGUID)
        If w Is Nothing Then Throw Refuse("Wave not found.")
        Dim taken As List(Of Integer) = TakenZones(TaskGUID)
        Dim ids = OpenOrders(w).SelectMany(Function(o) OpenLines(o)).Select(Function(l) CInt(l("PartID"))).Distinct().SelectMany(Function(p) SourcesOf(p, New List(Of Integer), 0, Nothing)).
            Where(Function(s) Not IsDBNull(s.Bin("BinZoneID"))).Select(Function(s) CInt(s.Bin("BinZoneID"))).Distinct().Where(Function(z) Not taken.Contains(z)).OrderBy(Function(z) z)
        Return DataSetOf(Reply("Table", ids.Select(Function(z) FindOne("BinZones", "BinZoneID", z)), "BinZoneID", "Name"))
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_CheckZones(ByVal TaskGUID As Guid, ByVal BinZoneIDs As String) As DataSet
        Dim taken As List(Of Integer) = TakenZones(TaskGUID)
        Dim ids = If(BinZoneIDs, "").Split(","c).Where(Function(z) z.Trim() <> "").Select(Function(z) CInt(z)).Where(Function(z) taken.Contains(z))
        Return DataSetOf(Reply("Table", ids.Select(Function(z) FindOne("BinZones", "BinZoneID", z)), "BinZoneID", "Name"))
    End Function

    Private Function BinsOfType(ByVal type As String, ByVal locationID As Integer) As IEnumerable(Of DataRow)
        Return Find("Bins").Where(Function(b) IsType(b, type) AndAlso (locationID <= 0 OrElse b("LocationID").Equals(locationID)))
    End Function

    ''' <summary>Pick carts that no other picker has on a wave.</summary>
    Private Function Carts(ByVal locationID As Integer) As DataResult
        Dim inUse = Find("WaveCurrent").Where(Function(c) Not String.Equals(CStr(c("UserName")), CallUser(), StringComparison.OrdinalIgnoreCase)).Select(Function(c) c("PickCart_WarehouseLocationID")).ToList()
        Return Result(Nothing, False, Reply("Table", BinsOfType("Pick Cart", locationID).Where(Function(b) Not inUse.Contains(b("WarehouseLocationID"))), "WarehouseLocationID", "WHName"))
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_Carts() As DataResult
        Return Carts(0)
    End Function

    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function WavePick_Carts2(ByVal LocationID As Integer) As DataResult
        Return Carts(LocationID)
    End Function

    ''' <summary>Totes on no pick cart.</summary>
    Private Function FreeTotes(ByVal locationID As Integer) As DataResult
        Return Result(Nothing, False, Reply("Table", BinsOfType("Tote", locationID).Where(Function(b) FindOne("CartTotes", "Tote_WarehouseLocationID", b("WarehouseLocationID")) Is Nothing), "WarehouseLocationID", "WHName"))
    End Function

    <WebMethod()>
    Public Function WavePick_Totes() As DataResult
        Return FreeTotes(0)
    End Function

    <WebMethod()>
    Public Function WavePick_Totes2(ByVal LocationID As Integer) As DataResult
        Return FreeTotes(LocationID)
    End Function

    <WebMethod()>
    Public Function WavePick_TotesCount(ByVal PickCartWarehouseLocationID As Integer) As Integer
        Return Find("CartTotes", "PickCart_WarehouseLocationID", PickCartWarehouseLocationID).Count
    End Function

    <WebMethod()>
    Public Function WavePick_PickCartClearTotes(ByVal PickCartWarehouseLocationID As Integer) As DataResult
        For Each t As DataRow In Find("CartTotes", "PickCart_WarehouseLocationID", PickCartWarehouseLocationID)
            Data.Tables("CartTotes").Rows.Remove(t)
        Next
        Return Result(Nothing, False)
    End Function

    <WebMethod()>
    Public Function WavePick_PickCartAddTote(ByVal PickCart_WarehouseLocationID As Integer, ByVal Tote_WarehouseLocationID As Integer) As DataResult
        Dim tote As DataRow = FindOne("Bins", "WarehouseLocationID", Tote_WarehouseLocationID)
        If tote Is Nothing OrElse Not IsType(tote, "Tote") Then Return Result("That bin is not a tote.", True)
        If FindOne("CartTotes", "Tote_WarehouseLocationID", Tote_WarehouseLocationID) IsNot Nothing Then Return Result(String.Format("Tote {0} is already on a pick cart.", tote("WHName")), True)
        Data.Tables("CartTotes").Rows.Add(PickCart_WarehouseLocationID, Tote_WarehouseLocationID)
        Return Result(Nothing, False)
    End Function

    ''' <summary>What the caller picks of the wave: the open orders (across totes: those with a tote on the cart, each
    ''' open order without one getting a free tote of the cart) served from the stock in the zones and at the location.</summary>
    Private Function PicksOf(ByVal w As DataRow, ByVal zones As String, ByVal cart As Integer, ByVal locationID As Integer, ByRef message As String, ByRef isError As Boolean) As List(Of Pick)
        Dim orders As List(Of DataRow) = OpenOrders(w)
        If orders.Count = 0 Then
            message = String.Format("No orders left to pick in wave {0}.", w("TaskName"))
            Return New List(Of Pick)
        End If
        If SplitID(w, "AcrossTotes_WavePickingSplitMethodID") > 0 Then
            Dim onCart As List(Of String) = Find("CartTotes", "PickCart_WarehouseLocationID", cart).Select(Function(t) CStr(FindOne("Bins", "WarehouseLocationID", t("Tote_WarehouseLocationID"))("WHName"))).ToList()
            Dim busy = Function(t As String) Find("Orders", "ToteBinName", t).Any(Function(o) OpenLines(o).Count > 0)
            For Each o As DataRow In orders.Where(Function(x) Not onCart.Contains(Convert.ToString(x("ToteBinName")))).ToList()
                Dim free As String = onCart.FirstOrDefault(Function(t) Not busy(t))
                If free IsNot Nothing Then o("ToteBinName") = free
            Next
            orders = orders.Where(Function(o) onCart.Contains(Convert.ToString(o("ToteBinName")))).ToList()
            If orders.Count = 0 Then
                message = String.Format("No free totes on this pick cart for wave {0}. Please add totes.", w("TaskName"))
                isError = True
                Return New List(Of Pick)
            End If
        End If
        Dim picks As List(Of Pick) = Allocate(orders, zones, locationID)
        If picks.Count = 0 Then message = String.Format("No inventory left to pick{0} for wave {1}.", If(String.IsNullOrEmpty(zones), "", " in your zones"), w("TaskName"))
        Return picks
    End Function

    ''' <summary>The pick list of a wave for the caller: table 0 one row per stock (and tote) with what to pick there,
    ''' table 1 the order lines behind each, table 2 (unless excluded) what has been picked. Saving records the caller's
    ''' zones and pick cart as the wave's current pick.</summary>
    Private Function Retrieve(ByVal guid As Guid, ByVal zones As String, ByVal cart As Integer, ByVal locationID As Integer, ByVal save As Boolean, ByVal withPicked As Boolean) As DataResult
        Dim w As DataRow = Wave(guid)
        If w Is Nothing Then Return Result("Wave not found.", True)
        If save Then
            Dim c As DataRow = FindOne("WaveCurrent", "TaskGUID", guid, "UserName", CallUser())
            If c Is Nothing Then c = Data.Tables("WaveCurrent").Rows.Add(guid, CallUser())
            c("BinZoneIDs") = If(CObj(zones), DBNull.Value)
            c("PickCart_WarehouseLocationID") = cart
            If Not Done(w) Then w("Status") = "In Progress"
            w("ModifiedDate") = Now
        End If
        Dim message As String = Nothing, isError As Boolean
        Dim picks As List(Of Pick) = PicksOf(w, zones, cart, locationID, message, isError)
        Dim byTote As Boolean = SplitID(w, "AcrossTotes_WavePickingSplitMethodID") > 0
        Dim totals = picks.GroupBy(Function(p) Tuple.Create(p.Src, If(byTote, p.Tote, ""))).
            OrderBy(Function(g) CStr(g.Key.Item1.Bin("WHName"))).ThenBy(Function(g) CStr(g.Key.Item1.Part("PartName"))).
            Select(Function(g) New Object() {g.Key.Item1.Bin("WHName"), g.Key.Item1.Bin("WarehouseLocationID"), g.Key.Item1.Part("PartID"), g.Key.Item1.Part("PartName"),
                                             g.Key.Item1.Part("Description"), g.Sum(Function(p) p.Qty), g.Key.Item1.Available, g.Key.Item1.Part("IsSerialized"), g.Key.Item1.Part("IsLot"),
                                             g.Key.Item1.Part("UPC"), Nothing, Nothing, If(g.Key.Item1.Lot Is Nothing, Nothing, g.Key.Item1.Lot("LotNumber")), g.Key.Item2})
        Dim details = picks.GroupBy(Function(p) Tuple.Create(p.Src.Bin, p.Line, If(byTote, p.Tote, ""))).
            Select(Function(g) New Object() {g.Key.Item1("WarehouseLocationID"), g.Key.Item2("PartID"), g.Key.Item3, g.Key.Item1("WHName"),
                                             g.Sum(Function(p) p.Qty), g.Key.Item2("DocumentID"), g.Key.Item2("DocumentDetailID")})
        Dim tables As New List(Of DataTable) From {
            TableOf("Table", "Bin,WarehouseLocationID:Int32,PartID:Int32,PartName,PartDescription,QTYRequired:Decimal,QTYAvailable:Decimal,RequiresSerialNumber:Boolean,RequiresLot:Boolean,Custom2,Custom3,Custom4,LotNumber,ToteBinName", totals),
            TableOf("Table1", "WarehouseLocationID:Int32,PartID:Int32,ToteBinName,Bin,QTYRequired:Decimal,DocumentID:Int32,DocumentDetailID:Int32", details)}
        If withPicked Then
            Dim picked = Find("Orders", "TaskGUID", guid).SelectMany(Function(o) Find("OrderLines", "DocumentID", o("DocumentID")).SelectMany(Function(l) Find("OrderPicks", "DocumentDetailID", l("DocumentDetailID")).
                Select(Function(pl) New Object() {o("DocNumber"), FindOne("Parts", "PartID", pl("PartID"))("PartName"), pl("QTY"),
                                                  If(IsDBNull(pl("LotID")), Nothing, FindOne("Lots", "LotID", pl("LotID"))("LotNumber")), pl("SerialNumber"),
                                                  If(IsDBNull(pl("AtWarehouseLocationID")), Nothing, FindOne("Bins", "WarehouseLocationID", pl("AtWarehouseLocationID"))("WHName")),
                                                  pl("ToteBinName"), "Table2|DocNumber:Order:50,PartName:Part:60,QTY:Qty:30,LotNumber:Lot:45,SerialNumber:SN:50,Bin:Bin:50,ToteBinName:Tote:50"})))
            tables.Add(TableOf("Table2", "DocNumber,PartName,QTY:Decimal,LotNumber,SerialNumber,Bin,ToteBinName,GridFormat", picked))
        End If
        Return Result(message, isError, tables.ToArray())
    End Function

    <WebMethod()>
    Public Function WavePick_Retrieve(ByVal TaskGUID As Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean) As DataResult
        Return Retrieve(TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, 0, bSaveWavePickCurrent, True)
    End Function

    <WebMethod()>
    Public Function WavePick_Retrieve_AtLocation(ByVal TaskGUID As Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
        Return Retrieve(TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, LocationID, bSaveWavePickCurrent, True)
    End Function

    <WebMethod()>
    Public Function WavePick_Retrieve_ExcludeTable2(ByVal TaskGUID As Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal bSaveWavePickCurrent As Boolean) As DataResult
        Return Retrieve(TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, 0, bSaveWavePickCurrent, False)
    End Function

    <WebMethod()>
    Public Function WavePick_Retrieve_AtLocation_ExcludeTable2(ByVal TaskGUID As Guid, ByVal BinZoneIDs As String, ByVal PickCartWarehouseLocationID As Integer, ByVal bReloadCurrent As Boolean, ByVal LocationID As Integer, ByVal bSaveWavePickCurrent As Boolean) As DataResult
        Return Retrieve(TaskGUID, BinZoneIDs, PickCartWarehouseLocationID, LocationID, bSaveWavePickCurrent, False)
    End Function

    ''' <summary>The picks of one row of the pick list (bin, part, and tote when picking across totes).</summary>
    Private Function RowPicks(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal input As WavePickRetrieveInput) As List(Of Pick)
        Dim w As DataRow = Wave(input.TaskGUID)
        If w Is Nothing Then Throw Refuse("Wave not found.")
        Return PicksOf(w, input.BinZoneIds, input.PickCartWarehouseLocationID, input.LocationID, Nothing, False).
            Where(Function(p) p.Src.Bin("WarehouseLocationID").Equals(rowTotal.WarehouseLocationID) AndAlso p.Line("PartID").Equals(rowTotal.PartID) AndAlso
                      (Not bUsingTotes OrElse p.Tote = rowTotal.ToteBinName)).ToList()
    End Function

    Private Function SaveResult(ByVal r As ItemLotPickResult, ByVal input As WavePickRetrieveInput) As WavePickSaveResult
        Return New WavePickSaveResult With {.pickResult = r, .retrieveWaveDataResult = Retrieve(input.TaskGUID, input.BinZoneIds, input.PickCartWarehouseLocationID, input.LocationID, input.bSaveWavePickCurrent, False)}
    End Function

    ''' <summary>Picks an amount of a part from a bin onto the wave's order lines in turn; more than the row asks is refused.</summary>
    <WebMethod()>
    Public Function WavePick_SaveItems(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal totalQtyPicking As Decimal, ByVal bRequireLocationID As Boolean, ByVal LocationID As Integer, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput) As WavePickSaveResult
        Dim picks As List(Of Pick) = RowPicks(rowTotal, bUsingTotes, retrieveInput).Where(Function(p) Not bRequireLocationID OrElse p.Src.Bin("LocationID").Equals(LocationID)).ToList()
        Dim need As Decimal = picks.Sum(Function(p) p.Qty)
        Dim r As New ItemLotPickResult
        If totalQtyPicking <= 0 OrElse totalQtyPicking > need Then
            r.Message = String.Format("Only {0} to pick of this part in this bin.", need)
        Else
            Dim left As Decimal = totalQtyPicking
            For Each p As Pick In picks
                Dim q As Decimal = Math.Min(left, p.Qty)
                If q > 0 Then Take(p, q, Nothing, UserName, PickCartWarehouseLocationID, If(bUsingTotes, p.Tote, Nothing))
                left -= q
            Next
            r.QTYPicked = totalQtyPicking
        End If
        Return SaveResult(r, retrieveInput)
    End Function

    ''' <summary>Picks one asset by its serial number; it must be of the row's part and in the row's bin.</summary>
    <WebMethod()>
    Public Function WavePick_SaveAsset(ByVal rowTotal As WavePickRowTotal, ByVal bUsingTotes As Boolean, ByVal SerialNumber As String, ByVal UserName As String, ByVal PickCartWarehouseLocationID As Integer, ByVal retrieveInput As WavePickRetrieveInput) As WavePickSaveResult
        Dim a As DataRow = FindOne("Assets", "SerialNumber", If(SerialNumber, "").Trim())
        Dim picks As List(Of Pick) = RowPicks(rowTotal, bUsingTotes, retrieveInput)
        Dim r As New ItemLotPickResult
        If a Is Nothing Then
            r.Message = String.Format("Serial number {0} not found", SerialNumber)
        ElseIf Not a("PartID").Equals(rowTotal.PartID) OrElse Not a("WarehouseLocationID").Equals(rowTotal.WarehouseLocationID) Then
            r.Message = String.Format("Serial number {0} is not this part in this bin", SerialNumber)
        ElseIf picks.Count = 0 Then
            r.Message = "Nothing left to pick of this part in this bin"
        Else
            Take(picks(0), 1, a, UserName, PickCartWarehouseLocationID, If(bUsingTotes, picks(0).Tote, Nothing))
            r.QTYPicked = 1
        End If
        Return SaveResult(r, retrieveInput)
    End Function

    ''' <summary>Puts a pick (a lot picked on an order line) on the pick cart, in a tote.</summary>
    <WebMethod()>
    Public Sub WavePick_SetBinOnPickLine(ByVal DocumentLineItemID As Integer, ByVal PickCart_WarehouseLocationID As Integer, ByVal ToteBinName As String)
        Dim pl As DataRow = FindOne("OrderPicks", "PickID", DocumentLineItemID)
        If pl Is Nothing Then Throw Refuse("No pick " & DocumentLineItemID & ".")
        pl("AtWarehouseLocationID") = PickCart_WarehouseLocationID
        pl("ToteBinName") = If(CObj(ToteBinName), DBNull.Value)
    End Sub

    ''' <summary>Ends the caller's pick of a wave; a wave with nothing left to pick is complete.</summary>
    Private Function Finish(ByVal guid As Guid) As DataResult
        Dim w As DataRow = Wave(guid)
        If w Is Nothing Then Return Result("Wave not found.", True)
        For Each c As DataRow In Find("WaveCurrent", "TaskGUID", guid, "UserName", CallUser())
            Data.Tables("WaveCurrent").Rows.Remove(c)
        Next
        If OpenOrders(w).Count > 0 Then Return Result(Nothing, False)
        w("Status") = "Completed"
        w("CompletedDate") = Now
        Return Result(String.Format("Wave {0} is complete.", w("TaskName")), False)
    End Function

    <WebMethod()>
    Public Function WavePick_Finish(ByVal TaskGUID As Guid) As DataResult
        Return Finish(TaskGUID)
    End Function

    <WebMethod()>
    Public Function WavePick_FinishAtLocation(ByVal TaskGUID As Guid, ByVal LocationID As Integer) As DataResult
        Return Finish(TaskGUID)
    End Function

    ''' <summary>Moves what is picked onto a pick cart to a bin and takes the totes off the cart.</summary>
    Private Sub MoveTotes(ByVal cart As Integer, ByVal binTo As String, ByVal locationID As Integer)
        Dim b As DataRow = Waves.Bin(binTo)
        If b Is Nothing OrElse (locationID > 0 AndAlso Not b("LocationID").Equals(locationID)) Then Throw Refuse(String.Format("Bin {0} does not exist.", binTo))
        For Each pl As DataRow In Find("OrderPicks", "AtWarehouseLocationID", cart)
            pl("AtWarehouseLocationID") = b("WarehouseLocationID")
        Next
        WavePick_PickCartClearTotes(cart)
    End Sub

    <WebMethod()>
    Public Sub WavePick_MoveTotes(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String)
        MoveTotes(PickCartWarehouseLocationID, BinTo, 0)
    End Sub

    <WebMethod()>
    Public Sub WavePick_MoveTotesAtLocation(ByVal PickCartWarehouseLocationID As Integer, ByVal BinTo As String, ByVal LocationID As Integer)
        MoveTotes(PickCartWarehouseLocationID, BinTo, LocationID)
    End Sub

    <WebMethod()>
    Public Function WavePick_GetOrderCount(ByVal TaskGUID As Guid) As Integer
        Dim w As DataRow = Wave(TaskGUID)
        If w Is Nothing Then Throw Refuse("Wave not found.")
        Return OpenOrders(w).Count
    End Function

    <WebMethod()>
    Public Function GetTaskNameByGUID(ByVal TaskGUID As Guid) As String
        Dim t As DataRow = FindOne("Tasks", "GUID", TaskGUID)
        If t Is Nothing Then Throw Refuse("Task not found.")
        Return CStr(t("TaskName"))
    End Function

    ''' <summary>The queues a user may join (table QueueUsers); the ID as text, as GetAvailibleBinTypes gives its IDs.</summary>
    <WebMethod()>
    Public Function Queues_GetByCustomer(ByVal UserName As String) As DataSet
        Return DataSetOf(TableOf("Table", "TSGroupID,GroupName", Find("QueueUsers", "username", UserName).Select(Function(q) FindOne("Queues", "TSGroupID", q("TSGroupID"))).
                                    Select(Function(q) New Object() {CStr(q("TSGroupID")), q("GroupName")})))
    End Function

    Private Function Membership(ByVal userName As String, ByVal queueName As String) As DataRow
        Dim q As DataRow = FindOne("Queues", "GroupName", queueName)
        Dim m As DataRow = If(q Is Nothing, Nothing, FindOne("QueueUsers", "username", userName, "TSGroupID", q("TSGroupID")))
        If m Is Nothing Then Throw Refuse(String.Format("{0} is not a member of queue ""{1}"".", userName, queueName))
        Return m
    End Function

    <WebMethod()>
    Public Function Queues_SetQueue(ByVal UserName As String, ByVal QueueName As String) As Boolean
        Dim m As DataRow = Membership(UserName, QueueName)
        For Each o As DataRow In Find("QueueUsers", "username", UserName)
            o("IsCurrent") = o Is m
        Next
        Return True
    End Function

    <WebMethod()>
    Public Function Queues_RemoveFromQueue(ByVal UserName As String, ByVal QueueName As String) As Boolean
        For Each o As DataRow In Find("QueueUsers", "username", UserName, "IsCurrent", True)
            o("IsCurrent") = False
        Next
        Return True
    End Function

    ''' <summary>The name of the next wave of the user's queue that still has something to pick and that no other
    ''' picker is on (empty when there is none); a queue the user is not in is refused.</summary>
    <WebMethod()>
    Public Function Queues_NewWaveOnly(ByVal UserName As String, ByVal QueueName As String) As String
        Dim m As DataRow = Membership(UserName, QueueName)
        If Not m("IsCurrent").Equals(True) Then Throw Refuse(String.Format("{0} is not in queue ""{1}"" now.", UserName, QueueName))
        Dim w As DataRow = Find("Tasks", "TaskType", "Wave Pick", "QueueID", m("TSGroupID")).Where(Function(t) Not Done(t) AndAlso OpenOrders(t).Count > 0 AndAlso
                              Find("WaveCurrent", "TaskGUID", t("GUID")).All(Function(c) String.Equals(CStr(c("UserName")), UserName, StringComparison.OrdinalIgnoreCase))).
                              OrderBy(Function(t) CDate(t("CreatedDate"))).FirstOrDefault()
        Return If(w Is Nothing, "", CStr(w("TaskName")))
    End Function

    ' --- Work Orders, Build Kits, Break Kits ---
    ''' <summary>Takes kits (of a kit part kept by quantity) out of a bin to break them down.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Item(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String) As Boolean
        Return BreakKit(dblPartID, strWareHouseLocation, Nothing, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Master_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal Username As String) As Boolean
        Return BreakKit(dblPartID, strWareHouseLocation, CInt(ClientLocationID), dblQTY)
    End Function

    ''' <summary>Takes kits of one lot (of a kit part kept by lot) out of a bin to break them down; empty when done,
    ''' else why not.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
        Return BreakKitLot(dblPartID, lotLocation, Nothing, lotNumber, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Master_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
        Return BreakKitLot(dblPartID, lotLocation, CInt(ClientLocationID), lotNumber, dblQTY)
    End Function

    ''' <summary>Takes a serialized kit out of its bin to break it down; False when it is no kit or in no bin.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Asset(ByVal assetID As Integer, ByVal Username As String) As Boolean
        Dim a As DataRow = FindOne("Assets", "AssetID", assetID)
        If a Is Nothing OrElse IsDBNull(a("WarehouseLocationID")) OrElse FindOne("KitParts", "KitPartID", a("PartID")) Is Nothing Then Return False
        a("WarehouseLocationID") = DBNull.Value
        Return True
    End Function

    ''' <summary>Puts a component (kept by quantity) of a broken kit into a bin.</summary>
    <WebMethod()>
    Public Function KitBreak_Child_Item(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
        Return PutBack(dblPartID, strWareHouselocation, Nothing, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Child_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
        Return PutBack(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblQTY)
    End Function

    ''' <summary>Puts a serialized component of a broken kit into a bin (a new asset for a new serial); its AssetID, -1
    ''' when the serial is already in a bin. The proxy sends this call's parameters bare.</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function KitBreak_Child_Asset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal userName As String) As Double
        Return PutBackAsset(dblPartID, strSerialNumber, strWarehouseLocation, Nothing)
    End Function

    <WebMethod()>
    Public Function KitBreak_Child_Asset_AtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal userName As String) As Double
        Return PutBackAsset(dblPartID, strSerialNumber, strWarehouseLocation, CInt(ClientLocationID))
    End Function

    Private Function BreakKit(ByVal kitPartID As Double, ByVal bin As String, ByVal locationID As Integer?, ByVal qty As Double) As Boolean
        Dim b As DataRow = BinIn(bin, locationID)
        Dim p As DataRow = PartRow(kitPartID)
        If FindOne("KitParts", "KitPartID", p("PartID")) Is Nothing Then Throw Refuse(p("PartName") & " is not a kit.")
        If Kind(p) <> "Item" OrElse qty <= 0 Then Return False
        TakeStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(qty))
        Return True
    End Function

    Private Function BreakKitLot(ByVal kitPartID As Double, ByVal bin As String, ByVal locationID As Integer?, ByVal lotNumber As String, ByVal qty As Double) As String
        Try
            Dim b As DataRow = BinIn(bin, locationID)
            Dim p As DataRow = PartRow(kitPartID)
            If FindOne("KitParts", "KitPartID", p("PartID")) Is Nothing OrElse Kind(p) <> "Lot" Then Return p("PartName") & " is no kit kept by lot."
            Dim l As DataRow = LotRow(p("PartID"), lotNumber)
            If l Is Nothing Then Return "Lot " & lotNumber & " of " & p("PartName") & " does not exist."
            If qty <= 0 Then Return "The quantity must be greater than 0."
            TakeStock(b("WarehouseLocationID"), p("PartID"), l("LotID"), CDec(qty))
            Return ""
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

    Private Function PutBack(ByVal partID As Double, ByVal bin As String, ByVal locationID As Integer?, ByVal qty As Double) As Boolean
        Dim b As DataRow = BinIn(bin, locationID)
        Dim p As DataRow = PartRow(partID)
        If Kind(p) <> "Item" OrElse qty <= 0 Then Return False
        Inventory.AddStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(qty))
        Return True
    End Function

    Private Function PutBackAsset(ByVal partID As Double, ByVal serial As String, ByVal bin As String, ByVal locationID As Integer?) As Double
        Dim b As DataRow = BinIn(bin, locationID)
        Dim p As DataRow = PartRow(partID)
        If Kind(p) <> "Asset" Then Throw Refuse(p("PartName") & " is not a serialized part.")
        Dim sn As String = If(serial, "").Trim()
        If sn = "" Then Throw Refuse("A serial number is needed.")
        Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
        If a IsNot Nothing AndAlso Not a("PartID").Equals(p("PartID")) Then Throw Refuse("Serial " & sn & " belongs to part " & PartRow(a("PartID"))("PartName") & ".")
        If a IsNot Nothing AndAlso Not IsDBNull(a("WarehouseLocationID")) Then Return -1
        If a Is Nothing Then a = Data.Tables("Assets").Rows.Add(NextID("Assets", "AssetID"), p("PartID"), sn)
        a("WarehouseLocationID") = b("WarehouseLocationID")
        Return CDbl(a("AssetID"))
    End Function
End Class

Public Class ExtraClientInfo
    Public DeviceUID As String
    Public CurrentVersion As String
End Class

Public Class ExtraServerInfo
    Public isBeta As Boolean
End Class

Public Enum InstanceType
    Lorsavex
End Enum

Public Enum ActionType
    WavePickBindersEmail
End Enum

Public Class clsDynByCustomer
    Public instance As InstanceType
    Public type As ActionType
    Public input1 As String
    Public input2 As String
End Class

Public Class DataResult
    Public message As String
    Public bIsError As Boolean
    Public ds As DataSet
End Class
' --- Wave Pick ---
Public Class WavePickRetrieveInput
    Public TaskGUID As Guid
    Public BinZoneIds As String
    Public PickCartWarehouseLocationID As Integer
    Public bReloadCurrent As Boolean
    Public LocationID As Integer
    Public bSaveWavePickCurrent As Boolean
End Class

Public Class WavePickRowTotal
    Public WarehouseLocationID As Integer
    Public PartID As Integer
    Public ToteBinName As String
End Class

Public Enum LotResultType
    Success
    ErrorNoRefresh
    ErrorRefresh
End Enum

Public Class ItemLotPickResult
    Public Message As String
    Public QTYPicked As Decimal
    Public lotResult As LotResultType
End Class

Public Class WavePickSaveResult
    Public pickResult As ItemLotPickResult
    Public retrieveWaveDataResult As DataResult
End Class
