' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

    ' --- Order Pick ---
    ''' <summary>The bin's ID, -1 for an unknown name.</summary>
    <WebMethod()>
    Public Function GetWarehouseLocationID(ByVal WHName As String) As Integer
        Dim b As DataRow = FindOne("Bins", "WHName", WHName)
        Return If(b Is Nothing, -1, CInt(b("WarehouseLocationID")))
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
    Public Function WarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation, "LocationID", LocationID) IsNot Nothing
    End Function

    ''' <summary>Where a lot is, for picking by lot alone: the one bin holding it (in the bin given, when given) with its
    ''' quantity, or why not (several bins, no such lot, none left).</summary>
    <WebMethod()>
    Public Function LotSerializedModeGetInformation3(ByVal LotNumber As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal PartID As Integer?, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal WarehouseLocationID As Integer?) As LotSerializedInformation
        Dim r As New LotSerializedInformation
        Dim lots As List(Of DataRow) = Find("Lots", "LotNumber", LotNumber).Where(Function(l) Not PartID.HasValue OrElse l("PartID").Equals(PartID.Value)).ToList()
        Dim held As List(Of DataRow) = Data.Tables("Stock").Rows.Cast(Of DataRow)().Where(Function(s) CDec(s("QTY")) > 0 AndAlso lots.Any(Function(l) l("LotID").Equals(s("LotID"))) AndAlso (Not WarehouseLocationID.HasValue OrElse s("WarehouseLocationID").Equals(WarehouseLocationID.Value))).ToList()
        If lots.Count = 0 Then
            r.result = ResultType.NotFound
            r.resultMessage = "Lot " & LotNumber & " not found."
        ElseIf held.Count = 0 Then
            r.result = ResultType.NoInventoryLeft
            r.resultMessage = "No inventory left of lot " & LotNumber & "."
        ElseIf held.Select(Function(s) s("WarehouseLocationID")).Distinct().Count() > 1 Then
            r.result = ResultType.MultipleResults
            r.resultMessage = "Lot " & LotNumber & " is in more than one bin."
        Else
            r.result = ResultType.Success
            r.Qty = held.Sum(Function(s) CDbl(s("QTY")))
            r.WHName = CStr(FindOne("Bins", "WarehouseLocationID", held(0)("WarehouseLocationID"))("WHName"))
            r.PartName = CStr(FindOne("Parts", "PartID", held(0)("PartID"))("PartName"))
        End If
        Return r
    End Function

    Public Enum ResultType
        Success
        MultipleResults
        NotFound
        NoInventoryLeft
    End Enum

    Public Class LotSerializedInformation
        Public result As ResultType
        Public resultMessage As String
        Public PartName As String
        Public Qty As Double
        Public WHName As String
    End Class

End Class
