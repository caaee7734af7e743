' Drives the scanner workflow of the replenishment form, one Enter key at a time, for two stages:
' picking parts from a source bin onto a cart, and putting them away from a cart into a
' destination bin. Picking checks the scanned part and its lot, serial or quantity against the
' source bin's stock, calls TransferPartFrom, and then either stays on the same part or hands over
' to DoGuided. Put-away runs in order: cart scan, part scan (DoPutAwayList), bin scan, then
' quantity or serial entry. That last step checks the entry against the cart and the session's
' outstanding quantity, calls TransferPartTo, and then stays put or moves on through
' DoGuidedPutAway or ListFromCarts. Every handler reads the other boxes' current text as shared
' state and looks up Session.Parts, FromBins, ToBins and Carts by upper-cased keys, so the earlier
' boxes must already hold valid scans when a later box gets Enter.
#If _CF_ <> 1 Then
Imports agsXMPP.protocol.client
Imports agsXMPP
#End If

Imports melviRel.XMPP.Extensions

Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form

#Region " Global Variables "
#End Region
#Region " Event Functions "
#Region " Pick "
    ''' <summary>
    ''' Final pick step. Enter in the cart box confirms where the picked stock goes, and it uses the
    ''' part, bin and lot/serial/quantity already typed into the other pick boxes.
    ''' </summary>
    Private Sub cartFromTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cartFromTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim CartString As String = Me.cartFromTextBox.Text

            ' There is no Exit Sub here, so an empty scan still goes on to the CartsScanned check
            ' below after the bad sound.
            If String.IsNullOrEmpty(CartString) Then
                Me.PlayBadSound()
                Me.cartFromTextBox.Focus()
            End If

            ' Only carts already recorded in CartsScanned are accepted, and they are compared in
            ' upper case. Any other text falls to the rejection branch at the end.
            If Me.CartsScanned.Contains(CartString.ToUpper) Then
                Try
                    Dim FromBinString As String
                    Dim PartFromNameString As String
                    Dim PartFromQTY As Double
                    Dim PickedPartLotNumber As String
                    Dim PickedPartSerialNumber As String
                    ' Parts without lot or serial tracking pass Nothing for both to
                    ' TransferPartFrom. The quantity starts at 1 and is overwritten for lot and
                    ' plain parts.
                    PickedPartLotNumber = Nothing
                    PickedPartSerialNumber = Nothing
                    PartFromQTY = 1

                    ' When ParsePartInput returns an empty result, focus goes back to the part box
                    ' and no transfer happens.
                    PartFromNameString = ParsePartInput(Me.partNameFromTextBox.Text)
                    If String.IsNullOrEmpty(PartFromNameString) Then
                        Me.partNameFromTextBox.Focus()
                        Me.partNameFromTextBox.SelectAll()
                        PlayBadSound()
                        Exit Sub
                    End If

                    ' Lot tracking is tested before serial tracking, so a part flagged for both
                    ' goes down the lot branch.
                    If Me.Session.Parts.Item(PartFromNameString.ToUpper).RequiresLot Then

                        PickedPartLotNumber = Me.lotNumberFromTextBox.Text

                        ' Only a negative parse result is rejected here, so a quantity of 0 still
                        ' reaches the transfer.
                        PartFromQTY = ParseQTYInput(Me.lotQTYFromTextBox.Text)
                        If PartFromQTY < 0 Then
                            Me.lotQTYFromTextBox.Focus()
                            Me.lotQTYFromTextBox.SelectAll()
                            PlayBadSound()
                            Exit Sub
                        End If

                        ' The bin check runs only when the source bin's inventory lists the part.
                        ' It uses the PartFromString member, not the parsed name above. For
                        ' example, a bin holding 4 rejects 5 and accepts 4; a bin that does not
                        ' list the part skips the check.
                        If Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.ContainsKey(Me.PartFromString.ToUpper) AndAlso _
                            PartFromQTY > Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY Then
                            PlayBadSound()
                            Me.lotQTYFromTextBox.Focus()
                            Me.lotQTYFromTextBox.SelectAll()
                            Exit Sub
                        End If
                    ElseIf Me.Session.Parts.Item(PartFromNameString.ToUpper).RequiresSerial Then

                        ' Serial parts always move one unit, so the bin check below rejects only
                        ' when the bin lists the part with a quantity of 0.
                        PickedPartSerialNumber = Me.assetFromTextBox.Text

                        PartFromQTY = 1

                        If Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.ContainsKey(Me.PartFromString.ToUpper) AndAlso _
                            PartFromQTY > Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY Then
                            PlayBadSound()
                            Me.assetFromTextBox.Focus()
                            Me.assetFromTextBox.SelectAll()
                            Exit Sub
                        End If
                    Else
                        ' Plain parts take their quantity from the item box, with the same
                        ' negative and bin-quantity rules as the lot branch.
                        PartFromQTY = ParseQTYInput(Me.itemQTYFromTextBox.Text)
                        If PartFromQTY < 0 Then
                            Me.itemQTYFromTextBox.Focus()
                            Me.itemQTYFromTextBox.SelectAll()
                            PlayBadSound()
                            Exit Sub
                        End If

                        If Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.ContainsKey(Me.PartFromString.ToUpper) AndAlso _
                            PartFromQTY > Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY Then
                            PlayBadSound()
                            Me.itemQTYFromTextBox.Focus()
                            Me.itemQTYFromTextBox.SelectAll()
                            Exit Sub
                        End If
                    End If
                    ' Only reached after every validation passed. The bin is passed as typed, not
                    ' upper-cased, and the cart is passed as scanned.
                    TransferPartFrom(Me.fromBinTextBox.Text, PartFromString, PartFromQTY, PickedPartLotNumber, PickedPartSerialNumber, CartString)

                    'Next Part / Label Handling
                    If Me.Session.Parts.Item(Me.PartFromString.ToUpper).QTYPicked < Me.Session.Parts.Item(Me.PartFromString.ToUpper).QTYNeeded Then
                        ' The pick stays on the same part only while the part is still short of
                        ' its needed quantity and the bin still holds some. For example, needed
                        ' 10, picked 6 and bin 3 shows "QTY Needed: 4" and waits for the next
                        ' entry. Otherwise control falls through to DoGuided.
                        If Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(Me.PartFromString.ToUpper) AndAlso _
                            Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY > 0 Then
                            Me.qtyNeededLabel.Text = String.Format("QTY Needed: {0}", (Me.Session.Parts.Item(Me.PartFromString.ToUpper).QTYNeeded - Me.Session.Parts.Item(Me.PartFromString.ToUpper).QTYPicked))
                            ' Each tracking type has its own in-bin label: qtyInBinLabel3 for lot,
                            ' qtyInBinLabel2 for serial and qtyInBinLabel1 for plain items. The
                            ' branch order matches the one used for validation.
                            If Me.Session.Parts.Item(Me.PartFromString.ToUpper).RequiresLot Then
                                Me.qtyInBinLabel3.Text = String.Format("QTY In Bin: {0}", Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY)
                            ElseIf Me.Session.Parts.Item(Me.PartFromString.ToUpper).RequiresSerial Then
                                Me.qtyInBinLabel2.Text = String.Format("QTY In Bin: {0}", Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY)
                            Else
                                Me.qtyInBinLabel1.Text = String.Format("QTY In Bin: {0}", Me.Session.FromBins.Item(Me.fromBinTextBox.Text.ToUpper()).Inventory.Item(Me.PartFromString.ToUpper).QTY)
                            End If
                            ' Only the per-unit entry boxes are cleared, while the part, bin and
                            ' cart text stay. The next Enter in the cart box therefore repeats the
                            ' pick for the same part.
                            If Me.Session.Parts.Item(PartFromNameString.ToUpper).RequiresLot Then
                                Me.lotNumberFromTextBox.Text = ""
                                Me.lotQTYFromTextBox.Text = ""
                                Me.lotNumberFromTextBox.Focus()
                            ElseIf Me.Session.Parts.Item(PartFromNameString.ToUpper).RequiresSerial Then
                                Me.assetFromTextBox.Text = ""
                                Me.assetFromTextBox.Focus()
                            Else
                                Me.itemQTYFromTextBox.Text = ""
                                Me.itemQTYFromTextBox.Focus()
                            End If
                            ' Leaving here skips DoGuided, so the form stays on the current part.
                            Exit Sub
                        End If
                    End If

                    ' Reached when the part has reached its needed quantity or the bin has run
                    ' out; DoGuided then takes over the next step.
                    DoGuided(Nothing)
                Catch ex As Exception
                    ' Any exception from the lookups or the transfer is shown as its message, and
                    ' the cart box is refocused for a rescan.
                    MsgBox(ex.Message)
                    Me.cartFromTextBox.Focus()
                    Me.cartFromTextBox.SelectAll()
                End Try
            Else
                ' The cart was not one of the scanned carts.
                PlayBadSound()
                Me.cartFromTextBox.Focus()
                Me.cartFromTextBox.SelectAll()
            End If
        End If
    End Sub
