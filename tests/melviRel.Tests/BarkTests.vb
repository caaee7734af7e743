Option Strict Off
Imports System.Net.Sockets
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>A test that needs the chat server: skipped only where prosody is not installed.</summary>
Public Class ProsodyFactAttribute
    Inherits FactAttribute

    ''' <summary>
    ''' The skip is decided once, when the attribute is built, only by whether the server binary
    ''' exists at this fixed path; a machine that has the file runs the test even if no server can
    ''' be started.
    ''' </summary>
    Public Sub New()
        If Not File.Exists("/usr/bin/prosody") Then Skip = "prosody is not installed"
    End Sub
End Class

''' <summary>The chat server (stubs/xmpp/start.sh: prosody on 127.0.0.1:5222, the seed's users), started unless one runs.</summary>
Public Class ChatServerFixture
    Implements IDisposable

    ''' <summary>
    ''' Folder whose path the start script prints on its standard output; it stays unset when the
    ''' constructor returns early, and Dispose then stops nothing.
    ''' </summary>
    Private ReadOnly Dir As String

    Public Sub New()
        ' Nothing is started when the binary is missing or something already answers on port 5222.
        ' A server that was already running is reused, and since Dir stays unset it is never
        ' killed here.
        If Not File.Exists("/usr/bin/prosody") OrElse Listening() Then Return
        ' The script is found by climbing five folders up from the test binaries' folder. If the
        ' build output moves to a different depth, this path no longer resolves.
        Dim script As String = Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "../../../../../stubs/xmpp/start.sh")
        Dim psi As New ProcessStartInfo("bash", """" & Path.GetFullPath(script) & """") With {.UseShellExecute = False, .RedirectStandardOutput = True}
        Using p As Process = Process.Start(psi)
            ' ReadToEnd blocks until the script closes its output, so the script has to return
            ' once the server is launched. Its whole trimmed output is taken as the server's
            ' working folder.
            Dir = p.StandardOutput.ReadToEnd().Trim()
            p.WaitForExit()
        End Using
    End Sub

    ''' <summary>
    ''' A connect that succeeds means something listens on the chat port. Only SocketException
    ''' (refused, unreachable) counts as not listening; any other exception propagates.
    ''' </summary>
    Private Shared Function Listening() As Boolean
        Try
            Using c As New TcpClient("127.0.0.1", 5222)
                Return True
            End Using
        Catch ex As SocketException
            Return False
        End Try
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        ' Returns when this fixture started nothing or no pid file is left. Otherwise the pid
        ' file's text is parsed as a process id.
        If Dir = "" OrElse Not File.Exists(Dir & "/prosody.pid") Then Return
        Using p As Process = Process.GetProcessById(CInt(File.ReadAllText(Dir & "/prosody.pid")))
            p.Kill()
            ' Waiting for exit before deleting the folder means the killed server no longer holds
            ' files in it.
            p.WaitForExit()
        End Using
        Directory.Delete(Dir, True)
    End Sub
End Class

''' <summary>
''' Bark chat: clerk1 (whose group has APP_BARK_ENABLE) logs in, gets the other seed user as a contact,
''' follows that contact's presence and chats with it from the contact list.
''' </summary>
<Collection("WarehouseServer")>
Public Class BarkTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IClassFixture(Of ChatServerFixture)

    ''' <summary>
    ''' Only the warehouse fixture is kept. The chat fixture is injected just so xUnit creates it,
    ''' and so starts the server, before the test runs.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture, ByVal chat As ChatServerFixture)
        Me.Server = server
    End Sub

    ''' <summary>
    ''' Polls for up to ten seconds. Every 50 ms it pumps the Windows Forms message queue so events
    ''' marshalled to the UI thread (presence, messages) are handled. The condition is checked once
    ''' more after the loop, so the result is False only when it still fails at the deadline.
    ''' </summary>
    Private Shared Function WaitFor(ByVal condition As Func(Of Boolean)) As Boolean
        Dim deadline As Date = Now.AddSeconds(10)
        Do Until condition() OrElse Now > deadline
            Application.DoEvents()
            Threading.Thread.Sleep(50)
        Loop
        Return condition()
    End Function

    <ProsodyFact>
    Public Sub LoginListsContactsTracksPresenceAndChats()
        Dim splash As New frmSplash
        Find(splash, "txtUserName").Text = "clerk1"
        Find(splash, "txtPassword").Text = "clerk1"
        ' Logs in through the splash form's own click handler. An empty list from Dialogs.Run
        ' means no dialog appeared during login.
        Assert.Empty(Dialogs.Run(Sub() Click(splash, "picLogin_Click")))
        Dim menu As frmMenu = Application.OpenForms.OfType(Of frmMenu)().Single()
        ' Chat users are the main user names, "@" written "#": the contact is picker1's.
        Dim chatJid As Func(Of String, String) = Function(user) Server.Table("Users").Elements().Single(Function(u) u.Element("username").Value = user).Element("MainUsername").Value.Replace("@"c, "#"c) & "@" & Settings("APP_BARK_SERVER")
        Dim peerJid As String = chatJid("picker1"), myJid As String = chatJid("clerk1")
        Dim peer As New agsXMPP.XmppClientConnection(Settings("APP_BARK_SERVER"), 5222)
        peer.Username = peerJid.Split("@"c)(0)
        ' The peer logs in with its address's local part as both user name and password; the test
        ' relies on the chat account being set up that way.
        peer.Password = peer.Username
        Dim received As New List(Of String)
        ' The handler runs on the client library's own thread, hence the lock. Each message is
        ' kept as bare sender address, a colon and the body, the form the final check compares.
        AddHandler peer.OnMessage, Sub(s, m)
                                       SyncLock received
                                           received.Add(m.From.Bare & ":" & m.Body)
                                       End SyncLock
                                   End Sub
        Try
            ' The contact list is filled asynchronously after login, so the test waits for the
            ' peer's entry instead of checking once.
            Assert.True(WaitFor(Function() BarkContactList.Items.ContainsKey(peerJid)))
            Dim contact As BarkContact = CType(BarkContactList.Items(peerJid), BarkContact)
            Assert.Equal("Pat Picker", contact.UserNick)
            ' The peer has not opened its connection yet, so the contact must still be offline.
            Assert.False(contact.Online)

            ' Main menu > Bark opens the contact list; an offline contact can't be chatted with.
            Dim lb As Object = Find(menu, "lb")
            ' With Option Strict Off, Items, Text and SelectedIndex are late bound on the menu's
            ' list control. Selecting the "Bark" entry opens the contact list, just as a user's
            ' choice does.
            For i As Integer = 0 To lb.Items.Count - 1
                If lb.Items(i).Text = "Bark" Then lb.SelectedIndex = i
            Next
            Dim contacts As frmBarkContacts = Application.OpenForms.OfType(Of frmBarkContacts)().Single()
            Dim list As ListView = Find(contacts, "contactListView")
            ' Single also asserts that the list shows exactly one contact row.
            Dim row As BarkListItem = CType(list.Items.Cast(Of ListViewItem)().Single(), BarkListItem)
            Assert.Equal(peerJid, row.Value)
            ' Image 1 is the offline picture and image 0 the online one, as the later waits show.
            Assert.Equal(1, row.ImageIndex)
            Assert.Equal(New String() {"Contact Not Online"}, Dialogs.Run(Sub() row.Selected = True).ToArray())
            ' Deselected so that selecting the same row later raises the selection change again.
            row.Selected = False

            ' The contact comes online: contact and row turn online.
            peer.Open()
            ' Opening the peer's connection makes the chat server send its presence. Both the
            ' contact object and its list row must turn online, row image included.
            Assert.True(WaitFor(Function() contact.Online AndAlso row.Online AndAlso row.ImageIndex = 0))

            ' Choosing the row opens the chat: a message each way.
            Dim display As String = Nothing
            ' Selecting the row below does not return until the chat window closes, so the chat is
            ' driven from timer ticks that run inside that window's message loop.
            Dim t As New Timer With {.Interval = 100}
            AddHandler t.Tick, Sub()
                                   Dim chat As frmBarkMessage = frmSplash.chatWindow
                                   If chat Is Nothing OrElse Not chat.Visible Then Return
                                   ' Stopped first, so ticks firing while WaitFor pumps messages
                                   ' cannot start a second run of this handler.
                                   t.Stop()
                                   Find(chat, "txtMessage").Text = "Pallet 7 is ready"
                                   Click(chat, "btnSend_Click")
                                   ' Waits until the peer has the message before replying, which
                                   ' fixes the order of the two lines in the display.
                                   WaitFor(Function()
                                               SyncLock received
                                                   Return received.Count > 0
                                               End SyncLock
                                           End Function)
                                   peer.Send(New agsXMPP.protocol.client.Message(myJid, agsXMPP.protocol.client.MessageType.chat, "On my way"))
                                   WaitFor(Function() Find(chat, "txtDisplay").Text.Contains("On my way"))
                                   display = Find(chat, "txtDisplay").Text
                                   ' Closing the window ends the blocking selection, and the test
                                   ' continues with the captured text.
                                   chat.Close()
                               End Sub
            t.Start()
            row.Selected = True
            t.Dispose()
            ' Exactly one message arrived, and it came from clerk1's bare address.
            Assert.Equal(New String() {myJid & ":Pallet 7 is ready"}, received.ToArray())
            Assert.Contains("Me: Pallet 7 is ready", display)
            Assert.Contains("On my way", display)

            ' The contact leaves: offline again.
            peer.Close()
            ' Closing the peer's connection takes it offline. Both the contact and the row image
            ' must switch back.
            Assert.True(WaitFor(Function() Not contact.Online AndAlso row.ImageIndex = 1))
            contacts.Close()
        Finally
            peer.Close()
            ' Logs out through the menu's top bar, so later tests in the collection do not start
            ' with clerk1 logged in.
            Click(Find(menu, "menTop"), "picLogout_Click")
            splash.Dispose()
        End Try
    End Sub
End Class
