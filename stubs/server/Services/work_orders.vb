' Stand-in for the work_orders web service (proxy: 004_melviRel/src/WELMETEC_WorkOrder). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/work_orders.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")>
Public Class work_orders
    Inherits WebService

End Class