#End Region
#Region " Put Away "

    ''' <summary>
    ''' First put-away step. Enter resolves the cart and suggests a part. Any other key disables the
    ''' part box and clears the hint, so editing the cart forces a fresh Enter before a part can be
    ''' scanned.
    ''' </summary>
    Private Sub putAwayCartFromTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayCartFromTextBox.KeyUp
        Dim PutAwayString As String = Nothing
        If e.KeyCode = Keys.Enter Then
            Dim CartFromString As String = Me.putAwayCartFromTextBox.Text
            If String.IsNullOrEmpty(CartFromString) Then
                Me.PlayBadSound()
                Me.putAwayCartFromTextBox.Focus()
            Else
                ' Carts are keyed by upper-cased name; an unknown cart is rejected below.
                If Me.Session.Carts.ContainsKey(CartFromString.ToUpper) Then
                    ' The box text is replaced with the cart's BinName. Later put-away handlers
                    ' look up Session.Carts by this box's text, so they rely on BinName being
                    ' found as a key there.
                    Me.putAwayCartFromTextBox.Text = Me.Session.Carts.Item(CartFromString.ToUpper).BinName

                    Dim PartToString As String
                    Dim DR As DataRow
                    ' The cart's guide rows are taken unfiltered and sorted by QTY descending. The
                    ' first part with more picked than replenished becomes the hint. For example,
                    ' with rows B (QTY 8) and A (QTY 5), B is checked first; if B is fully
                    ' replenished, A is suggested when it still has stock outstanding.
                    For Each DR In Me.Session.Carts.Item(CartFromString.ToUpper).GuideTable.Select("", "QTY DESC")
                        PartToString = DR.Item("Part").ToString
                        If Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished < Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked Then
                            PutAwayString = PartToString
                            Exit For
                        End If
                    Next
                    ' When no part has anything outstanding, the message keeps its previous text,
                    ' but the good sound still plays and the part box is still enabled.
                    If Not String.IsNullOrEmpty(PutAwayString) Then
                        Me.putAwayPartMessage.Text = String.Format("Scan Part: {0}", PutAwayString)
                    End If
                    Me.PlayGoodSound()

                    Me.putAwayPartNameTextBox.Enabled = True
                    Me.putAwayPartNameTextBox.Focus()
                    Me.putAwayPartNameTextBox.SelectAll()
                Else
                    Me.PlayBadSound()
                    Me.putAwayCartFromTextBox.Focus()
                    Me.putAwayCartFromTextBox.SelectAll()
                End If
            End If
        Else
            Me.putAwayPartNameTextBox.Enabled = False
            Me.putAwayPartMessage.Text = ""
        End If
    End Sub

    ''' <summary>
    ''' Enter runs DoPutAwayList and plays a sound according to its Boolean result. Any other key
    ''' disables the bin box and empties the entry panel to the neutral grey, so the bin step has to
    ''' be redone for the edited part.
    ''' </summary>
    Private Sub putAwayPartNameTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayPartNameTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            If Me.DoPutAwayList() Then
                PlayGoodSound()
            Else
                PlayBadSound()
            End If
        Else
            Me.putAwayBinTextBox.Enabled = False
            Me.putAwayPlaceholder.Controls.Clear()
            Me.putAwayPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
        End If
    End Sub

    ''' <summary>
    ''' Third put-away step. Enter checks the bin against the part and the optional cart, then shows
    ''' the lot, serial or item entry panel with the quantities on hand and needed.
    ''' </summary>
    Private Sub putAwayBinTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayBinTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then 'ready to place
            Dim PartToString As String = Me.putAwayPartNameTextBox.Text
            Dim CartFromString As String = Me.putAwayCartFromTextBox.Text
            Dim ToBinString As String = Me.putAwayBinTextBox.Text

            ' The checks run in order, and each failure refocuses the box that caused it: bin
            ' present, bin known, bin accepts the part, cart known, cart carries the part.
            If String.IsNullOrEmpty(ToBinString) Then
                Me.PlayBadSound()
                Me.putAwayBinTextBox.Focus()
            ElseIf Not Me.Session.ToBins.ContainsKey(ToBinString.ToUpper) Then
                Me.PlayBadSound()
                Me.putAwayBinTextBox.Focus()
                Me.putAwayBinTextBox.SelectAll()
            ElseIf Not Me.Session.ToBins.Item(ToBinString.ToUpper).AcceptsParts.Contains(PartToString.ToUpper) Then
                Me.PlayBadSound()
                Me.putAwayBinTextBox.Focus()
                Me.putAwayBinTextBox.SelectAll()
            ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                    Not Me.Session.Carts.ContainsKey(CartFromString.ToUpper) Then
                ' Reached when a cart was typed that is not in Session.Carts. A blank cart box
                ' skips both cart checks, and the put-away then draws on the session totals only.
                Me.PlayBadSound()
                Me.putAwayCartFromTextBox.Focus()
                Me.putAwayCartFromTextBox.SelectAll()
            ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                    Not Me.Session.Carts.Item(CartFromString.ToUpper).Parts.ContainsKey(PartToString.ToUpper) Then
                ' The cart exists but has no entry for this part, so the part scan is the one
                ' redone.
                Me.PlayBadSound()
                Me.putAwayPartNameTextBox.Focus()
                Me.putAwayPartNameTextBox.SelectAll()
            Else
                ' A part missing from Session.Parts resets the bin stage below instead of opening
                ' a panel.
                If Me.Session.Parts.ContainsKey(PartToString.ToUpper) Then
                    Dim AvailQuant As String = Nothing
                    ' When the session has carts and a cart was given, the quantity on this cart is shown.
                    ' Otherwise the outstanding session quantity is shown, which is picked minus
                    ' replenished. Example: 8 picked and 3 replenished shows 5.
                    If Me.Session.Carts.Count > 0 AndAlso Not String.IsNullOrEmpty(CartFromString) Then
                        AvailQuant = String.Format("QTY On Cart: {0}", _
                            Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY)
                    Else
                        AvailQuant = String.Format("QTY On Replenishment: {0}", _
                            (Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                    End If
                    Dim NeedQuant As String = Nothing
                    ' The needed figure counts against what has been replenished, not what has
                    ' been picked. For example, needed 10 and replenished 3 shows 7.
                    NeedQuant = String.Format("QTY Needed: {0}", _
                        (Me.Session.Parts.Item(PartToString.ToUpper).QTYNeeded - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                    ' Lot is tested before serial, as in the pick stage. Each branch swaps its
                    ' panel into the placeholder, fills it, clears and focuses the entry box, and
                    ' writes both quantity labels.
                    If Me.Session.Parts.Item(PartToString.ToUpper).RequiresLot Then
                        Me.putAwayPlaceholder.Controls.Clear()
                        Me.putAwayPlaceholder.Controls.Add(Me.PutAwayLotPanel)
                        Me.PutAwayLotPanel.Visible = True
                        Me.PutAwayLotPanel.Dock = DockStyle.Fill
                        Me.putAwayLotNumberTextBox.Text = ""
                        Me.putAwayLotNumberTextBox.Focus()
                        Me.putAwayLotQTYAvailableLabel.Text = AvailQuant
                        Me.putAwayLotQTYNeededLabel.Text = NeedQuant
                    ElseIf Me.Session.Parts.Item(PartToString.ToUpper).RequiresSerial Then
                        Me.putAwayPlaceholder.Controls.Clear()
                        Me.putAwayPlaceholder.Controls.Add(Me.PutAwayAssetPanel)
                        Me.PutAwayAssetPanel.Visible = True
                        Me.PutAwayAssetPanel.Dock = DockStyle.Fill
                        Me.putAwaySerialNumberTextBox.Text = ""
                        Me.putAwaySerialNumberTextBox.Focus()
                        Me.putAwayAssetQTYAvailableLabel.Text = AvailQuant
                        Me.putAwayAssetQTYNeededLabel.Text = NeedQuant
                    Else
                        Me.putAwayPlaceholder.Controls.Clear()
                        Me.putAwayPlaceholder.Controls.Add(Me.PutAwayItemPanel)
                        Me.PutAwayItemPanel.Visible = True
                        Me.PutAwayItemPanel.Dock = DockStyle.Fill
                        Me.putAwayItemQTYTextBox.Text = ""
                        Me.putAwayItemQTYTextBox.Focus()
                        Me.putAwayItemQTYAvailableLabel.Text = AvailQuant
                        Me.putAwayItemQTYNeededLabel.Text = NeedQuant
                    End If
                Else
                    ' Resetting here disables the bin box and blanks the placeholder, which
                    ' returns the user to the part scan.
                    Me.PlayBadSound()
                    Me.putAwayPartNameTextBox.Focus()
                    Me.putAwayPartNameTextBox.SelectAll()
                    Me.putAwayBinTextBox.Enabled = False
                    Me.putAwayPlaceholder.Controls.Clear()
                    Me.putAwayPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
                End If
            End If
        Else
            ' Any other key reruns DoPutAwayList while the bin is being typed, and its result is
            ' ignored, so no sound plays.
            Me.DoPutAwayList()
        End If
    End Sub

    ''' <summary>
    ''' Quantity step for plain parts. It repeats the bin checks from the bin handler and then
    ''' limits the quantity by the cart and by the session's outstanding amount.
    ''' </summary>
    Private Sub putAwayItemQTYTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwayItemQTYTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim PartQTYString As String = Me.putAwayItemQTYTextBox.Text
            Dim PartToQTY As Double = ParseQTYInput(PartQTYString)
            ' Unlike the pick stage, zero is rejected here, as well as negatives.
            If PartToQTY <= 0 Then
                Me.PlayBadSound()
                Me.putAwayItemQTYTextBox.Focus()
                Me.putAwayItemQTYTextBox.SelectAll()
            Else
                Dim PartToString As String = Me.putAwayPartNameTextBox.Text
                Dim CartFromString As String = Me.putAwayCartFromTextBox.Text
                Dim ToBinString As String = Me.putAwayBinTextBox.Text

                ' The same bin and cart checks as the bin handler run again, because the boxes may
                ' have been edited since that step.
                If String.IsNullOrEmpty(ToBinString) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                ElseIf Not Me.Session.ToBins.ContainsKey(ToBinString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                    Me.putAwayBinTextBox.SelectAll()
                ElseIf Not Me.Session.ToBins.Item(ToBinString.ToUpper).AcceptsParts.Contains(PartToString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                    Me.putAwayBinTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Not Me.Session.Carts.ContainsKey(CartFromString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayCartFromTextBox.Focus()
                    Me.putAwayCartFromTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Not Me.Session.Carts.Item(CartFromString.ToUpper).Parts.ContainsKey(PartToString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayPartNameTextBox.Focus()
                    Me.putAwayPartNameTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY < PartToQTY Then
                    ' The cart holds less than the entered quantity. For example, with 3 on the
                    ' cart, entering 4 is rejected and 3 passes.
                    Me.PlayBadSound()
                    Me.putAwayItemQTYTextBox.Focus()
                    Me.putAwayItemQTYTextBox.SelectAll()
                Else
                    If Me.Session.Parts.ContainsKey(PartToString.ToUpper) Then
                        'finished getting qtys
                        If Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished < PartToQTY Then
                            ' The session's outstanding amount is picked minus replenished. For
                            ' example, 8 picked and 6 replenished leaves 2, so entering 3 is
                            ' rejected here even when no cart was given.
                            Me.PlayBadSound()
                            Me.putAwayItemQTYTextBox.Focus()
                            Me.putAwayItemQTYTextBox.SelectAll()
                        Else
                            ' Plain parts move with no lot or serial. Everything below decides
                            ' whether to stay on this part or move on.
                            TransferPartTo(ToBinString, PartToString, PartToQTY, Nothing, Nothing, CartFromString)
                            'Mark Part as picked
                            If Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked > Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished Then
                                ' After the transfer, if stock is still outstanding: with more
                                ' than one cart, the form stays only while this cart still holds
                                ' some of the part. With one cart or none, it always stays and
                                ' refreshes the labels.
                                If Me.Session.Carts.Count > 1 Then
                                    If (Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.ContainsKey(PartToString.ToUpper) AndAlso _
                                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY > 0) Then
                                        Me.putAwayItemQTYTextBox.Text = ""
                                        Me.putAwayItemQTYTextBox.Focus()
                                        Dim AvailQuant As String = Nothing
                                        ' This test is always true inside the branch above, which
                                        ' requires more than one cart, so the cart wording is used
                                        ' here.
                                        If Me.Session.Carts.Count > 0 Then
                                            AvailQuant = String.Format("QTY On Cart: {0}", _
                                                Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY)
                                        Else
                                            AvailQuant = String.Format("QTY On Replenishment: {0}", _
                                                (Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                        End If
                                        Dim NeedQuant As String = Nothing
                                        NeedQuant = String.Format("QTY Needed: {0}", _
                                            (Me.Session.Parts.Item(PartToString.ToUpper).QTYNeeded - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                        Me.putAwayItemQTYAvailableLabel.Text = AvailQuant
                                        Me.putAwayItemQTYNeededLabel.Text = NeedQuant
                                        Exit Sub
                                    ElseIf Me.Setting_IsGuided Then
                                        DoGuidedPutAway(Nothing)
                                    Else
                                        ListFromCarts()
                                    End If
                                Else
                                    Me.putAwayItemQTYTextBox.Text = ""
                                    Me.putAwayItemQTYTextBox.Focus()
                                    Dim AvailQuant As String = Nothing
                                    ' The cart wording is used only when a cart was given.
                                    ' Otherwise the session's outstanding picked-minus-replenished
                                    ' figure is shown.
                                    If Me.Session.Carts.Count > 0 AndAlso Not String.IsNullOrEmpty(CartFromString) Then
                                        AvailQuant = String.Format("QTY On Cart: {0}", _
                                            Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY)
                                    Else
                                        AvailQuant = String.Format("QTY On Replenishment: {0}", _
                                            (Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                    End If
                                    Dim NeedQuant As String = Nothing
                                    NeedQuant = String.Format("QTY Needed: {0}", _
                                        (Me.Session.Parts.Item(PartToString.ToUpper).QTYNeeded - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                    Me.putAwayItemQTYAvailableLabel.Text = AvailQuant
                                    Me.putAwayItemQTYNeededLabel.Text = NeedQuant
                                    Exit Sub
                                End If
                            Else
                                ' Everything picked for this part has been replenished, so the
                                ' form moves on to the next part.
                                If Me.Setting_IsGuided Then
                                    DoGuidedPutAway(Nothing)
                                Else
                                    ListFromCarts()
                                End If
                            End If
                        End If
                    Else
                        ' The part is not in the session, so the bin stage is reset and the part
                        ' must be scanned again.
                        Me.PlayBadSound()
                        Me.putAwayPartNameTextBox.Focus()
                        Me.putAwayPartNameTextBox.SelectAll()
                        Me.putAwayBinTextBox.Enabled = False
                        Me.putAwayPlaceholder.Controls.Clear()
                        Me.putAwayPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Serial step for serial-tracked parts. Each scan moves exactly one unit, and the serial must
    ''' be listed both on the cart and on the session part.
    ''' </summary>
    Private Sub putAwaySerialNumberTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles putAwaySerialNumberTextBox.KeyUp
        If e.KeyCode = Keys.Enter Then
            Dim PartToSerialString As String = Me.putAwaySerialNumberTextBox.Text
            ' An empty serial is rejected before any of the other boxes are read.
            If String.IsNullOrEmpty(PartToSerialString) Then
                Me.PlayBadSound()
                Me.putAwaySerialNumberTextBox.Focus()
            Else
                Dim PartToString As String = Me.putAwayPartNameTextBox.Text
                Dim CartFromString As String = Me.putAwayCartFromTextBox.Text
                Dim ToBinString As String = Me.putAwayBinTextBox.Text

                If String.IsNullOrEmpty(ToBinString) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                ElseIf Not Me.Session.ToBins.ContainsKey(ToBinString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                    Me.putAwayBinTextBox.SelectAll()
                ElseIf Not Me.Session.ToBins.Item(ToBinString.ToUpper).AcceptsParts.Contains(PartToString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayBinTextBox.Focus()
                    Me.putAwayBinTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Not Me.Session.Carts.ContainsKey(CartFromString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayCartFromTextBox.Focus()
                    Me.putAwayCartFromTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Not Me.Session.Carts.Item(CartFromString.ToUpper).Parts.ContainsKey(PartToString.ToUpper) Then
                    Me.PlayBadSound()
                    Me.putAwayPartNameTextBox.Focus()
                    Me.putAwayPartNameTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY < 1 Then
                    ' A cart with no units of this part left cannot supply another serial.
                    Me.PlayBadSound()
                    Me.putAwaySerialNumberTextBox.Focus()
                    Me.putAwaySerialNumberTextBox.SelectAll()
                ElseIf Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                        Not Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).SerialNumbers.Contains(PartToSerialString.ToUpper) Then
                    ' Serials are matched in upper case against the cart's list for this part;
                    ' this check only applies when a cart was given.
                    Me.PlayBadSound()
                    Me.putAwaySerialNumberTextBox.Focus()
                    Me.putAwaySerialNumberTextBox.SelectAll()
                Else
                    If Me.Session.Parts.ContainsKey(PartToString.ToUpper) Then
                        'finished getting qtys
                        If Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished < 1 Then
                            ' At least one picked unit must still be waiting for put-away in the
                            ' session totals.
                            Me.PlayBadSound()
                            Me.putAwaySerialNumberTextBox.Focus()
                            Me.putAwaySerialNumberTextBox.SelectAll()
                        Else
                            ' The serial must also belong to the session part. This check applies
                            ' even when no cart was given, so a blank cart box still requires a
                            ' known serial.
                            If Not Me.Session.Parts.Item(PartToString.ToUpper).SerialNumbers.Contains(PartToSerialString.ToUpper) Then
                                Me.PlayBadSound()
                                Me.putAwaySerialNumberTextBox.Focus()
                                Me.putAwaySerialNumberTextBox.SelectAll()
                            Else
                                ' One unit moves, and the serial is passed as typed rather than
                                ' upper-cased.
                                TransferPartTo(ToBinString, PartToString, 1, Nothing, PartToSerialString, CartFromString)

                                'Mark Part as picked
                                If Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked > Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished Then
                                    ' The stay-or-move-on rules are the same as in the item
                                    ' handler, but they update the asset panel's labels instead of
                                    ' the item panel's.
                                    If Me.Session.Carts.Count > 1 Then
                                        If (Not String.IsNullOrEmpty(CartFromString.ToUpper) AndAlso _
                                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.ContainsKey(PartToString.ToUpper) AndAlso _
                                        Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY > 0) Then
                                            Me.putAwaySerialNumberTextBox.Text = ""
                                            Me.putAwaySerialNumberTextBox.Focus()
                                            Dim AvailQuant As String = Nothing
                                            If Me.Session.Carts.Count > 0 Then
                                                AvailQuant = String.Format("QTY On Cart: {0}", _
                                                    Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY)
                                            Else
                                                AvailQuant = String.Format("QTY On Replenishment: {0}", _
                                                    (Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                            End If
                                            Dim NeedQuant As String = Nothing
                                            NeedQuant = String.Format("QTY Needed: {0}", _
                                                (Me.Session.Parts.Item(PartToString.ToUpper).QTYNeeded - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                            Me.putAwayAssetQTYAvailableLabel.Text = AvailQuant
                                            Me.putAwayAssetQTYNeededLabel.Text = NeedQuant
                                            Exit Sub
                                        ElseIf Me.Setting_IsGuided Then
                                            DoGuidedPutAway(Nothing)
                                        Else
                                            ListFromCarts()
                                        End If
                                    Else
                                        ' With one cart or none, the serial box is cleared and
                                        ' refocused for the next scan, and the asset labels are
                                        ' refreshed.
                                        Me.putAwaySerialNumberTextBox.Text = ""
                                        Me.putAwaySerialNumberTextBox.Focus()
                                        Dim AvailQuant As String = Nothing
                                        If Me.Session.Carts.Count > 0 Then
                                            AvailQuant = String.Format("QTY On Cart: {0}", _
                                                Me.Session.Carts.Item(CartFromString.ToUpper).Parts.Item(PartToString.ToUpper).QTY)
                                        Else
                                            AvailQuant = String.Format("QTY On Replenishment: {0}", _
                                                (Me.Session.Parts.Item(PartToString.ToUpper).QTYPicked - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                        End If
                                        Dim NeedQuant As String = Nothing
                                        NeedQuant = String.Format("QTY Needed: {0}", _
                                            (Me.Session.Parts.Item(PartToString.ToUpper).QTYNeeded - Me.Session.Parts.Item(PartToString.ToUpper).QTYReplenished))
                                        Me.putAwayAssetQTYAvailableLabel.Text = AvailQuant
                                        Me.putAwayAssetQTYNeededLabel.Text = NeedQuant
                                        Exit Sub
                                    End If
                                Else
                                    ' No outstanding stock remains for the part, so the guided or
                                    ' list flow takes over, as in the item handler.
                                    If Me.Setting_IsGuided Then
                                        DoGuidedPutAway(Nothing)
                                    Else
                                        ListFromCarts()
                                    End If
                                End If
                            End If
                        End If
                    Else
                        ' The part is not in the session, so the bin stage is reset and the part
                        ' must be scanned again.
                        Me.PlayBadSound()
                        Me.putAwayPartNameTextBox.Focus()
                        Me.putAwayPartNameTextBox.SelectAll()
                        Me.putAwayBinTextBox.Enabled = False
                        Me.putAwayPlaceholder.Controls.Clear()
                        Me.putAwayPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
                    End If
                End If
            End If
        End If
    End Sub
#End Region
#End Region
End Class
