' Stand-in for the notification web service (proxy: 004_melviRel/src/WELMETEC_Notification). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/notification.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification")>
Public Class notification
    Inherits WebService

    ' --- Add Client Inventory ---
    <WebMethod()>
    Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
        Data.Tables("Events").Rows.Add(Now, eventName, sendingType, field)
    End Sub

End Class
