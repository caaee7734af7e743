' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

    ' --- Build Kits, Break Kits ---
    ''' <summary>What the lot screen asks before a lot is added to a bin: refusals of bin, part or lot, and an existing lot's values.</summary>
    <WebMethod()>
    Public Function ReceiveLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotReceivePrompt
        Dim r As New LotReceivePrompt With {.ExpiresPrompt = "Expires"}
        Dim bins As Integer = Find("Bins", "WHName", If(Bin, "").Trim()).Count
        If bins <> 1 Then r.BinError = If(bins = 0, "Bin '" & Bin & "' does not exist.", "Duplicate bin name '" & Bin & "'.")
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing OrElse Kind(p) <> "Lot" Then r.PartError = "Part " & PartID & " is not lot tracked."
        If String.IsNullOrEmpty(If(LotNumber, "").Trim()) Then r.LotError = "Enter a lot number ('.' for a new one)."
        Dim l As DataRow = If(p Is Nothing OrElse r.LotError IsNot Nothing, Nothing, LotRow(PartID, LotNumber))
        If l IsNot Nothing Then
            r.Info = "Lot " & l("LotNumber") & " exists."
            r.ExpiresValue = If(IsDBNull(l("ExpirationDate")), Nothing, CDate(l("ExpirationDate")).ToShortDateString())
            r.ExpiresReadonly = True
        End If
        Return r
    End Function

    ''' <summary>Puts a lot component of a broken kit into a bin (a new lot for a new number, or '.', with the expiry
    ''' given); Nothing when done, else why not.</summary>
    <WebMethod()>
    Public Function KitBreak_Child_Lot(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal Username As String) As String
        Try
            Dim b As DataRow = BinNamed(BinName)
            Dim p As DataRow = PartRow(PartID)
            If Kind(p) <> "Lot" Then Return p("PartName") & " is not lot tracked."
            If info Is Nothing OrElse info.QTY <= 0 Then Return "The quantity must be greater than 0."
            Dim ln As String = If(LotNumber, "").Trim()
            If ln = "" Then Return "A lot number is needed."
            If ln = "." Then ln = "LOT" & NextID("Lots", "LotID").ToString("00000")
            Dim l As DataRow = LotRow(PartID, ln)
            If l Is Nothing Then
                If Not IsDate(info.dtExpires) Then Return "Enter the expiry date of the new lot " & ln & "."
                l = LotRow(PartID, ln, True)
                l("ExpirationDate") = CDate(info.dtExpires)
            End If
            AddStock(b("WarehouseLocationID"), PartID, l("LotID"), CDec(info.QTY))
            Return Nothing
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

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

Public Class LotReceivePrompt
    Public BinError, PartError, LotError, Info, ErrorPrompt1, ErrorPrompt2, ErrorPrompt3, ExpiresPrompt As String
    Public Custom1Prompt, Custom2Prompt, Custom3Prompt, Custom4Prompt, QTYValue, ExpiresValue As String
    Public Custom1Value, Custom2Value, Custom3Value, Custom4Value As String
    Public QTYReadonly, ExpiresReadonly, Custom1Readonly, Custom2Readonly, Custom3Readonly, Custom4Readonly As Boolean
End Class

Public Class LotReceiveInformation
    Public QTY As Double
    Public dtExpires, Custom1, Custom2, Custom3, Custom4, UserName, Notes As String
End Class

Public Class LotReceiveResult
    Public QTYError, ExpiresError, Custom1Error, Custom2Error, Custom3Error, Custom4Error, OtherError, Info As String
    Public DocumentLineItemID As Integer
    Public LotID As Integer
End Class
