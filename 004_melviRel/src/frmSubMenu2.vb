' Shows a sub-menu of move and replenishment screens as a list, with a highlight label that
' follows both arrow-key navigation and mouse selection. Picking an entry, by clicking or by
' pressing Enter, runs the selection handler. That handler opens the matching form and keeps it in
' frm. While that child form is open, further selections and activations only bring it forward.
' Its Closed event clears frm so that a later choice can open another form. Entries drawn in gray
' are ignored, and "Return To Main Menu" closes this form.
Imports System.Windows.Forms
Imports Microsoft.VisualBasic

Public Class frmSubMenu2
    Inherits frmBaseClass
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    ''' <summary>
    ''' Row index of the highlight. The arrow keys keep it within 0 to Items.Count - 1, and Enter
    ''' hands it to lb.SelectedIndex.
    ''' </summary>
    Private iMenuPosition As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        SystemUtil.PreFormatWindow(Me, menTop)

        'Add any initialization after the InitializeComponent() call
        SetMenuPosition()

        'This is the main background color for the form.
        Me.BackColor = Color.FromArgb(99, 100, 102)
    End Sub

    ''' <summary>
    ''' Holds the currently open child form, or Nothing; WithEvents lets frm_Closed reset it when
    ''' that form closes.
    ''' </summary>
    Private WithEvents frm As Form

    Private Sub frmSubMenu2_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Me.KeyPreview = True

        SystemUtil.FormatWindow(Me)
        ApplyScreenSecurity()

        ListItem1.ForeColor = Color.White
    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If lb.SelectedIndex < 0 Then
            Windows.Forms.Cursor.Current = Cursors.Default
            Return
        End If

        ' With no child open, frm is Nothing and frm.Focus throws, so the Catch block is where
        ' entries are actually dispatched; with a child open, a selection only refocuses it.
        Try
            frm.Focus()
            Dim clrBackColor As Color = frm.BackColor
            lb.SelectedIndex = -2

            Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As Exception
            If lb.SelectedIndex >= 0 Then
                If lb.SelectedIndex >= lb.Items.Count Then
                    lb.SelectedIndex = -2
                    Windows.Forms.Cursor.Current = Cursors.Default
                    Return
                Else
                    ' Moves the highlight to a row picked with the mouse before acting on it.
                    iMenuPosition = lb.SelectedIndex
                    SetMenuPosition()

                    ' Only the RGB parts are compared with Color.Gray, so a gray item of any alpha
                    ' counts as disabled and is skipped.
                    If lb.Items.Item(lb.SelectedIndex).ForeColor.R = Color.Gray.R AndAlso lb.Items.Item(lb.SelectedIndex).ForeColor.G = Color.Gray.G AndAlso lb.Items.Item(lb.SelectedIndex).ForeColor.B = Color.Gray.B Then
                        lb.SelectedIndex = -2
                        Windows.Forms.Cursor.Current = Cursors.Default
                        Return
                    End If

                    ' Matching is on the exact item text; text that fits no case falls through and
                    ' only resets the selection.
                    Select Case lb.Items.Item(lb.SelectedIndex).Text
                        Case "Return To Main Menu"
                            Windows.Forms.Cursor.Current = Cursors.Default
                            Me.Close()
                            Return
                        Case "Asset Move"
                            frm = New frmWarehouseMove
                            frm.Show()
                        Case "Item Move"
                            frm = New frmPartMove
                            frm.Show()
                        Case "Lot Move"
                            frm = New frmBinMove
                            frm.Show()
                        Case "Child Bin Move"
                            frm = New frmChildBinMove
                            frm.Show()
                        Case "Mass Bin Move"
                            frm = New frmMassBinMove
                            frm.Show()
                        Case "Replenishments"
                            frm = New frmReplenishmentsAdv
                            frm.Show()
                    End Select
                    lb.SelectedIndex = -2
                End If
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub frmSubMenu2_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Activated
        Try
            ' Keeps an open child form on top of the menu; when frm is Nothing the call throws and
            ' the exception is swallowed.
            If Me.Focused Then
                frm.BringToFront()
            End If
        Catch ex As Exception
            'Suppress exception.
        End Try
    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Once frm is Nothing, the next selection reaches the Catch path again and can open a new
        ' form.
        frm = Nothing
    End Sub

    Private Sub SetMenuPosition()
        lblSelect.Visible = True

        ' Each row is 40 pixels tall below a 26-pixel offset, so position 2 puts the label at
        ' 40*2+26 = 106.
        lblSelect.Top = (40 * iMenuPosition) + 26
        lblSelect.Left = 0
    End Sub

    Private Sub frmSubMenu2_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        If e.KeyCode = Keys.Down Then
            iMenuPosition += 1

            ' Past the last row the step is undone with a warning sound; with 6 items the position
            ' stays at 5.
            If iMenuPosition > lb.Items.Count - 1 Then
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition -= 1
            End If

            SetMenuPosition()

            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            iMenuPosition -= 1

            If iMenuPosition < 0 Then
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition = 0
            End If

            SetMenuPosition()

            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If iMenuPosition = -1 Then
                SystemUtil.PlaySound(BAD_SOUND)
            End If

            ' Setting SelectedIndex raises lb_SelectedIndexChanged, so Enter follows the same path
            ' as a click.
            lb.SelectedIndex = iMenuPosition
        End If
    End Sub

    Private Sub frmSubMenu2_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses are passed on to SystemUtil.CallFormKeyDown together with this form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape, through the base interface, simply closes the menu.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
