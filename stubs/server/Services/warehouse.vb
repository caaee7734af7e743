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

    ' --- Receiving ---
    <WebMethod()>
    Public Function WarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation) IsNot Nothing
    End Function

    ''' <summary>A new bin inside the parent (same location); no row when the parent is unknown or the name is taken.</summary>
    <WebMethod()>
    Public Function CreateChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String) As DataSet
        Return ChildBin(ChildWarehouseLocationNamePrefix & ChildWarehouseLocationName, ParentWarehouseLocationName)
    End Function

    ''' <summary>A new pallet bin in the parent, named after it: parent-P1, parent-P2, ...</summary>
    <WebMethod()>
    Public Function CreateWarehousePallet(ByVal ParentWarehouseLocationName As String) As DataSet
        Dim n As Integer = 1
        Do While FindOne("Bins", "WHName", ParentWarehouseLocationName & "-P" & n) IsNot Nothing
            n += 1
        Loop
        Return ChildBin(ParentWarehouseLocationName & "-P" & n, ParentWarehouseLocationName)
    End Function

    Private Function ChildBin(ByVal name As String, ByVal parentName As String) As DataSet
        Dim parent As DataRow = FindOne("Bins", "WHName", parentName)
        Dim made As New List(Of DataRow)
        If parent IsNot Nothing AndAlso name.Trim() <> "" AndAlso FindOne("Bins", "WHName", name) Is Nothing Then
            made.Add(Data.Tables("Bins").Rows.Add(NextID("Bins", "WarehouseLocationID"), name, parent("LocationID"), parent("WarehouseLocationID")))
        End If
        Return DataSetOf(Reply("Table", made, "WarehouseLocationID", "WHName", "ParentID"))
    End Function

End Class
