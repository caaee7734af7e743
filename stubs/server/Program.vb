' Stand-in for the warehouse web services (the .asmx services under IIS that the hand-held program and its
' proxies call). System.Web is hosted in process: an HttpListener on 127.0.0.1:<port> hands each request to
' ASP.NET (Host.vb), which serves one .asmx per class marked <ServicePath> in Services/.
' Usage: mono WarehouseServer.exe <port> [seed.xml] [printer=<port>[,<port>]]   (the data: Store.vb, loaded from
' seed.xml; the label printer stand-in: Printer.vb)
Imports System.IO
Imports System.Net
Imports System.Web.Hosting

Module Program

    Function Main(ByVal args As String()) As Integer
        If args.Length < 1 OrElse Not IsNumeric(args(0)) Then
            Console.Error.WriteLine("usage: WarehouseServer.exe <port> [seed.xml]")
            Return 2
        End If
        Dim port As Integer = CInt(args(0))
        Dim exe As String = GetType(Program).Assembly.Location
        Dim printers As String = args.Skip(1).FirstOrDefault(Function(a) a.StartsWith("printer="))
        args = args.Where(Function(a) a IsNot printers).ToArray()
        Dim seed As String = Path.GetFullPath(If(args.Length > 1, args(1), Path.Combine(Path.GetDirectoryName(exe), "seed.xml")))

        ' The site: one generated .asmx per service and this assembly in bin/, where ASP.NET looks for the classes.
        Dim site As String = Path.Combine(Path.GetTempPath(), "warehouse-server-" & port)
        If Directory.Exists(site) Then Directory.Delete(site, True)
        Directory.CreateDirectory(Path.Combine(site, "bin"))
        File.Copy(exe, Path.Combine(site, "bin", "WarehouseServer.dll"))
        ' Custom errors on, as for a remote client: a fault carries the refusal's message, not a stack trace.
        File.WriteAllText(Path.Combine(site, "web.config"), "<configuration><system.web><customErrors mode=""On""/></system.web></configuration>")
        For Each kv In Host.ServiceFiles()
            Dim file As String = Path.Combine(site, kv.Value.TrimStart("/"c))
            Directory.CreateDirectory(Path.GetDirectoryName(file))
            IO.File.WriteAllText(file, "<%@ WebService Class=""" & kv.Key.FullName & """ %>")
        Next

        Dim h As Host = CType(ApplicationHost.CreateApplicationHost(GetType(Host), "/", site), Host)
        h.Load(seed)
        If printers IsNot Nothing Then h.StartPrinter(printers.Substring(8).Split(","c).Select(Function(p) CInt(p)).ToArray())

        Dim listener As New HttpListener()
        listener.Prefixes.Add("http://127.0.0.1:" & port & "/")
        listener.Start()
        Console.WriteLine("WarehouseServer listening on http://127.0.0.1:" & port & "/ data " & seed)
        Do
            Dim ctx As HttpListenerContext = listener.GetContext()
            Threading.ThreadPool.QueueUserWorkItem(Sub(o) Serve(h, ctx))
        Loop
    End Function

    Private Sub Serve(ByVal h As Host, ByVal ctx As HttpListenerContext)
        Try
            Dim rq As New RequestData()
            rq.Verb = ctx.Request.HttpMethod
            rq.Path = ctx.Request.Url.AbsolutePath
            rq.Query = ctx.Request.Url.Query.TrimStart("?"c)
            rq.Port = ctx.Request.LocalEndPoint.Port
            For Each name As String In ctx.Request.Headers.AllKeys
                rq.Headers.Add(New String() {name, ctx.Request.Headers(name)})
            Next
            Using ms As New MemoryStream()
                ctx.Request.InputStream.CopyTo(ms)
                rq.Body = ms.ToArray()
            End Using

            Dim rp As ReplyData = h.Process(rq)
            ctx.Response.StatusCode = rp.Status
            For Each hd As String() In rp.Headers
                Select Case hd(0).ToLower()
                    Case "content-type" : ctx.Response.ContentType = hd(1)
                    Case "content-length", "transfer-encoding", "connection", "server", "date", "keep-alive"
                    Case Else : ctx.Response.AddHeader(hd(0), hd(1))
                End Select
            Next
            ctx.Response.ContentLength64 = rp.Body.Length
            ctx.Response.OutputStream.Write(rp.Body, 0, rp.Body.Length)
        Catch ex As Exception
            Console.Error.WriteLine(ex.ToString())
            Try
                ctx.Response.StatusCode = 500
            Catch
            End Try
        Finally
            ctx.Response.Close()
        End Try
    End Sub

End Module
