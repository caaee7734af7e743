''' <summary>
''' A Yes/No question, answered as a MsgBoxResult (the bin checks of Common ask it to override).
''' </summary>
Public Class CustomYesNoMessageBox
    Public Shared Function Show(ByVal owner As IWin32Window, ByVal text As String) As MsgBoxResult
        If MessageBox.Show(owner, text, "", MessageBoxButtons.YesNo, MessageBoxIcon.Question) = DialogResult.Yes Then Return MsgBoxResult.Yes
        Return MsgBoxResult.No
    End Function
End Class
