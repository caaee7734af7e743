' Stand-in for the vendor web service (proxy: 004_melviRel/src/WELMETEC_Vendor). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/vendor.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor")>
Public Class vendor
    Inherits WebService

End Class
