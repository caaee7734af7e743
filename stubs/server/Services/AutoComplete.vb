' Stand-in for the AutoComplete web service (proxy: 004_melviRel/src/WELMETEC_AutoComplete). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/AutoComplete.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete")>
Public Class AutoComplete
    Inherits WebService

End Class
