' Stand-in for the label printers (cPrint sends raw ZPL/CPCL over TCP to PrinterIP "host:port"). Started by the
' argument printer=<port>[,<port>...]: one listener a port on 127.0.0.1; each label it receives (a ZPL label ends
' with ^XZ, anything else is one label a connection) becomes a row of table PrintedLabels (Port, Label, Received).
Imports System.Net
Imports System.Net.Sockets

Public Module Printer

    ''' <summary>The first printer's port: where the local printing service (Service1) prints.</summary>
    Public Port As Integer

    Public Sub Start(ByVal ports As Integer())
        Port = ports(0)
        For Each p As Integer In ports
            Dim l As New TcpListener(IPAddress.Loopback, p)
            l.Start()
            Dim t As New Threading.Thread(Sub() Listen(l, p)) With {.IsBackground = True}
            t.Start()
        Next
    End Sub

    Private Sub Listen(ByVal l As TcpListener, ByVal p As Integer)
        Do
            Using c As TcpClient = l.AcceptTcpClient(), ms As New IO.MemoryStream()
                c.GetStream().CopyTo(ms)
                Keep(p, Text.Encoding.UTF8.GetString(ms.ToArray()))
            End Using
        Loop
    End Sub

    Public Sub Keep(ByVal p As Integer, ByVal received As String)
        SyncLock Host.Gate
            For Each label As String In Text.RegularExpressions.Regex.Split(received, "(?<=\^XZ)")
                If label.Trim() <> "" Then Data.Tables("PrintedLabels").Rows.Add(p, label, Now)
            Next
        End SyncLock
    End Sub

    ''' <summary>Sends a label to the first printer, as a device on the network would.</summary>
    Public Sub Send(ByVal label As String)
        If Port = 0 Then Throw Refuse("No printer is set up for this printing service.")
        Using c As New TcpClient("127.0.0.1", Port)
            Dim b As Byte() = Text.Encoding.UTF8.GetBytes(label)
            c.GetStream().Write(b, 0, b.Length)
        End Using
    End Sub
End Module
