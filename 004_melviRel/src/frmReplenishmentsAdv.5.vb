' Drives the put-away stage of a replenishment and the loading of the screens around it, all
' through shared Session dictionaries (ToBins, Carts, Parts, XRefs) that are always looked up by
' upper-cased text. DoPutAwayList resolves the scanned part, checks the cart and shows the
' candidate bins taken from Session.PutAwayGuide. The lot and quantity Enter handlers then read
' the part, cart and bin text boxes and re-run a chain of checks. The quantity handler calls
' TransferPartTo and picks the next step: stay on the lot, ask for a new lot, or leave the part.
' ListReplenishments fills PartList, ProgressList and the menu buttons from the web service.
' ShowExitMenu and ListCarts prepare the exit and cart-lookup panels.
Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Acts only on Enter. Each failed check plays the bad sound, focuses the field at fault
    ''' (selecting it where the check can say which text is wrong) and exits. The checks run bin,
    ''' cart, cart part, cart lot, then session part, so the first bad field wins focus. On success
    ''' nothing is recorded; the quantity box is cleared and focused for the next scan.
    ''' </summary>
    Private Sub putAwayLotNumberTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayLotNumberTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            'Validate Lot Number is not empty
            Dim Lot As String = putAwayLotNumberTextBox.Text
            ' An empty lot stops here, before any dictionary lookup uses it.
            If String.IsNullOrEmpty(Lot) Then
                PlayBadSound()
                putAwayLotNumberTextBox.Focus()
                Exit Sub
            End If
            'Validate Current Part Scanned
            Dim CurrentParted As String = putAwayPartNameTextBox.Text
            ' The cart is optional: when its text is empty, every cart check below is skipped and
            ' only bin and session-part rules apply.
            Dim CurrentCart As String = putAwayCartFromTextBox.Text
            Dim CurrentBin As String = putAwayBinTextBox.Text
            'If Bin is empty set focus
            If String.IsNullOrEmpty(CurrentBin) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                Exit Sub
            End If
            'Validate Bin is a valid replenishment location
            If Not Session.ToBins.ContainsKey(CurrentBin.ToUpper) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                putAwayBinTextBox.SelectAll()
                Exit Sub
            End If
            'Validate Bin accepts Part
            If Not Session.ToBins(CurrentBin.ToUpper).AcceptsParts.Contains(CurrentParted.ToUpper) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                putAwayBinTextBox.SelectAll()
                Exit Sub
            End If
            'if cart is provided validate cart exists in session
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts.ContainsKey(CurrentCart.ToUpper) Then
                    PlayBadSound()
                    putAwayCartFromTextBox.Focus()
                    putAwayCartFromTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate cart contains part if a cart is provided
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts(CurrentCart.ToUpper).Parts.ContainsKey(CurrentParted.ToUpper) Then
                    PlayBadSound()
                    putAwayPartNameTextBox.Focus()
                    putAwayPartNameTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'validate the cart Part has a QTY loaded onto cart
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                ' A part still listed on the cart with QTY 0 has nothing left to put away, so the
                ' lot is refused before checking whether the lot exists.
                If Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).QTY = 0 Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate the cart Part contains LOT if a cart is provided
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots.ContainsKey(Lot.ToUpper) Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate Part exists in Session
            If Session.Parts.ContainsKey(CurrentParted.ToUpper) Then
                'Validate Part isn't fully replenished
                If (Session.Parts(CurrentParted.ToUpper).QTYPicked - Session.Parts(CurrentParted.ToUpper).QTYReplenished) = 0 Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
                'Validate Part contains lot
                Dim Part As ReplenishmentPart = Session.Parts(CurrentParted.ToUpper)
                ' The lot must also exist in the session part, not only on the cart.
                If Not Part.Lots.ContainsKey(Lot.ToUpper) Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
                'lot number is valid
                putAwayLotQTYTextBox.Text = ""
                putAwayLotQTYTextBox.Focus()
            Else
                ' Unknown part: the screen goes back to part entry with the bin box disabled and
                ' the bin panel emptied and greyed, the same reset DoPutAwayList uses.
                PlayBadSound()
                putAwayPartNameTextBox.Focus()
                putAwayPartNameTextBox.SelectAll()
                putAwayBinTextBox.Enabled = False
                putAwayPlaceholder.Controls.Clear()
                putAwayPlaceholder.BackColor = Color.FromArgb(&HED, &HED, &HED)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter handler for the quantity. It repeats every lot-handler check because the fields can be
    ''' edited between the two scans. It then adds quantity ceilings, so the transfer runs only when
    ''' the amount fits the cart, the cart lot, the outstanding amount and the session lot.
    ''' </summary>
    Private Sub putAwayLotQTYTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayLotQTYTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            'Validate QTY, set parsed QTY to QTY
            Dim QTY As Double = ParseQTYInput(putAwayLotQTYTextBox.Text)
            If QTY <= 0 Then
                PlayBadSound()
                putAwayLotQTYTextBox.Focus()
                putAwayLotQTYTextBox.SelectAll()
                Exit Sub
            End If
            'Validate Current Part Scanned
            Dim CurrentParted As String = putAwayPartNameTextBox.Text
            Dim CurrentCart As String = putAwayCartFromTextBox.Text
            Dim CurrentBin As String = putAwayBinTextBox.Text
            Dim Lot As String = putAwayLotNumberTextBox.Text
            'If Lot is empty set focus
            If String.IsNullOrEmpty(Lot) Then
                PlayBadSound()
                putAwayLotNumberTextBox.Focus()
                Exit Sub
            End If
            'If Bin is empty set focus
            If String.IsNullOrEmpty(CurrentBin) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                Exit Sub
            End If
            'Validate Bin is a valid replenishment location
            If Not Session.ToBins.ContainsKey(CurrentBin.ToUpper) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                putAwayBinTextBox.SelectAll()
                Exit Sub
            End If
            'Validate Bin accepts Part
            If Not Session.ToBins(CurrentBin.ToUpper).AcceptsParts.Contains(CurrentParted.ToUpper) Then
                PlayBadSound()
                putAwayBinTextBox.Focus()
                putAwayBinTextBox.SelectAll()
                Exit Sub
            End If
            'if cart is provided validate cart exists in session
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts.ContainsKey(CurrentCart.ToUpper) Then
                    PlayBadSound()
                    putAwayCartFromTextBox.Focus()
                    putAwayCartFromTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate cart contains part if a cart is provided
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts(CurrentCart.ToUpper).Parts.ContainsKey(CurrentParted.ToUpper) Then
                    PlayBadSound()
                    putAwayPartNameTextBox.Focus()
                    putAwayPartNameTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate the cart contains enough of the part for the QTY requested
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                ' The cart's total for the part caps the request. For example, a cart holding 4
                ' refuses a quantity of 5.
                If Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).QTY < QTY Then
                    PlayBadSound()
                    putAwayLotQTYTextBox.Focus()
                    putAwayLotQTYTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate the cart part has a lot that is correct
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                If Not Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots.ContainsKey(Lot.ToUpper) Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate the cart part Lot QTY is enough for requested QTY
            If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                ' The cart lot caps it too: a cart part may hold 6 in total but only 2 of this
                ' lot, so 3 is refused here.
                If Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots(Lot.ToUpper) < QTY Then
                    PlayBadSound()
                    putAwayLotQTYTextBox.Focus()
                    putAwayLotQTYTextBox.SelectAll()
                    Exit Sub
                End If
            End If
            'Validate Part exists in Session
            If Session.Parts.ContainsKey(CurrentParted.ToUpper) Then
                'Validate Part can have QTY put away
                If (Session.Parts(CurrentParted.ToUpper).QTYPicked - Session.Parts(CurrentParted.ToUpper).QTYReplenished) < QTY Then
                    PlayBadSound()
                    putAwayLotQTYTextBox.Focus()
                    putAwayLotQTYTextBox.SelectAll()
                    Exit Sub
                End If
                ' This lot check uses the session part; the earlier lot check covered only the
                ' cart.
                If Not Session.Parts(CurrentParted.ToUpper).Lots.ContainsKey(Lot.ToUpper) Then
                    PlayBadSound()
                    putAwayLotNumberTextBox.Focus()
                    putAwayLotNumberTextBox.SelectAll()
                    Exit Sub
                End If
                'Validate Common Lot QTY is greater than or equal to QTY being replenished
                If Session.Parts(CurrentParted.ToUpper).Lots(Lot.ToUpper) < QTY Then
                    PlayBadSound()
                    putAwayLotQTYTextBox.Focus()
                    putAwayLotQTYTextBox.SelectAll()
                    Exit Sub
                End If
                'Execute Part Replenishment
                TransferPartTo(CurrentBin, CurrentParted, QTY, Lot, Nothing, CurrentCart)
                putAwayLotQTYTextBox.Text = ""
                'determine if put away is complete
                If Session.Parts(CurrentParted.ToUpper).QTYPicked > Session.Parts(CurrentParted.ToUpper).QTYReplenished Then
                    ' If the lot still has quantity in the session, the lot is kept and the
                    ' available and needed amounts are shown. If the lot is used up, the lot box
                    ' is cleared for the next lot scan.
                    If Session.Parts(CurrentParted.ToUpper).Lots.ContainsKey(Lot.ToUpper) AndAlso Session.Parts(CurrentParted.ToUpper).Lots(Lot.ToUpper) > 0 Then
                        'The lot still has QTY, put focus on lot qty and alert user of available lot qty
                        Dim QTYString As String = Nothing
                        ' With a cart, "available" is the cart's quantity for this lot. If the
                        ' cart lot is gone or at 0, QTYString stays Nothing and the label shows no
                        ' quantity.
                        If Not String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                            If Session.Carts(CurrentCart.ToUpper).Parts.ContainsKey(CurrentParted.ToUpper) Then
                                If Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots.ContainsKey(Lot.ToUpper) Then
                                    If Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots(Lot.ToUpper) > 0 Then
                                        QTYString = String.Format("QTY On Cart: {0}", Session.Carts(CurrentCart.ToUpper).Parts(CurrentParted.ToUpper).Lots(Lot.ToUpper))
                                        putAwayLotQTYTextBox.Focus()
                                    End If
                                End If
                            End If
                        ElseIf String.IsNullOrEmpty(CurrentCart.ToUpper) Then
                            ' Without a cart, "available" is the session's outstanding amount,
                            ' picked minus replenished.
                            QTYString = String.Format("QTY On Replenishment: {0}", Session.Parts(CurrentParted.ToUpper).QTYPicked - Session.Parts(CurrentParted.ToUpper).QTYReplenished)
                            putAwayLotQTYTextBox.Focus()
                        End If
                        putAwayLotQTYAvailableLabel.Text = QTYString
                        Dim QTYNeededString As String = Nothing
                        ' "Needed" uses QTYNeeded rather than QTYPicked, so it can differ from
                        ' "available". For example, needed 12, picked 10 and replenished 7 shows
                        ' available 3 and needed 5.
                        QTYNeededString = String.Format("QTY Needed: {0}", Session.Parts(CurrentParted.ToUpper).QTYNeeded - Session.Parts(CurrentParted.ToUpper).QTYReplenished)
                        putAwayLotQTYNeededLabel.Text = QTYNeededString
                    Else
                        putAwayLotNumberTextBox.Text = ""
                        putAwayLotNumberTextBox.Focus()
                    End If
                Else
                    'Part is complete
                    If Setting_IsGuided Then
                        ' In guided mode the next put-away is started; otherwise the user returns
                        ' to the cart listing.
                        DoGuidedPutAway(Nothing)
                    Else
                        ListFromCarts()
                    End If
                End If
            Else
                PlayBadSound()
                putAwayPartNameTextBox.Focus()
                putAwayPartNameTextBox.SelectAll()
                putAwayBinTextBox.Enabled = False
                putAwayPlaceholder.Controls.Clear()
                putAwayPlaceholder.BackColor = Color.FromArgb(&HED, &HED, &HED)
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns True only when a bin prompt (single message or list) has been shown. If either bin
    ''' panel is already in the placeholder, nothing is rebuilt and False is returned, so a repeated
    ''' trigger keeps the current prompt.
    ''' </summary>
    Private Function DoPutAwayList() As Boolean
        If Not (putAwayPlaceholder.Controls.Contains(PutAwayBinListPanel) OrElse putAwayPlaceholder.Controls.Contains(ToBinMessagePanel)) = True Then
            Dim CurrentParted As String = putAwayPartNameTextBox.Text
            Dim CurrentCart As String = putAwayCartFromTextBox.Text
            'if part name is empty then error
            If String.IsNullOrEmpty(CurrentParted) Then
                PlayBadSound()
                putAwayPartNameTextBox.Focus()
                Return False
            End If
            ' A cross-reference replaces the scanned code with the part key it maps to before
            ' validation.
            If Session.XRefs.ContainsKey(CurrentParted.ToUpper) Then
                CurrentParted = Session.XRefs(CurrentParted.ToUpper)
            End If
            'validate part
            If Session.Parts.ContainsKey(CurrentParted.ToUpper) Then
                ' The text box is rewritten with the part's own PartName, so later handlers read
                ' the resolved name rather than the scanned code.
                putAwayPartNameTextBox.Text = Session.Parts(CurrentParted.ToUpper).PartName
            Else
                'Part was not acceptable.
                putAwayPartNameTextBox.Focus()
                ' Unlike the other failures, an unknown part here plays no sound and returns
                ' False.
                putAwayPartNameTextBox.SelectAll()
                Return False
            End If
            'validate that if cart is supplied it is a valid cart that contains Part
            Dim Valid As Boolean = False
            ' With no carts in the session, no cart is required. Once any cart exists, the cart
            ' text must name a cart that holds this part.
            If Session.Carts.Count = 0 Then
                Valid = True
            Else
                If Session.Carts.ContainsKey(CurrentCart.ToUpper) Then
                    If Session.Carts(CurrentCart.ToUpper).Parts.ContainsKey(CurrentParted.ToUpper) Then
                        Valid = True
                    Else
                        Valid = False
                    End If
                Else
                    Valid = False
                End If
            End If
            If Valid Then
                'Ask user to scan Bin to put Part away
                putAwayBinTextBox.Enabled = True
                putAwayBinTextBox.Focus()
                putAwayBinTextBox.SelectAll()
                'Take applicable bins where replenishment is needed in Put Away Guide and add to placeholder
                Dim Bins As New List(Of String)
                If Session.PutAwayGuide.Rows.Count > 0 Then
                    Dim row As DataRow
                    ' An empty filter selects every guide row, ordered by Number and then QTY,
                    ' both descending, so the bins keep that order. Only bins known in ToBins that
                    ' accept the part are kept, and a bin in several rows is added once per row.
                    For Each row In Session.PutAwayGuide.Select("", "Number DESC, QTY DESC")
                        Dim Bin As String = row("Bin").ToString()
                        If Session.ToBins.ContainsKey(Bin.ToUpper) Then
                            If Session.ToBins(Bin.ToUpper).AcceptsParts.Contains(CurrentParted.ToUpper) Then
                                Bins.Add(Bin)
                            End If
                        End If
                    Next
                End If
                If Bins.Count > 0 Then
                    ' One bin shows a single "Scan Bin" message; several bins fill the pick list.
                    ' Both show the bin's WarehouseName, not its key.
                    If Bins.Count = 1 Then
                        putAwayPlaceholder.Controls.Clear()
                        putAwayPlaceholder.Controls.Add(ToBinMessagePanel)
                        ToBinMessagePanel.Visible = True
                        ToBinMessagePanel.Dock = DockStyle.Fill
                        scanToBinMessage.Text = String.Format("Scan Bin: {0}", Session.ToBins(Bins(0).ToUpper).WarehouseName)
                    Else
                        putAwayPlaceholder.Controls.Clear()
                        putAwayPlaceholder.Controls.Add(PutAwayBinListPanel)
                        PutAwayBinListPanel.Visible = True
                        PutAwayBinListPanel.Dock = DockStyle.Fill
                        toBinList.Items.Clear()
                        For Each Bin As String In Bins
                            toBinList.Items.Add(New ListItemTags With {.Text = Session.ToBins(Bin.ToUpper).WarehouseName})
                        Next
                    End If
                    Return True
                Else
                    ' No bin accepts the part: focus goes back to the part box and the bin area is
                    ' reset and greyed, with no sound.
                    putAwayPartNameTextBox.Focus()
                    putAwayPartNameTextBox.SelectAll()
                    putAwayBinTextBox.Enabled = False
                    putAwayPlaceholder.Controls.Clear()
                    putAwayPlaceholder.BackColor = Color.FromArgb(&HED, &HED, &HED)
                End If
            Else
                putAwayCartFromTextBox.Focus()
                putAwayCartFromTextBox.SelectAll()
                putAwayBinTextBox.Enabled = False
                putAwayPlaceholder.Controls.Clear()
                putAwayPlaceholder.BackColor = Color.FromArgb(&HED, &HED, &HED)
            End If
        End If
        Return False
    End Function

    Private Function ParseQTYInput(ByVal QTYString As String) As Double
        If Not String.IsNullOrEmpty(ParsePartInput(QTYString)) Then
            Return 1
        Else
            Try
                Return Convert.ToDouble(QTYString)
            Catch ex As Exception
                Return -1
            End Try
        End If
    End Function

    Private Function ParsePartInput(ByVal PartString As String) As String
        ' The cross-reference is tried first, and its target is then read from Parts. A direct
        ' part key is used only when no cross-reference matches. Nothing means the text is not a
        ' part.
        If Session.XRefs.ContainsKey(PartString.ToUpper) Then
            Return Session.Parts(Session.XRefs(PartString.ToUpper).ToUpper).PartName
        ElseIf Session.Parts.ContainsKey(PartString.ToUpper) Then
            Return Session.Parts(PartString.ToUpper).PartName
        Else
            Return Nothing
        End If
    End Function

    ''' <summary>
    ''' Clears all lists and selections, then loads one DataSet. Table 0 holds parts needing
    ''' replenishment and table 1 holds transfers in progress. If the service call fails, a message
    ''' is shown, the form closes and control jumps to the end, skipping the cursor reset.
    ''' </summary>
    Private Sub ListReplenishments()
        SetWaitCursor()
        PartList.Clear()
        ProgressList.Clear()
        SelectedPartList.Clear()
        inProgressListBox.Items.Clear()
        partListBox.Items.Clear()
        startReplenishmentBtn.Disabled = True
        Dim ds As New DataSet()
        Try
            ds = WS.Replenishments.GetPartsNeedingReplenishment()
        Catch Ex As Exception
            modCommonVariables.MsgBox(Ex.Message)
            Me.Close()
            GoTo GetOutOfHere
        End Try
        If ds.Tables.Count > 0 Then
            Dim table As DataTable
            ' The DataSet counts as empty only when every table has no rows; then the
            ' no-replenishments landing panel is shown.
            Dim isEmpty As Boolean = True
            For Each table In ds.Tables
                If table.Rows.Count > 0 Then
                    isEmpty = False
                End If
            Next
            If Not isEmpty Then
                Dim HasBinReplenishments As Boolean = False
                Dim HasTagReplenishments As Boolean = False
                Dim HasInProgressReplenishments As Boolean = False
                Dim TotalBins As Integer = 0
                Dim TotalTags As Integer = 0
                Dim TotalInProgress As Integer = 0
                Dim binDt As DataTable = ds.Tables(0)
                If binDt.Rows.Count > 0 Then
                    For Each BinRow As DataRow In binDt.Rows
                        Dim TagID As Int32? = Nothing
                        Dim WHLocationID As Int32? = Nothing
                        Dim UOMMultiplier As Double? = Nothing
                        ' One row can count toward both the tag and the bin totals when both
                        ' target IDs are set, so the totals count rows by target kind, not
                        ' distinct parts.
                        If Not IsDBNull(BinRow("ToTagID")) Then
                            TagID = Convert.ToInt32(BinRow("ToTagID"))
                            HasTagReplenishments = True
                            TotalTags += 1
                        End If

                        If Not IsDBNull(BinRow("ToWarehouseLocationID")) Then
                            WHLocationID = Convert.ToInt32(BinRow("ToWarehouseLocationID"))
                            HasBinReplenishments = True
                            TotalBins += 1
                        End If
                        If Not IsDBNull(BinRow("UnitMultiplier")) Then
                            UOMMultiplier = Convert.ToDouble(BinRow("UnitMultiplier"))
                        End If
                        ' The tag, location and multiplier fields stay Nothing when the database
                        ' value is null.
                        PartList.Add(New PartListItem With {.PartDescription = BinRow("PartDescription").ToString(),
                                                            .PartID = Convert.ToInt32(BinRow("PartID")),
                                                            .PartName = BinRow("PartName").ToString(),
                                                            .QTYNeeded = Convert.ToInt32(BinRow("QTYNeeded")),
                                                            .ToTagID = TagID,
                                                            .ToWarehouseLocationID = WHLocationID,
                                                            .UnitOfMeasure = BinRow("UnitOfMeasure").ToString(),
                                                            .UnitOfMeasureMultiplier = UOMMultiplier})
                    Next
                End If
                If ds.Tables.Count > 1 Then
                    Dim progressDt As DataTable = ds.Tables(1)
                    If progressDt.Rows.Count > 0 Then
                        HasInProgressReplenishments = True
                        For Each ProgressRow As DataRow In progressDt.Rows
                            TotalInProgress += 1
                            ' The creation date is parsed from its string form, so it depends on
                            ' the current culture's date format.
                            ProgressList.Add(New ProgressListItem With {.CreatedBy = ProgressRow("createdby").ToString(),
                                                                        .DateCreated = Date.Parse(ProgressRow("dtCreated").ToString()),
                                                                        .QTYNeeded = Convert.ToInt32(ProgressRow("TotalQTY")),
                                                                        .QTYPicked = Convert.ToInt32(ProgressRow("TotalQtyTransferredFrom")),
                                                                        .QTYTransfered = Convert.ToInt32(ProgressRow("TotalQtyTransferredTo")),
                                                                        .WarehouseTransferID = Convert.ToInt32(ProgressRow("WarehouseTransferID"))})
                        Next
                    End If
                End If

                ' Rows can exist yet match none of the three kinds, for example a bin row with
                ' neither target ID. That case still lands on the no-replenishments panel.
                If Not (HasBinReplenishments Or HasInProgressReplenishments Or HasTagReplenishments) Then
                    LoadPanel(Panels.LandingNoReplenishments)
                    SetDefaultCursor()
                Else
                    ' Each menu button shows its count. It is disabled with a count of 0 when
                    ' there is nothing of its kind.
                    If HasInProgressReplenishments Then
                        SeeInProgressButton.Text = String.Format("{0} Replenishment(s) In Progress", TotalInProgress)
                        SeeInProgressButton.Disabled = False
                    Else
                        SeeInProgressButton.Text = String.Format("{0} Replenishment(s) In Progress", 0)
                        SeeInProgressButton.Disabled = True
                    End If
                    If HasBinReplenishments Then
                        SeeBinBasedButton.Text = String.Format("View {0} Bin Replenishment(s)", TotalBins)
                        SeeBinBasedButton.Disabled = False
                    Else
                        SeeBinBasedButton.Text = String.Format("View {0} Bin Replenishment(s)", 0)
                        SeeBinBasedButton.Disabled = True
                    End If
                    If HasTagReplenishments Then
                        SeeTagBasedButton.Text = String.Format("View {0} Tag Replenishment(s)", TotalTags)
                        SeeTagBasedButton.Disabled = False
                    Else
                        SeeTagBasedButton.Text = String.Format("View {0} Tag Replenishment(s)", 0)
                        SeeTagBasedButton.Disabled = True
                    End If
                    LoadPanel(Panels.MenuPanel)
                    SetDefaultCursor()
                End If
            Else
                LoadPanel(Panels.LandingNoReplenishments)
                SetDefaultCursor()
            End If
        End If
GetOutOfHere:
    End Sub

    ''' <summary>
    ''' Leaving as complete is enabled only when no part has more picked than replenished. With no
    ''' parts in the session it stays enabled.
    ''' </summary>
    Private Sub ShowExitMenu()
        Dim canLeaveAsComplete As Boolean = True
        For Each part As ReplenishmentPart In Session.Parts.Values
            If part.QTYPicked > part.QTYReplenished Then
                canLeaveAsComplete = False
            End If
        Next
        If canLeaveAsComplete Then
            LeaveReplenishmentAsComplete.Disabled = False
        Else
            LeaveReplenishmentAsComplete.Disabled = True
        End If
        LoadPanel(Panels.DoneMenuPanel)
    End Sub

    Private Sub ListCarts()
        SetWaitCursor()
        Try
            ' The service call runs before the list is cleared. A failure leaves the previous
            ' items and settings in place.
            Dim dt As DataTable = WS.Warehouse.CommonWarehouseListByLocationID(Nothing).Tables(0)
            cartLookupList.Items.Clear()
            cartLookupList.ItemHeight = 34
            cartLookupList.HasCheck = False
            For Each row As DataRow In dt.Rows
                cartLookupList.Items.Add(New ListItemMobile With {.Text = row("WHName").ToString()})
            Next
        Catch ex As Exception
        End Try
        LoadPanel(Panels.CartLookupPanel)
        SetDefaultCursor()
    End Sub
End Class
