''' <summary>
''' A form for a blind cycle count of one bin. The user enters a bin and the form either resumes the
''' bin's last count or creates a new one through WS.Cycle. It then records each part number and
''' quantity with AddBlindDetail2 and lists the returned part against its quantity.
''' LoadFromSimpleResult sets CycleCountID, which every later server call uses, and enables
''' pnlDetail. The Enabled state of pnlDetail also tells the Closing handler whether a count is
''' still open. Done either marks the bin finished (guided) or closes the count after a confirmation
''' dialog (unguided).
''' </summary>
Public Class frmBlindCount
    Implements frmBaseInterface

    ''' <summary>
    ''' Set from the constructor. It picks the menu, decides whether Load prefills the bin and opens
    ''' the count passed in, and chooses which path Done takes.
    ''' </summary>
    Public IsGuided As Boolean = False
    ''' <summary>
    ''' In guided mode this must be set before the form loads, because Load passes it straight to
    ''' LoadFromSimpleResult, which reads its Identity.
    ''' </summary>
    Public SimpleResult As WELMETEC_Cycle.SimpleResult = Nothing
    ''' <summary>
    ''' Copied into txtBin on load, but only in guided mode.
    ''' </summary>
    Public gBinName As String = Nothing
    Public gPartName As String = Nothing
    ''' <summary>
    ''' Read from Settings at the end of Load; when true, txtPN_KeyPress applies the scan-only
    ''' check.
    ''' </summary>
    Private BLINDCOUNT_REQUIRE_SCAN As Boolean = False
    Protected oCycle As WELMETEC_Cycle.cycle = WS.Cycle
    ''' <summary>
    ''' Identity of the count being worked on. Only LoadFromSimpleResult sets it, and
    ''' AddBlindDetail2, DoneCountingBin and CloseCycleCount all use it.
    ''' </summary>
    Protected CycleCountID As Integer
    ''' <summary>
    ''' Stays zero until the active user's LocationID or the client/location dialogs supply a
    ''' positive value. The location-aware lookup and create calls receive it.
    ''' </summary>
    Private ClientLocationID As Integer

    Public Sub New(Optional ByVal Guided As Boolean = False)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        'CCATB
        UserBinFilter.ConvertTextFieldToBinTextField(txtBin)

        'CCFG
        IsGuided = Guided
        If (Guided) Then
            PreFormatWindow(Me, menTopGuided)
        Else
            PreFormatWindow(Me, menTop)
        End If

    End Sub

    Private Sub frmBlindCount_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)

        ' Detail entry stays locked until a count is opened. Its Enabled value doubles as the
        ' open-count flag checked on Closing.
        pnlDetail.Enabled = False
        txtBin.Focus()

        'CCATB
        If (Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true") Then
            ' A DBNull LocationID leaves ClientLocationID at zero, which triggers the selection
            ' dialogs below.
            If (dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value) Then
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            End If

            'CCFG
            If (ClientLocationID <= 0) Then
                ' Two-step pick: the chosen client becomes ClientID for the location dialog.
                ' Cancelling either dialog leaves ClientLocationID at zero, so the bin filter is
                ' not enabled.
                Dim fci As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                fci.ShowDialog()
                If fci.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim fli As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    fli.ClientID = Convert.ToInt32(fci.DynamicInputValue)
                    fli.ShowDialog()
                    If fli.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(fli.DynamicInputValue)
                    End If
                    fli.Dispose()
                End If
                fci.Dispose()
            End If

            If ClientLocationID > 0 Then
                'CCATB
                UserBinFilter.Enable(ClientLocationID)
            End If
        End If

        'CCFG
        If (IsGuided) Then
            txtBin.Text = gBinName
            LoadFromSimpleResult(SimpleResult)
        End If

        BLINDCOUNT_REQUIRE_SCAN = (Settings("BLINDCOUNT_REQUIRE_SCAN").ToLower = "true")
    End Sub

    Private Sub txtQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtQty.KeyDown
        Select Case (e.KeyCode)
            Case Keys.Up
                ' Up adds 1 and Down subtracts 1; non-numeric text counts as 0. For example, empty
                ' text plus Down gives -1, which is reset to 0 below.
                If (Not IsNumeric(txtQty.Text)) Then
                    txtQty.Text = 0
                End If
                txtQty.Text = CDbl(txtQty.Text) + 1
                e.Handled = True
            Case Keys.Down
                If (Not IsNumeric(txtQty.Text)) Then
                    txtQty.Text = 0
                End If
                txtQty.Text = CDbl(txtQty.Text) - 1
                ' At the floor the key is left unhandled, so the Down key still passes on instead
                ' of being swallowed.
                If (CDbl(txtQty.Text) < 0) Then
                    txtQty.Text = 0
                    e.Handled = False
                Else
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' The panel is disabled first so the Closing handler does not route through cmdDone_Click. The
    ''' caller receives Yes to tell an in-progress exit apart from a finished bin (OK).
    ''' </summary>
    Public Sub leaveInProgress() Handles menTopGuided.LeaveInprogress
        pnlDetail.Enabled = False
        Me.DialogResult = Windows.Forms.DialogResult.Yes
        Me.Close()
    End Sub

    Private Sub cmdDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDone.Click
        ' A Nothing sender means Closing or FormEscape called in, so the save prompt is skipped.
        ' Yes saves and aborts if saving fails, No continues without saving, and Cancel returns to
        ' the part field.
        If (sender IsNot Nothing AndAlso _
            (Not String.IsNullOrEmpty(txtPN.Text) OrElse Not String.IsNullOrEmpty(txtQty.Text))) Then
            Select Case (MsgBox("Would you like to save the current part count first?", MsgBoxStyle.YesNoCancel))
                Case MsgBoxResult.Yes
                    If (Not QtyChosen()) Then
                        Return
                    End If
                Case MsgBoxResult.Cancel
                    txtPN.Focus()
                    txtPN.SelectAll()
                    Return
            End Select
        End If

        'CCATB
        If (IsGuided) Then
            pnlDetail.Enabled = False
            oCycle.DoneCountingBin(CycleCountID)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            Dim cntConfirm As New frmCntConfirm()
            If (cntConfirm.ShowDialog() = Windows.Forms.DialogResult.OK) Then
                ' The count is closed on the server only when the confirm form holds signature
                ' bytes. With CYCLE_COUNT_NO_SIGN the form skips signing and holds its blank bytes.
                If cntConfirm.bytes IsNot Nothing AndAlso cntConfirm.bytes.Length > 0 Then
                    oCycle.CloseCycleCount(CycleCountID, cntConfirm.bytes)
                End If
                cntConfirm.Dispose()

                ' Disabling the panel marks the count closed, so a later form close is no longer
                ' intercepted.
                pnlDetail.Enabled = False
                pnlDetail.Enabled = False
                txtBin.Enabled = True
                ckContinue.Enabled = True
                txtPN.Text = String.Empty
                lvDetail.Items.Clear()
                txtBin.Focus()
                txtBin.SelectAll()
            Else
                cntConfirm.Dispose()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Closing is cancelled while a count is open and the Done path runs instead. The close goes
    ''' ahead only if that path disabled the panel, that is guided completion or an accepted
    ''' confirmation.
    ''' </summary>
    Private Sub frmBlindCount_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If (pnlDetail.Enabled) Then
            e.Cancel = True
            cmdDone_Click(Nothing, Nothing)
            If (Not pnlDetail.Enabled) Then
                e.Cancel = False
            End If
        End If
    End Sub

    ''' <summary>
    ''' Locks the bin and continue controls so the opened count can't change while parts are
    ''' entered, then moves focus to the part field.
    ''' </summary>
    Private Function LoadFromSimpleResult(ByVal sr As WELMETEC_Cycle.SimpleResult) As Boolean
        CycleCountID = sr.Identity
        pnlDetail.Enabled = True
        txtBin.Enabled = False
        ckContinue.Enabled = False
        txtPN.Focus()
        txtPN.SelectAll()
    End Function

    Private Sub txtBin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBin.KeyPress
        ' Enter in the bin field validates the bin locally, then opens a count for it.
        If e.KeyChar = ChrW(13) Then
            Cursor.Current = Cursors.WaitCursor
            If (Not BinTextBox.PreValidateBin(txtBin)) Then 'CCATB
                PlaySound(BAD_SOUND)
                MsgBox("Error - Check Bin", MsgBoxStyle.Critical)
                Me.txtBin.Focus()
                Me.txtBin.SelectAll()
            Else
                Dim bContinueLast As Boolean = False
                Dim sr2 As WELMETEC_Cycle.SimpleResult
                ' With Continue unchecked, the user is first offered the bin's last count.
                ' Answering No leaves bContinueLast false, so a new count is created below.
                If (Not ckContinue.Checked) Then

                    Dim localCycle As WELMETEC_Cycle.cycle = WS.Cycle
                    Dim srLast As WELMETEC_Cycle.SimpleResult

                    'CCATB
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        srLast = localCycle.GetLastCycleCountAtLocation(Me.txtBin.Text, ClientLocationID, True)
                    Else
                        srLast = localCycle.GetLastCycleCount(Me.txtBin.Text, True)
                    End If

                    If (srLast.bSuccess) Then
                        Dim identity As Int32 = srLast.Identity
                        ' Fetches the found count to show its dtCreated in month/day/year form
                        ' with a 12-hour clock and time-zone offset.
                        Dim newDate As String = String.Format("{0:MM/dd/yyyy hh:mm tt K}", Convert.ToDateTime(localCycle.GetCycleCount(identity).ds.Tables(0).Rows(0).Item("dtCreated")))
                        Cursor.Current = Cursors.Default
                        If MsgBox("Would you like to continue the previous cycle count started on " + newDate + "?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                            bContinueLast = True
                            sr2 = srLast
                        End If
                    End If
                    Cursor.Current = Cursors.WaitCursor
                End If

                ' Checked Continue fetches the last count without asking. Otherwise a new count is
                ' created under the active user's username, using the location-aware call when
                ' INVENTORY_REQUIRE_LOCATION is true.
                If Not bContinueLast Then
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then 'CCATB
                        If (Me.ckContinue.Checked) Then
                            sr2 = oCycle.GetLastCycleCountAtLocation(Me.txtBin.Text, ClientLocationID, True)
                        Else
                            sr2 = oCycle.CreateCycleCountAtLocation(Me.txtBin.Text, ClientLocationID, dsACTIVE_USER.Tables(0).Rows(0)("username"), True)
                        End If

                    Else
                        If (Me.ckContinue.Checked) Then
                            sr2 = oCycle.GetLastCycleCount(Me.txtBin.Text, True)
                        Else
                            sr2 = oCycle.CreateCycleCount(Me.txtBin.Text, dsACTIVE_USER.Tables(0).Rows(0)("username"), True)
                        End If
                    End If
                End If

                ' On failure the server's message is shown and focus returns to the bin so another
                ' can be entered.
                If (sr2.bSuccess) Then
                    LoadFromSimpleResult(sr2)
                Else
                    PlaySound(BAD_SOUND)
                    Cursor.Current = Cursors.Default
                    MsgBox(sr2.Message, MsgBoxStyle.Critical)
                    Me.txtBin.Focus()
                    Me.txtBin.SelectAll()
                End If

                Cursor.Current = Cursors.Default
                e.Handled = True
            End If
        End If
    End Sub


    Private Sub txtPN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPN.KeyPress
        'CCPF
        If BLINDCOUNT_REQUIRE_SCAN AndAlso CustomObjects.ScanInputOnly.Verify(txtPN, e) = False Then
            Return
        End If

        ' Enter in the part field only moves focus to the quantity; nothing is saved until the
        ' quantity is accepted.
        If e.KeyChar = ChrW(13) Then
            txtQty.Focus()
            txtQty.SelectAll()
            e.Handled = True
        End If
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        If e.KeyChar = ChrW(13) Then
            QtyChosen()
            e.Handled = True
        End If
    End Sub

    Private Function QtyChosen() As Boolean
        ' Removes the configured characters from the quantity before the numeric test.
        If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then 'CCPF
            txtQty.Text = txtQty.Text.Replace(Common.qtyCharsRemove, String.Empty)
        End If
        If Not IsNumeric(txtQty.Text) Then
            PlaySound(BAD_SOUND)
            MsgBox("Invalid Qty", MsgBoxStyle.Critical)
            txtQty.Focus()
            txtQty.SelectAll()
            Return False
        End If

        ' On success Message carries the part text that keys the list. A part already listed has
        ' its shown quantity replaced, not summed: entering 5 and then 3 for one part shows 3.
        Dim sr2 As WELMETEC_Cycle.SimpleResult = oCycle.AddBlindDetail2(CycleCountID, Me.txtPN.Text, CDbl(txtQty.Text))
        If (sr2.bSuccess) Then
            Dim fndIndex As Integer = -1

            If Me.lvDetail.Items.Count > 0 Then
                For x As Integer = 0 To Me.lvDetail.Items.Count - 1
                    If Me.lvDetail.Items(x).SubItems(0).Text = sr2.Message Then
                        fndIndex = x
                        Exit For
                    End If
                Next
            End If

            Dim lvi As ListViewItem
            If fndIndex = -1 Then
                lvi = New ListViewItem(New String() {sr2.Message, Me.txtQty.Text})
                Me.lvDetail.Items.Add(lvi)
            Else
                Me.lvDetail.Items(fndIndex).SubItems(1).Text = Me.txtQty.Text

            End If

            Me.txtPN.Text = String.Empty
            Me.txtQty.Text = String.Empty
            Me.txtPN.Focus()
            Me.txtPN.SelectAll()
            Return True
        Else
            PlaySound(BAD_SOUND)
            MsgBox(sr2.Message, MsgBoxStyle.Critical)
            ' ErrorCode -1 refocuses the part and -2 the quantity. Any other code shows the
            ' message without moving focus.
            If sr2.ErrorCode = -1 Then
                ' invalid part number
                txtPN.Focus()
                txtPN.SelectAll()
            End If
            If sr2.ErrorCode = -2 Then
                ' invalid QTY
                txtQty.Focus()
                txtQty.SelectAll()
            End If
            Return False
        End If
    End Function

    ''' <summary>
    ''' Passes the form's key presses to CallFormKeyDown.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' With DONE_ON_ESCAPE set, the Done path runs without the save prompt before closing.
        ' Closing may still be cancelled if the count stays open.
        If (DONE_ON_ESCAPE) Then
            cmdDone_Click(Nothing, Nothing)
            Me.Close()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Same as pressing Enter in the quantity field.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        QtyChosen()
    End Sub

End Class
