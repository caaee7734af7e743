' Stand-in for the notification web service (proxy: 004_melviRel/src/WELMETEC_Notification). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/notification.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification")>
Public Class notification
    Inherits WebService

End Class
