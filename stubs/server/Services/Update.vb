' Stand-in for the Update web service (proxy: 004_melviRel/src/WELMETEC_Update). How to add a web method: see support.vb.
<ServicePath("/WebUpdate/Update.asmx")>
<WebService(Namespace:="http://tempuri.org/WebUpdate/WebUpdates")>
Public Class Update
    Inherits WebService

End Class
