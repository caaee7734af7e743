' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

    ' --- Replenishments ---

    ''' <summary>The common locations (carts), of one location when locationID is given.</summary>
    <WebMethod()>
    Public Function CommonWarehouseListByLocationID(ByVal locationID As String) As DataSet
        Dim bins As List(Of DataRow) = Find("Bins", "bCommonLocation", True)
        If Not String.IsNullOrEmpty(locationID) Then bins = bins.Where(Function(b) b("LocationID").ToString() = locationID).ToList()
        Return DataSetOf(Reply("Bins", bins, "WarehouseLocationID", "WHName", "LocationID"))
    End Function

End Class
