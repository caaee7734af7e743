' Stand-in for the printing web service (proxy: 004_melviRel/src/WELMETEC_Printing). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/printing.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/printing")>
Public Class printing
    Inherits WebService

End Class
