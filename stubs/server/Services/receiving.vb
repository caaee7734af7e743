' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

    ' --- Add Client Inventory ---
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

    ''' <summary>Adds a quantity of a lot (a new lot for a new number, or '.') to a bin; refusals come back in OtherError.</summary>
    <WebMethod()>
    Public Function CreateLotNumberAndInventory3(ByVal PartID As Integer, ByVal LotNumber As String, ByVal BinName As String, ByVal info As LotReceiveInformation, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As LotReceiveResult
        Dim r As New LotReceiveResult
        Try
            Dim b As DataRow = BinNamed(BinName)
            Dim p As DataRow = PartRow(PartID)
            If Kind(p) <> "Lot" Then Throw Refuse(p("PartName") & " is not lot tracked.")
            If info Is Nothing OrElse info.QTY <= 0 Then
                r.QTYError = "The quantity must be greater than 0."
                Throw Refuse(r.QTYError)
            End If
            Dim ln As String = If(LotNumber, "").Trim()
            If ln = "" Then Throw Refuse("A lot number is needed.")
            If ln = "." Then ln = "LOT" & NextID("Lots", "LotID").ToString("00000")
            Dim l As DataRow = LotRow(PartID, ln)
            If l Is Nothing Then
                l = LotRow(PartID, ln, True)
                If IsDate(info.dtExpires) Then l("ExpirationDate") = CDate(info.dtExpires)
            End If
            AddStock(b("WarehouseLocationID"), PartID, l("LotID"), CDec(info.QTY))
            Audit("Add Client Inventory", PartID, b("WarehouseLocationID"), CDec(info.QTY), AuditReasonCodeID, AuditNotes)
            r.LotID = l("LotID")
            r.Info = "Lot " & ln & " now holds " & OnHand(b("WarehouseLocationID"), PartID, l("LotID")) & " in " & b("WHName") & "."
        Catch ex As SoapException
            r.OtherError = ex.Message
        End Try
        Return r
    End Function

    ''' <summary>The asset screen's prompts; no part of this warehouse has asset custom fields, so none is enabled.</summary>
    <WebMethod()>
    Public Function ReceiveAssetPrompt(ByVal PartID As Integer) As AssetReceivePrompt
        Return New AssetReceivePrompt With {.Info = PartRow(PartID)("PartName")}
    End Function

End Class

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

Public Class AssetReceivePrompt
    Public Info As String
    Public Custom1Enabled, Custom2Enabled, Custom3Enabled, Custom4Enabled As Boolean
End Class
