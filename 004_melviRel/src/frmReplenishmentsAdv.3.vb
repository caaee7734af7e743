' Event handlers that drive a replenishment on this form, from choosing parts through scanning a
' source bin to moving stock out of it. Checking rows builds SelectedPartList. The shared start
' button then opens cart selection, starts at once, or resumes an in-progress entry. On the pick
' screen the bin scan comes first. It fills the tag chips and names the part to scan. The part box
' keeps PartFromString current. The quantity, serial and lot handlers check input against
' Session.Parts and the bin's Inventory before calling TransferPartFrom. After each transfer the
' screen either refreshes the counts for the same part or calls DoGuided(Nothing). Every Session
' lookup uses upper-cased bin and part names.
Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Close Cart Lookup"

    ''' <summary>
    ''' Goes back to the cart selection panel and stretches cartContent's first child to fill it, so
    ''' the content hidden by the lookup shows again. This needs cartContent to hold at least one
    ''' control, because Controls(0) throws on an empty collection.
    ''' </summary>
    Private Sub closeCartLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelCartLookup.Click

        LoadPanel(Panels.CartSelectionPanel)

        cartContent.Controls(0).Location = New Point(0, 0)
        cartContent.Controls(0).Size = cartContent.Size
        cartContent.Controls(0).Visible = True

    End Sub

    ''' <summary>
    ''' Continuing from the cart screen starts the replenishment with whatever cart choices that
    ''' panel left in place.
    ''' </summary>
    Private Sub ContinueFromCart(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ContinueCartButton.Click

        StartReplenishement()

    End Sub

    ''' <summary>
    ''' The sender is the clicked row, not the list box, so the cast to ListItemMobile depends on
    ''' the list raising this event with the item as sender. The PartInfo panel shows that row's
    ''' text.
    ''' </summary>
    Private Sub ListBoxMobile2_OnItemInfoClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles partListBox.OnItemInfoClicked
        Dim item As ListItemMobile = DirectCast(sender, ListItemMobile)
        LoadPanel(Panels.PartInfo)
        partInfoLabel.Text = item.Text

    End Sub
