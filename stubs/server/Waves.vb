' Stand-in for the wave pick rules of the warehouse database: which stock of which bin serves which open order
' line of a wave (or of some orders), and the pick that takes it out of the bin. Used by support (WavePick_*,
' Queues_*) and integration (the wave pick lists of the older screens).
Public Module Waves

    ''' <summary>Stock a line can be picked from: a Stock row (items, lots) or the assets of a part in one bin.</summary>
    Public Class Source
        Public Bin, Part, Lot, Stock As DataRow
        Public Available, Left As Decimal
    End Class

    ''' <summary>An amount of one order line to pick from one source.</summary>
    Public Class Pick
        Public Src As Source
        Public Order, Line As DataRow
        Public Qty As Decimal
        Public ReadOnly Property Tote As String
            Get
                Return Convert.ToString(Order("ToteBinName"))
            End Get
        End Property
    End Class

    Public Function Wave(ByVal guid As Guid) As DataRow
        Return FindOne("Tasks", "GUID", guid, "TaskType", "Wave Pick")
    End Function

    ''' <summary>What is still to pick of an order line: ordered, less picked and less moved to a wave pick bin.</summary>
    Public Function Open(ByVal line As DataRow) As Decimal
        Return CDec(line("QTY")) - Num(line("QTYShipped")) - Num(line("QTYWavePicked"))
    End Function

    Public Function Num(ByVal v As Object) As Decimal
        Return If(IsDBNull(v), 0D, CDec(v))
    End Function

    Public Function OpenLines(ByVal order As DataRow) As List(Of DataRow)
        Return Find("OrderLines", "DocumentID", order("DocumentID")).Where(Function(l) Open(l) > 0).ToList()
    End Function

    Public Function OpenOrders(ByVal wave As DataRow) As List(Of DataRow)
        Return Find("Orders", "TaskGUID", wave("GUID")).Where(Function(o) OpenLines(o).Count > 0).OrderBy(Function(o) CInt(o("DocumentID"))).ToList()
    End Function

    ''' <summary>The bin's type (table BinTypes), or Nothing for a bin without one, which counts as a plain shelf.</summary>
    Public Function KindOf(ByVal bin As DataRow) As DataRow
        Return If(IsDBNull(bin("BinTypeID")), Nothing, FindOne("BinTypes", "BinTypeID", bin("BinTypeID")))
    End Function

    Public Function IsType(ByVal bin As DataRow, ByVal name As String) As Boolean
        Dim t As DataRow = KindOf(bin)
        Return t IsNot Nothing AndAlso String.Equals(CStr(t("BinTypeName")), name, StringComparison.OrdinalIgnoreCase)
    End Function

    Public Function Bin(ByVal name As String) As DataRow
        Return FindOne("Bins", "WHName", name)
    End Function

    ''' <summary>Where a part can be picked from: stock (or assets) in bins whose type allows picking, not reported
    ''' as not found, in the zones and at the location asked (none: all), bin by bin in name order, lots by expiry.</summary>
    Public Function SourcesOf(ByVal partID As Integer, ByVal zones As List(Of Integer), ByVal locationID As Integer, ByVal binTypeID As String) As List(Of Source)
        Dim part As DataRow = FindOne("Parts", "PartID", partID)
        Dim list As New List(Of Source)
        If part("IsSerialized").Equals(True) Then
            For Each g In Find("Assets", "PartID", partID).Where(Function(a) Not IsDBNull(a("WarehouseLocationID"))).GroupBy(Function(a) CInt(a("WarehouseLocationID")))
                list.Add(New Source With {.Bin = FindOne("Bins", "WarehouseLocationID", g.Key), .Part = part, .Available = g.Count()})
            Next
        Else
            For Each s As DataRow In Find("Stock", "PartID", partID).Where(Function(r) Num(r("QTY")) > 0)
                list.Add(New Source With {.Bin = FindOne("Bins", "WarehouseLocationID", s("WarehouseLocationID")), .Part = part, .Stock = s,
                                          .Lot = If(IsDBNull(s("LotID")), Nothing, FindOne("Lots", "LotID", s("LotID"))), .Available = CDec(s("QTY"))})
            Next
        End If
        list = list.Where(Function(s) (KindOf(s.Bin) Is Nothing OrElse KindOf(s.Bin)("Pickable").Equals(True)) AndAlso
                              Find("NotFound", "PartID", partID, "WarehouseLocationID", s.Bin("WarehouseLocationID")).Count = 0 AndAlso
                              (zones.Count = 0 OrElse zones.Contains(CInt(If(IsDBNull(s.Bin("BinZoneID")), 0, s.Bin("BinZoneID"))))) AndAlso
                              (locationID <= 0 OrElse s.Bin("LocationID").Equals(locationID)) AndAlso
                              (String.IsNullOrEmpty(binTypeID) OrElse Convert.ToString(s.Bin("BinTypeID")) = binTypeID)).
                   OrderBy(Function(s) CStr(s.Bin("WHName"))).ThenBy(Function(s) If(s.Lot Is Nothing, Date.MaxValue, CDate(s.Lot("ExpirationDate")))).ToList()
        For Each s In list
            s.Left = s.Available
        Next
        Return list
    End Function

    ''' <summary>Serves the open lines of the orders, order by order, from the sources of each part in turn.</summary>
    Public Function Allocate(ByVal orders As IEnumerable(Of DataRow), ByVal zones As String, ByVal locationID As Integer, Optional ByVal binTypeID As String = Nothing) As List(Of Pick)
        Dim zoneIDs As List(Of Integer) = If(zones, "").Split(","c).Where(Function(z) z.Trim() <> "").Select(Function(z) CInt(z)).ToList()
        Dim sources As New Dictionary(Of Integer, List(Of Source))
        Dim picks As New List(Of Pick)
        For Each o As DataRow In orders
            For Each l As DataRow In OpenLines(o)
                Dim p As Integer = CInt(l("PartID"))
                If Not sources.ContainsKey(p) Then sources(p) = SourcesOf(p, zoneIDs, locationID, binTypeID)
                Dim need As Decimal = Open(l)
                For Each s In sources(p)
                    Dim q As Decimal = Math.Min(need, s.Left)
                    If q <= 0 Then Continue For
                    s.Left -= q
                    need -= q
                    picks.Add(New Pick With {.Src = s, .Order = o, .Line = l, .Qty = q})
                    If need = 0 Then Exit For
                Next
            Next
        Next
        Return picks
    End Function

    ''' <summary>Takes qty of a pick out of its stock (or the asset off its shelf) onto the order line and keeps the pick
    ''' (in OrderPicks, as an order pick does), on the pick cart when there is one. Returns the pick's number.</summary>
    Public Function Take(ByVal p As Pick, ByVal qty As Decimal, ByVal asset As DataRow, ByVal user As String, ByVal cart As Integer, ByVal tote As String) As Integer
        If asset IsNot Nothing Then
            asset("WarehouseLocationID") = DBNull.Value
        Else
            p.Src.Stock("QTY") = CDec(p.Src.Stock("QTY")) - qty
        End If
        p.Src.Left -= qty
        p.Line("QTYShipped") = Num(p.Line("QTYShipped")) + qty
        p.Order("Status") = If(OpenLines(p.Order).Count = 0, "Picked", "Picking")
        Dim pick As DataRow = Data.Tables("OrderPicks").NewRow()
        pick("PickID") = NextID("OrderPicks", "PickID")
        pick("DocumentDetailID") = p.Line("DocumentDetailID")
        pick("PartID") = p.Line("PartID")
        pick("WarehouseLocationID") = p.Src.Bin("WarehouseLocationID")
        If p.Src.Lot IsNot Nothing Then pick("LotID") = p.Src.Lot("LotID")
        If asset IsNot Nothing Then pick("SerialNumber") = asset("SerialNumber")
        pick("QTY") = qty
        pick("UserName") = user
        pick("PickedOn") = Now
        If cart > 0 Then pick("AtWarehouseLocationID") = cart
        If tote IsNot Nothing Then pick("ToteBinName") = tote
        Data.Tables("OrderPicks").Rows.Add(pick)
        Return CInt(pick("PickID"))
    End Function

End Module
