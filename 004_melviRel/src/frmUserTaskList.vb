''' <summary>
''' Lists the active user's open tasks, which the support service returns for the mainUserName in
''' the first row of dsACTIVE_USER. From this list the user can view a task's details or change its
''' status. When opened with selectable set, the user can also hand the chosen task back to the
''' caller's controls. The details and status actions both reload the grid afterwards so it shows
''' the changes. Throughout, grid column 0 is used as the task name and column 6 as the task GUID
''' text.
''' </summary>
Public Class frmUserTaskList
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' When the open button is used, ctlReturnFocus gets the task GUID text from column 6 and
    ''' ctlLblTaskName gets the task name from column 0; either may be Nothing, and is then skipped.
    ''' </summary>
    Public ctlReturnFocus As Control
    Public ctlLblTaskName As Control
    ''' <summary>
    ''' Must be set before the form loads: it enables the open button in LoadUserTaskGrid and gates
    ''' all of openButton_Click.
    ''' </summary>
    Public selectable As Boolean
    Private supportWs As WELMETEC_Support.support = WS.Support

#Region "  Code  "
#Region "    Methods   "
    Public Sub New()
        MyBase.New()

        Me.InitializeComponent()

        SystemUtil.PreFormatWindow(Me, Me.menTop)
        ' The detail button is wired here instead of by a Handles clause; adding a Handles clause
        ' as well would run the handler twice per click.
        AddHandler btnTaskDetail.Click, AddressOf btnTaskDetail_Click
    End Sub

    Private Sub LoadUserTaskGrid()
        Try
            ' The grid loads only when the user table has a mainUserName column and its first
            ' row's value is not DBNull; otherwise it is left as it was, with no message. A user
            ' table with no rows throws, and the Catch shows the error.
            If dsACTIVE_USER.Tables(0).Columns.Contains("mainUserName") Then
                If dsACTIVE_USER.Tables(0).Rows(0).Item("mainUserName") IsNot DBNull.Value Then
                    Dim dsUserTasks As DataSet = supportWs.GetOpenUserTaskList(dsACTIVE_USER.Tables(0).Rows(0).Item("mainUserName").ToString)

                    If dsUserTasks.Tables.Count > 0 Then
                        dgTaskList.DataSource = dsUserTasks.Tables(0)

                        ' An empty task list disables the detail and status buttons; no later
                        ' reload in this form enables them again.
                        If dsUserTasks.Tables(0).Rows.Count <= 0 Then
                            btnTaskDetail.Enabled = False
                            btnChangeStatus.Enabled = False
                        End If

                        ' The open button is enabled whenever a table comes back and selectable is
                        ' True, even an empty one; openButton_Click checks the row count again.
                        If (selectable) Then
                            openButton.Enabled = True
                        End If

                    End If
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

#End Region

#Region "    Properties	  "

#End Region

#Region "    Functions	 "

#End Region

#Region "    Event Procedures	"
    Private Sub frmUserTaskList_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 240
        Me.Left = frmSplash._Left
        Me.Top = frmSplash._Top

        LoadUserTaskGrid()

    End Sub

    ''' <summary>
    ''' Shows the current task in frmUserTaskItems: name from column 0, GUID from column 6, the rest
    ''' from the row's DueDate, Priority and Notes.
    ''' </summary>
    Private Sub btnTaskDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Try
            Dim row As DataRow = CType(dgTaskList.DataSource, DataTable).Rows(dgTaskList.CurrentRowIndex)
            Dim frm As New frmUserTaskItems
            frm.TaskName = dgTaskList.Item(dgTaskList.CurrentRowIndex, 0).ToString
            ' New Guid throws if the column 6 text is not in GUID format, and the Catch below
            ' shows that message.
            frm.TaskGUID = New Guid(dgTaskList.Item(dgTaskList.CurrentRowIndex, 6).ToString)
            frm.TaskDueDate = row("DueDate").ToString
            frm.TaskPriority = row("Priority").ToString
            frm.TaskNotes = row("Notes").ToString
            ' ShowDialog blocks until the details form closes; the reload that follows then picks
            ' up any changes.
            frm.ShowDialog()
            LoadUserTaskGrid()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub btnChangeStatus_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnChangeStatus.Click
        ' In UserTaskStatus mode, the dialog's DynamicInputValue is later parsed as the GUID of
        ' the chosen status.
        Dim dlg As New frmDynamicInput("Task Status List", _
                                        "Select New Status", _
                                        False, _
                                        frmDynamicInput.InputMode.UserTaskStatus, _
                                        String.Empty, _
                                        Nothing)

        dlg.ShowDialog()

        If dlg.DialogResult = DialogResult.OK Then
            Dim newStatusID As Guid
            Dim newStatusSetterID As Guid
            Dim statusResult As String

            Try
                newStatusID = New Guid(dlg.DynamicInputValue)
                newStatusSetterID = New Guid(dgTaskList.Item(dgTaskList.CurrentRowIndex, 6).ToString)

                statusResult = supportWs.UserTaskSetStatus(newStatusSetterID, newStatusID)

                ' A non-empty reply is treated as message text and shown; an empty reply counts as
                ' success and reloads the grid.
                If statusResult.Length > 0 Then
                    MessageBox.Show(statusResult)
                Else
                    LoadUserTaskGrid()
                End If

            Catch ex As Exception
                MessageBox.Show(ex.Message)
            End Try

        End If
        ' Dispose sits outside the OK check, so it runs for both OK and a cancelled dialog.
        dlg.Dispose()
    End Sub

    Private Sub openButton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles openButton.Click
        If (selectable) Then
            ' The nested checks make sure there is a bound table with rows and columns, and a
            ' current cell inside its bounds, before any cell is read. If any check fails,
            ' ctlReturnFocus is left unchanged.
            If Not dgTaskList.DataSource Is Nothing Then
                Dim dt As DataTable = CType(dgTaskList.DataSource, DataTable)
                If dt.Rows.Count > 0 Then
                    If dt.Columns.Count > 0 Then
                        If dgTaskList.CurrentCell.RowNumber < dt.Rows.Count Then
                            If dgTaskList.CurrentCell.ColumnNumber < dt.Columns.Count Then
                                If Not dgTaskList.Item(dgTaskList.CurrentCell.RowNumber, 0) Is Nothing Then
                                    If Not ctlReturnFocus Is Nothing Then
                                        ctlReturnFocus.Text = dgTaskList.Item(dgTaskList.CurrentCell.RowNumber, 6).ToString
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' Repeats the same bounds checks for the task name, independent of whether
                ' ctlReturnFocus was set.
                If dt.Rows.Count > 0 Then
                    If dt.Columns.Count > 0 Then
                        If dgTaskList.CurrentCell.RowNumber < dt.Rows.Count Then
                            If dgTaskList.CurrentCell.ColumnNumber < dt.Columns.Count Then
                                If Not dgTaskList.Item(dgTaskList.CurrentCell.RowNumber, 0) Is Nothing Then
                                    If Not ctlLblTaskName Is Nothing Then
                                        ctlLblTaskName.Text = dgTaskList.Item(dgTaskList.CurrentCell.RowNumber, 0).ToString
                                    End If
                                End If
                            End If
                        End If
                    End If
                End If

                ' The form closes only when a data source is bound; with no data source the open
                ' button does nothing.
                Me.Close()
            End If
        End If
    End Sub
#End Region

#Region " Form KeyDown Support "
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region

#End Region

End Class
