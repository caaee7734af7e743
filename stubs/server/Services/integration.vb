' Stand-in for the integration web service (proxy: 004_melviRel/src/WELMETEC_Integration). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/integration.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration")>
Public Class integration
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>Moves all stock, assets and child bins of one bin into another; "" on success, else the reason.</summary>
    <WebMethod()>
    Public Function ItemMassBinMove2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal username As String) As String
        Return MassMove(sBinNameSource, sBinNameDestination, -1)
    End Function

    <WebMethod()>
    Public Function ItemMassBinMoveAtLocation2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double, ByVal username As String) As String
        Return MassMove(sBinNameSource, sBinNameDestination, CInt(ClientLocationID))
    End Function

    Private Function MassMove(ByVal source As String, ByVal destination As String, ByVal locationID As Integer) As String
        Dim f As DataRow = FindOne("Bins", "WHName", source)
        Dim t As DataRow = FindOne("Bins", "WHName", destination)
        If f Is Nothing OrElse (locationID >= 0 AndAlso Not f("LocationID").Equals(locationID)) Then Return "Bin " & source & " not found."
        If t Is Nothing OrElse (locationID >= 0 AndAlso Not t("LocationID").Equals(locationID)) Then Return "Bin " & destination & " not found."
        If f Is t Then Return "Source and destination are the same bin."
        Dim stock As List(Of DataRow) = Find("Stock", "WarehouseLocationID", f("WarehouseLocationID"))
        Dim assets As List(Of DataRow) = Find("Assets", "WarehouseLocationID", f("WarehouseLocationID"))
        Dim children As List(Of DataRow) = Find("Bins", "ParentID", f("WarehouseLocationID"))
        If stock.Count = 0 AndAlso assets.Count = 0 AndAlso children.Count = 0 Then Return "Bin " & source & " is empty."
        If children.Contains(t) Then Return "Bin " & destination & " is a child bin of " & source & "."
        If children.Count > 0 AndAlso Not IsDBNull(t("ParentID")) Then Return "Bin " & destination & " is a child bin and cannot hold the child bins of " & source & "."
        For Each s As DataRow In stock
            Dim d As DataRow = FindOne("Stock", "WarehouseLocationID", t("WarehouseLocationID"), "PartID", s("PartID"), "LotID", s("LotID"))
            If d Is Nothing Then
                s("WarehouseLocationID") = t("WarehouseLocationID")
            Else
                d("QTY") = CDec(d("QTY")) + CDec(s("QTY"))
                Data.Tables("Stock").Rows.Remove(s)
            End If
        Next
        For Each a As DataRow In assets
            a("WarehouseLocationID") = t("WarehouseLocationID")
        Next
        For Each c As DataRow In children
            c("ParentID") = t("WarehouseLocationID")
            c("LocationID") = t("LocationID")
        Next
        Return ""
    End Function

    ' --- Check In / Out, My Tasks ---
    ''' <summary>The stored procedures the program reads through this call: sp_retrieve_WHSLocations (@bCommonLocations 1:
    ''' only the common (process) bins).</summary>
    <WebMethod()>
    Public Function ProcedureRead(ByVal procedureName As String, ByVal values As Object(), ByVal directions As Char(), ByVal names As String(), ByVal types As Integer(), ByVal sizes As Integer(), ByRef oResult As Object()) As DataSet
        If procedureName <> "sp_retrieve_WHSLocations" Then Throw Refuse("Unknown procedure " & procedureName & ".")
        Dim i As Integer = Array.IndexOf(If(names, New String() {}), "@bCommonLocations")
        Dim common As Boolean = i >= 0 AndAlso Convert.ToInt32(values(i)) = 1
        Dim bins = Find("Bins").Where(Function(b) Not common OrElse b("bCommonLocation").Equals(True)).OrderBy(Function(b) CStr(b("WHName")))
        Return DataSetOf(Reply("Table", bins, "WarehouseLocationID", "WHName"))
    End Function

    ' --- Receiving ---
    <WebMethod()>
    Public Function ExistsPart(ByVal strPartName As String) As Boolean
        Return FindOne("Parts", "PartName", strPartName) IsNot Nothing
    End Function

    ''' <summary>Adds a line for the part to the document; empty when done, else why not.</summary>
    <WebMethod()>
    Public Function AddDocumentLineToIntegrationOut(ByVal DocNumber As String, ByVal PartName As String, ByVal QTY As Double, ByVal IsReceiving As Boolean, ByVal UnitPrice As Double?) As String
        Dim doc As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        Dim p As DataRow = FindOne("Parts", "PartName", PartName)
        If doc Is Nothing Then Return "Document " & DocNumber & " does not exist."
        If p Is Nothing Then Return "Part " & PartName & " does not exist."
        If QTY <= 0 Then Return "Quantity must be greater than zero."
        Data.Tables("OrderLines").Rows.Add(NextID("OrderLines", "DocumentDetailID"), doc("DocumentID"), p("PartID"), CDec(QTY), 0D)
        Return ""
    End Function

    ' --- Wave Pick ---
    ''' <summary>The bin types stock is picked from. The ID goes as text: the program selects its own row by the text
    ''' "-1", which Mono's list controls match only against a text column.</summary>
    <WebMethod()>
    Public Function GetAvailibleBinTypes() As DataSet
        Return DataSetOf(TableOf("Table", "BinTypeID,BinTypeName", Find("BinTypes", "Pickable", True).Select(Function(t) New Object() {CStr(t("BinTypeID")), t("BinTypeName")})))
    End Function

    ''' <summary>The wave pick list of orders for a pick bin: per order line, what to take from which bin (never the pick
    ''' bin itself), sorted by bin and part or by the column asked.</summary>
    Private Shared Function NeededProducts(ByVal pickBin As String, ByVal orders As IEnumerable(Of DataRow), ByVal sort As String, ByVal binTypeID As String) As DataSet
        Dim pb As DataRow = Waves.Bin(pickBin)
        If pb Is Nothing Then Throw Refuse(String.Format("Bin {0} does not exist.", pickBin))
        Dim rows = Allocate(orders, "", 0, binTypeID).Where(Function(p) p.Src.Bin IsNot pb).GroupBy(Function(p) Tuple.Create(p.Src.Bin, p.Line)).
            Select(Function(g) New Object() {g.Key.Item1("WHName"), g.Key.Item2("DocumentDetailID"), g.First().Order("DocNumber"), g.First().Src.Part("PartName"), g.First().Src.Part("Description"),
                                             g.Sum(Function(p) p.Qty), g.First().Src.Part("IsSerialized"), g.First().Src.Part("IsLot"), g.First().Src.Part("UPC"), Nothing, Nothing})
        Dim t As DataTable = TableOf("Table", "Bin,DocumentDetailID:Int32,DocNumber,PartName,PartDescription,QTYRequired:Decimal,RequiresSerialNumber:Boolean,RequiresLot:Boolean,Custom2,Custom3,Custom4", rows)
        Try
            t.DefaultView.Sort = If(String.IsNullOrEmpty(sort), "Bin, PartName", sort)
        Catch ex As Exception
            Throw Refuse("Cannot sort by " & sort & ".")
        End Try
        Return DataSetOf(t.DefaultView.ToTable("Table"))
    End Function

    Private Shared Function OrdersNamed(ByVal docNumbers As String()) As List(Of DataRow)
        Return If(docNumbers, New String() {}).Select(Function(d) FindOne("Orders", "DocNumber", d)).Where(Function(o) o IsNot Nothing).ToList()
    End Function

    Private Shared Function OrdersOfTask(ByVal taskGUID As String) As List(Of DataRow)
        Dim g As Guid
        If Not Guid.TryParse(taskGUID, g) OrElse Wave(g) Is Nothing Then Throw Refuse("No wave " & taskGUID & ".")
        Return Find("Orders", "TaskGUID", g)
    End Function

    <WebMethod()>
    Public Function GetNeededWavePickProducts2(ByVal sPickBinWHName As String, ByVal sDocNumbers As String(), ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As DataSet
        Return NeededProducts(sPickBinWHName, OrdersNamed(sDocNumbers), Nothing, sBinTypeIDFilter)
    End Function

    <WebMethod()>
    Public Function GetNeededWavePickProductsSort2(ByVal sPickBinWHName As String, ByVal sDocNumbers As String(), ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As DataSet
        Return NeededProducts(sPickBinWHName, OrdersNamed(sDocNumbers), sSort, sBinTypeIDFilter)
    End Function

    <WebMethod()>
    Public Function GetNeededWavePickFromTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As DataSet
        Return NeededProducts(sPickBinWHName, OrdersOfTask(TaskGUID), Nothing, sBinTypeIDFilter)
    End Function

    <WebMethod()>
    Public Function GetNeededWavePickFromTaskSort(ByVal sPickBinWHName As String, ByVal TaskGUID As String, ByVal sSort As String, ByVal sBinTypeIDFilter As String, ByVal bSeparateOrdersForTotes As Boolean) As DataSet
        Return NeededProducts(sPickBinWHName, OrdersOfTask(TaskGUID), sSort, sBinTypeIDFilter)
    End Function

    Private Shared Function SetPickBin(ByVal pickBin As String, ByVal orders As IEnumerable(Of DataRow)) As Boolean
        If Waves.Bin(pickBin) Is Nothing Then Return False
        For Each l As DataRow In orders.SelectMany(Function(o) Find("OrderLines", "DocumentID", o("DocumentID")))
            l("PickBin") = pickBin
        Next
        Return True
    End Function

    <WebMethod()>
    Public Function SetDetailLinePickBin(ByVal sPickBinWHName As String, ByVal sDocNumbers As String()) As Boolean
        Return SetPickBin(sPickBinWHName, OrdersNamed(sDocNumbers))
    End Function

    <WebMethod()>
    Public Function SetDetailLinePickBinByTask(ByVal sPickBinWHName As String, ByVal TaskGUID As String) As Boolean
        Return SetPickBin(sPickBinWHName, OrdersOfTask(TaskGUID))
    End Function

    ''' <summary>Counts an amount as moved to the wave pick bin for an order line; empty when done, else why not.</summary>
    <WebMethod()>
    Public Function IncrementDetailLineWavePickedQty(ByVal iDetailLineID As Integer, ByVal dAddQty As Double) As String
        Dim l As DataRow = FindOne("OrderLines", "DocumentDetailID", iDetailLineID)
        If l Is Nothing Then Return "No order line " & iDetailLineID & "."
        If dAddQty <= 0 OrElse CDec(dAddQty) > Open(l) Then Return String.Format("Only {0} left to pick on line {1}.", Open(l), iDetailLineID)
        l("QTYWavePicked") = Num(l("QTYWavePicked")) + CDec(dAddQty)
        Return ""
    End Function

    ''' <summary>Moves everything in a bin to another bin; empty when done, else why not.</summary>
    <WebMethod()>
    Public Function ItemMassBinMove(ByVal sBinNameSource As String, ByVal sBinNameDestination As String) As String
        Return MassMove(sBinNameSource, sBinNameDestination, -1)
    End Function

End Class
