''' <summary>
''' A list-row type and a chat window for one contact. BarkListItem holds the contact's JID in Value
''' and its online state beside the display text. frmBarkMessage sends typed text through frmSplash
''' and echoes it with a "Me: " prefix. Incoming text arrives through AddMessage, which plays a
''' sound first. Every display update passes through AddTextToDisplay, which marshals to the UI
''' thread and keeps the text under MaxLength.
''' </summary>
Public Class BarkListItem
    Inherits ListViewItem

    Public Online As Boolean = False
    Public Value As String = String.Empty

    Public Sub New()
        Me.Text = String.Empty
    End Sub

    Public Sub New(ByVal value As String, ByVal text As String, Optional ByVal online As Boolean = False)
        Me.Value = value
        Me.Text = text
        Me.Online = online
    End Sub
End Class


Public Class frmBarkMessage
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Private Delegate Sub AddTextToDisplayDelegate(ByVal text As String)
    ''' <summary>
    ''' The sound plays on the caller's thread, before the display update may be queued with
    ''' BeginInvoke.
    ''' </summary>
    Public Sub AddMessage(ByVal msg As String)
        SystemUtil.PlaySound(modCommonVariables.BARK_SOUND)
        AddTextToDisplay(msg)
    End Sub
    ''' <summary>
    ''' Recipient JID, set by the contact list before the window is shown.
    ''' </summary>
    Public conJid As String
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Public Sub New()
        MyBase.New()

        '
        ' Required for Windows Form Designer support
        '
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Public Sub SetTitle(ByVal titleText As String)
        menTop.SetTitle(titleText)
    End Sub

    Private Sub frmBarkMessage_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.Left = frmSplash._Left
        Me.Top = frmSplash._Top
        Me.Width = 240
        Me.txtMessage.Focus()
    End Sub

    Private Sub btnSend_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSend.Click


        ' With no chat client, nothing is sent and the typed text stays in the box.
        If Not frmSplash.chatClient Is Nothing Then
            frmSplash.SendChatMessage(conJid, Me.txtMessage.Text)
            AddTextToDisplay("Me: " & Me.txtMessage.Text)
            Me.txtMessage.Text = String.Empty
        End If
    End Sub

    Private Sub txtMessage_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtMessage.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enter reuses the send handler, which does not read its arguments.
            btnSend_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub frmBarkMessage_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed
        ' Closing clears the history, the recipient and the title.
        Me.txtDisplay.Text = String.Empty
        Me.conJid = String.Empty
        Me.SetTitle(String.Empty)
    End Sub

    Private Sub AddTextToDisplay(ByVal textString As String)
        If Me.InvokeRequired = True Then
            Dim theDelegate As New AddTextToDisplayDelegate(AddressOf AddTextToDisplay)
            Me.BeginInvoke(theDelegate, New Object() {textString})
        Else


            ' If the new line plus CRLF would reach MaxLength, that many characters are removed
            ' from the front. For example, with MaxLength 100, 90 chars shown and an 8-char
            ' message, 10 are removed, leaving 80, and appending brings it back to 90.
            If Me.txtDisplay.MaxLength <= Len(Me.txtDisplay.Text) + Len(textString) + Len(Chr(13) & Chr(10)) Then
                Me.txtDisplay.Text = Me.txtDisplay.Text.Remove(0, Len(textString) + Len(Chr(13) & Chr(10)))
            End If

            Me.txtDisplay.Text &= textString & Chr(13) & Chr(10)
            ' Putting the caret at the end scrolls the newest line into view.
            Me.txtDisplay.SelectionStart = Len(Me.txtDisplay.Text)
            Me.txtDisplay.ScrollToCaret()
            Me.txtDisplay.Refresh()
            Me.txtDisplay.Update()
        End If
    End Sub


    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub


    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

End Class
