' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

End Class

''' <summary>What the receiving, transactions, parts and support stand-ins share about purchase orders and receipts.</summary>
Public Module Receipts

    ''' <summary>A reply table; columns "Name" or "Name:type" (int, decimal, bool, date; else text).</summary>
    Public Function NewTable(ByVal name As String, ByVal columns As String) As DataTable
        Dim t As New DataTable(name)
        For Each c As String In columns.Split(","c)
            Dim p As String() = c.Split(":"c)
            t.Columns.Add(p(0), If(p.Length = 1, GetType(String), If(p(1) = "int", GetType(Integer), If(p(1) = "decimal", GetType(Decimal), If(p(1) = "bool", GetType(Boolean), GetType(DateTime))))))
        Next
        Return t
    End Function

End Module
