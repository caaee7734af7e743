' Stand-in for the parts web service (proxy: 004_melviRel/src/WELMETEC_Parts). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/parts.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class parts
    Inherits WebService

    ' --- Blind, Technical and Guided Count, Add and Remove Client Inventory ---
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

    <WebMethod()>
    Public Function PartDescription(ByVal partId As Integer) As String
        Return Convert.ToString(PartRow(partId)("Description"))
    End Function

    <WebMethod()>
    Public Function PartRequires(ByVal PartID As Integer) As PartType
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing Then Throw Refuse("Part " & PartID & " does not exist.")
        Return If(p("IsSerialized").Equals(True), PartType.Asset, If(p("IsLot").Equals(True), PartType.Lot, PartType.Item))
    End Function

    ''' <summary>The part lookup box's list: up to numb parts whose name begins with the filter.</summary>
    <WebMethod()>
    Public Function SimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer) As DataSet
        Dim rows = Find("Parts").Where(Function(p) CStr(p("PartName")).StartsWith(If(filter, "").Trim(), StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) CStr(p("PartName"))).Take(Math.Abs(numb))
        Return DataSetOf(Reply("Parts", rows, "PartID", "PartName", "Description"))
    End Function

    <WebMethod()>
    Public Function PartExistsAtWarehouseLocation(ByVal partID As String, ByVal Bin As String) As Boolean
        Dim b As DataRow = FindOne("Bins", "WHName", If(Bin, "").Trim())
        Return b IsNot Nothing AndAlso IsNumeric(partID) AndAlso PartsIn(b("WarehouseLocationID")).Contains(CInt(partID))
    End Function

    ''' <summary>A part by UPC or name; without one, message says so and the table is empty.</summary>
    <WebMethod()>
    Public Function PartLookup(ByVal ref As String, ByRef message As String) As DataSet
        Dim p As DataRow = If(FindOne("Parts", "UPC", ref), FindOne("Parts", "PartName", ref))
        message = If(p Is Nothing, "No part found for '" & ref & "'.", "")
        Return DataSetOf(Reply("Part", If(p Is Nothing, New DataRow() {}, {p}), "PartID", "PartName", "Description", "UPC"))
    End Function

    <WebMethod()>
    Public Function LotNumberByLotID(ByVal LotID As Integer) As String
        Dim l As DataRow = FindOne("Lots", "LotID", LotID)
        Return If(l Is Nothing, "", CStr(l("LotNumber")))
    End Function

    ''' <summary>The bins holding a part and how much each holds.</summary>
    <WebMethod()>
    Public Function PartWarehouseLocations(ByVal partID As String) As DataSet
        Return DataSetOf(BinQuantities(CInt(partID)))
    End Function

End Class

Public Enum PartType
    Asset
    Item
    Lot
End Enum
