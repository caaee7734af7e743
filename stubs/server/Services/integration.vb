' Stand-in for the integration web service (proxy: 004_melviRel/src/WELMETEC_Integration). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/integration.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration")>
Public Class integration
    Inherits WebService

End Class
