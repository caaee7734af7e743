' Shows a menu list whose highlighted row is moved with the arrow keys and chosen with Enter, and
' opens one child form per choice. Enter copies the highlighted row into lb.SelectedIndex, which
' raises the selection handler that dispatches on the item's text. The open child form is held in
' frm until its Closed event clears it. While frm is set, further selections only refocus that
' child.
Option Strict On
Option Explicit On

Imports CustomControls

Public Class frmSubMenu3
    Inherits frmBaseClass
    Implements frmBaseInterface

    ''' <summary>
    ''' Top bar built with only the Close button.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' Highlighted row index, kept between 0 and lb.Items.Count - 1 by the arrow-key handler.
    ''' </summary>
    Private iMenuPosition As Integer = 0

    Private WithEvents frm As System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call SystemUtil.PreFormatWindow(Me, menTop)

        ' Places the highlight on row 0 (Top = 30) before the form is shown.
        Call SetMenuPosition()

        Me.BackColor = Color.FromArgb(99, 100, 102)

    End Sub

    Private Sub frmSubMenu3_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets the form see arrow and Enter keys before the focused control does.
        Me.KeyPreview = True

        Call SystemUtil.FormatWindow(Me)
        Call ApplyScreenSecurity()

        ListItem1.ForeColor = Color.White
        ListItem4.ForeColor = Color.White

    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged

        Cursor.Current = Cursors.WaitCursor

        If lb.SelectedIndex < 0 Then
            Cursor.Current = Cursors.Default
            Return
        End If

        Try
            frm.Focus()
            Dim clrOriginalColor As Color
            clrOriginalColor = frm.BackColor
            ' Moves the selection off every row so that picking the same row again raises the
            ' event once more.
            lb.SelectedIndex = -2
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            If lb.SelectedIndex >= 0 Then
                If lb.SelectedIndex >= lb.Items.Count Then
                    lb.SelectedIndex = -2
                    Cursor.Current = Cursors.Default
                    Return
                Else
                    ' Syncs the highlight with a row chosen by tapping rather than by arrow keys.
                    iMenuPosition = lb.SelectedIndex
                    Call SetMenuPosition()
                    Dim ListItem As ListItem = CType( _
                        lb.Items(lb.SelectedIndex), ListItem)
                    ' An item whose color matches Gray in all three channels is ignored and the
                    ' selection is cleared.
                    If ListItem.ForeColor.R = Color.Gray.R Then
                        If ListItem.ForeColor.G = Color.Gray.G Then
                            If ListItem.ForeColor.B = Color.Gray.B Then
                                Cursor.Current = Cursors.Default
                                Me.lb.SelectedIndex = -2
                                Return
                            End If
                        End If
                    End If

                    ' Dispatch relies on the exact item text; a row whose text matches no case
                    ' opens nothing.
                    Select Case lb.Items(lb.SelectedIndex).Text
                        Case "Return To Main Menu"
                            Cursor.Current = Cursors.Default
                            Me.Close()
                            Return
                        Case "Cycle Count"
                            frm = New frmSubMenu4
                            frm.Show()
                        Case "Add Client Inventory"
                            frm = New frmInventory
                            frm.Show()
                        Case "Remove Client Inventory"
                            frm = New frmRemoveQty
                            frm.Show()
                        Case "Work Orders"
                            frm = New frmWorkOrder
                            frm.Show()
                        Case "Kits"
                            frm = New frmSubMenuKits
                            frm.Show()
                        Case "Not Found Commit"
                            frm = New frmNotFoundReview
                            frm.Show()
                    End Select
                    lb.SelectedIndex = -2

                End If

            End If
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    Private Sub frmSubMenu3_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Keeps an open child form in front of this menu; when frm is Nothing the exception is
            ' discarded.
            If Me.Focused = True Then
                frm.BringToFront()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing frm lets the next selection reach the Catch path and open a form.
        frm = Nothing
    End Sub

    Private Sub SetMenuPosition()

        lblSelect.Visible = True

        ' Each row is 40 pixels tall under a 30-pixel offset, so row 2 puts the label at Top 110.
        lblSelect.Top = (40 * iMenuPosition) + 30
        lblSelect.Left = 0

    End Sub

    Private Sub frmSubMenu3_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                iMenuPosition += 1
                ' Going past the last row plays the error sound and steps back, leaving the
                ' highlight unchanged.
                If iMenuPosition > lb.Items.Count - 1 Then
                    Call SystemUtil.PlaySound(BAD_SOUND)
                    iMenuPosition -= 1
                End If
                Call SetMenuPosition()
                e.Handled = True
            Case Keys.Up
                iMenuPosition -= 1
                If iMenuPosition < 0 Then
                    Call SystemUtil.PlaySound(BAD_SOUND)
                    iMenuPosition = 0
                End If
                Call SetMenuPosition()
                e.Handled = True
            Case Keys.Enter

                If iMenuPosition = -1 Then
                    Call SystemUtil.PlaySound(BAD_SOUND)
                End If

                ' Setting the index raises lb_SelectedIndexChanged, which opens the chosen item.
                lb.SelectedIndex = iMenuPosition

        End Select
    End Sub

    Private Sub frmSubMenu3_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    End Sub


    Protected Sub frm_KeyPress(ByVal sender As Object, _
    ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Passes every key press on to the shared SystemUtil handler.
        Call SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub


End Class
