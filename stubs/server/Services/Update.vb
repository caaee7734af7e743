' Stand-in for the Update web service (proxy: 004_melviRel/src/WELMETEC_Update). How to add a web method: see support.vb.
<ServicePath("/WebUpdate/Update.asmx")>
<WebService(Namespace:="http://tempuri.org/WebUpdate/WebUpdates")>
Public Class Update
    Inherits WebService

    ' --- Device Update ---
    ' The versions: folder versions/ beside seed.xml, one folder a version (e.g. versions/2.0.1.0/) holding the
    ' device's package melviRel_WCE4.ARMV4.CAB and eTrackVersion.xml (the file list the splash screen's update reads).
    Public Const FilesPath As String = "/WebUpdate/files/"
    Private Const Package As String = "melviRel_WCE4.ARMV4.CAB"

    Private Shared Function Latest() As IO.DirectoryInfo
        Dim d As New IO.DirectoryInfo(CStr(AppDomain.CurrentDomain.GetData("Versions")))
        Dim v = If(d.Exists, d.GetDirectories().Where(Function(x) Version.TryParse(x.Name, Nothing)).OrderByDescending(Function(x) Version.Parse(x.Name)).FirstOrDefault(), Nothing)
        If v Is Nothing Then Throw Refuse("No versions on the update server.")
        Return v
    End Function

    Private Function FileUrl(ByVal name As String) As String
        If Not IO.File.Exists(IO.Path.Combine(Latest().FullName, name)) Then Throw Refuse("No file " & name & " in version " & Latest().Name & ".")
        Return "http://" & Context.Request.Url.Authority & FilesPath & Latest().Name & "/" & name
    End Function

    <WebMethod()>
    Public Function GetLatestVersionNumber() As String
        Return Latest().Name
    End Function

    ''' <summary>Where the latest package is downloaded from.</summary>
    <WebMethod()>
    Public Function GetUrl2() As String
        Return FileUrl(Package)
    End Function

    ''' <summary>Where a file of the latest version's list is downloaded from.</summary>
    <WebMethod()>
    Public Function GetUrl(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String) As String
        Return FileUrl(strPath)
    End Function

    ''' <summary>A file of the latest version in base64; no name: its eTrackVersion.xml.</summary>
    <WebMethod()>
    Public Function GetFile(ByVal strDeviceCode As String, ByVal strDeviceID As String, ByVal strPath As String) As String
        Dim f As String = IO.Path.Combine(Latest().FullName, If(String.IsNullOrEmpty(strPath), "eTrackVersion.xml", IO.Path.GetFileName(strPath)))
        If Not IO.File.Exists(f) Then Throw Refuse("No file " & strPath & " in version " & Latest().Name & ".")
        Return Convert.ToBase64String(IO.File.ReadAllBytes(f))
    End Function

    ''' <summary>GET /WebUpdate/files/<version>/<file>: the file itself.</summary>
    Public Shared Function Download(ByVal rest As String) As ReplyData
        Dim p As String() = rest.Split("/"c)
        Dim d As New IO.DirectoryInfo(CStr(AppDomain.CurrentDomain.GetData("Versions")))
        Dim f As String = If(p.Length = 2 AndAlso Version.TryParse(p(0), Nothing), IO.Path.Combine(d.FullName, p(0), IO.Path.GetFileName(p(1))), "")
        If Not IO.File.Exists(f) Then Return Host.Text(404, "Not found: " & rest)
        Dim rp As New ReplyData()
        rp.Headers.Add(New String() {"Content-Type", "application/octet-stream"})
        rp.Body = IO.File.ReadAllBytes(f)
        Return rp
    End Function

End Class
