' Stand-in for the parts web service (proxy: 004_melviRel/src/WELMETEC_Parts). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/parts.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class parts
    Inherits WebService

    ' --- Order Pick ---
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

    ' --- Receiving ---
    <WebMethod()>
    Public Function PartRequires(ByVal PartID As Integer) As PartType
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing Then Throw Refuse("Part " & PartID & " does not exist.")
        Return If(p("IsSerialized").Equals(True), PartType.Asset, If(p("IsLot").Equals(True), PartType.Lot, PartType.Item))
    End Function

    ''' <summary>The part's units (Table: PartUnitOfMeasureID, PartID, UnitOfMeasure, UnitMultiplier, RowNum); WithDefault:
    ''' Table1 names the unit used by default for the action.</summary>
    <WebMethod()>
    Public Function GetPartUnitOfMeasures(ByVal PartId As Integer) As DataSet
        Return Units(PartId, Nothing)
    End Function

    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, ByVal DocumentDetailID As Integer?) As DataSet
        Return Units(PartId, Action)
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

    Private Function Units(ByVal partID As Integer, ByVal action As String) As DataSet
        Dim t As DataTable = NewTable("Table", "PartUnitOfMeasureID:int,PartID:int,UnitOfMeasure,UnitMultiplier:decimal,RowNum:int")
        For Each u As DataRow In Find("UnitsOfMeasure", "PartID", partID)
            t.Rows.Add(u("PartUnitOfMeasureID"), partID, u("UnitOfMeasure"), u("UnitMultiplier"), t.Rows.Count + 1)
        Next
        If action Is Nothing Then Return DataSetOf(t)
        Return DataSetOf(t, Reply("Table1", Find("UnitsOfMeasure", "PartID", partID, "DefaultAction", action), "UnitOfMeasure"))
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
