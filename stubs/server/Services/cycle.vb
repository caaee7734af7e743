' Stand-in for the cycle web service (proxy: 004_melviRel/src/WELMETEC_Cycle). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/cycle.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/cycle")>
Public Class cycle
    Inherits WebService

End Class
