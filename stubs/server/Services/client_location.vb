' Stand-in for the client_location web service (proxy: 004_melviRel/src/WELMETEC_Client). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/client_location.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location")>
Public Class client_location
    Inherits WebService

End Class
