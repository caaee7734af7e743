' Stand-in for the shipping web service (proxy: 004_melviRel/src/WELMETEC_Shipping). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/shipping.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")>
Public Class shipping
    Inherits WebService

End Class
