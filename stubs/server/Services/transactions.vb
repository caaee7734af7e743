' Stand-in for the transactions web service (proxy: 004_melviRel/src/WELMETEC_Transactions). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/transactions.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions")>
Public Class transactions
    Inherits WebService

End Class
