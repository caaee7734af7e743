' Stand-in for the receiving web service (proxy: 004_melviRel/src/WELMETEC_Receiving). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/receiving.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>
Public Class receiving
    Inherits WebService

    ' --- Receiving ---
    ' Receipts against a purchase order line (OrderLines): a quantity, a serialized asset or a lot goes into a
    ' bin (Stock, Assets, Lots), is logged in OrderReceipts and counted in the line's QTYReceived. "ToLocation"
    ' variants keep the bin in the given location, "WithPreLine" ones fulfil that pre-received line, "NoOverrec"
    ' ones refuse more than the line's QTY (a quantity answers -1, an asset answers no DataSet).

    <WebMethod()>
    Public Function ReceivePartQTY(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, Nothing, dblDocumentDetailID, dblQTY, strUserName, -1, False)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, Nothing, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID, False)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblDocumentDetailID, dblQTY, strUserName, -1, False)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID, False)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYNoOverrec(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, Nothing, dblDocumentDetailID, dblQTY, strUserName, -1, True)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, Nothing, dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID, True)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYNoOverrecToLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblDocumentDetailID, dblQTY, strUserName, -1, True)
    End Function

    <WebMethod()>
    Public Function ReceivePartQTYNoOverrecToLocationWithPreLine(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal dblQTY As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Double
        Return ReceiveQty(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblDocumentDetailID, dblQTY, strUserName, PreDocumentLineItemID, True)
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

    <WebMethod()>
    Public Function ReceiveAsset(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, -1, Nothing, False)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, -1, info, False)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetWithPreline(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, Nothing, False)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetWithPrelineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info, False)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetNoOverrec(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, -1, Nothing, True)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetNoOverrecWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal info As AssetReceiveInformation) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, -1, info, True)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetNoOverrecWithPreLine(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, Nothing, True)
    End Function

    <WebMethod()>
    Public Function ReceiveAssetNoOverrecWithPreLineWithCustomFields(ByVal dblPartID As Double, ByVal dblClientLocation As Double, ByVal strPurchaseOrder As String, ByVal strWareHouselocation As String, ByVal strSerialNumber As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer, ByVal info As AssetReceiveInformation) As DataSet
        Return ReceiveOneAsset(dblPartID, dblClientLocation, strWareHouselocation, strSerialNumber, dblDocumentID, dblDocumentDetailID, strUserName, PreDocumentLineItemID, info, True)
    End Function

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

    <WebMethod()>
    Public Function ReceiveLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
        Return ReceiveLot(DocumentDetailID, PartID, Bin, Nothing, LotNumber, info, -1)
    End Function

    <WebMethod()>
    Public Function ReceiveLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer) As LotReceiveResult
        Return ReceiveLot(DocumentDetailID, PartID, Bin, Nothing, LotNumber, info, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function ReceiveLot2ToLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
        Return ReceiveLot(DocumentDetailID, PartID, Bin, CInt(ClientLocationID), LotNumber, info, -1)
    End Function

    <WebMethod()>
    Public Function ReceiveLot2ToLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotReceiveInformation, ByVal PreDocumentLineItemID As Integer) As LotReceiveResult
        Return ReceiveLot(DocumentDetailID, PartID, Bin, CInt(ClientLocationID), LotNumber, info, PreDocumentLineItemID)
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

    ''' <summary>Keeps the asset's custom field (Assets.Custom1, the one field the parts of this warehouse ask for).</summary>
    <WebMethod()>
    Public Sub SetAssetCustomFields(ByVal AssetID As Double, ByVal info As AssetReceiveInformation)
        Dim a As DataRow = FindOne("Assets", "AssetID", CInt(AssetID))
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        If info IsNot Nothing Then a("Custom1") = If(info.Custom1, DBNull.Value)
    End Sub

    ' --- Build Kits, Break Kits ---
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
            Inventory.AddStock(b("WarehouseLocationID"), PartID, l("LotID"), CDec(info.QTY))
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

    Public Function Line(ByVal detailID As Double) As DataRow
        Dim d As DataRow = FindOne("OrderLines", "DocumentDetailID", CInt(detailID))
        If d Is Nothing Then Throw Refuse("Document line " & detailID & " does not exist.")
        Return d
    End Function

    Public Function PartOf(ByVal partID As Object) As DataRow
        Return FindOne("Parts", "PartID", CInt(partID))
    End Function

    ''' <summary>The bin of that name (in that location when one is given), or a refusal.</summary>
    Public Function BinIn(ByVal name As String, ByVal locationID As Integer?) As DataRow
        Dim b As DataRow = FindOne("Bins", "WHName", name)
        If b Is Nothing Then Throw Refuse("Bin " & name & " does not exist.")
        If locationID.HasValue AndAlso Not b("LocationID").Equals(locationID.Value) Then Throw Refuse("Bin " & name & " is not in this location.")
        Return b
    End Function

    Public Sub AddStock(ByVal binID As Object, ByVal partID As Object, ByVal lotID As Object, ByVal qty As Decimal)
        Dim s As DataRow = FindOne("Stock", "WarehouseLocationID", binID, "PartID", partID, "LotID", lotID)
        If s Is Nothing Then
            s = Data.Tables("Stock").Rows.Add(binID, partID, lotID, 0D)
        End If
        s("QTY") = CDec(s("QTY")) + qty
    End Sub

    ''' <summary>What the line has received so far (a line added without it: nothing).</summary>
    Public Function Received(ByVal d As DataRow) As Decimal
        Return If(IsDBNull(d("QTYReceived")), 0D, CDec(d("QTYReceived")))
    End Function

    ''' <summary>Logs a receipt on the line, counts it in QTYReceived and in the pre-received item given.</summary>
    Public Function Record(ByVal d As DataRow, ByVal qty As Decimal, ByVal bin As DataRow, ByVal lotID As Object, ByVal serial As String, ByVal preLine As Integer, ByVal user As String) As Integer
        If preLine > 0 Then
            Dim pre As DataRow = FindOne("PrePicks", "PreDocumentLineItemID", preLine, "DocumentDetailID", d("DocumentDetailID"))
            If pre Is Nothing OrElse CDec(pre("QTYPicked")) + qty > CDec(pre("QTY")) Then Throw Refuse("Pre-received item " & preLine & " is not open on this line.")
            pre("QTYPicked") = CDec(pre("QTYPicked")) + qty
        End If
        Dim id As Integer = NextID("OrderReceipts", "DocumentLineItemID")
        Data.Tables("OrderReceipts").Rows.Add(id, d("DocumentDetailID"), d("PartID"), bin("WarehouseLocationID"), lotID, serial, qty, user, If(preLine > 0, CObj(preLine), DBNull.Value), Now)
        d("QTYReceived") = Received(d) + qty
        Return id
    End Function

    Public Function ReceiveQty(ByVal partID As Double, ByVal bin As String, ByVal locationID As Integer?, ByVal detailID As Double, ByVal qty As Double, ByVal user As String, ByVal preLine As Integer, ByVal noOverrec As Boolean) As Double
        Dim d As DataRow = Line(detailID)
        Dim p As DataRow = PartOf(partID)
        If p Is Nothing OrElse Not d("PartID").Equals(CInt(partID)) Then Throw Refuse("This part is not on this line.")
        If p("IsLot").Equals(True) OrElse p("IsSerialized").Equals(True) Then Throw Refuse(p("PartName") & " is received by lot or serial number.")
        If qty <= 0 Then Throw Refuse("Quantity must be greater than zero.")
        Dim b As DataRow = BinIn(bin, locationID)
        If noOverrec AndAlso Received(d) + CDec(qty) > CDec(d("QTY")) Then Return -1
        AddStock(b("WarehouseLocationID"), d("PartID"), DBNull.Value, CDec(qty))
        Return Record(d, CDec(qty), b, DBNull.Value, Nothing, preLine, user)
    End Function

    ''' <summary>Table AssetID, Message: the new asset, or -1 and why it was refused. A serial "." is generated.</summary>
    Public Function ReceiveOneAsset(ByVal partID As Double, ByVal locationID As Double, ByVal bin As String, ByVal serial As String, ByVal docID As Double, ByVal detailID As Double, ByVal user As String, ByVal preLine As Integer, ByVal info As AssetReceiveInformation, ByVal noOverrec As Boolean) As DataSet
        Dim t As DataTable = NewTable("Table", "AssetID:int,Message")
        Dim d As DataRow = Line(detailID)
        Dim p As DataRow = PartOf(partID)
        Dim b As DataRow = FindOne("Bins", "WHName", bin)
        Dim id As Integer = NextID("Assets", "AssetID")
        If serial = "." Then serial = "SN" & id.ToString("00000")
        Dim why As String = Nothing
        If p Is Nothing OrElse Not d("PartID").Equals(CInt(partID)) OrElse Not d("DocumentID").Equals(CInt(docID)) Then
            why = "This part is not on this line."
        ElseIf Not p("IsSerialized").Equals(True) Then
            why = p("PartName") & " is not serialized."
        ElseIf b Is Nothing OrElse Not b("LocationID").Equals(CInt(locationID)) Then
            why = "Bin " & bin & " does not exist in this location."
        ElseIf String.IsNullOrEmpty(serial) Then
            why = "A serial number is required."
        ElseIf FindOne("Assets", "SerialNumber", serial) IsNot Nothing Then
            why = "Serial number " & serial & " already exists."
        ElseIf info IsNot Nothing Then
            For Each f As DataRow In Find("AssetFields", "PartID", CInt(partID), "Required", True)
                If String.IsNullOrEmpty(CStr(GetType(AssetReceiveInformation).GetField("Custom" & f("Field")).GetValue(info))) Then why = f("Prompt") & " is required."
            Next
        End If
        If why Is Nothing AndAlso noOverrec AndAlso Received(d) + 1 > CDec(d("QTY")) Then Return Nothing
        If why Is Nothing Then
            Data.Tables("Assets").Rows.Add(id, CInt(partID), serial, b("WarehouseLocationID"), If(info Is Nothing, Nothing, info.Custom1))
            Record(d, 1, b, DBNull.Value, serial, preLine, user)
            t.Rows.Add(id, "Received " & serial)
        Else
            t.Rows.Add(-1, why)
        End If
        Return DataSetOf(t)
    End Function

    ''' <summary>Errors by field, or the receipt; a new lot needs an expiry that is not past, a lot "." is generated.</summary>
    Public Function ReceiveLot(ByVal detailID As Integer, ByVal partID As Integer, ByVal bin As String, ByVal locationID As Integer?, ByVal lotNumber As String, ByVal info As LotReceiveInformation, ByVal preLine As Integer) As LotReceiveResult
        Dim r As New LotReceiveResult
        Dim d As DataRow = FindOne("OrderLines", "DocumentDetailID", detailID)
        Dim b As DataRow = FindOne("Bins", "WHName", bin)
        Dim p As DataRow = PartOf(partID)
        If d Is Nothing OrElse p Is Nothing OrElse Not d("PartID").Equals(partID) OrElse Not p("IsLot").Equals(True) Then
            r.OtherError = "This part is not received by lot on this line."
        ElseIf b Is Nothing OrElse (locationID.HasValue AndAlso Not b("LocationID").Equals(locationID.Value)) Then
            r.OtherError = "Bin " & bin & " does not exist in this location."
        ElseIf String.IsNullOrEmpty(lotNumber) Then
            r.OtherError = "A lot number is required."
        End If
        If info Is Nothing OrElse info.QTY <= 0 Then r.QTYError = "Quantity must be greater than zero."
        Dim lot As DataRow = If(lotNumber = ".", Nothing, FindOne("Lots", "PartID", partID, "LotNumber", lotNumber))
        Dim expires As Date
        If lot Is Nothing AndAlso info IsNot Nothing Then
            If Not Date.TryParse(info.dtExpires, expires) Then
                r.ExpiresError = "A new lot needs a valid expiration date."
            ElseIf expires < Today Then
                r.ExpiresError = "The expiration date is in the past."
            End If
        End If
        If r.OtherError IsNot Nothing OrElse r.QTYError IsNot Nothing OrElse r.ExpiresError IsNot Nothing Then Return r
        If lot Is Nothing Then
            Dim id As Integer = NextID("Lots", "LotID")
            If lotNumber = "." Then lotNumber = "LOT" & id.ToString("00000")
            lot = Data.Tables("Lots").Rows.Add(id, partID, lotNumber, expires)
        End If
        AddStock(b("WarehouseLocationID"), partID, lot("LotID"), CDec(info.QTY))
        r.DocumentLineItemID = Record(d, CDec(info.QTY), b, lot("LotID"), Nothing, preLine, info.UserName)
        r.LotID = CInt(lot("LotID"))
        r.Info = String.Format("{0} of lot '{1}' received into {2}.", info.QTY, lotNumber, bin)
        Return r
    End Function

    ''' <summary>The purchase order of that number, or Nothing.</summary>
    Public Function PurchaseOrder(ByVal docNumber As String) As DataRow
        Return FindOne("Orders", "DocNumber", docNumber, "IsReceiving", True)
    End Function

    ''' <summary>Its lines (Table), the serials received on it (Table1) and the cross references of its parts (Table2).</summary>
    Public Function OrderLines(ByVal doc As DataRow) As DataSet
        Dim lines As DataTable = NewTable("Table", "DocumentID:int,DocNumber,DocumentDetailID:int,RowNum:int,PartID:int,PartName,PartDescription,Custom2,Custom3,Custom4,QTY:decimal,QTYReceived:decimal,RequiresSerialNumber:int,RequiresLot:int,ClientName,LocationName,LocationID:int")
        Dim serials As DataTable = NewTable("Table1", "SerialNumber")
        Dim xrefs As DataTable = NewTable("Table2", "PartName,Custom2")
        If doc IsNot Nothing Then
            Dim client As DataRow = FindOne("Clients", "ClientID", doc("ClientID"))
            For Each d As DataRow In Find("OrderLines", "DocumentID", doc("DocumentID"))
                Dim p As DataRow = PartOf(d("PartID"))
                lines.Rows.Add(doc("DocumentID"), doc("DocNumber"), d("DocumentDetailID"), lines.Rows.Count + 1, p("PartID"), p("PartName"), p("Description"), "" & p("UPC"), "", "",
                               d("QTY"), Received(d), If(p("IsSerialized").Equals(True), 1, 0), If(p("IsLot").Equals(True), 1, 0), client("ClientName"), doc("LocationName"), doc("LocationID"))
                If Not IsDBNull(p("UPC")) Then xrefs.Rows.Add(p("PartName"), p("UPC"))
                For Each li As DataRow In Find("OrderReceipts", "DocumentDetailID", d("DocumentDetailID"))
                    If Not IsDBNull(li("SerialNumber")) Then serials.Rows.Add(li("SerialNumber"))
                Next
            Next
        End If
        Return DataSetOf(lines, serials, xrefs)
    End Function

    ''' <summary>Purchase orders (receiving) or sales orders with a line not yet fully received or shipped, in that
    ''' location (a sales order: filled from that depot) when given.</summary>
    Public Function OpenDocuments(ByVal isReceiving As Boolean, ByVal locationID As Integer?) As IEnumerable(Of DataRow)
        Return Data.Tables("Orders").Rows.Cast(Of DataRow)().Where(Function(doc) doc("IsReceiving").Equals(True) = isReceiving AndAlso
            (Not locationID.HasValue OrElse IsDBNull(doc(If(isReceiving, "LocationID", "FROMLocationID"))) OrElse doc(If(isReceiving, "LocationID", "FROMLocationID")).Equals(locationID.Value)) AndAlso
            Find("OrderLines", "DocumentID", doc("DocumentID")).Any(Function(d) If(isReceiving, Received(d), CDec(d("QTYShipped"))) < CDec(d("QTY"))))
    End Function

    ''' <summary>The bins that hold the part (WHName, QTY: its stock, or its assets for a serialized part).</summary>
    Public Function PartLocations(ByVal partID As Integer, ByVal locationID As Integer?) As DataSet
        Dim t As DataTable = NewTable("Table", "WHName,QTY:decimal")
        Dim held = Find("Stock", "PartID", partID).Where(Function(s) CDec(s("QTY")) > 0).Select(Function(s) New With {.Bin = s("WarehouseLocationID"), .Qty = CDec(s("QTY"))}).
            Concat(Find("Assets", "PartID", partID).Where(Function(a) Not IsDBNull(a("WarehouseLocationID"))).Select(Function(a) New With {.Bin = a("WarehouseLocationID"), .Qty = 1D}))
        For Each g In held.GroupBy(Function(h) h.Bin)
            Dim b As DataRow = FindOne("Bins", "WarehouseLocationID", g.Key)
            If Not locationID.HasValue OrElse b("LocationID").Equals(locationID.Value) Then t.Rows.Add(b("WHName"), g.Sum(Function(h) h.Qty))
        Next
        Return DataSetOf(t)
    End Function
End Module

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
