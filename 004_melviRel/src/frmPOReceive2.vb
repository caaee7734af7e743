' Runs the handheld purchase-order receiving screen. It asks for a document number and loads the
' order's lines. It then runs a scan loop: a bin first, then a part, then a serial number, lot
' number or quantity, with each receipt posted to the receiving service. DoLookup and LookupPO
' fill lstResults and the document fields, HandleBinScan accepts the bin, and HandleScan
' dispatches on ExpectedScan to RecItem, RecAsset or RecLot. Each of those adds to atLine's
' received count through RecCommon and appends an element to strLineItems. ExpectedScan holds the
' loop's state and its setter rearranges the input controls. Closing the form runs RecComplete,
' which can keep the form open.
Option Explicit On 

Imports agsXMPP
Imports melviRel.WELMETEC_Integration
Imports melviRel.cPrint
Imports melviRel.WELMETEC_Receiving
Imports melviRel.WELMETEC_Warehouse
Imports melviRel.WELMETEC_Parts
Imports melviRel.WELMETEC_Support
Imports melviRel.WELMETEC_Transactions
Imports melviRel.WELMETEC_Notification

''' <summary>
''' Implements frmBaseInterface so that SystemUtil.CallFormKeyDown can route the escape key to
''' FormEscape.
''' </summary>
Public Class frmPOReceive2

    Implements frmBaseInterface
    ''' <summary>
    ''' DocNumber starts as whatever the user typed. LookupPO may replace it with a chosen
    ''' sub-document's number and then with the number stored on the loaded order. It is set to
    ''' empty on cancel, which makes RecComplete skip its receiving events.
    ''' </summary>
    Public DocNumber As String

    ''' <summary>
    ''' LookupPO sets this when a lookup fails, and DoLookup shows it in the next pass of the
    ''' prompt.
    ''' </summary>
    Private errorForDynamicInput As String
    ''' <summary>
    ''' Set when the user cancels the document prompt. Both key handlers and HandleScan stop on it,
    ''' so nothing is processed while the queued close is pending.
    ''' </summary>
    Private bCanceling As Boolean
    ''' <summary>
    ''' Document ID kept as text. It goes into the XML header and the incomplete-receiving event,
    ''' and AddLineToOrder converts it with CDbl.
    ''' </summary>
    Private strDocumentID As String
    ''' <summary>
    ''' XML log of this session. DoLookup writes the opening and the header, each receipt appends
    ''' one line element, and POReceiptEvent adds the closing tag once any line exists.
    ''' </summary>
    Private strLineItems As String
    ''' <summary>
    ''' Location taken from the order's first row. It scopes the bin check, the location-aware
    ''' service calls, pre-receive matching and UserBinFilter.
    ''' </summary>
    Private receiveToLocationID As Integer
    ''' <summary>
    ''' Together with hasSisterShippingDoc, this decides whether RecItem and RecLot ask for a source
    ''' bin and reduce the stock there.
    ''' </summary>
    Private fromLocationIsDepot As Boolean
    ''' <summary>
    ''' Source location passed to the bin picker and to the location-aware source adjustments.
    ''' </summary>
    Private fromLocationID As Integer
    ''' <summary>
    ''' Set True when the order row carries a SisterDocumentID. It suppresses the depot source-bin
    ''' adjustment.
    ''' </summary>
    Private hasSisterShippingDoc As Boolean
    ''' <summary>
    ''' Serial numbers already on the order (table 1 of the order data) plus those received in this
    ''' session. All are upper-cased with trailing spaces trimmed, and RecAsset rejects any scan
    ''' already in the list.
    ''' </summary>
    Private lstSerialNumbers As List(Of String)
    ''' <summary>
    ''' Order lines as entities. IsPOComplete and GetOptimalDetail read this list, and RecCommon
    ''' updates the entity referenced by atLine, which is one of its elements.
    ''' </summary>
    Private lstResults As List(Of ReceiveLineEntity)

    ''' <summary>
    ''' The order line the current scan applies to. GetOptimalDetail sets it, and the ExpectedScan
    ''' setter reads it in every state except PartName.
    ''' </summary>
    Private atLine As ReceiveLineEntity
    Private previousLine As ReceiveLineEntity
    Private _expectedScan As ScanTypes
    ''' <summary>
    ''' Once True, NextPart no longer shows the completion notice. It is set when the user continues
    ''' a fully received order, and after the first notice.
    ''' </summary>
    Private nextPart_SkipNotifyComplete As Boolean = False
    ''' <summary>
    ''' Lot number from the LotNumber step, kept so the following Qty step can pass it to RecLot.
    ''' </summary>
    Private lastLotScanned As String
    ''' <summary>
    ''' Lot details for the next RecLot call. The LotNumber step builds it and RecLot stamps the
    ''' quantity onto it, so it must be set before RecLot runs.
    ''' </summary>
    Private newLotInfo As WELMETEC_Receiving.LotReceiveInformation
    ''' <summary>
    ''' When True, a part or lot scan receives exactly one unit at once and the quantity step is
    ''' skipped.
    ''' </summary>
    Private recWithPartScan As Boolean
    ''' <summary>
    ''' When True, a scanned code is matched case-insensitively against the part name and then
    ''' Custom2, Custom3 and Custom4 before line lookup.
    ''' </summary>
    Private bUseXRrefs As Boolean
    Private showLotWithPart As Boolean = False
    Private invalidLotSNBackToPart As Boolean = False
    ''' <summary>
    ''' When True, quantities above the remaining amount are refused, GetOptimalDetail throws for
    ''' fully received parts, and input is disabled once the order is complete.
    ''' </summary>
    Private preventOverRec As Boolean = False
    ''' <summary>
    ''' When True, an unknown part scan offers to add the part as a new order line.
    ''' </summary>
    Private allowAddLine As Boolean
    ''' <summary>
    ''' These service objects are fetched once, when the form is constructed, and every call below
    ''' goes through the same instances.
    ''' </summary>
    Private oIntegration As WELMETEC_Integration.integration = WS.Integration
    Private oReceiving As WELMETEC_Receiving.receiving = WS.Receiving
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions
    Private oNotification As WELMETEC_Notification.notification = WS.Notification
    Private oWare As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private oSupport As melviRel.WELMETEC_Support.support = WS.Support
    Private oPart As WELMETEC_Parts.parts = WS.Parts
    ''' <summary>
    ''' Printer created with the address in SystemConstants.PrinterIP. It is only used when chkPrint
    ''' is checked.
    ''' </summary>
    Private oPrint As cPrint = New cPrint(SystemConstants.PrinterIP)
#Region "Form Loading Stuff"

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Must run after InitializeComponent, because txtRecBin only exists once that call has
        ' built the controls.
        UserBinFilter.ConvertTextFieldToBinTextField(Me.txtRecBin)
        SystemUtil.PreFormatWindow(Me, menTop)
        'Add any initialization after the InitializeComponent() call
    End Sub

    Private Enum ScanTypes
        PartName
        SerialNumber
        LotNumber
        Qty
    End Enum

    ''' <summary>
    ''' Reads each feature flag once, as the text "true" compared case-insensitively
    ''' (SHOW_LOT_WITH_PART is compared as written). RecItem and RecAsset read PREVENT_OVERREC from
    ''' settings again rather than using preventOverRec.
    ''' </summary>
    Private Sub frmPOReceive_Load _
        (ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        recWithPartScan = modCommonVariables.Settings("RECEIVE_ITEM_WITH_PART_SCAN").ToLower() = "true"
        preventOverRec = modCommonVariables.Settings("PREVENT_OVERREC").ToLower() = "true"
        showLotWithPart = modCommonVariables.Settings("SHOW_LOT_WITH_PART") = "true"
        invalidLotSNBackToPart = modCommonVariables.Settings("INVALID_LOT_SN_BACK_TO_PART").ToLower() = "true"
        bUseXRrefs = modCommonVariables.Settings("LOAD_PART_XREF").ToLower() = "true"
        allowAddLine = modCommonVariables.Settings("APP_ALLOW_ADD_POLINE").ToLower() = "true"

        ' Label printing starts checked only when this setting is "true"; otherwise the designer's
        ' state is kept.
        If modCommonVariables.Settings("PRINT_RECEIVING_DEFAULT_CHECKED").ToLower() = "true" Then
            Me.chkPrint.Checked = True
        End If

        picRefresh.Image = Common.DrawRefresh()

        ' DoLookup runs inside Load, so the document prompt is shown before this form first
        ' appears.
        DoLookup()
    End Sub

    ''' <summary>
    ''' Prompts until LookupPO succeeds or the user cancels. On success it warns about fully
    ''' received orders, builds the XML header and leaves focus in the bin box with the part
    ''' controls hidden.
    ''' </summary>
    Private Sub DoLookup()

        Dim done As Boolean = False
        ' Resets the lookup state, because menTop_Done calls this again for the next document.
        errorForDynamicInput = ""
        bCanceling = False
        strDocumentID = ""
        While Not done
            ' A new prompt is created on each pass, so an earlier error can be attached to a fresh
            ' dialog.
            Dim dynInput As New frmDynamicInput("Receiving", "Enter Doc Number", True _
                , frmDynamicInput.InputMode.SalesOrderLookup, Nothing, Nothing)
            dynInput.frmCaller = Me

            ' Shows why the previous number was rejected, for example when the order was not
            ' found.
            If Not String.IsNullOrEmpty(errorForDynamicInput) Then
                dynInput.SetError(errorForDynamicInput)
            End If

            dynInput.ShowDialog()

            If dynInput.DialogResult = System.Windows.Forms.DialogResult.OK Then
                DocNumber = dynInput.DynamicInputValue
                ' LookupPO returns False when the order is missing, pre-receiving is incomplete,
                ' the sub-document pick is cancelled, or an exception occurs. Each of these
                ' repeats the loop.
                done = LookupPO()
            Else
                bCanceling = True
                ' No order is loaded, also when the number entered before was not found.
                DocNumber = ""
                ' Closed once Show is over: a form closed inside its Load is disposed before Show has finished (Mono).
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
                ' Leaving here skips the header set-up below, which indexes lstResults.
                Exit Sub
            End If
        End While

        ' Check if received completely
        If IsPOComplete() Then
            ' Answering No only queues the close, so the header below is still built before the
            ' form goes away.
            If MsgBox("This PO has been fully received! Continue anyway?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Me.BeginInvoke(New MethodInvoker(AddressOf Me.Close))
            Else
                ' The user chose to continue, so NextPart must not announce completion again.
                nextPart_SkipNotifyComplete = True

                ' With over-receiving blocked nothing more can be received, so the bin box is
                ' hidden and the scan loop can never start.
                If preventOverRec Then
                    Me.Label1.Text = "Receive Complete"
                    txtRecBin.Visible = False
                    BinTextBox.HideLabel(txtRecBin)
                End If
            End If
        End If

        ' LookupPO returns True only after checking the order has rows, so element 0 exists here.
        strDocumentID = lstResults(0).DocumentID

        ' DocNumber is escaped because users enter it. The document ID is stored as text converted
        ' from a number and is inserted as is.
        strLineItems = "<etrack><header>" & _
                    "<ponumber>" & System.Security.SecurityElement.Escape(DocNumber) & "</ponumber>" & _
                    "<DocumentID>" & strDocumentID & "</DocumentID>" & _
                    "</header>"

        ' The part controls stay hidden until HandleBinScan accepts a bin.
        lblInstruction.Visible = False
        lblPartDesc.Visible = False
        txtInput.Visible = False

        txtRecBin.Focus()

    End Sub

    ''' <summary>
    ''' Either finishes through RecComplete when every line is received, or puts the loop back to
    ''' waiting for a part scan.
    ''' </summary>
    Private Sub StartReceiving()
        If IsPOComplete() Then
            RecComplete()
        Else
            Me.ExpectedScan = ScanTypes.PartName
            Me.txtInput.Focus()
            Me.txtInput.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Picks the order line for a scanned part. The first line that still needs quantity wins. For
    ''' example, lines A (10 ordered, 10 received) and B (5 ordered, 2 received) for the same part
    ''' return B. If every matching line is full, preventOverRec throws "Over receive", which
    ''' HandleScan shows; otherwise the last match is returned, so the excess goes to it. No match
    ''' returns Nothing.
    ''' </summary>
    Private Function GetOptimalDetail(ByVal PartnameScan As String) As ReceiveLineEntity
        Dim allMatches As New List(Of ReceiveLineEntity)
        Dim validNameFromXref As String
        Dim allUnderReceiveMatches As New List(Of ReceiveLineEntity)
        ' Without cross-references the scan must equal PartName exactly, including case.
        If bUseXRrefs Then validNameFromXref = PartNameFromXref(PartnameScan) Else validNameFromXref = PartnameScan

        ' PartNameFromXref returns Nothing when no code matched, which HandleScan treats as a part
        ' not on the order.
        If validNameFromXref Is Nothing Then Return Nothing

        For Each line As ReceiveLineEntity In lstResults
            If line.PartName = validNameFromXref Then
                allMatches.Add(line)
                ' Only lines with received below ordered count as under-received. A line at
                ' exactly its ordered quantity is full.
                If line.Qty > line.QtyReceived Then allUnderReceiveMatches.Add(line)
            End If
        Next

        If allUnderReceiveMatches.Count > 0 Then
            Return allUnderReceiveMatches(0)
        ElseIf allMatches.Count > 0 Then
            If preventOverRec Then
                Throw New Exception("Over receive")
            Else
                Return allMatches(allMatches.Count - 1)
            End If

        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Maps a scanned code to a line's PartName in four passes: part name, then Custom2, Custom3,
    ''' Custom4, each compared case-insensitively. A part-name match anywhere beats a custom-field
    ''' match on an earlier line, because each pass covers all lines before the next pass starts.
    ''' The first matching line wins within a pass.
    ''' </summary>
    Private Function PartNameFromXref(ByVal input As String) As String
        For Each line As ReceiveLineEntity In lstResults
            If line.PartName.ToLower = input.ToLower Then
                Return line.PartName
            End If
        Next
        For Each line As ReceiveLineEntity In lstResults
            If line.Custom2.ToLower() = input.ToLower Then
                Return line.PartName
            End If
        Next
        For Each line As ReceiveLineEntity In lstResults
            If line.Custom3.ToLower() = input.ToLower Then
                Return line.PartName
            End If
        Next
        For Each line As ReceiveLineEntity In lstResults
            If line.Custom4.ToLower() = input.ToLower Then
                Return line.PartName
            End If
        Next
        Return Nothing
    End Function

    ''' <summary>
    ''' Checks the typed bin against the warehouse service for receiveToLocationID. On success it
    ''' reveals the part controls and continues in NextPart; on failure it keeps the user in the bin
    ''' box.
    ''' </summary>
    Private Sub HandleBinScan()
        SetMessage("", MessageColor.Info_Black)

        If Not oWare.WarehouseLocationInLocationExists(txtRecBin.Text, receiveToLocationID) Then
            SetMessage("Invalid bin/location", MessageColor.Bad_RED)
            SystemUtil.PlaySound(BAD_SOUND)

            ' Part controls are hidden again, so a rejected bin also stops scanning that was
            ' already under way.
            Me.lblInstruction.Visible = False
            Me.lblPartDesc.Visible = False
            Me.txtInput.Visible = False
            Me.btnSubmit.Visible = False
            Me.txtRecBin.Focus()
            Me.txtRecBin.SelectAll()
        Else
            SystemUtil.PlaySound(GOOD_SOUND)

            Me.lblInstruction.Visible = True
            Me.lblPartDesc.Visible = True
            Me.txtInput.Visible = True
            Me.btnSubmit.Visible = True
            Me.txtInput.Focus()

            ' NextPart may announce a completed order before the loop waits for a part.
            NextPart()
        End If


    End Sub

    ''' <summary>
    ''' Handles one Enter or Submit, according to ExpectedScan. Every state either advances the
    ''' loop, receives stock, or shows a red message and stays. Any exception, including "Over
    ''' receive" from GetOptimalDetail, lands in the final Catch and is shown with the input
    ''' selected.
    ''' </summary>
    Private Sub HandleScan()
        Dim errorMessage As String
        Try
            SetMessage("", MessageColor.Info_Black)

            ' The trimmed text is written back, so later reads of txtInput.Text (lot number, added
            ' part name) see it trimmed.
            txtInput.Text = txtInput.Text.Trim

            ' Hidden on every scan. The Qty state or a one-unit receipt below shows it again.
            Me.pnlQtyInfo.Visible = False

            Select Case Me.ExpectedScan
                Case ScanTypes.PartName
                    atLine = GetOptimalDetail(txtInput.Text.Trim)
                    If Not atLine Is Nothing Then

                        Me.lblPartDesc.Text = String.Format("Part Desc: {0}", atLine.PartDesc)

                        ' A part flagged for both serial numbers and lots is handled as
                        ' serialized, because this test comes first.
                        If atLine.RequiresSerialNumber Then
                            SystemUtil.PlaySound(GOOD_SOUND)
                            Me.ExpectedScan = ScanTypes.SerialNumber

                        ElseIf atLine.RequiresLot Then
                            SystemUtil.PlaySound(GOOD_SOUND)
                            Me.ExpectedScan = ScanTypes.LotNumber

                        Else
                            ' Receive one unit immediately. RecItem has already raised QtyReceived
                            ' through RecCommon, so the panel below shows the new totals.
                            If recWithPartScan Then

                                ' On failure RecItem may already have reset the state to PartName;
                                ' leaving here keeps the scanned text in the box.
                                If Not RecItem(1) Then
                                    SystemUtil.PlaySound(BAD_SOUND)
                                    SetMessage("Error recieving", MessageColor.Bad_RED)
                                    Exit Sub
                                End If

                                Me.pnlQtyInfo.Visible = True

                                Me.lblQtyOnOrder.Text = atLine.Qty.ToString
                                Me.lblQtyReceived.Text = atLine.QtyReceived.ToString
                                ' For example, 5 ordered and 4 received before this scan gives 5
                                ' after it, so the line is reported complete.
                                If atLine.QtyReceived >= atLine.Qty Then
                                    SetMessage("Successfully recieved! Line complete!", MessageColor.Good_GREEN)
                                Else
                                    SetMessage("Successfully recieved!", MessageColor.Good_GREEN)
                                End If

                                SystemUtil.PlaySound(GOOD_SOUND)

                                NextPart()
                                ' Leaving here skips the clearing at the end, so the text stays
                                ' selected by NextPart and the next scan replaces it.
                                Exit Sub
                            Else
                                SystemUtil.PlaySound(GOOD_SOUND)
                                Me.ExpectedScan = ScanTypes.Qty
                            End If
                        End If
                    Else
                        If allowAddLine Then
                            If MsgBox(String.Format("Part '{0}' is not on order. Do you wish to add it?", txtInput.Text), MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                                ' After the line is added, the order lines are reloaded and this
                                ' method runs again with the same text, still in the PartName
                                ' state, so the new line is found and received.
                                If AddLineToOrder(txtInput.Text, errorMessage) Then
                                    Dim dsPO As DataSet = oTransaction.PurchaseOrderDocument2(DocNumber)
                                    lstResults = ReceiveLineEntity.TableToList(dsPO.Tables(0))
                                    HandleScan()
                                    Exit Sub
                                Else
                                    SetMessage(errorMessage, MessageColor.Bad_RED)
                                    SystemUtil.PlaySound(BAD_SOUND)
                                End If
                            Else
                                SetMessage("Add line declined!", MessageColor.Bad_RED)
                                SystemUtil.PlaySound(BAD_SOUND)
                            End If
                        Else
                            SetMessage("Invalid part or part does not exist on order!", MessageColor.Bad_RED)
                            SystemUtil.PlaySound(BAD_SOUND)
                        End If
                    End If

                ' Quantity step: parse the entry, convert it to base units, check it, then receive
                ' it as a lot or as a plain quantity.
                Case ScanTypes.Qty
                    Dim given As Decimal
                    Try
                        ' Anything Decimal.Parse cannot read in the current culture ends the scan
                        ' with a message and keeps the Qty state.
                        given = Decimal.Parse(txtInput.Text)
                    Catch
                        SetMessage("Invalid quantity", MessageColor.Bad_RED)
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    End Try

                    ' Converts to base units using the UnitMultiplier of the selected unit. For
                    ' example, 2 entered with a multiplier of 12 gives 24. The blank unit added by
                    ' PopulateUoMs has multiplier 1.
                    given = given * cbUoM.SelectedValue

                    Dim minAcceptable As Object
                    ' Remaining amount on the line. With 10 ordered and 7 received it is 3, so
                    ' entering 4 while over-receiving is blocked shows "Only 3 needed!".
                    minAcceptable = (atLine.Qty - atLine.QtyReceived)

                    ' Negative entries are refused as well as zero.
                    If given <= 0 Then
                        SetMessage("Quantity can not be zero", MessageColor.Bad_RED)
                        SystemUtil.PlaySound(BAD_SOUND)
                    ElseIf preventOverRec AndAlso given > minAcceptable Then
                        SetMessage(String.Format("Over receive! Only {0} needed!", minAcceptable), MessageColor.Bad_RED)
                        SystemUtil.PlaySound(BAD_SOUND)
                    Else
                        ' Lot parts reach this step only after the LotNumber step, which set
                        ' lastLotScanned and newLotInfo.
                        If atLine.RequiresLot Then
                            If Not RecLot(lastLotScanned, given) Then
                                SystemUtil.PlaySound(BAD_SOUND)
                                SetMessage("Error receiving", MessageColor.Bad_RED)
                                Exit Sub
                            End If
                            SetMessage(String.Format("Successfully received {0}!", given), MessageColor.Good_GREEN)
                        Else
                            If Not RecItem(given) Then
                                SystemUtil.PlaySound(BAD_SOUND)
                                SetMessage("Error receiving", MessageColor.Bad_RED)
                                Exit Sub
                            End If
                            SetMessage(String.Format("Successfully received {0}!", given), MessageColor.Good_GREEN)
                        End If

                        SystemUtil.PlaySound(GOOD_SOUND)
                        NextPart()
                    End If

                ' The serial number is received on its own; RecAsset handles duplicates,
                ' pre-receive matching and custom fields.
                Case ScanTypes.SerialNumber
                    If RecAsset(txtInput.Text.Trim) Then
                        SetMessage("Successfully received!", MessageColor.Good_GREEN)
                        SystemUtil.PlaySound(GOOD_SOUND)
                        NextPart()
                    Else
                        SetMessage("Error receiving!", MessageColor.Bad_RED)

                        ' A failed serial sends the user back to scanning a part, so atLine is
                        ' chosen again.
                        Me.ExpectedScan = ScanTypes.PartName
                        Exit Sub
                    End If

                Case ScanTypes.LotNumber
                    ' The lot details are cleared so nothing from the previous lot carries into
                    ' this one.
                    lastLotScanned = txtInput.Text
                    newLotInfo = Nothing

                    Dim boolOkToOverReceive As Boolean
                    ' The service checks the bin and lot for this line. A bin or lot error is a
                    ' hard stop that keeps the LotNumber state with the text selected for a
                    ' rescan.
                    Dim prompt As LotReceivePrompt = oReceiving.ReceiveLotPrompt(atLine.DocDetailID, CInt(atLine.PartID), txtRecBin.Text, lastLotScanned)
                    If Not prompt.BinError Is Nothing Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(prompt.BinError, MessageColor.Bad_RED)
                        txtInput.Focus()
                        txtInput.SelectAll()
                        Exit Sub
                    End If
                    If Not prompt.LotError Is Nothing Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(prompt.LotError, MessageColor.Bad_RED)
                        txtInput.Focus()
                        txtInput.SelectAll()
                        Exit Sub
                    End If

                    boolOkToOverReceive = False
                    ' Up to three server warnings are shown in turn. Each must be accepted with
                    ' OK; Cancel ends the scan and the lot must be scanned again.
                    If Not prompt.ErrorPrompt1 Is Nothing Then
                        If MsgBox(prompt.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage(prompt.ErrorPrompt1, MessageColor.Bad_RED)
                            Exit Sub
                        End If
                    End If
                    If Not prompt.ErrorPrompt2 Is Nothing Then
                        If MsgBox(prompt.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage(prompt.ErrorPrompt2, MessageColor.Bad_RED)
                            Exit Sub
                        End If
                    End If
                    If Not prompt.ErrorPrompt3 Is Nothing Then
                        If MsgBox(prompt.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage(prompt.ErrorPrompt3, MessageColor.Bad_RED)
                            Exit Sub
                        End If
                    End If

                    ' Opens frmLotAdd only when some lot field has a prompt and is editable.
                    ' Cancelling keeps the LotNumber state and saves nothing.
                    If LotInfoNeeded(prompt) Then
                        Dim lotAdd As New frmLotAdd(prompt, lastLotScanned, atLine.DocDetailID, _
                           CInt(atLine.PartID), txtRecBin.Text)
                        lotAdd.LocationID = receiveToLocationID
                        lotAdd.InputOnly = True
                        lotAdd.NoQtyInput = True

                        If lotAdd.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                            SetMessage("Canceled - not saved", MessageColor.Bad_RED)
                            SystemUtil.PlaySound(BAD_SOUND)

                            Me.ExpectedScan = ScanTypes.LotNumber

                            Exit Sub
                        Else
                            newLotInfo = lotAdd.LotReceiveInformation
                        End If

                        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    End If

                    ' When no entry form was needed, the lot details come from the server's
                    ' default values, with the active user's name.
                    If newLotInfo Is Nothing Then
                        newLotInfo = New WELMETEC_Receiving.LotReceiveInformation
                        newLotInfo.Custom1 = prompt.Custom1Value
                        newLotInfo.Custom2 = prompt.Custom2Value
                        newLotInfo.Custom3 = prompt.Custom3Value
                        newLotInfo.Custom4 = prompt.Custom4Value
                        newLotInfo.dtExpires = prompt.ExpiresValue
                        newLotInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0).Item("username")
                    End If

                    ' One-scan mode receives a single unit of the lot immediately. A failure
                    ' returns to the part scan rather than the lot scan.
                    If recWithPartScan Then
                        If Not RecLot(lastLotScanned, 1) Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage("Error receiving", MessageColor.Bad_RED)
                            Me.ExpectedScan = ScanTypes.PartName
                            Exit Sub
                        End If
                        SystemUtil.PlaySound(GOOD_SOUND)
                        NextPart()
                    Else
                        SystemUtil.PlaySound(GOOD_SOUND)
                        lastLotScanned = txtInput.Text
                        Me.ExpectedScan = ScanTypes.Qty
                    End If
            End Select

            ' After a cancellation the form is closing, so the input is left alone.
            If bCanceling Then Exit Sub

            ' Clears the box for the next scan. This is reached after every path that did not
            ' leave early, including the red invalid-part messages.
            txtInput.Focus()
            txtInput.Text = ""

        Catch ex As Exception
            SetMessage(ex.Message, MessageColor.Bad_RED)
            txtInput.Focus()
            txtInput.SelectAll()
        End Try

    End Sub

    ''' <summary>
    ''' Adds a part to the open order. It checks the part exists, asks for a line quantity, then
    ''' posts through either the integration route or the transaction route depending on
    ''' CLIENT_NEWLINE_INTEGRATION_FIRST. Errors come back through errorMsgOut, and the result is
    ''' True only when no fault text was returned and nothing threw.
    ''' </summary>
    Private Function AddLineToOrder(ByVal partName As String, ByRef errorMsgOut As String) As Boolean
        Dim associateId As Nullable(Of Double)
        Try
            ' Run part existence check.
            If Not oIntegration.ExistsPart(partName) Then
                errorMsgOut = "Part does not exist"
                Return False
            End If

            ' Prompt for the line quantity
            Dim addQtyDialog As New frmAddQty()
            ' The part name is shown read-only. After OK, the name and quantity are taken from the
            ' dialog's own properties.
            addQtyDialog.txtPartName.Text = partName
            addQtyDialog.txtPartName.ReadOnly = True
            addQtyDialog.txtLineQty.Focus()
            addQtyDialog.ShowDialog()

            Dim partId As Double
            Dim lineQty As String

            ' Show if OK to proceed.
            If addQtyDialog.Result = Windows.Forms.DialogResult.OK Then
                partName = addQtyDialog.PartName
                lineQty = addQtyDialog.LineQty
            Else
                errorMsgOut = "Add line cancelled"
                Return False
            End If

            ' Set some common vars.
            Dim strFaultOut As String = String.Empty
            ' The part ID is only needed by the transaction route below.
            partId = oPart.PartID(partName)

            ' Run order setting based on client setting.
            If modCommonVariables.Settings("CLIENT_NEWLINE_INTEGRATION_FIRST").ToLower() = "true" Then

                ' Run OLD stuff.
                strFaultOut = oIntegration.AddDocumentLineToIntegrationOut(DocNumber, partName, _
                                                                            CDbl(lineQty), True, associateId)
            Else
                ' Run NEW stuff.
                oTransaction.AddTransactionDetail2(CDbl(strDocumentID), partId, CDbl(lineQty), associateId)
            End If

            ' Return based on faults.
            If strFaultOut.Length = 0 Then
                Return True
            Else
                errorMsgOut = strFaultOut
                Return False
            End If
        Catch ex As Exception
            errorMsgOut = ex.Message
            Return False
        End Try
    End Function

    ''' <summary>
    ''' True when at least one of the five lot fields (Custom1 to Custom4, Expires) has a non-empty
    ''' prompt and is not read-only. A prompted but read-only Custom1 alone gives False; adding an
    ''' editable expiry prompt makes it True.
    ''' </summary>
    Private Function LotInfoNeeded(ByVal prompt As LotReceivePrompt) As Boolean
        Return (Not String.IsNullOrEmpty(prompt.Custom1Prompt) AndAlso Not prompt.Custom1Readonly) OrElse _
            (Not String.IsNullOrEmpty(prompt.Custom2Prompt) AndAlso Not prompt.Custom2Readonly) OrElse _
            (Not String.IsNullOrEmpty(prompt.Custom3Prompt) AndAlso Not prompt.Custom3Readonly) OrElse _
            (Not String.IsNullOrEmpty(prompt.Custom4Prompt) AndAlso Not prompt.Custom4Readonly) OrElse _
            (Not String.IsNullOrEmpty(prompt.ExpiresPrompt) AndAlso Not prompt.ExpiresReadonly)
    End Function

    ''' <summary>
    ''' Returns the loop to the part scan. The first time the order is found complete it shows a
    ''' notice; with over-receiving blocked it then disables the input and keeps the current state.
    ''' </summary>
    Private Sub NextPart()
        If IsPOComplete() AndAlso Not nextPart_SkipNotifyComplete Then
            MsgBox("Receiving Complete!")

            nextPart_SkipNotifyComplete = True

            If preventOverRec Then
                txtInput.Enabled = False
                Exit Sub
            End If
        End If

        Me.ExpectedScan = ScanTypes.PartName
        Me.txtInput.Focus()
        Me.txtInput.SelectAll()
    End Sub

    ''' <summary>
    ''' Receives a plain quantity of atLine's part into the scanned bin. Steps run in this order:
    ''' match a pre-received line if the order line has any, post to one of eight service methods,
    ''' adjust a depot source bin, update the local count and XML, and print a label. It returns
    ''' False without changing the local count if anything fails before RecCommon.
    ''' </summary>
    Private Function RecItem(ByVal Qty As Decimal) As Boolean
        Dim inventoryDocID As Double
        Try

            Dim response As Double

            ' -1 means there is no pre-received line, which selects the service variants without a
            ' pre-line.
            Dim preDocLineID As Integer = -1

            ' When the order line has pre-received entries, this receipt must match one of them by
            ' location, bin and quantity. A match ID of zero or below refuses the receipt.
            If oTransaction.HasPreDocumentLines(atLine.DocDetailID) Then

                preDocLineID = oTransaction.MatchPreDocumentLineItem(atLine.DocDetailID, _
                                                                  receiveToLocationID, _
                                                                  oWare.GetWarehouseLocationID(txtRecBin.Text), _
                                                                  Nothing, _
                                                                  Nothing, _
                                                                  CDbl(Qty))

                If preDocLineID <= 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)

                    MsgBox("The information given does not match any unfulfilled PreReceived items!", MsgBoxStyle.Critical)
                    Me.ExpectedScan = ScanTypes.PartName
                    Me.txtInput.Focus()
                    Me.txtInput.SelectAll()
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If

            End If

            ' Read from settings here rather than from preventOverRec.
            If modCommonVariables.Settings("PREVENT_OVERREC").ToLower = "true" Then

                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    If preDocLineID > 0 Then
                        response = oReceiving.ReceivePartQTYNoOverrecToLocationWithPreLine(atLine.PartID, txtRecBin.Text.ToUpper, receiveToLocationID, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        response = oReceiving.ReceivePartQTYNoOverrecToLocation(atLine.PartID, txtRecBin.Text.ToUpper, receiveToLocationID, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    End If
                Else
                    If preDocLineID > 0 Then
                        response = oReceiving.ReceivePartQTYNoOverrecWithPreLine(atLine.PartID, txtRecBin.Text.ToUpper, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        response = oReceiving.ReceivePartQTYNoOverrec(atLine.PartID, txtRecBin.Text.ToUpper, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    End If
                End If

                ' Results of the no-over-receive calls: 0 is a failure, a positive value is the
                ' new inventory document ID, and -1 means over receive.
                If response = 0 Then
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                ElseIf response > 0 Then
                    ' track newly added inventory
                    inventoryDocID = response
                ElseIf response = -1 Then
                    MsgBox("Over Receive")
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If

            Else
                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                    If preDocLineID > 0 Then
                        response = oReceiving.ReceivePartQTYToLocationWithPreLine(atLine.PartID, txtRecBin.Text.ToUpper, receiveToLocationID, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        response = oReceiving.ReceivePartQTYToLocation(atLine.PartID, txtRecBin.Text.ToUpper, receiveToLocationID, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    End If

                Else

                    If preDocLineID > 0 Then
                        response = oReceiving.ReceivePartQTYWithPreLine(atLine.PartID, txtRecBin.Text.ToUpper, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        response = oReceiving.ReceivePartQTY(atLine.PartID, txtRecBin.Text.ToUpper, atLine.DocDetailID, CDbl(Qty), dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    End If

                End If

                ' A positive response is kept as the inventory document ID, which the depot
                ' transfer below links to.
                If response > 0 Then
                    ' track newly added inventory
                    inventoryDocID = response
                End If

            End If

            ' Stock received from a depot without a sister shipping document must also be taken
            ' out of the depot. The user picks the source bin, and a failed adjustment only warns;
            ' the receipt still stands.
            If fromLocationIsDepot AndAlso Not hasSisterShippingDoc Then
                Dim bin As New frmDynamicInput( _
                "From Bin Name", "Receiving From Depot Location, Select Bin Where Inventory Came From.", _
                False, frmDynamicInput.InputMode.BinSelect, Nothing, Nothing)

                bin.LocationID = fromLocationID
                bin.ShowDialog()
                ' Cancelling the bin picker or leaving it empty skips the source adjustment
                ' silently.
                If bin.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(bin.DynamicInputValue) Then
                    Dim bSuccess As Boolean = True
                    If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        bSuccess = oSupport.TransferPartQtyFromLocation(atLine.PartID, bin.DynamicInputValue, Me.fromLocationID, CDbl(Qty), atLine.DocumentID, CInt(inventoryDocID))
                    Else
                        bSuccess = oSupport.TransferPartQty(atLine.PartID, bin.DynamicInputValue, CDbl(Qty), atLine.DocumentID, CInt(inventoryDocID))
                    End If

                    If Not bSuccess Then
                        MessageBox.Show("Source Warehouse Inventory Not Adjusted!! Possible Error.")
                    End If
                End If
            End If

            ' The local count rises only after the service accepted the receipt, so IsPOComplete
            ' follows what was posted.
            RecCommon(Qty)

            AddLineItemsQty(Qty.ToString, atLine.PartName, txtRecBin.Text)

            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            ' The last flag passed to PrintLabel shows the label's quantity field unless
            ' RECEIVEITEM_HIDE_QTY_LABELS_FIELD is "true".
            If chkPrint.Checked Then
                Dim printCommand As String = oPrint.PartQTYLabel(atLine.PartName, CDbl(Qty), DocNumber, "", txtRecBin.Text, PrinterType.PORTABLE)
                oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, printCommand, PrinterType.PORTABLE, Not (modCommonVariables.Settings("RECEIVEITEM_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
            End If

            Return True
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Receives one serialized unit. It rejects serials already known, matches a pre-received asset
    ''' if required, collects custom fields if the part has any, posts through one of eight service
    ''' methods, then records the serial the server stored.
    ''' </summary>
    Private Function RecAsset(ByVal SerialNumber As String) As Boolean
        Dim noQty As Nullable(Of Double)

        ' A blank scan is sent as "." when this setting is "true"; the serial actually stored is
        ' read back by asset ID further down.
        If String.IsNullOrEmpty(SerialNumber) AndAlso modCommonVariables.Settings("AUTO_GENERATE_SN_WHEN_BLANK").ToLower = "true" Then
            SerialNumber = "."
        End If

        ' Compared in the same normalized form (upper case, trailing spaces trimmed) that LookupPO
        ' and the add below use.
        If lstSerialNumbers.Contains(SerialNumber.ToUpper.TrimEnd) Then
            MsgBox("This serial number has already been scanned in.", MsgBoxStyle.Information)
            txtInput.SelectAll()
            txtInput.Focus()
            Return False
        End If

        Try
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

            Dim ds As DataSet
            Dim preDocLineID As Integer = -1

            ' Assets are matched to pre-received entries by serial number, with no quantity.
            If oTransaction.HasPreDocumentLines(atLine.DocDetailID) Then

                preDocLineID = oTransaction.MatchPreDocumentLineItem(atLine.DocDetailID, _
                                                                  receiveToLocationID, _
                                                                  oWare.GetWarehouseLocationID(txtRecBin.Text), _
                                                                  SerialNumber, _
                                                                  Nothing, _
                                                                  noQty)

                If preDocLineID <= 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)

                    MsgBox("The information given does not match any unfulfilled PreReceived assets!", MsgBoxStyle.Critical)
                    txtInput.SelectAll()
                    txtInput.Focus()
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If

            End If

            Dim prompt As AssetReceivePrompt = oReceiving.ReceiveAssetPrompt(CInt(atLine.PartID))
            Dim assetInfo As AssetReceiveInformation = Nothing

            ' The entry form opens when any of the four custom fields is enabled. Cancelling it
            ' returns the loop to the part scan.
            If prompt.Custom1Enabled OrElse prompt.Custom2Enabled OrElse prompt.Custom3Enabled OrElse prompt.Custom4Enabled Then
                Dim assetAdd As New frmAssetAdd(prompt, SerialNumber)
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                If assetAdd.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    assetInfo = assetAdd.info

                Else
                    MsgBox("Asset receive cancelled!")
                    Me.ExpectedScan = ScanTypes.PartName
                    Return False
                End If
            End If

            If modCommonVariables.Settings("PREVENT_OVERREC").ToLower = "true" Then
                If preDocLineID > 0 Then
                    If assetInfo Is Nothing Then
                        ds = oReceiving.ReceiveAssetNoOverrecWithPreLine(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        ds = oReceiving.ReceiveAssetNoOverrecWithPreLineWithCustomFields(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID, assetInfo)
                    End If
                Else
                    If assetInfo Is Nothing Then
                        ds = oReceiving.ReceiveAssetNoOverrec(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    Else
                        ds = oReceiving.ReceiveAssetNoOverrecWithCustomFields(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), assetInfo)
                    End If
                End If

                ' On the no-over-receive path a missing DataSet means the service refused an over
                ' receive.
                If ds Is Nothing Then
                    MsgBox("Over Received")
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If
            Else
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

                If preDocLineID > 0 Then
                    If assetInfo Is Nothing Then
                        ds = oReceiving.ReceiveAssetWithPreline(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID)
                    Else
                        ds = oReceiving.ReceiveAssetWithPrelineWithCustomFields(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), preDocLineID, assetInfo)
                    End If
                Else
                    If assetInfo Is Nothing Then
                        ds = oReceiving.ReceiveAsset(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                    Else
                        ds = oReceiving.ReceiveAssetWithCustomFields(atLine.PartID, receiveToLocationID, DocNumber, txtRecBin.Text.ToUpper, SerialNumber, atLine.DocumentID, atLine.DocDetailID, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), assetInfo)
                    End If
                End If

            End If
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

            ' An AssetID of -1 means the server rejected the asset, and its Message column says
            ' why.
            If ds.Tables(0).Rows(0).Item("AssetID") = -1 Then
                MsgBox(CStr(ds.Tables(0).Rows(0).Item("Message")), MsgBoxStyle.Critical)
                txtInput.Focus()
                Return False
            End If

            ' The stored serial is read back by asset ID, so a generated or altered serial is what
            ' gets listed, logged and printed.
            SerialNumber = oSupport.GetSerialNumber(CInt(ds.Tables(0).Rows(0).Item("AssetID")))

            lstSerialNumbers.Add(SerialNumber.ToUpper.TrimEnd)

            ' Every asset counts as one unit on the line.
            RecCommon(1)

            AddLineItemsSerial(atLine.PartName, txtRecBin.Text, SerialNumber)

            If chkPrint.Checked Then
                Dim printCommand As String = oPrint.AssetLabel(atLine.PartName, SerialNumber, DocNumber, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), txtRecBin.Text, PrinterType.PORTABLE)
                oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, printCommand, PrinterType.PORTABLE, Not (modCommonVariables.Settings("RECEIVEASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
            End If

            Return True

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Receives Qty of a lot into the scanned bin, using newLotInfo from the LotNumber step. It
    ''' matches a pre-received line if needed, posts through one of four service methods, combines
    ''' any field errors into one message, adjusts a depot source bin, then updates the count, the
    ''' XML and the label.
    ''' </summary>
    Private Function RecLot(ByVal LotNumber As String, ByVal Qty As Decimal) As Boolean
        Try

            Dim preDocLineID As Integer = -1

            If oTransaction.HasPreDocumentLines(atLine.DocDetailID) Then

                preDocLineID = oTransaction.MatchPreDocumentLineItem(atLine.DocDetailID, _
                                                                  receiveToLocationID, _
                                                                  oWare.GetWarehouseLocationID(txtRecBin.Text), _
                                                                  Nothing, _
                                                                  Nothing, _
                                                                  CDbl(Qty))

                If preDocLineID <= 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)

                    MsgBox("The information given does not match any unfulfilled PreReceived items!", MsgBoxStyle.Critical)
                    Me.ExpectedScan = ScanTypes.PartName
                    Me.txtInput.Focus()
                    Me.txtInput.SelectAll()
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If

            End If

            ' The quantity is stamped onto the shared lot details immediately before posting.
            newLotInfo.QTY = CDbl(Qty)

            Dim response As WELMETEC_Receiving.LotReceiveResult
            ' A failure while posting shows the message, and Exit Function returns the Boolean
            ' default False.
            Try

                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                    If preDocLineID > 0 Then
                        response = oReceiving.ReceiveLot2ToLocationWithPreLine(atLine.DocDetailID, CInt(atLine.PartID), txtRecBin.Text, receiveToLocationID, LotNumber, newLotInfo, preDocLineID)

                    Else
                        response = oReceiving.ReceiveLot2ToLocation(atLine.DocDetailID, CInt(atLine.PartID), txtRecBin.Text, receiveToLocationID, LotNumber, newLotInfo)
                    End If


                Else

                    If preDocLineID > 0 Then
                        response = oReceiving.ReceiveLot2WithPreLine(atLine.DocDetailID, CInt(atLine.PartID), txtRecBin.Text, LotNumber, newLotInfo, preDocLineID)

                    Else
                        response = oReceiving.ReceiveLot2(atLine.DocDetailID, CInt(atLine.PartID), txtRecBin.Text, LotNumber, newLotInfo)
                    End If

                End If

            Catch ex As Exception
                MsgBox(ex.Message)
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Exit Function
            End Try


            ' Every error the service set is gathered, one per line, into a single message, so the
            ' user sees all failing fields at once.
            Dim bError As Boolean = False
            Dim sErrorText As String = ""

            If Not response.QTYError Is Nothing Then
                sErrorText &= response.QTYError & vbNewLine
                bError = True
            End If

            If Not response.ExpiresError Is Nothing Then
                sErrorText &= response.ExpiresError & vbNewLine
                bError = True
            End If

            If Not response.Custom1Error Is Nothing Then
                sErrorText &= response.Custom1Error & vbNewLine
                bError = True
            End If

            If Not response.Custom2Error Is Nothing Then
                sErrorText &= response.Custom2Error & vbNewLine
                bError = True
            End If

            If Not response.Custom3Error Is Nothing Then
                sErrorText &= response.Custom3Error & vbNewLine
                bError = True
            End If

            If Not response.Custom4Error Is Nothing Then
                sErrorText &= response.Custom4Error & vbNewLine
                bError = True
            End If

            If Not response.OtherError Is Nothing Then
                sErrorText &= response.OtherError
                bError = True
            End If

            ' With any error the receipt is not counted locally and the state is left for the
            ' caller to handle.
            If bError Then
                SystemUtil.PlaySound(BAD_SOUND)

                MsgBox(sErrorText)
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                Return False
            End If

            ' Same depot rule as in RecItem, but for lots: the lot quantity is removed from the
            ' chosen source bin. Any returned text or exception is only shown, and the receipt
            ' still counts.
            If fromLocationIsDepot AndAlso Not hasSisterShippingDoc Then
                Try
                    Dim bin As New frmDynamicInput( _
                    "From Bin Name", "Receiving From Depot Location, Select Bin Where Inventory Came From.", _
                    False, frmDynamicInput.InputMode.BinSelect, Nothing, Nothing)

                    bin.LocationID = fromLocationID
                    bin.ShowDialog()
                    If bin.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(bin.DynamicInputValue) Then
                        Dim response2 As String = String.Empty
                        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                            response2 = oSupport.RemoveLotQTYFromLocation(atLine.PartID, bin.DynamicInputValue, Me.fromLocationID, LotNumber, CDbl(Qty))
                        Else
                            response2 = oSupport.RemoveLotQTY(atLine.PartID, bin.DynamicInputValue, LotNumber, CDbl(Qty))
                        End If

                        If Not String.IsNullOrEmpty(response2) Then
                            MessageBox.Show(response2)
                        End If
                    End If
                Catch mErr As Exception
                    MessageBox.Show(mErr.Message)
                End Try
            End If

            RecCommon(Qty)
            AddLineItemsLot(Qty.ToString, atLine.PartName, txtRecBin.Text, LotNumber)

            If chkPrint.Checked Then
                Dim printCommand As String = oPrint.LotLabel(atLine.PartName, LotNumber, CDbl(Qty), DocNumber, "", txtRecBin.Text, PrinterType.PORTABLE)
                oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, printCommand, PrinterType.PORTABLE, Not (modCommonVariables.Settings("RECEIVELOT_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
            End If

            Return True
        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    ''' <summary>
    ''' Adds the received quantity to atLine. Because atLine is an element of lstResults,
    ''' IsPOComplete sees the change; for example, 7 received plus 3 gives 10.
    ''' </summary>
    Private Function RecCommon(ByVal Qty As Decimal)
        With atLine
            ' update qty received
            .QtyReceived = .QtyReceived + Qty
        End With
    End Function

    ''' <summary>
    ''' True when every line has received at least its ordered quantity, so over-received lines
    ''' count as done. An empty list gives True.
    ''' </summary>
    Private Function IsPOComplete() As Boolean
        For Each rl As ReceiveLineEntity In lstResults
            If rl.QtyReceived < rl.Qty Then Return False
        Next

        Return True
    End Function

    ''' <summary>
    ''' Runs when the form closes and decides whether closing may go ahead. A cancelled lookup
    ''' (empty DocNumber) closes without events. An incomplete order raises an incomplete-receiving
    ''' event and, depending on PROMPT_FOR_DISCREPANCY, either warns or asks. Answering No returns
    ''' False, which cancels the close. A complete order raises the complete-receiving event
    ''' instead.
    ''' </summary>
    Private Function RecComplete() As Boolean
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        If Not POReceiptEvent() Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Return False
        End If

        If String.IsNullOrEmpty(DocNumber) Then
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            Return True
        End If

        Dim bPOComplete As Boolean = IsPOComplete()

        If Not bPOComplete Then
            ' This event is raised before the question below, so it is raised whatever the user
            ' answers.
            oNotification.BeginETrackEvent("Incomplete Receiving", "ReceivingDocument", strDocumentID, Nothing, Nothing)

            If modCommonVariables.Settings("PROMPT_FOR_DISCREPANCY").ToLower = "false" Then
                MsgBox("Warning: This receive order is not complete. Closing.", MsgBoxStyle.Exclamation)
            Else
                Dim variable As Object = MsgBox("This receive order is not complete.  Are you sure you would like to close it?", MsgBoxStyle.YesNo)
                If variable = MsgBoxResult.Yes Then


                    ' The order is fetched again here, so the discrepancy form works from the
                    ' server's current quantities rather than the local counts.
                    Dim dt As DataTable = oTransaction.PurchaseOrderDocument(Me.DocNumber).Tables(0)

                    Dim frmDiscrepancy As New frmDiscrepancy2()
                    ' The discrepancy form is shown only when LoadDocument accepts the document.
                    If frmDiscrepancy.LoadDocument(CInt(dt.Rows(0).Item("DocumentID")), dt.Columns("DocumentDetailID"), _
                                                dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, _
                                                CStr(dt.Rows(0).Item("DocNumber")), _
                                                dt, _
                                                dt.Columns("PartName"), _
                                                dt.Columns("QTY"), _
                                                dt.Columns("QTYReceived"), _
                                                dt.Columns("PartID"), _
                                                False) Then

                        frmDiscrepancy.ShowDialog()
                    End If
                Else
                    Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                    Return False
                End If
            End If
        Else
            ' The document ID is looked up again by DocNumber for the complete event.
            Dim documentID As String = CStr(oTransaction.DocumentID(DocNumber))
            oNotification.BeginETrackEvent("Complete Receiving", "ReceivingDocument", documentID, Nothing, Nothing)
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' Moves the scan loop to a new step and lays out the input for it. The layout is first reset
    ''' to the part-scan look; then each step sets its own instruction. LotNumber, Qty and
    ''' SerialNumber read atLine, so it must be set before those steps are chosen. Qty also reloads
    ''' the unit list through PopulateUoMs every time.
    ''' </summary>
    Private Property ExpectedScan() As ScanTypes
        Get
            Return _expectedScan
        End Get
        Set(ByVal value As ScanTypes)
            ' In one-scan mode the quantity panel is left showing so the last receipt's totals
            ' stay visible.
            If Not recWithPartScan Then Me.pnlQtyInfo.Visible = False

            Me.txtInput.Size = New Drawing.Size(235, 24)
            Me.cbUoM.Visible = False
            Me.lblUoM.Visible = False

            _expectedScan = value
            Me.lblInstruction2.Text = ""
            Me.lblInstruction2.Font = New Drawing.Font(FontFamily.GenericSansSerif, 10, FontStyle.Bold)
            Select Case value
                Case ScanTypes.LotNumber
                    Me.lblInstruction.Text = "Scan lot number for part: "
                    Me.lblInstruction2.Text = atLine.PartName
                Case ScanTypes.PartName
                    Me.lblInstruction.Text = "Scan any part: "
                    Me.lblPartDesc.Text = ""
                Case ScanTypes.Qty
                    Me.lblInstruction.Text = String.Format("Enter quantity of part:")
                    Me.lblInstruction2.Text = atLine.PartName
                    Me.pnlQtyInfo.Visible = True
                    Me.lblQtyOnOrder.Text = atLine.Qty.ToString()
                    Me.lblQtyReceived.Text = atLine.QtyReceived.ToString()
                    Me.txtInput.Size = New Drawing.Size(76, Me.txtInput.Size.Height)
                    Me.cbUoM.Visible = True
                    Me.lblUoM.Visible = True

                    PopulateUoMs()
                Case ScanTypes.SerialNumber
                    Me.lblInstruction.Text = String.Format("Scan Serial# of part:")
                    Me.lblInstruction2.Text = atLine.PartName
            End Select
            ' Undoubles first, then doubles every ampersand, so the label shows a literal "&"
            ' instead of a mnemonic. For example, "A&&B" becomes "A&B" and then "A&&B" again
            ' rather than "A&&&&B".
            Me.lblInstruction.Text = Me.lblInstruction.Text.Replace("&&", "&")
            Me.lblInstruction.Text = Me.lblInstruction.Text.Replace("&", "&&")
        End Set
    End Property


#End Region

#Region "Sub Forms"

    ''' <summary>
    ''' The close is cancelled when RecComplete returns False, which happens when the user declines
    ''' to close an incomplete order.
    ''' </summary>
    Private Sub frmPOReceive2_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If Not RecComplete() AndAlso Not e Is Nothing Then
            e.Cancel = True
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Lookup Functions"

    ''' <summary>
    ''' Loads the order the user asked for. If the number is a master document, one of its open
    ''' sub-documents is chosen first (automatically when there is exactly one). The order's lines,
    ''' locations, depot flags and known serial numbers are then read. It returns False, with
    ''' errorForDynamicInput set in the not-found and not-pre-received cases.
    ''' </summary>
    Private Function LookupPO() As Boolean
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Try

            'CHECK FOR SUB DOCS FIRST
            Dim masterDocId As Integer = oTransaction.MasterDocumentID(DocNumber)

            ' A negative master ID skips the sub-document step and loads DocNumber directly.
            If masterDocId >= 0 Then

                Dim ds As DataSet = Nothing

                ' With location-bound inventory and a user assigned to a location, only
                ' sub-documents for that location are listed.
                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso _
                   Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is DBNull.Value Then
                    ds = oTransaction.OpenSubDocumentsOfMasterDocumentByLocation2(masterDocId, True, CInt(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")))
                Else
                    ds = oTransaction.OpenSubDocumentsOfMasterDocument2(masterDocId, True)
                End If

                If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then

                    Dim dt As DataTable = ds.Tables(0)

                    ' A single sub-document is taken without asking.
                    If dt.Rows.Count = 1 AndAlso dt.Columns.Contains("DocNumber") Then
                        DocNumber = CStr(dt.Rows(0).Item("DocNumber"))
                    Else
                        Dim subDocLookup As dynGridLookup

                        Dim colsToHide As New ArrayList
                        colsToHide.Add("DocNumber") 'Hide this field from output grid since it is already obvious

                        subDocLookup = New dynGridLookup("Select Sub Document of """ & DocNumber & """", ds.Tables(0), colsToHide, _
                                             "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP", _
                                             "Table|DocNumber:Doc:100,VendorName:Vendor:100,FromClientName:FromClient:100,FromLocationName:FromLoc:100" & _
                                             ",ToClientName:ToClient:100,ToLocationName:ToLoc:100,StatusName:Status:100", True, True)

                        subDocLookup.externalFormInput_ReturnDataTableField = "DocNumber"
                        subDocLookup.externalFormOutput_ReturnControl = Me

                        subDocLookup.externalFormInput_searchLabelText = "Doc Number"
                        subDocLookup.externalFormInput_searchLabelTextSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHTEXT"
                        subDocLookup.externalFormInput_searchFields.Add("DocNumber")
                        subDocLookup.externalFormInput_searchFieldsSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHFIELDS"
                        subDocLookup.externalFormInput_searchNoResult = "Invalid search. Sub doc not found"
                        subDocLookup.externalFormInput_searchNoResultSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHNORESULT"
                        subDocLookup.externalFormInput_HideGridSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_HIDEGRID"

                        ' Cancelling the sub-document choice returns False, so DoLookup asks for a
                        ' number again.
                        If subDocLookup.ShowDialog() = System.Windows.Forms.DialogResult.Cancel Then
                            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                            SetMessage("User aborted.", MessageColor.Info_Black)
                            Return False
                        End If
                    End If

                End If

            End If


            ' Get detail lines for pick ticket
            Dim poDataSet As New DataSet
            ' Table 0 holds the order lines and table 1 holds rows whose SerialNumber column is
            ' read below.
            poDataSet = oTransaction.PurchaseOrderDocument2(DocNumber)

            If poDataSet.Tables(0).Rows.Count = 0 Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                errorForDynamicInput = "This Purchase Order was not found or has already been received."
                Return False
            End If

            ' Orders with unfinished pre-picking or pre-receiving are refused until that work is
            ' done.
            If oTransaction.OrderIsPrePickedOrPreReceivedIncomplete(DocNumber) Then
                Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                errorForDynamicInput = "The transaction needs to be fully Pre-Received before it can be received."
                Return False
            End If

            ' Header values come from the first line; the stored DocNumber replaces the typed one.
            strDocumentID = CStr(poDataSet.Tables(0).Rows(0).Item("DocumentID"))
            DocNumber = CStr(poDataSet.Tables(0).Rows(0).Item("DocNumber"))

            receiveToLocationID = CInt(poDataSet.Tables(0).Rows(0).Item("LocationID"))

            If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                ' A user at another warehouse is only warned; receiving continues to the order's
                ' location.
                If Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is DBNull.Value AndAlso _
                    CInt(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) <> receiveToLocationID Then

                    MsgBox("Warning! This order is meant to be received by a different warehouse!", MsgBoxStyle.Information)
                End If

                UserBinFilter.Enable(receiveToLocationID)
            End If

            ' Both depot columns are optional. When a column is missing or null, the field keeps
            ' its earlier value.
            If poDataSet.Tables(0).Columns.Contains("FROM_IsDepot") AndAlso Not poDataSet.Tables(0).Rows(0).Item("FROM_IsDepot") Is DBNull.Value Then
                fromLocationIsDepot = CBool(poDataSet.Tables(0).Rows(0).Item("FROM_IsDepot"))
            End If

            If poDataSet.Tables(0).Columns.Contains("FROMLocationID") AndAlso Not poDataSet.Tables(0).Rows(0).Item("FROMLocationID") Is DBNull.Value Then
                fromLocationID = CInt(poDataSet.Tables(0).Rows(0).Item("FROMLocationID"))
            End If

            ' The list is rebuilt on every lookup, including a refresh, from the serials already
            ' on the order.
            lstSerialNumbers = New List(Of String)

            For Each dr As DataRow In poDataSet.Tables(1).Rows
                If Not dr.Item("SerialNumber") Is DBNull.Value Then
                    lstSerialNumbers.Add("" & (dr.Item("SerialNumber").ToString.ToUpper.TrimEnd))
                End If
            Next

            If poDataSet.Tables(0).Columns.Contains("SisterDocumentID") AndAlso Not poDataSet.Tables(0).Rows(0).Item("SisterDocumentID") Is DBNull.Value Then
                hasSisterShippingDoc = True
            End If
            ' Set last, so the line list is replaced only after every check passed.
            lstResults = ReceiveLineEntity.TableToList(poDataSet.Tables(0))

            Return True

        Catch ex As Exception
            Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
            MsgBox(Err.Number & "=" & Err.Description)
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Fills the unit list for atLine's part with the receiving units from the service, plus a
    ''' blank-named row with multiplier 1 that stands for the base unit. If the service's second
    ''' table names a default unit, that unit is selected; otherwise the blank row is, so an entered
    ''' quantity is used as is.
    ''' </summary>
    Private Sub PopulateUoMs()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        Dim dsUoMs As DataSet = Me.oPart.GetPartUnitOfMeasuresWithDefault2(CInt(atLine.PartID), UoMActions.Receiving, Nothing)
        ' Values are added by position, so they must follow the service table's column order, with
        ' the multiplier in the fourth column.
        dsUoMs.Tables(0).Rows.Add("-1", atLine.PartID, "", "1")

        Me.cbUoM.DisplayMember = "UnitOfMeasure"
        ' SelectedValue is the multiplier that the Qty step multiplies by.
        Me.cbUoM.ValueMember = "UnitMultiplier"

        Me.cbUoM.DataSource = dsUoMs.Tables(0)

        If dsUoMs.Tables.Count >= 2 AndAlso dsUoMs.Tables(1).Rows.Count >= 1 Then
            Dim UoMname As String = dsUoMs.Tables(1).Rows(0).Item("UnitOfMeasure")
            For Each drv As DataRowView In cbUoM.Items
                If drv.Item("UnitOfMeasure") = UoMname Then
                    cbUoM.SelectedItem = drv
                    Exit For
                End If
            Next
        Else
            For Each drv As DataRowView In cbUoM.Items
                If drv.Item("UnitOfMeasure") = "" Then
                    cbUoM.SelectedItem = drv
                    Exit For
                End If
            Next
        End If

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

#End Region

#Region "Implementation"
    ''' <summary>
    ''' One order line copied from a DataRow. QtyReceived is changed locally by RecCommon between
    ''' reloads.
    ''' </summary>
    Private Class ReceiveLineEntity
        Private _CurrentQty As Decimal

        Private _row As DataRow
        Public Qty As Decimal
        Public QtyReceived As Decimal
        Public PartName As String
        Public Custom2 As String
        Public Custom3 As String
        Public Custom4 As String
        Public DisplayNames As String()
        Public PartID As Double
        Public DocNumber As String
        Public DocDetailID As Integer
        Public DocumentID As Integer
        Public RequiresSerialNumber As Boolean
        Public RequiresLot As Boolean
        Public PartDesc As String

        ''' <summary>
        ''' Converts the row's columns. If any conversion throws, the message is shown and the
        ''' remaining fields stay at their defaults, but the object is still created and added by
        ''' TableToList.
        ''' </summary>
        Public Sub New(ByVal row As DataRow)
            Try

                _row = row
                Me.DocNumber = CStr(row("DocNumber"))
                Me.DocDetailID = CInt(row("DocumentDetailID"))
                Me.DocumentID = CInt(row("DocumentID"))

                Me.Qty = CDec(row("QTY"))
                Me.QtyReceived = CDec(row("QTYReceived"))
                Me.PartName = CStr(row("PartName"))
                Me.Custom2 = row("Custom2").ToString()
                Me.Custom3 = row("Custom3").ToString()
                Me.Custom4 = row("Custom4").ToString()
                ' Holds the part name and its three alternative codes in the order that
                ' PartNameFromXref searches them.
                Me.DisplayNames = New String() {Me.PartName, Me.Custom2, Me.Custom3, Me.Custom4}
                Me.PartID = CDbl(row("PartID"))
                ' Only the value 1 marks a part as serialized or lot-tracked; any other number
                ' gives False.
                Me.RequiresSerialNumber = CInt(row("RequiresSerialNumber")) = 1
                Me.RequiresLot = CInt(row("RequiresLot")) = 1
                Me.PartDesc = row("PartDescription").ToString()


            Catch ex As Exception
                MsgBox(ex.Message)

            End Try

        End Sub

        ''' <summary>
        ''' Builds one entity per row, in row order. That order decides which line GetOptimalDetail
        ''' and PartNameFromXref pick first.
        ''' </summary>
        Public Shared Function TableToList(ByVal dt As DataTable) As List(Of ReceiveLineEntity)
            Dim lst As New List(Of ReceiveLineEntity)

            Dim rle As ReceiveLineEntity

            For Each dr As DataRow In dt.Rows
                rle = New ReceiveLineEntity(dr)
                lst.Add(rle)
            Next
            Return lst
        End Function


    End Class

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Green and red map to the label colors; any other value shows black.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        Me.lblMessage.Text = strMessage

        If iColor = MessageColor.Good_GREEN Then
            Me.lblMessage.ForeColor = LabelColor.GREEN
        ElseIf iColor = MessageColor.Bad_RED Then
            Me.lblMessage.ForeColor = LabelColor.RED
        Else
            Me.lblMessage.ForeColor = LabelColor.BLACK
        End If
    End Sub

    ''' <summary>
    ''' Appends a quantity line for atLine's order line. The quantity is Decimal.ToString in the
    ''' current culture. The part name and bin are XML-escaped.
    ''' </summary>
    Private Sub AddLineItemsQty(ByVal quantity As String, ByVal partName As String, ByVal whName As String)
        '    <QTYLine><DocumentDetailID>12345</DocumentDetailID><QTY>1234</QTY></QTYLine>
        strLineItems = strLineItems & "<QTYLine>" & _
                       "<DocumentDetailID>" & atLine.DocDetailID.ToString & "</DocumentDetailID>" & _
                       "<QTY>" & quantity & "</QTY>" & _
                       "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                       "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                       "</QTYLine>"

    End Sub

    ''' <summary>
    ''' When INTEGRATE_QTY_ONLY is "true" the lot is left out and a plain quantity line is written;
    ''' otherwise a lot line carries it.
    ''' </summary>
    Private Sub AddLineItemsLot(ByVal quantity As String, ByVal partName As String, ByVal whName As String, ByVal lot As String)
        '    <QTYLine><DocumentDetailID>12345</DocumentDetailID><QTY>1234</QTY></QTYLine>

        If modCommonVariables.Settings("INTEGRATE_QTY_ONLY").ToLower = "true" Then
            strLineItems = strLineItems & "<QTYLine>" & _
                           "<DocumentDetailID>" & atLine.DocDetailID.ToString & "</DocumentDetailID>" & _
                           "<QTY>" & quantity & "</QTY>" & _
                           "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                           "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                           "</QTYLine>"
        Else
            strLineItems = strLineItems & "<LotLine>" & _
                           "<DocumentDetailID>" & atLine.DocDetailID.ToString & "</DocumentDetailID>" & _
                           "<QTY>" & quantity & "</QTY>" & _
                           "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                           "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                           "<Lot>" & System.Security.SecurityElement.Escape(lot) & "</Lot>" & _
                           "</LotLine>"
        End If


    End Sub

    ''' <summary>
    ''' A serialized unit is logged as quantity 1, either as a plain quantity line or, without
    ''' INTEGRATE_QTY_ONLY, as a serial line with the escaped serial.
    ''' </summary>
    Private Sub AddLineItemsSerial(ByVal partName As String, ByVal whName As String, ByVal serial As String)
        '    <SerialLine><DocumentDetailID>12345</DocumentDetailID><SerialNumber>ABCDE</SerialNumber></SerialLine>

        If modCommonVariables.Settings("INTEGRATE_QTY_ONLY").ToLower = "true" Then
            strLineItems = strLineItems & "<QTYLine>" & _
                           "<DocumentDetailID>" & atLine.DocDetailID.ToString & "</DocumentDetailID>" & _
                           "<QTY>1</QTY>" & _
                           "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                           "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                           "</QTYLine>"
        Else
            strLineItems = strLineItems & "<SerialLine>" & _
                           "<DocumentDetailID>" & atLine.DocDetailID.ToString & "</DocumentDetailID>" & _
                           "<QTY>1</QTY>" & _
                           "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                           "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                           "<Serial>" & System.Security.SecurityElement.Escape(serial) & "</Serial>" & _
                           "</SerialLine>"
        End If


    End Sub

    ''' <summary>
    ''' Closes the XML log with the closing tag only when at least one line follows the header. A
    ''' header-only log or a missing log is left as it is.
    ''' </summary>
    Private Function POReceiptEvent() As Boolean
        If Me.strLineItems Is Nothing Then Return True
        If Me.strLineItems.EndsWith("</header>") Then
            Return True
        End If
        strLineItems = strLineItems & "</etrack>"
        Return True
    End Function

    ''' <summary>
    ''' Closing runs RecComplete through the Closing handler; DoLookup then asks for the next
    ''' document.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        Me.Close()
        DoLookup()
    End Sub

    ''' <summary>
    ''' Key presses are handed to the shared handler, which calls FormEscape through
    ''' frmBaseInterface.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(CType(Me, melviRel.frmBaseInterface), e)
    End Sub

    ''' <summary>
    ''' Escape either takes the Done path (close, then prompt for another document) or just closes,
    ''' depending on SystemUtil.DONE_ON_ESCAPE.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        If SystemUtil.DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub txtRecBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) _
    Handles txtRecBin.KeyPress

        ' Enter in an empty bin box, or during a cancel, is ignored.
        If bCanceling OrElse String.IsNullOrEmpty(Me.txtRecBin.Text.Trim) Then Exit Sub

        If e.KeyChar = ChrW(13) Then
            HandleBinScan()
        End If
    End Sub

    Private Sub txtInput_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs _
    ) Handles txtInput.KeyPress

        ' Enter in an empty input box does nothing, so an empty scan never reaches HandleScan.
        If bCanceling OrElse String.IsNullOrEmpty(Me.txtInput.Text.Trim) Then Exit Sub

        If e.KeyChar = ChrW(13) Then
            HandleScan()
            ' Marks the Enter key handled so the character is not added to the text box.
            e.Handled = True
        End If
    End Sub

#End Region

    Private Sub btnPartList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartList.Click
        OpenPartList()
    End Sub

    ''' <summary>
    ''' Shows the order's current lines from the service in a grid. Choosing one puts its PartName
    ''' into the input box in the part-scan state; the user still has to press Enter or Submit to
    ''' receive it.
    ''' </summary>
    Private Sub OpenPartList()
        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.WaitCursor

        ' Each entry reads column, header and width; for example, "QTY:OrdQty:45" shows the QTY
        ' column headed OrdQty at width 45.
        Dim strGridStyle As String = "Table|RowNum:Line:30,PartName:Part:116,QTYReceived:QtyRec:45,QTY:OrdQty:45"
        Dim dt As DataTable = oTransaction.PurchaseOrderDocument2(Me.DocNumber).Tables(0)
        Dim dynGridLook As dynGridLookup = New dynGridLookup("Order " & CStr(dt.Rows(0).Item("DocNumber")) & " Receiving List", dt, Nothing, _
                                                            "RECEIVEPICKLIST", strGridStyle, True, False)

        dynGridLook.externalFormInput_bHideCancelButton = False
        dynGridLook.externalFormInput_openButtonText = "Receive this part"
        dynGridLook.externalFormInput_openButtonLocationOffsetX = 200
        dynGridLook.externalFormInput_openButtonWidth = 115
        dynGridLook.externalFormInput_cancelButtonLocationOffsetX = 50
        dynGridLook.externalFormInput_ReturnDataTableField = "PartName"

        If dynGridLook.ShowDialog() = System.Windows.Forms.DialogResult.OK Then
            Me.ExpectedScan = ScanTypes.PartName
            txtInput.Text = dynGridLook.externalFormOutput_ReturnString
            Me.txtInput.Focus()
            Me.txtInput.SelectAll()
        End If

        txtInput.Focus()

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' Submit runs the same handling as Enter, but without the empty-text check the key handler
    ''' does.
    ''' </summary>
    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        HandleScan()
    End Sub

    Private Sub picRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRefresh.Click
        ' atLine is cleared before reloading, because the reloaded list holds new entities; the
        ' part-scan state does not read it.
        atLine = Nothing
        LookupPO()
        Me.ExpectedScan = ScanTypes.PartName

        Windows.Forms.Cursor.Current = Windows.Forms.Cursors.Default
    End Sub
End Class
