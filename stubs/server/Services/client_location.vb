' Stand-in for the client_location web service (proxy: 004_melviRel/src/WELMETEC_Client). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/client_location.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location")>
Public Class client_location
    Inherits WebService

    ' --- Receiving ---
    ''' <summary>The clients with an open purchase order (receiving) or sales order.</summary>
    <WebMethod()>
    Public Function ClientListOpen(ByVal isReceiving As Boolean) As DataSet
        Dim ids As New HashSet(Of Object)(OpenDocuments(isReceiving, Nothing).Select(Function(o) o("ClientID")))
        Return DataSetOf(Reply("Table", Data.Tables("Clients").Rows.Cast(Of DataRow)().Where(Function(c) ids.Contains(c("ClientID"))), "ClientID", "ClientName"))
    End Function

End Class
