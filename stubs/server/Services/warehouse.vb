' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

    ' --- Blind, Technical and Guided Count, Not Found Commit, Add and Remove Client Inventory ---
    <WebMethod()>
    Public Function WarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation) IsNot Nothing
    End Function

    <WebMethod()>
    Public Function WarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation, "LocationID", LocationID) IsNot Nothing
    End Function

    ''' <summary>The names of a depot's bins, sorted (the device searches them by halves).</summary>
    <WebMethod()>
    Public Function WarehouseByLocationArray(ByVal locationID As String) As String()
        Dim names As String() = Find("Bins", "LocationID", If(IsNumeric(locationID), CInt(locationID), -1)).Select(Function(b) CStr(b("WHName"))).ToArray()
        Array.Sort(names)
        Return names
    End Function

    ''' <summary>A number that changes when the depot's bin list does, for the device's cached copy.</summary>
    <WebMethod()>
    Public Function WarehouseByLocationArrayHashcode(ByVal locationID As String) As Long
        Dim h As Long = 17
        For Each c As Char In String.Join(vbLf, WarehouseByLocationArray(locationID))
            h = (h * 31 + AscW(c)) Mod 1000000007L
        Next
        Return h
    End Function

    <WebMethod()>
    Public Function duplicateWarehouseLocationsExist(ByVal strWarehouseLocation As String) As Boolean
        Return Find("Bins", "WHName", If(strWarehouseLocation, "").Trim()).Count > 1
    End Function

    ''' <summary>The shortages counts (and picks) reported, one line per part, bin and lot, bin by bin.</summary>
    <WebMethod()>
    Public Function GetPartsNotFound() As DataSet
        Return NotFoundLines(Function(b) True)
    End Function

    <WebMethod()>
    Public Function GetPartsNotFoundByLocation(ByVal LocationID As Integer) As DataSet
        Return NotFoundLines(Function(b) b("LocationID").Equals(LocationID))
    End Function

    ''' <summary>The stock is there after all: the report is dropped and the stock stays.</summary>
    <WebMethod()>
    Public Sub InventoryNotFoundClear(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
        For Each n As DataRow In Reports(PartID, BinID, LotNumber)
            Data.Tables("NotFound").Rows.Remove(n)
        Next
    End Sub

    ''' <summary>The stock is gone: what was reported missing (at most what the bin still holds) leaves the bin.</summary>
    <WebMethod()>
    Public Sub InventoryNotFoundCommit(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
        Dim found As List(Of DataRow) = Reports(PartID, BinID, LotNumber)
        Dim qty As Decimal = found.Sum(Function(n) CDec(n("QTY")))
        Dim p As DataRow = PartRow(PartID)
        If Kind(p) = "Asset" Then
            For Each a As DataRow In AssetsIn(BinID, PartID).Where(Function(x) LotNumber = "" OrElse String.Compare(CStr(x("SerialNumber")), LotNumber, True) = 0).Take(CInt(qty)).ToList()
                a("WarehouseLocationID") = DBNull.Value
            Next
        Else
            Dim lot As DataRow = If(LotNumber = "", Nothing, LotRow(PartID, LotNumber))
            Dim lotID As Object = If(lot Is Nothing, Nothing, lot("LotID"))
            If lot IsNot Nothing OrElse LotNumber = "" Then TakeStock(BinID, PartID, lotID, Math.Min(qty, OnHand(BinID, PartID, lotID)))
        End If
        Audit("Not Found Commit", PartID, BinID, -qty, -1, UserName)
        For Each n As DataRow In found
            Data.Tables("NotFound").Rows.Remove(n)
        Next
    End Sub

    Private Function Reports(ByVal partID As Integer, ByVal binID As Integer, ByRef lotNumber As String) As List(Of DataRow)
        lotNumber = If(lotNumber, "")
        Dim found As List(Of DataRow) = Find("NotFound", "PartID", partID, "WarehouseLocationID", binID, "LotNumber", lotNumber)
        If found.Count = 0 Then Throw Refuse("No not-found report for part " & partID & " in bin " & binID & If(lotNumber = "", "", " lot " & lotNumber) & ".")
        Return found
    End Function

    Private Function NotFoundLines(ByVal inLocation As Func(Of DataRow, Boolean)) As DataSet
        Dim lines As New List(Of Object())
        For Each g In Find("NotFound").GroupBy(Function(n) Tuple.Create(CInt(n("PartID")), CInt(n("WarehouseLocationID")), CStr(n("LotNumber")).ToUpper()))
            Dim n As DataRow = g.First()
            Dim b As DataRow = FindOne("Bins", "WarehouseLocationID", n("WarehouseLocationID"))
            Dim p As DataRow = PartRow(n("PartID"))
            If inLocation(b) Then lines.Add(New Object() {b("WHName"), b("WarehouseLocationID"), p("PartName"), p("PartID"), n("LotNumber"), g.Max(Function(x) CDate(x("dtNotFound"))), n("NotFoundBy"), DBNull.Value, DBNull.Value, DBNull.Value, p("Description")})
        Next
        Return DataSetOf(TableOf("PartsNotFound", "WHName,WarehouseLocationID:Int32,PartName,PartID:Int32,LotNumber,dtNotFound:DateTime,NotFoundBy,Custom2,Custom3,Custom4,PartDescription",
                                 lines.OrderBy(Function(l) CStr(l(0))).ThenBy(Function(l) CStr(l(2)))))
    End Function

End Class
