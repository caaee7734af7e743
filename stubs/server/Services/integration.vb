' Stand-in for the integration web service (proxy: 004_melviRel/src/WELMETEC_Integration). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/integration.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration")>
Public Class integration
    Inherits WebService

    ' --- Receiving ---
    <WebMethod()>
    Public Function ExistsPart(ByVal strPartName As String) As Boolean
        Return FindOne("Parts", "PartName", strPartName) IsNot Nothing
    End Function

    ''' <summary>Adds a line for the part to the document; empty when done, else why not.</summary>
    <WebMethod()>
    Public Function AddDocumentLineToIntegrationOut(ByVal DocNumber As String, ByVal PartName As String, ByVal QTY As Double, ByVal IsReceiving As Boolean, ByVal UnitPrice As Double?) As String
        Dim doc As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        Dim p As DataRow = FindOne("Parts", "PartName", PartName)
        If doc Is Nothing Then Return "Document " & DocNumber & " does not exist."
        If p Is Nothing Then Return "Part " & PartName & " does not exist."
        If QTY <= 0 Then Return "Quantity must be greater than zero."
        Data.Tables("OrderLines").Rows.Add(NextID("OrderLines", "DocumentDetailID"), doc("DocumentID"), p("PartID"), CDec(QTY), 0D)
        Return ""
    End Function

End Class
