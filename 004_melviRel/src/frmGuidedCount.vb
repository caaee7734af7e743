' Runs a guided cycle count on a form that swaps between three panels sharing one screen area: a
' landing menu, a list of searchable counts, and the bin list of an open count. Opening a count by
' typed number or search pick calls OpenGuidedCycleCount, which rebuilds the bin, part and
' bin-level dictionaries from the server rows and sets InTask. Picking or scanning a bin then goes
' through OpenBinCount, which creates or resumes that bin's count and shows a blind or tech count
' dialog. After the dialog it marks task records complete and reloads the whole task. While InTask
' is set, the Done button either closes every completed count after a confirmation dialog or warns
' before leaving the task.
Option Explicit On
Imports System.Windows.Forms
Imports CustomControls

Public Class frmGuidedCount
    Implements frmBaseInterface

    ''' <summary>
    ''' Keys into PanelDict. None maps to no panel, so LoadPanel(Panels.None) just hides everything.
    ''' </summary>
    Enum Panels
        None = 0
        Landing = 1
        OpenCount = 2
        Search = 3
    End Enum

    Public oSupport As WELMETEC_Support.support
    Public oCycle As WELMETEC_Cycle.cycle
    Friend WithEvents menTop As TopMenu
    ''' <summary>
    ''' Captured from the landing panel in the constructor. LoadPanel moves and resizes every panel
    ''' it shows to this point and size, so all panels occupy the same area.
    ''' </summary>
    Public PanelPoint As Point
    Public PanelSize As Size
    ''' <summary>
    ''' Maps the display text "Count #: X" shown in lbSearch back to the raw TaskName X. Add throws
    ''' if the server returns the same TaskName twice.
    ''' </summary>
    Private SearchDictionary As Dictionary(Of String, String)
    ''' <summary>
    ''' Keyed by bin name (WHName). Replaced with a new dictionary on every successful
    ''' OpenGuidedCycleCount.
    ''' </summary>
    Private CountDictionary As Dictionary(Of String, CylceCountBinItem)
    Private PartDictionary As Dictionary(Of String, PartCycleCount)  ' this will hold each warehouse location of each part in the guided count
    ''' <summary>
    ''' A bin appears here only if one of its task rows had a null PartID. Being in this dictionary
    ''' decides which create call OpenBinCount uses and whether a bin-level task record gets marked
    ''' complete.
    ''' </summary>
    Private BinDictionary As Dictionary(Of String, Integer)  ' this will store each bin with its corresponding warehouselocation id
    Private TaskGUID As Guid
    Private TaskName As String
    ''' <summary>
    ''' True from a successful OpenGuidedCycleCount until the task is finished or abandoned. It
    ''' switches menTop_Done between task-exit handling and plain navigation.
    ''' </summary>
    Private InTask As Boolean
    Private _PanelDict As Dictionary(Of Panels, Panel)

    Public Sub New()
        InitializeComponent()
        ' The top menu offers only a Done button, and its Done event is handled by menTop_Done.
        menTop = New TopMenu(TopMenu.Buttons.Done)
        SystemUtil.PreFormatWindow(Me, menTop)
        oSupport = WS.Support
        oCycle = WS.Cycle
        SearchDictionary = New Dictionary(Of String, String)
        PanelPoint = openGuidedOrderPick.Location
        PanelSize = openGuidedOrderPick.Size
        ' These captions are matched literally in lb_Click, so renaming one means changing both
        ' places.
        For Each item As String In New String() {"Open", "Search Cycle Counts", "Return To Inventory Menu"}
            lb.Items.Add(New ListItem() With {.Text = item, .ForeColor = Color.White})
        Next
    End Sub

    Private Sub frmGuidedCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        LoadPanel(Panels.Landing)
        countNumberText.Focus()
    End Sub
    ''' <summary>
    ''' Built lazily on first access. Every Panels value has an entry, so the indexer in LoadPanel
    ''' never misses.
    ''' </summary>
    Public ReadOnly Property PanelDict As Dictionary(Of Panels, Panel)
        Get
            If _PanelDict Is Nothing Then
                _PanelDict = New Dictionary(Of Panels, Panel)
                _PanelDict.Add(Panels.None, Nothing)
                _PanelDict.Add(Panels.Landing, openGuidedOrderPick)
                _PanelDict.Add(Panels.OpenCount, cycleCountBinView)
                _PanelDict.Add(Panels.Search, searchCounts)
            End If
            Return _PanelDict
        End Get
    End Property
    ''' <summary>
    ''' Skips the None entry, which holds Nothing.
    ''' </summary>
    Sub HideAllPanels()
        For Each pnl As Panel In PanelDict.Values
            If pnl IsNot Nothing Then
                pnl.Visible = False
            End If
        Next
    End Sub

    Sub LoadPanel(ByVal panel As Panels)
        Me.HideAllPanels()
        Dim pnl As Panel = PanelDict(panel)
        If pnl IsNot Nothing Then
            pnl.Location = Me.PanelPoint
            pnl.Size = Me.PanelSize
            pnl.Visible = True
        End If
    End Sub

    ''' <summary>
    ''' Returns the first visible panel in enumeration order. Because LoadPanel hides every panel
    ''' before showing one, normally at most one is visible. If none are visible, it returns None.
    ''' </summary>
    Function CurrentPanel() As Panels

        For Each kvp As KeyValuePair(Of Panels, Panel) In PanelDict
            If kvp.Value IsNot Nothing AndAlso kvp.Value.Visible = True Then
                Return kvp.Key
            End If
        Next
        Return Panels.None
    End Function


#Region " Helper Methods "
    Sub PlayBadSound()
        SystemUtil.PlaySound(BAD_SOUND)
    End Sub
    Sub PlayGoodSound()
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub
    ''' <summary>
    ''' Makes the wait cursor non-nesting: a second SetWaitCursor does nothing, and one
    ''' SetDefaultCursor restores the cursor no matter how many waits preceded it.
    ''' </summary>
    Private LastSetToWait As Boolean
    Sub SetWaitCursor()
        ' use this over Wait - we dont want to have mutliple levels of waits
        ' that could be nested
        If Not LastSetToWait Then
            Cursor.Current = Cursors.WaitCursor
            LastSetToWait = True
        End If
    End Sub

    Sub SetDefaultCursor()
        If LastSetToWait Then
            Cursor.Current = Cursors.Default
            LastSetToWait = False
        End If
    End Sub
    Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
    ''' <summary>
    ''' With a task open, exit needs every bin complete. With no task open, Done backs out of the
    ''' search panel or closes the form.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        If InTask Then
            ' An empty CountDictionary leaves allComplete True. CountDictionary is always assigned
            ' before InTask becomes True, so it is not Nothing here.
            Dim allComplete As Boolean = True
            For Each counts As CylceCountBinItem In Me.CountDictionary.Values
                If counts.IsComplete = False Then
                    allComplete = False
                End If
            Next
            If allComplete = True Then
                Dim sr As New frmCntConfirm
                Dim res As DialogResult = sr.ShowDialog
                ' The confirmation dialog's bytes are passed unchanged to CloseCycleCount for each
                ' completed bin.
                If res = Windows.Forms.DialogResult.OK Then
                    'complete each count
                    For Each counts As CylceCountBinItem In Me.CountDictionary.Values
                        If counts.IsComplete Then
                            'close each cycle count
                            oCycle.CloseCycleCount(counts.CycleCountID.Value, sr.bytes)
                        End If
                    Next
                    InTask = False
                    LoadPanel(Panels.Landing)
                Else
                    ' Cancelling the confirmation keeps the task open on the bin panel.
                    Return
                End If
            Else
                Dim res2 As DialogResult = MessageBox.Show("This guided cycle count is not complete, are you sure you want to exit?", "Are you sure?", _
                    MessageBoxButtons.YesNo, MessageBoxIcon.Hand, MessageBoxDefaultButton.Button2)
                ' Answering Yes leaves the task without closing any counts. Started counts stay
                ' open on the server and can be resumed by reopening the same task.
                If res2 = Windows.Forms.DialogResult.Yes Then
                    InTask = False
                    LoadPanel(Panels.Landing)
                End If
            End If
        Else
            Select Case CurrentPanel()
                Case Panels.Search
                    LoadPanel(Panels.Landing)
                    countNumberText.Text = ""
                    countNumberText.Focus()
                Case Else
                    Me.Close()
            End Select
        End If
    End Sub
    Private Sub openSelectedCycleCountTaskBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openSelectedCycleCountTaskBtn.Click
        OpenSelectedCylceCount()
    End Sub

    Private Sub lbSearch_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles lbSearch.KeyUp
        If e.KeyCode = Keys.Enter Then
            OpenSelectedCylceCount()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' On Enter, a failed open keeps the text selected for a rescan; a successful open clears it.
    ''' </summary>
    Private Sub countNumberText_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles countNumberText.KeyUp
        If e.KeyCode = Keys.Enter Then
            If OpenCycleCountFromScan() = False Then
                countNumberText.Focus()
                countNumberText.SelectAll()
            Else
                countNumberText.Text = ""
            End If
            e.Handled = True
        End If
    End Sub
    Private Sub lb_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb.Click
        ' The bounds check guards against a click with no selected item. Clearing SelectedIndex
        ' right after reading the text removes the highlight before the action runs.
        If lb.SelectedIndex >= 0 AndAlso lb.SelectedIndex <= lb.Items.Count - 1 Then
            Dim T As String = lb.Items(lb.SelectedIndex).Text
            lb.SelectedIndex = -1
            Select Case T
                Case "Open"
                    If OpenCycleCountFromScan() = False Then
                        countNumberText.Focus()
                        countNumberText.SelectAll()
                    End If
                Case "Search Cycle Counts"
                    LoadSearchCounts()
                Case "Return To Inventory Menu"
                    Me.Close()
            End Select
        End If
    End Sub

    ''' <summary>
    ''' A list selection takes priority over the typed bin name.
    ''' </summary>
    Private Sub openBinCountBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles openBinCountBtn.Click
        If binList.SelectedIndex < 0 Then
            OpenBinCountFromScan()
        Else
            OpenBinCountFromList()
        End If
    End Sub
    ''' <summary>
    ''' The open button tracks whether any bin text is present. Enter always tries the scan path.
    ''' </summary>
    Private Sub binTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles binTextBox.KeyUp
        If binTextBox.Text.Length > 0 Then
            openBinCountBtn.Enabled = True
        Else
            openBinCountBtn.Enabled = False
        End If
        If e.KeyCode = Keys.Enter Then
            OpenBinCountFromScan()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Re-queries the server for the current task and rebuilds all dictionaries and the bin list,
    ''' refreshing every status.
    ''' </summary>
    Private Sub refreshBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles refreshBtn.Click
        OpenGuidedCycleCount(Me.TaskName)
    End Sub
   
    Private Sub cancelSearchBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cancelSearchBtn.Click
        LoadPanel(Panels.Landing)
        countNumberText.Focus()
        countNumberText.SelectAll()
    End Sub

    ''' <summary>
    ''' Clears the selection whenever the list loses focus. Because selecting an item already copied
    ''' its bin name into binTextBox, the scan path in openBinCountBtn_Click still opens that bin if
    ''' the selection is gone by then.
    ''' </summary>
    Private Sub binList_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles binList.LostFocus
        binList.SelectedIndex = -1
    End Sub

    ''' <summary>
    ''' With no selection, the button follows the typed text. With a selection, the item's Tag (its
    ''' bin name) is copied into binTextBox.
    ''' </summary>
    Private Sub binList_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles binList.SelectedIndexChanged
        If binList.SelectedIndex < 0 Then
            If binTextBox.Text.Length > 0 Then
                openBinCountBtn.Enabled = True
            Else
                openBinCountBtn.Enabled = False
            End If
        Else
            If binList.SelectedIndex <= binList.Items.Count - 1 Then
                binTextBox.Text = binList.Items(binList.SelectedIndex).Tag
                openBinCountBtn.Enabled = True
            Else
                binTextBox.Text = ""
                openBinCountBtn.Enabled = False
            End If
        End If
    End Sub

    Private Sub binList_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles binList.KeyUp
        If e.KeyCode = Keys.Enter Then
            If binList.SelectedIndex < 0 Then
                OpenBinCountFromScan()
            Else
                OpenBinCountFromList()
            End If
            e.Handled = True
        End If
    End Sub
