' Drives a full-screen, panel-based replenishment form. PanelDict ties each Panels value to one
' panel control, LoadPanel hides them all and shows one sized to the screen, and CurrentPanel
' finds the visible one so handlers can branch on it. Button handlers fill list boxes from
' ProgressList and PartList, switch panels, or hand off to guided or bin-list flows. State shared
' across handlers includes PrevPanel, LastSetToWait, CartsScanned and Session.WarehouseTransferID.
Imports agsXMPP
Imports System.Drawing.Color

Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Built on first read and then reused, so every panel lookup goes through one registry;
    ''' Dictionary.Add throws on a duplicate key, so each Panels value may be registered only once.
    ''' </summary>
    Public ReadOnly Property PanelDict() As Dictionary(Of Panels, Panel)
        Get
            If _PanelDict Is Nothing Then
                _PanelDict = New Dictionary(Of frmReplenishmentsAdv.Panels, System.Windows.Forms.Panel)
                ' None maps to Nothing, so LoadPanel(Panels.None) just hides everything, and
                ' HideAllPanels and CurrentPanel must skip null entries.
                _PanelDict.Add(Panels.None, Nothing)
                _PanelDict.Add(Panels.Landing, landingList)
                _PanelDict.Add(Panels.LandingInProgress, inProgressPanel)
                _PanelDict.Add(Panels.LandingNoReplenishments, noReplenishmentsPanel)
                _PanelDict.Add(Panels.PartInfo, PartInfoPanel)
                _PanelDict.Add(Panels.GuidedFromBin, guidedBinPanel)
                _PanelDict.Add(Panels.FromBinList, fromBinListPanel)
                _PanelDict.Add(Panels.ReplenishPartList, replenishPartList)
                _PanelDict.Add(Panels.GuidedAssetFields, assetFieldsPanel)
                _PanelDict.Add(Panels.GuidedBlank, emptyFieldsPanel)
                _PanelDict.Add(Panels.GuidedItemFields, itemFieldsPanel)
                _PanelDict.Add(Panels.GuidedLotFields, lotFieldsPanel)

                ' The two cart content panels are also placed inside cartContent by the cart
                ' selection handlers; registering them here means HideAllPanels hides them too.
                _PanelDict.Add(Panels.CartSelectionPanel, cartPanel)
                _PanelDict.Add(Panels.CartContentNotUsingCartPanel, notUsingCartPanel)
                _PanelDict.Add(Panels.CartContentUsingCartPanel, usingCartPanel)
                _PanelDict.Add(Panels.CartLookupPanel, cartLookupPanel)

                _PanelDict.Add(Panels.MenuPanel, landingMenu)

                _PanelDict.Add(Panels.CartFromScanPanel, cartScanPanel)
                _PanelDict.Add(Panels.CartFromMessagePanel, cartMessagePanel)
                _PanelDict.Add(Panels.CartFromEmptyPanel, cartNoPanel)

                _PanelDict.Add(Panels.DoneMenuPanel, doneMenuPanel)

                _PanelDict.Add(Panels.PutAwayPanel, putAwayPanel)
                _PanelDict.Add(Panels.ContinuePanel, continuePanel)
                _PanelDict.Add(Panels.PutAwayBinListPanel, PutAwayBinListPanel)
                _PanelDict.Add(Panels.PutAwayItemPanel, PutAwayItemPanel)
                _PanelDict.Add(Panels.RetrieveCompletePanel, retrieveCompletePanel)
                _PanelDict.Add(Panels.LookupPutAwayPartListPanel, putAwayPartListPanel)
                _PanelDict.Add(Panels.LookupPutAwayToBinListPanel, putAwayToBinListPanel)

                _PanelDict.Add(Panels.ReplenishmentCompletePanel, replenishmentCompletePanel)
                _PanelDict.Add(Panels.LookupPutAwayCartListPanel, FromCartListPanel)

                _PanelDict.Add(Panels.ToBinMessagePanel, ToBinMessagePanel)

                _PanelDict.Add(Panels.PutAwayAssetPanel, PutAwayAssetPanel)
                _PanelDict.Add(Panels.PutAwayLotPanel, PutAwayLotPanel)
                _PanelDict.Add(Panels.NoInventoryContinuePanel, noInventoryContinuePanel)

                _PanelDict.Add(Panels.NotAvailablePanel, notAvailableReplenishmentPanel)

            End If

            Return _PanelDict
        End Get
    End Property


    Public Sub HideAllPanels()

        ' Hides every registered panel, including child panels such as the cart content ones,
        ' before a new one is shown.
        For Each ctrl As Panel In PanelDict.Values
            If ctrl IsNot Nothing Then
                ctrl.Visible = False
            End If
        Next


    End Sub

    Public Sub LoadPanel(ByVal panel As Panels)
        ' Reads the visible panel before hiding, since afterwards CurrentPanel would return None;
        ' the Done handler uses PrevPanel to leave the done menu.
        PrevPanel = CurrentPanel()

        HideAllPanels()

        ' Throws KeyNotFoundException for any Panels value not added in PanelDict.
        Dim showPanel As Panel = PanelDict(panel)

        If showPanel IsNot Nothing Then
            showPanel.Location = PanelPoint
            ' Fills the screen width and leaves 30 pixels of height, e.g. a 240x320 screen gives a
            ' 240x290 panel.
            showPanel.Size = New Size(Screen.PrimaryScreen.Bounds.Width, Screen.PrimaryScreen.Bounds.Height - 30)
            showPanel.Visible = True


        End If

    End Sub

    Public Function CurrentPanel() As Panels

        ' Returns the first visible panel met in the dictionary loop, so if a parent and a child
        ' panel are both visible, the one met first wins.
        For Each pnl In PanelDict
            Dim name As String = pnl.Key.ToString
            If pnl.Value IsNot Nothing Then

                If pnl.Value.Visible = True Then
                    Return pnl.Key
                End If

            End If
        Next

        ' Reached when no registered panel is visible, for example before the first LoadPanel
        ' call.
        Return Panels.None

    End Function

    Public Sub PlayBadSound()
        SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
    End Sub

    Public Sub PlayGoodSound()
        SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
    End Sub

    Public Sub SetWaitCursor()

        ' The flag skips redundant cursor changes, so SetWaitCursor and SetDefaultCursor should be
        ' called in pairs.
        If Not LastSetToWait Then
            Cursor.Current = Cursors.WaitCursor
            LastSetToWait = True
        End If

    End Sub

    Public Sub SetDefaultCursor()

        If LastSetToWait Then
            Cursor.Current = Cursors.Default
            LastSetToWait = False
        End If

    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape

        Me.Close()

    End Sub

    ''' <summary>
    ''' Each CurrentPanel call rescans the dictionary. Landing lists reload, menu or empty landing
    ''' closes the form, the done menu returns to PrevPanel, and every other panel shows the exit
    ''' menu.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        If CurrentPanel() = Panels.Landing Or CurrentPanel() = Panels.LandingInProgress Then
            ListReplenishments()
        ElseIf CurrentPanel() = Panels.MenuPanel Or CurrentPanel() = Panels.LandingNoReplenishments Then
            Me.Close()
        ElseIf CurrentPanel() = Panels.GuidedFromBin Then
            ShowExitMenu()
        ElseIf CurrentPanel() <> Panels.DoneMenuPanel Then
            ShowExitMenu()
        ElseIf CurrentPanel() = Panels.DoneMenuPanel Then
            ' PrevPanel holds whatever panel was visible when LoadPanel was last called.
            LoadPanel(PrevPanel)
        End If
    End Sub

    Private Sub CancelLeaveReplenishment_Clicked()

        ' Guided mode restarts the guided flow with no argument; otherwise the user returns to the
        ' from-bin list.
        If Setting_IsGuided Then
            DoGuided(Nothing)
        Else
            ListFromBins()
        End If


    End Sub

    Private Sub LeaveReplenishmentInProgress_Clicked()
        ListReplenishments()


    End Sub

    Private Sub LeaveReplenishmentComplete_Clicked()
        ' Marks the session's current transfer complete on the web service before refreshing the
        ' replenishment list.
        WS.Replenishments().LeaveReplenishmentAsComplete(Session.WarehouseTransferID)

        ListReplenishments()
    End Sub


    Private Sub ContinueReplenishmentBtn_Clicked()
        LoadPanel(Panels.ContinuePanel)



    End Sub

    Private Sub SaveReplenishmentBtn_Clicked()


    End Sub

    Private Sub NextReplenishmentBtn_Clicked()


    End Sub

    Private Sub ReturnToReplenishmentMenuBtn_Clicked()
        If Setting_IsGuided Then
            DoGuided(Nothing)
        Else
            ListFromBins()
        End If

    End Sub

    Private Sub ContinueToPutAway_Clicked()
        ContinuePutAwayReplenishment()
    End Sub

    Private Sub inProgressOpen(ByVal sender As Object, ByVal e As EventArgs) Handles SeeInProgressButton.Click


        inProgressListBox.Items.Clear()


        ' Each row's Tag keeps the WarehouseTransferID as text, so a selection can be mapped back
        ' to its transfer.
        For Each prog In ProgressList

            With inProgressListBox.Items.Add(New ListItemMobile())
                .Text = String.Format("Started: {0}", prog.DateCreated.ToShortDateString)
                .SecondText = String.Format("Needed: {0} Picked: {1} Transfered: {2}", prog.QTYNeeded, prog.QTYPicked, prog.QTYTransfered)
                .SecondTitle = String.Format("Created By: {0}", prog.CreatedBy)
                .Tag = prog.WarehouseTransferID.ToString
            End With

        Next


        LoadPanel(Panels.LandingInProgress)

    End Sub

    Private Sub binBasedOpen(ByVal sender As Object, ByVal e As EventArgs) Handles SeeBinBasedButton.Click


        partListBox.Items.Clear()

        ' Bin-based rows are parts with no ToTagID; tagBasedOpen takes parts with no
        ' ToWarehouseLocationID. A part with both set shows in neither list, and one with neither
        ' set shows in both.
        For Each itm In PartList

            If Not itm.ToTagID.HasValue Then

                Dim qtyNeeded As String

                If String.IsNullOrEmpty(itm.UnitOfMeasure) Then
                    qtyNeeded = itm.QTYNeeded
                Else
                    ' Rounds up so a part-filled unit counts as a whole one: QTYNeeded 25,
                    ' multiplier 12, unit "Box" gives Ceiling(25/12) = 3, shown as "3 Box(s) (12
                    ' Each)".
                    qtyNeeded = String.Format("{0} {1}(s) ({2} Each)", Math.Ceiling(itm.QTYNeeded / CDbl(itm.UnitOfMeasureMultiplier)), itm.UnitOfMeasure, itm.UnitOfMeasureMultiplier)
                End If

                With partListBox.Items.Add(New ListItemMobile())
                    .Text = String.Format("Part: {0}", itm.PartName)
                    .SecondText = String.Format("Desc: {0}", itm.PartDescription)
                    .SecondTitle = String.Format("QTY Needed: {0}", qtyNeeded)
                    ' Tag is "PartID:LocationID:TagID"; a Nullable with no value formats as empty
                    ' text, so a bin-based row looks like "17:5:".
                    .Tag = String.Format("{0}:{1}:{2}", itm.PartID, itm.ToWarehouseLocationID, itm.ToTagID)
                End With

            End If

        Next

        LoadPanel(Panels.Landing)


    End Sub
    Private Sub tagBasedOpen(ByVal sender As Object, ByVal e As EventArgs) Handles SeeTagBasedButton.Click

        partListBox.Items.Clear()

        For Each itm In PartList

            If Not itm.ToWarehouseLocationID.HasValue Then

                Dim qtyNeeded As String

                If String.IsNullOrEmpty(itm.UnitOfMeasure) Then
                    qtyNeeded = itm.QTYNeeded
                Else
                    ' Same rounding as the bin-based list: QTYNeeded 10, multiplier 4 shows as 3
                    ' units of 4 each.
                    qtyNeeded = String.Format("{0} {1}(s) ({2} Each)", Math.Ceiling(itm.QTYNeeded / CDbl(itm.UnitOfMeasureMultiplier)), itm.UnitOfMeasure, itm.UnitOfMeasureMultiplier)
                End If

                With partListBox.Items.Add(New ListItemMobile())
                    .Text = String.Format("Part: {0}", itm.PartName)
                    .SecondText = String.Format("Desc: {0}", itm.PartDescription)
                    .SecondTitle = String.Format("QTY Needed: {0}", qtyNeeded)
                    .Tag = String.Format("{0}:{1}:{2}", itm.PartID, itm.ToWarehouseLocationID, itm.ToTagID)
                End With

            End If

        Next

        LoadPanel(Panels.Landing)
    End Sub


    Private Sub inProgressListBox_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles inProgressListBox.SelectedIndexChanged

        ' SelectedIndex is -1 when nothing is chosen, so the start button stays disabled until a
        ' valid row is selected.
        If inProgressListBox.SelectedIndex >= 0 And inProgressListBox.SelectedIndex < inProgressListBox.Items.Count Then
            inProgressStartBtn.Disabled = False

        Else
            inProgressStartBtn.Disabled = True
        End If

    End Sub


    Private Sub usingCart_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles YesCartButton.Selected

        ' cartContent holds one child at a time; clearing and re-adding swaps the content, which
        ' is then stretched to fill it.
        cartContent.Controls.Clear()
        cartContent.Controls.Add(usingCartPanel)

        cartContent.Controls.Item(0).Location = New Point(0, 0)
        cartContent.Controls.Item(0).Size = cartContent.Size
        cartContent.Controls.Item(0).Visible = True

        ' Continue stays blocked until at least one cart has been scanned; this handler only
        ' disables, never enables.
        If CartsScanned.Count = 0 Then ContinueCartButton.Disabled = True

        cartTextBox.Text = ""
        cartTextBox.Focus()

    End Sub

    Private Sub notUsingCart_Selected(ByVal sender As Object, ByVal e As System.EventArgs) Handles NoCartButton.Selected

        cartContent.Controls.Clear()
        cartContent.Controls.Add(notUsingCartPanel)

        cartContent.Controls.Item(0).Location = New Point(0, 0)
        cartContent.Controls.Item(0).Size = cartContent.Size
        cartContent.Controls.Item(0).Visible = True
        ' Without a cart there is nothing to scan, so Continue is allowed at once.
        ContinueCartButton.Disabled = False

    End Sub

    Private Sub CancelCartStart_Clicked(ByVal sender As Object, ByVal e As EventArgs) Handles CancelCartButton.Click
        ListReplenishments()
    End Sub

    Private Sub cartTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cartTextBox.KeyUp

        ' Key code 13 is Enter, which ends a typed or scanned cart barcode; text is upper-cased
        ' before AddCart, and an empty entry plays the bad sound and keeps focus for another try.
        If e.KeyCode = 13 Then

            'clean up barcode
            Dim barcode As String = cartTextBox.Text.ToUpper

            If String.IsNullOrEmpty(barcode) Then
                PlayBadSound()
                cartTextBox.Focus()
                Exit Sub
            End If

            AddCart(barcode)

        End If

    End Sub

    Private Sub showCartLookupBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles showCartLookupBtn.Click
        ListCarts()

    End Sub

    ''' <summary>
    ''' Refresh and show both rebuild the cart list by the same ListCarts call.
    ''' </summary>
    Private Sub refreshCartLookup_Click(ByVal sender As Object, ByVal e As EventArgs) Handles RefreshCartLookup.Click
        ListCarts()
    End Sub

End Class
