' Stock rules of the warehouse database behind the services (stand-in): bins, parts, lots, stock rows and assets
' of Store.Data, looked up and changed the way the count and client inventory calls need.
Public Module Inventory

    ''' <summary>The one bin of that name; a missing or duplicate name is refused.</summary>
    Public Function BinNamed(ByVal name As String) As DataRow
        Dim bins As List(Of DataRow) = Find("Bins", "WHName", If(name, "").Trim())
        If bins.Count = 0 Then Throw Refuse("Bin '" & name & "' does not exist.")
        If bins.Count > 1 Then Throw Refuse("Duplicate bin name '" & name & "'.")
        Return bins(0)
    End Function

    Public Function PartRow(ByVal partID As Object) As DataRow
        Dim p As DataRow = If(IsNumeric(partID), FindOne("Parts", "PartID", CInt(partID)), Nothing)
        If p Is Nothing Then Throw Refuse("Unknown part " & Convert.ToString(partID) & ".")
        Return p
    End Function

    ''' <summary>A part by its name or UPC (a scan), or Nothing.</summary>
    Public Function PartByText(ByVal text As String) As DataRow
        text = If(text, "").Trim()
        Return If(FindOne("Parts", "PartName", text), If(text = "", Nothing, FindOne("Parts", "UPC", text)))
    End Function

    ''' <summary>Asset, Lot or Item, as the parts service's PartType names them.</summary>
    Public Function Kind(ByVal part As DataRow) As String
        Return If(part("IsSerialized").Equals(True), "Asset", If(part("IsLot").Equals(True), "Lot", "Item"))
    End Function

    Public Function LotRow(ByVal partID As Integer, ByVal lotNumber As String, Optional ByVal create As Boolean = False) As DataRow
        Dim l As DataRow = FindOne("Lots", "PartID", partID, "LotNumber", If(lotNumber, "").Trim())
        If l Is Nothing AndAlso create Then l = Data.Tables("Lots").Rows.Add(NextID("Lots", "LotID"), partID, lotNumber.Trim())
        Return l
    End Function

    ''' <summary>Stock rows of a part in a bin: of one lot (a LotID), or of any lot (Nothing).</summary>
    Public Function StockRows(ByVal binID As Integer, ByVal partID As Integer, Optional ByVal lotID As Object = Nothing) As List(Of DataRow)
        Dim rows As List(Of DataRow) = Find("Stock", "WarehouseLocationID", binID, "PartID", partID)
        If lotID IsNot Nothing Then rows = rows.Where(Function(r) r("LotID").Equals(lotID)).ToList()
        Return rows.OrderBy(Function(r) If(IsDBNull(r("LotID")), 0, r("LotID"))).ToList()
    End Function

    Public Function OnHand(ByVal binID As Integer, ByVal partID As Integer, Optional ByVal lotID As Object = Nothing) As Decimal
        Return StockRows(binID, partID, lotID).Sum(Function(r) CDec(r("QTY")))
    End Function

    Public Function AssetsIn(ByVal binID As Integer, ByVal partID As Integer) As List(Of DataRow)
        Return Find("Assets", "WarehouseLocationID", binID, "PartID", partID)
    End Function

    Public Sub AddStock(ByVal binID As Integer, ByVal partID As Integer, ByVal lotID As Object, ByVal qty As Decimal)
        Dim r As DataRow = StockRows(binID, partID, If(lotID, DBNull.Value)).FirstOrDefault()
        If r Is Nothing Then r = Data.Tables("Stock").Rows.Add(binID, partID, If(lotID, DBNull.Value), 0D)
        r("QTY") = CDec(r("QTY")) + qty
    End Sub

    ''' <summary>Takes qty from the stock rows (of one lot, or of any lot in lot order); more than the bin holds is refused.</summary>
    Public Sub TakeStock(ByVal binID As Integer, ByVal partID As Integer, ByVal lotID As Object, ByVal qty As Decimal)
        Dim rows As List(Of DataRow) = StockRows(binID, partID, lotID)
        Dim have As Decimal = rows.Sum(Function(r) CDec(r("QTY")))
        If qty > have Then Throw Refuse(String.Format("Only {0} of {1} in bin {2}.", have, PartRow(partID)("PartName"), FindOne("Bins", "WarehouseLocationID", binID)("WHName")))
        For Each r As DataRow In rows
            Dim take As Decimal = Math.Min(qty, CDec(r("QTY")))
            r("QTY") = CDec(r("QTY")) - take
            qty -= take
            If CDec(r("QTY")) = 0 Then Data.Tables("Stock").Rows.Remove(r)
        Next
    End Sub

    ''' <summary>Parts a bin holds (stock or assets), by PartID.</summary>
    Public Function PartsIn(ByVal binID As Integer) As List(Of Integer)
        Return Find("Stock", "WarehouseLocationID", binID).Where(Function(r) CDec(r("QTY")) > 0).Select(Function(r) CInt(r("PartID"))) _
            .Union(Find("Assets", "WarehouseLocationID", binID).Select(Function(r) CInt(r("PartID")))).Distinct().ToList()
    End Function

    ''' <summary>A table for a reply from values given row by row, e.g. of rows joined from several tables.</summary>
    Public Function TableOf(ByVal name As String, ByVal columns As String, ByVal rows As IEnumerable(Of Object())) As DataTable
        Dim t As New DataTable(name)
        For Each c As String In columns.Split(","c)
            Dim p As String() = c.Split(":"c)
            t.Columns.Add(p(0), If(p.Length > 1, Type.GetType("System." & p(1)), GetType(String)))
        Next
        For Each v As Object() In rows
            t.Rows.Add(v)
        Next
        Return t
    End Function

    ''' <summary>The shortage a count leaves (or a pick reports): one report per part, bin and lot, for Not Found review.</summary>
    Public Sub ReportNotFound(ByVal partID As Integer, ByVal binID As Integer, ByVal lotNumber As String, ByVal qty As Decimal, ByVal user As String)
        Data.Tables("NotFound").Rows.Add(NextID("NotFound", "NotFoundID"), partID, binID, If(lotNumber, ""), qty, Now, user)
    End Sub

    ''' <summary>Bins holding a part (stock or assets) with the quantity of each, as table Table (WHName, QTY).</summary>
    Public Function BinQuantities(ByVal partID As Integer) As DataTable
        Return TableOf("Table", "WarehouseLocationID:Int32,WHName,QTY:Double", Find("Bins").Select(Function(b) CInt(b("WarehouseLocationID"))) _
            .Where(Function(b) PartsIn(b).Contains(partID)).Select(Function(b) New Object() {b, FindOne("Bins", "WarehouseLocationID", b)("WHName"), OnHand(b, partID) + AssetsIn(b, partID).Count}))
    End Function

    ''' <summary>What a client inventory change did and why (the reason code and notes the device sent).</summary>
    Public Sub Audit(ByVal action As String, ByVal partID As Integer, ByVal binID As Integer, ByVal qty As Decimal, ByVal reasonCodeID As Integer, ByVal notes As String)
        Data.Tables("InventoryAudit").Rows.Add(Now, action, partID, binID, qty, reasonCodeID, notes)
    End Sub

End Module
