' Runs a stock replenishment workflow on a scanner-style form. ListReplenishments fetches the
' active user's open demands into landing lists. StartReplenishment opens a warehouse transfer for
' the chosen destination bin and part. LoadReplenishment builds Session from the service data:
' source bins with on-hand quantity, lots, serial numbers and tags. The operator then scans a
' source bin, the part, a quantity, lot or serial, and the destination bin, and SaveReplenishment
' posts each move and reloads Session. Only one top-level panel is visible at a time through
' LoadPanel. Every handler after the source-bin step reads Session, so a replenishment must be
' loaded first.
Partial Public Class frmReplenishment
    Implements frmBaseInterface

    ''' <summary>
    ''' One row of the landing lists; InProgress is set when the service row already carries a
    ''' WarehouseTransferID.
    ''' </summary>
    Class ToBinItem
        Public ToBinName As String
        Public PartName As String
        Public QTYNeeded As Integer
        Public InProgress As Boolean
    End Class
    Public oSupport As WELMETEC_Support.support
    Public oWarehouse As WELMETEC_Warehouse.warehouse
    Friend WithEvents menTop As TopMenu
    ''' <summary>
    ''' Keyed by the pair (destination bin name, part name); ListReplenishments clears and refills
    ''' it, and a later row with the same pair is skipped, so each pair appears once in the lists.
    ''' </summary>
    Public StartReplenishmentDict As Dictionary(Of CustomObjects.Tuple(Of String, String), ToBinItem)
    Public PanelPoint As Point
    Public PanelSize As Size
    ''' <summary>
    ''' Set only at the end of a successful LoadReplenishment; menTop_Done reads it to show the
    ''' leave menu instead of closing the form, and leaving, completing or a failed load clears it.
    ''' </summary>
    Private InReplenishment As Boolean
    ''' <summary>
    ''' Replaced as a whole by each LoadReplenishment call, including the reload after every save,
    ''' so figures read from it reflect the service's latest state.
    ''' </summary>
    Private Session As ReplenishmentSession
    ''' <summary>
    ''' LoadReplenishment parses these names case-insensitively from the stock rows' PartType text,
    ''' so the names must match what the service returns.
    ''' </summary>
    Enum PartType As Integer
        Item = 0
        Asset = 1
        Lot = 2
    End Enum
    ''' <summary>
    ''' Snapshot of one transfer line; XRefs holds upper-cased alternate part names, and FromBins is
    ''' keyed by upper-cased bin name, so callers upper-case scanned text before indexing it.
    ''' </summary>
    Public Class ReplenishmentSession
        Public WarehouseTransferID As Integer
        Public WarehouseTransferLineID As Integer
        Public TransferNumber As String
        Public PartName As String
        Public TotalQTYNeeded As Integer
        Public QTYReplenished As Integer
        Public Type As PartType
        Public ToBin As String
        Public ToWarehouseLocationID As Integer
        Public FromBins As New Dictionary(Of String, ReplenishmentFromBin)
        Public XRefs As New List(Of String)
    End Class
    ''' <summary>
    ''' One source bin for the line: QTY is the sum over all stock rows for that location and part,
    ''' Lots holds quantity per upper-cased lot number, LotIDs the id passed to RunReplenishment for
    ''' a lot, and Assets the upper-cased serial numbers.
    ''' </summary>
    Public Class ReplenishmentFromBin
        Public WarehouseLocationID As Integer
        Public BinName As String
        Public QTY As Integer
        Public Lots As New Dictionary(Of String, Integer)
        Public LotIDs As New Dictionary(Of String, Integer)
        Public Assets As New List(Of String)
        Public Tags As New List(Of BinTag)
    End Class
    ''' <summary>
    ''' A label shown under a source bin in the list, parsed in LoadReplenishment from text of the
    ''' form name%hex.
    ''' </summary>
    Public Class BinTag
        Public Name As String
        Public Color As Color
    End Class
    ''' <summary>
    ''' Each value maps to one panel in PanelDict; None maps to Nothing, so LoadPanel(Panels.None)
    ''' only hides everything.
    ''' </summary>
    Enum Panels As Integer
        None = 0
        Landing = 1
        LandingInProgress = 2
        WarehouseTransfer = 3
        TransferPart = 4
        Menu = 5
        ItemPlaceholderPanel = 6
        LotPlaceholderPanel = 7
        AssetPlaceholderPanel = 8
        BlankPlaceholderPanel = 9
        NothingToSeePanel = 10
    End Enum
    ''' <summary>
    ''' Built on first access, when the designer controls already exist; CurrentPanel returns the
    ''' first visible entry it meets while enumerating this dictionary.
    ''' </summary>
    Public ReadOnly Property PanelDict As Dictionary(Of Panels, Panel)
        Get
            If _PanelDict Is Nothing Then
                _PanelDict = New Dictionary(Of Panels, Panel)
                _PanelDict.Add(Panels.None, Nothing)
                _PanelDict.Add(Panels.Landing, landingPanel)
                _PanelDict.Add(Panels.LandingInProgress, landingPanelInProgress)
                _PanelDict.Add(Panels.WarehouseTransfer, warehouseTransferFromPanel)
                _PanelDict.Add(Panels.TransferPart, transferPartPanel)
                _PanelDict.Add(Panels.Menu, replenishmentsMenu)
                _PanelDict.Add(Panels.ItemPlaceholderPanel, itemPlaceholderPanel)
                _PanelDict.Add(Panels.LotPlaceholderPanel, lotPlaceholderPanel)
                _PanelDict.Add(Panels.AssetPlaceholderPanel, assetPlaceholderPanel)
                _PanelDict.Add(Panels.BlankPlaceholderPanel, blankPlaceholderPanel)
                _PanelDict.Add(Panels.NothingToSeePanel, nothingPanel)
            End If
            Return _PanelDict
        End Get
    End Property
    Private _PanelDict As Dictionary(Of Panels, Panel)
    Public Sub HideAllPanels()
        ' The None entry holds Nothing and is skipped; the placeholder panels are hidden too,
        ' which is why SetTransferPlaceholderContent must run after LoadPanel.
        For Each panel As Panel In PanelDict.Values
            If Not panel Is Nothing Then
                panel.Visible = False
            End If
        Next
    End Sub
    ''' <summary>
    ''' PreviousPanel is not overwritten while the menu is showing, so Cancel returns past the menu;
    ''' for example, TransferPart then Menu then Cancel leaves PreviousPanel as TransferPart and
    ''' shows it again.
    ''' </summary>
    Public Sub LoadPanel(ByVal panel As Panels)
        If Not CurrentPanel() = Panels.Menu Then
            PreviousPanel = CurrentPanel()
        End If
        HideAllPanels()
        Dim p As Panel = PanelDict(panel)
        If Not p Is Nothing Then
            ' Every top-level panel takes the same PanelPoint and PanelSize, so they all occupy
            ' one shared screen area.
            p.Location = PanelPoint
            p.Size = PanelSize
            p.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' The current panel is derived from control visibility rather than stored, so it always
    ''' reflects whatever LoadPanel last showed.
    ''' </summary>
    Public Function CurrentPanel() As Panels
        For Each kvp As KeyValuePair(Of Panels, Panel) In PanelDict
            If Not kvp.Value Is Nothing AndAlso kvp.Value.Visible Then
                Return kvp.Key
            End If
        Next
        Return Panels.None
    End Function
    Public Sub SetWaitCursor()
        ' LastSetToWait makes repeated calls no-ops, and one SetDefaultCursor from any nested call
        ' restores the normal cursor for the caller as well.
        If Not LastSetToWait Then
            Cursor.Current = Cursors.WaitCursor
            LastSetToWait = True
        End If
    End Sub
    Private LastSetToWait As Boolean
    Public Sub SetDefaultCursor()
        If LastSetToWait Then
            Cursor.Current = Cursors.Default
            LastSetToWait = False
        End If
    End Sub
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
    Public Sub PlayBadSound()
        SystemUtil.PlaySound(BAD_SOUND)
    End Sub
    Public Sub PlayGoodSound()
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub
    ''' <summary>
    ''' During a replenishment the top menu's Done shows the leave/cancel menu; otherwise it closes
    ''' the form.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        If InReplenishment Then
            LoadPanel(Panels.Menu)
        Else
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Both landing buttons share one handler; the parameterless StartReplenishment picks the list
    ''' to read from the visible panel.
    ''' </summary>
    Private Sub startReplenishmentBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles startReplenishmentBtn.Click, startReplenishmentInProgressBtn.Click
        StartReplenishment()
    End Sub
    ''' <summary>
    ''' All three refresh buttons reload the demand list from the service, which also picks the
    ''' landing panel to show.
    ''' </summary>
    Private Sub refreshToBinBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles refreshToBinBtn.Click, refreshToBinInProgressBtn.Click, refreshNoItems.Click
        ListReplenishments()
    End Sub
    Private Sub menuList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles menuList.Click
        ' The selection is reset to -1 before acting, so the same entry can be chosen again later;
        ' entries are matched by their exact text.
        If menuList.SelectedIndex >= 0 And menuList.SelectedIndex < menuList.Items.Count Then
            Dim sText As String = menuList.Items(menuList.SelectedIndex).Text
            menuList.SelectedIndex = -1
            Select Case sText
                Case "Leave As In Progress"
                    ' Tells the service to leave the transfer open (False) or completed (True),
                    ' then reloads the list, which moves away from the menu.
                    oWarehouse.LeaveReplenishment(Session.WarehouseTransferID, False)
                    ListReplenishments()
                    InReplenishment = False
                Case "Leave As Completed"
                    oWarehouse.LeaveReplenishment(Session.WarehouseTransferID, True)
                    ListReplenishments()
                    InReplenishment = False
                Case "Cancel"
                    LoadPanel(PreviousPanel)
            End Select
        End If
    End Sub
    Private Sub cancelReplenishBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cancelReplenishBtn.Click
        ' Reloads the session from the service, which discards partial scan entries and returns to
        ' the source-bin list.
        LoadReplenishment(Session.WarehouseTransferID)
    End Sub
    Private Sub fromBinTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fromBinTextBox.KeyUp
        Dim kea As KeyEventArgs = e
        kea.Handled = True
        If kea.KeyCode = Keys.Enter Then
            Dim sFromBin As String = fromBinTextBox.Text
            ' An empty scan is rejected with a sound; otherwise StartReplenishFromBin checks the
            ' text against Session.FromBins.
            If String.IsNullOrEmpty(sFromBin) Then
                PlayBadSound()
            Else
                StartReplenishFromBin(sFromBin)
            End If
        End If
    End Sub
    Private PreviousPanel As Panels
    Private MessageTimer As Timer
    Private Sub fromBinList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles fromBinList.SelectedIndexChanged
        ' Selecting or clicking a list entry only copies its bin name into the text box; the
        ' operator still confirms it with Enter.
        HandleFromBinListEvent()
    End Sub
    Private Sub fromBinList_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles fromBinList.Click
        HandleFromBinListEvent()
    End Sub
    Private Sub partNameTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles partNameTextBox.KeyDown
        Dim kea As KeyEventArgs = e
        kea.Handled = True
        ' Every key resets the part-specific area to blank and hides the destination step, so
        ' editing the part scan invalidates the later steps.
        SetTransferPlaceholderContent(blankPlaceholderPanel)
        toBinTextBox.Visible = False
        toBinLabel.Visible = False
        lotNumberQTYLabel.Visible = False
        lotQTYTextBox.Visible = False
        destinationPlaceholder.Visible = False
        If kea.KeyCode = Keys.Enter Then
            Dim sPartName As String = partNameTextBox.Text
            If String.IsNullOrEmpty(sPartName) Then
                PlayBadSound()
            ElseIf Session.PartName.ToUpper = sPartName.ToUpper Or Session.XRefs.Contains(sPartName.ToUpper) Then
                transferMessagePlaceholder.Text = ""
                serialNumberTextBox.Text = ""
                itemQTYTextBox.Text = ""
                lotNumberTextBox.Text = ""
                lotQTYTextBox.Text = ""
                toBinTextBox.Text = ""
                If Session.Type = PartType.Asset Then
                    SetTransferPlaceholderContent(assetPlaceholderPanel)
                    serialNumberTextBox.Focus()
                ElseIf Session.Type = PartType.Item Then
                    ' fromBinSelectedTextBox holds the bin accepted by StartReplenishFromBin; its
                    ' upper-cased text is the FromBins key used by every later step.
                    itemQTYMessageLabel.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).QTY)
                    SetTransferPlaceholderContent(itemPlaceholderPanel)
                    itemQTYTextBox.Focus()
                ElseIf Session.Type = PartType.Lot Then
                    SetTransferPlaceholderContent(lotPlaceholderPanel)
                    lotNumberTextBox.Focus()
                End If
            Else
                partNameTextBox.Focus()
                partNameTextBox.SelectAll()
                PlayBadSound()
            End If
        End If
    End Sub
    Private Sub itemQTYTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles itemQTYTextBox.KeyDown
        toBinTextBox.Visible = False
        toBinLabel.Visible = False
        destinationPlaceholder.Visible = False
        Dim kea As KeyEventArgs = e
        kea.Handled = True
        If kea.KeyCode = Keys.Enter Then
            HandleQTYScan(itemQTYTextBox.Text)
            ' A zero result means the quantity was rejected or empty, so focus returns to the box
            ' with its text selected for a rescan.
            If HandleQTYScan(itemQTYTextBox.Text) = 0 Then
                itemQTYTextBox.Focus()
                itemQTYTextBox.SelectAll()
            End If
        End If
    End Sub
    Private Sub lotQTYTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles lotQTYTextBox.KeyDown
        toBinTextBox.Visible = False
        toBinLabel.Visible = False
        destinationPlaceholder.Visible = False
        Dim kea As KeyEventArgs = e
        kea.Handled = True
        If kea.KeyCode = Keys.Enter Then
            ' Passing the lot number makes HandleQTYScan also check the quantity held for that
            ' lot.
            If HandleQTYScan(lotQTYTextBox.Text, lotNumberTextBox.Text) = 0 Then
                lotQTYTextBox.Focus()
                lotQTYTextBox.SelectAll()
            End If
        End If
    End Sub
    Private Sub lotNumberTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles lotNumberTextBox.KeyDown
        ' Any key in the lot box hides and clears the quantity step, so a quantity is always
        ' re-entered for a newly typed lot.
        lotNumberQTYLabel.Visible = False
        lotQTYTextBox.Visible = False
        lotQTYMessageLabel.Visible = False
        lotQTYTextBox.Text = ""
        If e.KeyCode = Keys.Enter Then
            Dim sLotNumber As String = lotNumberTextBox.Text
            If String.IsNullOrEmpty(sLotNumber) Then
            ElseIf Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).Lots.ContainsKey(sLotNumber.ToUpper) Then
                lotNumberQTYLabel.Visible = True
                lotQTYTextBox.Visible = True
                lotQTYMessageLabel.Text = String.Format("QTY In Bin: {0}", Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).QTY)
                lotQTYMessageLabel.Visible = True
                lotQTYTextBox.Focus()
                e.Handled = True
            Else
                e.Handled = True
                lotNumberTextBox.Focus()
                lotNumberTextBox.SelectAll()
                MsgBox("Lot does not exist in bin")
            End If
        End If
    End Sub
    Private Sub serialNumberTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles serialNumberTextBox.KeyDown
        toBinTextBox.Visible = False
        toBinLabel.Visible = False
        destinationPlaceholder.Visible = False
        e.Handled = True
        If e.KeyCode = Keys.Enter Then
            Dim sNumber As String = serialNumberTextBox.Text
            If String.IsNullOrEmpty(sNumber) Then
            ElseIf Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).Assets.Contains(sNumber.ToUpper) Then
                toBinTextBox.Visible = True
                toBinLabel.Visible = True
                destinationPlaceholder.Visible = True
                toBinTextBox.Focus()
            Else
                e.Handled = True
                serialNumberTextBox.Focus()
                serialNumberTextBox.SelectAll()
                MsgBox("Asset does not exist in bin")
            End If
        End If
    End Sub
    Private Sub toBinTextBox_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) _
        Handles toBinTextBox.KeyDown
        e.Handled = True
        ' The Save button is shown only while the destination box holds text; Enter saves the same
        ' way the button does.
        If toBinTextBox.Text.Length > 0 Then
            saveTransferBtn.Visible = True
        Else
            saveTransferBtn.Visible = False
        End If
        If e.KeyCode = Keys.Enter Then
            Save()
        End If
    End Sub
    Private Sub saveTransferBtn_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles saveTransferBtn.Click
        Save()
    End Sub
    ''' <summary>
    ''' An empty destination is ignored; a destination other than Session.ToBin, compared
    ''' case-insensitively, refocuses the box for a rescan.
    ''' </summary>
    Private Sub Save()
        Dim sToBin As String = toBinTextBox.Text
        If String.IsNullOrEmpty(sToBin) Then
        ElseIf Session.ToBin.ToUpper = sToBin.ToUpper Then
            Dim sFromBin As String = fromBinSelectedTextBox.Text
            Dim sPartName As String = partNameTextBox.Text.ToUpper
            Dim iQTY As Integer = 0
            Dim sLotNumber As String = Nothing
            Dim sSerialNumber As String = Nothing
            ' The quantity is derived again from the text boxes at save time, so it is checked
            ' once more against the bin's stock; the asset path sends only a serial number with
            ' quantity 0, and the lot path sends both the lot number and the quantity.
            If Session.Type = PartType.Asset Then
                sSerialNumber = serialNumberTextBox.Text.ToUpper
            ElseIf Session.Type = PartType.Item Then
                iQTY = HandleQTYScan(itemQTYTextBox.Text)
            ElseIf Session.Type = PartType.Lot Then
                sLotNumber = lotNumberTextBox.Text.ToUpper
                iQTY = HandleQTYScan(lotQTYTextBox.Text, lotNumberTextBox.Text)
            End If
            SaveReplenishment(sFromBin, sPartName, Session.ToBin.ToUpper, iQTY, sLotNumber, sSerialNumber)
        Else
            toBinTextBox.Focus()
            toBinTextBox.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' Posts one move to the service, then reloads Session and picks one of three outcomes: line
    ''' complete, more needed with stock left in this bin, or more needed with this bin empty.
    ''' </summary>
    Private Function SaveReplenishment(ByVal FromBin As String, ByVal PartName As String, ByVal ToBin As String, _
                                       Optional ByVal QTY As Integer = 1, _
                                       Optional ByVal LotNumber As String = Nothing, _
                                       Optional ByVal SerialNumber As String = Nothing) As Boolean
        SetWaitCursor()
        Try
            ' Stays Nothing for items and assets, so the service receives no lot id; a lot number
            ' must be a key of the bin's LotIDs or the lookup throws and the Catch below handles
            ' it.
            Dim LotID As Nullable(Of Integer) = Nothing
            If Not LotNumber Is Nothing Then
                LotID = Session.FromBins(FromBin.ToUpper).LotIDs(LotNumber.ToUpper)
            End If
            ' Sends the line id, source and destination location ids, serial, lot id, quantity, a
            ' device description built from the runtime version, and the user name from the first
            ' row of dsACTIVE_USER.
            oWarehouse.RunReplenishment(Session.WarehouseTransferLineID, _
                                        Session.FromBins(FromBin.ToUpper).WarehouseLocationID, _
                                        Session.ToWarehouseLocationID, _
                                        SerialNumber, _
                                        LotID, _
                                        QTY, _
                                        "topShelf Device " & Environment.Version.ToString, _
                                        dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString)
            ' Rebuilds Session from the service, so the totals and bin quantity read next are the
            ' figures after this save; if the bin no longer appears, the lookup throws and the
            ' Catch reloads the list.
            LoadReplenishment(Session.WarehouseTransferID)
            Dim QTYReplenished As Integer = Session.QTYReplenished
            Dim TotalQTYNeeded As Integer = Session.TotalQTYNeeded
            Dim iFromBinQTY As Integer = Session.FromBins(FromBin.ToUpper).QTY
            ' For example, needed 10 and replenished 10 closes the line as completed and returns
            ' to the landing list with a green message for five seconds.
            If QTYReplenished = TotalQTYNeeded Then
                InReplenishment = False
                oWarehouse.LeaveReplenishment(Session.WarehouseTransferID, True)
                ListReplenishments()
                landingMessage.Text = String.Format("{0} has been replenished.", PartName)
                landingMessage.ForeColor = Color.LightGreen
                inProgressLandingMessage.Text = String.Format("{0} has been replenished.", PartName)
                inProgressLandingMessage.ForeColor = Color.LightGreen
                PlayGoodSound()
                ' Each confirmation gets a new timer with a 5000 ms interval, whose tick handler
                ' restores the message and disposes MessageTimer.
                MessageTimer = New Timer
                AddHandler MessageTimer.Tick, AddressOf HandleLandingMessageTime
                MessageTimer.Interval = 5000
                MessageTimer.Enabled = True
            Else
                ' For example, needed 10, replenished 6 and 4 left in this bin: the transfer
                ' screen reopens on the same bin ready for the next part scan; with 0 left in the
                ' bin, the source-bin list stays up and shows QTY Still Needed: 4.
                If QTYReplenished < TotalQTYNeeded And iFromBinQTY > 0 Then
                    Me.StartReplenishFromBin(FromBin)
                    transferMessagePlaceholder.Text = String.Format("{0} has replenished QTY {1}.", PartName, QTY)
                    transferMessagePlaceholder.ForeColor = Color.LightGreen
                    MessageTimer = New Timer
                    AddHandler MessageTimer.Tick, AddressOf HandleFromBinMessageTime
                    MessageTimer.Interval = 5000
                    MessageTimer.Enabled = True
                Else
                    PlayGoodSound()
                    inReplenishmentMessage.Text = String.Format("{0} has replenished QTY {1}.", PartName, QTY)
                    inReplenishmentMessage.ForeColor = Color.LightGreen
                    MessageTimer = New Timer
                    AddHandler MessageTimer.Tick, AddressOf HandleReplenishmentMessageTime
                    MessageTimer.Interval = 5000
                    MessageTimer.Enabled = True
                End If
                progressPlaceholder.Text = String.Format("QTY Still Needed: {0}", Session.TotalQTYNeeded - Session.QTYReplenished)
            End If
            SetDefaultCursor()
        Catch ex As Exception
            ' On any failure the cursor is restored, the error is shown, and the demand list is
            ' reloaded, which leaves the transfer screens.
            SetDefaultCursor()
            PlayBadSound()
            MsgBox(ex.Message)
            ListReplenishments()
        End Try
    End Function
    Private OriginalMessage As String
    ''' <summary>
    ''' Restores both landing messages to OriginalMessage in white and disposes the timer on its
    ''' first tick; any exception during the reset is ignored.
    ''' </summary>
    Private Sub HandleLandingMessageTime(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            landingMessage.Text = OriginalMessage
            landingMessage.ForeColor = Color.White
            inProgressLandingMessage.Text = OriginalMessage
            inProgressLandingMessage.ForeColor = Color.White
            MessageTimer.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Rewrites the progress line from the Session figures current at tick time, not from those at
    ''' save time.
    ''' </summary>
    Private Sub HandleReplenishmentMessageTime(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            inReplenishmentMessage.Text = String.Format("QTY Replenished/Needed: {0}/{1}", Session.QTYReplenished, Session.TotalQTYNeeded)
            inReplenishmentMessage.ForeColor = Color.White
            MessageTimer.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Clears the per-save confirmation on the transfer screen after the timer fires.
    ''' </summary>
    Private Sub HandleFromBinMessageTime(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            transferMessagePlaceholder.Text = ""
            transferMessagePlaceholder.ForeColor = Color.White
            MessageTimer.Dispose()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' The bin must be a FromBins key after upper-casing; the text as typed is kept in
    ''' fromBinSelectedTextBox, and later handlers upper-case it again for lookups.
    ''' </summary>
    Private Sub StartReplenishFromBin(ByVal FromBin As String)
        If Session.FromBins.ContainsKey(FromBin.ToUpper) Then
            fromBinSelectedTextBox.Text = FromBin
            partNamePlaceholder.Text = String.Format("Please Scan: {0}", Session.PartName)
            destinationPlaceholder.Text = String.Format("Please Scan: {0}", Session.ToBin)
            progressPlaceholder.Text = String.Format("QTY Still Needed: {0}", Session.TotalQTYNeeded - Session.QTYReplenished)
            destinationPlaceholder.Visible = False
            toBinLabel.Visible = False
            toBinTextBox.Visible = False
            saveTransferBtn.Visible = False
            transferMessagePlaceholder.Text = ""
            serialNumberTextBox.Text = ""
            partNameTextBox.Text = ""
            itemQTYTextBox.Text = ""
            lotNumberTextBox.Text = ""
            lotQTYTextBox.Text = ""
            ' LoadPanel must come before SetTransferPlaceholderContent, because HideAllPanels
            ' would otherwise hide the blank placeholder just inserted.
            LoadPanel(Panels.TransferPart)
            SetTransferPlaceholderContent(blankPlaceholderPanel)
            PlayGoodSound()
            partNameTextBox.Focus()
        Else
            fromBinTextBox.Focus()
            fromBinTextBox.SelectAll()
            PlayBadSound()
        End If
    End Sub
    ''' <summary>
    ''' Returns the accepted quantity, or 0 for empty, unparseable or rejected input; on success it
    ''' also reveals the destination step and moves focus to it.
    ''' </summary>
    Private Function HandleQTYScan(ByVal sQTY As String, Optional ByVal LotNumber As String = Nothing) As Integer
        If String.IsNullOrEmpty(sQTY) Then
            Return 0
        Else
            Dim iQTY As Integer = 0
            ' Scanning the part's own barcode or a cross-reference counts as one unit instead of
            ' being parsed as a number.
            If Session.PartName.ToUpper = sQTY.ToUpper Or Session.XRefs.Contains(sQTY.ToUpper) Then
                iQTY = 1
            Else
                Try
                    iQTY = Integer.Parse(sQTY)
                Catch ex As Exception
                    Return 0
                End Try
            End If
            ' For example, with the bin holding 12 and lot A holding 5, entering 7 for lot A
            ' passes this bin check (7 ≤ 12) but fails the lot check below (5 < 7), so 0 is
            ' returned.
            If iQTY > Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).QTY Then
                MsgBox("Not enough QTY in From Bin")
                Return 0
            ElseIf Not LotNumber Is Nothing AndAlso (Not Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).Lots.ContainsKey(LotNumber.ToUpper) Or Session.FromBins(fromBinSelectedTextBox.Text.ToUpper).Lots(LotNumber.ToUpper) < iQTY) Then
                MsgBox("Not enough QTY in From Bin")
                Return 0
            Else
                toBinTextBox.Visible = True
                toBinLabel.Visible = True
                destinationPlaceholder.Visible = True
                toBinTextBox.Focus()
                Return iQTY
            End If
        End If
    End Function
    Private Sub HandleFromBinListEvent()
        ' An out-of-range selection, such as -1 after the list is cleared, only refocuses the text
        ' box.
        If fromBinList.SelectedIndex > -1 And fromBinList.SelectedIndex < fromBinList.Items.Count Then
            fromBinTextBox.Text = fromBinList.Items(fromBinList.SelectedIndex).Tag
            fromBinTextBox.Focus()
        Else
            fromBinTextBox.Focus()
            fromBinTextBox.SelectAll()
        End If
    End Sub
    ''' <summary>
    ''' The placeholder holds exactly one child: clearing first makes the newly added panel
    ''' Controls(0), which is then placed at the origin and stretched to fill the placeholder.
    ''' </summary>
    Private Sub SetTransferPlaceholderContent(ByRef Panel As Panel)
        partSpecificPlaceholder.Controls.Clear()
        partSpecificPlaceholder.Controls.Add(Panel)
        partSpecificPlaceholder.Controls(0).Location = New Point(0, 0)
        partSpecificPlaceholder.Controls(0).Size = partSpecificPlaceholder.Size
        partSpecificPlaceholder.Controls(0).Visible = True
    End Sub
    Private Sub ListReplenishments()
        SetWaitCursor()
        Dim dt As New DataTable
        Try
            ' Uses the first row of dsACTIVE_USER for the user name; if the call fails, the
            ' current panel and StartReplenishmentDict are left untouched.
            dt = oWarehouse.GetReplenishments(dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, Nothing, Nothing)
        Catch ex As Exception
            SetDefaultCursor()
            PlayBadSound()
            MsgBox(ex.Message)
            Exit Sub
        End Try
        StartReplenishmentDict.Clear()
        Dim HasInProgress As Boolean = False
        Dim lstItemAdvNotStarted As New List(Of ListItemAdv)
        Dim lstItemAdvInProgress As New List(Of ListItemAdv)
        If dt.Rows.Count > 0 Then
            For Each dr As DataRow In dt.Rows
                Dim ToBin As String = dr.Item("ToBin").ToString
                Dim QTYNeeded As Integer = Convert.ToInt32(dr.Item("QTYNeeded"))
                ' Rows needing zero or fewer units are left out of both lists.
                If QTYNeeded > 0 Then
                    Dim PartName As String = dr.Item("PartName").ToString
                    Dim InProgress As Boolean = False
                    If Not IsDBNull(dr.Item("WarehouseTransferID")) Then
                        InProgress = True
                    End If
                    If InProgress Then HasInProgress = True
                    Dim tbi As New ToBinItem
                    With tbi
                        .InProgress = InProgress
                        .PartName = PartName
                        .QTYNeeded = QTYNeeded
                        .ToBinName = ToBin
                    End With
                    ' The first row for a given destination bin and part wins; later duplicates
                    ' add nothing to the lists.
                    Dim tkey As New CustomObjects.Tuple(Of String, String)(tbi.ToBinName, tbi.PartName)
                    If Not StartReplenishmentDict.ContainsKey(tkey) Then
                        StartReplenishmentDict.Add(tkey, tbi)
                        Dim liai As New ListItemAdv
                        With liai
                            .PrimaryText = New ListItemAdvText With { _
                                .Color = Color.White, _
                                .Font = New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold), _
                                .Text = String.Format("Bin: {0}", tbi.ToBinName)}
                            .SecondaryText = New ListItemAdvText With { _
                                .Color = Color.White, _
                                .Font = New Font("Microsoft Sans Serif", 7.5!, FontStyle.Bold), _
                                .Text = String.Format("Part: {0}", tbi.PartName)}
                            .AuxText = New ListItemAdvAuxText With { _
                                .Color = Color.White, _
                                .Font = New Font("Microsoft Sans Serif", 7.5!, FontStyle.Bold), _
                                .HeaderText = "Needed QTY", _
                                .Text = tbi.QTYNeeded.ToString}
                            ' Tag and SecondaryTag carry the destination bin and part name that
                            ' StartReplenishment sends to the service.
                            .Tag = tbi.ToBinName
                            .SecondaryTag = tbi.PartName
                        End With
                        If InProgress Then
                            lstItemAdvInProgress.Add(liai)
                        Else
                            lstItemAdvNotStarted.Add(liai)
                        End If

                    End If
                End If
            Next
        End If
        ' With no rows, the empty panel is shown; if any row is in progress, the tabbed landing
        ' with both lists is shown; otherwise the simple landing list is shown.
        If lstItemAdvNotStarted.Count = 0 And lstItemAdvInProgress.Count = 0 Then
            LoadPanel(Panels.NothingToSeePanel)
        ElseIf HasInProgress Then
            LoadPanel(Panels.LandingInProgress)
            listTransferBinsInProgress.Items.Clear()
            listTransferBinsNotStarted.Items.Clear()
            For Each liai As ListItemAdv In lstItemAdvInProgress
                listTransferBinsInProgress.Items.Add(liai)
            Next
            For Each liai As ListItemAdv In lstItemAdvNotStarted
                listTransferBinsNotStarted.Items.Add(liai)
            Next
            inProgressLandingMessage.Text = "Select a bin to replinish"
            inProgressLandingMessage.ForeColor = Color.White
            LoadPanel(Panels.LandingInProgress)
        Else
            listTransferBinsLanding.Items.Clear()
            For Each liai As ListItemAdv In lstItemAdvNotStarted
                listTransferBinsLanding.Items.Add(liai)
            Next
            landingMessage.Text = "Select a bin to replinish"
            landingMessage.ForeColor = Color.White
            LoadPanel(Panels.Landing)
        End If
        SetDefaultCursor()
    End Sub
    ''' <summary>
    ''' Reads the selection from whichever landing panel is visible; on the tabbed landing, the tab
    ''' titled Incomplete selects the in-progress list, and any other tab selects the not-started
    ''' list; with no valid selection it plays the bad sound.
    ''' </summary>
    Private Sub StartReplenishment()
        If CurrentPanel() = Panels.Landing Then
            If listTransferBinsLanding.SelectedIndex > -1 And _
                listTransferBinsLanding.SelectedIndex < listTransferBinsLanding.Items.Count Then
                StartReplenishment(listTransferBinsLanding.Items(listTransferBinsLanding.SelectedIndex).Tag, _
                                   listTransferBinsLanding.Items(listTransferBinsLanding.SelectedIndex).SecondaryTag)
            Else
                PlayBadSound()
            End If
        ElseIf CurrentPanel() = Panels.LandingInProgress Then
            If transferTabControl.TabPages(transferTabControl.SelectedIndex).Text = "Incomplete" Then
                If listTransferBinsInProgress.SelectedIndex > -1 And _
                    listTransferBinsInProgress.SelectedIndex < listTransferBinsInProgress.Items.Count Then
                    StartReplenishment(listTransferBinsInProgress.Items(listTransferBinsInProgress.SelectedIndex).Tag, _
                                       listTransferBinsInProgress.Items(listTransferBinsInProgress.SelectedIndex).SecondaryTag)
                Else
                    PlayBadSound()
                End If
            Else
                If listTransferBinsNotStarted.SelectedIndex > -1 And _
                    listTransferBinsNotStarted.SelectedIndex < listTransferBinsNotStarted.Items.Count Then
                    StartReplenishment(listTransferBinsNotStarted.Items(listTransferBinsNotStarted.SelectedIndex).Tag, _
                                       listTransferBinsNotStarted.Items(listTransferBinsNotStarted.SelectedIndex).SecondaryTag)
                Else
                    PlayBadSound()
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Asks the service for a transfer id for this user, bin and part; an id of -1 or less counts
    ''' as failure, and otherwise the transfer is loaded.
    ''' </summary>
    Private Function StartReplenishment(ByVal ToBin As String, ByVal PartName As String) As Boolean
        SetWaitCursor()
        Dim WarehouseTransferID As Integer = -1
        Try
            WarehouseTransferID = oWarehouse.GetWarehouseTransferIDForReplenishment(dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, ToBin, PartName)
        Catch ex As Exception
            PlayBadSound()
            SetDefaultCursor()
            MsgBox(ex.Message)
            Return False
        End Try
        If WarehouseTransferID > -1 Then
            SetDefaultCursor()
            LoadReplenishment(WarehouseTransferID)
            Return True
        Else
            PlayBadSound()
            SetDefaultCursor()
            MsgBox("Error, could not open or create replenishment!")
            Return False
        End If
    End Function
    ''' <summary>
    ''' Table 0 has one row per source bin of the line, and its first row supplies the line fields;
    ''' table 1 has stock rows with location, part, type, quantity and lot or serial, which are
    ''' matched to each source bin below.
    ''' </summary>
    Private Function LoadReplenishment(ByVal WarehouseTransferID As Integer) As Boolean
        SetWaitCursor()
        Dim dt As New DataTable
        Dim dtLineTags As New DataTable
        Dim ds As DataSet
        Dim drLine As DataRow
        Try
            ds = New DataSet
            ds = oWarehouse.GetReplenishmentByWarehouseTransferID(WarehouseTransferID)
            dt = ds.Tables(0)
            dtLineTags = ds.Tables(1)
            drLine = dt.Rows(0)
            Session = New ReplenishmentSession With { _
                .WarehouseTransferID = WarehouseTransferID, _
                .WarehouseTransferLineID = Convert.ToInt32(drLine.Item("WarehouseTransferLineID")), _
                .PartName = drLine.Item("PartName").ToString, _
                .QTYReplenished = Convert.ToInt32(drLine.Item("QTYTransfered")), _
                .ToBin = drLine.Item("ToBin").ToString, _
                .ToWarehouseLocationID = Convert.ToInt32(drLine.Item("ToWarehouseLocationID")), _
                .TotalQTYNeeded = Convert.ToInt32(drLine.Item("QTY")), _
                .TransferNumber = drLine.Item("TransferNumber").ToString, _
                .XRefs = New List(Of String), _
                .FromBins = New Dictionary(Of String, ReplenishmentFromBin)}
            ' RequiresLot takes precedence, so a part flagged both ways is handled as a lot.
            If Convert.ToBoolean(drLine.Item("RequiresLot")) Then
                Session.Type = PartType.Lot
            ElseIf Convert.ToBoolean(drLine.Item("RequiresSerial")) Then
                Session.Type = PartType.Asset
            Else
                Session.Type = PartType.Item
            End If
            ' DBNull gives an empty string through ToString, so the second test alone already
            ' skips empty values; non-empty cross-references are stored upper-cased.
            If Not IsDBNull(drLine.Item("Custom2")) And Not String.IsNullOrEmpty(drLine.Item("Custom2").ToString) Then
                Session.XRefs.Add(drLine.Item("Custom2").ToString.ToUpper)
            End If
            If Not IsDBNull(drLine.Item("Custom3")) And Not String.IsNullOrEmpty(drLine.Item("Custom3").ToString) Then
                Session.XRefs.Add(drLine.Item("Custom3").ToString.ToUpper)
            End If
            If Not IsDBNull(drLine.Item("Custom4")) And Not String.IsNullOrEmpty(drLine.Item("Custom4").ToString) Then
                Session.XRefs.Add(drLine.Item("Custom4").ToString.ToUpper)
            End If
        Catch ex As Exception
            ' If the line fields cannot be read, the session is abandoned and the demand list is
            ' reloaded.
            MsgBox(ex.Message)
            LoadPanel(Panels.Landing)
            InReplenishment = False
            ListReplenishments()
            Return False
        End Try
        ' For example, stock rows for location 5 and part 9 holding 3 of lot L1, 2 of lot L1 and 4
        ' of lot L2 give QTY 9 and Lots {L1: 5, L2: 4}.
        For Each drLineTags As DataRow In dt.Rows
            Dim PartID As Integer = Convert.ToInt32(drLineTags.Item("PartID"))
            Dim WarehouseLocationID As Integer = Convert.ToInt32(drLineTags.Item("FromWarehouseLocationID"))
            Dim BinName As String = drLineTags.Item("FromBin").ToString
            Dim Tags As New List(Of BinTag)
            If Not IsDBNull(drLineTags.Item("Tags")) Then
                ' Tags are comma-separated; a literal comma inside a tag is written as four pipes
                ' and restored after the split, so A||||B%#112233 yields the name A,B.
                Dim TagsArr As String() = drLineTags.Item("Tags").ToString.Split(New Char() {","c})
                For i As Integer = 0 To TagsArr.Length - 1
                    TagsArr(i) = TagsArr(i).Replace("||||", ",")
                Next
                For Each st As String In TagsArr
                    ' The text before % is the name; the text after it, without #, is parsed as
                    ' hexadecimal and passed to Color.FromArgb as a packed value, for example
                    ' 00FF00 gives 65280.
                    Tags.Add(New BinTag With {.Color = Color.FromArgb(System.Int32.Parse(st.Split("%"c)(1).Replace("#", ""), _
                              System.Globalization.NumberStyles.AllowHexSpecifier)), .Name = st.Split("%"c)(0)})
                Next
            End If
            Dim QTY As Integer = 0
            Dim Lots As New Dictionary(Of String, Integer)
            Dim LotIDs As New Dictionary(Of String, Integer)
            Dim Assets As New List(Of String)
            For Each drBin As DataRow In dtLineTags.Rows
                Dim binWarehouseLocationID As Integer = Convert.ToInt32(drBin.Item("WarehouseLocationID"))
                Dim binPartID As Integer = Convert.ToInt32(drBin.Item("PartID"))
                If (binWarehouseLocationID = WarehouseLocationID) And (binPartID = PartID) Then
                    QTY += Convert.ToInt32(drBin.Item("QTY"))
                    ' Parsing ignores case, so lot becomes PartType.Lot; an unknown name throws,
                    ' and because this loop sits outside the Try, the exception leaves
                    ' LoadReplenishment.
                    Dim PartType As PartType = System.Enum.Parse(GetType(PartType), drBin.Item("PartType").ToString, True)
                    If PartType = PartType.Asset Then
                        Assets.Add(drBin.Item("Number").ToString.ToUpper)
                    ElseIf PartType = PartType.Lot Then
                        Dim LotNumber As String = drBin.Item("LotNumber").ToString.ToUpper
                        If Lots.ContainsKey(LotNumber) Then
                            Lots(LotNumber) += Convert.ToInt32(drBin.Item("QTY"))
                        Else
                            Lots.Add(LotNumber, Convert.ToInt32(drBin.Item("QTY")))
                        End If
                        ' The first matching row for a lot sets its id; later rows for the same
                        ' lot only add to its quantity.
                        If Not LotIDs.ContainsKey(LotNumber) Then
                            LotIDs.Add(LotNumber, Convert.ToInt32(drLineTags.Item("ID")))
                        End If
                    End If
                End If
            Next
            Dim ReplenishmentFromBin As New ReplenishmentFromBin
            With ReplenishmentFromBin
                .BinName = BinName
                .WarehouseLocationID = WarehouseLocationID
                .Assets = Assets
                .Lots = Lots
                .LotIDs = LotIDs
                .QTY = QTY
                .Tags = Tags
            End With
            ' If two source rows share a bin name, ignoring case, only the first is kept.
            If Not Session.FromBins.ContainsKey(BinName.ToUpper) Then
                Session.FromBins.Add(BinName.ToUpper, ReplenishmentFromBin)
            End If
        Next
        ' Shows the source-bin list with name, on-hand quantity and tags; each entry's Tag holds
        ' the bin name that HandleFromBinListEvent copies into the text box.
        LoadPanel(Panels.WarehouseTransfer)
        inReplenishmentMessage.Text = String.Format("QTY Replenished/Needed: {0}/{1}", Session.QTYReplenished, Session.TotalQTYNeeded)
        inReplenishmentMessage.ForeColor = Color.White
        inReplenishmentStatus.Text = "Please scan a bin from the list below to replenish from."
        fromBinList.Items.Clear()
        Dim sidf As New Font("Microsoft Sans Serif", 8.0!, FontStyle.Bold)
        Dim smdf As New Font("Microsoft Sans Serif", 7.5!, FontStyle.Bold)
        Dim stdf As New Font("Microsoft Sans Serif", 7.0!, FontStyle.Bold)
        Dim col As Color = Color.White
        For Each rfb As ReplenishmentFromBin In Session.FromBins.Values
            Dim liai As New ListItemAdv
            With liai
                .PrimaryText = New ListItemAdvText With { _
                    .Color = col, _
                    .Font = sidf, _
                    .Text = String.Format("Bin: {0}", rfb.BinName)}
                .SecondaryText = New ListItemAdvText With { _
                    .Color = col, _
                    .Font = smdf, _
                    .Text = String.Format("On Hand: {0}", rfb.QTY.ToString)}
                .Tag = rfb.BinName
                .Tags = New List(Of ListItemAdvTag)
                For Each tag As BinTag In rfb.Tags
                    .Tags.Add(New ListItemAdvTag With { _
                              .Color = col, _
                              .TagColor = tag.Color, _
                              .Text = tag.Name, _
                              .Font = stdf})
                Next
            End With
            fromBinList.Items.Add(liai)
        Next
        ' Set only after the full load succeeds; the text box and selection are cleared so the
        ' operator starts by scanning a source bin.
        InReplenishment = True
        fromBinTextBox.Text = ""
        fromBinList.SelectedIndex = -1
        fromBinTextBox.Focus()
        SetDefaultCursor()
    End Function

End Class
