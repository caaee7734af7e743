' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

    ' --- Add Client Inventory ---
    ''' <summary>Checks a lot scan before the quantity: the bin, the part of the line, the lot. A known lot offers
    ''' its expiry read-only (and asks to confirm an expired one); a new lot asks for its expiry.</summary>
    <WebMethod()>
    Public Function ReceiveLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotReceivePrompt
        Dim p As New LotReceivePrompt With {.ExpiresPrompt = "Expires"}
        Dim d As DataRow = FindOne("OrderLines", "DocumentDetailID", DocumentDetailID)
        If FindOne("Bins", "WHName", Bin) Is Nothing Then p.BinError = "Bin " & Bin & " does not exist."
        If d Is Nothing OrElse CInt(d("PartID")) <> PartID OrElse Not FindOne("Parts", "PartID", PartID)("IsLot").Equals(True) Then p.PartError = "This part is not received by lot on this line."
        If String.IsNullOrEmpty(LotNumber) Then
            p.LotError = "A lot number is required."
        ElseIf LotNumber <> "." Then
            Dim lot As DataRow = FindOne("Lots", "PartID", PartID, "LotNumber", LotNumber)
            If lot IsNot Nothing AndAlso Not IsDBNull(lot("ExpirationDate")) Then
                p.ExpiresValue = CDate(lot("ExpirationDate")).ToShortDateString()
                p.ExpiresReadonly = True
                p.Info = "Lot " & LotNumber & " exists."
                If CDate(lot("ExpirationDate")) < Today Then p.ErrorPrompt1 = "Lot " & LotNumber & " expired on " & p.ExpiresValue & ". Receive anyway?"
            End If
        End If
        Return p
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
            Inventory.AddStock(b("WarehouseLocationID"), PartID, l("LotID"), CDec(info.QTY))
            Audit("Add Client Inventory", PartID, b("WarehouseLocationID"), CDec(info.QTY), AuditReasonCodeID, AuditNotes)
            r.LotID = l("LotID")
            r.Info = "Lot " & ln & " now holds " & OnHand(b("WarehouseLocationID"), PartID, l("LotID")) & " in " & b("WHName") & "."
        Catch ex As SoapException
            r.OtherError = ex.Message
        End Try
        Return r
    End Function

    <WebMethod()>
    Public Function ReceiveAssetPrompt(ByVal PartID As Integer) As AssetReceivePrompt
        Dim p As New AssetReceivePrompt
        For Each f As DataRow In Find("AssetFields", "PartID", PartID)
            Dim n As String = "Custom" & f("Field")
            For Each pair In {({"Prompt", f("Prompt")}), ({"Enabled", True}), ({"Required", f("Required")}), ({"Format", f("Format")})}
                GetType(AssetReceivePrompt).GetField(n & pair(0)).SetValue(p, If(IsDBNull(pair(1)), Nothing, pair(1)))
            Next
        Next
        Return p
    End Function

    ''' <summary>Keeps the asset's custom field (Assets.Custom1, the one field the parts of this warehouse ask for).</summary>
    <WebMethod()>
    Public Sub SetAssetCustomFields(ByVal AssetID As Double, ByVal info As AssetReceiveInformation)
        Dim a As DataRow = FindOne("Assets", "AssetID", CInt(AssetID))
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        If info IsNot Nothing Then a("Custom1") = If(info.Custom1, DBNull.Value)
    End Sub

End Class

Public Class AssetReceivePrompt
    Public Custom1Prompt, Custom2Prompt, Custom3Prompt, Custom4Prompt As String
    Public Custom1Format, Custom2Format, Custom3Format, Custom4Format As String
    Public Custom1Required, Custom2Required, Custom3Required, Custom4Required As Boolean
    Public Custom1Enabled, Custom2Enabled, Custom3Enabled, Custom4Enabled As Boolean
End Class

Public Class AssetReceiveInformation
    Public Custom1, Custom2, Custom3, Custom4 As String
End Class

Public Class LotReceivePrompt
    Public BinError, PartError, LotError, Info, ErrorPrompt1, ExpiresPrompt, ExpiresValue As String
    Public ExpiresReadonly As Boolean
End Class

Public Class LotReceiveInformation
    Public QTY As Double
    Public dtExpires, Custom1, Custom2, Custom3, Custom4, UserName, Notes As String
End Class

Public Class LotReceiveResult
    Public QTYError, ExpiresError, OtherError, Info As String
    Public DocumentLineItemID, LotID As Integer
End Class
