' Stand-in for the custom web service (proxy: 004_melviRel/src/WELMETEC_Custom). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/custom.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom")>
Public Class custom
    Inherits WebService

End Class
