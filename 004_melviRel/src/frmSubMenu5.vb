' Shows a keyboard-driven submenu whose list opens a picking form or closes the menu, with a box
' that marks the current row. Arrow keys move a row index, Enter turns it into a list selection,
' and the selection handler either refocuses an already open child form or opens the chosen one.
' The child is kept in a WithEvents field so its Closed event clears it, letting the next
' selection open a form again.
Imports System.Windows.Forms
Imports System.Drawing

Public Class frmSubMenu5
    Inherits melviRel.frmBaseClass
    Implements frmBaseInterface

    'name these as the options
    Private iMenuPosition As Integer = 0

    ''' <summary>
    ''' Child form opened from this menu; Nothing while none is open.
    ''' </summary>
    Private WithEvents frm As System.Windows.Forms.Form

    Public Sub New()
        MyBase.New()

        Me.menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Places the marker on row 0 before the form is first shown.
        SetMenuPosition()

        Me.BackColor = Color.FromArgb(99, 100, 102)

    End Sub

    Private Sub frmSubMenu5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form's KeyDown handler see arrow and Enter keys before the list does.
        Me.KeyPreview = True

        SystemUtil.FormatWindow(Me)

        ApplyScreenSecurity()

        ' Only the return item is kept white; Pick Pre Assets stays gray when security grays it.
        ListItem1.ForeColor = Color.White

    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged

        ' Every exit path below resets the cursor to default.
        Cursor.Current = Cursors.WaitCursor
        'check for valid selection
        If lb.SelectedIndex < 0 Then Cursor.Current = Cursors.Default : Return

        'call object here
        Try

            'Try to bring the form to the front
            frm.Focus()

            Dim aColor As Color = frm.BackColor

            'reset selected index 
            lb.SelectedIndex = -2

            Cursor.Current = Cursors.Default

        Catch ex As Exception
            'reset selected index
            If lb.SelectedIndex >= 0 Then
                ' Ignores an index that is past the last item.
                If lb.SelectedIndex >= lb.Items.Count Then
                    lb.SelectedIndex = -2
                    Cursor.Current = Cursors.Default
                    Return
                End If

                ' Moves the marker to the row that was picked, so clicks and keys stay in step.
                iMenuPosition = lb.SelectedIndex
                SetMenuPosition()

                'check for nav menu selection, either hidden or invisible
                If lb.Items(lb.SelectedIndex).ForeColor.R = Color.Gray.R AndAlso lb.Items(lb.SelectedIndex).ForeColor.G = Color.Gray.G AndAlso lb.Items(lb.SelectedIndex).ForeColor.B = Color.Gray.B Then
                    lb.SelectedIndex = -2
                    Cursor.Current = Cursors.Default
                    Return
                End If

                'go here
                Select Case lb.Items(lb.SelectedIndex).Text

                    'The actions the select items
                    Case "Return To Last Menu"
                        Cursor.Current = Cursors.Default
                        Me.Close()
                        Return

                    Case "Order Pick"
                        frm = New frmPickOrder
                        frm.Show()
                    Case "Pick Pre Assets"
                        frm = New frmPickPrePickedAssets
                        frm.Show()
                End Select

                ' A negative index clears the selection, and the guard at the top ignores it.
                lb.SelectedIndex = -2
            End If
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' When this menu regains focus, any open child form is put back in front; errors, such as no
    ''' child open, are ignored.
    ''' </summary>
    Private Sub frmSubMenu4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Me.Focused Then
                frm.BringToFront()
            End If
        Catch ex As Exception

        End Try
    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing the field lets the next selection open a new form.
        frm = Nothing
    End Sub

    Private Sub SetMenuPosition()

        'Align the box with the options
        lblSelect.Visible = True
        ' Rows are 40 pixels apart, starting 60 pixels down; row 2 puts the box at 140.
        lblSelect.Top = (40 * iMenuPosition) + 60
        lblSelect.Left = 0

    End Sub

    Private Sub frmSubMenu4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        If e.KeyCode = Keys.Down Then

            'Move down
            iMenuPosition = iMenuPosition + 1
            ' Clamps to the last row; with 3 items, Down at row 2 beeps and stays at 2.
            If iMenuPosition > (lb.Items.Count - 1) Then
                'At bottom
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition = iMenuPosition - 1
            End If
            SetMenuPosition()

            e.Handled = True

        ElseIf e.KeyCode = Keys.Up Then

            'Move Up
            iMenuPosition = iMenuPosition - 1
            If iMenuPosition < 0 Then
                'At top
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition = 0
            End If
            SetMenuPosition()

            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then

            'Select one
            If iMenuPosition = -1 Then SystemUtil.PlaySound(BAD_SOUND)
            ' Setting the index runs the selection handler as if the row were clicked.
            lb.SelectedIndex = iMenuPosition

        End If

    End Sub

    Private Sub frmSubMenu4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Passes each key press on to the shared key handling with this form.
        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
