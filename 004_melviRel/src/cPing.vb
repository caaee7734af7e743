Imports System.Threading

''' <summary>
''' Keeps the connection to the web services alive while a user is logged in (frmSplash enables it
''' when the main menu opens and disables it when the menu closes): every PING_INTERVAL ms it asks
''' the support service's host for the service description and logs when no answer comes.
''' </summary>
Public Class cPing
    Private Const PING_INTERVAL As Integer = 30000
    Private _timer As Timer

    Public Property Enabled() As Boolean
        Get
            Return _timer IsNot Nothing
        End Get
        Set(ByVal value As Boolean)
            If value AndAlso _timer Is Nothing Then
                _timer = New Timer(AddressOf Ping, Nothing, 0, PING_INTERVAL)
            ElseIf Not value AndAlso _timer IsNot Nothing Then
                _timer.Dispose()
                _timer = Nothing
            End If
        End Set
    End Property

    Private Sub Ping(ByVal state As Object)
        Try
            Dim req As Net.WebRequest = Net.WebRequest.Create(WS.Support().Url & "?wsdl")
            req.Credentials = WS.GetCredentials()
            req.Timeout = PING_INTERVAL
            req.GetResponse().Close()
        Catch ex As Exception
            modLogging.Log.Warn("Ping failed", ex)
        End Try
    End Sub
End Class
