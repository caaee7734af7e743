' Stand-in for the AssetTracking web service (proxy: 004_melviRel/src/WELMETEC_AssetTracking). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/AssetTracking.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking")>
Public Class AssetTracking
    Inherits WebService

    ' --- Check In / Out, My Tasks ---
    <WebMethod()>
    Public Function GetClients() As DataSet
        Return DataSetOf(Reply("Clients", Find("Clients"), "ClientID", "ClientName"))
    End Function

End Class
