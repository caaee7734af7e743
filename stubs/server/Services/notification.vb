' Stand-in for the notification web service (proxy: 004_melviRel/src/WELMETEC_Notification). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/notification.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification")>
Public Class notification
    Inherits WebService

    ' --- Order Pick ---
    ''' <summary>Keeps the event (table Events) for whoever subscribes to it.</summary>
    <WebMethod()>
    Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
        Data.Tables("Events").Rows.Add(eventName, sendingType, field, Now)
    End Sub

    ' --- Receiving ---
    ''' <summary>Label text of a template (table LabelTemplates) with each {Name} replaced by the value given under
    ''' that name; empty for an unknown template.</summary>
    <WebMethod()>
    Public Function GenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String) As Char()
        Return Fill(TemplateName, FieldName, Value)
    End Function

    <WebMethod()>
    Public Function AssetTemplate(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "SerialNumber", SerialNumber, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    <WebMethod()>
    Public Function LotTemplate(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "LotNumber", LotNumber, "Qty", Qty, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    <WebMethod()>
    Public Function ItemTemplate(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "QTY", QTY, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    Private Function Fill(ByVal template As String, ByVal ParamArray pairs() As String) As Char()
        Dim t As DataRow = FindOne("LabelTemplates", "TemplateName", template)
        If t Is Nothing Then Return New Char() {}
        Dim body As String = CStr(t("Body"))
        For i As Integer = 0 To pairs.Length - 1 Step 2
            body = body.Replace("{" & pairs(i) & "}", pairs(i + 1))
        Next
        Return body.ToCharArray()
    End Function

End Class
