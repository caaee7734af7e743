' Drives the wave-picking form's end-of-pick flow: loading a wave's pick lines, finishing or
' abandoning a wave, choosing what comes next, and handling errors, sounds, cursor and label
' printing. RetrieveWave, UserActionFinishWave and LogError all end in FinishWave, which can tell
' the server the wave is finished, resets form state according to a FinishWaveNextStepType, and
' then opens the done-picking panel, the load-wave panel, the next batch of the current wave, or
' closes the form. LoadDonePicking asks the server what is left and stores the outcome in
' DonePickingNextStep. Server calls choose an "AtLocation" variant whenever bRequireLocationID is
' set, passing LocationID, which RequestLocation fills in.
Imports CustomControls
Imports melviRel.WELMETEC_Support
Imports melviRel.WELMETEC_Diagnostics

Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements melviRel.frmBaseInterface

    ''' <summary>
    ''' Outcome of picking one lot: a user message, the quantity picked (0 unless set) and a
    ''' LotResultType code.
    ''' </summary>
    Public Class ItemLotPickResult
        Public Message As String
        Public QTYPicked As Decimal = 0
        Public lotResult As LotResultType
    End Class

    ''' <summary>
    ''' Grid view modes; RetrieveWave compares and sets these through currentGridFilterFormat and
    ''' WavePickFilterFormatGrid.
    ''' </summary>
    Public Enum gridFilterFormatType
        None
        Bin
        BinAndPart
    End Enum

    ''' <summary>
    ''' Panel identifiers passed to LoadPanel and returned by CurrentPanel to decide what Escape or
    ''' Done does.
    ''' </summary>
    Public Enum Panels
        none = 0
        loadWave = 1
        selectWave = 2
        zones = 3
        selectPickCart = 4
        wavePick = 5
        wavePickGuided = 6
        waveInfo = 7
        donePicking = 8
    End Enum

    ''' <summary>
    ''' Where FinishWave sends the user after resetting state; it also decides how much task state
    ''' is cleared.
    ''' </summary>
    Public Enum FinishWaveNextStepType
        Load_LoadWave = 0
        Close = 1
        DonePicking = 2
        NextForCurrentWave = 3
    End Enum

    Public Enum LotResultType
        Success = 0
        ErrorNoRefresh = 1
        ErrorRefresh = 2
    End Enum

    ''' <summary>
    ''' Stored in DonePickingNextStep by LoadDonePicking to record which question the done-picking
    ''' panel is asking.
    ''' </summary>
    Public Enum DonePickingNextStepTypes
        ClosedWithoutFinishing = 0
        NextForCurrentWave = 1
        LoadNewWave = 2
    End Enum

    Public Enum SelectWavesModeType
        FindWave = 0
        ChooseCurrent = 1
        CompletedWaves = 2
        ChooseQueue = 3
    End Enum

    ''' <summary>
    ''' Builds the done-picking panel. When the wave was finished, it queries the server for
    ''' remaining lines (no reload, no save) and uses the row count to choose between continuing
    ''' this wave and loading a new one.
    ''' </summary>
    Private Sub LoadDonePicking(ByVal ClosedWithoutFinishing As Boolean)
        'display what they should pick next
        'if ClosedWithoutFinishing is true, then set label to "Load another wave?"

        LoadPanel(Panels.donePicking)

        Me.pnlDonePicking_pnlChangeWarehouses.Visible = False
        Me.lblDonePicking_PickCartTotesMessage.Text = String.Empty

        ' FinishWave passes Not PerformEndActions here, so a wave left unfinished with the No
        ' answer lands in this branch.
        If ClosedWithoutFinishing = True Then
            DonePickingNextStep = DonePickingNextStepTypes.ClosedWithoutFinishing
            Me.lblDonePicking_NextQuestion.Text = "Load another wave?"
        Else
            Dim rr As DataResult = Nothing
            If bRequireLocationID = True Then
                rr = oSupport.WavePick_Retrieve_AtLocation(Me.drTask_TaskGUID, Me.BinZoneIds, Me.PickCartWarehouseLocationID, False, Me.LocationID, False)
            Else
                rr = oSupport.WavePick_Retrieve(Me.drTask_TaskGUID, Me.BinZoneIds, Me.PickCartWarehouseLocationID, False, False)
            End If

            If String.IsNullOrEmpty(rr.message) = False Then
                ' Messages starting with "no orders" or "no inventory" (any case) just mean
                ' nothing is left, so they are not shown and fall through to the row-count check.
                If rr.message.ToLower.StartsWith("no orders") = False AndAlso rr.message.ToLower.StartsWith("no inventory") = False Then
                    If rr.bIsError = True Then
                        PlayBadSound()
                    End If
                    MsgBox(rr.message)
                    ' A server error abandons the done-picking panel and returns to wave loading,
                    ' without finishing the wave again.
                    If rr.bIsError = True Then
                        FinishWave(False, FinishWaveNextStepType.Load_LoadWave)
                        Exit Sub
                    End If
                End If
            End If

            If rr.ds.Tables(0).Rows.Count > 0 Then
                DonePickingNextStep = DonePickingNextStepTypes.NextForCurrentWave
                Me.lblDonePicking_NextQuestion.Text = "There is more to pick for this wave. Would you like to continue picking this wave?"
            Else
                DonePickingNextStep = DonePickingNextStepTypes.LoadNewWave
                Me.lblDonePicking_NextQuestion.Text = "This wave is completed. Would you like to pick another wave?"
            End If
        End If

        ' A negative pick cart location means no cart is in use, so the cart step is skipped and
        ' the next-step controls show at once; otherwise the next panel stays hidden while the
        ' cart panel is shown.
        If Me.PickCartWarehouseLocationID < 0 Then
            Me.pnlDonePicking_PickCart.Visible = False
            DonePicking_AfterPickCartChanges()
        Else
            Me.pnlDonePicking_pnlNext.Visible = False
            Me.pnlDonePicking_PickCart.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Final step of the done-picking panel: reveals the next-step controls and offers a warehouse
    ''' change only when the location was chosen by the user.
    ''' </summary>
    Private Sub DonePicking_AfterPickCartChanges()
        If Me.bUserDefinedLocationID = True Then
            Me.pnlDonePicking_pnlChangeWarehouses.Visible = True
        Else
            Me.pnlDonePicking_pnlChangeWarehouses.Visible = False
        End If

        Me.pnlDonePicking_pnlNext.Visible = True
    End Sub

    ''' <summary>
    ''' Escape and the top menu's Done both go through UserActionFinishWave, so their behaviour
    ''' depends on the current panel.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        UserActionFinishWave()
    End Sub

    Private Sub menTop_Done() Handles menTop.Done
        UserActionFinishWave()
    End Sub

    ''' <summary>
    ''' Runs the client and then location picker dialogs only when no positive LocationID is set
    ''' yet. Each pass counts as one attempt whether or not it succeeds, and the loop stops after
    ''' three. For example, cancelling twice and then choosing a location on the third pass sets
    ''' LocationID.
    ''' </summary>
    Public Sub RequestLocation()
        'when tagged in the system, task occurs at an inventory location in a specific warehouse
        'when task NOT tagged, user is to choose warehouse.

        Dim [continue] As Boolean = Me.LocationID <= 0
        Dim i As Integer = 0
        While [continue] = True
            'request client and location ID (if not correctly selects)
            'determine client
            Dim choice As frmDynamicInput = New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
            choice.ShowDialog()
            If choice.DialogResult = Windows.Forms.DialogResult.OK Then

                'determine location
                Dim chooseLocation As frmDynamicInput = New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                chooseLocation.ClientID = Convert.ToInt32(choice.DynamicInputValue)
                chooseLocation.ShowDialog()
                If chooseLocation.DialogResult = Windows.Forms.DialogResult.OK Then
                    Me.LocationID = Convert.ToInt32(chooseLocation.DynamicInputValue)
                    [continue] = False
                End If
            End If

            i += 1
            If i = 3 Then
                [continue] = False
            End If
        End While

        ' After three failed attempts LocationID is still 0 or less, so the form is closed without
        ' finishing any wave.
        If Me.LocationID <= 0 Then
            MsgBox("Error selecting warehouse client and location")
            FinishWave(False, FinishWaveNextStepType.Close)
        End If
    End Sub

    ''' <summary>
    ''' Packs the current task, zones, cart location and LocationID into a retrieve request, always
    ''' asking the server to save the current pick.
    ''' </summary>
    Private Function GetRetrieveWaveInput(ByVal bReloadCurrent As Boolean) As WELMETEC_Support.WavePickRetrieveInput
        Dim r As New WELMETEC_Support.WavePickRetrieveInput
        r.TaskGUID = Me.drTask_TaskGUID
        r.BinZoneIds = Me.BinZoneIds
        r.PickCartWarehouseLocationID = Me.PickCartWarehouseLocationID
        r.bReloadCurrent = bReloadCurrent
        r.LocationID = Me.LocationID
        r.bSaveWavePickCurrent = True

        Return r
    End Function

    ''' <summary>
    ''' Loads the next lines to pick into the grid, or ends the wave when nothing is left. A caller
    ''' may pass an already fetched result; otherwise one is fetched through the ExcludeTable2
    ''' variants with saving turned on.
    ''' </summary>
    Public Sub RetrieveWave(ByVal bReloadCurrent As Boolean, ByVal bInitialLoad As Boolean, Optional ByVal retrieveWaveResult As DataResult = Nothing)
        Try
            If retrieveWaveResult Is Nothing Then
                If bRequireLocationID = True Then
                    retrieveWaveResult = oSupport.WavePick_Retrieve_AtLocation_ExcludeTable2(Me.drTask_TaskGUID, Me.BinZoneIds, Me.PickCartWarehouseLocationID, bReloadCurrent, Me.LocationID, True)
                Else
                    retrieveWaveResult = oSupport.WavePick_Retrieve_ExcludeTable2(Me.drTask_TaskGUID, Me.BinZoneIds, Me.PickCartWarehouseLocationID, bReloadCurrent, True)
                End If
            End If

            If String.IsNullOrEmpty(retrieveWaveResult.message) = False Then
                Dim bEverythingPicked As Boolean = False

                ' Unlike LoadDonePicking, these prefix checks are case-sensitive.
                If retrieveWaveResult.message.StartsWith("No inventory") = True Then
                    'everything is picked. tell them
                    bEverythingPicked = True
                ElseIf retrieveWaveResult.message.StartsWith("No orders") = True Then
                    bEverythingPicked = True
                ElseIf retrieveWaveResult.message = "Everything has been picked." Then
                    bEverythingPicked = True
                End If

                If retrieveWaveResult.bIsError = True Then
                    PlayBadSound()
                End If
                ' "All picked" messages are not shown here; the done-picking or load-wave screen
                ' reports the outcome instead.
                If retrieveWaveResult.bIsError = True OrElse bEverythingPicked = False Then
                    MsgBox(retrieveWaveResult.message)
                End If

                ' Example: bReloadCurrent True with "No orders…" and no error gives
                ' FinishWave(True, DonePicking), which finishes the wave on the server and then
                ' shows the done-picking panel. An error that is not "all picked" gives
                ' FinishWave(False, Load_LoadWave).
                If retrieveWaveResult.bIsError = True OrElse bEverythingPicked = True Then
                    Dim fw As FinishWaveNextStepType = FinishWaveNextStepType.Load_LoadWave
                    If bEverythingPicked = True Then

                        If bReloadCurrent = True Then
                            'went to pick next. result = everything picked. they dont have anything left in the queue
                            'finish current pick
                            fw = FinishWaveNextStepType.DonePicking
                        Else
                            'user clicked load next wave from currnet. there are no more tasks left
                            'basically, just show message to user that it is all done.
                            'have the user go back to select tasks and not go to the top of the queue.
                            fw = FinishWaveNextStepType.Load_LoadWave
                        End If
                    Else
                        'bEverythingPicked = False & retrieveWaveResult.bIsError = True
                        'basically, show error message user and take them back to select task
                    End If

                    FinishWave(bEverythingPicked, fw)
                    Exit Sub
                End If
            End If

            dsWavePick = retrieveWaveResult.ds
            ' Expected values for the guided panel are loaded from the new dataset before the grid
            ' is bound to it.
            WavePickGuided_LoadExpectedValues()

            dgWavePick.DataSource = dsWavePick.Tables(0)
            btnWavePick_Save.Focus()
            currentGridFilterFormat = gridFilterFormatType.BinAndPart 'set this so that the filter wont execute
            WavePickFilterFormatGrid(gridFilterFormatType.None)
            LoadWavePick(bInitialLoad)
        Catch ex As Exception
            ' Any failure is logged, shown, and sends the user back to wave loading.
            LogError(ex, True, True, "Error loading wave to pick: ")
        End Try
    End Sub

    ''' <summary>
    ''' Both pick panels ask the same question. Yes finishes the wave and shows the done-picking
    ''' choices; No leaves it unfinished and asks to load another wave; Cancel keeps picking. The
    ''' info panel returns to the pick view, and any other panel leaves the queue, if one was
    ''' chosen, and closes.
    ''' </summary>
    Public Sub UserActionFinishWave()
        Select Case CurrentPanel()
            Case Panels.wavePickGuided
                Dim r As MsgBoxResult = MsgBox("Would you like to mark what you are currently picking as complete?", MsgBoxStyle.YesNoCancel)
                Select Case r
                    Case MsgBoxResult.Yes
                        FinishWave(True, FinishWaveNextStepType.DonePicking)
                    Case MsgBoxResult.No
                        FinishWave(False, FinishWaveNextStepType.DonePicking)
                    Case Else
                        'do nothing
                End Select
            Case Panels.wavePick
                Dim r As MsgBoxResult = MsgBox("Would you like to mark what you are currently picking as complete?", MsgBoxStyle.YesNoCancel)
                Select Case r
                    Case MsgBoxResult.Yes
                        FinishWave(True, FinishWaveNextStepType.DonePicking)
                    Case MsgBoxResult.No
                        FinishWave(False, FinishWaveNextStepType.DonePicking)
                    Case Else
                        'do nothing
                End Select
            Case Panels.waveInfo
                LoadWavePick(False)
            Case Else
                If Me.bLetUserChooseQueue = True Then
                    ExitQueue(melviRel.UserName, QueueName)
                End If
                FinishWave(False, FinishWaveNextStepType.Close)
        End Select
    End Sub

    ''' <summary>
    ''' Single exit point for a wave. PerformEndActions marks the wave finished on the server,
    ''' clears the entry boxes and may print the label. The first Select then clears state, and the
    ''' second Select moves the user on. DonePicking keeps all task state, NextForCurrentWave drops
    ''' only the current pick row, and Close and Load_LoadWave also drop the task and zone list.
    ''' </summary>
    Public Sub FinishWave(ByVal PerformEndActions As Boolean, ByVal FinishWaveNextStep As FinishWaveNextStepType, Optional ByVal Load_LoadWave_CheckForCurrent As Boolean = False)
        If PerformEndActions = True Then
            Try
                Dim rr As DataResult = Nothing
                If bRequireLocationID = True Then
                    rr = oSupport.WavePick_FinishAtLocation(Me.drTask_TaskGUID, Me.LocationID)
                Else
                    rr = oSupport.WavePick_Finish(Me.drTask_TaskGUID)
                End If

                If String.IsNullOrEmpty(rr.message) = False Then
                    If rr.bIsError = True Then
                        PlayBadSound()
                    End If
                    MsgBox(rr.message)
                End If

                Me.txtWavePick_Bin.Text = String.Empty
                Me.txtWavePick_Part.Text = String.Empty
                Me.txtWavePick_Qty.Text = String.Empty
                Me.txtWavePick_Tote.Text = String.Empty

                If bWavePickPromptToPrintLabelAtEnd = True Then
                    Dim PrintNow As MsgBoxResult = MsgBox("Would you like to print the wave label?", MsgBoxStyle.YesNo)
                    If PrintNow = MsgBoxResult.Yes Then
                        PrintWaveLabel(Convert.ToString(Me.drTask_TaskGUID))
                    End If
                End If
            Catch ex As Exception
                ' bFinishWave is False here because LogError would otherwise call back into
                ' FinishWave.
                LogError(ex, True, False, "Error marking the wave as finished: ")
            End Try
        End If

        ClearWavePickMessage(False)

        Select Case FinishWaveNextStep
            Case FinishWaveNextStepType.DonePicking
            Case FinishWaveNextStepType.NextForCurrentWave
                Me.drCurrentWavePick = Nothing
            Case Else
                Me.drTask = Nothing
                Me.BinZoneIds = String.Empty
                Me.drCurrentWavePick = Nothing
        End Select

        Select Case FinishWaveNextStep
            Case FinishWaveNextStepType.Close
                ' When the user picks queues and a queue name is still set, Close returns to the
                ' load-wave panel instead of closing the form.
                If bLetUserChooseQueue = False Then
                    Me.Close()
                Else
                    If String.IsNullOrEmpty(QueueName) = True Then
                        Me.Close()
                    Else
                        LoadPanel(Panels.loadWave)
                    End If
                End If
            Case FinishWaveNextStepType.DonePicking
                LoadDonePicking(Not PerformEndActions)
            Case FinishWaveNextStepType.Load_LoadWave
                Load_LoadWave(Load_LoadWave_CheckForCurrent)
            Case FinishWaveNextStepType.NextForCurrentWave
                ' NextForCurrentWave keeps drTask, so its name can be put back in the wave number
                ' box and reloaded.
                Me.txtLoadWave_WaveNumber.Text = Me.drTask_TaskName
                LoadWave()
        End Select
    End Sub

    Public Sub PlayBadSound()
        SystemUtil.PlaySound(BAD_SOUND)
    End Sub
    Public Sub PlayGoodSound()
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

    ''' <summary>
    ''' Records an exception with device identity, optionally shows it, and can send the user back
    ''' to wave loading.
    ''' </summary>
    Public Sub LogError(ByVal ex As Exception, ByVal bShowMsgBox As Boolean, ByVal bFinishWave As Boolean, Optional ByVal ErrorPrefix As String = vbNullString)
        PlayBadSound()

        Dim host As String = String.Empty
        ' The host and device lookups swallow their own failures, so an error can still be logged
        ' with empty host or UID values.
        Try
            host = WS.GetHost
        Catch
        End Try

        Dim UID As String = String.Empty
        Try
            Dim Serial As String = ""
            Dim Description As String = ""
            Dim Carrier As String = ""
            Dim PhoneNumber As String = ""
            Dim SignalStrength As String = ""

            UID = SystemUtil.GetDeviceUID(Serial, Description, Carrier, PhoneNumber, SignalStrength)
        Catch
        End Try

        If ErrorPrefix Is Nothing Then
            ErrorPrefix = String.Empty
        End If

        Dim se As New WELMETEC_Diagnostics.[Error]

        ' Prefix, message and stack trace are joined with ";" and passed as a character array.
        se.LogError("CE Device", "Wave Pick", UID, host, ex.GetType.ToString, Convert.ToString(ErrorPrefix & ex.Message & ";" & ex.StackTrace).ToCharArray)

        If bShowMsgBox = True Then
            MsgBox(ErrorPrefix & ex.Message)
        End If

        If bFinishWave = True Then
            FinishWave(False, FinishWaveNextStepType.Load_LoadWave)
        End If
    End Sub

    ''' <summary>
    ''' LastSetToWait makes these calls idempotent: repeated SetWaitCursor calls do nothing until
    ''' SetDefaultCursor resets the flag, and the reverse also holds.
    ''' </summary>
    Public Sub SetWaitCursor()
        If Me.LastSetToWait = False Then
            Cursor.Current = Cursors.WaitCursor
            Me.LastSetToWait = True
        End If
    End Sub
    Public Sub SetDefaultCursor()
        If Me.LastSetToWait = True Then
            Cursor.Current = Cursors.Default
            Me.LastSetToWait = False
        End If
    End Sub

    ''' <summary>
    ''' Looks up a wave by its name and prints the label for the GUID in the first returned row.
    ''' </summary>
    Public Sub PrintWaveLabelByName(ByVal WaveNumber As String)
        Dim r As DataResult = oSupport.WavePick_GetByName(WaveNumber)
        If r.bIsError = True Then
            PlayBadSound()
            MsgBox(r.message)
            Exit Sub
        End If

        Dim TaskGUID As String = Convert.ToString(r.ds.Tables(0).Rows(0)("GUID"))
        PrintWaveLabel(TaskGUID)
    End Sub

    Public Sub PrintWaveLabel(ByVal TaskGUID As String)
        If String.IsNullOrEmpty(TaskGUID) = True Then
            MsgBox("Error printing wave label")
            Exit Sub
        End If

        Dim oLabelPrint As New cPrint(SystemConstants.PrinterIP)
        Dim label As String = oLabelPrint.GenericParameterTemplate("WavePickLabel", "@TaskGUID", TaskGUID)
        oLabelPrint.PrintLabel(oLabelPrint.PORT_PRINT_ADDRESS, label, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
    End Sub

    ''' <summary>
    ''' Shows the attribute viewer for the current task and disposes it once the modal dialog
    ''' closes.
    ''' </summary>
    Private Sub btnWavePickAttribute_Viewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickAttribute_Viewer.Click
        Dim frm As New frmAttributeViewer
        frm.WavePick_Load_Values(Me.drTask_TaskGUID, Me.drTask_TaskName)
        frm.ShowDialog()
        frm.Dispose()
    End Sub

    Private Sub btnAttributeViewer_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttributeViewer_Find.Click
        Dim frm As New frmAttributeFindWave
        frm.ShowDialog()
    End Sub

End Class
