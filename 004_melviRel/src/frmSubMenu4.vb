' Implements a keyboard-driven submenu that opens one of three counting forms, or closes itself,
' depending on the list row chosen. Arrow keys move iMenuPosition and a selection marker, and
' Enter copies that position into the list's selected index. The selection handler then acts on
' the row's text. The field frm holds the open child form: while it is set, selections only
' refocus that child, and its Closed event clears it so new choices are accepted again.
Option Strict On
Option Explicit On 
Public Class frmSubMenu4
    Implements frmBaseInterface
    Friend WithEvents menTop As TopMenu = New TopMenu(TopMenu.Buttons.Close)

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Draws the marker on the first row (position 0) before the form is shown.
        Call SetMenuPosition()
        Me.BackColor = Color.FromArgb(99, 100, 102)
    End Sub

#Region "Specific Declarations and Functions"
    Private WithEvents frm As System.Windows.Forms.Form
    Private iMenuPosition As Integer = 0

    Private Sub frmSubMenu4_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown handler receive the arrow and Enter keys before the focused
        ' control does.
        Me.KeyPreview = True
        ' The setting is lowercased before comparing, so any casing of "true" hides the sign
        ' label.
        If Settings("CYCLE_COUNT_NO_SIGN").ToLower = "true" Then
            Me.lblSign.Visible = False
        End If

        SystemUtil.FormatWindow(Me)
        Call ApplyScreenSecurity()

        Me.ListItem1.ForeColor = Color.White
    End Sub
    Private Sub lb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If lb.SelectedIndex < 0 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        Try
            ' When no child form is open, frm is Nothing and this call throws. The Catch block
            ' below is where a menu choice is actually carried out; when a child is open, it is
            ' only brought into focus.
            frm.Focus()
            Dim clrBack As System.Drawing.Color = frm.BackColor
            lb.SelectedIndex = -2
            Cursor.Current = Cursors.Default
        Catch ex As System.Exception
            If lb.SelectedIndex >= 0 Then
                If lb.SelectedIndex >= lb.Items.Count Then
                    lb.SelectedIndex = -2
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                iMenuPosition = lb.SelectedIndex
                Call SetMenuPosition()
                With lb.Items(lb.SelectedIndex)
                    ' Only the red, green and blue values are compared, so a gray item is treated
                    ' as disabled even when its Color is not the named Gray value.
                    If .ForeColor.R = Color.Gray.R AndAlso _
                        .ForeColor.G = Color.Gray.G AndAlso _
                        .ForeColor.B = Color.Gray.B Then
                        lb.SelectedIndex = -2
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If
                End With


                Select Case lb.Items(lb.SelectedIndex).Text
                    Case "Return To Last Menu"
                        Cursor.Current = Cursors.Default
                        Me.Close()
                        Exit Sub
                    Case "Blind Count"
                        frm = New frmBlindCount(False)
                        frm.Show()

                    Case "Technical Count"
                        frm = New frmTechCount(False)
                        frm.Show()

                    Case "Guided Count"
                        frm = New frmGuidedCount
                        frm.Show()

                End Select
                lb.SelectedIndex = -2
            End If
            Cursor.Current = Cursors.Default
        End Try
    End Sub
    Private Sub frmSubMenu4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Keeps an open child form in front whenever this menu is reactivated; the empty Catch
            ' absorbs the failure when frm is Nothing.
            If Me.Focused Then
                frm.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub
    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing frm makes the next selection raise the exception in frm.Focus, so the chosen
        ' entry is handled again.
        frm = Nothing
    End Sub
    Private Sub SetMenuPosition()
        With Me.lblSelect
            .Visible = True
            ' Rows are 40 pixels apart below a 60-pixel offset, so position 2 puts the marker at
            ' 140.
            .Top = 40 * iMenuPosition + 60
            .Left = 0
        End With
    End Sub
    Private Sub frmSubMenu4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        If e.KeyCode = Keys.Down Then
            iMenuPosition += 1
            ' Clamps to the last row and plays the error sound, so the marker never moves past the
            ' list.
            If iMenuPosition > Me.lb.Items.Count - 1 Then
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                iMenuPosition -= 1
            End If
            SetMenuPosition()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            iMenuPosition -= 1
            If iMenuPosition < 0 Then
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                iMenuPosition = 0
            End If
            SetMenuPosition()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If iMenuPosition = -1 Then
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            End If
            ' Assigning the index raises SelectedIndexChanged, which opens the highlighted entry.
            lb.SelectedIndex = iMenuPosition
        End If

    End Sub
    Private Sub frmSubMenu4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

#End Region
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    ''' <summary>
    ''' Closing the form is this menu's response to an escape request made through the shared
    ''' interface.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