#End Region

    ''' <summary>
    ''' Keeps SelectedPartList in step with the check state of each row, storing the row's Tag.
    ''' Contains guards the Remove, so unchecking a row that was never added does nothing. Both
    ''' start buttons are enabled only while the count is above zero. For example, check two parts
    ''' and uncheck one: the count is 1 and the buttons stay enabled.
    ''' </summary>
    Private Sub partListItemClicked(ByVal sender As Object, ByVal e As System.EventArgs) Handles partListBox.OnListItemClicked
        Dim item As ListItemMobile = DirectCast(sender, ListItemMobile)
        If (item.Checked) Then
            SelectedPartList.Add(item.Tag)
        Else
            If (SelectedPartList.Contains(item.Tag)) Then SelectedPartList.Remove(item.Tag)
        End If
        If (SelectedPartList.Count > 0) Then
            Me.startReplenishmentBtn.Disabled = False
            Me.inProgressStartBtn.Disabled = False
        Else
            Me.startReplenishmentBtn.Disabled = True
            Me.inProgressStartBtn.Disabled = True
        End If
    End Sub

    ''' <summary>
    ''' Closing part info always returns to Landing, whichever panel opened it.
    ''' </summary>
    Private Sub closePartInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles closePartInfo.Click
        LoadPanel(Panels.Landing)
    End Sub


    ''' <summary>
    ''' Shared by both start buttons. The current panel decides the action. On Landing with at least
    ''' one part selected, Prompt and RequiresCart both reset the scanned carts, the message and the
    ''' cart list before showing cart selection. The two modes differ only in the yes/no
    ''' preselection. Any other cart mode starts the replenishment at once. On any other panel, the
    ''' selected in-progress row is resumed instead.
    ''' </summary>
    Private Sub startReplenishmentBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles startReplenishmentBtn.Click, inProgressStartBtn.Click
        If (CurrentPanel() = Panels.Landing) Then
            If (SelectedPartList.Count > 0) Then
                If (Me.Setting_CartMode = CartMode.Prompt) Then
                    CartsScanned.Clear()
                    Me.cartScanMessage.Text = ""
                    LoadPanel(Panels.CartSelectionPanel)
                    ' Clearing again after LoadPanel leaves CartsScanned empty even if loading the
                    ' panel added to it.
                    CartsScanned.Clear()
                    cartListBox.Items.Clear()
                    ' SelectedIndex -1 leaves the yes/no choice blank, so the user must pick one.
                    cartYesNoBtn.SelectedIndex = -1
                ElseIf (Me.Setting_CartMode = CartMode.RequiresCart) Then
                    CartsScanned.Clear()
                    Me.cartScanMessage.Text = ""
                    LoadPanel(Panels.CartSelectionPanel)
                    CartsScanned.Clear()
                    cartListBox.Items.Clear()
                    ' Preselects the first option instead of leaving the choice blank.
                    cartYesNoBtn.SelectedIndex = 0
                Else
                    StartReplenishement()
                End If

            End If
        Else
            ' The bounds check ignores a click when no row is selected (SelectedIndex -1). The
            ' row's Tag is converted to the Integer id that ResumeReplenishment expects.
            If (inProgressListBox.SelectedIndex >= 0 AndAlso inProgressListBox.SelectedIndex < inProgressListBox.Items.Count) Then
                Dim selectedID As Integer = Convert.ToInt32(inProgressListBox.Items(inProgressListBox.SelectedIndex).Tag)
                ResumeReplenishment(selectedID)
            End If
        End If
    End Sub
    ''' <summary>
    ''' All three refresh buttons reload the lists through ListReplenishments.
    ''' </summary>
    Private Sub refreshReplenishments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshEmptyBtn.Click, landingRefresh.Click, inProgressRefresh.Click
        ListReplenishments()
    End Sub

    ''' <summary>
    ''' No Handles clause is attached, so this runs only if wired up elsewhere. It re-lists the
    ''' source bins.
    ''' </summary>
    Private Sub changeFromBinBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ListFromBins()
    End Sub

    ''' <summary>
    ''' The input is upper-cased because Session.FromBins is keyed in upper case. A known bin is
    ''' handed to DoGuided. Empty or unknown input plays the bad sound and keeps focus here.
    ''' SelectAll lets the next scan replace the rejected text.
    ''' </summary>
    Private Sub fromBinListTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fromBinListTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim binInput As String = fromBinListTextBox.Text.ToUpper()
            If (String.IsNullOrEmpty(binInput)) Then
                PlayBadSound()
                Me.fromBinListTextBox.Focus()
            Else
                If (Me.Session.FromBins.ContainsKey(binInput)) Then
                    Me.DoGuided(binInput)
                Else
                    PlayBadSound()
                    Me.fromBinListTextBox.SelectAll()
                    Me.fromBinListTextBox.Focus()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Scanning a known bin rebuilds fromBinTags from that bin's tags and names the part to pick
    ''' first. The part box is then cleared and focused so the next scan goes there.
    ''' </summary>
    Private Sub fromBinTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fromBinTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim binInput As String = fromBinTextBox.Text.ToUpper()
            If (String.IsNullOrEmpty(binInput)) Then
                PlayBadSound()
                Me.fromBinTextBox.Focus()
            Else
                If (Me.Session.FromBins.ContainsKey(binInput)) Then
                    Dim frombin As ReplenishmentFromBin = Session.FromBins(binInput)
                    fromBinTags.Clear()
                    For Each j As Tag In frombin.Tags
                        ' tagColor is expected as "#RRGGBB". The hash is stripped and the rest
                        ' parsed as a hex integer. For example "#00FF00" gives 65280. FromArgb on
                        ' that integer has alpha 0, so FromArgb(255, ...) makes the colour fully
                        ' opaque.
                        fromBinTags.Add(New TagItem() With {.Color = Color.FromArgb(255, Color.FromArgb(Integer.Parse(j.tagColor.Replace("#", ""), System.Globalization.NumberStyles.AllowHexSpecifier))), .Text = j.tagName})
                    Next

                    ' An empty filter with sort "QTY DESC" returns every row, largest QTY first,
                    ' and (0) takes the top row. With rows A=3 and B=7, part B is prompted. An
                    ' empty PartTable makes (0) throw.
                    Dim prt As String = frombin.PartTable.Select("", "QTY DESC")(0).Item("PartName").ToString()
                    scanPartLabel.Text = String.Format("Scan Part: {0}", prt)
                    ' The needed quantity is what remains: QTYNeeded minus QTYPicked. With 10
                    ' needed and 4 picked, the label shows 6.
                    qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(prt.ToUpper()).QTYNeeded - Session.Parts(prt.ToUpper()).QTYPicked)
                    partNameFromTextBox.Text = ""
                    partNameFromTextBox.Focus()
                Else
                    PlayBadSound()
                    Me.fromBinTextBox.SelectAll()
                    Me.fromBinTextBox.Focus()
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' PartFromString is updated on every key, so the quantity, serial and lot handlers use the
    ''' latest text. Enter needs a bin first and then passes the bin and this box to GrabPart. Any
    ''' other key clears partFieldsPlaceholder and resets its grey background. This hides the fields
    ''' built for the previous part until Enter is pressed again.
    ''' </summary>
    Private Sub partNameFromTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles partNameFromTextBox.KeyUp
        PartFromString = partNameFromTextBox.Text
        If (e.KeyCode = Keys.Enter) Then
            Dim BinInput As String = fromBinTextBox.Text.ToUpper()
            If (String.IsNullOrEmpty(BinInput)) Then
                PlayBadSound()
                fromBinTextBox.Focus()
            Else
                GrabPart(BinInput, partNameFromTextBox)
            End If
        Else
            partFieldsPlaceholder.Controls.Clear()
            partFieldsPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
        End If
    End Sub


    ''' <summary>
    ''' Plain-quantity path. ParseQTYInput's result must be above zero and no more than what remains
    ''' for the part. With 10 needed and 7 picked, 4 is rejected and 3 accepted. The number of
    ''' scanned carts then decides the transfer: no cart, the single cart, or a cart scan prompt
    ''' when there are several.
    ''' </summary>
    Private Sub itemQTYFromTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles itemQTYFromTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim qty As Double = ParseQTYInput(itemQTYFromTextBox.Text)
            If (qty <= 0) Then
                PlayBadSound()
                itemQTYFromTextBox.SelectAll()
                itemQTYFromTextBox.Focus()
            ElseIf qty > (Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked) Then
                PlayBadSound()
                itemQTYFromTextBox.SelectAll()
                itemQTYFromTextBox.Focus()
            Else
                If CartsScanned.Count = 0 Then
                    Try
                        TransferPartFrom(fromBinTextBox.Text, PartFromString, qty, Nothing, Nothing, Nothing)
                        ' After a transfer the screen stays on this part only if it is still short
                        ' and the bin still lists stock for it. Otherwise DoGuided(Nothing) moves
                        ' on. For example, picking the last 3 of 3 makes QTYPicked equal
                        ' QTYNeeded, so it moves on.
                        If Session.Parts(PartFromString.ToUpper).QTYPicked < Session.Parts(PartFromString.ToUpper).QTYNeeded AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY > 0 Then
                            qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked)
                            qtyInBinLabel1.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY)
                            itemQTYFromTextBox.Text = ""
                            itemQTYFromTextBox.Focus()

                        Else
                            DoGuided(Nothing)
                        End If
                    Catch ex As Exception
                        modCommonVariables.MsgBox(ex.Message)
                        itemQTYFromTextBox.SelectAll()
                        itemQTYFromTextBox.Focus()
                    End Try

                ElseIf CartsScanned.Count = 1 Then
                    Try
                        TransferPartFrom(fromBinTextBox.Text, PartFromString, qty, Nothing, Nothing, CartsScanned(0))
                        If Session.Parts(PartFromString.ToUpper).QTYPicked < Session.Parts(PartFromString.ToUpper).QTYNeeded AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY > 0 Then
                            qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked)
                            qtyInBinLabel1.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY)
                            itemQTYFromTextBox.Text = ""
                            itemQTYFromTextBox.Focus()

                        Else
                            DoGuided(Nothing)
                        End If
                    Catch ex As Exception
                        modCommonVariables.MsgBox(ex.Message)
                        itemQTYFromTextBox.SelectAll()
                        itemQTYFromTextBox.Focus()
                    End Try
                Else
                    ' With more than one cart scanned, the cart scan panel replaces the
                    ' placeholder's contents and fills it. Focus moves to cartFromTextBox so a
                    ' cart can be scanned. The typed quantity is left in its box.
                    cartPlaceholderPanel.Controls.Clear()
                    cartPlaceholderPanel.Controls.Add(cartScanPanel)
                    cartScanPanel.Visible = True
                    cartScanPanel.Dock = DockStyle.Fill
                    cartFromTextBox.Focus()
                    cartFromTextBox.SelectAll()
                End If

            End If

        End If


    End Sub

    ''' <summary>
    ''' Serial path: each serial moves a quantity of 1. The bin, then the part in its Inventory,
    ''' then the serial in SerialNumbers are checked in that order, so no dictionary lookup is made
    ''' on a missing key. The counts are shown in qtyInBinLabel2, the serial panel's label.
    ''' </summary>
    Private Sub assetFromTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles assetFromTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim serial As String = assetFromTextBox.Text.ToUpper()
            If Session.FromBins.ContainsKey(fromBinTextBox.Text.ToUpper) Then
                If Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) Then
                    If Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).SerialNumbers.Contains(serial) Then

                        If CartsScanned.Count = 0 Then
                            Try
                                TransferPartFrom(fromBinTextBox.Text, PartFromString, 1, Nothing, serial, Nothing)
                                If Session.Parts(PartFromString.ToUpper).QTYPicked < Session.Parts(PartFromString.ToUpper).QTYNeeded AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY > 0 Then
                                    qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked)
                                    qtyInBinLabel2.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY)
                                    assetFromTextBox.Text = ""
                                    assetFromTextBox.Focus()

                                Else
                                    DoGuided(Nothing)
                                End If

                            Catch ex As Exception
                                modCommonVariables.MsgBox(ex.Message)
                                assetFromTextBox.SelectAll()
                                assetFromTextBox.Focus()
                            End Try

                        ElseIf CartsScanned.Count = 1 Then
                            Try
                                TransferPartFrom(fromBinTextBox.Text, PartFromString, 1, Nothing, serial, CartsScanned(0))
                                If Session.Parts(PartFromString.ToUpper).QTYPicked < Session.Parts(PartFromString.ToUpper).QTYNeeded AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY > 0 Then
                                    qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked)
                                    qtyInBinLabel2.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY)
                                    assetFromTextBox.Text = ""
                                    assetFromTextBox.Focus()

                                Else
                                    DoGuided(Nothing)
                                End If
                            Catch ex As Exception
                                modCommonVariables.MsgBox(ex.Message)
                                assetFromTextBox.SelectAll()
                                assetFromTextBox.Focus()
                            End Try

                        Else
                            cartPlaceholderPanel.Controls.Clear()
                            cartPlaceholderPanel.Controls.Add(cartScanPanel)
                            cartScanPanel.Visible = True
                            cartScanPanel.Dock = DockStyle.Fill
                            cartFromTextBox.Focus()
                            cartFromTextBox.SelectAll()
                        End If
                    Else
                        ' A serial not listed for this part in this bin is selected for rescan,
                        ' with no sound and no transfer.
                        assetFromTextBox.Focus()
                        assetFromTextBox.SelectAll()

                    End If
                Else
                    ' If the bin has no inventory entry for the part, the serial box is refocused
                    ' the same way.
                    assetFromTextBox.Focus()
                    assetFromTextBox.SelectAll()
                End If
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lot-number Enter only validates; no stock moves here. The part comes from ParsePartInput on
    ''' the part box. That part must require lots, and the lot must exist in the bin's LotNumbers
    ''' under its upper-cased key. On success, focus moves to the lot quantity box.
    ''' </summary>
    Private Sub lotNumberFromTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lotNumberFromTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim lotInput As String = lotNumberFromTextBox.Text
            If (String.IsNullOrEmpty(lotInput)) Then
                lotNumberFromTextBox.Focus()
                PlayBadSound()
            Else
                Dim partInput As String = ParsePartInput(partNameFromTextBox.Text)
                If (String.IsNullOrEmpty(partInput)) Then
                    partNameFromTextBox.Focus()
                    partNameFromTextBox.SelectAll()
                    PlayBadSound()
                Else
                    ' Session.Parts is indexed directly, so a parsed part name missing from it
                    ' raises KeyNotFoundException here.
                    If (Session.Parts(partInput.ToUpper()).RequiresLot) Then
                        Dim BinInput As String = fromBinTextBox.Text.ToUpper()
                        If (Session.FromBins.ContainsKey(BinInput) AndAlso Session.FromBins(BinInput).Inventory.ContainsKey(partInput.ToUpper()) AndAlso Session.FromBins(BinInput).Inventory(partInput.ToUpper()).LotNumbers.ContainsKey(lotInput.ToUpper())) Then
                            lotQTYFromTextBox.Focus()
                            lotQTYFromTextBox.SelectAll()
                        Else
                            lotNumberFromTextBox.Focus()
                            lotNumberFromTextBox.SelectAll()
                            PlayBadSound()
                        End If
                    Else
                        partNameFromTextBox.Focus()
                        partNameFromTextBox.SelectAll()
                        PlayBadSound()
                    End If

                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Repeats the lot checks from lotNumberFromTextBox_KeyUp, so pressing Enter in the quantity
    ''' box is checked even if Enter was never pressed on the lot number. The quantity is then
    ''' limited by what that lot holds in the bin.
    ''' </summary>
    Private Sub lotQTYFromTextBox_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lotQTYFromTextBox.KeyUp
        If (e.KeyCode = Keys.Enter) Then
            Dim lotInput As String = lotNumberFromTextBox.Text
            If (String.IsNullOrEmpty(lotInput)) Then
                lotNumberFromTextBox.Focus()
                PlayBadSound()
            Else
                Dim partInput As String = ParsePartInput(partNameFromTextBox.Text)
                If (String.IsNullOrEmpty(partInput)) Then
                    partNameFromTextBox.Focus()
                    partNameFromTextBox.SelectAll()
                    PlayBadSound()
                Else
                    If (Session.Parts(partInput.ToUpper()).RequiresLot) Then
                        Dim BinInput As String = fromBinTextBox.Text.ToUpper()
                        If (Session.FromBins.ContainsKey(BinInput) AndAlso Session.FromBins(BinInput).Inventory.ContainsKey(partInput.ToUpper()) AndAlso Session.FromBins(BinInput).Inventory(partInput.ToUpper()).LotNumbers.ContainsKey(lotInput.ToUpper())) Then

                            Dim qty As Double = ParseQTYInput(lotQTYFromTextBox.Text)

                            ' Only negative values are rejected here, so zero goes through to the
                            ' transfer.
                            If qty < 0 Then
                                lotQTYFromTextBox.Focus()
                                lotQTYFromTextBox.SelectAll()
                                PlayBadSound()
                            ElseIf qty > Session.FromBins(BinInput).Inventory(partInput.ToUpper()).LotNumbers(lotInput.ToUpper()) Then
                                lotQTYFromTextBox.Focus()
                                lotQTYFromTextBox.SelectAll()
                                PlayBadSound()
                            Else
                                ' With exactly one cart scanned, that cart is passed. With none,
                                ' cartScanned stays Nothing. Both cases share the single Try
                                ' below.
                                Dim cartScanned As String = Nothing
                                If CartsScanned.Count = 1 Then
                                    cartScanned = CartsScanned(0)
                                End If
                                If CartsScanned.Count <= 1 Then

                                    Try
                                        TransferPartFrom(fromBinTextBox.Text, PartFromString, qty, lotInput, Nothing, cartScanned)
                                        If Session.Parts(PartFromString.ToUpper).QTYPicked < Session.Parts(PartFromString.ToUpper).QTYNeeded AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory.ContainsKey(PartFromString.ToUpper) AndAlso Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY > 0 Then
                                            qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(PartFromString.ToUpper).QTYNeeded - Session.Parts(PartFromString.ToUpper).QTYPicked)
                                            ' The lot panel uses qtyInBinLabel3. Both lot fields
                                            ' are cleared and focus returns to the lot number,
                                            ' ready for the next lot of the same part.
                                            qtyInBinLabel3.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinTextBox.Text.ToUpper).Inventory(PartFromString.ToUpper).QTY)
                                            lotNumberFromTextBox.Text = ""
                                            lotQTYFromTextBox.Text = ""
                                            lotNumberFromTextBox.Focus()
                                        Else
                                            DoGuided(Nothing)
                                        End If
                                    Catch ex As Exception
                                        modCommonVariables.MsgBox(ex.Message)
                                        lotQTYFromTextBox.SelectAll()
                                        lotQTYFromTextBox.Focus()
                                    End Try
                                Else
                                    ' With several carts, the cart scan panel is shown instead of
                                    ' transferring. The typed lot number and quantity stay in
                                    ' their boxes.
                                    cartPlaceholderPanel.Controls.Clear()
                                    cartPlaceholderPanel.Controls.Add(cartScanPanel)
                                    cartScanPanel.Visible = True
                                    cartScanPanel.Dock = DockStyle.Fill
                                    cartFromTextBox.Focus()
                                    cartFromTextBox.SelectAll()
                                End If

                            End If

                        Else
                            lotNumberFromTextBox.Focus()
                            lotNumberFromTextBox.SelectAll()
                            PlayBadSound()
                        End If
                    Else
                        partNameFromTextBox.Focus()
                        partNameFromTextBox.SelectAll()
                        PlayBadSound()
                    End If

                End If
            End If

        End If

    End Sub


End Class
