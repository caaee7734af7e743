' Stand-in for the parts web service (proxy: 004_melviRel/src/WELMETEC_Parts). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/parts.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class parts
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The id of a part by name, -1 for an unknown part.</summary>
    <WebMethod()>
    Public Function PartID(ByVal partName As String) As Double
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        Return If(p Is Nothing, -1, CDbl(p("PartID")))
    End Function

    <WebMethod()>
    Public Function PartName(ByVal partId As Integer) As String
        Dim p As DataRow = FindOne("Parts", "PartID", partId)
        Return If(p Is Nothing, Nothing, CStr(p("PartName")))
    End Function

    ''' <summary>Up to numb parts (PartID, PartName) whose name begins with the filter, by name.</summary>
    <WebMethod()>
    Public Function SimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer) As DataSet
        Dim rows = Find("Parts").Where(Function(p) CStr(p("PartName")).StartsWith(If(filter, ""), StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) CStr(p("PartName"))).Take(Math.Abs(numb))
        Return DataSetOf(Reply("Parts", rows, "PartID", "PartName"))
    End Function

    ''' <summary>The units of a part (RowNum, UnitOfMeasure, UnitMultiplier) and, in a second table, the unit
    ''' its DefaultFor names for the action.</summary>
    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal DocumentDetailID As Nullable(Of Integer)) As DataSet
        Dim units As List(Of DataRow) = Find("PartUoMs", "PartID", PartId)
        Dim t As New DataTable("Table")
        t.Columns.Add("RowNum", GetType(Integer))
        t.Columns.Add("UnitOfMeasure")
        t.Columns.Add("UnitMultiplier", GetType(Decimal))
        For Each u As DataRow In units
            t.Rows.Add(t.Rows.Count + 1, u("UnitOfMeasure"), u("UnitMultiplier"))
        Next
        Return DataSetOf(t, Reply("DefaultUoM", units.Where(Function(u) ("," & u("DefaultFor").ToString() & ",").Contains("," & Action & ",")), "UnitOfMeasure"))
    End Function

End Class
