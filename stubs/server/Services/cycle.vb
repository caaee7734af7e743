' Stand-in for the cycle web service (proxy: 004_melviRel/src/WELMETEC_Cycle). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/cycle.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle")>
Public Class cycle
    Inherits WebService

    ' --- Blind, Technical and Guided Count ---
    ' A count (CycleCounts) of one bin has a detail per part (CycleCountDetails: QTYFound, or found lots/serials in
    ' CycleCountFound). Expected quantities are what the bin holds now. Closing the count books a surplus into the bin
    ' and reports a shortage to Not Found review (warehouse.GetPartsNotFound). Guided counts are tasks (GuidedCounts)
    ' whose records (GuidedCountRecords) name a bin or a part to count in every bin that holds it.

    <WebMethod()>
    Public Function CreateCycleCount(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean) As SimpleResult
        Return NewCount(Bin, Username, bBlind, Nothing, Nothing)
    End Function

    <WebMethod()>
    Public Function CreateCycleCountWithTask(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As Guid) As SimpleResult
        Return NewCount(Bin, Username, bBlind, TaskGUID, Nothing)
    End Function

    <WebMethod()>
    Public Function CreateCycleCountWithTask2(ByVal Bin As String, ByVal Username As String, ByVal bBlind As Boolean, ByVal TaskGUID As Guid, ByVal PartIDs() As String) As SimpleResult
        Return NewCount(Bin, Username, bBlind, TaskGUID, If(PartIDs, New String() {}).Select(Function(p) CInt(p)).ToList())
    End Function

    <WebMethod()>
    Public Function GetLastCycleCount(ByVal Bin As String, ByVal bBlind As Boolean) As SimpleResult
        Dim b As DataRow = FindOne("Bins", "WHName", If(Bin, "").Trim())
        If b Is Nothing Then Return Fail(-1, "Bin '" & Bin & "' does not exist.")
        Dim c As DataRow = Find("CycleCounts", "WarehouseLocationID", b("WarehouseLocationID"), "bBlind", bBlind, "Status", "Open", "TaskGUID", Nothing).LastOrDefault()
        If c Is Nothing Then Return Fail(0, "There is no open cycle count for bin " & b("WHName") & ".")
        Return CountResult(c)
    End Function

    <WebMethod()>
    Public Function GetCycleCount(ByVal CycleCountID As Integer) As SimpleResult
        Dim c As DataRow = FindOne("CycleCounts", "CycleCountID", CycleCountID)
        Return If(c Is Nothing, Fail(-1, "Unknown cycle count " & CycleCountID & "."), CountResult(c))
    End Function

    <WebMethod()>
    Public Function GetCycleCountByID(ByVal CycleCountID As Integer) As SimpleResult
        Return GetCycleCount(CycleCountID)
    End Function

    ''' <summary>The counted quantity of a part (by name or UPC), replacing an earlier one.</summary>
    <WebMethod()>
    Public Function AddBlindDetail2(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double) As SimpleResult
        Dim c As DataRow = FindOne("CycleCounts", "CycleCountID", CycleCountID)
        If Not Editable(c) Then Return Fail(-3, "Cycle count " & CycleCountID & " is not open.")
        Dim p As DataRow = PartByText(Part)
        If p Is Nothing Then Return Fail(-1, "Invalid part number '" & Part & "'.")
        If Qty < 0 Then Return Fail(-2, "Invalid quantity " & Qty & ".")
        Dim d As DataRow = Detail(c, p)
        d("QTYFound") = CDec(Qty)
        Return New SimpleResult With {.bSuccess = True, .Message = p("PartName"), .Identity = d("CycleCountDetailID")}
    End Function

    ''' <summary>Adds a detail for a part the bin was not expected to hold; its ID comes back in column1.</summary>
    <WebMethod()>
    Public Function AddDetailForTechnical(ByVal CycleCountID As Integer, ByVal Part As String, ByVal Qty As Double) As SimpleResult
        Dim c As DataRow = FindOne("CycleCounts", "CycleCountID", CycleCountID)
        If Not Editable(c) Then Return Fail(-3, "Cycle count " & CycleCountID & " is not open.")
        Dim p As DataRow = PartByText(Part)
        If p Is Nothing Then Return Fail(-1, "Invalid part number '" & Part & "'.")
        Dim id As Integer = Detail(c, p)("CycleCountDetailID")
        Return New SimpleResult With {.bSuccess = True, .Identity = id, .Message = p("PartName"),
                                      .ds = DataSetOf(TableOf("Table", "column1:Int32", {New Object() {id}}))}
    End Function

    <WebMethod()>
    Public Function GetCycleCountDetailID(ByVal CycleCountID As Integer, ByVal PartName As String) As Integer
        Dim p As DataRow = PartByText(PartName)
        Dim d As DataRow = If(p Is Nothing, Nothing, FindOne("CycleCountDetails", "CycleCountID", CycleCountID, "PartID", p("PartID")))
        Return If(d Is Nothing, -1, CInt(d("CycleCountDetailID")))
    End Function

    <WebMethod()>
    Public Function AddTechnicalDetail(ByVal CycleCountDetailID As Integer, ByVal Qty As Integer, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean) As SimpleResult
        Return AddTechnicalDetail2(CycleCountDetailID, Qty, SerialNumber, RequiresSerialNumber)
    End Function

    ''' <summary>An item's counted quantity (replacing the last), or one found serial, or a quantity added to a found lot.</summary>
    <WebMethod()>
    Public Function AddTechnicalDetail2(ByVal CycleCountDetailID As Integer, ByVal Qty As Double, ByVal SerialNumber As String, ByVal RequiresSerialNumber As Boolean) As SimpleResult
        Dim d As DataRow = FindOne("CycleCountDetails", "CycleCountDetailID", CycleCountDetailID)
        If d Is Nothing Then Return Fail(-1, "Unknown count detail " & CycleCountDetailID & ".")
        If Not Editable(FindOne("CycleCounts", "CycleCountID", d("CycleCountID"))) Then Return Fail(-3, "Cycle count " & d("CycleCountID") & " is not open.")
        Dim p As DataRow = PartRow(d("PartID"))
        If Not RequiresSerialNumber Then
            If Qty < 0 Then Return Fail(-2, "Invalid quantity " & Qty & ".")
            d("QTYFound") = CDec(Qty)
            Return New SimpleResult With {.bSuccess = True, .Message = Qty.ToString(), .Identity = CycleCountDetailID}
        End If
        Dim sn As String = If(SerialNumber, "").Trim()
        If sn = "" Then Return Fail(-1, "A lot or serial number is needed.")
        Dim f As DataRow
        If Kind(p) = "Asset" Then
            Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
            If a IsNot Nothing AndAlso Not a("PartID").Equals(p("PartID")) Then Return Fail(-1, "Serial " & sn & " belongs to part " & PartRow(a("PartID"))("PartName") & ".")
            If a IsNot Nothing Then sn = a("SerialNumber")
            f = If(FindOne("CycleCountFound", "CycleCountDetailID", CycleCountDetailID, "LotOrSN", sn), Data.Tables("CycleCountFound").Rows.Add(CycleCountDetailID, sn, 1D))
        Else
            Dim l As DataRow = LotRow(p("PartID"), sn)
            If l IsNot Nothing Then sn = l("LotNumber")
            f = If(FindOne("CycleCountFound", "CycleCountDetailID", CycleCountDetailID, "LotOrSN", sn), Data.Tables("CycleCountFound").Rows.Add(CycleCountDetailID, sn, 0D))
            If CDec(f("QTY")) + CDec(Qty) < 0 Then Return Fail(-2, "Lot " & sn & " cannot be counted below 0.")
            f("QTY") = CDec(f("QTY")) + CDec(Qty)
        End If
        Return New SimpleResult With {.bSuccess = True, .Message = sn, .Identity = CycleCountDetailID}
    End Function

    <WebMethod()>
    Public Function GetSNsLotsFound(ByVal CycleCountDetailID As Integer) As String()
        Return Find("CycleCountFound", "CycleCountDetailID", CycleCountDetailID).Select(Function(f) CStr(f("LotOrSN"))).ToArray()
    End Function

    <WebMethod()>
    Public Function GetQtysFound(ByVal CycleCountDetailID As Integer) As String()
        Dim found As List(Of DataRow) = Find("CycleCountFound", "CycleCountDetailID", CycleCountDetailID)
        If found.Count > 0 Then Return found.Select(Function(f) f("QTY").ToString()).ToArray()
        Dim d As DataRow = FindOne("CycleCountDetails", "CycleCountDetailID", CycleCountDetailID)
        Return If(d Is Nothing OrElse IsDBNull(d("QTYFound")), New String() {}, New String() {d("QTYFound").ToString()})
    End Function

    <WebMethod()>
    Public Function DoneCountingBin(ByVal CycleCountID As Integer) As String
        Dim c As DataRow = FindOne("CycleCounts", "CycleCountID", CycleCountID)
        If Not Editable(c) Then Throw Refuse("Cycle count " & CycleCountID & " is not open.")
        c("Status") = "Done"
        c("dtDone") = Now
        Return "Bin " & FindOne("Bins", "WarehouseLocationID", c("WarehouseLocationID"))("WHName") & " counted."
    End Function

    ''' <summary>Signs the count off and makes the bin what was counted: a surplus is booked, a shortage reported as not found.</summary>
    <WebMethod()>
    Public Sub CloseCycleCount(ByVal CycleCountID As Integer, ByVal bytes As Byte())
        Dim c As DataRow = FindOne("CycleCounts", "CycleCountID", CycleCountID)
        If Not Editable(c) Then Throw Refuse("Cycle count " & CycleCountID & " is not open.")
        Dim bin As Integer = c("WarehouseLocationID")
        Dim user As String = c("Username").ToString()
        For Each d As DataRow In Find("CycleCountDetails", "CycleCountID", CycleCountID)
            Dim p As DataRow = PartRow(d("PartID"))
            Dim pid As Integer = p("PartID")
            For Each n As DataRow In Find("NotFound", "PartID", pid, "WarehouseLocationID", bin)
                Data.Tables("NotFound").Rows.Remove(n)
            Next
            Dim found As List(Of DataRow) = Find("CycleCountFound", "CycleCountDetailID", d("CycleCountDetailID"))
            Dim counted As Decimal = If(IsDBNull(d("QTYFound")), 0D, CDec(d("QTYFound")))
            If Kind(p) = "Item" OrElse (found.Count = 0 AndAlso Not IsDBNull(d("QTYFound"))) Then
                ' a quantity only: of a lot or serial part (blind) the surplus has no lot or serial to be booked under
                Dim diff As Decimal = counted - If(Kind(p) = "Asset", AssetsIn(bin, pid).Count, OnHand(bin, pid))
                If diff > 0 AndAlso Kind(p) = "Item" Then Inventory.AddStock(bin, pid, Nothing, diff)
                If diff < 0 Then ReportNotFound(pid, bin, "", -diff, user)
            ElseIf Kind(p) = "Lot" Then
                Dim lots As IEnumerable(Of String) = found.Select(Function(f) CStr(f("LotOrSN"))).Union(
                    StockRows(bin, pid).Where(Function(s) Not IsDBNull(s("LotID"))).Select(Function(s) CStr(FindOne("Lots", "LotID", s("LotID"))("LotNumber"))),
                    StringComparer.OrdinalIgnoreCase)
                For Each ln As String In lots.ToList()
                    Dim f As Decimal = found.Where(Function(x) String.Compare(CStr(x("LotOrSN")), ln, True) = 0).Sum(Function(x) CDec(x("QTY")))
                    Dim l As DataRow = LotRow(pid, ln)
                    Dim diff As Decimal = f - If(l Is Nothing, 0D, OnHand(bin, pid, l("LotID")))
                    If diff > 0 Then Inventory.AddStock(bin, pid, LotRow(pid, ln, True)("LotID"), diff)
                    If diff < 0 Then ReportNotFound(pid, bin, l("LotNumber"), -diff, user)
                Next
            Else
                Dim sns As List(Of String) = found.Select(Function(f) CStr(f("LotOrSN"))).ToList()
                For Each a As DataRow In AssetsIn(bin, pid)
                    If Not sns.Contains(CStr(a("SerialNumber")), StringComparer.OrdinalIgnoreCase) Then ReportNotFound(pid, bin, a("SerialNumber"), 1, user)
                Next
                For Each sn As String In sns
                    Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
                    If a Is Nothing Then a = Data.Tables("Assets").Rows.Add(NextID("Assets", "AssetID"), pid, sn)
                    a("WarehouseLocationID") = bin
                Next
            End If
        Next
        c("Status") = "Closed"
        c("dtClosed") = Now
        c("Signature") = bytes
        Dim t As DataRow = If(IsDBNull(c("TaskGUID")), Nothing, FindOne("GuidedCounts", "TaskGUID", c("TaskGUID")))
        If t IsNot Nothing AndAlso Find("GuidedCountRecords", "TaskGUID", t("TaskGUID")).All(Function(r) r("Completed").Equals(True)) _
            AndAlso Not Find("CycleCounts", "TaskGUID", t("TaskGUID")).Any(Function(x) Editable(x)) Then t("Status") = "Complete"
    End Sub

    <WebMethod()>
    Public Function GetCycleCountStatus(ByVal CycleCountID As Integer) As DataTable
        Dim details As List(Of DataRow) = Find("CycleCountDetails", "CycleCountID", CycleCountID)
        Dim counted As Integer = details.Where(Function(d) Not IsDBNull(d("QTYFound")) OrElse Find("CycleCountFound", "CycleCountDetailID", d("CycleCountDetailID")).Count > 0).Count()
        Return TableOf("Status", "NumberOfItemsToCount:Int32,NumberOfItemsCounted:Int32", {New Object() {details.Count, counted}})
    End Function

    <WebMethod()>
    Public Function GetGuidedCycleCounts() As DataTable
        Return Reply("GuidedCounts", Find("GuidedCounts").Where(Function(t) CStr(t("Status")) <> "Complete"), "TaskName", "Status")
    End Function

    ''' <summary>One row per bin of the task (PartID empty: the task record is the bin) or per part and bin holding it.</summary>
    <WebMethod()>
    Public Function OpenGuidedCycleCount(ByVal CycleCountTaskName As String) As DataTable
        Dim rows As New List(Of Object())
        Dim t As DataRow = FindOne("GuidedCounts", "TaskName", If(CycleCountTaskName, "").Trim())
        For Each rec As DataRow In If(t Is Nothing, New List(Of DataRow), Find("GuidedCountRecords", "TaskGUID", t("TaskGUID")))
            Dim isBin As Boolean = CStr(rec("RecordTableName")) = "WarehouseLocations"
            Dim part As DataRow = If(isBin, Nothing, PartRow(rec("RecordID")))
            Dim bins As New List(Of Integer)
            If isBin Then bins.Add(rec("RecordID")) Else bins = Find("Bins").Select(Function(b) CInt(b("WarehouseLocationID"))).Where(Function(b) PartsIn(b).Contains(CInt(part("PartID")))).ToList()
            For Each bin As Integer In bins
                Dim c As DataRow = Find("CycleCounts", "TaskGUID", t("TaskGUID"), "WarehouseLocationID", bin).Where(Function(x) CStr(x("Status")) <> "Cancelled").LastOrDefault()
                Dim complete As Boolean = (c IsNot Nothing AndAlso Not CStr(c("Status")) = "Open") OrElse (isBin AndAlso rec("Completed").Equals(True))
                rows.Add(New Object() {t("TaskGUID").ToString(), FindOne("Bins", "WarehouseLocationID", bin)("WHName"), bin, If(isBin, DBNull.Value, part("PartID")),
                                       If(isBin, DBNull.Value, part("PartName")), t("IsBlind"), complete, If(c Is Nothing, DBNull.Value, c("CycleCountID")), If(c Is Nothing, DBNull.Value, c("dtDone"))})
            Next
        Next
        Return TableOf("GuidedCount", "TaskGUID,WHName,WarehouseLocationID:Int32,PartID:Int32,PartName,IsBlind:Boolean,IsComplete:Boolean,CycleCountID:Int32,DateCompleted:DateTime",
                       rows.OrderBy(Function(r) CStr(r(1))))
    End Function

    <WebMethod()>
    Public Sub MarkTaskRecordAsComplete(ByVal TaskGUID As Guid, ByVal RecordID As Integer, ByVal RecordTableName As String, ByVal RecordObjectName As String, ByVal Completed As Boolean)
        Dim rec As DataRow = FindOne("GuidedCountRecords", "TaskGUID", TaskGUID, "RecordTableName", RecordTableName, "RecordID", RecordID)
        If rec Is Nothing Then Throw Refuse("The task has no " & RecordTableName & " record " & RecordID & ".")
        rec("Completed") = Completed
    End Sub

    Private Function NewCount(ByVal bin As String, ByVal user As String, ByVal blind As Boolean, ByVal task As Object, ByVal partIDs As List(Of Integer)) As SimpleResult
        Dim b As DataRow
        Try
            b = BinNamed(bin)
        Catch ex As SoapException
            Return Fail(-1, ex.Message)
        End Try
        If task Is Nothing Then
            For Each old As DataRow In Find("CycleCounts", "WarehouseLocationID", b("WarehouseLocationID"), "Status", "Open", "TaskGUID", Nothing)
                old("Status") = "Cancelled"
            Next
        ElseIf FindOne("GuidedCounts", "TaskGUID", task) Is Nothing Then
            Return Fail(-1, "Unknown guided count task " & task.ToString() & ".")
        Else
            FindOne("GuidedCounts", "TaskGUID", task)("Status") = "In Progress"
        End If
        Dim c As DataRow = Data.Tables("CycleCounts").Rows.Add(NextID("CycleCounts", "CycleCountID"), b("WarehouseLocationID"), user, blind, Now)
        c("Status") = "Open"
        c("TaskGUID") = If(task, DBNull.Value)
        For Each pid As Integer In If(partIDs, PartsIn(b("WarehouseLocationID")))
            Detail(c, PartRow(pid))
        Next
        Return CountResult(c)
    End Function

    Private Function Detail(ByVal c As DataRow, ByVal p As DataRow) As DataRow
        Return If(FindOne("CycleCountDetails", "CycleCountID", c("CycleCountID"), "PartID", p("PartID")),
                  Data.Tables("CycleCountDetails").Rows.Add(NextID("CycleCountDetails", "CycleCountDetailID"), c("CycleCountID"), p("PartID")))
    End Function

    Private Shared Function Editable(ByVal c As DataRow) As Boolean
        Return c IsNot Nothing AndAlso (CStr(c("Status")) = "Open" OrElse CStr(c("Status")) = "Done")
    End Function

    ''' <summary>The count with, unless blind, its details (1), expected serials (2) and expected lots (3).</summary>
    Private Function CountResult(ByVal c As DataRow) As SimpleResult
        Dim bin As Integer = c("WarehouseLocationID")
        Dim details, serials, lots As New List(Of Object())
        For Each d As DataRow In If(c("bBlind").Equals(True), New List(Of DataRow), Find("CycleCountDetails", "CycleCountID", c("CycleCountID")))
            Dim p As DataRow = PartRow(d("PartID"))
            Dim assets As List(Of DataRow) = AssetsIn(bin, p("PartID"))
            details.Add(New Object() {d("CycleCountDetailID"), p("PartID"), p("PartName"), If(Kind(p) = "Asset", assets.Count, OnHand(bin, p("PartID"))), Kind(p) = "Asset", Kind(p) = "Lot"})
            serials.AddRange(assets.Select(Function(a) New Object() {d("CycleCountDetailID"), a("SerialNumber")}))
            lots.AddRange(StockRows(bin, p("PartID")).Where(Function(s) Not IsDBNull(s("LotID"))).Select(Function(s) New Object() {d("CycleCountDetailID"), FindOne("Lots", "LotID", s("LotID"))("LotNumber"), s("QTY")}))
        Next
        Return New SimpleResult With {.bSuccess = True, .Identity = c("CycleCountID"), .Message = FindOne("Bins", "WarehouseLocationID", bin)("WHName"),
            .ds = DataSetOf(Reply("CycleCount", {c}, "CycleCountID", "WarehouseLocationID", "Username", "bBlind", "dtCreated", "Status"),
                            TableOf("Details", "CycleCountDetailID:Int32,PartID:Int32,PartName,QTYExpected:Double,RequiresSerialNumber:Boolean,RequiresLot:Boolean", details),
                            TableOf("Serials", "CycleCountDetailID:Int32,SerialNumber", serials),
                            TableOf("Lots", "CycleCountDetailID:Int32,LotNumber,QTYExpected:Double", lots))}
    End Function

    Private Shared Function Fail(ByVal code As Integer, ByVal message As String) As SimpleResult
        Return New SimpleResult With {.bSuccess = False, .ErrorCode = code, .Message = message}
    End Function

End Class

Public Class SimpleResult
    Public bSuccess As Boolean
    Public Message As String
    Public ErrorCode As Integer
    Public Identity As Integer
    Public ds As DataSet
End Class
