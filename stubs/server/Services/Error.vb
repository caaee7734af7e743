' Stand-in for the diagnostics web service (proxy: 004_melviRel/src/WELMETEC_Diagnostics, Error): keeps each
' error report (table Errors) and the files sent with it (ErrorFiles). The program sends no login to it.
<ServicePath("/WelmetecDiagnostics/Error.asmx", Open:=True)>
<WebService(Namespace:="http://tempuri.org/WelmetecDiagnostics/Error")>
Public Class [Error]
    Inherits WebService

    ''' <summary>Stores the report and answers its ticket, "ERR-" and the report's number.</summary>
    <WebMethod()>
    Public Function LogError(ByVal System As String, ByVal SubSystem As String, ByVal SerialNumber As String, ByVal Host As String, ByVal ErrorType As String, ByVal Msg() As Char) As String
        Dim id As Integer = NextID("Errors", "ErrorID")
        Data.Tables("Errors").Rows.Add(id, System, SubSystem, SerialNumber, Host, ErrorType, If(Msg Is Nothing, "", New String(Msg)), Now)
        Return "ERR-" & id
    End Function

    <WebMethod()>
    Public Sub StoreFile(ByVal ErrorID As Integer, ByVal file() As Byte, ByVal ext As String)
        If FindOne("Errors", "ErrorID", ErrorID) Is Nothing Then Throw Refuse("No error report " & ErrorID & ".")
        Data.Tables("ErrorFiles").Rows.Add(ErrorID, ext, file)
    End Sub

End Class
