' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

    ' --- Login (the user's bins, UserBinFilter) ---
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

End Class
