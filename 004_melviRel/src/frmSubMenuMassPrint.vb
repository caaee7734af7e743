''' <summary>
''' Shows a menu of mass-print choices and moves a selection marker over it with the arrow keys.
''' Enter hands the marker position to the list box, whose SelectedIndexChanged handler either
''' closes this form or opens a label-print form. At most one child form is held in frm at a time.
''' While it is open, choosing an entry just refocuses it. While frm is Nothing, the Focus call
''' throws, and the Catch block does the real dispatch. The child's Closed event clears frm again.
''' </summary>
Public Class frmSubMenuMassPrint
    Inherits frmBaseClass
    Implements frmBaseInterface

    Private iMenuPosition As Integer = 0
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        Call SystemUtil.PreFormatWindow(Me, Me.menTop)
        ' Places the marker on entry 0 before the form is first shown.
        Call SetMenuPosition()
        Me.BackColor = Color.FromArgb(99, 100, 102)
    End Sub

    Private WithEvents frm As Form
    Private Sub frmSubMenuMassPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form see arrow and Enter keys before the focused control does, so the KeyDown
        ' handler can drive the menu.
        KeyPreview = True

        Call SystemUtil.FormatWindow(Me)
        Call ApplyScreenSecurity()


        Me.ListItem1.ForeColor = Color.White
        Me.ListItem2.ForeColor = Color.White

    End Sub
    'Listbox selected command
    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor
        If lb.SelectedIndex < 0 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Try
            ' When frm is Nothing this line throws, so control jumps to the Catch block, which
            ' runs the menu action.
            Me.frm.Focus()

            Dim formColor As System.Drawing.Color = Me.frm.BackColor

            ' Resets the selection after each pass. If this assignment raises the event again, the
            ' check above sees an index below zero and returns at once.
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
                SetMenuPosition()

                Dim item As System.Windows.Forms.ListItem = lb.Items(lb.SelectedIndex)
                ' Entries drawn in gray are treated as disabled and ignored. The RGB parts are
                ' compared one by one because Color equality also compares the color's name.
                If item.ForeColor.R = Color.Gray.R AndAlso item.ForeColor.G = Color.Gray.G AndAlso item.ForeColor.B = Color.Gray.B Then
                    lb.SelectedIndex = -2
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If


                Select Case lb.Items(lb.SelectedIndex).Text
                    Case "Return To Last Menu"
                        Cursor.Current = Cursors.Default
                        Me.Close()
                        Exit Sub
                    Case "Mass Bin Print"
                        Dim frm As frmDynamicMassLabelPrint
                        frm = New frmDynamicMassLabelPrint
                        frm.printMessage = "Please choose which bins you would like to print.  (To print all, leave both fields blank.)"
                        frm.custom1TextFieldLabel = "Starting Bin"
                        frm.custom1TextFieldKeyName = "StartBin"
                        frm.custom2TextFieldLabel = "Ending Bin"
                        frm.custom2TextFieldKeyName = "EndBin"
                        frm.labelsSet = "MassBinPrint"
                        ' Stores the child in the WithEvents field so its Closed event reaches
                        ' frm_Closed. The local variable of the same name shadows the field until
                        ' this line.
                        Me.frm = frm
                        Me.frm.Show()
                End Select

                lb.SelectedIndex = -2
            End If
            Cursor.Current = Cursors.Default
            Exit Sub

        End Try
    End Sub


    'Form got focus
    Private Sub frmSubMenu4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Me.Focused Then
                ' The empty Catch swallows the exception raised when no child form is open.
                Me.frm.BringToFront()
            End If
        Catch ex As Exception
        End Try
    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        frm = Nothing
    End Sub

    'Set where in the menu we are
    Private Sub SetMenuPosition()
        With lblSelect
            .Visible = True
            ' Entries are 40 pixels apart, starting at 60. For example, position 2 puts the marker
            ' at Top 140.
            .Top = (40 * iMenuPosition) + 60
            .Left = (0)
        End With
    End Sub

    Private Sub frmSubMenu4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'Scroll down

        If e.KeyCode = Keys.Down Then
            iMenuPosition += 1
            ' With two items, pressing Down at position 1 gives 2, which is past the last index 1.
            ' A sound plays and the position goes back to 1.
            If iMenuPosition > (lb.Items.Count - 1) Then
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition -= 1
            End If
            Call SetMenuPosition()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Up Then
            iMenuPosition -= 1
            If iMenuPosition < 0 Then
                SystemUtil.PlaySound(BAD_SOUND)
                iMenuPosition = 0
            End If
            Call SetMenuPosition()
            e.Handled = True

        ElseIf e.KeyCode = Keys.Enter Then

            If iMenuPosition = -1 Then SystemUtil.PlaySound(BAD_SOUND)
            ' Because the selection was reset to -2, this assignment always changes the index and
            ' runs the dispatch above.
            lb.SelectedIndex = iMenuPosition
        End If

    End Sub

    Private Sub frmSubMenu4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Passes key presses on to the shared SystemUtil routine.
        Call SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Call Me.Close()
    End Sub

End Class
