' Stand-in for the custom web service (proxy: 004_melviRel/src/WELMETEC_Custom). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/custom.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom")>
Public Class custom
    Inherits WebService

    ' --- Receiving ---
    ''' <summary>Runs a named lookup with its parameters (@Name, value); sp_Lookup_DocumentHeader: the header of a
    ''' document (@DocNumber). An unknown lookup is refused.</summary>
    <WebMethod()>
    Public Function Lookup(ByVal strPrmNames() As String, ByVal strPrmValues() As String, ByVal strCommandName As String, ByRef strMessage As String) As DataSet
        Dim prm As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To Math.Min(strPrmNames.Length, strPrmValues.Length) - 1
            prm(strPrmNames(i)) = strPrmValues(i)
        Next
        Select Case strCommandName
            Case "sp_Lookup_DocumentHeader"
                Dim t As DataTable = NewTable("Table", "DocNumber,Client,Vendor,Location,Status,Lines:int,Ordered:decimal,Received:decimal")
                Dim doc As DataRow = FindOne("Orders", "DocNumber", If(prm.ContainsKey("@DocNumber"), prm("@DocNumber"), Nothing))
                If doc IsNot Nothing Then
                    Dim lines As List(Of DataRow) = Find("OrderLines", "DocumentID", doc("DocumentID"))
                    Dim v As DataRow = FindOne("Vendors", "VendorID", doc("VendorID"))
                    t.Rows.Add(doc("DocNumber"), FindOne("Clients", "ClientID", doc("ClientID"))("ClientName"), If(v Is Nothing, Nothing, v("VendorName")), doc("LocationName"), doc("Status"),
                               lines.Count, lines.Sum(Function(l) CDec(l("QTY"))), lines.Sum(Function(l) Received(l)))
                End If
                strMessage = t.Rows.Count & " row(s)"
                Return DataSetOf(t)
            Case Else
                Throw Refuse("Unknown lookup " & strCommandName & ".")
        End Select
    End Function

End Class
