' Collects a part name and a numeric quantity from the user. Enter in the name box moves to the
' quantity box, and Enter there acts like OK. OK validates the quantity, copies both texts into
' the public fields and sets Result, while Cancel or Escape only sets Result, which callers read
' after the form closes.
Imports melviRel.modCommonVariables

Public Class frmAddQty
    Implements frmBaseInterface


    Public PartName As String = String.Empty
    Public LineQty As String = String.Empty
    ''' <summary>
    ''' Kept in a field rather than the form's DialogResult; it stays None if the form is closed any
    ''' other way.
    ''' </summary>
    Public Result As System.Windows.Forms.DialogResult

    Private Sub txtPartName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPartName.KeyPress
        If e.KeyChar = Chr(13) Then
            txtLineQty.Focus()
        End If
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        ' IsNumeric accepts any text convertible to a number, so values such as 2.5 or -3 also
        ' pass.
        If String.IsNullOrEmpty(txtLineQty.Text) OrElse Not IsNumeric(txtLineQty.Text) Then
            MsgBox("Invalid qty!")
            Return
        End If
        PartName = txtPartName.Text
        LineQty = txtLineQty.Text
        Result = DialogResult.OK
        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Result = DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmAddQty_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Top = frmSplash._Top + 10
        Me.Left = frmSplash._Left + 10
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    Protected Sub FormEscape() Implements melviRel.frmBaseInterface.FormEscape
        Me.btnCancel_Click(Nothing, Nothing)
    End Sub

    Private Sub txtLineQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLineQty.KeyPress
        If e.KeyChar = Chr(13) Then
            ' Reusing the OK handler means Enter goes through the same quantity check.
            Me.btnOk_Click(Nothing, Nothing)
        End If
    End Sub

End Class
