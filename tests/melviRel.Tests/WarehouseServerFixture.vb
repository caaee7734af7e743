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
        Dim psi As New ProcessStartInfo("mono", """" & Path.Combine(dir.FullName, "stubs/server/bin/Debug/net48/WarehouseServer.exe") & """ " & Host.Split(":"c)(1) & " printer=" & PrinterPort)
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
        ' The tests' own storage card, so that no card of a start (run.sh) or of another run is read or written.
        Card = Path.Combine(Path.GetTempPath(), "melviRel.Tests card " & Host.Split(":"c)(1))
        Directory.CreateDirectory(Card)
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
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal Then
                                       Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(msg Is Nothing, AllText(f), CStr(msg.GetValue(f))))
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action.Invoke()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    Private Function AllText(ByVal c As Control) As String
        Return c.Text & " " & String.Join(" ", c.Controls.Cast(Of Control)().Select(Function(x) AllText(x)))
    End Function

    ''' <summary>Calls a form's own (private) event handler, as the click or key would.</summary>
    Public Sub Click(ByVal target As Object, ByVal handler As String)
        target.GetType().GetMethod(handler, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).Invoke(target, New Object() {Nothing, EventArgs.Empty})
    End Sub

    ''' <summary>A form's control by its field (the device's designer names no controls).</summary>
    Public Function Find(ByVal f As Control, ByVal name As String) As Control
        Return CType(f.GetType().GetProperty(name, BindingFlags.NonPublic Or BindingFlags.Public Or BindingFlags.Instance).GetValue(f, Nothing), Control)
    End Function
End Module
