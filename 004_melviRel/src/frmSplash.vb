Imports System.IO
Imports System.Reflection
Imports System.Web.Services.Protocols

''' <summary>
''' Startup form: it authorizes the device against the support web service, then shows the login
''' fields. A successful login opens frmMenu and, when the setting enables it, connects the XMPP
''' chat client whose contacts and messages are handled here.
''' </summary>
Public Class frmSplash
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Menu form opened after a successful login. Presence updates are forwarded to it only when it
    ''' is not Nothing.
    ''' </summary>
    Private WithEvents frm As frmMenu
    Public printerIP As String
    Friend WithEvents menTop As TopMenu
    ''' <summary>
    ''' Device identifier read in Load and refreshed before a software update. Load sends it to
    ''' AuthorizeDevice.
    ''' </summary>
    Private oAuthResult As IAsyncResult
    ''' <summary>
    ''' Chat account name, fetched at login only when the chat client is enabled. SetUpChatClient
    ''' rewrites it before use.
    ''' </summary>
    Private UUI As String

    ''' <summary>
    ''' Id placed on the roster request. chatClient_OnIq ignores any result whose id differs, so
    ''' both places must use this same value.
    ''' </summary>
    Private Roster_ID As String = "roster_1"

    Private webUserName As String = String.Empty

    ''' <summary>
    ''' Position of the splash form, recorded in Load before SystemUtil.FormatWindow runs. The
    ''' fields are Shared, so other code can read them without an instance.
    ''' </summary>
    Public Shared _Top As Integer = 0
    Public Shared _Left As Integer = 0

    Public Sub New()
        menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Exit})
        ' The proxy is built, the cached connection info is cleared, and the proxy is built again,
        ' so the second proxy uses whatever WS creates after the clear. SetupConnection repeats
        ' this same clear, rebuild and UpdateWS sequence.
        oSupport = WS.Support()
        WS.ClearConnectionInfo()
        oSupport = WS.Support()
        Common.UpdateWS()

        InitializeComponent()

        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Public Shared Sub Main(ByVal args As String())
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        Try
            Call SetupLog()
        Catch ex As Exception

        End Try

        ' The mutex name is the assembly's full display name. A second copy of the same build gets
        ' bolCreatedNew = False and stops with a message instead of running.
        Dim _ApplicationName As String = Assembly.GetExecutingAssembly.ToString
        'need to stop duplicate instances from running
        Dim oMutex As Native.MutexEx
        Dim bolCreatedNew As Boolean = False
        oMutex = New Native.MutexEx(True, _ApplicationName, bolCreatedNew)
        If bolCreatedNew = False Then
            MessageBox.Show("Only one instance of this application is allowed at a time.")
        Else
            Try
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

                Log.Info(".NET Version: " & Environment.Version.ToString)
                Log.Info("OS Version: " & Environment.OSVersion.ToString)
                Log.Info("Hours since last restart: " & New TimeSpan(Environment.TickCount).TotalHours())
                Log.Info("topShelf Device Version: " & Assembly.GetExecutingAssembly.GetName.Version.ToString)
                Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                ' As on the device, an exception in a form's handler leaves Application.Run for the Catch below.
                AddHandler Application.ThreadException, Sub(s, e) Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(e.Exception).Throw()
                System.Windows.Forms.Application.Run(New frmSplash)
            Catch ex As Exception
                Log.[Error]("Sub Main", ex)
                ErrorTools.ReportAndExit(ex)
            End Try
        End If

    End Sub

#End Region

    Private Sub picLogin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLogin.Click
        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            dsACTIVE_USER = oSupport.UserLogin(txtUserName.Text, txtPassword.Text)

            'to get all permissions if silent update occurs
            activeUserPermissionList = Nothing
			' Rows(0) expects at least one row. With no rows, the general Catch below reports the
			' error and frmMenu is never opened. The filter is enabled only when LocationID exists
			' and is numeric.
			If dsACTIVE_USER.Tables(0).Columns.Contains("LocationID") AndAlso IsNumeric(dsACTIVE_USER.Tables(0).Rows(0)("LocationID")) Then
				UserBinFilter.Enable(CInt(dsACTIVE_USER.Tables(0).Rows(0)("LocationID")))
            End If

            Cursor.Current = System.Windows.Forms.Cursors.Default

            SystemUtil.PlaySound(GOOD_SOUND)

            SystemUtil.AfterLogin()


            txtUserName.Focus()
            

			' An empty setting leaves useBarkClient unchanged. Because the field is Shared and
			' starts False, an earlier login's value carries over. Text that is not a valid
			' Boolean turns the chat off.
			If Not String.IsNullOrEmpty(Settings("APP_BARK_ENABLE")) Then
                Try
					useBarkClient = Boolean.Parse(Settings("APP_BARK_ENABLE"))
                Catch ex As Exception
                    useBarkClient = False
                End Try
            End If

            If useBarkClient Then
                ' The chat account name must be fetched before SetUpChatClient, which copies
                ' webUserName into the connection credentials.
                webUserName = oSupport.GetMainUserName(txtUserName.Text)
            End If


            If useBarkClient Then
                Call SetUpChatClient()
            End If

            frm = New frmMenu()

            If Not useBarkClient Then
                frm.DisableBarkItem()
            End If
            ' When the menu closes, the handler stops ping and closes the chat connection, so each
            ' login starts and ends both.
            AddHandler frm.Closing, AddressOf frmMenu_Closing
            ping.Enabled = True

            frm.Show()

        Catch ex As System.Web.Services.Protocols.SoapException
            SystemUtil.PlaySound(BAD_SOUND)
            Cursor.Current = System.Windows.Forms.Cursors.Default

            MsgBox(ex.Message, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

            txtUserName.Focus()
        Catch ex As Exception
            SystemUtil.PlaySound(BAD_SOUND)
            Cursor.Current = System.Windows.Forms.Cursors.Default

            MsgBox(Err.Number & "=" & Err.Description, MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)

            txtUserName.Focus()
        End Try

        ' Runs after success and after either failure, so the typed credentials never stay in the
        ' fields.
        Cursor.Current = System.Windows.Forms.Cursors.Default
        txtUserName.Text = ""
        txtPassword.Text = ""

    End Sub

    Private Sub frmSplash_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        Try
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            Log.Info("frmSplash_Load Start")

            ' Both values are captured before SystemUtil.FormatWindow, so they hold the form's
            ' position as it was before formatting.
            _Top = Me.Top
            _Left = Me.Left

            SystemUtil.FormatWindow(Me)

            lblVersion.ForeColor = LabelColor.GREEN
            ' The login controls stay hidden until the device is authorized. If authorization
            ' fails, they stay hidden.
            picLogin.Visible = False
            txtUserName.Visible = False
            txtPassword.Visible = False
            lblUN.Visible = False
            lblPW.Visible = False
            lblVersionNumber.Text = Assembly.GetExecutingAssembly.GetName.Version.ToString()

            lblVersion.Text = "Authorizing Device..."
            Application.DoEvents()


            ' With a debugger attached, device authorization and host setup are skipped and the
            ' login fields are shown at once.
            If Debugger.IsAttached Then
                Log.Warn("Debugger Attached")
                picLogin.Visible = True
                txtUserName.Visible = True
                txtPassword.Visible = True
                lblUN.Visible = True
                lblPW.Visible = True
                txtUserName.Focus()
                lblVersion.Text = "Debugging"
                Exit Sub
            End If

            
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

            Dim machineName As String = SystemUtil.GetDeviceName()
            Log.Info("Mobile Device")
            Me.UUI = SystemUtil.GetDeviceUID("", "", "", "", "")
            

            ' On first run there is no host.ini, so the host dialog runs before any web call.
            ' Cancelling it exits the application.
            If Not IO.File.Exists(Path.Combine(Common.GetStorageDirectory(), "host.ini")) Then
                Call SetupConnection()
            End If

            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            If oSupport.AuthorizeDevice(UUI, machineName) Then

                lblVersion.Text = "Device Authorized."
                lblVersion.Update()
                
				Dim myClientInfo As New WELMETEC_Support.ExtraClientInfo
				myClientInfo.DeviceUID = SystemUtil.GetDeviceUID("", "", "", "", "")
				myClientInfo.CurrentVersion = System.Reflection.Assembly.GetExecutingAssembly.GetName.Version.ToString()


                Dim oServerInfo As WELMETEC_Support.ExtraServerInfo = oSupport.LogAndGetExtraInfo(myClientInfo)

				' A server that marks the device as beta switches it to the beta host, but only
				' when no host override is already set. The proxy is then rebuilt so every later
				' call, login included, uses that host.
				If oServerInfo.isBeta AndAlso String.IsNullOrEmpty(WS.strHostOverride) Then
					WS.strHostOverride = "wsbeta.fabrikam.example"
					oSupport = WS.Support()
				End If


                picLogin.Visible = True
                txtUserName.Visible = True
                txtPassword.Visible = True

                lblUN.Visible = True
                lblPW.Visible = True
                txtUserName.Focus()
            Else
                lblVersion.ForeColor = LabelColor.RED
                lblVersion.Text = "Unauthorized Software"

                lblPW.Visible = False
                txtPassword.Visible = False
                txtUserName.Visible = False
            End If
            Cursor.Current = System.Windows.Forms.Cursors.Default

        Catch ex As SoapException
            
            MessageBox.Show("There Was A Problem Connecting To Fabrikam Cloud Services." & vbNewLine & "Please Contact Fabrikam Support.", "Connection Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Application.Exit()
        Catch ex As Exception
            
            MessageBox.Show("Fabrikam Has Detected That You May Not Be Connected To A Valid Internet Connection." & vbNewLine _
                & "Please Verify Internet Connection And Try Again", "Web Error", _
                MessageBoxButtons.OK, MessageBoxIcon.Exclamation, MessageBoxDefaultButton.Button1)
            Application.Exit()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the host dialog. Any result other than OK ends the application. On OK the cached
    ''' connection info is dropped and the proxy is recreated, so the new host takes effect.
    ''' </summary>
    Private Sub SetupConnection()
        Dim frm As New frmSetupHost
        If frm.ShowDialog() <> DialogResult.OK Then
            Application.Exit()
            Me.Close()
        Else
            WS.ClearConnectionInfo()
            Me.oSupport = WS.Support()
            Common.UpdateWS()
        End If
    End Sub

    Private Sub txtUserName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtUserName.KeyPress
        ' Enter in the user name moves focus to the password. Handled stops the key from being
        ' processed further.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtPassword.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtPassword_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPassword.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the password starts the login. picLogin_Click does not use its arguments,
            ' so passing Nothing is accepted.
            picLogin_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub btnConnect_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnConnect.Click

        ' Yes refreshes the device id and runs the update. No saves a screen capture and writes a
        ' fixed ipaddr value under the eTRACK hosts entry.
        If MsgBox("Update Software?", MsgBoxStyle.DefaultButton2 + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Me.UUI = SystemUtil.GetDeviceUID("", "", "", "", "")

            Call Common.Update(lblVersion)

        Else

            CustomControls.Drawing.ScreenCapture(IntPtr.Zero, "ScreenCapture.bmp", Screen.PrimaryScreen.Bounds)

            Dim regHosts As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("Comm\TcpIp\Hosts", False)
            ' When the Hosts key is missing, it is created under Comm\TcpIp, so the loop below
            ' always has a key to read.
            If regHosts Is Nothing Then
                regHosts = Native.Registry.LocalMachine.OpenSubKey("Comm\TcpIp", True).CreateSubKey("Hosts")
            End If
            Dim ir As String
            For Each ir In regHosts.GetSubKeyNames
                ' The match ignores case. If an existing entry is found, it is updated and the
                ' method returns. Otherwise the entry is created after the loop.
                If ir.ToLower = "etrack" Then
                    regHosts.OpenSubKey("eTRACK", True).SetValue("ipaddr", New Byte() {192, 1, 1, 31}, Native.RegistryValueKind.Binary)
                    Exit Sub
                End If
            Next
            regHosts.CreateSubKey("eTRACK")
            regHosts.OpenSubKey("eTRACK", True).SetValue("ipaddr", New Byte() {192, 1, 1, 31}, Native.RegistryValueKind.Binary)

        End If


    End Sub

    Private Sub picDog_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picDog.Click
        If Debugger.IsAttached Then
        End If
    End Sub

    Private Sub frmSplash_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.GotFocus
        ' Focus returns to the user name only when it is visible, that is, after authorization or
        ' in debug mode.
        If txtUserName.Visible Then
            txtUserName.Focus()
        End If
    End Sub
    ''' <summary>
    ''' Chat state is Shared, so it outlives this form instance and is reachable from other forms
    ''' such as the message window.
    ''' </summary>
    Public Shared chatClient As agsXMPP.XmppClientConnection
    Public Shared chatWindow As frmBarkMessage
    Public Shared useBarkClient As Boolean = False

    ''' <summary>
    ''' Sends msgBody to conJid as a chat-type message over the connection opened by
    ''' SetUpChatClient. It needs chatClient to be set.
    ''' </summary>
    Public Sub SendChatMessage(ByVal conJid As String, ByVal msgBody As String)
        Dim msg As New agsXMPP.protocol.client.Message(conJid, agsXMPP.protocol.client.MessageType.chat, msgBody)
        chatClient.Send(msg)
    End Sub
    Private Sub SetUpChatClient()

        chatClient = New agsXMPP.XmppClientConnection(Settings("APP_BARK_SERVER"), 5222)

        AddHandler chatClient.OnLogin, AddressOf Me.chatClient_OnLogin
        AddHandler chatClient.OnPresence, AddressOf Me.chatClient_OnPresence
        AddHandler chatClient.OnMessage, AddressOf Me.chatClient_OnMessage
        AddHandler chatClient.OnIq, AddressOf Me.chatClient_OnIq
        AddHandler chatClient.OnError, AddressOf Me.chatClient_OnError

        ' Automatic roster and presence are off. The roster is requested by hand in
        ' chatClient_OnLogin, and presence is sent only after the roster result arrives in
        ' chatClient_OnIq.
        chatClient.AutoRoster = False
        chatClient.AutoPresence = False

        ' '@' separates the user from the domain in a JID, so it is replaced before the name is
        ' used as the account user name. For example, a@b becomes a#b.
        webUserName = webUserName.Replace("@"c, "#"c)

        chatClient.Username = webUserName
        chatClient.Password = webUserName

        ' Contacts from an earlier login are dropped before the new connection fills the list
        ' again.
        BarkContactList.Items.Clear()

        chatClient.Open()

    End Sub
    Private Sub chatClient_OnError(ByVal sender As Object, ByVal e As System.Exception)
        MessageBox.Show(e.Message)
    End Sub

    Private Sub chatClient_OnLogin(ByVal sender As Object)

        Me.RequestRosterList()

    End Sub
    Private Sub chatClient_OnPresence(ByVal sender As Object, ByVal pres As agsXMPP.protocol.client.Presence)
        ' JIDs are reduced to their bare form and lowercased so they match the keys stored by
        ' chatClient_OnIq.
        Dim jid As String = New agsXMPP.Jid(pres.GetAttribute("from")).Bare
        Dim isOnline As Boolean
        Dim type As String = pres.GetAttribute("type")

        ' A presence with no type attribute means the contact is available. Any type value, such
        ' as unavailable, marks the contact offline.
        If String.IsNullOrEmpty(type) Then
            isOnline = True
        Else
            isOnline = False
        End If

        jid = jid.ToLower

        ' Presence from JIDs that are not in the roster is ignored.
        If BarkContactList.Items.ContainsKey(jid) Then
            Dim cont As BarkContact = CType(BarkContactList.Items(jid), BarkContact)
            cont.Online = isOnline
            If Not frm Is Nothing Then
                frm.SetContactStatus(isOnline, jid)
            End If

        End If

    End Sub

    Private Sub chatClient_OnMessage(ByVal sender As Object, ByVal msg As agsXMPP.protocol.client.Message)
        ' The sender's user part is the fallback title. A roster nickname replaces it when the JID
        ' is known.
        Dim userName As String = msg.From.User
        Dim jid As String = msg.From.Bare

        jid = jid.ToLower

        If BarkContactList.Items.ContainsKey(jid) Then
            Dim cont As BarkContact = CType(BarkContactList.Items(jid), BarkContact)
            userName = cont.UserNick

        End If

        ' Messages from the contact whose chat window is open are appended there, using an exact,
        ' case-sensitive comparison with conJid. All other messages play a sound and pop up on
        ' their own.
        If Not chatWindow Is Nothing AndAlso String.Compare(jid, chatWindow.conJid) = 0 Then

            chatWindow.AddMessage(msg.Body)
        Else

            SystemUtil.PlaySound(BARK_SOUND)
            MessageBox.Show(msg.Body, userName)

        End If

    End Sub
    Private Sub chatClient_OnIq(ByVal sender As Object, ByVal iq As agsXMPP.protocol.client.IQ)
        ' Only results are handled, and only the one carrying Roster_ID. Any other IQ leaves the
        ' roster and presence unchanged.
        If iq.Type = agsXMPP.protocol.client.IqType.result Then
            If Not String.Compare(iq.GetAttribute("id"), Me.Roster_ID) = 0 Then
                Return
            End If

            ' If we receive the and handle an IQ from type="result" we treat the roster stuff here
            If iq.Query IsNot Nothing Then

                Dim rosterItems As agsXMPP.Xml.Dom.ElementList = iq.Query.SelectElements("item")

                For Each item As agsXMPP.Xml.Dom.Element In rosterItems

                    If item IsNot Nothing Then
                        Dim jid As String = item.GetAttribute("jid")
                        jid = jid.ToLower
                        Dim Subscription As String = item.GetAttribute("subscription")
                        Dim Name As String = item.GetAttribute("name")

                        ' Only subscriptions of both or to are kept, because those are the
                        ' contacts whose presence this account receives. Duplicate JIDs are
                        ' skipped.
                        If String.Compare(Subscription, "both") = 0 OrElse String.Compare(Subscription, "to") = 0 Then
                            If Not BarkContactList.Items.ContainsKey(jid) Then
                                Dim cont As New BarkContact(jid, Name, False)
                                BarkContactList.Items.Add(jid, cont)
                            End If
                        End If
                    End If
                Next
            End If
            ' Presence is sent once the roster result arrives, even when it has no query. Contacts
            ' then report their presence, which chatClient_OnPresence maps onto the list just
            ' built.
            chatClient.SendMyPresence()
        End If

        
    End Sub
    Private Sub RequestRosterList()
        Dim iq As New agsXMPP.Xml.Dom.Element("iq")
        Dim query As New agsXMPP.Xml.Dom.Element("query")
        ' Requesting the Roster get in our iq
        iq.Attributes.Add("from", chatClient.MyJID.Bare & "/" & chatClient.MyJID.Resource)
        iq.Attributes.Add("type", "get")
        iq.Attributes.Add("id", Roster_ID)

        query.Attributes.Add("xmlns", "jabber:iq:roster")

        iq.AddChild(query)

        chatClient.Send(iq)
    End Sub
    Private Sub LogoutChatClient()

        ' chatClient is set only when chat was enabled at some login, so it can still be Nothing
        ' here.
        If Not chatClient Is Nothing Then
            chatClient.Close()
        End If

    End Sub

    Private Sub frmMenu_Closing(ByVal sender As Object, ByVal e As System.EventArgs)
        ping.Enabled = False
        LogoutChatClient()

    End Sub
    ''' <summary>
    ''' Web service proxy used by every server call. It is replaced whenever the connection info is
    ''' cleared or the beta host is chosen.
    ''' </summary>
    Private oSupport As WELMETEC_Support.support
End Class
