' Runs the wave-pick entry screen's save path: it checks scanned bin, part, quantity or lot, and
' tote against the wave's totals table, then records the pick for the part type. Each filter
' builder extends the one before it (bin, then part, then quantity or lot, then tote), so a later
' check also re-applies every earlier condition. WavePickSave runs the checks in that order, takes
' the first matching totals row, works out the quantity, and hands off to the asset, item or lot
' saver. After a save, the status label is set, the entry boxes are cleared and the wave is
' reloaded. Lot picks are spread over the detail rows of the matched total by WavePickSave_Lot.
Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' With placeFocus True a valid tote saves at once; with False the save button is only shown,
    ''' so the user confirms by hand.
    ''' </summary>
    Public Sub WavePickFromTote(ByVal placeFocus As Boolean)
        If TotesIsValid(placeFocus) Then
            ' Passing True clears the label only if it holds an error, so a green success message
            ' from the last pick stays up.
            ClearWavePickMessage(True)
            btnWavePick_Save.Visible = True
            If placeFocus Then
                WavePickSave()
            End If
        Else
            If placeFocus Then
                txtWavePick_Tote.Focus()
                txtWavePick_Tote.SelectAll()
            End If
            PlayBadSound()
            SetWavePickMessage_Error("Invalid tote!")
            ' Hides the quantity box so no quantity is entered until a valid tote is scanned.
            txtWavePick_Qty.Visible = False
        End If
    End Sub

    Public Sub WavePickSave()
        ' Checks run in order bin, part, quantity or lot, and each stops at the first failure with
        ' its own message box. The tote is checked only in across-totes mode, where picks are
        ' split by tote.
        If Not BinIsValid(True) Then : Exit Sub : End If
        If Not PartIsValid(True) Then : Exit Sub : End If
        If Not QtyIsValid(True) Then : Exit Sub : End If
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
            If TotesIsValid(True) = False Then : Exit Sub : End If
        End If
        ' In across-totes mode with tote scanning, the tote filter is used, which also holds the
        ' quantity filter, so the chosen row fits every scanned value.
        Dim dr As DataRow = WavePickFindFirstCompleteMatch()
        btnWavePick_Save.Focus()
        ClearWavePickMessage(False)
        ' Set before the quantity is worked out, so it is already True even if the lot dialog
        ' below is cancelled.
        qtySubmitted = True

        Dim QtyRequired As Decimal
        Dim QtyAvailable As Decimal
        Dim PickingQty As Decimal = 0

        PickingQty = 0
        ' QTYRequired and QTYAvailable come from the one totals row matched above; only
        ' QTYRequired bounds the picking quantity below.
        QtyRequired = dr("QTYRequired")
        QtyAvailable = dr("QTYAvailable")

        'Ask qty for lot
        Select Case WavePickPartType()
            Case WELMETEC_Parts.PartType.Item
                If bPICK_ITEM_WITH_PART_SCAN Then
                    ' With part-scan picking each scan counts as one unit, so the box is forced to
                    ' 1 before the UoM factor is applied.
                    txtWavePick_Qty.Text = "1"
                End If
                ' Quantity is the entered count times the selected UoM factor: 3 entered with a
                ' factor of 12 gives 36.
                PickingQty = CDec(txtWavePick_Qty.Text) * CDec(cbWavePick_UoM.SelectedValue)
            Case WELMETEC_Parts.PartType.Lot
                If bPickLotWithLotScan Then
                    ' When lots are picked by scanning the lot, each scan counts as a quantity of
                    ' 1 and no quantity is asked for.
                    PickingQty = 1
                Else
                    ' Otherwise the lot quantity is asked for in a dialog that shows the required
                    ' quantity; any result but OK leaves without saving.
                    Dim inputForm As New frmDynamicInput("Lot Qty", String.Format("QTY (qty req {0})", QtyRequired), True, frmDynamicInput.InputMode.GenericQTY, "", Nothing)
                    Dim inputResult As DialogResult = inputForm.ShowDialog()
                    Select Case inputResult
                        Case DialogResult.OK
                            PickingQty = CDec(inputForm.DynamicInputValue)
                        Case Else
                            SetWavePickMessage_Error("Canceled - not saved")
                            txtWavePick_Qty.Focus()
                            txtWavePick_Qty.SelectAll()
                            Exit Sub
                    End Select
                End If
            Case WELMETEC_Parts.PartType.Asset
                ' An asset is always one unit.
                PickingQty = 1
        End Select

        'Check if entered asset lot is more than QtyRequired
        If QtyRequired < PickingQty Then
            PlayBadSound()
            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
                MsgBox("Invalid qty! More than required for this tote.")
            Else
                MsgBox("Invalid qty!")
            End If
            SetWavePickMessage_Error("Invalid qty!")
            txtWavePick_Qty.Focus()
            txtWavePick_Qty.SelectAll()
        Else
            Select Case WavePickPartType()
                Case WELMETEC_Parts.PartType.Asset
                    Dim saveResult As WELMETEC_Support.WavePickSaveResult = WavePickSave_Asset(dr)
                    ' An empty result message means success; only then are the boxes cleared and
                    ' the wave reloaded, using the wave data returned with the save result.
                    If String.IsNullOrEmpty(saveResult.pickResult.Message) Then
                        PlayGoodSound()
                        SetWavePickMessage_Success("Asset picked")
                        txtWavePick_Qty.Text = String.Empty
                        txtWavePick_Tote.Text = String.Empty
                        WavePickGuided_ClearCurrentExpectedValues()
                        RetrieveWave(True, False, saveResult.retrieveWaveDataResult)
                    Else
                        PlayBadSound()
                        MsgBox(String.Format("Error picking asset: {0}.", saveResult.pickResult.Message))
                    End If
                Case WELMETEC_Parts.PartType.Item
                    Dim saveResult As WELMETEC_Support.WavePickSaveResult = WavePickSave_Item(dr)
                    If String.IsNullOrEmpty(saveResult.pickResult.Message) Then
                        PlayGoodSound()
                        SetWavePickMessage_Success("Item" & If(PickingQty > 1, "s", "") & " picked")
                        txtWavePick_Qty.Text = String.Empty
                        txtWavePick_Tote.Text = String.Empty
                        WavePickGuided_ClearCurrentExpectedValues()
                        RetrieveWave(True, False, saveResult.retrieveWaveDataResult)
                    Else
                        PlayBadSound()
                        ' The message carries the error text and the quantity the save reports as
                        ' picked.
                        SetWavePickMessage_Error(String.Format("Error picking items: {0} {1} successfully picked.", saveResult.pickResult.Message, saveResult.pickResult.QTYPicked))
                    End If
                Case WELMETEC_Parts.PartType.Lot
                    ' The lot saver handles its own prompts and message boxes, and returns the
                    ' quantity picked and whether the wave should be reloaded.
                    Dim pickResult As frmWavePick2.ItemLotPickResult = Me.WavePickSave_Lot(dr, PickingQty)
                    If String.IsNullOrEmpty(pickResult.Message) Then
                        SetWavePickMessage_Success("Lot picked")
                        txtWavePick_Qty.Text = String.Empty
                        txtWavePick_Tote.Text = String.Empty
                    Else
                        PlayBadSound()
                        SetWavePickMessage_Error(String.Format("Error picking lot: {0} {1} successfully picked", pickResult.Message, pickResult.QTYPicked))
                    End If
                    ' Error results that name a field (bin, lot, part, retry, abort, cancel) keep
                    ' the current wave data so the user can correct the entry. Any other result
                    ' reloads the wave, with Nothing, so it is fetched again.
                    If pickResult.lotResult <> LotResultType.ErrorNoRefresh Then
                        WavePickGuided_ClearCurrentExpectedValues()
                        RetrieveWave(True, False, Nothing)
                    End If
            End Select
        End If
    End Sub

    ''' <summary>
    ''' Builds a row key from the totals row's location and part (and tote in across-totes mode) and
    ''' passes it, with the raw text of the quantity box, to the support save. Any exception is
    ''' logged and its message becomes the result message, so the caller reads it as a failure.
    ''' </summary>
    Public Function WavePickSave_Asset(ByVal drTotal As DataRow) As WELMETEC_Support.WavePickSaveResult
        Dim saveResult As WELMETEC_Support.WavePickSaveResult = New melviRel.WELMETEC_Support.WavePickSaveResult
        Try
            Dim bPICK_ASSET_ACROSS_TOTES As Boolean = (Me.drTask_AcrossTotes_WavePickingSplitMethodID > 0)
            Dim rowTotal As New melviRel.WELMETEC_Support.WavePickRowTotal
            rowTotal.WarehouseLocationID = CInt(drTotal("WarehouseLocationID"))
            rowTotal.PartID = CInt(drTotal("PartID"))
            If bPICK_ASSET_ACROSS_TOTES Then
                ' The tote name joins the key only when picks are split by tote, so the save aims
                ' at that tote's share of the total.
                rowTotal.ToteBinName = CStr(drTotal("ToteBinName"))
            End If

            saveResult = Me.oSupport.WavePick_SaveAsset(rowTotal, bPICK_ASSET_ACROSS_TOTES, txtWavePick_Qty.Text, UserName, PickCartWarehouseLocationID, GetRetrieveWaveInput(True))

        Catch ex As Exception
            LogError(ex, False, False, "Error picking asset: ")
            If saveResult.pickResult Is Nothing Then
                ' The support call may have thrown before a result was returned, so a pick result
                ' is created to hold the error message.
                saveResult.pickResult = New melviRel.WELMETEC_Support.ItemLotPickResult
            End If
            saveResult.pickResult.Message = ex.Message
        End Try
        Return saveResult
    End Function
    Public Function WavePickSave_Item(ByVal drTotal As DataRow) As WELMETEC_Support.WavePickSaveResult
        Dim saveResult As WELMETEC_Support.WavePickSaveResult = New melviRel.WELMETEC_Support.WavePickSaveResult
        Try
            ' The entered count times the UoM factor, as checked in WavePickSave. A non-numeric
            ' value throws and becomes the result message.
            Dim ItemPickingQty As Decimal = CDec(txtWavePick_Qty.Text) * CDec(cbWavePick_UoM.SelectedValue)
            Dim bPICK_ITEM_ACROSS_TOTES As Boolean = (Me.drTask_AcrossTotes_WavePickingSplitMethodID > 0)
            Dim rowTotal As New melviRel.WELMETEC_Support.WavePickRowTotal
            rowTotal.WarehouseLocationID = CInt(drTotal("WarehouseLocationID"))
            rowTotal.PartID = CInt(drTotal("PartID"))
            If bPICK_ITEM_ACROSS_TOTES Then
                rowTotal.ToteBinName = CStr(drTotal("ToteBinName"))
            End If

            ' Passes the location-ID requirement and location so the support call can check where
            ' the stock is picked from.
            saveResult = Me.oSupport.WavePick_SaveItems(rowTotal, bPICK_ITEM_ACROSS_TOTES, ItemPickingQty, Me.bRequireLocationID, Me.LocationID, UserName, PickCartWarehouseLocationID, GetRetrieveWaveInput(True))

        Catch ex As Exception
            LogError(ex, False, False, "Error picking items: ")
            If saveResult.pickResult Is Nothing Then
                saveResult.pickResult = New melviRel.WELMETEC_Support.ItemLotPickResult
            End If
            saveResult.pickResult.Message = ex.Message
        End Try
        Return saveResult
    End Function
    ''' <summary>
    ''' Splits a lot pick over the detail rows behind one totals row, capping each detail at its own
    ''' requirement, until the total is reached or a prompt stops it. Each detail runs the
    ''' lot-prompt checks and then the lot-info form's own processing. The result is assigned at the
    ''' top, so every Exit Function returns the same object with whatever it holds by then.
    ''' </summary>
    Public Function WavePickSave_Lot(ByVal drTotal As DataRow, ByVal totalQtyPicking As Decimal) As frmWavePick2.ItemLotPickResult
        Dim pickResult As New frmWavePick2.ItemLotPickResult
        WavePickSave_Lot = pickResult
        Try
            ' Detail rows come from the second table and share the total's location, part and, in
            ' across-totes mode, tote.
            Dim drDetails() As DataRow = FindDetailRowsByTotalRow(drTotal)
            Dim bLoop As Boolean = True
            Dim nIndex As Integer = 0
            Dim drCurrDetail As DataRow
            Dim qtyRequiredDetail As Decimal
            Dim qtyPickingDetail As Decimal
            Dim ddid, dlid, locid As Integer
            Dim locBin As String
            Dim toteBinName As String

            Do While bLoop
                drCurrDetail = drDetails(nIndex)
                qtyRequiredDetail = CDec(drCurrDetail("QTYRequired"))
                ddid = CInt(drCurrDetail("DocumentID"))
                dlid = CInt(drCurrDetail("DocumentDetailID"))
                locid = CInt(drCurrDetail("PartID"))
                locBin = CStr(drCurrDetail("Bin"))
                toteBinName = CStr(drCurrDetail("ToteBinName"))

                ' Each detail takes what is still to be picked, capped at its own requirement.
                ' With 10 to pick over details needing 4 and 8, the first takes 4 and the second
                ' takes 10 - 4 = 6.
                qtyPickingDetail = totalQtyPicking - pickResult.QTYPicked
                If qtyRequiredDetail < qtyPickingDetail Then
                    qtyPickingDetail = qtyRequiredDetail
                End If

                ' The text of the quantity box is passed here as the lot, the same text the lot
                ' filter matches against LotNumber.
                Dim oLotPickPrompt As WELMETEC_Shipping.LotPickPrompt = oShipping.PickLotPrompt(dlid, locid, locBin, txtWavePick_Qty.Text)
                ' Bin, lot and part errors end as ErrorNoRefresh with the error as the message. The
                ' caller then keeps the current wave data, and focus goes to the field at fault.
                If oLotPickPrompt.BinError IsNot Nothing Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    SetWavePickMessage_Error(oLotPickPrompt.BinError)
                    MsgBox(oLotPickPrompt.BinError)
                    txtWavePick_Bin.Focus()
                    txtWavePick_Bin.SelectAll()
                    pickResult.Message = oLotPickPrompt.BinError
                    pickResult.lotResult = LotResultType.ErrorNoRefresh
                    Exit Function
                End If
                If oLotPickPrompt.LotError IsNot Nothing Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    SetWavePickMessage_Error(oLotPickPrompt.LotError)
                    MsgBox(oLotPickPrompt.LotError)
                    txtWavePick_Qty.Focus()
                    txtWavePick_Qty.SelectAll()
                    pickResult.Message = oLotPickPrompt.LotError
                    pickResult.lotResult = LotResultType.ErrorNoRefresh
                    Exit Function
                End If
                If oLotPickPrompt.PartError IsNot Nothing Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    SetWavePickMessage_Error(oLotPickPrompt.PartError)
                    MsgBox(oLotPickPrompt.PartError)
                    txtWavePick_Part.Focus()
                    pickResult.Message = oLotPickPrompt.PartError
                    pickResult.lotResult = LotResultType.ErrorNoRefresh
                    Exit Function
                End If
                ' Each of the three prompts is a warning the user may accept: OK goes on, Cancel
                ' stops with ErrorRefresh so the wave is reloaded.
                If oLotPickPrompt.ErrorPrompt1 IsNot Nothing AndAlso MsgBox(oLotPickPrompt.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    pickResult.Message = oLotPickPrompt.ErrorPrompt1
                    pickResult.lotResult = LotResultType.ErrorRefresh
                    Exit Function
                End If
                If oLotPickPrompt.ErrorPrompt2 IsNot Nothing AndAlso MsgBox(oLotPickPrompt.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    pickResult.Message = oLotPickPrompt.ErrorPrompt2
                    pickResult.lotResult = LotResultType.ErrorRefresh
                    Exit Function
                End If
                If oLotPickPrompt.ErrorPrompt3 IsNot Nothing AndAlso MsgBox(oLotPickPrompt.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    pickResult.Message = oLotPickPrompt.ErrorPrompt3
                    pickResult.lotResult = LotResultType.ErrorRefresh
                    Exit Function
                End If

                ' The cursor is reset while the lot-info form does its work and set back to
                ' waiting afterwards.
                SetDefaultCursor()
                Dim lotInfo As New frmPickOrderLotInfo(oLotPickPrompt, txtWavePick_Qty.Text, ddid, dlid, locid, locBin, False, -1)
                If bRequireLocationID Then
                    lotInfo.FromLocationID = LocationID
                End If
                Dim lotResult As DialogResult = DialogResult.OK
                ' The form is not shown as a dialog; ProcessSpecifiedQty runs the pick for this
                ' detail's quantity, and the outcome is read from its DialogResult.
                lotInfo.ProcessSpecifiedQty(qtyPickingDetail)
                lotResult = lotInfo.DialogResult
                If lotResult = DialogResult.No Then
                    ' On No the form's status text is shown, and the No case then falls into the
                    ' cancel branch below.
                    SetWavePickMessage_Error(lotInfo.lblStatus.Text)
                End If
                SetWaitCursor()
                Select Case lotResult
                    Case DialogResult.OK
                        If PickCartWarehouseLocationID > 0 Then
                            ' With a pick cart set, the new pick line is placed in the cart
                            ' location under this detail's tote name.
                            oSupport.WavePick_SetBinOnPickLine(lotInfo.lotPickResult.DocumentLineItemID, PickCartWarehouseLocationID, toteBinName)
                        End If
                        ' Only an OK result adds to the running total, which sets how much the
                        ' next detail takes.
                        pickResult.QTYPicked += qtyPickingDetail
                    Case DialogResult.Retry
                        ' next lot please
                        pickResult.Message = "Select another lot?"
                        pickResult.lotResult = LotResultType.ErrorNoRefresh
                        txtWavePick_Qty.Focus()
                        txtWavePick_Qty.SelectAll()
                        bLoop = False
                    Case DialogResult.Abort
                        pickResult.Message = "Please Select Best Lot"
                        pickResult.lotResult = LotResultType.ErrorNoRefresh
                        txtWavePick_Qty.Focus()
                        txtWavePick_Qty.SelectAll()
                        bLoop = False
                    Case Else
                        ' Cancel
                        pickResult.Message = "Canceled - not saved"
                        pickResult.lotResult = LotResultType.ErrorNoRefresh
                        txtWavePick_Qty.Focus()
                        txtWavePick_Qty.SelectAll()
                        bLoop = False
                End Select
                ' Stops once the picked total equals the quantity asked for; a non-OK result has
                ' already stopped the loop.
                If totalQtyPicking = pickResult.QTYPicked Then
                    bLoop = False
                End If
                nIndex += 1
            Loop

        Catch ex As Exception
            ' Any exception is logged and returned as ErrorRefresh, so the caller reloads the
            ' wave.
            LogError(ex, False, False, "Error picking lot: ")
            pickResult.Message = ex.Message
            pickResult.lotResult = LotResultType.ErrorRefresh
        End Try
    End Function

    Private Function FindDetailRowsByTotalRow(ByVal drTotal As DataRow) As DataRow()
        Dim toteFilter As String = String.Empty
        If Me.drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
            ' Single quotes are doubled so a tote name holding a quote stays one string literal in
            ' the DataTable filter.
            toteFilter = String.Format("AND ToteBinName = '{0}'", CStr(drTotal("ToteBinName")).Replace("'", "''"))
        End If
        Dim filter As String = String.Format("WarehouseLocationID = {0} AND PartID = {1} {2}", drTotal("WarehouseLocationID"), drTotal("PartID"), toteFilter)
        ' Table 1 holds the per-document detail rows; table 0 holds the totals that the other
        ' filters run against.
        Return dsWavePick.Tables(1).Select(filter)
    End Function

    Public Function BinFilter() As String
        ' Matches the scanned bin, with any guided-pick bin condition appended inside the same
        ' parentheses.
        Dim result As String = String.Format("(Bin = '{0}'{1})",
                                             txtWavePick_Bin.Text.Replace("'", "''"),
                                             WavePickGuided_BinFilter())
        Return result
    End Function
    Public Function BinIsValid(ByVal allowMsgBox As Boolean) As Boolean

        Dim dr As DataRow() = Nothing
        ' A filter that cannot be evaluated raises an exception, which is ignored here, so it
        ' reads as an invalid bin.
        Try
            Dim filter As String = BinFilter()
            dr = dsWavePick.Tables(0).Select(filter)
        Catch ex As Exception
        End Try
        If dr Is Nothing OrElse dr.Length = 0 Then
            If allowMsgBox Then
                MsgBox("Invalid bin!")
            End If
            Return False
        End If
        Return True
    End Function

    Public Function PartFilter() As String
        Dim partAndPartXrefSQL As String = "(PartName = '{0}'"
        ' With part cross-references loaded, the scanned text may also match Custom2, Custom3 or
        ' Custom4 instead of the part name.
        If bLOAD_PART_XREF Then
            partAndPartXrefSQL &= " OR Custom2 = '{0}' OR Custom3 = '{0}' OR Custom4 = '{0}'"
        End If
        ' The check that the text is not empty keeps a blank scan from matching rows whose part
        ' name or cross-reference is blank. The guided part condition is added after it.
        partAndPartXrefSQL &= ") AND '{0}' <> '' {1}"
        Dim result As String = BinFilter() & " AND " & String.Format(partAndPartXrefSQL,
                                      txtWavePick_Part.Text.Replace("'", "''"),
                                      WavePickGuided_PartFilter())
        Return result
    End Function
    Public Function PartIsValid(ByVal allowMsgBox As Boolean) As Boolean

        Dim dr As DataRow() = Nothing
        Try
            Dim filter As String = PartFilter()
            dr = dsWavePick.Tables(0).Select(filter)
        Catch ex As Exception
        End Try
        If dr Is Nothing OrElse dr.Length = 0 Then
            If allowMsgBox Then
                ' The default cursor is shown while the message box is up, and the wait cursor
                ' comes back afterwards.
                SetDefaultCursor()
                MsgBox("Invalid part!")
                SetWaitCursor()
            End If
            Return False
        End If
        Return True
    End Function
    ''' <summary>
    ''' Adds the quantity or lot condition for the current part type to the part filter; assets add
    ''' none, so for them it equals the part filter.
    ''' </summary>
    Public Function QtyFilter() As String
        Dim result As String = PartFilter()
        If WavePickPartType() = WELMETEC_Parts.PartType.Item Then
            If bPICK_ITEM_WITH_PART_SCAN Then
                If bLOAD_PART_XREF Then
                    ' With part-scan picking the quantity box holds scanned text, which must match
                    ' the part name or a cross-reference, and the row must have at least one UoM
                    ' factor available.
                    result &= String.Format(" AND QTYAvailable >= {1} AND (PartName = '{0}' OR Custom2 = '{0}' OR Custom3 = '{0}' OR Custom4 = '{0}')",
                                          txtWavePick_Qty.Text.Replace("'", "''"),
                                          cbWavePick_UoM.SelectedValue)
                Else
                    result &= String.Format(" AND QTYAvailable >= {1} AND PartName = '{0}'",
                                        txtWavePick_Qty.Text.Replace("'", "''"),
                                        cbWavePick_UoM.SelectedValue)
                End If
            Else
                ' The quantity text goes into the expression unquoted as a number, so text that is
                ' not a number makes the filter fail, and that reads as no match.
                result &= String.Format(" AND QTYAvailable >= {0} * {1}",
                    txtWavePick_Qty.Text,
                    cbWavePick_UoM.SelectedValue)
            End If
        ElseIf WavePickPartType() = WELMETEC_Parts.PartType.Lot Then
            ' The text must match the lot number; with lot-scan picking at least 1 must be
            ' available, otherwise the bound is 0 and the lot only has to exist in the row.
            result &= String.Format(" AND LotNumber = '{0}' AND QTYAvailable >= {1}",
                                    txtWavePick_Qty.Text.Replace("'", "''"),
                                    If(Me.bPickLotWithLotScan, "1", "0"))
        End If
        Return result
    End Function
    Public Function WavePickFindFirstCompleteMatch() As DataRow
        ' Across-totes mode without tote scanning uses the quantity filter alone, so the tote does
        ' not narrow the match.
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 AndAlso bWavePickScanTote Then
            Return WavePickFindFirstMatch(ToteFilter())
        End If

        Return WavePickFindFirstMatch(QtyFilter())
    End Function

    Public Function WavePickFindFirstMatch(ByVal filter As String) As DataRow
        Try
            Dim dr As DataRow()
            Dim nIndex As Integer = 0

            ' Always searches the totals table, and returns its first matching row in the table's
            ' Select order.
            dr = dsWavePick.Tables(nIndex).Select(filter)
            If dr Is Nothing OrElse dr.Length = 0 Then
                WavePickFindFirstMatch = Nothing
                Exit Function
            End If
            WavePickFindFirstMatch = dr(0)

        Catch ex As Exception
            ' A filter that fails to evaluate gives Nothing, the same as no match, so callers
            ' cannot tell the two apart.
            WavePickFindFirstMatch = Nothing
        End Try
    End Function

    ''' <summary>
    ''' Returns the smaller of what the bin holds for the expected part and what its rows require.
    ''' Available 10 with rows requiring 5 and 7 gives 12 required and returns 10. An invalid bin or
    ''' no rows gives 0.
    ''' </summary>
    Public Function TotalQty() As Decimal
        Dim qtyAvailable As Decimal = 0
        Dim qtyRequired As Decimal = 0
        If BinIsValid(False) Then
            Dim drFiltered As DataRow() = Nothing
            Try
                Dim filter As String = BinFilter()
                filter &= String.Format(" AND PartID = {0}", WavePickGuided_ExpectedPartID())
                drFiltered = dsWavePick.Tables(0).Select(filter)
            Catch ex As Exception
            End Try
            If drFiltered IsNot Nothing AndAlso drFiltered.Length > 0 Then
                ' Available stock is taken from the first matching row only, while the requirement
                ' is summed over all matching rows.
                qtyAvailable = CDec(drFiltered(0)("QTYAvailable"))
                Dim drTemp As DataRow
                For Each drTemp In drFiltered
                    qtyRequired += CDec(drTemp("QTYRequired"))
                Next
            End If
        End If
        If qtyAvailable > qtyRequired Then
            TotalQty = qtyRequired
        Else
            TotalQty = qtyAvailable
        End If
    End Function

    Public Function QtyIsValid(ByVal allowMsgBox As Boolean) As Boolean

        ' Reuses the first-match search, so a filter that fails to evaluate counts as an invalid
        ' quantity or lot.
        Dim dr As DataRow = WavePickFindFirstMatch(QtyFilter)
        If dr Is Nothing Then
            If allowMsgBox Then
                SetDefaultCursor()
                Select Case WavePickPartType()
                    Case WELMETEC_Parts.PartType.Item
                        MsgBox("Invalid Qty!")
                    Case WELMETEC_Parts.PartType.Lot
                        ' Assets get no message box, though the check still fails.
                        MsgBox("Invalid Lot!")
                End Select
                SetWaitCursor()
            End If
            Return False
        End If
        Return True
    End Function

    Public Function ToteFilter() As String
        ' Without tote scanning the tote shown in the label is used instead of the typed one.
        Dim resultTote As String = txtWavePick_Tote.Text
        If Not bWavePickScanTote Then
            resultTote = lblWavePick_ToteValue.Text
        End If
        ' The tote condition and any guided tote condition are grouped together and joined to the
        ' full quantity filter.
        Dim result As String = QtyFilter() & " AND (" & String.Format("ToteBinName = '{0}'{1})",
                                                                      resultTote.Replace("'", "''"),
                                                                      WavePickGuided_ToteFilter())
        Return result
    End Function
    Public Function TotesIsValid(ByVal allowMsgBox As Boolean) As Boolean

        Dim dr As DataRow() = Nothing
        Try
            Dim filter As String = ToteFilter()
            dr = dsWavePick.Tables(0).Select(filter)
        Catch ex As Exception
        End Try
        If dr Is Nothing OrElse dr.Length = 0 Then
            If allowMsgBox Then
                MsgBox("Invalid tote!")
            End If
            Return False
        End If
        Return True
    End Function
    Public Sub SetWavePickMessage_Success(ByVal message As String)
        ' The colour of the label marks its state: green for success, red for error, which
        ' ClearWavePickMessage reads.
        lblWavePick_Error.ForeColor = Drawing.Color.Green
        lblWavePick_Error.Text = message
    End Sub
    Public Sub SetWavePickMessage_Error(ByVal message As String)
        lblWavePick_Error.ForeColor = Drawing.Color.Red
        lblWavePick_Error.Text = message
    End Sub
    Public Sub ClearWavePickMessage(ByVal OnlyIfError As Boolean)
        ' Text in any colour but red is kept when only errors are to be cleared.
        If OnlyIfError AndAlso lblWavePick_Error.ForeColor <> Drawing.Color.Red Then
            Exit Sub
        End If

        lblWavePick_Error.Text = String.Empty
    End Sub

    ''' <summary>
    ''' The shared queue name and the queue ID are cleared only if the removal succeeds, because an
    ''' exception skips both lines and logs the error instead.
    ''' </summary>
    Public Sub ExitQueue(ByVal UserName As String, ByVal QueueName As String)
        Try
            oSupport.Queues_RemoveFromQueue(UserName, QueueName)
            frmWavePick2.QueueName = ""
            QueueID = 0
        Catch ex As Exception
            LogError(ex, True, False, "Issue leaving queue. Operation Cancelled.")
            PlayBadSound()
        End Try


    End Sub
End Class
