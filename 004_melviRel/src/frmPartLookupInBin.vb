''' <summary>
''' Lets the user pick a part from a caller-supplied DataTable shown in a combo box, then writes the
''' chosen part name into the caller's control and replays an Enter key press through the caller's
''' handler. Callers must set parts before the form loads, and returnControl and keyPressEvent
''' before OK is clicked. Escape closes the form without writing anything back.
''' </summary>
Public Class frmPartLookupInBin : Inherits System.Windows.Forms.Form : Implements frmBaseInterface
    Public returnControl As System.Windows.Forms.Control
    Public keyPressEvent As KeyPressEventHandler
    Public parts As DataTable
    Public chosenPartName As String
    Public Sub New()
        MyBase.New()

        '  menu configuration
        menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

        '  this call is required by the Windows Form Designer
        InitializeComponent()

        SystemUtil.PreFormatWindow(Me, menTop)   'apply consistent look to form

    End Sub

    Private Sub frmPartLookupInBin_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' DisplayMember and ValueMember must be set before DataSource, and parts must contain both
        ' PartName and CycleCountDetailID columns.
        pnCombo.DisplayMember = "PartName"
        pnCombo.ValueMember = "CycleCountDetailID"
        '  load combo
        pnCombo.DataSource = parts.DefaultView

    End Sub

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles okButton.Click
        chosenPartName = pnCombo.Text

        Me.returnControl.Text = chosenPartName
        Me.returnControl.Focus()
        ' The simulated Enter lets the caller's handler act on the name as if the user had typed
        ' it and pressed Enter.
        keyPressEvent.Invoke(Me.returnControl, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Enter)))


        Me.Close()
    End Sub

    Private Sub pnCombo_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pnCombo.SelectedIndexChanged

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
