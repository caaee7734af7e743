Option Strict Off
Imports System.Reflection
Imports System.Xml
Imports melviRel

''' <summary>
''' Device Update: Tools > Device Update (Common.Update2: frmUpdate downloads the package, the device's installer
''' wceload (stubs/native) takes it, the program exits) and the splash screen's Update button (Common.Update with the
''' card's eTrackVersion.xml) against the stand-in's versions folder (versions/2.0.1.0).
''' </summary>
<Collection("WarehouseServer")>
Public Class DeviceUpdateTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Private ReadOnly Versions As String ' the stand-in's versions folder
    ''' <summary>
    ''' The storage directory without its trailing backslash, taken once per test instance; the
    ''' splash tests read and write the card's update files here.
    ''' </summary>
    Private ReadOnly Card As String = Common.GetStorageDirectory().TrimEnd("\"c)

    Public Sub New(ByVal server As WarehouseServerFixture)
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        ' Walks up from the test output folder until one holds stubs/native/wceload; the versions
        ' folder and the installer path are both resolved from that folder.
        Do Until File.Exists(Path.Combine(dir.FullName, "stubs/native/wceload"))
            dir = dir.Parent
        Loop
        Versions = Path.Combine(dir.FullName, "stubs/server/bin/Debug/net48/versions")
        ' The device's installer on PATH, as run.sh puts it.
        If Not Environment.GetEnvironmentVariable("PATH").Contains("stubs/native") Then Environment.SetEnvironmentVariable("PATH", Path.Combine(dir.FullName, "stubs/native") & ":" & Environment.GetEnvironmentVariable("PATH"))
        ' Each test starts logged in: the login result goes into the program's shared
        ' dsACTIVE_USER, and the permission list is reset to Nothing before AfterLogin and
        ' UpdateWS run.
        dsACTIVE_USER = WS.Support().UserLogin("picker1", "pick1")
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
        Common.UpdateWS()
    End Sub

    ''' <summary>Runs code that asks questions: answers each dialog with the reply and gives their texts.</summary>
    Private Shared Function Answer(ByVal reply As DialogResult, ByVal action As Action, Optional ByVal tick As Action = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        ' A Windows Forms timer ticks on the UI thread even while action is blocked in a
        ' ShowDialog loop, so every 100 ms it can find the open modal dialogs and answer them.
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               ' The hook runs before each scan; DeviceUpdate uses it to catch new
                               ' updater windows.
                               If tick IsNot Nothing Then tick.Invoke()
                               ' A ToList snapshot is needed, since setting DialogResult closes
                               ' the dialog and changes OpenForms during the loop.
                               For Each m As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                   ' Every modal form met must have a private instance field
                                   ' msgbox_text; its text is recorded in the order the dialogs
                                   ' were answered.
                                   seen.Add(CStr(m.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance).GetValue(m)))
                                   m.DialogResult = reply
                               Next
                           End Sub
        t.Start()
        Try
            action.Invoke()
        Finally
            ' The timer is stopped in Finally so it cannot answer dialogs of later tests if action
            ' throws.
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Tools > Device Update as the tools menu runs it; True when the program asked to exit.</summary>
    Private Shared Function DeviceUpdate(ByVal reply As DialogResult, ByRef said As List(Of String)) As Boolean
        Dim exitAsked As Boolean = False
        ' Tracks updater windows already hooked, so repeated ticks add the FormClosing handler
        ' only once to each.
        Dim watched As New List(Of frmUpdate)
        ' The program exits by Application.Exit, which closes the forms in the order they opened: the menu goes, the
        ' updater window (opened last) declines, so the test's process goes on.
        Dim watch As Action = Sub()
                                  For Each u As frmUpdate In Application.OpenForms.OfType(Of frmUpdate)().Except(watched).ToList()
                                      watched.Add(u)
                                      AddHandler u.FormClosing, Sub(s, e)
                                                                    ' Only a close caused by Application.Exit is
                                                                    ' recorded and cancelled; any other close of the
                                                                    ' updater window goes through unchanged.
                                                                    If e.CloseReason = CloseReason.ApplicationExitCall Then exitAsked = True : e.Cancel = True
                                                                End Sub
                                  Next
                              End Sub
        Using tools As New frmSubMenuTools()
            tools.Show()
            Dim lb As Object = Find(tools, "listBoxMenu")
            said = Answer(reply, Sub()
                                     For i As Integer = 0 To lb.Items.Count - 1
                                         ' Selecting the Device Update entry runs the whole update
                                         ' flow inside this assignment, with its dialogs answered
                                         ' by the Answer timer; lb is late-bound, which Option
                                         ' Strict Off allows.
                                         If lb.Items(i).Text = "Device Update" Then lb.SelectedIndex = i
                                     Next
                                 End Sub, watch)
            ' Since Application.Exit reaches the menu before the updater cancels it, the menu is
            ' disposed exactly when an exit was asked.
            Assert.Equal(exitAsked, tools.IsDisposed)
            tools.Close()
        End Using
        Return exitAsked
    End Function

    ''' <summary>Where Update2 puts the package: the card holding host.ini, else the device's root.</summary>
    Private Shared ReadOnly Property Package() As String
        Get
            ' GetDownloadFolder gives a backslash path; forward slashes let the test's own File
            ' calls open it.
            Return (Common.GetDownloadFolder() & "\melviRel_WCE4.ARMV4.CAB").Replace("\"c, "/"c)
        End Get
    End Property

    <Fact>
    Public Sub DeviceUpdate_DownloadsThePackageInstallsItAndExits()
        Dim log As String = Path.Combine(Path.GetDirectoryName(Package), "wceload.log")
        ' The installer log sits beside the package; counting its lines first lets the test tell a
        ' new entry from the entries of earlier runs.
        Dim before As Integer = If(File.Exists(log), File.ReadAllLines(log).Length, 0)
        Dim said As List(Of String) = Nothing
        Try
            Assert.True(DeviceUpdate(DialogResult.Yes, said))
            Assert.Equal("Check for updates?", said(0))
            Assert.Contains("Current Version: 1.0.0.0", said(1))
            Assert.Contains("Server Version: 2.0.1.0", said(1))
            Assert.Equal("Download complete. Click OK to install update.", said(2))
            Assert.Equal(File.ReadAllBytes(Path.Combine(Versions, "2.0.1.0/melviRel_WCE4.ARMV4.CAB")), File.ReadAllBytes(Package))
            Assert.Empty(Application.OpenForms.OfType(Of frmUpdate)())
            ' The installer may write its log after the flow returns, so the test polls up to 50
            ' times at 100 ms, about five seconds in all.
            For i As Integer = 1 To 50
                If File.Exists(log) AndAlso File.ReadAllLines(log).Length > before Then Exit For
                Threading.Thread.Sleep(100)
            Next
            Assert.EndsWith(" installed " & Package, File.ReadAllLines(log).Last())
        Finally
            File.Delete(Package)
            ' The log is removed only if it had no lines before, so an existing log keeps its
            ' earlier entries.
            If before = 0 Then File.Delete(log)
        End Try
    End Sub

    <Fact>
    Public Sub DeviceUpdate_SameVersionAsTheServer_IsUpToDate()
        Dim current As String = GetType(Common).Assembly.GetName().Version.ToString()
        Directory.Move(Path.Combine(Versions, "2.0.1.0"), Path.Combine(Versions, "2.0.1.0.away"))
        Directory.CreateDirectory(Path.Combine(Versions, current))
        ' The last-write time in round-trip form, or none, later shows that the package was
        ' neither created nor rewritten.
        Dim before As String = If(File.Exists(Package), File.GetLastWriteTimeUtc(Package).ToString("o"), "none")
        Try
            Dim said As List(Of String) = Nothing
            Assert.False(DeviceUpdate(DialogResult.Yes, said))
            Assert.Equal({"Check for updates?", "Device is up to date!"}, said)
            Assert.Equal(before, If(File.Exists(Package), File.GetLastWriteTimeUtc(Package).ToString("o"), "none"))
        Finally
            Directory.Delete(Path.Combine(Versions, current))
            Directory.Move(Path.Combine(Versions, "2.0.1.0.away"), Path.Combine(Versions, "2.0.1.0"))
        End Try
    End Sub

    <Fact>
    Public Sub DeviceUpdate_NewerVersionWithoutAPackage_IsRefused()
        Directory.CreateDirectory(Path.Combine(Versions, "9.0.0.0"))
        Try
            Dim said As List(Of String) = Nothing
            Assert.False(DeviceUpdate(DialogResult.Yes, said))
            Assert.Contains("Server Version: 9.0.0.0", said(1))
            Assert.StartsWith("Error Updating: ", said(2))
            Assert.Contains("No file melviRel_WCE4.ARMV4.CAB in version 9.0.0.0.", said(2))
            ' The error is the last dialog: no install prompt follows, and nothing is written at
            ' the package path.
            Assert.Equal(3, said.Count)
            Assert.False(File.Exists(Package))
        Finally
            Directory.Delete(Path.Combine(Versions, "9.0.0.0"))
        End Try
    End Sub

    ''' <summary>The splash screen's Update button; what its label then says.</summary>
    Private Function SplashUpdate(ByRef said As List(Of String)) As String
        Using splash As New frmSplash()
            ' The button's handler is invoked by name, and every question is answered Yes.
            said = Answer(DialogResult.Yes, Sub() Click(splash, "btnConnect_Click"))
            ' The updater stays up after the restart instructions, as on the device.
            For Each f As frmUpdate In Application.OpenForms.OfType(Of frmUpdate)().ToList()
                f.Close()
            Next
            Return Find(splash, "lblVersion").Text
        End Using
    End Function

    ''' <summary>
    ''' Deletes the three update files from the card, then writes the given version list; passing
    ''' Nothing leaves a card with no list and also serves as cleanup.
    ''' </summary>
    Private Sub CardFiles(ByVal versionFile As String)
        For Each f As String In {"eTrackVersion.xml", "ReleaseNotes.txt", "melviRel_WCE4.ARMV4.CAB"}
            File.Delete(Path.Combine(Card, f))
        Next
        If versionFile IsNot Nothing Then File.WriteAllText(Path.Combine(Card, "eTrackVersion.xml"), versionFile)
    End Sub

    ''' <summary>
    ''' Builds a card version list with releaseNumber on the root and a release for each file; for
    ''' example, VersionFile(2.00, 2.01, 2.00) lists the notes at 2.01 and the package at 2.00.
    ''' </summary>
    Private Shared Function VersionFile(ByVal release As String, ByVal notes As String, ByVal package As String) As String
        Return "<version releaseNumber=""" & release & """><files>" &
            "<file><filename>ReleaseNotes.txt</filename><destination>%STORAGE%\ReleaseNotes.txt</destination><release>" & notes & "</release></file>" &
            "<file><filename>melviRel_WCE4.ARMV4.CAB</filename><destination>%STORAGE%\melviRel_WCE4.ARMV4.CAB</destination><release>" & package & "</release></file>" &
            "</files><restartinstructions>x</restartinstructions></version>"
    End Function

    <Fact>
    Public Sub SplashUpdate_DownloadsTheFilesOfANewerRelease()
        CardFiles(VersionFile("2.00", "2.01", "2.00"))
        Dim said As List(Of String) = Nothing
        Assert.Equal("Upgrade Complete", SplashUpdate(said))
        Assert.Equal({"Update Software?", "Update installed. Restart the program."}, said)
        ' Only the file whose release changed is downloaded; the card keeps the server's list.
        Assert.Equal(File.ReadAllBytes(Path.Combine(Versions, "2.0.1.0/melviRel_WCE4.ARMV4.CAB")), File.ReadAllBytes(Path.Combine(Card, "melviRel_WCE4.ARMV4.CAB")))
        Assert.False(File.Exists(Path.Combine(Card, "ReleaseNotes.txt")))
        Dim x As New XmlDocument()
        x.Load(Path.Combine(Card, "eTrackVersion.xml"))
        ' The card's list has been replaced by the server's, so its root now carries 2.01.
        Assert.Equal("2.01", x.DocumentElement.GetAttribute("releaseNumber"))
        CardFiles(Nothing)
    End Sub

    <Fact>
    Public Sub SplashUpdate_AFileForAFolderTheDeviceLacksIsSkippedAndTheNewListStillSaved()
        Dim v As String = Path.Combine(Versions, "9.0.0.0")
        Directory.CreateDirectory(v)
        Try
            File.Copy(Path.Combine(Versions, "2.0.1.0/melviRel_WCE4.ARMV4.CAB"), Path.Combine(v, "melviRel_WCE4.ARMV4.CAB"))
            File.WriteAllText(Path.Combine(v, "eTrackVersion.xml"), VersionFile("9.00", "2.00", "9.00").Replace("</files>",
                "<file><filename>Extra.txt</filename><destination>%STORAGE%\NoSuchFolder\Extra.txt</destination><release>9.00</release></file></files>"))
            CardFiles(VersionFile("2.00", "2.00", "2.00"))
            Dim said As List(Of String) = Nothing
            Assert.Equal("Upgrade Complete", SplashUpdate(said))
            Dim x As New XmlDocument()
            x.Load(Path.Combine(Card, "eTrackVersion.xml"))
            Assert.Equal("9.00", x.DocumentElement.GetAttribute("releaseNumber"))
        Finally
            Directory.Delete(v, True)
            CardFiles(Nothing)
        End Try
    End Sub

    ''' <summary>The tokens of a file's destination: the device's root drive is dropped, an unknown one is left.</summary>
    <Fact>
    Public Sub Update_DestinationTokensEndWithoutHanging()
        Dim fixup As MethodInfo = GetType(Common).GetMethod("FixupPath", BindingFlags.NonPublic Or BindingFlags.Static)
        ' FixupPath is private, so it is invoked by reflection, each call on its own task; a hang
        ' then shows as WaitAll returning False after 10 seconds instead of stalling the run.
        Dim drive = Threading.Tasks.Task.Run(Function() CStr(fixup.Invoke(Nothing, {"%SYSTEMDRIVE%\Windows\Extra.dll"})))
        Dim unknown = Threading.Tasks.Task.Run(Function() CStr(fixup.Invoke(Nothing, {"%OTHER%\Extra.dll"})))
        Assert.True(Threading.Tasks.Task.WaitAll({drive, unknown}, 10000))
        Assert.Equal("\Windows\Extra.dll", drive.Result)
        Assert.Equal("%OTHER%\Extra.dll", unknown.Result)
    End Sub

    <Fact>
    Public Sub SplashUpdate_SameRelease_FindsNoUpdates()
        ' The card's releaseNumber 2.01 matches the server list saved in the first splash test, so
        ' only the confirmation is asked and no package is fetched.
        CardFiles(VersionFile("2.01", "2.00", "2.00"))
        Dim said As List(Of String) = Nothing
        Assert.Equal("No Updates Found.", SplashUpdate(said))
        Assert.Equal({"Update Software?"}, said)
        Assert.False(File.Exists(Path.Combine(Card, "melviRel_WCE4.ARMV4.CAB")))
        CardFiles(Nothing)
    End Sub

    <Fact>
    Public Sub SplashUpdate_NoVersionFileYet_DownloadsEveryFile()
        CardFiles(Nothing)
        Dim said As List(Of String) = Nothing
        Assert.Equal("Upgrade Complete", SplashUpdate(said))
        ' With no list on the card, every listed file is fetched, the notes text included, and the
        ' list is saved.
        Assert.Equal("Release 2.0.1.0: stand-in release notes.", File.ReadAllText(Path.Combine(Card, "ReleaseNotes.txt")).Trim())
        Assert.True(File.Exists(Path.Combine(Card, "melviRel_WCE4.ARMV4.CAB")))
        Assert.True(File.Exists(Path.Combine(Card, "eTrackVersion.xml")))
        CardFiles(Nothing)
    End Sub
End Class
