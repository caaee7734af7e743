' Presents a receiving submenu as a list and opens one child form at a time from it. The arrow
' keys move a highlight label over the rows, and Enter turns the highlighted row into the list's
' selection, which raises the selection handler. That handler refocuses the open child form if
' there is one, and otherwise opens the form for the chosen row. The field frm holds that child
' until it closes, and the Activated handler brings it back to the front.
Option Explicit On 

Imports PartLookupBox
Imports OpenNETCF.Net
Imports System.Web.Services
Imports System.Security.Cryptography
Imports OpenNETCF.Windows.Forms

Partial Public Class frmSubMenu6
    Inherits frmBaseClass
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private WithEvents frm As Form
    ''' <summary>
    ''' Highlighted row index, which the arrow keys keep between 0 and the item count minus one. A
    ''' list selection also sets it, and SetMenuPosition reads it to place the highlight.
    ''' </summary>
    Private iMenuPosition As Integer = 0

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call.
        Call SystemUtil.PreFormatWindow(Me, menTop)
        SetMenuPosition()
        Me.BackColor = Color.FromArgb(99, 100, 102)
    End Sub

    Private Sub frmSubMenu5_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Lets the form see arrow and Enter keys before the list control does, so the KeyDown
        ' handler can drive the menu.
        Me.KeyPreview = True
        Call SystemUtil.FormatWindow(Me)
        Call Me.ApplyScreenSecurity()

        Me.ListItem1.ForeColor = Color.White

    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As Object, ByVal e As EventArgs) Handles lb.SelectedIndexChanged
        Dim f As Form

        Cursor.Current = Cursors.WaitCursor

        If lb.SelectedIndex < 0 Then
            Cursor.Current = Cursors.Default
        Else
            Try

                ' When no child form is open, frm is Nothing, so Focus throws and the Catch block
                ' does the actual launch. With a child open, the selection only refocuses that
                ' child.
                f = Me.frm
                f.Focus()
                Dim oColor = f.BackColor


                ' Clear the Group SelectedIndex 

                lb.SelectedIndex = -2
                Cursor.Current = Cursors.Default

            Catch ex As Exception
                If lb.SelectedIndex >= 0 Then
                    ' Guards against an index past the end of the list before it is used to read
                    ' an item.
                    If lb.SelectedIndex >= lb.Items.Count Then
                        lb.SelectedIndex = -2
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    ' Set programically location
                    Me.iMenuPosition = lb.SelectedIndex
                    Call SetMenuPosition()

                    ' NOTE! This code doesn't affect the layering on top problem
                    With lb.Items(lb.SelectedIndex)
                        ' Rows drawn in gray count as unavailable: if the colour matches
                        ' Color.Gray by its RGB values, the selection is cleared without opening
                        ' anything.
                        If .ForeColor.R = Color.Gray.R AndAlso .ForeColor.G = Color.Gray.G AndAlso .ForeColor.B = Color.Gray.B Then
                            lb.SelectedIndex = -2
                            Cursor.Current = Cursors.Default
                            Exit Sub
                        End If
                    End With

                    Select Case lb.Items(lb.SelectedIndex).Text
                        Case "Return To Last Menu" 'return to main menu

                            Cursor.Current = Cursors.Default
                            Me.Close()

                            Exit Sub

                        Case "Receiving"
                            ' The setting is compared in lower case, so "True" or "TRUE" picks the
                            ' legacy receiving form and any other value picks the newer one.
                            If Settings("USE_LEGACY_RECEIVE_FORM").ToLower = "true" Then
                                Me.frm = New frmPOReceive
                            Else
                                Me.frm = New frmPOReceive2
                            End If
                            Me.frm.Show()
                        Case "Receive Pre Assets"
                            Me.frm = New frmReceivePreReceivedAssets
                            Me.frm.Show()
                    End Select
                    ' Resets the selection once the row has been handled, so picking the same row
                    ' again still registers as a change.
                    lb.SelectedIndex = -2
                End If
                Cursor.Current = Cursors.Default
            End Try
        End If
    End Sub


    Private Sub frmSubMenu4_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        'if the form focused but the child form not
        Dim f As Form

        Try
            If Me.Focused Then

                f = Me.frm

                ' If no child is open, BringToFront throws and the empty Catch ignores it.
                f.BringToFront()


            End If

        Catch ex As Exception
        End Try

    End Sub
    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing the reference sends the next list selection back into the launch path.
        Me.frm = Nothing
    End Sub
    Private Sub SetMenuPosition()
        Me.lblSelect.Visible = True
        ' Each row is 40 pixels tall below a 60-pixel offset, so position 2 puts the label at
        ' 2*40+60 = 140.
        Me.lblSelect.Top = (40 * Me.iMenuPosition) + 60
        Me.lblSelect.Left = 0
    End Sub

    Private Sub frmSubMenu4_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
        'This routine manipulates the location of the products menu choices
        'So the enter key will navigate to that form

        If e.KeyCode = System.Windows.Forms.Keys.Down Then
            Me.iMenuPosition = Me.iMenuPosition + 1

            ' At the last row, another Down plays the error sound and undoes the step; with 3
            ' items, position 3 goes back to 2.
            If Me.iMenuPosition > Me.lb.Items.Count - 1 Then
                SystemUtil.PlaySound(BAD_SOUND)
                Me.iMenuPosition = Me.iMenuPosition - 1
            End If

            Call SetMenuPosition()
            e.Handled = True

            Exit Sub

        End If

        If e.KeyCode = System.Windows.Forms.Keys.Up Then
            Me.iMenuPosition = Me.iMenuPosition - 1

            If Me.iMenuPosition < 0 Then
                SystemUtil.PlaySound(BAD_SOUND)
                Me.iMenuPosition = 0
            End If

            Call SetMenuPosition()
            e.Handled = True

            Exit Sub

        End If

        If e.KeyCode = System.Windows.Forms.Keys.Enter Then

            If Me.iMenuPosition = -1 Then
                SystemUtil.PlaySound(BAD_SOUND)
            End If

            ' Setting the index raises lb_SelectedIndexChanged, which opens the form for that row.
            Me.lb.SelectedIndex = Me.iMenuPosition

            Exit Sub

        End If

    End Sub

    Private Sub frmSubMenu4_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Passes key presses to SystemUtil.CallFormKeyDown together with this form.
        Call SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    ''' <summary>
    ''' Called through frmBaseInterface, and closes this menu directly.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        'only close the form when the child forms are closed
        Me.Close()

    End Sub
End Class