#End Region

#Region " Open / Load Data "

    ''' <summary>
    ''' Shows the search panel and refills lbSearch and SearchDictionary from the server. Each row
    ''' becomes an item such as "Count #: 42" with "Status: ..." as its second line.
    ''' </summary>
    Private Sub LoadSearchCounts()
        Me.LoadPanel(Panels.Search)
        SetWaitCursor()
        Dim dt As DataTable = oCycle.GetGuidedCycleCounts
        Me.lbSearch.Items.Clear()
        Me.SearchDictionary.Clear()
        For Each row As DataRow In dt.Rows
            Dim key As String = String.Format("Count #: {0}", row.Item("TaskName").ToString)
            Dim s As String = String.Format("Status: {0}", row.Item("Status").ToString)
            Me.lbSearch.Items.Add(New ListItem() With {.Font = New Font("Microsoft Sans Serif", 9, FontStyle.Bold), .ForeColor = Color.White, .Text = key, .SecondText = s})
            Me.SearchDictionary.Add(key, row.Item("TaskName").ToString)
        Next

        ' Sets a fixed size and position inside the search panel each time the list is loaded.
        Me.lbSearch.Size = New Size(228, 260)
        Me.lbSearch.Location = New Point(0, 0)

        Me.lbSearch.SelectedIndex = -1
        Me.SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Trims the typed number. Blank input is rejected with a message and returns False, so the
    ''' caller can reselect the text.
    ''' </summary>
    Private Function OpenCycleCountFromScan() As Boolean
        Dim s As String = Me.countNumberText.Text.Trim
        If String.IsNullOrEmpty(s) Then
            Dim dr As DialogResult = MessageBox.Show("Cycle Count # cannot be blank!")
            Return False
        Else
            Return OpenGuidedCycleCount(s)
        End If
    End Function
    Private Sub OpenSelectedCylceCount()
        If Me.lbSearch.SelectedIndex >= 0 Then
            ' Converts the selected display text back into the raw TaskName through
            ' SearchDictionary.
            Dim s As String = SearchDictionary.Item(lbSearch.Items(lbSearch.SelectedIndex).Text)
            OpenGuidedCycleCount(s)
        Else
            PlayBadSound()
            MsgBox("Please select a cycle count to open!")
        End If
    End Sub

    ''' <summary>
    ''' Loads guided count TaskName and shows its bins. Each row of the reply is one bin to count
    ''' (PartID empty, the task record is the bin) or one part to count in a bin.
    ''' </summary>
    Private Function OpenGuidedCycleCount(ByVal TaskName As String) As Boolean
        ' Every early return below restores the default cursor before showing its message.
        SetWaitCursor()
        Dim dt As DataTable
        Try
            dt = oCycle.OpenGuidedCycleCount(TaskName)
        Catch ex As Exception
            SetDefaultCursor()
            MsgBox(ex.Message, MsgBoxStyle.Critical)
            Return False
        End Try
        ' A missing or empty result leaves the previously loaded task state untouched and returns
        ' False.
        If dt Is Nothing OrElse dt.Rows.Count = 0 Then
            SetDefaultCursor()
            PlayBadSound()
            MsgBox(String.Format("Cycle Count # {0} was not found!", TaskName))
            Return False
        End If

        ' Task state is replaced only after the server returned rows. TaskGUID is taken from the
        ' first row alone.
        Me.TaskName = TaskName
        countNumberLabel.Text = "Count #: " & TaskName
        Me.TaskGUID = New Guid(dt.Rows(0).Item("TaskGUID").ToString)
        CountDictionary = New Dictionary(Of String, CylceCountBinItem)
        PartDictionary = New Dictionary(Of String, PartCycleCount)
        BinDictionary = New Dictionary(Of String, Integer)
        ' Example rows (A1, no part, location 7), (B2, part 5 "X"), (C3, part 5 "X") give
        ' CountDictionary {A1, B2, C3}, BinDictionary {A1: 7} and PartDictionary {X: [B2, C3]}.
        For Each row As DataRow In dt.Rows
            Dim bin As String = row.Item("WHName").ToString
            ' A bin's blind, complete and in-progress flags and its CycleCountID come from the
            ' first row seen for it. Later rows for the same bin only add parts.
            If Not CountDictionary.ContainsKey(bin) Then
                CountDictionary.Add(bin, New CylceCountBinItem With {.WHName = bin, .PartList = New List(Of CycleCountBinItemPart), _
                    .IsBlind = Convert.ToBoolean(row.Item("IsBlind")), .IsComplete = Convert.ToBoolean(row.Item("IsComplete")), _
                    .IsInProgress = Not IsDBNull(row.Item("CycleCountID")), _
                    .CycleCountID = If(IsDBNull(row.Item("CycleCountID")), New Integer?, Convert.ToInt32(row.Item("CycleCountID"))), _
                    .DateCompleted = If(IsDBNull(row.Item("DateCompleted")), New Date?, Convert.ToDateTime(row.Item("DateCompleted")))})
            End If
            If IsDBNull(row.Item("PartID")) Then
                BinDictionary(bin) = Convert.ToInt32(row.Item("WarehouseLocationID"))
            Else
                Dim part As New CycleCountBinItemPart With {.PartID = Convert.ToInt32(row.Item("PartID")), .PartName = row.Item("PartName").ToString}
                CountDictionary(bin).PartList.Add(part)
                If Not PartDictionary.ContainsKey(part.PartName) Then
                    PartDictionary.Add(part.PartName, New PartCycleCount With {.PartID = part.PartID, .PartName = part.PartName, .WHNames = New List(Of String)})
                End If
                PartDictionary(part.PartName).WHNames.Add(bin)
            End If
        Next

        binList.Items.Clear()
        For Each loc As CylceCountBinItem In CountDictionary.Values
            ' Complete takes precedence over In Progress. A bin counts as In Progress whenever its
            ' CycleCountID is non-null.
            Dim status As String = If(loc.IsComplete, "Complete", If(loc.IsInProgress, "In Progress", "Not Started"))
            binList.Items.Add(New ListItem() With {.Text = loc.WHName, .SecondText = status, .Tag = loc.WHName})
        Next
        binList.SelectedIndex = -1
        ' InTask is set only on this success path, after the dictionaries are filled.
        InTask = True
        LoadPanel(Panels.OpenCount)
        binTextBox.Text = ""
        binTextBox.Focus()
        SetDefaultCursor()
        Return True
    End Function

