''' <summary>
''' A dialog that collects up to four custom values for an asset being received, identified by the
''' serial number passed in. The constructor uses the prompt object to show, label, prefill or lock
''' each field. Enter moves through the visible, editable boxes in order, and on the last one it
''' submits. Process checks each field in turn, first whether it is required and then its format,
''' and stops at the first failure with a red message and focus on that box. On success it fills the
''' public info object and closes with OK. Every cancel path closes with Cancel.
''' </summary>
Public Class frmAssetAdd
    Implements frmBaseInterface

    ''' <summary>
    ''' The top menu is built with only a Close button and is handed to PreFormatWindow in the
    ''' constructor.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private oPrompt As WELMETEC_Receiving.AssetReceivePrompt
    ''' <summary>
    ''' Process is the only place that assigns this field, so it stays Nothing unless the dialog
    ''' closed with DialogResult.OK; callers should read it only after that result.
    ''' </summary>
    Public info As WELMETEC_Receiving.AssetReceiveInformation

#Region "Constructors"
    Public Sub New(ByVal oPrompt As WELMETEC_Receiving.AssetReceivePrompt, ByVal SN As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' This must run after InitializeComponent, because the window formatting works on controls
        ' that already exist.
        SystemUtil.PreFormatWindow(Me, menTop)

        ' Add any initialization after the InitializeComponent() call.
        Me.oPrompt = oPrompt
        ' The serial number is only displayed; it is not copied into info.
        lblSN.Text = SN
        FormatCustoms(lblCust1, txtCust1, oPrompt.Custom1Prompt, oPrompt.Custom1Readonly, oPrompt.Custom1Value, oPrompt.Custom1Enabled)
        FormatCustoms(lblCust2, txtCust2, oPrompt.Custom2Prompt, oPrompt.Custom2Readonly, oPrompt.Custom2Value, oPrompt.Custom2Enabled)
        FormatCustoms(lblCust3, txtCust3, oPrompt.Custom3Prompt, oPrompt.Custom3Readonly, oPrompt.Custom3Value, oPrompt.Custom3Enabled)
        FormatCustoms(lblCust4, txtCust4, oPrompt.Custom4Prompt, oPrompt.Custom4Readonly, oPrompt.Custom4Value, oPrompt.Custom4Enabled)

    End Sub
#End Region

    ''' <summary>
    ''' A field is hidden when it is disabled or its prompt is Nothing. An empty prompt string still
    ''' shows the field, with a blank label. A Nothing value leaves whatever text the box already
    ''' holds.
    ''' </summary>
    Private Sub FormatCustoms(ByRef oLbl As Label, _
                              ByRef oTxt As TextBox, _
                              ByVal sPrompt As String, _
                              ByVal bReadOnly As Boolean, _
                              ByVal sValue As String, _
                              ByVal enabled As Boolean)

        If (enabled = False) OrElse (sPrompt Is Nothing) Then
            oLbl.Visible = False
            oTxt.Visible = False
        Else
            oLbl.Visible = True
            oTxt.Visible = True
            oLbl.Text = sPrompt
            oTxt.ReadOnly = bReadOnly
            If sValue IsNot Nothing Then oTxt.Text = sValue
        End If
    End Sub

    ''' <summary>
    ''' Checks run in field order 1 to 4, with the required check before the format check for each
    ''' field, so the user only ever sees the first problem. The format check also applies to empty
    ''' text, so an optional field left blank passes only if its pattern is empty or the pattern
    ''' matches an empty string.
    ''' </summary>
    Private Sub Process()
        If (oPrompt.Custom1Required) AndAlso (String.IsNullOrEmpty(txtCust1.Text)) Then
            SetMessage("Required field " + oPrompt.Custom1Prompt + " not given", modCommonVariables.MessageColor.Bad_RED)
            txtCust1.Focus()
            Exit Sub
        End If

        ' IsMatch succeeds on a match anywhere in the text unless the pattern is anchored. For
        ' example, the pattern \d accepts "a1b", while ^\d+$ rejects it.
        If Not (IsValidFormat(txtCust1.Text, oPrompt.Custom1Format)) Then
            SetMessage("Invalid format for " + oPrompt.Custom1Prompt, modCommonVariables.MessageColor.Bad_RED)
            txtCust1.Focus()
            Exit Sub
        End If

        If (oPrompt.Custom2Required) AndAlso (String.IsNullOrEmpty(txtCust2.Text)) Then
            SetMessage("Required field " + oPrompt.Custom2Prompt + " not given", modCommonVariables.MessageColor.Bad_RED)
            txtCust2.Focus()
            Exit Sub
        End If

        If Not (IsValidFormat(txtCust2.Text, oPrompt.Custom2Format)) Then
            SetMessage("Invalid format for " + oPrompt.Custom2Prompt, modCommonVariables.MessageColor.Bad_RED)
            txtCust2.Focus()
            Exit Sub
        End If

        If (oPrompt.Custom3Required) AndAlso (String.IsNullOrEmpty(txtCust3.Text)) Then
            SetMessage("Required field " + oPrompt.Custom3Prompt + " not given", modCommonVariables.MessageColor.Bad_RED)
            txtCust3.Focus()
            Exit Sub
        End If

        If Not (IsValidFormat(txtCust3.Text, oPrompt.Custom3Format)) Then
            SetMessage("Invalid format for " + oPrompt.Custom3Prompt, modCommonVariables.MessageColor.Bad_RED)
            txtCust3.Focus()
            Exit Sub
        End If

        If (oPrompt.Custom4Required) AndAlso (String.IsNullOrEmpty(txtCust4.Text)) Then
            SetMessage("Required field " + oPrompt.Custom4Prompt + " not given", modCommonVariables.MessageColor.Bad_RED)
            txtCust4.Focus()
            Exit Sub
        End If

        If Not (IsValidFormat(txtCust4.Text, oPrompt.Custom4Format)) Then
            SetMessage("Invalid format for " + oPrompt.Custom4Prompt, modCommonVariables.MessageColor.Bad_RED)
            txtCust4.Focus()
            Exit Sub
        End If

        ' A new object is created on each successful submit, so a caller never sees values left
        ' over from a previous attempt.
        info = New WELMETEC_Receiving.AssetReceiveInformation
        info.Custom1 = txtCust1.Text
        info.Custom2 = txtCust2.Text
        info.Custom3 = txtCust3.Text
        info.Custom4 = txtCust4.Text

        ' Setting DialogResult is what the caller of ShowDialog tests; Cancel paths set Cancel
        ' instead.
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    ''' <summary>
    ''' Keys.Enter converts to the carriage-return character that KeyPress reports. Marking the
    ''' event handled stops the default processing of Enter in the text box.
    ''' </summary>
    Private Sub txtCust1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust1.KeyPress
        If (e.KeyChar = Chr(Keys.Enter)) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCust2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust2.KeyPress
        If (e.KeyChar = Chr(Keys.Enter)) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCust3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust3.KeyPress
        If (e.KeyChar = Chr(Keys.Enter)) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCust4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust4.KeyPress
        If (e.KeyChar = Chr(Keys.Enter)) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Focus jumps to the next box after the focused one that is both visible and editable, and if
    ''' none remains the form submits. For example, with box 2 hidden and box 3 read-only, Enter in
    ''' box 1 goes to box 4. If no custom box has focus, nothing happens.
    ''' </summary>
    Private Sub MoveNext()

        If (txtCust1.Focused) Then
            If (txtCust2.Visible) And (txtCust2.ReadOnly = False) Then
                txtCust2.Focus()
                txtCust2.SelectAll()
            ElseIf (txtCust3.Visible) And (txtCust3.ReadOnly = False) Then
                txtCust3.Focus()
                txtCust3.SelectAll()
            ElseIf (txtCust4.Visible) And (txtCust4.ReadOnly = False) Then
                txtCust4.Focus()
                txtCust4.SelectAll()
            Else
                Process()
            End If
            Exit Sub
        ElseIf (txtCust2.Focused) Then
            If (txtCust3.Visible) And (txtCust3.ReadOnly = False) Then
                txtCust3.Focus()
                txtCust3.SelectAll()
            ElseIf (txtCust4.Visible) And (txtCust4.ReadOnly = False) Then
                txtCust4.Focus()
                txtCust4.SelectAll()
            Else
                Process()
            End If
            Exit Sub
        ElseIf (txtCust3.Focused) Then
            If (txtCust4.Visible) And (txtCust4.ReadOnly = False) Then
                txtCust4.Focus()
                txtCust4.SelectAll()
            Else
                Process()
            End If
            Exit Sub
        ElseIf (txtCust4.Focused) Then
            Process()
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' The OK button runs the same validation as pressing Enter in the last editable box.
    ''' </summary>
    Private Sub btnOk_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Process()
    End Sub

    ''' <summary>
    ''' An empty or Nothing pattern means the field has no format rule, so any text, including empty
    ''' text, passes.
    ''' </summary>
    Private Function IsValidFormat(ByVal str As String, ByVal format As String) As Boolean
        If String.IsNullOrEmpty(format) Then Return True
        Return (System.Text.RegularExpressions.Regex.IsMatch(str, format))
    End Function

#Region "Form Methods"
    ''' <summary>
    ''' Key presses at form level are passed to the shared SystemUtil handler, which keeps the
    ''' keyboard behaviour common across forms.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' The result is set to Cancel before closing, so an escape reads the same to the caller as the
    ''' Cancel button.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        menTop_CloseOnly()
        Me.Close()
    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub
    ''' <summary>
    ''' Only the green and red message kinds get their own colour; any other value shows in black.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As modCommonVariables.MessageColor)
        lblMessage.Text = strMessage
        If iColor = modCommonVariables.MessageColor.Good_GREEN Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.GREEN
        ElseIf iColor = modCommonVariables.MessageColor.Bad_RED Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.RED
        Else
            lblMessage.ForeColor = modCommonVariables.LabelColor.BLACK
        End If
    End Sub

#End Region

    ''' <summary>
    ''' Closing with Cancel leaves info unassigned by this dialog.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub lblMessage_ParentChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.ParentChanged

    End Sub
End Class
