' Modal dialog that asks the user for a reason code of a given type plus free-text notes. The
' constructor stores the type and whether a reason is required, and sets the outputs to -1 and an
' empty string. On load, the codes for that type are fetched and a "- None -" row is added ahead
' of them before the list is bound to the combo box. Enter in the combo box moves to the notes,
' and Enter in the notes acts as Save. The public Output fields carry the result once DialogResult
' is OK.
Option Strict On

Imports System.Data
Imports System.Windows.Forms
Imports PartSearch.util
Imports CustomObjects
Public Class frmReasonCode

    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {})
    Private ReasonCodeType As String
    Private isRequired As Boolean
    Public Output_ReasonCodeID As Integer
    Public Output_ReasonNotes As String

    Public Sub New(ByVal ReasonCodeType As String, ByVal isRequired As Boolean)
        Me.ReasonCodeType = ReasonCodeType
        Me.isRequired = isRequired
        ' -1 matches the ID of the added None row, so an untouched result reads as no reason
        ' chosen.
        Me.Output_ReasonCodeID = -1
        Me.Output_ReasonNotes = String.Empty

        'Nessesary for the designer
        Me.InitializeComponent()

        'Standard formatting
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmReasonCode_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Standard formatting
        SystemUtil.FormatWindow(Me)

        Me.LoadReasonCodes()

        Me.cmbReason.Focus()
    End Sub

#Region "Private Methods"
    Private Sub LoadReasonCodes()
        'Initialize variables
        Dim sup As WELMETEC_Support.support = WS.Support
        Dim dt As DataTable = sup.GetReasonCodes(Me.ReasonCodeType).Tables(0)

        'Add none option
        Dim nr As DataRow = dt.NewRow
        ' With isRequired set, saving rejects any ID below 1, so this row (and any ID of 0)
        ' produces the error instead of closing.
        nr.Item("ReasonCodeID") = -1
        nr.Item("ReasonCodeTypeID") = -1
        nr.Item("ReasonCode") = "- None -"
        nr.Item("bDisabled") = False
        ' Inserted at index 0 so None appears first in the list.
        dt.Rows.InsertAt(nr, 0)

        'Fill Combo Box
        Me.cmbReason.DataSource = dt

    End Sub
#End Region

#Region "Form Methods"
    Private Sub cmbReason_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            txtReasonNotes.Focus()
            txtReasonNotes.SelectAll()
        End If
    End Sub

    Private Sub txtReasonNotes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReasonNotes.KeyPress
        If e.KeyChar = Convert.ToChar(Keys.Enter) Then
            e.Handled = True
            ' Passes Nothing for both arguments, which btnSave_Click does not use.
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        'Set as accepted
        Output_ReasonCodeID = Convert.ToInt32(Me.cmbReason.SelectedValue)

        'Verify if reason is required
        If Me.isRequired AndAlso Output_ReasonCodeID < 1 Then
            'Show error
            Me.lblError.Text = "Error: Reason code is required!"
            SystemUtil.PlaySound(BAD_SOUND)
        Else
            'Save output data
            Output_ReasonNotes = Me.txtReasonNotes.Text

            Me.DialogResult = DialogResult.OK
            Me.Close()
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        ' Setting Cancel leaves both Output fields at whatever the last save attempt wrote.
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

#End Region

End Class
