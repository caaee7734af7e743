' Stand-in for the Replenishments web service (proxy: 004_melviRel/src/WELMETEC_Replenishments). How to add a web method: see support.vb.
' A bin of ReplenishmentNeeds holding less than MinQTY of its part needs MaxQTY less what it holds. A replenishment is
' a WarehouseTransfer with one line per part and destination bin. A pick takes stock out of its bin (onto the cart's
' stock when a cart is named) and keeps it in WarehouseTransferPicked until a put-away places it in a line's bin; what a
' cart held stays listed with 0 once put away.
<ServicePath("/WELMETEC_eTrack_ws/Replenishments.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>
Public Class Replenishments
    Inherits WebService

    ' --- Replenishments ---

    ''' <summary>Table 0: each bin and part that needs stock and is on no open replenishment; table 1: the open ones.</summary>
    <WebMethod()>
    Public Function GetPartsNeedingReplenishment() As DataSet
        Dim parts As DataTable = NewTable("Parts", "PartID:i", "PartName", "PartDescription", "QTYNeeded:d", "ToWarehouseLocationID:i", "ToTagID:i", "UnitOfMeasure", "UnitMultiplier:f")
        For Each n As DataRow In Find("ReplenishmentNeeds")
            If Needed(n) > 0 AndAlso OpenLine(n("PartID"), n("WarehouseLocationID")) Is Nothing Then
                Dim p As DataRow = FindOne("Parts", "PartID", n("PartID"))
                parts.Rows.Add(p("PartID"), p("PartName"), p("Description"), Needed(n), n("WarehouseLocationID"), DBNull.Value, n("UnitOfMeasure"), n("UnitMultiplier"))
            End If
        Next
        Dim progress As DataTable = NewTable("InProgress", "WarehouseTransferID:i", "createdby", "dtCreated:t", "TotalQTY:d", "TotalQtyTransferredFrom:d", "TotalQtyTransferredTo:d")
        For Each t As DataRow In Find("WarehouseTransfers", "Complete", False)
            Dim lines As DataTable = LinesOf(CInt(t("WarehouseTransferID")))
            progress.Rows.Add(t("WarehouseTransferID"), t("CreatedBy"), t("dtCreated"), lines.Compute("SUM(Qty)", ""), lines.Compute("SUM(QtyTransferredFrom)", ""), lines.Compute("SUM(QtyTransferredTo)", ""))
        Next
        Return DataSetOf(parts, progress)
    End Function

    ''' <summary>A cart is a common location.</summary>
    <WebMethod()>
    Public Function LookupCart(ByVal BinName As String) As DataTable
        Dim t As DataTable = Reply("Cart", {CartOf(BinName)}, "WarehouseLocationID", "WHName", "LocationID", "bCommonLocation")
        t.Columns.Add("TagsJSON")
        t.Rows(0)("TagsJSON") = "[]"
        Return t
    End Function

    ''' <summary>Opens a replenishment of the chosen parts and bins for what each bin needs now; its number.</summary>
    <WebMethod()>
    Public Function StartReplenishment(ByVal StartReplenishmentInfo As StartReplenishmentObject) As Integer
        If StartReplenishmentInfo.Parts Is Nothing OrElse StartReplenishmentInfo.Parts.Length = 0 Then Throw Refuse("Select the parts to replenish.")
        Dim id As Integer = NextID("WarehouseTransfers", "WarehouseTransferID")
        Dim lines As New List(Of Object())
        For Each p As StartReplenishmentPartObject In StartReplenishmentInfo.Parts
            Dim part As DataRow = FindOne("Parts", "PartID", p.PartID)
            If part Is Nothing Then Throw Refuse("Unknown part " & p.PartID & ".")
            For Each c As StartReplenishmentPartCriteriaObject In If(p.Criteria, {})
                Dim n As DataRow = If(c.ToWarehouseLocationID.HasValue, FindOne("ReplenishmentNeeds", "PartID", p.PartID, "WarehouseLocationID", c.ToWarehouseLocationID.Value), Nothing)
                If n Is Nothing OrElse Needed(n) <= 0 OrElse OpenLine(p.PartID, n("WarehouseLocationID")) IsNot Nothing Then
                    Throw Refuse(part("PartName") & " needs no replenishment in that bin now.")
                End If
                lines.Add({NextID("WarehouseTransferLines", "WarehouseTransferLineID") + lines.Count, id, p.PartID, n("WarehouseLocationID"), Needed(n), 0D})
            Next
        Next
        If lines.Count = 0 Then Throw Refuse("Select the parts to replenish.")
        Data.Tables("WarehouseTransfers").Rows.Add(id, StartReplenishmentInfo.User, Now, False)
        For Each l As Object() In lines
            Data.Tables("WarehouseTransferLines").Rows.Add(l)
        Next
        Return id
    End Function

    ''' <summary>Ends a replenishment; refused while picked parts are not put away.</summary>
    <WebMethod()>
    Public Function LeaveReplenishmentAsComplete(ByVal WarehouseTransferID As Integer) As Boolean
        Dim t As DataRow = FindOne("WarehouseTransfers", "WarehouseTransferID", WarehouseTransferID)
        If t Is Nothing Then Throw Refuse("No replenishment " & WarehouseTransferID & ".")
        If Find("WarehouseTransferPicked", "WarehouseTransferID", WarehouseTransferID).Sum(Function(k) CDec(k("QTY"))) > 0 Then Throw Refuse("Parts picked for this replenishment are not put away yet.")
        t("Complete") = True
        Return True
    End Function

    ''' <summary>Tables: inventory map, header, lines, carts, picked numbers.</summary>
    <WebMethod()>
    Public Function GetReplenishment(ByVal WarehouseTransferID As Integer) As DataSet
        Dim t As DataRow = OpenTransfer(WarehouseTransferID)
        Return DataSetOf(InventoryOf(WarehouseTransferID), Reply("Header", {t}, "WarehouseTransferID", "CreatedBy", "dtCreated"),
                         LinesOf(WarehouseTransferID), CartsOf(WarehouseTransferID), AvailableOf(WarehouseTransferID))
    End Function

    ''' <summary>Takes QTY of a part (its lot, its serial number) out of BinName, onto CartName when one is named.</summary>
    <WebMethod()>
    Public Function PickReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal QTY As Double?, ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal TransferLineID As Integer?, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal TransferID As Integer?, ByVal TransferNumber As String) As DataSet
        Dim id As Integer = CInt(OpenTransfer(TransferID)("WarehouseTransferID"))
        Dim p As DataRow = PartOn(id, PartName)
        Dim bin As DataRow = FindOne("Bins", "WHName", BinName)
        If bin Is Nothing Then Throw Refuse("Unknown bin " & BinName & ".")
        If bin("bCommonLocation").Equals(True) OrElse FindOne("WarehouseTransferLines", "WarehouseTransferID", id, "PartID", p("PartID"), "ToWarehouseLocationID", bin("WarehouseLocationID")) IsNot Nothing Then
            Throw Refuse(bin("WHName") & " is not a bin to pick " & p("PartName") & " from.")
        End If
        Dim cart As DataRow = CartOf(CartName)
        Dim q As Decimal = Quantity(QTY, p, SerialNumber)
        Dim line As DataRow = LinesOf(id).Select("PartName = '" & p("PartName").ToString().Replace("'", "''") & "'")(0)
        Dim rest As Decimal = CDec(line("Qty")) - CDec(line("QtyTransferredFrom"))
        If q > rest Then Throw Refuse(String.Format("Only {0} more {1} are needed.", rest, p("PartName")))
        Dim lot As DataRow = LotOf(p, LotNumber)
        MoveStock(bin, cart, p, lot, SerialNumber, q)
        Dim k As DataRow = FindOne("WarehouseTransferPicked", "WarehouseTransferID", id, "PartID", p("PartID"), "LotID", IdOf(lot, "LotID"), "SerialNumber", If(p("IsSerialized").Equals(True), SerialNumber, Nothing), "CartID", IdOf(cart, "WarehouseLocationID"))
        If k Is Nothing Then
            Data.Tables("WarehouseTransferPicked").Rows.Add(id, p("PartID"), IdOf(lot, "LotID"), If(p("IsSerialized").Equals(True), SerialNumber.ToUpper(), Nothing), IdOf(cart, "WarehouseLocationID"), q)
        Else
            k("QTY") = CDec(k("QTY")) + q
        End If
        Return Progress(id)
    End Function

    ''' <summary>Places QTY of a picked part (from CartName when named) into BinName, a destination of its line.</summary>
    <WebMethod()>
    Public Function PutAwayReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal QTY As Double?, ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal TransferLineID As Integer?, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal TransferID As Integer?, ByVal TransferNumber As String) As DataSet
        Dim t As DataRow = OpenTransfer(TransferID)
        Dim id As Integer = CInt(t("WarehouseTransferID"))
        Dim p As DataRow = PartOn(id, PartName)
        Dim bin As DataRow = FindOne("Bins", "WHName", BinName)
        Dim line As DataRow = If(bin Is Nothing, Nothing, FindOne("WarehouseTransferLines", "WarehouseTransferID", id, "PartID", p("PartID"), "ToWarehouseLocationID", bin("WarehouseLocationID")))
        If line Is Nothing Then Throw Refuse(BinName & " is not a bin this replenishment fills with " & p("PartName") & ".")
        Dim cart As DataRow = CartOf(CartName)
        Dim q As Decimal = Quantity(QTY, p, SerialNumber)
        Dim room As Decimal = CDec(line("Qty")) - CDec(line("QtyTransferredTo"))
        If q > room Then Throw Refuse(String.Format("{0} needs only {1} more {2}.", bin("WHName"), room, p("PartName")))
        Dim lot As DataRow = LotOf(p, LotNumber)
        Dim picked As List(Of DataRow) = Find("WarehouseTransferPicked", "WarehouseTransferID", id, "PartID", p("PartID"), "LotID", IdOf(lot, "LotID"), "SerialNumber", If(p("IsSerialized").Equals(True), SerialNumber, Nothing), "CartID", IdOf(cart, "WarehouseLocationID"))
        Dim held As Decimal = picked.Sum(Function(k) CDec(k("QTY")))
        If held < q Then Throw Refuse(String.Format("Only {0} {1} {2}.", held, p("PartName"), If(cart Is Nothing, "are picked without a cart", "are on " & cart("WHName").ToString())))
        MoveStock(cart, bin, p, lot, SerialNumber, q)
        Dim rest As Decimal = q
        For Each k As DataRow In picked
            Dim take As Decimal = Math.Min(rest, CDec(k("QTY")))
            k("QTY") = CDec(k("QTY")) - take
            rest -= take
            If CDec(k("QTY")) = 0 AndAlso IsDBNull(k("CartID")) Then k.Delete()
        Next
        Data.Tables("WarehouseTransferPicked").AcceptChanges()
        line("QtyTransferredTo") = CDec(line("QtyTransferredTo")) + q
        If Find("WarehouseTransferLines", "WarehouseTransferID", id).All(Function(l) CDec(l("QtyTransferredTo")) >= CDec(l("Qty"))) Then t("Complete") = True
        Return Progress(id)
    End Function

    ''' <summary>The reply of a pick or put-away: lines, inventory map, carts, picked numbers.</summary>
    Private Function Progress(ByVal id As Integer) As DataSet
        Return DataSetOf(LinesOf(id), InventoryOf(id), CartsOf(id), AvailableOf(id))
    End Function

    ''' <summary>One row a part: needed, placed, and picked (placed or on the way).</summary>
    Private Function LinesOf(ByVal id As Integer) As DataTable
        Dim t As DataTable = NewTable("Lines", "WarehouseTransferLineID:i", "PartName", "Custom2", "Custom3", "Custom4", "Qty:d", "QtyTransferred:d", "QtyTransferredFrom:d", "QtyTransferredTo:d", "RequiresSerialNumber:b", "RequiresLot:b")
        For Each g In Find("WarehouseTransferLines", "WarehouseTransferID", id).GroupBy(Function(l) CInt(l("PartID")))
            Dim p As DataRow = FindOne("Parts", "PartID", g.Key)
            Dim placed As Decimal = g.Sum(Function(l) CDec(l("QtyTransferredTo")))
            Dim onWay As Decimal = Find("WarehouseTransferPicked", "WarehouseTransferID", id, "PartID", g.Key).Sum(Function(k) CDec(k("QTY")))
            t.Rows.Add(g.First()("WarehouseTransferLineID"), p("PartName"), p("UPC"), DBNull.Value, DBNull.Value, g.Sum(Function(l) CDec(l("Qty"))), placed, placed + onWay, placed, p("IsSerialized"), p("IsLot"))
        Next
        Return t
    End Function

    ''' <summary>A row for each destination bin and each bin, lot or asset its part can be picked from. A line with nothing
    ''' left to pick but something on the way keeps one row without a source, so its bin stays known for the put-away.</summary>
    Private Function InventoryOf(ByVal id As Integer) As DataTable
        Dim t As DataTable = NewTable("Inventory", "PartName", "ToWarehouseLocationID:i", "ToWHName", "ToQTY:d", "FromPosition:i", "FromWHName", "FromQTY:d", "Type", "Number", "ToTagsJSON", "FromTagsJSON")
        Dim lines As List(Of DataRow) = Find("WarehouseTransferLines", "WarehouseTransferID", id)
        For Each l As DataRow In lines
            Dim p As DataRow = FindOne("Parts", "PartID", l("PartID"))
            Dim toBin As DataRow = FindOne("Bins", "WarehouseLocationID", l("ToWarehouseLocationID"))
            Dim targets As List(Of Object) = lines.Where(Function(x) x("PartID").Equals(l("PartID"))).Select(Function(x) x("ToWarehouseLocationID")).ToList()
            Dim sources As New List(Of Object())
            If p("IsSerialized").Equals(True) Then
                For Each a As DataRow In Find("Assets", "PartID", p("PartID"))
                    If Not IsDBNull(a("WarehouseLocationID")) Then sources.Add({a("WarehouseLocationID"), 1D, a("SerialNumber")})
                Next
            Else
                For Each s As DataRow In Find("Stock", "PartID", p("PartID"))
                    Dim lot As DataRow = If(IsDBNull(s("LotID")), Nothing, FindOne("Lots", "LotID", s("LotID")))
                    If CDec(s("QTY")) > 0 Then sources.Add({s("WarehouseLocationID"), CDec(s("QTY")), If(lot Is Nothing, "", lot("LotNumber"))})
                Next
            End If
            sources.RemoveAll(Function(s) targets.Contains(s(0)) OrElse FindOne("Bins", "WarehouseLocationID", s(0))("bCommonLocation").Equals(True))
            If sources.Count = 0 AndAlso Find("WarehouseTransferPicked", "WarehouseTransferID", id, "PartID", p("PartID")).Sum(Function(k) CDec(k("QTY"))) > 0 Then sources.Add({0, 0D, ""})
            For Each s As Object() In sources
                Dim fromBin As DataRow = FindOne("Bins", "WarehouseLocationID", s(0))
                t.Rows.Add(p("PartName"), toBin("WarehouseLocationID"), toBin("WHName"), Held(toBin("WarehouseLocationID"), p), s(0), If(fromBin Is Nothing, "", fromBin("WHName")), s(1),
                           If(p("IsLot").Equals(True), "Lot", If(p("IsSerialized").Equals(True), "Asset", "Item")), s(2), "[]", "[]")
            Next
        Next
        Return t
    End Function

    Private Function CartsOf(ByVal id As Integer) As DataTable
        Dim t As DataTable = NewTable("Carts", "WHName", "PartName", "SerialNumber", "LotNumber", "QTY:d")
        For Each k As DataRow In Find("WarehouseTransferPicked", "WarehouseTransferID", id)
            If Not IsDBNull(k("CartID")) Then
                Dim lot As DataRow = If(IsDBNull(k("LotID")), Nothing, FindOne("Lots", "LotID", k("LotID")))
                t.Rows.Add(FindOne("Bins", "WarehouseLocationID", k("CartID"))("WHName"), FindOne("Parts", "PartID", k("PartID"))("PartName"), k("SerialNumber"), If(lot Is Nothing, DBNull.Value, lot("LotNumber")), k("QTY"))
            End If
        Next
        Return t
    End Function

    ''' <summary>The lots and serial numbers picked and not yet placed, each once with its quantity.</summary>
    Private Function AvailableOf(ByVal id As Integer) As DataTable
        Dim t As DataTable = NewTable("Available", "PartName", "Type", "Number", "QTY:d")
        For Each g In Find("WarehouseTransferPicked", "WarehouseTransferID", id).Where(Function(k) CDec(k("QTY")) > 0).GroupBy(Function(k) Tuple.Create(k("PartID"), k("LotID"), k("SerialNumber").ToString()))
            Dim p As DataRow = FindOne("Parts", "PartID", g.Key.Item1)
            If Not IsDBNull(g.Key.Item2) Then
                t.Rows.Add(p("PartName"), "Lot", FindOne("Lots", "LotID", g.Key.Item2)("LotNumber"), g.Sum(Function(k) CDec(k("QTY"))))
            ElseIf g.Key.Item3 <> "" Then
                t.Rows.Add(p("PartName"), "Asset", g.Key.Item3, g.Sum(Function(k) CDec(k("QTY"))))
            End If
        Next
        Return t
    End Function

    ''' <summary>Moves stock (or the asset) of a part from one bin to another; Nothing is the replenishment's hands.</summary>
    Private Sub MoveStock(ByVal source As DataRow, ByVal [to] As DataRow, ByVal p As DataRow, ByVal lot As DataRow, ByVal serial As String, ByVal q As Decimal)
        If p("IsSerialized").Equals(True) Then
            Dim a As DataRow = FindOne("Assets", "PartID", p("PartID"), "SerialNumber", serial, "WarehouseLocationID", IdOf(source, "WarehouseLocationID"))
            If a Is Nothing Then Throw Refuse(String.Format("{0} {1} is not {2}.", p("PartName"), serial, If(source Is Nothing, "picked", "in " & source("WHName").ToString())))
            a("WarehouseLocationID") = If([to] Is Nothing, DBNull.Value, [to]("WarehouseLocationID"))
            Return
        End If
        If source IsNot Nothing Then
            Dim s As DataRow = FindOne("Stock", "WarehouseLocationID", source("WarehouseLocationID"), "PartID", p("PartID"), "LotID", IdOf(lot, "LotID"))
            Dim has As Decimal = If(s Is Nothing, 0D, CDec(s("QTY")))
            If has < q Then Throw Refuse(String.Format("{0} holds only {1} {2}{3}.", source("WHName"), has, p("PartName"), If(lot Is Nothing, "", " of lot " & lot("LotNumber").ToString())))
            s("QTY") = has - q
            If has = q Then Data.Tables("Stock").Rows.Remove(s)
        End If
        If [to] IsNot Nothing Then
            Dim s As DataRow = FindOne("Stock", "WarehouseLocationID", [to]("WarehouseLocationID"), "PartID", p("PartID"), "LotID", IdOf(lot, "LotID"))
            If s Is Nothing Then
                s = Data.Tables("Stock").Rows.Add([to]("WarehouseLocationID"), p("PartID"), IdOf(lot, "LotID"), 0D)
            End If
            s("QTY") = CDec(s("QTY")) + q
        End If
    End Sub

    ''' <summary>What a bin holds of a part (its assets for a serialized part).</summary>
    Private Function Held(ByVal bin As Object, ByVal p As DataRow) As Decimal
        If p("IsSerialized").Equals(True) Then Return Find("Assets", "PartID", p("PartID"), "WarehouseLocationID", bin).Count
        Return Find("Stock", "WarehouseLocationID", bin, "PartID", p("PartID")).Sum(Function(s) CDec(s("QTY")))
    End Function

    Private Function Needed(ByVal n As DataRow) As Decimal
        Dim has As Decimal = Held(n("WarehouseLocationID"), FindOne("Parts", "PartID", n("PartID")))
        Return If(has < CDec(n("MinQTY")), CDec(n("MaxQTY")) - has, 0D)
    End Function

    Private Function OpenLine(ByVal part As Object, ByVal bin As Object) As DataRow
        Return Find("WarehouseTransferLines", "PartID", part, "ToWarehouseLocationID", bin).FirstOrDefault(Function(l) FindOne("WarehouseTransfers", "WarehouseTransferID", l("WarehouseTransferID"), "Complete", False) IsNot Nothing)
    End Function

    Private Function OpenTransfer(ByVal id As Integer?) As DataRow
        Dim t As DataRow = If(id.HasValue, FindOne("WarehouseTransfers", "WarehouseTransferID", id.Value), Nothing)
        If t Is Nothing Then Throw Refuse("No replenishment " & id & ".")
        If t("Complete").Equals(True) Then Throw Refuse("Replenishment " & id & " is complete.")
        Return t
    End Function

    Private Function PartOn(ByVal id As Integer, ByVal name As String) As DataRow
        Dim p As DataRow = FindOne("Parts", "PartName", name)
        If p Is Nothing OrElse FindOne("WarehouseTransferLines", "WarehouseTransferID", id, "PartID", p("PartID")) Is Nothing Then Throw Refuse(name & " is not on replenishment " & id & ".")
        Return p
    End Function

    Private Function CartOf(ByVal name As String) As DataRow
        If String.IsNullOrEmpty(name) Then Return Nothing
        Dim b As DataRow = FindOne("Bins", "WHName", name)
        If b Is Nothing OrElse Not b("bCommonLocation").Equals(True) Then Throw Refuse(name & " is not a cart.")
        Return b
    End Function

    Private Function LotOf(ByVal p As DataRow, ByVal number As String) As DataRow
        If Not p("IsLot").Equals(True) Then Return Nothing
        Dim lot As DataRow = If(String.IsNullOrEmpty(number), Nothing, FindOne("Lots", "PartID", p("PartID"), "LotNumber", number))
        If lot Is Nothing Then Throw Refuse("Unknown lot " & number & " of " & p("PartName") & ".")
        Return lot
    End Function

    Private Function Quantity(ByVal qty As Double?, ByVal p As DataRow, ByVal serial As String) As Decimal
        Dim q As Decimal = CDec(If(qty, 1.0))
        If q <= 0 Then Throw Refuse("The quantity must be more than zero.")
        If p("IsSerialized").Equals(True) AndAlso (q <> 1 OrElse String.IsNullOrEmpty(serial)) Then Throw Refuse("Scan each " & p("PartName") & " by its serial number.")
        Return q
    End Function

    Private Shared Function IdOf(ByVal r As DataRow, ByVal column As String) As Object
        Return If(r Is Nothing, Nothing, r(column))
    End Function

    ''' <summary>A reply table; a column "Name:i|d|f|b|t" is Integer, Decimal, Double, Boolean or Date, else text.</summary>
    Private Shared Function NewTable(ByVal name As String, ByVal ParamArray columns() As String) As DataTable
        Dim t As New DataTable(name)
        For Each c As String In columns
            Dim p As String() = c.Split(":"c)
            t.Columns.Add(p(0), If(p.Length = 1, GetType(String), {GetType(Integer), GetType(Decimal), GetType(Double), GetType(Boolean), GetType(DateTime)}("idfbt".IndexOf(p(1)))))
        Next
        Return t
    End Function

End Class

Public Class StartReplenishmentObject
    Public User As String
    Public Parts() As StartReplenishmentPartObject
End Class

Public Class StartReplenishmentPartObject
    Public PartID As Integer
    Public Criteria() As StartReplenishmentPartCriteriaObject
End Class

Public Class StartReplenishmentPartCriteriaObject
    <Xml.Serialization.XmlElement(IsNullable:=True)> Public ToTagID As Integer?
    <Xml.Serialization.XmlElement(IsNullable:=True)> Public ToWarehouseLocationID As Integer?
End Class
