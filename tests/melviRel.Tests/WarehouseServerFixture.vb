Option Strict Off
Imports System.IO
Imports System.Net
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Starts the warehouse server stand-in (stubs/server, built first) on a free loopback port and
''' points the program at it through host.ini, as a device set up with frmSetupHost does. Test
''' classes that talk to the server join the collection "WarehouseServer" (one at a time) and each takes its own
''' server (IClassFixture), so that no class sees the data another changed.
''' </summary>
Public Class WarehouseServerFixture
    Implements IDisposable

    Public Const WebUser As String = "warehouse"
    Public Const WebPassword As String = "wh-secret"
    Public ReadOnly Host As String
    Public ReadOnly PrinterPort As Integer ' the label printer stand-in (in the server, table PrintedLabels)
    Private ReadOnly Server As Process
    Private ReadOnly Card As String

    Public Sub New()
        Me.New(Nothing)
    End Sub

    ''' <summary>A server whose seed lacks the label template of that name (Nothing: the seed as it is).</summary>
    Protected Sub New(ByVal withoutTemplate As String)
        Dim l As New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Host = "127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        l = New Sockets.TcpListener(IPAddress.Loopback, 0)
        l.Start()
        PrinterPort = CType(l.LocalEndpoint, IPEndPoint).Port
        l.Stop()
        Dim dir As New DirectoryInfo(AppDomain.CurrentDomain.BaseDirectory)
        Do Until File.Exists(Path.Combine(dir.FullName, "stubs/server/bin/Debug/net48/WarehouseServer.exe"))
            dir = dir.Parent
        Loop
        ' The tests' own storage card, so that no card of a start (run.sh) or of another run is read or written.
        Card = Path.Combine(Path.GetTempPath(), "melviRel.Tests card " & Host.Split(":"c)(1))
        Directory.CreateDirectory(Card)
        Dim seed As String = Path.Combine(dir.FullName, "stubs/server/bin/Debug/net48/seed.xml")
        If withoutTemplate IsNot Nothing Then
            Dim doc As XDocument = XDocument.Load(seed)
            doc.Descendants("r").Where(Function(r) CStr(r.Attribute("TemplateName")) = withoutTemplate).Remove()
            seed = Path.Combine(Card, "seed.xml")
            doc.Save(seed)
        End If
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(dir.FullName, "stubs/server/bin/Debug/net48/WarehouseServer.exe") & """ " & Host.Split(":"c)(1) & " """ & seed & """ printer=" & PrinterPort)
        psi.UseShellExecute = False
        Server = Process.Start(psi)
        For i As Integer = 1 To 300
            Try
                Table("Users")
                Exit For
            Catch ex As WebException
                Threading.Thread.Sleep(100)
            End Try
        Next
        GetType(Common).GetField("_storagePath", BindingFlags.NonPublic Or BindingFlags.Static).SetValue(Nothing, Card & "\")
        File.WriteAllLines(HostIni, New String() {"hostoverride=" & Host, "username=" & WebUser, "password=" & WebPassword})
        SystemUtil.ReadSettings(SystemConstants.PrinterIP, SystemConstants.WHPrintingURL)
        WS.ClearConnectionInfo()
    End Sub

    ''' <summary>host.ini where the program reads it.</summary>
    Public Shared ReadOnly Property HostIni() As String
        Get
            Dim dir As String = Common.GetStorageDirectory()
            Return If(dir.EndsWith("\"), dir, dir & "\") & "host.ini"
        End Get
    End Property

    ''' <summary>A table of the stand-in's data as it is now.</summary>
    Public Function Table(ByVal name As String) As XElement
        Using c As New WebClient()
            Return XElement.Parse(c.DownloadString("http://" & Host & "/data/" & name))
        End Using
    End Function

    ''' <summary>The labels the printer has received that contain the text (they arrive just after the send).</summary>
    Public Function Printed(ByVal text As String, ByVal expected As Integer) As List(Of String)
        Dim found As New List(Of String)
        For i As Integer = 1 To 30
            found = Table("PrintedLabels").Elements("PrintedLabels").Select(Function(r) CStr(r.Element("Label"))).Where(Function(l) l.Contains(text)).ToList()
            If found.Count >= expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return found
    End Function

    Public Sub Dispose() Implements IDisposable.Dispose
        Server.Kill()
        Server.WaitForExit()
        Directory.Delete(Card, True)
    End Sub
End Class

<CollectionDefinition("WarehouseServer")>
Public Class WarehouseServerCollection
End Class

''' <summary>Runs code that may open modal dialogs (MsgBox, ShowDialog): closes each and gives their texts.</summary>
Public Module Dialogs
    Public Function Run(ByVal action As Action) As List(Of String)
        Dim seen As New List(Of String)
        EachModal(action, Sub(f)
                              seen.Add(MessageText(f, AllText(f)))
                              f.Close()
                          End Sub)
        Return seen
    End Function

    ''' <summary>Runs an action while a timer hands each modal form open to modal (every interval ms).</summary>
    Public Sub EachModal(ByVal action As Action, ByVal modal As Action(Of Form), Optional ByVal interval As Integer = 100)
        Dim t As New Timer With {.Interval = interval}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then modal(f)
                               Next
                           End Sub
        t.Start()
        Try
            action.Invoke()
        Finally
            t.Stop()
            t.Dispose()
        End Try
    End Sub

    ''' <summary>The text of a message box (kept in its field msgbox_text); otherwise for any other form.</summary>
    Public Function MessageText(ByVal f As Form, ByVal otherwise As String) As String
        Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
        Return If(msg Is Nothing, otherwise, CStr(msg.GetValue(f)))
    End Function

    Private Function AllText(ByVal c As Control) As String
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control)().Select(Function(x) AllText(x)))
    End Function

    ''' <summary>Presses the button of that text on a form (True), if it has one.</summary>
    Public Function Press(ByVal c As Control, ByVal text As String) As Boolean
        For Each x As Control In c.Controls
            If (TypeOf x Is Button AndAlso x.Text.Replace("&", "") = text) Then
                CType(x, Button).PerformClick()
                Return True
            End If
            If Press(x, text) Then Return True
        Next
        Return False
    End Function

    ''' <summary>Calls a form's own (private) event handler, as the click or key would (e: the key's arguments).</summary>
    Public Sub Click(ByVal target As Object, ByVal handler As String, Optional ByVal e As EventArgs = Nothing)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, If(e, EventArgs.Empty)})
    End Sub

    ''' <summary>Calls a form's KeyPress handler with Enter, as a scanner ends a scan.</summary>
    Public Sub PressEnter(ByVal target As Object, ByVal handler As String)
        Click(target, handler, New KeyPressEventArgs(ChrW(13)))
    End Sub

    ''' <summary>A form's control by its field (the device's designer names no controls).</summary>
    Public Function Find(ByVal f As Control, ByVal name As String) As Control
        Return CType(Member(f, name), Control)
    End Function

    ''' <summary>A member of an object: a WithEvents field (a property) or a plain field, of its type or a base type.</summary>
    Public Function Member(ByVal obj As Object, ByVal name As String) As Object
        Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
        Dim t As Type = obj.GetType()
        Do
            Dim p As PropertyInfo = t.GetProperty(name, Flags)
            If p IsNot Nothing Then Return p.GetValue(obj, Nothing)
            Dim f As FieldInfo = t.GetField(name, Flags)
            If f IsNot Nothing Then Return f.GetValue(obj)
            t = t.BaseType
        Loop
    End Function
End Module

''' <summary>Signing in and opening screens from the menus, as the tests begin.</summary>
Public Module Screens
    ''' <summary>Logs a user in behind the licence check: UserLogin, then SystemUtil.AfterLogin.</summary>
    Public Sub Login(ByVal user As String, ByVal password As String)
        dsACTIVE_USER = WS.Support().UserLogin(user, password)
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
    End Sub

    ''' <summary>Opens an entry of a menu form's list as a tap does; the form it opened.</summary>
    Public Function Choose(ByVal menu As Form, ByVal entry As String) As Form
        Dim lb As Object = Member(menu, "lb")
        For i As Integer = 0 To lb.Items.Count - 1
            If lb.Items(i).Text = entry Then lb.SelectedIndex = i
        Next
        Return CType(Member(menu, "frm"), Form)
    End Function
End Module
