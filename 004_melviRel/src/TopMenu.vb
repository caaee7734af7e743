Public Class TopMenu
    Inherits Panel

    'Buttons that can be shown on the menu
    Public Enum Buttons
        None
        Close
        Done
        SaveAndClose
        ''' <summary>
        ''' Help has no picture box and is skipped by the constructor.
        ''' </summary>
        Help
        [Exit]
        Logout
        LeaveComplete
        LeaveInprogress
    End Enum

    Public Event Done()
    Public Event SaveAndClose()
    Public Event CloseOnly()
    Public Event LeaveInprogress()
    Public Event LeaveComplete()


    ''' <summary>
    ''' Chains to New(Buttons.None), so a menu made this way shows no buttons.
    ''' </summary>
    Protected Sub New(ByVal Container As System.ComponentModel.IContainer)
        MyClass.New(Buttons.None)

        'Required for Windows Form Designer support
        Container.Add(Me)
    End Sub
    Private Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' Buttons are laid out right to left in the order given. Each box's designer Left puts its
    ''' right edge at 240, and OffSet shifts it left by the widths already placed. Close then Done:
    ''' Close stays at 194 (OffSet 46), Done moves to 200-46=154. A repeated value shifts the same
    ''' box again.
    ''' </summary>
    Public Sub New(ByVal ParamArray btns() As Buttons)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        Dim OffSet As Integer = 0

        'Set start point
        For Each b As Buttons In btns
            ' None and Help have no case, so they show nothing and take no space.
            Select Case b
                Case Buttons.Close
                    picClose.Image = Common.DrawCloseButton
                    picClose.Visible = True
                    picClose.Left -= OffSet
                    OffSet += picClose.Width
                Case Buttons.Done
                    picDone.Image = Common.DrawDoneButton
                    picDone.Visible = True
                    picDone.Left -= OffSet
                    OffSet += picDone.Width
                Case Buttons.SaveAndClose
                    picSaveClose.Image = Common.DrawSaveAndCloseButton
                    picSaveClose.Visible = True
                    picSaveClose.Left -= OffSet
                    OffSet += picSaveClose.Width
                Case Buttons.Exit
                    picExit.Image = Common.DrawExitButton
                    picExit.Visible = True
                    picExit.Left -= OffSet
                    OffSet += picExit.Width
                Case Buttons.Logout
                    picLogout.Image = Common.DrawLogoutButton
                    picLogout.Visible = True
                    picLogout.Left -= OffSet
                    OffSet += picLogout.Width
                Case Buttons.LeaveComplete
                    picLeaveComplete.Image = Common.DrawLeaveCompleteButton
                    picLeaveComplete.Visible = True
                    picLeaveComplete.Left -= OffSet
                    OffSet += picLeaveComplete.Width

                Case Buttons.LeaveInprogress
                    picLeaveInprogress.Image = Common.DrawLeaveInprogressButton
                    picLeaveInprogress.Visible = True
                    picLeaveInprogress.Left -= OffSet
                    OffSet += picLeaveInprogress.Width

            End Select

        Next
 
    End Sub

    ''' <summary>
    ''' Sets the title of this Window
    ''' </summary>
    ''' <param name="Title">The Text to display in the Title</param>
    Public Sub SetTitle(ByVal Title As String)
        lblTitle.Visible = False
        ' The title is drawn into the bar image at the label's position (24, 0), and the label is
        ' hidden so the text is not shown twice.
        Dim Top As Image = Common.DrawTopMenu
        Using g As Graphics = Graphics.FromImage(Top), titleFont As New Font("Arial", 12, FontStyle.Bold), titleBrush As New SolidBrush(Color.White)
            g.DrawString(Title, titleFont, titleBrush, 24, 0)
        End Using
        Dim OldImage As Image = PictureBox1.Image
        PictureBox1.Image = Top
        If OldImage IsNot Nothing AndAlso OldImage IsNot Top Then OldImage.Dispose()
    End Sub

    ''' <summary>
    ''' Closes the current window without performing any functions
    ''' </summary>
    Private Sub CloseForm()
        Try
            ' If the top-level control is not a Form, the cast fails and the message below is
            ' shown.
            CType(Me.TopLevelControl, Form).Close()
        Catch ex As Exception
            MsgBox("Could Not Close This Window")
        End Try
    End Sub

    ''' <summary>
    ''' Sends an event to the Creators window and Closes the current window
    ''' </summary>
    Private Sub picClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picClose.Click
        ' Raised before closing so handlers run while the form is still open.
        RaiseEvent CloseOnly()
        CloseForm()
    End Sub

    ''' <summary>
    ''' Exits TopShelf to the Text Screen
    ''' </summary>
    Private Sub picExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picExit.Click
        If MsgBox("Are you sure you wish to exit topShelf?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Try
                ' A failed close is ignored, and the app exits anyway.
                CType(Me.TopLevelControl, Form).Close()
            Catch ex As Exception

            End Try
            Application.Exit()
        End If
    End Sub

    ''' <summary>
    ''' Disables the Bin Filter and Closes the Current Window
    ''' </summary>
    Private Sub picLogout_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogout.Click
        ' The filter is disabled before the window closes.
        UserBinFilter.Disable()
        CloseForm()
    End Sub

    ''' <summary>
    ''' Sends an event to the Creators window (work is already sent to database)
    ''' </summary>
    Private Sub picDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picDone.Click
        ' Only raises the event; the hosting screen decides whether to close.
        RaiseEvent Done()
    End Sub

    ''' <summary>
    ''' Sends an event to the Creators window - allows the creator to save / upload data
    ''' </summary>
    Private Sub picSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picSaveClose.Click
        ' Only raises the event; the hosting screen must save and close.
        RaiseEvent SaveAndClose()
    End Sub

    Private Sub picLeaveComplete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLeaveComplete.Click
        RaiseEvent LeaveComplete()
    End Sub

    Private Sub picLeaveInprogress_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLeaveInprogress.Click
        RaiseEvent LeaveInprogress()
    End Sub


#Region "Standard Control Move"
    ''' <summary>
    ''' Shifts the control when Clicked
    ''' </summary>
    Private Sub button_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDone.MouseDown, picClose.MouseDown, picExit.MouseDown, picLogout.MouseDown, picSaveClose.MouseDown, picLeaveInprogress.MouseDown, picLeaveComplete.MouseDown
        Try
            ' Nudges the button 1 pixel down-right; MouseUp moves it back, so the two must stay
            ' paired.
            DirectCast(sender, PictureBox).Location = New Point(DirectCast(sender, PictureBox).Location.X + 1, DirectCast(sender, PictureBox).Location.Y + 1)
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Returns the control to its original position
    ''' </summary>
    Private Sub button_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles picDone.MouseUp, picClose.MouseUp, picExit.MouseUp, picLogout.MouseUp, picSaveClose.MouseUp, picLeaveInprogress.MouseUp, picLeaveComplete.MouseUp
        Try
            DirectCast(sender, PictureBox).Location = New Point(DirectCast(sender, PictureBox).Location.X - 1, DirectCast(sender, PictureBox).Location.Y - 1)
        Catch ex As Exception

        End Try
    End Sub

#End Region

End Class
