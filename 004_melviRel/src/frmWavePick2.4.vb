' Drives the first stages of a wave-pick session on one form: it reads settings at load, finds or
' resumes a wave, lets the user choose among waves in a grid, and collects the bin zones to pick.
' Each stage is a panel held in PanelDictionary, and LoadPanel hides every panel before it shows
' the requested one, so stages replace each other rather than stacking. The Load handler sets the
' flags and then calls Load_LoadWave(True), which may go straight to LoadWave or open the
' select-wave grid. LoadWave fills drTask and drCurrentWavePick from oSupport and then hands off
' to LoadPickCarts, RetrieveWave or SelectPickCartNext. Shared fields such as selectWavesMode,
' dtCurrentWaves, dtFindWaves, dtCompletedWaves and BinZoneIds carry state from the stage that
' fills them to the button handlers that read them later.
Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Properties And Methods"
    'Current wavepick record
    Public ReadOnly Property drCurrentWavePick_BinZoneIDs() As String
        Get
            ' Convert.ToString would turn DBNull into an empty string, so checking first lets a
            ' missing zone list come back as Nothing instead of "".
            If drCurrentWavePick("BinZoneIDs") Is DBNull.Value Then
                Return Nothing
            End If
            Return Convert.ToString(drCurrentWavePick("BinZoneIDs"))
        End Get
    End Property
    Public ReadOnly Property drCurrentWavePick_PickCart_WarehouseLocationID() As Integer
        Get
            ' No DBNull check here, so a null cart column makes Convert.ToInt32 throw; LoadWave
            ' reads it only after the user agrees to keep the recorded cart.
            Return Convert.ToInt32(drCurrentWavePick("PickCart_WarehouseLocationID"))
        End Get
    End Property
    Public ReadOnly Property drCurrentWavePick_TaskName() As String
        Get
            Return Convert.ToString(drCurrentWavePick("TaskName"))
        End Get
    End Property


    'Panels
    Public Sub HideAllPanels()
        Dim p As Panel
        ' Null entries in PanelDictionary are skipped, so a stage with no panel assigned does not
        ' break hiding.
        For Each p In PanelDictionary.Values
            If Not p Is Nothing Then p.Visible = False
        Next
    End Sub
    ''' <summary>
    ''' Every panel is moved and resized to the shared PanelPoint and PanelSize, so all stages
    ''' appear in the same spot whatever their designer layout; a key missing from PanelDictionary
    ''' makes the indexer throw KeyNotFoundException.
    ''' </summary>
    Public Sub LoadPanel(ByVal panel As frmWavePick2.Panels)
        Me.HideAllPanels()
        Dim p As Panel = PanelDictionary(panel)
        If Not p Is Nothing Then
            p.Location = PanelPoint
            p.Size = PanelSize
            p.Visible = True
        End If
    End Sub
    ''' <summary>
    ''' Returns the key of the first visible panel in dictionary order, or Panels.none when none is
    ''' visible; since LoadPanel hides the others first, normally at most one can match.
    ''' </summary>
    Public Function CurrentPanel() As frmWavePick2.Panels
        For Each de As KeyValuePair(Of frmWavePick2.Panels, Panel) In PanelDictionary
            If Not de.Value Is Nothing AndAlso de.Value.Visible Then Return de.Key
        Next
        Return frmWavePick2.Panels.none
    End Function
#End Region

    ''' <summary>
    ''' Settings are read before Load_LoadWave runs at the end, because that call already depends on
    ''' bLetUserChooseQueue and bRequireLocationID.
    ''' </summary>
    Private Sub frmWavePick2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Get form controls original text to restore later if neccessary
        OriginalText_lblSelectPickCart_TotesCountQuestion = lblSelectPickCart_TotesCountQuestion.Text

        ' Any exception here, such as a missing setting whose ToLower fails, is swallowed and
        ' bALLOW_PICK_TO_CONTAINER keeps its prior value; only "true" in any letter case turns it
        ' on.
        Try
            If modCommonVariables.Settings("ALLOW_PICK_TO_CONTAINER").ToLower = "true" Then
                bALLOW_PICK_TO_CONTAINER = True
            End If
        Catch ex As Exception
        End Try
        Dim enforceQueueAssignment As String = modCommonVariables.Settings.Item("EnforceQueueAssignment")
        ' Empty text, "false" and "False" map to False; any other text, for example "FALSE" or
        ' "no", falls to the Else branch and becomes True.
        If String.IsNullOrEmpty(enforceQueueAssignment) Or enforceQueueAssignment = "False".ToLower Or enforceQueueAssignment = "False" Then
            enforceQueueAssignment = False.ToString
        Else
            enforceQueueAssignment = True.ToString
        End If
        ' bLetUserChooseQueue holds the EnforceQueueAssignment result; when True, typing a wave
        ' number and Open are disabled and Find becomes "Change Queue", while Load_LoadWave and
        ' LoadNextWave take waves from the queue instead.
        bLetUserChooseQueue = Convert.ToBoolean(enforceQueueAssignment)
        If bLetUserChooseQueue = True Then
            btnLoadWave_Open.Enabled = False
            btnLoadWave_Open.Visible = True
            txtLoadWave_WaveNumber.Enabled = False
            btnLoadWave_Find.Text = "Change Queue"
        End If

        'Adds the ability to override require carton rule.
        Dim strRequireCarton As String = modCommonVariables.Settings.Item("REQUIRE_CARTON")
        ' Blank settings default to "False"; Convert.ToBoolean accepts only true/false text in any
        ' case, so a value like "1" or "yes" throws FormatException, which this handler does not
        ' catch.
        If String.IsNullOrEmpty(strRequireCarton) Then
            strRequireCarton = False.ToString
        End If
        bRequireCarton = Convert.ToBoolean(strRequireCarton)

        'Defaulted to false
        Dim strSkipLocationScan As String = modCommonVariables.Settings.Item("PICK_ITEM_WITH_PART_SCAN")
        If String.IsNullOrEmpty(strSkipLocationScan) Then
            strSkipLocationScan = False.ToString
        End If
        bPICK_ITEM_WITH_PART_SCAN = Convert.ToBoolean(strSkipLocationScan)

        'Defaulted to True
        Dim loadPartXrefsModeSetting As String = modCommonVariables.Settings.Item("LOAD_PART_XREF")
        If String.IsNullOrEmpty(loadPartXrefsModeSetting) Then
            ' Unlike the neighbouring flags, LOAD_PART_XREF defaults to True when blank.
            loadPartXrefsModeSetting = True.ToString
        End If
        bLOAD_PART_XREF = Convert.ToBoolean(loadPartXrefsModeSetting)

        'Scan Tote
        Dim strScanTote As String = modCommonVariables.Settings.Item("WavePickScanTote")
        If String.IsNullOrEmpty(strScanTote) Then
            strScanTote = False.ToString
        End If
        bWavePickScanTote = Convert.ToBoolean(strScanTote)

        'Guided Mode
        bWavePickGuided = modCommonVariables.Settings.GetAsBoolean("WavePickGuided", True)

        'PickItemWithPartScanUoM
        Dim strPickItemWithPartScanUoM As String = modCommonVariables.Settings.Item("PickItemWithPartScanUoM")
        If String.IsNullOrEmpty(strPickItemWithPartScanUoM) Then
            strPickItemWithPartScanUoM = False.ToString
        End If
        bPickItemWithPartScanUoM = Convert.ToBoolean(strPickItemWithPartScanUoM)

        'Defaulted to false
        Dim strPickLotWithLotScan As String = modCommonVariables.Settings.Item("PickLotWithLotScan")
        If String.IsNullOrEmpty(strPickLotWithLotScan) Then
            strPickLotWithLotScan = False.ToString
        End If
        bPickLotWithLotScan = Convert.ToBoolean(strPickLotWithLotScan)

        'WavePickSkipPartScan
        Dim strWavePickSkipPartScan As String = modCommonVariables.Settings.Item("WavePickSkipPartScan")
        If String.IsNullOrEmpty(strWavePickSkipPartScan) Then
            strWavePickSkipPartScan = False.ToString
        End If
        bSkipPartScan = Convert.ToBoolean(strWavePickSkipPartScan)

        'WavePickSkipPickCarts
        Dim strWavePickSkipPickCarts As String = modCommonVariables.Settings.Item("WavePickSkipPickCarts")
        If String.IsNullOrEmpty(strWavePickSkipPickCarts) Then
            strWavePickSkipPickCarts = False.ToString
        End If
        bSkipPickCarts = Convert.ToBoolean(strWavePickSkipPickCarts)

        'WavePickPromptToPrintLabelAtStart
        bWavePickPromptToPrintLabelAtStart = modCommonVariables.Settings.GetAsBoolean("WavePickPromptToPrintLabelAtStart", False)

        'WavePickPromptToPrintLabelAtEnd
        bWavePickPromptToPrintLabelAtEnd = modCommonVariables.Settings.GetAsBoolean("WavePickPromptToPrintLabelAtEnd", False)

        'WavePickBinFieldsToHide
        WavePickBinFieldsToHide = modCommonVariables.Settings.Item("WavePickBinFieldsToHide")

        'WavePickPartFieldsToHide
        WavePickPartFieldsToHide = modCommonVariables.Settings.Item("WavePickPartFieldsToHide")

        'Init
        WavePick_KeptColumnWidths = New Dictionary(Of String, Integer)
        ' These dictionaries start empty each time the form loads, so any widths stored in them
        ' last only for this form instance.
        WavePick_KeptColumnWidthsTote = New Dictionary(Of String, Integer)
        SelectWave_KeptColumnWidths = New Dictionary(Of String, Integer)
        ' Hiding every panel here means no stage is shown until Load_LoadWave or a later step
        ' picks one.
        HideAllPanels()

        'Format window
        SystemUtil.FormatWindow(Me)

        'Draw refresh images
        pbWavePick_Refresh.Image = Common.DrawRefresh()
        pbWavePickGuided_BinButtons_Refresh.Image = Common.DrawRefresh()

        'Get location restriction
        If modCommonVariables.Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            ' Once this is set, every wave lookup below switches to the AtLocation variants that
            ' take LocationID.
            bRequireLocationID = True

            'Do we have a locationID yet? If so get it.
            Dim bNoUserLocation As Boolean = True
            ' Rows(0) assumes the active user table has at least one row; with none it throws
            ' before the location is read.
            If Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                LocationID = Convert.ToInt32(modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                bNoUserLocation = False
            End If

            'Request Location
            If bNoUserLocation Then
                ' With no location on the user record, the flag marks that LocationID comes from
                ' RequestLocation instead.
                bUserDefinedLocationID = True
                RequestLocation()
            End If
        End If

        ' True asks Load_LoadWave to look for an unfinished wave before showing the plain load
        ' panel.
        Load_LoadWave(True)
    End Sub

#Region "Load Wave"
    Private Sub txtLoadWave_WaveNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLoadWave_WaveNumber.KeyPress
        ' Marking the key handled keeps the Enter character out of the text box; this path calls
        ' LoadWave without the wait-cursor calls the buttons use.
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            LoadWave()
        End If
    End Sub
    Private Sub btnLoadWave_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadWave_Open.Click
        SetWaitCursor()
        LoadWave()
        SetDefaultCursor()
    End Sub
    Private Sub btnLoadWave_Next_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadWave_Next.Click
        SetWaitCursor()
        LoadNextWave()
        SetDefaultCursor()
    End Sub
    Private Sub btnLoadWave_Find_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadWave_Find.Click
        ' In queue mode the Find button opens the queue selection dialog seeded with the current
        ' QueueID instead of listing waves.
        If bLetUserChooseQueue Then
            Dim frmChangeQueue As New frmDynamicInput("Queue Selection", "Select A Queue", True, frmDynamicInput.InputMode.QueueSelection, QueueID, Nothing)
            frmChangeQueue.frmCaller = Me
            frmChangeQueue.ShowDialog()
        Else
            SetWaitCursor()
            FindWave()
            SetDefaultCursor()
        End If
    End Sub
    Private Sub btnCompletedWaves_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLoadWave_CompletedWaves.Click
        SetWaitCursor()
        CompletedWaves()
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' With checkForCurrent False, as from the select-wave Cancel button, only the load panel is
    ''' shown. With True, queue mode takes the next queued wave and leaves without calling
    ''' LoadPanel; otherwise it looks up the user's unfinished waves and may resume one.
    ''' </summary>
    Private Sub Load_LoadWave(ByVal checkForCurrent As Boolean)
        If checkForCurrent Then
            Dim oDataResult As WELMETEC_Support.DataResult = Nothing
            'Get this users wave, if there is one
            If bLetUserChooseQueue Then
                Try
                    ' Queues_NewWaveOnly's result goes straight into the wave box; if it is blank,
                    ' LoadWave reports "No valid waves left in queue." Exceptions are logged
                    ' rather than shown as a bad wave number.
                    Dim strNewWave = oSupport.Queues_NewWaveOnly(UserName, QueueName)
                    txtLoadWave_WaveNumber.Text = strNewWave
                    LoadWave()
                Catch ex As Exception
                    LogError(ex, True, False, "Error loading a new wave.")
                End Try
                Exit Sub
            Else
                If bRequireLocationID Then
                    oDataResult = oSupport.WavePick_CurrentAtLocation(LocationID)
                Else
                    oDataResult = oSupport.WavePick_Current()
                End If
            End If
            ' A non-error message is not shown on this path; an error ends the wave with the Close
            ' next step and returns without showing any panel.
            If Not String.IsNullOrEmpty(oDataResult.message) Then
                If oDataResult.bIsError Then
                    PlayBadSound()
                End If
                If oDataResult.bIsError Then
                    FinishWave(False, FinishWaveNextStepType.Close, False)
                    Exit Sub
                End If
            End If
            ' The count of unfinished waves chooses the path: 1 asks to resume it by name, 2 or
            ' more offer the grid (for 3 rows the prompt reads "3 waves found unfinished"), and 0
            ' or a No answer falls through to the load panel.
            If oDataResult.ds.Tables(0).Rows.Count > 0 Then
                If oDataResult.ds.Tables(0).Rows.Count = 1 Then
                    ' The row is stored before the prompt so drCurrentWavePick_TaskName can read
                    ' it; clearing it on No keeps a later LoadWave from treating the wave as
                    ' resumed.
                    drCurrentWavePick = oDataResult.ds.Tables(0).Rows(0)
                    'Prompt to continue
                    Dim response As MsgBoxResult = MsgBox(String.Format("The wave with name ""{0}"" was not finished. Would you like to continue it?", drCurrentWavePick_TaskName), MsgBoxStyle.YesNo)
                    If response = MsgBoxResult.No Then
                        drCurrentWavePick = Nothing
                    Else
                        txtLoadWave_WaveNumber.Text = drCurrentWavePick_TaskName
                        LoadWave()
                        Exit Sub
                    End If
                Else
                    'Prompt to continue
                    Dim response As MsgBoxResult = MsgBox(String.Format("{0} waves found unfinished. Would you like to continue one of them?", oDataResult.ds.Tables(0).Rows.Count), MsgBoxStyle.YesNo)
                    If response = MsgBoxResult.Yes Then
                        selectWavesMode = SelectWavesModeType.ChooseCurrent
                        ' The table is kept in dtCurrentWaves so the Open and Print handlers can
                        ' map the chosen grid row back to its DataRow.
                        dtCurrentWaves = oDataResult.ds.Tables(0)
                        dgSelectWave_Waves.DataSource = dtCurrentWaves
                        If bRequireLocationID Then
                            SystemUtil.FormatDatagrid2("WavePick2_CurrentWavesAtLocation", "Table|TaskName:Name:40,UnfinishedOrderCountAtLocation:At Your Location:80,UnfinishedOrderCount:Total Unfinished:80", dgSelectWave_Waves, New ArrayList, -1, dtCurrentWaves.TableName, Nothing, Nothing)
                        Else
                            SystemUtil.FormatDatagrid2("WavePick2_CurrentWaves", "Table|TaskName:Name:75,UnfinishedOrderCount:Total Unfinished:125", dgSelectWave_Waves, New ArrayList, -1, dtCurrentWaves.TableName, Nothing, Nothing)
                        End If
                        LoadSelectWave()
                        Exit Sub
                    End If
                End If
            End If
        End If
        LoadPanel(Panels.loadWave)
        txtLoadWave_WaveNumber.Focus()
        txtLoadWave_WaveNumber.SelectAll()
    End Sub
    ''' <summary>
    ''' Flow: check the wave box, fetch the task by name into drTask, find any pick already started
    ''' on it, then resume it with RetrieveWave, go to pick-cart selection, or skip carts through
    ''' SelectPickCartNext.
    ''' </summary>
    Private Sub LoadWave()
        'Standard checks
        If String.IsNullOrEmpty(Trim(txtLoadWave_WaveNumber.Text)) Then
            PlayBadSound()
            If bLetUserChooseQueue Then
                ' An empty box in queue mode means Queues_NewWaveOnly returned nothing, so the
                ' message speaks of the queue and not of a typed number.
                MsgBox("No valid waves left in queue.")
            Else
                MsgBox("Invalid wave number!")
            End If
            Exit Sub
        End If
        Try
            'Load the wavepick task
            Dim oDataResult As WELMETEC_Support.DataResult = oSupport.WavePick_GetByName(txtLoadWave_WaveNumber.Text)
            ' Any message is shown; only an error clears drCurrentWavePick and returns focus to
            ' the wave box so the user can try again.
            If Not String.IsNullOrEmpty(oDataResult.message) Then
                If oDataResult.bIsError Then
                    PlayBadSound()
                End If
                MsgBox(oDataResult.message)
                If oDataResult.bIsError Then
                    drCurrentWavePick = Nothing
                    txtLoadWave_WaveNumber.Focus()
                    txtLoadWave_WaveNumber.SelectAll()
                    Exit Sub
                End If
            End If
            ' Only the first row is used; an empty result makes Rows(0) throw, which the Catch
            ' below logs.
            drTask = oDataResult.ds.Tables(0).Rows(0)

            'If no current wave found (user is not working on it), then get it with task_guid explicitly
            If drCurrentWavePick Is Nothing Then
                ' When the user did not pick a wave to resume, a started pick is looked up by task
                ' GUID, so a wave typed by name that is already in progress still resumes.
                Dim oDataResult2 As WELMETEC_Support.DataResult = Nothing
                If bRequireLocationID Then
                    oDataResult2 = oSupport.WavePick_CurrentAtLocation3(LocationID, drTask_TaskGUID)
                Else
                    oDataResult2 = oSupport.WavePick_Current3(drTask_TaskGUID)
                End If
                If Not String.IsNullOrEmpty(oDataResult2.message) Then
                    If oDataResult2.bIsError Then
                        PlayBadSound()
                    End If
                    MsgBox(oDataResult2.message)
                    If oDataResult2.bIsError Then
                        ' An error here ends the wave with Load_LoadWave as the next step, which
                        ' brings back the load panel.
                        FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
                        Exit Sub
                    End If
                End If
                If oDataResult2.ds.Tables(0).Rows.Count > 0 Then
                    drCurrentWavePick = oDataResult2.ds.Tables(0).Rows(0)
                End If
            End If

            'Was there a wave already started
            If Not drCurrentWavePick Is Nothing Then
                'Get the BinZoneIDs
                BinZoneIds = drCurrentWavePick_BinZoneIDs

                'Did they start the wave on a cart _or_ is this a SkipPickCarts queue?
                If (drTask_AcrossTotes_WavePickingSplitMethodID > 0) OrElse (Not bSkipPickCarts) Then
                    'Prompt
                    Select Case MsgBox(String.Format("You have already started picking this wave. Would you like to continue to use the pick cart ""{0}""?", drCurrentWavePick_PickCartName), MsgBoxStyle.YesNoCancel)
                        ' Yes reuses the recorded cart and resumes the wave; Cancel ends it and
                        ' goes back to the load panel.
                        Case MsgBoxResult.Yes
                            PickCartWarehouseLocationID = drCurrentWavePick_PickCart_WarehouseLocationID
                            RetrieveWave(True, True, Nothing)
                            Exit Sub
                        ' No has no body, so control drops to the block after the If and a cart is
                        ' chosen as for a fresh wave.
                        Case MsgBoxResult.No
                        Case MsgBoxResult.Cancel
                            FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
                            Exit Sub
                    End Select
                Else
                    'Not AcrossTotes and bSkipPickCarts
                    PickCartWarehouseLocationID = -1

                    'Next
                    SelectPickCartNext()
                    Exit Sub
                End If
            End If

            'Continue
            If (drTask_AcrossTotes_WavePickingSplitMethodID > 0) OrElse (Not bSkipPickCarts) Then
                ' A cart is required when the task has a split method above 0 or carts are not
                ' skipped; for example, split method 0 with bSkipPickCarts True skips carts, while
                ' split method 2 needs a cart even with skipping on.
                LoadPickCarts()
            Else
                PickCartWarehouseLocationID = -1
                SelectPickCartNext()
            End If
        Catch ex As Exception
            ' After logging, focus returns to the wave box so the user can retry without another
            ' click.
            LogError(ex, True, False, "Error loading wave: ")
            txtLoadWave_WaveNumber.Focus()
            txtLoadWave_WaveNumber.SelectAll()
        End Try
    End Sub
    ''' <summary>
    ''' Queue mode repeats the Load_LoadWave queue path; otherwise the first row of the find-waves
    ''' list is loaded, in the order oSupport returns them.
    ''' </summary>
    Private Sub LoadNextWave()
        'Load the next wavepick task
        If bLetUserChooseQueue Then
            Try
                Dim strNewWave = oSupport.Queues_NewWaveOnly(UserName, QueueName)
                txtLoadWave_WaveNumber.Text = strNewWave
                LoadWave()
            Catch ex As Exception
                LogError(ex, True, False, "Error loading a new wave.")
            End Try
            Exit Sub
        Else
            LoadFindWaveDataTable()
        End If
        ' LoadFindWaveDataTable leaves dtFindWaves Nothing for both an empty result and an error,
        ' so this check covers both, and the empty case has already shown its message.
        If Not dtFindWaves Is Nothing Then
            If dtFindWaves.Rows.Count > 0 Then
                txtLoadWave_WaveNumber.Text = Convert.ToString(dtFindWaves.Rows(0)("TaskName"))
                LoadWave()
            End If
        End If
    End Sub
    Private Sub LoadFindWaveDataTable()
        Try
            ' Reset first so a failed or empty lookup never leaves the table from an earlier
            ' search in place.
            dtFindWaves = Nothing
            Dim oDataSet As DataSet = Nothing
            If bRequireLocationID Then
                oDataSet = oSupport.WavePick_FindWavesAtLocation(LocationID)
            Else
                oDataSet = oSupport.WavePick_FindWaves()
            End If
            ' OrElse stops Tables(0) from being read when the DataSet holds no tables; a Nothing
            ' DataSet throws and is logged by the Catch.
            If oDataSet.Tables.Count = 0 OrElse oDataSet.Tables(0).Rows.Count = 0 Then
                PlayBadSound()
                MsgBox("There are no waves available for you.")
            Else
                'Get the table
                dtFindWaves = oDataSet.Tables(0)
            End If
        Catch ex As Exception
            LogError(ex, True, False, "Error loading wave find grid: ")
        End Try
    End Sub
    Private Sub LoadCompletedWavesDataTable()
        Try
            ' Same reset-then-fill pattern as the find list, so a failed lookup leaves
            ' dtCompletedWaves Nothing.
            dtCompletedWaves = Nothing
            Dim oDataSet As DataSet = Nothing
            If bRequireLocationID Then
                oDataSet = oSupport.WavePick_FindCompletedWavesAtLocation(LocationID)
            Else
                oDataSet = oSupport.WavePick_FindCompletedWaves()
            End If
            If oDataSet.Tables.Count = 0 OrElse oDataSet.Tables(0).Rows.Count = 0 Then
                PlayBadSound()
                MsgBox("You have no recent completed waves.")
            Else
                'Get the table
                dtCompletedWaves = oDataSet.Tables(0)
            End If
        Catch ex As Exception
            LogError(ex, True, False, "Error loading completed waves grid: ")
        End Try
    End Sub
    Private Sub FindWave()
        'Load
        LoadFindWaveDataTable()

        'Go?
        If Not dtFindWaves Is Nothing Then
            ' The grid and mode are set only when rows exist, so an empty search leaves the
            ' current panel as it is.
            If dtFindWaves.Rows.Count > 0 Then
                'Go
                selectWavesMode = SelectWavesModeType.FindWave
                dgSelectWave_Waves.DataSource = dtFindWaves
                If bRequireLocationID Then
                    SystemUtil.FormatDatagrid2("WavePick2_FindWavesAtLocation", "Table|TaskName:Name:40,UnfinishedOrderCountAtLocation:At Your Location:95,UnfinishedOrderCount:Total Unfinished:80", dgSelectWave_Waves, New ArrayList, -1, dtFindWaves.TableName, Nothing, Nothing)
                Else
                    SystemUtil.FormatDatagrid2("WavePick2_FindWaves", "Table|TaskName:Name:75,UnfinishedOrderCount:Unfinished Order Count:125", dgSelectWave_Waves, New ArrayList, -1, dtFindWaves.TableName, Nothing, Nothing)
                End If
                LoadSelectWave()
            End If
        End If
    End Sub
    Private Sub CompletedWaves()
        'Load
        LoadCompletedWavesDataTable()

        'Go?
        If Not dtCompletedWaves Is Nothing Then
            If dtCompletedWaves.Rows.Count > 0 Then
                'Go
                selectWavesMode = SelectWavesModeType.CompletedWaves
                dgSelectWave_Waves.DataSource = dtCompletedWaves
                If bRequireLocationID Then
                    SystemUtil.FormatDatagrid2("WavePick2_CompletedWavesAtLocation", "Table|WaveNumber:Wave Number:40,OrderCount:Order Count:95,WaveCompletedDate:Completed Date:80", dgSelectWave_Waves, New ArrayList, -1, dtCompletedWaves.TableName, Nothing, Nothing)
                Else
                    SystemUtil.FormatDatagrid2("WavePick2_CompletedWaves", "Table|WaveNumber:Wave Number:40,OrderCount:Order Count:95,WaveCompletedDate:Completed Date:80", dgSelectWave_Waves, New ArrayList, -1, dtCompletedWaves.TableName, Nothing, Nothing)
                End If
                LoadSelectWave()
            End If
        End If
    End Sub
#End Region

#Region "Select Wave"
    ''' <summary>
    ''' Both modes return to the plain load panel without searching again for unfinished waves.
    ''' </summary>
    Private Sub btnSelectWave_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectWave_Cancel.Click
        If selectWavesMode = SelectWavesModeType.ChooseCurrent Then
            Load_LoadWave(False)
        Else
            Load_LoadWave(False)
        End If
    End Sub
    Private Sub btnSelectWave_Open_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectWave_Open.Click
        SetWaitCursor()
        ' The current cell's row is tried first, then CurrentRowIndex; a negative result in both
        ' means nothing is selected.
        Dim row As Integer = dgSelectWave_Waves.CurrentCell.RowNumber
        If row < 0 Then row = dgSelectWave_Waves.CurrentRowIndex
        If row < 0 Then
            PlayBadSound()
            MsgBox("Please select a cell or row first!")
        Else
            ' In ChooseCurrent mode the chosen row becomes drCurrentWavePick, so LoadWave resumes
            ' it without looking it up again; Open is hidden in CompletedWaves mode, so the Else
            ' branch serves FindWave.
            If selectWavesMode = SelectWavesModeType.ChooseCurrent Then
                drCurrentWavePick = dtCurrentWaves.Rows(row)
                txtLoadWave_WaveNumber.Text = drCurrentWavePick_TaskName
            Else
                txtLoadWave_WaveNumber.Text = Convert.ToString(dtFindWaves.Rows(row)("TaskName"))
            End If
            LoadWave()
        End If
        SetDefaultCursor()
    End Sub
    Private Sub btnSelectWave_Print_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectWave_Print.Click
        SetWaitCursor()
        Dim row As Integer = dgSelectWave_Waves.CurrentCell.RowNumber
        If row < 0 Then row = dgSelectWave_Waves.CurrentRowIndex
        If row < 0 Then
            PlayBadSound()
            MsgBox("Please selct a cell or row first!")
        Else
            Dim strTaskName As String = Nothing
            ' The column depends on the mode: completed waves use WaveNumber, the others TaskName;
            ' a mode matching no case passes Nothing to PrintWaveLabelByName.
            Select Case selectWavesMode
                Case SelectWavesModeType.ChooseCurrent
                    strTaskName = Convert.ToString(dtCurrentWaves.Rows(row)("TaskName"))
                Case SelectWavesModeType.CompletedWaves
                    strTaskName = Convert.ToString(dtCompletedWaves.Rows(row)("WaveNumber"))
                Case SelectWavesModeType.FindWave
                    strTaskName = Convert.ToString(dtFindWaves.Rows(row)("TaskName"))
            End Select
            PrintWaveLabelByName(strTaskName)
        End If
        SetDefaultCursor()
    End Sub
    Private Sub LoadSelectWave()
        ' Completed waves are view-and-print only, so Cancel becomes Back and Open is hidden;
        ' every other mode restores both.
        Select Case selectWavesMode
            Case SelectWavesModeType.CompletedWaves
                btnSelectWave_Cancel.Text = "Back"
                btnSelectWave_Open.Visible = False
            Case Else
                btnSelectWave_Cancel.Text = "Cancel"
                btnSelectWave_Open.Visible = True
        End Select
        LoadPanel(Panels.selectWave)
    End Sub
