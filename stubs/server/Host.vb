' Stand-in for IIS in front of the warehouse web services: lives in the ASP.NET application domain that
' Program.vb creates, checks Basic authorization like the real site, and runs each request through HttpRuntime.
Imports System.IO
Imports System.Threading
Imports System.Web
Imports System.Web.Hosting

''' <summary>The request path (matched case-insensitively) a service class answers on; Open: no Basic login asked.</summary>
<AttributeUsage(AttributeTargets.Class)>
Public Class ServicePathAttribute
    Inherits Attribute
    Public ReadOnly Path As String
    Public Open As Boolean
    Public Sub New(ByVal path As String)
        Me.Path = path
    End Sub
End Class

<Serializable()>
Public Class RequestData
    Public Verb, Path, Query As String
    Public Port As Integer
    Public Headers As New List(Of String())
    Public Body As Byte() = New Byte() {}

    Public Function Header(ByVal name As String) As String
        For Each h As String() In Headers
            If String.Compare(h(0), name, True) = 0 Then Return h(1)
        Next
        Return Nothing
    End Function
End Class

<Serializable()>
Public Class ReplyData
    Public Status As Integer = 200
    Public Headers As New List(Of String())
    Public Body As Byte() = New Byte() {}
End Class

Public Class Host
    Inherits MarshalByRefObject

    Friend Shared ReadOnly Gate As New Object()
    Private Files As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Private OpenFiles As New List(Of String)

    ''' <summary>Each service class with the site file (virtual path of its .asmx) that serves it.</summary>
    Public Shared Function ServiceFiles() As Dictionary(Of Type, String)
        Dim d As New Dictionary(Of Type, String)
        For Each t As Type In GetType(Host).Assembly.GetTypes()
            For Each a As ServicePathAttribute In t.GetCustomAttributes(GetType(ServicePathAttribute), False)
                d.Add(t, If(a.Path.ToLower().EndsWith(".asmx"), a.Path, a.Path & ".asmx"))
            Next
        Next
        Return d
    End Function

    Public Sub Load(ByVal seed As String)
        Store.Load(seed)
        AppDomain.CurrentDomain.SetData("Versions", IO.Path.Combine(IO.Path.GetDirectoryName(seed), "versions"))
        For Each kv In ServiceFiles()
            Dim a = CType(kv.Key.GetCustomAttributes(GetType(ServicePathAttribute), False)(0), ServicePathAttribute)
            Files(a.Path) = kv.Value
            If a.Open Then OpenFiles.Add(kv.Value)
        Next
    End Sub

    Public Sub StartPrinter(ByVal ports As Integer())
        Printer.Start(ports)
    End Sub

    Public Overrides Function InitializeLifetimeService() As Object
        Return Nothing
    End Function

    ''' <summary>One request at a time, so the web methods see and change the data in turn.</summary>
    Public Function Process(ByVal rq As RequestData) As ReplyData
        ' Unlike IIS, which serves requests side by side, every request here waits for Gate, which
        ' Printer.Keep also takes, so one slow web method holds up all other calls.
        SyncLock Gate
            Dim file As String = Nothing
            If Not Files.TryGetValue(rq.Path, file) Then
                If rq.Path.ToLower().StartsWith("/data") AndAlso rq.Verb = "GET" Then Return DataDump(rq.Path.Substring(5).Trim("/"c))
                If rq.Path.ToLower().StartsWith(Update.FilesPath.ToLower()) AndAlso rq.Verb = "GET" Then Return Update.Download(rq.Path.Substring(Update.FilesPath.Length))
                Return Text(404, "Not found: " & rq.Path)
            End If
            If Not OpenFiles.Contains(file) AndAlso Not Store.Authorized(rq.Header("Authorization")) Then
                Dim rp As ReplyData = Text(401, "401 Unauthorized")
                rp.Headers.Add(New String() {"WWW-Authenticate", "Basic realm=""warehouse"""})
                Return rp
            End If
            Dim wr As New Worker(file, rq)
            HttpRuntime.ProcessRequest(wr)
            If Not wr.Done.WaitOne(TimeSpan.FromMinutes(2)) Then Return Text(504, "No answer from " & file)
            Return wr.Reply
        End SyncLock
    End Function

    ''' <summary>GET /data lists the tables, GET /data/Name shows one as XML: what the calls have done to the data.</summary>
    Private Function DataDump(ByVal table As String) As ReplyData
        Dim rp As New ReplyData()
        rp.Headers.Add(New String() {"Content-Type", "text/xml; charset=utf-8"})
        Using sw As New StringWriter()
            If table = "" Then
                sw.Write("<tables>")
                For Each t As DataTable In Store.Data.Tables
                    sw.Write("<table name=""" & t.TableName & """ rows=""" & t.Rows.Count & """/>")
                Next
                sw.Write("</tables>")
            ElseIf Store.Data.Tables.Contains(table) Then
                Store.Data.Tables(table).WriteXml(sw)
            Else
                Return Text(404, "No table " & table)
            End If
            rp.Body = System.Text.Encoding.UTF8.GetBytes(sw.ToString())
        End Using
        Return rp
    End Function

    Friend Shared Function Text(ByVal status As Integer, ByVal s As String) As ReplyData
        Dim rp As New ReplyData()
        rp.Status = status
        rp.Headers.Add(New String() {"Content-Type", "text/plain"})
        rp.Body = System.Text.Encoding.UTF8.GetBytes(s)
        Return rp
    End Function

End Class

''' <summary>Hands one listener request to ASP.NET and collects its answer.</summary>
Friend Class Worker
    Inherits SimpleWorkerRequest

    Private ReadOnly Rq As RequestData
    Private ReadOnly VirtualPath As String
    Private ReadOnly Output As New MemoryStream()
    Public ReadOnly Reply As New ReplyData()
    Public ReadOnly Done As New ManualResetEvent(False)

    Public Sub New(ByVal virtualPath As String, ByVal rq As RequestData)
        MyBase.New(virtualPath.TrimStart("/"c), rq.Query, TextWriter.Null)
        Me.Rq = rq
        Me.VirtualPath = virtualPath
    End Sub

    Public Overrides Function GetUriPath() As String
        Return VirtualPath
    End Function
    Public Overrides Function GetFilePath() As String
        Return VirtualPath
    End Function
    Public Overrides Function GetPathInfo() As String
        Return ""
    End Function
    Public Overrides Function GetRawUrl() As String
        Return VirtualPath & If(String.IsNullOrEmpty(Rq.Query), "", "?" & Rq.Query)
    End Function
    Public Overrides Function GetHttpVerbName() As String
        Return Rq.Verb
    End Function
    Public Overrides Function GetLocalPort() As Integer
        Return Rq.Port
    End Function
    Public Overrides Function GetServerName() As String
        Return "127.0.0.1"
    End Function
    Public Overrides Function GetKnownRequestHeader(ByVal index As Integer) As String
        Return Rq.Header(GetKnownRequestHeaderName(index))
    End Function
    Public Overrides Function GetUnknownRequestHeader(ByVal name As String) As String
        Return Rq.Header(name)
    End Function
    Public Overrides Function GetUnknownRequestHeaders() As String()()
        Return Rq.Headers.Where(Function(h) GetKnownRequestHeaderIndex(h(0)) < 0).ToArray()
    End Function
    Public Overrides Function GetPreloadedEntityBody() As Byte()
        Return Rq.Body
    End Function
    Public Overrides Function GetPreloadedEntityBodyLength() As Integer
        Return Rq.Body.Length
    End Function
    Public Overrides Function GetTotalEntityBodyLength() As Integer
        Return Rq.Body.Length
    End Function
    Public Overrides Function IsEntireEntityBodyIsPreloaded() As Boolean
        Return True
    End Function
    ''' <summary>
    ''' Always 0: the whole body is handed over preloaded, so ASP.NET never needs to read more.
    ''' </summary>
    Public Overrides Function ReadEntityBody(ByVal buffer As Byte(), ByVal size As Integer) As Integer
        Return 0
    End Function

    ''' <summary>
    ''' Only the code is kept; the status text IIS would send is dropped.
    ''' </summary>
    Public Overrides Sub SendStatus(ByVal statusCode As Integer, ByVal statusDescription As String)
        Reply.Status = statusCode
    End Sub
    Public Overrides Sub SendKnownResponseHeader(ByVal index As Integer, ByVal value As String)
        Reply.Headers.Add(New String() {GetKnownResponseHeaderName(index), value})
    End Sub
    Public Overrides Sub SendUnknownResponseHeader(ByVal name As String, ByVal value As String)
        Reply.Headers.Add(New String() {name, value})
    End Sub
    Public Overrides Sub SendResponseFromMemory(ByVal data As Byte(), ByVal length As Integer)
        Output.Write(data, 0, length)
    End Sub
    Public Overrides Sub SendResponseFromFile(ByVal filename As String, ByVal offset As Long, ByVal length As Long)
        Dim b As Byte() = File.ReadAllBytes(filename)
        Output.Write(b, CInt(offset), CInt(If(length < 0, b.Length - offset, length)))
    End Sub
    ''' <summary>
    ''' Does nothing, unlike IIS, which sends flushed output to the client at once: the reply
    ''' reaches the caller only as a whole, at EndOfRequest.
    ''' </summary>
    Public Overrides Sub FlushResponse(ByVal finalFlush As Boolean)
    End Sub
    Public Overrides Sub EndOfRequest()
        Reply.Body = Output.ToArray()
        Done.Set()
    End Sub

End Class
