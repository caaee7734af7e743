' Stand-in for the metrics web service (proxy: 004_melviRel/src/WELMETEC_Metrics). How to add a web method: see support.vb.
<ServicePath("/service/metrics.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class metrics
    Inherits WebService

End Class
