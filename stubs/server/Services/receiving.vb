' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

End Class
