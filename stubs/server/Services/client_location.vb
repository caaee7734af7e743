' Stand-in for the client_location web service (proxy: 004_melviRel/src/WELMETEC_Client). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/client_location.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location")>
Public Class client_location
    Inherits WebService

    ' --- Add Client Inventory ---
    <WebMethod()>
    Public Function GetLocationIdByBinName(ByVal binName As String) As Integer
        Dim b As DataRow = FindOne("Bins", "WHName", If(binName, "").Trim())
        Return If(b Is Nothing OrElse IsDBNull(b("LocationID")), -1, CInt(b("LocationID")))
    End Function

End Class
