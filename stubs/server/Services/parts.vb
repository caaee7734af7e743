' Stand-in for the parts web service (proxy: 004_melviRel/src/WELMETEC_Parts). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/parts.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class parts
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The part's ID, -1 for an unknown name.</summary>
    <WebMethod()>
    Public Function PartID(ByVal partName As String) As Double
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        Return If(p Is Nothing, -1, CDbl(p("PartID")))
    End Function

    <WebMethod()>
    Public Function PartName(ByVal partId As Integer) As String
        Dim p As DataRow = FindOne("Parts", "PartID", partId)
        If p Is Nothing Then Throw Refuse("Part " & partId & " does not exist.")
        Return CStr(p("PartName"))
    End Function

    ''' <summary>The part lookup box's list: up to numb parts whose name begins with the filter.</summary>
    <WebMethod()>
    Public Function SimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer) As DataSet
        Dim rows = Find("Parts").Where(Function(p) CStr(p("PartName")).StartsWith(If(filter, "").Trim(), StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) CStr(p("PartName"))).Take(Math.Abs(numb))
        Return DataSetOf(Reply("Parts", rows, "PartID", "PartName", "Description"))
    End Function

    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, ByVal DocumentDetailID As Integer?) As DataSet
        Return Units(PartId, Action)
    End Function

    Private Function Units(ByVal partID As Integer, ByVal action As String) As DataSet
        Dim t As DataTable = NewTable("Table", "PartUnitOfMeasureID:int,PartID:int,UnitOfMeasure,UnitMultiplier:decimal,RowNum:int")
        For Each u As DataRow In Find("UnitsOfMeasure", "PartID", partID)
            t.Rows.Add(u("PartUnitOfMeasureID"), partID, u("UnitOfMeasure"), u("UnitMultiplier"), t.Rows.Count + 1)
        Next
        If action Is Nothing Then Return DataSetOf(t)
        Return DataSetOf(t, Reply("Table1", Find("UnitsOfMeasure", "PartID", partID, "DefaultAction", action), "UnitOfMeasure"))
    End Function


    <WebMethod()>
    Public Function PartIDFromAssetID(ByVal AssetID As Integer) As Integer
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        Return CInt(a("PartID"))
    End Function

    ''' <summary>The bin an asset is in (no row when it is in none).</summary>
    <WebMethod()>
    Public Function AssetWarehouseLocation(ByVal SerialNumber As String) As DataSet
        Dim a As DataRow = FindOne("Assets", "SerialNumber", SerialNumber)
        Dim bins As List(Of DataRow) = If(a Is Nothing, New List(Of DataRow), Find("Bins", "WarehouseLocationID", a("WarehouseLocationID")))
        Dim t As DataTable = Reply("Location", bins, "WHName", "WarehouseLocationID")
        t.Columns("WHName").ColumnName = "Bin"
        Return DataSetOf(t)
    End Function
    ' --- Label Printing, Lookup ---
    <WebMethod()>
    Public Function PartRequires(ByVal PartID As Integer) As PartType
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing Then Throw Refuse("Part " & PartID & " does not exist.")
        Return If(p("IsSerialized").Equals(True), PartType.Asset, If(p("IsLot").Equals(True), PartType.Lot, PartType.Item))
    End Function

    <WebMethod()>
    Public Function LotExistForPart(ByVal PartId As Integer, ByVal LotNumber As String) As Boolean
        Return FindOne("Lots", "PartID", PartId, "LotNumber", LotNumber) IsNot Nothing
    End Function

    ''' <summary>A part by UPC or name; without one, message says so and the table is empty.</summary>
    <WebMethod()>
    Public Function PartLookup(ByVal ref As String, ByRef message As String) As DataSet
        Dim p As DataRow = If(FindOne("Parts", "UPC", ref), FindOne("Parts", "PartName", ref))
        message = If(p Is Nothing, "No part found for '" & ref & "'.", "")
        Return DataSetOf(Reply("Part", If(p Is Nothing, New DataRow() {}, {p}), "PartID", "PartName", "Description", "UPC"))
    End Function


    ''' <summary>The part's units (Table: PartUnitOfMeasureID, PartID, UnitOfMeasure, UnitMultiplier, RowNum); WithDefault:
    ''' Table1 names the unit used by default for the action.</summary>
    <WebMethod()>
    Public Function GetPartUnitOfMeasures(ByVal PartId As Integer) As DataSet
        Return Units(PartId, Nothing)
    End Function

    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault2(ByVal PartId As Integer, ByVal Action As UoMActions, ByVal DocumentDetailID As Integer?) As DataSet
        Return Units(PartId, Action.ToString())
    End Function

    ''' <summary>The bins that hold the part (WHName, QTY); IsPutAwayBin stays empty for the device to mark added bins.</summary>
    <WebMethod()>
    Public Function PartWarehouseLocations(ByVal partID As String) As DataSet
        Return Holding(CInt(partID), Nothing)
    End Function

    <WebMethod()>
    Public Function PartWarehouseLocationsByLocation(ByVal partID As String, ByVal ClientLocationID As Integer) As DataSet
        Return Holding(CInt(partID), ClientLocationID)
    End Function

    Private Function Holding(ByVal partID As Integer, ByVal locationID As Integer?) As DataSet
        Dim t As DataTable = NewTable("Table", "WHName,PartName,QTY:decimal,IsPutAwayBin")
        Dim name As Object = FindOne("Parts", "PartID", partID)("PartName")
        For Each r As DataRow In PartLocations(partID, locationID).Tables(0).Rows
            t.Rows.Add(r("WHName"), name, r("QTY"))
        Next
        Return DataSetOf(t)
    End Function

    <WebMethod()>
    Public Function PartDescription(ByVal partId As Integer) As String
        Return Convert.ToString(PartRow(partId)("Description"))
    End Function

    <WebMethod()>
    Public Function PartExistsAtWarehouseLocation(ByVal partID As String, ByVal Bin As String) As Boolean
        Dim b As DataRow = FindOne("Bins", "WHName", If(Bin, "").Trim())
        Return b IsNot Nothing AndAlso IsNumeric(partID) AndAlso PartsIn(b("WarehouseLocationID")).Contains(CInt(partID))
    End Function

    <WebMethod()>
    Public Function LotNumberByLotID(ByVal LotID As Integer) As String
        Dim l As DataRow = FindOne("Lots", "LotID", LotID)
        Return If(l Is Nothing, "", CStr(l("LotNumber")))
    End Function
End Class

Public Enum PartType
    Asset
    Item
    Lot
End Enum

Public Enum UoMActions
    OrderPick
    Receiving
    BinMove
    AddInv
    RemInv
    LabelPrint
    KitPick
    KitBuild
    WorkOrder
End Enum
