Option Strict Off
Imports System.Reflection
Imports Xunit

' Bark chat against the SOAP stand-in (user jsmith, settings APP_BARK_ENABLE=True;APP_BARK_SERVER=localhost)
' and prosody started by stubs/xmpp/start.sh (users jsmith and mjones, contacts of each other).
Public Class BarkTests
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance

    Private Shared Function Member(ByVal obj As Object, ByVal name As String) As Object
        Return obj.GetType().GetProperty(name, Flags).GetValue(obj, Nothing)
    End Function

    Private Shared Sub CallPrivate(ByVal obj As Object, ByVal name As String)
        obj.GetType().GetMethod(name, Flags).Invoke(obj, New Object() {Nothing, EventArgs.Empty})
    End Sub

    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

    <Fact>
    Public Sub Bark_LoginListsContactsTracksPresenceAndChats()
        Dim splash As New frmSplash
        CType(Member(splash, "txtUserName"), TextBox).Text = "jsmith"
        CType(Member(splash, "txtPassword"), TextBox).Text = "jsmith"
        CallPrivate(splash, "picLogin_Click")
        Dim menu As frmMenu = CType(Member(splash, "frm"), frmMenu)
        Dim peer As New agsXMPP.XmppClientConnection("localhost", 5222)
        Try
            Assert.True(WaitFor(Function() BarkContactList.Items.ContainsKey("mjones@localhost")))
            Dim contact As BarkContact = CType(BarkContactList.Items("mjones@localhost"), BarkContact)
            Assert.Equal("Mary Jones", contact.UserNick)
            Assert.False(contact.Online)

            ' Main menu > Bark opens the contact list.
            Dim lb As Object = Member(menu, "lb")
            For i As Integer = 0 To lb.Items.Count - 1
                If lb.Items(i).Text = "Bark" Then lb.SelectedIndex = i
            Next
            Dim contacts As frmBarkContacts = CType(Member(menu, "frm"), frmBarkContacts)
            Dim row As BarkListItem = CType(CType(Member(contacts, "contactListView"), ListView).Items(0), BarkListItem)
            Assert.Equal("mjones@localhost", row.Value)
            Assert.Equal(1, row.ImageIndex)

            ' mjones comes online: the contact and its row turn online.
            Dim received As New List(Of String)
            AddHandler peer.OnMessage, Sub(s, m)
                                           SyncLock received
                                               received.Add(m.From.Bare & ":" & m.Body)
                                           End SyncLock
                                       End Sub
            peer.Username = "mjones" : peer.Password = "mjones"
            peer.Open()
            Assert.True(WaitFor(Function() contact.Online AndAlso row.Online AndAlso row.ImageIndex = 0))

            ' Chat both ways in the message window.
            Dim chat As New frmBarkMessage
            frmSplash.chatWindow = chat
            chat.conJid = contact.UserJid
            chat.Show()
            CType(Member(chat, "txtMessage"), TextBox).Text = "Pallet 7 is ready"
            CallPrivate(chat, "btnSend_Click")
            Assert.True(WaitFor(Function()
                                    SyncLock received
                                        Return received.Contains("jsmith@localhost:Pallet 7 is ready")
                                    End SyncLock
                                End Function))
            peer.Send(New agsXMPP.protocol.client.Message("jsmith@localhost", agsXMPP.protocol.client.MessageType.chat, "On my way"))
            Dim display As TextBox = CType(Member(chat, "txtDisplay"), TextBox)
            Assert.True(WaitFor(Function() display.Text.Contains("On my way")))
            Assert.Contains("Me: Pallet 7 is ready", display.Text)
            chat.Close()

            ' mjones leaves: offline again.
            peer.Close()
            Assert.True(WaitFor(Function() Not contact.Online AndAlso row.ImageIndex = 1))
        Finally
            peer.Close()
            menu.Close()
        End Try
    End Sub

    <Fact>
    Public Sub Bark_MenuItemHiddenWhenChatIsOff()
        Dim menu As New frmMenu
        Dim lb As Object = Member(menu, "lb")
        Dim count As Integer = lb.Items.Count
        menu.DisableBarkItem()
        Assert.Equal(count - 1, lb.Items.Count)
        For i As Integer = 0 To lb.Items.Count - 1
            Assert.NotEqual("Bark", lb.Items(i).Text)
        Next
    End Sub
End Class
