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
