' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

End Class
