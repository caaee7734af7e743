' Stand-in for the transactions web service (proxy: 004_melviRel/src/WELMETEC_Transactions). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/transactions.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions")>
Public Class transactions
    Inherits WebService

    ' --- Check In / Out, My Tasks ---
    ''' <summary>Whether a document is a receipt (purchase order) rather than an order to pick; an unknown one is refused.</summary>
    <WebMethod()>
    Public Function TransactionIsReceiving(ByVal DocNumber As String) As Boolean
        Dim o As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        If o Is Nothing Then Throw Refuse("Document " & DocNumber & " not found.")
        Return o("IsReceiving").Equals(True)
    End Function

End Class
