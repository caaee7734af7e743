' Stand-in for the notification web service (proxy: 004_melviRel/src/WELMETEC_Notification). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/notification.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification")>
Public Class notification
    Inherits WebService

    ' --- Add Client Inventory ---
    ''' <summary>Keeps the event (table Events) for whoever subscribes to it.</summary>
    <WebMethod()>
    Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
        Data.Tables("Events").Rows.Add(eventName, sendingType, field, Now)
    End Sub

End Class
