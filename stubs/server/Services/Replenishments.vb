' Stand-in for the Replenishments web service (proxy: 004_melviRel/src/WELMETEC_Replenishments). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/Replenishments.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>
Public Class Replenishments
    Inherits WebService

End Class
