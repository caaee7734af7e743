Option Strict Off
Imports System.IO
Imports System.Windows.Forms
Imports melviRel
Imports Xunit

''' <summary>
''' Start behind the licence check: connection setup, login, the main menu's screen security,
''' logout, the host setting of every proxy and error reporting, against the server stand-in.
''' </summary>
<Collection("WarehouseServer")>
Public Class LoginTests
    Implements IClassFixture(Of WarehouseServerFixture)
    ''' <summary>
    ''' The fixture supplies the host, the tables and the host.ini path used below.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
    End Sub

    ''' <summary>
    ''' The ByRef splash hands the new form back so that the caller can dispose it. The local copy s
    ''' is needed because Visual Basic lambdas cannot capture a ByRef parameter.
    ''' </summary>
    Private Function Login(ByVal user As String, ByVal password As String, ByRef splash As frmSplash) As List(Of String)
        splash = New frmSplash()
        Find(splash, "txtUserName").Text = user
        Find(splash, "txtPassword").Text = password
        Dim s As frmSplash = splash
        Return Dialogs.Run(Sub() Click(s, "picLogin_Click"))
    End Function

    <Fact>
    Public Sub LoginOpensTheMenuWithTheUserAndLogoutClosesIt()
        Dim splash As frmSplash = Nothing
        ' A successful login shows no dialogs.
        Assert.Empty(Login("picker1", "pick1", splash))

        Dim menu As frmMenu = Application.OpenForms.OfType(Of frmMenu)().Single()
        Assert.Equal("Pat Picker", Find(menu, "lblCurrentUser").Text)
        ' With the Bark setting false, the menu does not list Bark.
        Assert.Equal("False", Settings("APP_BARK_ENABLE"))
        Assert.DoesNotContain("Bark", From item In CType(Find(menu, "lb"), ListBoxEx).Items.Cast(Of ListItem)() Select item.Text)
        ' The ping timer runs while someone is logged in and stops on logout.
        Assert.True(ping.Enabled)
        ' the bins of the user's location (1) are fetched in the background and cached on the card
        For i As Integer = 1 To 100
            ' Polls up to 100 times, 50 ms apart, about five seconds in all, for the cached bin
            ' list file of location 1.
            If Directory.GetFiles(Common.GetStorageDirectory(), "binlist_1_*.dat").Length > 0 Then Exit For
            Threading.Thread.Sleep(50)
        Next
        ' The expected content is the WHName of each Bins row with LocationID 1, in sorted order;
        ' ?. skips rows that have no LocationID.
        Dim bins As String() = (From b In Server.Table("Bins").Elements() Where b.Element("LocationID")?.Value = "1" Select b.Element("WHName").Value Order By Value).ToArray()
        Assert.Equal(bins, File.ReadAllLines(Directory.GetFiles(Common.GetStorageDirectory(), "binlist_1_*.dat").Single()))

        Click(menu.Controls.OfType(Of TopMenu)().Single(), "picLogout_Click")
        Assert.Empty(Application.OpenForms.OfType(Of frmMenu)())
        Assert.False(ping.Enabled)
        splash.Dispose()
    End Sub

    <Fact>
    Public Sub WrongPasswordShowsTheServersMessageAndStaysOnTheLogin()
        Dim splash As frmSplash = Nothing
        Assert.Equal(New String() {"Invalid username or password."}, Login("picker1", "wrong", splash).ToArray())
        Assert.Empty(Application.OpenForms.OfType(Of frmMenu)())
        ' After a refused login, the password box is emptied.
        Assert.Equal("", Find(splash, "txtPassword").Text)
        splash.Dispose()
    End Sub

    <Fact>
    Public Sub MenuGreysWhatThePermissionsDeny()
        Screens.Login("clerk1", "clerk1")
        Using menu As New frmMenu()
            menu.Show()
            Dim grey As New Dictionary(Of String, Boolean)
            Dim lb As Object = Find(menu, "lb")
            For Each item In lb.Items
                ' Late-bound through Object under Option Strict Off. Colors are compared by
                ' ToArgb, because Color equality also compares names.
                grey(item.Text) = item.ForeColor.ToArgb() = Drawing.Color.Gray.ToArgb()
            Next
            Assert.True(grey("Inventory"))          ' Flags 0
            Assert.True(grey("Check In / Out"))     ' no permission row
            Assert.False(grey("Tools"))
        End Using
        ' Flags 5 of Receiving: Use and View, not Edit.
        Assert.True(SystemUtil.HasPermission("Receiving", SystemUtil.PermissionType.View))
        ' Receiving Flags 5 gives View but not Edit.
        Assert.False(SystemUtil.HasPermission("Receiving", SystemUtil.PermissionType.Edit))
    End Sub

    <Fact>
    Public Sub SetupSavesTheHostThatTheNextRunUses()
        Using setup As New frmSetupHost()
            setup.Show()
            Find(setup, "txtHost").Text = Server.Host
            Find(setup, "txtUsername").Text = WarehouseServerFixture.WebUser
            Find(setup, "txtPassword").Text = WarehouseServerFixture.WebPassword
            Assert.Equal(New String() {"Saved."}, Dialogs.Run(Sub() Click(setup, "btnSave_Click")).ToArray())
            Assert.Equal(DialogResult.OK, setup.DialogResult)
        End Using
        ' Saving writes the host override into host.ini.
        Assert.Contains("hostoverride=" & Server.Host, File.ReadAllLines(WarehouseServerFixture.HostIni))

        ' The next run starts with nothing set and reads host.ini again.
        WS.strHostOverride = Nothing
        WS.ClearConnectionInfo()
        SystemUtil.ReadSettings(SystemConstants.PrinterIP, SystemConstants.WHPrintingURL)
        Assert.Equal(Server.Host, WS.GetHost())
        Assert.Equal(WarehouseServerFixture.WebUser, WS.GetUsername())
        Assert.Equal(Server.Host, Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\Welmetec\eTrack").GetValue("hostoverride"))
    End Sub

    <Fact>
    Public Sub SetupRefusesAWrongWebPasswordAndSavesNothing()
        Using setup As New frmSetupHost()
            setup.Show()
            Find(setup, "txtHost").Text = Server.Host
            Find(setup, "txtUsername").Text = WarehouseServerFixture.WebUser
            Find(setup, "txtPassword").Text = "not-the-password"
            Dim shown As List(Of String) = Dialogs.Run(Sub() Click(setup, "btnSave_Click"))
            Assert.StartsWith("Failed with error:", shown.Single())
            Assert.Contains("Unauthorized", shown.Single())
            ' A refused save leaves DialogResult unset, and host.ini keeps the earlier password.
            Assert.NotEqual(DialogResult.OK, setup.DialogResult)
        End Using
        Assert.Contains("password=" & WarehouseServerFixture.WebPassword, File.ReadAllLines(WarehouseServerFixture.HostIni))
    End Sub

    <Fact>
    Public Sub EveryProxyIsSentToTheHostOfTheHostSetting()
        ' Proxies from the WS factories plus two that are constructed directly; each must point at
        ' the configured host.
        Dim proxies As New List(Of Web.Services.Protocols.SoapHttpClientProtocol) From {
            WS.AssetTracking(), WS.Client(), WS.Custom(), WS.Cycle(), WS.Integration(), WS.Metrics(), WS.Notification(),
            WS.Parts(), WS.Printing(), WS.Receiving(), WS.Shipping(), WS.Support(), WS.Transactions(), WS.Vendor(),
            WS.Warehouse(), WS.Replenishments(), WS.WorkOrder(), WS.Update(), WS.AutoComplete(),
            New WELMETEC_Diagnostics.Error(), New LOCAL_Printing.Service1()}
        For Each p In proxies
            Assert.StartsWith("http://" & Server.Host & "/", p.Url)
            ' Fetches each proxy's ?wsdl with the WS credentials; GetResponse throws on an error
            ' status, which fails the test.
            Dim req As Net.WebRequest = Net.WebRequest.Create(p.Url & "?wsdl")
            req.Credentials = WS.GetCredentials()
            req.GetResponse().Close()      ' the stand-in serves that path
        Next
        ' The shipping proxy also takes the configured host, with its own path.
        Assert.Equal("http://" & Server.Host & "/web-services", New Ship_FedEx.ShipService().Url)
        ' URLReplace swaps only the scheme and host, keeping the path and the query.
        Assert.Equal("http://" & Server.Host & "/AssetTracking/Edit/x.aspx?id=1", WS.URLReplace("http://server.example/AssetTracking/Edit/x.aspx?id=1"))
    End Sub

    <Fact>
    Public Sub AnErrorReportReachesTheDiagnosticsServiceWithItsScreenshotAndLog()
        ' The report sends the log file, so the log has to exist first.
        SetupLog() ' as the start does: the log file the report sends
        Dim shown As List(Of String) = Dialogs.Run(Sub() ErrorTools.Report(New InvalidOperationException("scanner jammed at bin A-01"), False))
        Assert.Contains("An error report has been sent to WELMETEC. Use ERR-", shown.Single())
        ' The error row is found by the start of its message. Its files are then expected to be
        ' the screenshot (bmp) and the log (txt), in that order.
        Dim id As String = Server.Table("Errors").Elements("Errors").Single(Function(e) e.Element("Msg").Value.StartsWith("scanner jammed at bin A-01")).Element("ErrorID").Value
        Assert.Equal(New String() {"bmp", "txt"}, Server.Table("ErrorFiles").Elements("ErrorFiles").Where(Function(e) e.Element("ErrorID").Value = id).Select(Function(e) e.Element("ext").Value).ToArray())
    End Sub
End Class
