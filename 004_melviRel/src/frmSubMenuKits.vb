''' <summary>
''' Shows a kits submenu whose rows open a build-kits form or a kit-breakdown form, or close this
''' menu. Arrow keys move a highlight label over the rows, and Enter picks the highlighted row by
''' sending control through the list's selection handler. The field frm holds the child form opened
''' from here. While frm is set, a selection only refocuses that form, and its Closed event clears
''' frm so a later selection can open a form again. iMenuPosition is shared by the key handler and
''' the selection handler so both stay on the same row.
''' </summary>
Public Class frmSubMenuKits
    Inherits frmBaseClass
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Private iMenuPosition As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        PreFormatWindow(Me, menTop)

        'Add any initialization after the InitializeComponent() call
        SetMenuPosition()
        Me.BackColor = Color.FromArgb(99, 100, 102)
    End Sub

#Region "Form Closing"

    ''' <summary>
    ''' Declared WithEvents so the Closed event of each newly assigned child form reaches
    ''' frm_Closed.
    ''' </summary>
    Private WithEvents frm As Form
    Private Sub frmSubKits_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True

        FormatWindow(Me)
        ApplyScreenSecurity()
        ListItem1.ForeColor = Color.White
        ListItem2.ForeColor = Color.White
    End Sub

#End Region

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        If lb.SelectedIndex < 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Exit Sub
        End If
        Try
            ' When no child form is open, frm is Nothing, so this call throws and the menu action
            ' runs in the Catch block; when one is open, it is refocused and nothing new opens.
            frm.Focus()
            Dim bk As Color = frm.BackColor
            ' A negative index makes this handler's first check exit at once.
            lb.SelectedIndex = -2
            System.Windows.Forms.Cursor.Current = Cursors.Default
        Catch ex As System.Exception


            'this gets set to -2 when we are done so more events wont start
            If lb.SelectedIndex < 0 Then
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'if the user has gone past the last item
            If lb.SelectedIndex >= lb.Items.Count Then
                lb.SelectedIndex = -2
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'keep menu position
            iMenuPosition = lb.SelectedIndex
            ' Moves the highlight label to a row picked directly in the list.
            SetMenuPosition()

            'check that menu item is enabled
            If lb.Items.Item(lb.SelectedIndex).ForeColor.R = Color.Gray.R AndAlso lb.Items.Item(lb.SelectedIndex).ForeColor.G = Color.Gray.G AndAlso lb.Items.Item(lb.SelectedIndex).ForeColor.B = Color.Gray.B Then
                lb.SelectedIndex = -2
                System.Windows.Forms.Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' Rows are matched by their exact text, and text with no matching case opens nothing.
            Select Case lb.Items.Item(lb.SelectedIndex).Text
                Case "Return To Last Menu"
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Close()
                    Exit Sub
                Case "Build Kits"
                    frm = New frmBuildKits
                    frm.Show()
                Case "Break Kits"
                    frm = New frmKitBreakDown
                    frm.Show()
            End Select

            lb.SelectedIndex = -2
            System.Windows.Forms.Cursor.Current = Cursors.Default

        End Try
    End Sub

    Private Sub frmSubMenu4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            If Me.Focused Then
                ' Keeps an open child form in front of this menu; when frm is Nothing, the
                ' exception is swallowed.
                frm.BringToFront()
            End If

        Catch ex As Exception

        End Try

    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing frm makes the next Focus call throw, so the next selection opens a new form.
        frm = Nothing
    End Sub

    Private Sub SetMenuPosition()
        lblSelect.Visible = True
        ' Rows sit 40 pixels apart starting at 60, so position 2 puts the label at 140.
        lblSelect.Top = 40 * iMenuPosition + 60
        lblSelect.Left = 0
    End Sub
    Private Sub frmSubMenu4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown

        'move focus region down one
        If e.KeyCode = Keys.Down Then
            iMenuPosition = iMenuPosition + 1
            ' The highlight stops at the last row; with two rows, a Down press at position 1 goes
            ' to 2 and comes back to 1.
            If iMenuPosition > lb.Items.Count - 1 Then
                PlaySound(BAD_SOUND)
                iMenuPosition = iMenuPosition - 1
            End If
            SetMenuPosition()
            e.Handled = True

            'move foucs up one region
        ElseIf e.KeyCode = Keys.Up Then
            iMenuPosition = iMenuPosition - 1
            If iMenuPosition < 0 Then
                PlaySound(BAD_SOUND)
                iMenuPosition = 0
            End If
            SetMenuPosition()
            e.Handled = True

            'pretend like a item in the scif list was clicked
        ElseIf e.KeyCode = Keys.Enter Then
            If iMenuPosition = -1 Then
                PlaySound(BAD_SOUND)
            End If
            ' Assigning the index runs lb_SelectedIndexChanged, which acts on the highlighted row.
            lb.SelectedIndex = iMenuPosition
        End If
    End Sub


    Private Sub frmSubMenu4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Passes key presses on to CallFormKeyDown, together with this form.
        CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape closes this menu, like the return row does.
        Me.Close()
    End Sub

End Class
