''' <summary>
''' Presents a list menu whose entries each open one child form, with at most one child tracked at a
''' time in frm. Arrow keys move a highlight label over the rows, and Enter copies that row into the
''' list's selection, so keyboard and tap both reach lb_SelectedIndexChanged. While frm is set, a
''' selection only brings that form to the front. Once it closes, frm_Closed clears the reference,
''' and the next selection opens the form chosen by entry text and settings.
''' </summary>
Public Class frmSubMenu1
    Inherits frmBaseClass
    Implements frmBaseInterface

    ''' <summary>
    ''' Top bar built with only a Close button; it is handed to PreFormatWindow in the constructor.
    ''' </summary>
    Friend WithEvents menTop As melviRel.TopMenu = New melviRel.TopMenu(New melviRel.TopMenu.Buttons() {melviRel.TopMenu.Buttons.Close})

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, Me.menTop)

        'Add any initialization after the InitializeComponent() call.
        SetMenuPosition()

        'Add any initialization after the InitializeComponent() call
        Me.BackColor = Color.FromArgb(99, 100, 102)

    End Sub

#Region " Member Variables "

#End Region

#Region " Properties "

    ''' <summary>
    ''' Child form currently open from this menu. WithEvents lets frm_Closed reset it to Nothing,
    ''' which is what allows the next selection to open a new form.
    ''' </summary>
    Private WithEvents frm As Form

#End Region

#Region " Methods "

    Private Sub frmSubMenu1_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Lets the form receive Up, Down and Enter in frmSubMenu1_KeyDown before the focused
        ' control handles them.
        Me.KeyPreview = True

        SystemUtil.FormatWindow(Me)
        ApplyScreenSecurity()

        Me.ListItem1.ForeColor = Color.White


    End Sub

    Private Sub lb_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lb.SelectedIndexChanged
        Application.DoEvents()

        Cursor.Current = Cursors.WaitCursor
        ' A negative index means nothing is selected, including after this handler resets the
        ' selection, so there is nothing to open.
        If lb.SelectedIndex < 0 Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If
        ' Launching lives in the Catch block. When frm is Nothing, BringToFront throws and control
        ' falls into the branch that opens a form. When frm is set, the existing form is raised
        ' and the selection is cleared.
        Try
            Me.frm.BringToFront()
            Dim sString As Color
            sString = Me.frm.BackColor

            ' Clears the selection so tapping the same entry again changes the index and raises
            ' the event again.
            lb.SelectedIndex = -2

            Cursor.Current = Cursors.Default

        Catch ex As Exception


            If lb.SelectedIndex >= 0 Then
                If lb.SelectedIndex >= Me.lb.Items.Count Then
                    lb.SelectedIndex = -2

                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    ' Moves the highlight label to the tapped row so a following arrow key starts
                    ' from there.
                    Me.iMenuPosition = lb.SelectedIndex
                    SetMenuPosition()

                    ' Entries drawn in gray are refused. Only R, G and B are compared because
                    ' Color equality also checks the color's name, so an RGB 128,128,128 value
                    ' would not equal Color.Gray.
                    If Me.lb.Items.Item(lb.SelectedIndex).ForeColor.R = Color.Gray.R AndAlso _
                       Me.lb.Items.Item(lb.SelectedIndex).ForeColor.G = Color.Gray.G AndAlso _
                       Me.lb.Items.Item(lb.SelectedIndex).ForeColor.B = Color.Gray.B Then

                        lb.SelectedIndex = -2

                        Cursor.Current = Cursors.Default

                        Exit Sub
                    End If
                    ' Entries are matched by text because Packing is added only when
                    ' LorsavexPackingWavePickBinders is set, which shifts the indexes of Verify
                    ' Order and Ship.
                    Select Case Me.lb.Items.Item(lb.SelectedIndex).Text
                        Case "Return To Main Menu"

                            Cursor.Current = Cursors.Default
                            Me.Close()
                            Exit Sub

                        Case "Receiving"
                            ' A form is picked here only when CheckForCustomScreen returns False.
                            ' ALLOW_RECEIVE_PRERECEIVED_ASSETS is tested first, so it wins over
                            ' USE_LEGACY_RECEIVE_FORM when both are "true".
                            If SystemUtil.CheckForCustomScreen("frmPOReceive", Me.frm, Me) = False Then
                                If Settings.Item("ALLOW_RECEIVE_PRERECEIVED_ASSETS").ToLower() = "true" Then
                                    Me.frm = New frmSubMenu6
                                ElseIf Settings.Item("USE_LEGACY_RECEIVE_FORM").ToLower = "true" Then
                                    Me.frm = New frmPOReceive
                                Else
                                    Me.frm = New frmPOReceive2
                                End If
                            End If
                            Me.frm.Show()

                        Case "Order Pick"
                            If SystemUtil.CheckForCustomScreen("frmPickOrder", Me.frm, Me) = False Then
                                ' Same order as Receiving: the pre-picked setting selects
                                ' frmSubMenu5, otherwise frmPickOrder is opened.
                                If Settings.Item("ALLOW_PICK_PREPICKED_ASSETS").ToLower() = "true" Then
                                    Me.frm = New frmSubMenu5
                                ElseIf Settings.Item("USE_LEGACY_ORDER_PICK_FORM").ToLower = "true" Then
                                    Me.frm = New frmPickOrder
                                Else
                                    Me.frm = New frmPickOrder
                                End If
                            End If
                            Me.frm.Show()

                        Case "Packing"
                            ' With the flag off, frm stays Nothing and no form is shown, so the
                            ' next selection again takes the launch path.
                            If (Settings.GetAsBoolean("LorsavexPackingWavePickBinders", False)) Then
                                Me.frm = New frmDynByCustomer(WELMETEC_Support.InstanceType.Lorsavex, WELMETEC_Support.ActionType.WavePickBindersEmail)
                            Else
                                Me.frm = Nothing
                            End If
                            If Not Me.frm Is Nothing Then Me.frm.Show()
                        Case "Wave Pick"
                            If Settings.Item("USE_LEGACY_WAVE_PICK_FORM").ToLower = "true" Then
                                Me.frm = New frmWavePickOrders
                                Me.frm.Show()
                            Else
                                ' When queues are enforced and frmWavePick2 has no QueueName yet,
                                ' the queue selection input opens instead of the wave pick screen.
                                If Settings.Item("EnforceQueueAssignment").ToLower = "true" Then
                                    If String.IsNullOrEmpty(frmWavePick2.QueueName) = True Then
                                        Me.frm = New frmDynamicInput("Queue Selection", "Select A Queue", False, frmDynamicInput.InputMode.QueueSelection, -1, Nothing)
                                    Else
                                        Me.frm = New frmWavePick2
                                    End If
                                Else
                                    Me.frm = New frmWavePick2
                                End If
                                Me.frm.Show()
                            End If

                        Case "Ship"
                            Me.frm = New frmShipping
                            Me.frm.Show()

                        Case "Verify Order"
                            Me.frm = New frmVerifyOrder(frmVerifyOrder.VerificationIndicator.Verified)
                            Me.frm.Show()
                    End Select

                    ' Resets the selection after a launch; if the reset raises the event again, it
                    ' returns at the negative-index check.
                    lb.SelectedIndex = -2

                End If
            End If

            Cursor.Current = Cursors.Default


        End Try

    End Sub

    Private Sub frmSubMenu1_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
        Try
            ' Keeps an open child form above this menu when the menu gets focus; with frm Nothing
            ' the call throws and the exception is ignored.
            If Me.Focused Then Me.frm.BringToFront()

        Catch ex As Exception

        End Try

    End Sub
    Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
        ' Clearing the reference makes the next selection fail BringToFront and open a new form.
        Me.frm = Nothing
    End Sub


    Private Sub SetMenuPosition()
        Me.lblSelect.Visible = True
        ' Rows are 40 pixels apart starting at 30: position 2 puts the label at 40 * 2 + 30 = 110.
        Me.lblSelect.Top = 40 * Me.iMenuPosition + 30
        Me.lblSelect.Left = 0

    End Sub