#End Region

#Region "Cycle a bin"
    ''' <summary>
    ''' Requires an exact key match against the bin names in CountDictionary.
    ''' </summary>
    Private Function OpenBinCountFromScan() As Boolean
        'open bin
        If CountDictionary.ContainsKey(binTextBox.Text) Then
            OpenBinCount(binTextBox.Text)
        Else
            'not valid bin
            MsgBox("Please scan a bin that is in this guided count!")
            Return False
        End If
    End Function
    Private Function OpenBinCountFromList() As Boolean
        'open bin
        If binList.SelectedIndex >= 0 Then
            Dim s As String = Me.binList.Items(binList.SelectedIndex).Tag
            lb.SelectedIndex = -1
            Return OpenBinCount(s)
        Else
            MsgBox("Please select a bin to count!")
            Return False
        End If

    End Function
    ''' <summary>
    ''' One entry per bin in the task. CycleCountID stays null until a count is created for the bin.
    ''' </summary>
    Friend Class CylceCountBinItem
        Friend WHName As String
        Friend PartList As List(Of CycleCountBinItemPart)
        Friend IsComplete As Boolean
        Friend IsInProgress As Boolean
        Friend DateCompleted As Date?
        Friend IsBlind As Boolean
        Friend CycleCountID As Integer?
    End Class
    Friend Class CycleCountBinItemPart
        Friend PartID As Integer
        Friend PartName As String
    End Class
    ''' <summary>
    ''' Lists every bin in this task that holds the part. OpenBinCount uses it to decide when the
    ''' part-level task record can be closed.
    ''' </summary>
    Friend Class PartCycleCount
        Friend PartID As Integer
        Friend PartName As String
        Friend WHNames As List(Of String)
    End Class

    ''' <summary>
    ''' Creates or resumes the bin's count, runs the count dialog, applies completion to the task
    ''' records, then reloads the task.
    ''' </summary>
    Private Function OpenBinCount(ByVal BinName As String) As Boolean
        SetWaitCursor()
        If CountDictionary.ContainsKey(BinName) Then
            'found bin
            Dim loc As CylceCountBinItem = CountDictionary(BinName)
            Dim CountResult As DialogResult
            Dim SRes As WELMETEC_Cycle.SimpleResult
            ' A null CycleCountID means no count exists yet, so one is created. Otherwise the
            ' existing count is fetched by its ID.
            If loc.CycleCountID Is Nothing Then
                'start cycle count
                Try

                    ' Bins with a bin-level task row get a count for the whole bin. Other bins
                    ' send only their task parts' IDs, as strings.
                    If BinDictionary.ContainsKey(BinName) Then
                        ' just send the bin over if it has an integer that needs to be returned
                        SRes = oCycle.CreateCycleCountWithTask(BinName, dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, loc.IsBlind, TaskGUID)
                    Else
                        'send all parts that need cycle counts in this bin
                        Dim parts As New List(Of String)
                        For Each item As CycleCountBinItemPart In loc.PartList
                            parts.Add(item.PartID.ToString)
                        Next
                        SRes = oCycle.CreateCycleCountWithTask2(BinName, dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, loc.IsBlind, TaskGUID, parts.ToArray)
                    End If
                    ' The new identity is stored so the status query below can use it before the
                    ' reload.
                    loc.CycleCountID = SRes.Identity
                Catch ex As Exception
                    SetDefaultCursor()
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Return False
                End Try

            Else
                'continue cycle count
                Try
                    SRes = oCycle.GetCycleCountByID(loc.CycleCountID.Value)
                Catch ex As Exception
                    SetDefaultCursor()
                    MsgBox(ex.Message, MsgBoxStyle.Critical)
                    Return False
                End Try
            End If
            PlayGoodSound()
            ' IsBlind picks the dialog. Both dialogs receive the count result and bin name, and
            ' the cursor is reset before they block.
            If loc.IsBlind Then
                Dim frm As New frmBlindCount(True)
                frm.SimpleResult = SRes
                frm.gBinName = BinName
                SetDefaultCursor()
                CountResult = frm.ShowDialog
            Else
                Dim frm As New frmTechCount(True)
                frm.SimpleResult = SRes
                frm.gBinName = BinName
                SetDefaultCursor()
                CountResult = frm.ShowDialog
            End If

            Try
                Dim CountableItems As Integer
                Dim CountedItems As Integer
                Dim dt2 As DataTable = oCycle.GetCycleCountStatus(loc.CycleCountID.Value)
                Dim dr As DataRow = dt2.Rows(0)
                CountableItems = Convert.ToInt32(dr.Item("NumberOfItemsToCount"))
                CountedItems = Convert.ToInt32(dr.Item("NumberOfItemsCounted"))

                ' A bin is complete if the dialog returned OK, or if every countable item was
                ' counted. For example, 5 of 5 counted marks it complete even if the dialog was
                ' cancelled, while 0 of 0 does not unless the dialog returned OK.
                If CountResult = Windows.Forms.DialogResult.OK Or (CountableItems = CountedItems And CountableItems > 0) Then
                    loc.IsComplete = True
                    CountDictionary(loc.WHName).IsComplete = True
                    ' Only bins with a bin-level task row have a WarehouseLocations record to
                    ' close.
                    If BinDictionary.ContainsKey(loc.WHName) Then
                        oCycle.MarkTaskRecordAsComplete(TaskGUID, BinDictionary(loc.WHName), "WarehouseLocations", "Cycle Count Needed", True)
                    End If
                    ' mark the parts complete if all bins that have that part are done
                    For Each part As CycleCountBinItemPart In loc.PartList
                        ' A part's record closes only when every bin holding it is complete. With
                        ' X in B2 and C3, finishing B2 leaves X open, and finishing C3 then marks
                        ' X complete.
                        Dim AllPartsComplete As Boolean = True

                        For Each WHName As String In PartDictionary(part.PartName).WHNames
                            If CountDictionary(WHName).IsComplete = False Then
                                AllPartsComplete = False
                            End If
                        Next

                        If AllPartsComplete Then
                            oCycle.MarkTaskRecordAsComplete(TaskGUID, part.PartID, "Part", "Cycle Count Needed", True)
                        End If
                    Next
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.Critical)
            End Try

            ' Reloading rebuilds every dictionary from the server, so the in-memory IsComplete
            ' changes above are replaced by the server's values.
            OpenGuidedCycleCount(Me.TaskName)
        Else
            ' Reached when BinName is not a bin in the loaded task.
            PlayBadSound()
            SetDefaultCursor()
            MsgBox(String.Format("{0} is not a valid bin for this cycle count", BinName), MsgBoxStyle.Critical)
            Return False
        End If
    End Function

#End Region 'cycle a bin
End Class
