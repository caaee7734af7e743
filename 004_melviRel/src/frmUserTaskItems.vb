''' <summary>
''' Shows one user task's details, taken from public fields the caller sets before the form loads,
''' plus a grid of records tied to that task, which the support web service returns for the task's
''' GUID. On load it places the form, fills the related-records grid, then copies the fields into
''' the labels and the notes box. The open button reads the selected row's record type from column 0
''' and document number from column 2, then opens the matching document form. Transactions go to a
''' receiving or a picking form, chosen by a second check on the transactions service. Errors are
''' shown in a message box, not rethrown.
''' </summary>
Public Class frmUserTaskItems
    Implements frmBaseInterface

#Region "  Class Member Declarations  "
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' These fields are read only once, in the Load handler, so they must be set before the form is
    ''' shown; changing them later does not update the labels.
    ''' </summary>
    Public TaskName As String
    Public TaskDueDate As String
    Public TaskPriority As String
    Public TaskNotes As String
    Public TaskGUID As Guid

    Private supportWs As WELMETEC_Support.support = WS.Support
    Private transWs As WELMETEC_Transactions.transactions = WS.Transactions
#End Region

#Region "  Code  "
#Region "    Methods   "
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()

        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

    Private Sub LoadTaskRelatedRecords()
        Try
            Dim dsTasks As DataSet = supportWs.UserTaskGetRelatedRecords(TaskGUID)
            ' A reply with no tables leaves the grid unbound and the open button as it was.
            If dsTasks.Tables.Count > 0 Then
                dgTaskRelatedRecords.DataSource = dsTasks.Tables(0)

                ' The open button is only ever disabled here, when the related table is empty;
                ' nothing in this form enables it again.
                If dsTasks.Tables(0).Rows.Count <= 0 Then
                    btnOpenTaskItem.Enabled = False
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
    Private Sub frmUserTaskItems_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Width = 240
        Me.Left = frmSplash._Left
        Me.Top = frmSplash._Top

        ' Related records load before the labels are filled; if the service call fails, a message
        ' is shown and Load still fills the labels.
        LoadTaskRelatedRecords()
        lblTaskName.Text = TaskName
        lblTaskDueDate.Text = TaskDueDate
        lblTaskPriority.Text = TaskPriority
        txtTaskNotes.Text = TaskNotes

    End Sub

    Private Sub btnOpenTaskItem_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpenTaskItem.Click
        Dim newFrm As Form
        Dim newFrmType As String
        Dim newFrmDocNumber As String

        Try
            ' Column 0 holds the type text matched in the Select Case below, and column 2 the
            ' document number handed to the opened form.
            newFrmType = dgTaskRelatedRecords.Item(dgTaskRelatedRecords.CurrentRowIndex, 0).ToString
            newFrmDocNumber = dgTaskRelatedRecords.Item(dgTaskRelatedRecords.CurrentRowIndex, 2).ToString

            ' A type not listed here leaves newFrm as Nothing, so the check below skips Show and
            ' nothing opens.
            Select Case newFrmType
                Case "Work Orders"
                    newFrm = New frmWorkOrder
                    CType(newFrm, frmWorkOrder).WorkOrderName = newFrmDocNumber
                Case "Transactions"
                    ' A True reply means a receiving document and opens frmPOReceive; any other
                    ' reply opens frmPickOrder with the same number.
                    If transWs.TransactionIsReceiving(newFrmDocNumber) Then
                        newFrm = New frmPOReceive
                        CType(newFrm, frmPOReceive).DocNumber = newFrmDocNumber
                    Else
                        newFrm = New frmPickOrder
                        CType(newFrm, frmPickOrder).DocNumber = newFrmDocNumber
                    End If
                Case "Kit Requests"
                    newFrm = New frmBuildKits
                    CType(newFrm, frmBuildKits).RequestNumber = newFrmDocNumber
            End Select

            If Not newFrm Is Nothing Then
                ' Show is modeless, so this form stays open behind the document form.
                newFrm.Show()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
#End Region

#Region " Form KeyDown Support "
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Key presses go to SystemUtil.CallFormKeyDown; FormEscape, the frmBaseInterface member,
        ' just closes the form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region

#End Region

End Class