#End Region

    ''' <summary>
    ''' The panel is shown before the query, so with no zones left the user sees the empty zones
    ''' stage along with the message.
    ''' </summary>
    Public Sub LoadZones()
        LoadPanel(Panels.zones)

        'Load available zones for this wave
        Try
            dtZonesAvailable = oSupport.WavePick_FindAvailableZones(drTask_TaskGUID).Tables(0)
            If dtZonesAvailable.Rows.Count = 0 Then
                PlayBadSound()
                MsgBox("No zones left to choose from.")
            Else
                ' The combo shows Name and holds BinZoneID, but the selected list stores only
                ' names, which is why DoneSelecting looks IDs up again in dtZonesAvailable.
                cbZones_Zone.DataSource = dtZonesAvailable
                cbZones_Zone.ValueMember = "BinZoneID"
                cbZones_Zone.DisplayMember = "Name"
                cbZones_Zone.Focus()
            End If
        Catch ex As Exception
            LogError(ex, True, True, "Error loading zones: ")
        End Try
    End Sub
    Private Sub cbZones_Zone_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cbZones_Zone.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            SetWaitCursor()
            AddZone()
            SetDefaultCursor()
        End If
    End Sub
    Private Sub cbZones_AddZone_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbZones_AddZone.Click
        SetWaitCursor()
        AddZone()
        SetDefaultCursor()
    End Sub
    Private Sub lvZones_SelectedZones_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lvZones_SelectedZones.SelectedIndexChanged
        ' Remove is enabled only while at least one selected zone is highlighted.
        btnZones_RemoveZone.Enabled = (lvZones_SelectedZones.SelectedIndices.Count > 0)
    End Sub
    Private Sub btnZones_RemoveZone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZones_RemoveZone.Click
        SetWaitCursor()
        RemoveZone()
        SetDefaultCursor()
    End Sub
    ''' <summary>
    ''' Builds BinZoneIds as a comma list in list order: zones A (ID 3) and B (ID 7) give "3,7".
    ''' Then oSupport checks that no other user has taken them before moving on.
    ''' </summary>
    Private Sub btnZones_DoneSelecting_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnZones_DoneSelecting.Click
        SetWaitCursor()
        'Standard checks
        If lvZones_SelectedZones.Items.Count = 0 Then
            PlayBadSound()
            MsgBox("Please select at least one zone before continuing")
        Else
            'Get selected binzones
            BinZoneIds = String.Empty
            Dim drBinZone As DataRow
            For Each item As ListViewItem In lvZones_SelectedZones.Items
                Dim strNewBinZone As String = item.Text
                ' DataTable.Select needs single quotes doubled inside the literal, so a zone named
                ' O'Neil becomes 'O''Neil'. A name with no match stops the selection;
                ' with duplicate names the first match is used.
                Dim drFound() As DataRow = dtZonesAvailable.Select("Name = '" & strNewBinZone.Replace("'", "''") & "'")
                If drFound.Length = 0 Then
                    BinZoneIds = String.Empty
                    PlayBadSound()
                    MsgBox("Invalid zone: " & strNewBinZone)
                    SetDefaultCursor()
                    Exit Sub
                End If
                drBinZone = drFound(0)

                'Separate binzones by commas
                If Not String.IsNullOrEmpty(BinZoneIds) Then
                    BinZoneIds &= ","
                End If

                'Add the binzone id to the commalist
                BinZoneIds &= Convert.ToString(drBinZone("BinZoneID"))
            Next

            'Last check to make sure we didn't select a previously locked zone
            Dim dtBadZones As DataTable = oSupport.WavePick_CheckZones(drTask_TaskGUID, BinZoneIds).Tables(0)
            ' Any returned row is a zone already taken; the names are joined with ", ", the
            ' selection is cleared and the zones stage is reloaded so the user picks again.
            If dtBadZones.Rows.Count > 0 Then
                Dim sbadZones As String = String.Empty
                For Each drRow As DataRow In dtBadZones.Rows
                    If Not String.IsNullOrEmpty(sbadZones) Then sbadZones += ", "
                    sbadZones += Convert.ToString(drRow("Name"))
                Next
                PlayBadSound()
                MsgBox("The following zone(s) were already chosen by another user: " & sbadZones & ". Please re-select your zones.")
                lvZones_SelectedZones.Items.Clear()
                BinZoneIds = String.Empty
                LoadZones()
            Else
                'Load the next panel
                ZonesNext()
            End If
        End If
        ' The early exit for an invalid zone resets the cursor itself, since it skips this line.
        SetDefaultCursor()
    End Sub
    Public Sub AddZone()
        ' Only the combo's text is stored, with no check against zones already in the list, and
        ' Zones_FilterComboBox then updates the combo.
        lvZones_SelectedZones.Items.Add(New ListViewItem(cbZones_Zone.Text))
        Zones_FilterComboBox()
    End Sub
    Public Sub RemoveZone()
        ' Indices are copied into a list because removing items changes SelectedIndices while it
        ' is being walked.
        Dim indices As New List(Of Integer)
        For Each item As Object In lvZones_SelectedZones.SelectedIndices
            indices.Add(CType(item, Integer))
        Next
        ' Removal runs from the highest index down: with indices 1 and 3 selected, 3 goes first,
        ' while removing 1 first would shift the old 3 to 2 and remove the wrong item.
        indices.Sort()
        For n As Integer = indices.Count - 1 To 0 Step -1
            lvZones_SelectedZones.Items.RemoveAt(indices(n))
        Next
        Zones_FilterComboBox()
    End Sub

End Class
