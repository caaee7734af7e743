' Shows the main menu as a list, moves a selection highlight with the arrow keys, and opens one
' child screen at a time for the chosen entry. The open child is held in frm. The selection
' handler focuses that child if it exists; otherwise its catch branch creates a new screen from
' the entry's text. frm_Closed clears frm so that the next choice opens a fresh screen. Keyboard
' navigation tracks iMenuPosition on its own and hands it to the list on Enter, which raises the
' selection handler. Contact status updates are passed on only while the open child is the
' contacts screen.
Imports System.Data.Odbc
Imports PartLookUpBox
Imports System.Threading
Imports System.Resources

Partial Public Class frmMenu
    Implements frmBaseInterface

    ''' <summary>
    ''' The top bar offers only the Logout button.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Logout})
    Public printerIP As String

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        PreFormatWindow(Me, menTop)
        SetMenuPosition()
        Me.BackColor = System.Drawing.Color.FromArgb(CType(99, Byte), CType(100, Byte), CType(102, Byte))
    End Sub

    ''' <summary>
    ''' The single child screen opened from this menu, or Nothing while none is open; WithEvents
    ''' lets frm_Closed clear it.
    ''' </summary>
    Private WithEvents frm As Form
    ''' <summary>
    ''' Zero-based row of the highlight, kept between 0 and the last list index by the key handler.
    ''' </summary>
    Private iMenuPosition As Int32 = 0

    Public Sub SetContactStatus(ByVal online As Boolean, ByVal contactJid As String)
        ' TypeOf is False when frm is Nothing, so updates that arrive with no contacts screen open
        ' are dropped.
        If TypeOf frm Is frmBarkContacts Then
            DirectCast(frm, frmBarkContacts).SetContactStatus(online, contactJid)
        End If
    End Sub

    Public Sub DisableBarkItem()
        lb.Items.Remove(listItemBark)
    End Sub

    'handle gui
    Private Sub frmMenu_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        ' When frm is Nothing the call throws, and the catch refreshes the user label instead.
        Try
            If Me.Focused Then
                frm.BringToFront()
            End If
        Catch ex As Exception
            lblCurrentUser.Text = dsACTIVE_USER.Tables(0).Rows(0)("FirstName") & " " & dsACTIVE_USER.Tables(0).Rows(0)("LastName")
        End Try
    End Sub

    Private Sub frmMenu_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'handle gui
        Me.KeyPreview = True
        FormatWindow(Me)

        'Apply device security rights
        ApplyScreenSecurity(Me)

        lblCurrentUser.Text = dsACTIVE_USER.Tables(0).Rows(0)("FirstName") & " " & dsACTIVE_USER.Tables(0).Rows(0)("LastName")

    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        'this handles the auto index 0 after selecting an index on Dispose
        If lb.SelectedIndex < 0 Then
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return
        End If
        ' If a child screen is open, frm.Focus succeeds and the menu only returns focus to it and
        ' clears the selection; with frm Nothing the call throws, and the catch below opens the
        ' chosen screen.
        Try
            frm.Focus()
            Dim clrBack As Color = frm.BackColor
            lb.SelectedIndex = -2
            System.Windows.Forms.Cursor.Current = Cursors.Default
            Return
        Catch ex As Exception
            'handle gui
            If lb.SelectedIndex >= 0 Then
                If lb.SelectedIndex >= lb.Items.Count Then
                    lb.SelectedIndex = -2
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Return
                End If
                ' Moves the highlight to the picked row, so later arrow-key moves start from
                ' there.
                iMenuPosition = lb.SelectedIndex
                SetMenuPosition()
                Dim li As ListItem = lb.Items(lb.SelectedIndex)

                ' Entries drawn in gray text count as disabled; only red, green and blue are
                ' compared, so alpha is ignored.
                If li.ForeColor.R = Color.Gray.R AndAlso _
                    li.ForeColor.G = Color.Gray.G AndAlso _
                    li.ForeColor.B = Color.Gray.B Then
                    If lb.Items(lb.SelectedIndex).Text = "Check In / Out" Then
                        MsgBox("Check In/Out is an add on module. It is either not enabled for your user group or not installed in your topShelf instance. Contact Sales for more information.")
                    End If
                    lb.SelectedIndex = -2
                    System.Windows.Forms.Cursor.Current = Cursors.Default
                    Return
                End If

                With lb.Items(lb.SelectedIndex)
                    ' Matching is on the visible text, so an entry whose text is not listed here
                    ' opens nothing.
                    Select Case .Text
                        Case "Shipping / Receiving"
                            'handle gui
                            frm = New frmSubMenu1()
                            frm.Show()
                        Case "Bin Move / Put Away"
                            'handle gui
                            frm = New frmSubMenu2()
                            frm.Show()
                        Case "Inventory"
                            'handle gui
                            frm = New frmSubMenu3()
                            frm.Show()
                        Case "Tools"
                            'handle gui
                            frm = New frmSubMenuTools()
                            frm.Show()
                        Case "Check In / Out"
                            frm = New frmCheckInOut()
                            frm.Show()
                        Case "My Tasks"
                            frm = New frmUserTaskList
                            frm.Show()
                        Case "Bark"
                            frm = New frmBarkContacts()
                            frm.Show()
                    End Select
                End With
                ' Clearing the selection lets the same entry raise SelectedIndexChanged again when
                ' chosen later.
                lb.SelectedIndex = -2
            End If
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub frm_Closed(ByVal sender As Object, ByVal e As EventArgs) Handles frm.Closed
        ' Clearing the field makes the next menu choice create a new screen instead of focusing
        ' the closed one.
        frm = Nothing
    End Sub


    Private Sub SetMenuPosition()
        lblSelect.Visible = True
        ' Rows are 40 pixels apart, starting 60 down; row 2 puts the label at 40 * 2 + 60 = 140.
        lblSelect.Top = 40 * iMenuPosition + 60
        lblSelect.Left = 0
    End Sub

    Private Sub frmMenu_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown, menTop.KeyDown, lb.KeyDown

        ' Moving past the last row beeps and steps back, so with 5 items the position stays at 4.
        If e.KeyCode = Keys.Down Then
            iMenuPosition = iMenuPosition + 1
            If iMenuPosition > lb.Items.Count - 1 Then
                PlaySound(BAD_SOUND)
                iMenuPosition = iMenuPosition - 1
            End If
            SetMenuPosition()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Up Then
            iMenuPosition = iMenuPosition - 1
            If iMenuPosition < 0 Then
                PlaySound(BAD_SOUND)
                iMenuPosition = 0
            End If
            SetMenuPosition()
            e.Handled = True
        ElseIf e.KeyCode = Keys.Enter Then
            If iMenuPosition = -1 Then
                PlaySound(BAD_SOUND)
            End If
            ' Setting the index raises lb_SelectedIndexChanged, which opens the screen for this
            ' row.
            lb.SelectedIndex = iMenuPosition
        End If
    End Sub

    Private Sub frmMenu_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub
    ''' <summary>
    ''' Called through frmBaseInterface; closing the form ends the main menu.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