#End Region


    ''' <summary>
    ''' Zero-based row of the highlight label; the arrow keys hold it between 0 and Items.Count - 1.
    ''' </summary>
    Dim iMenuPosition As Integer = 0
    Private Sub frmSubMenu1_KeyDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles Me.KeyDown
        Select Case e.KeyCode
            Case Keys.Down
                Me.iMenuPosition = Me.iMenuPosition + 1

                ' Past the last row, the error sound plays and the position steps back, so with 5
                ' items it stops at 4.
                If Me.iMenuPosition > Me.lb.Items.Count - 1 Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    Me.iMenuPosition = Me.iMenuPosition - 1
                End If

                SetMenuPosition()
                e.Handled = True
            Case Keys.Up

                Me.iMenuPosition = Me.iMenuPosition - 1

                If Me.iMenuPosition < 0 Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    Me.iMenuPosition = 0
                End If


                SetMenuPosition()
                e.Handled = True
            Case Keys.Enter

                If Me.iMenuPosition = -1 Then

                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                End If
                ' Selecting the highlighted row runs lb_SelectedIndexChanged, the same path as a
                ' tap.
                lb.SelectedIndex = iMenuPosition

        End Select
    End Sub

    Private Sub frmSubMenu1_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate

    End Sub
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Forwards typed characters to SystemUtil.CallFormKeyDown along with this form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape handling through frmBaseInterface closes the menu, like Return To Main Menu.
        Me.Close()

    End Sub
End Class
