' Turns an exception into a readable diagnostic message and hands it on to
' WelmetecDiagnostics.RecordError. Report first tries to save a screenshot of the primary screen.
' It then chooses a message format by the exception's full type name: web exceptions get a status
' description plus response details, SOAP exceptions get their actor, and anything else gets just
' its message. A lost connection also warns the user with a message box. Failures while capturing
' or formatting are logged, and the error is still recorded with whatever text was built.
Imports System.IO
Imports System.Text
Imports System.Web.Services.Protocols
Imports System.Net

Public Class ErrorTools

    ''' <summary>
    ''' Saves a screenshot, builds a readable message from the exception's exact runtime type, then
    ''' passes the exception, message and bExit to WelmetecDiagnostics.RecordError.
    ''' </summary>
    Public Shared Sub Report(ByRef _ex As Exception, ByVal bExit As Boolean)
        Dim msg As String
        Try
            ' The screenshot is taken before any formatting and in its own Try, so a capture
            ' failure is only logged and never stops the error from being reported.
            CustomControls.Drawing.ScreenCapture(IntPtr.Zero, GetStorageDirectory() + "LastError.bmp", Screen.PrimaryScreen.Bounds, CustomControls.BitSizes.Bit16)
        Catch ex As Exception
            Log.Error("Failed To Capture Error Screen Shot", ex)
        End Try
        Try
            ' Matching on the full type name picks only exact types, so a class derived from
            ' WebException or SoapException falls to Case Else; SoapHeaderException derives from
            ' SoapException yet reaches its own case because its name differs.
            Select Case _ex.GetType.ToString

                Case "System.Net.WebException"
                    Dim wex As WebException = CType(_ex, WebException)
                    ' Each listed status appends a fixed description to msg; a status not listed
                    ' here adds nothing, and processing continues below.
                    Select Case wex.Status
                        Case WebExceptionStatus.ConnectFailure
                            msg += "The remote service point could not be contacted at the transport level."
                        Case WebExceptionStatus.ConnectionClosed
                            msg += "The connection was prematurely closed."
                        Case WebExceptionStatus.KeepAliveFailure
                            msg += "The connection for a request that specifies the Keep-alive header was closed unexpectedly."
                        Case WebExceptionStatus.NameResolutionFailure
                            msg += "The name resolver service could not resolve the host name."
                        Case WebExceptionStatus.Pending
                            msg += "An internal asynchronous request is pending."
                        Case WebExceptionStatus.PipelineFailure
                            msg += "This member supports the .NET Framework infrastructure and is not intended to be used directly from your code."
                        Case WebExceptionStatus.ProtocolError
                            msg += "The response received from the server was complete but indicated a protocol-level error. For example, an HTTP protocol error such as 401 Access Denied would use this status."
                        Case WebExceptionStatus.ProxyNameResolutionFailure
                            msg += "The name resolver service could not resolve the proxy host name."
                        Case WebExceptionStatus.ReceiveFailure
                            msg += "A complete response was not received from the remote server."
                        Case WebExceptionStatus.RequestCanceled
                            msg += "The request was canceled, the WebRequest.Abort method was called, or an unclassifiable error occurred. This is the default value for Status."
                        Case WebExceptionStatus.SecureChannelFailure
                            msg += "An error occurred while establishing a connection using SSL."
                        Case WebExceptionStatus.SendFailure
                            msg += "A complete request could not be sent to the remote server."
                        Case WebExceptionStatus.ServerProtocolViolation
                            msg += "The server response was not a valid HTTP response."
                        Case WebExceptionStatus.Success
                            msg += "No error was encountered."
                        Case WebExceptionStatus.Timeout
                            msg += "No response was received during the time-out period for a request."
                        Case WebExceptionStatus.TrustFailure
                            msg += "A server certificate could not be validated."
                    End Select

                    ' A connect failure is treated as lost coverage: the user is warned, the error
                    ' is recorded, and Report returns before the response-reading branch below
                    ' runs.
                    If wex.Status = WebExceptionStatus.ConnectFailure Then
                        msg += "Network Connection Lost?"
                        msg += "Status:" + wex.Status.ToString
                        msg += "Response:" + If(wex.Response Is Nothing, "", wex.Response.ToString) + vbNewLine
                        msg += "Message:" + wex.Message + vbNewLine
                        MsgBox("Network Connection Lost." & vbNewLine & _
                               "Please stay within range of an access point.", MsgBoxStyle.Critical)
                        WelmetecDiagnostics.RecordError(wex, msg, bExit)
                        Return
                    End If
                    ' Reached for every status except ConnectFailure; the label marks the message
                    ' as coming from this general path.
                    msg += "Other WebException" + vbNewLine
                    msg += "Status:" + wex.Status.ToString + vbNewLine
                    ' Response is Nothing when no reply arrived; when present, its URI and full
                    ' body are appended so server error pages end up in the record.
                    If Not wex.Response Is Nothing Then
                        msg += "ResponceUri:" + wex.Response.ResponseUri.AbsoluteUri
                        Try
                            Using sr As New StreamReader(wex.Response.GetResponseStream(), Encoding.GetEncoding("utf-8"))
                                msg += "Response:" + sr.ReadToEnd + vbNewLine + "**************************" + vbNewLine
                            End Using
                        Finally
                            wex.Response.Close()
                        End Try
                    End If
                    msg += "Message:" + wex.Message + vbNewLine
                    WelmetecDiagnostics.RecordError(wex, msg, bExit)

                    Return
                Case "System.Web.Services.Protocols.SoapHeaderException"
                    Dim sHeader As SoapHeaderException = CType(_ex, SoapHeaderException)
                    msg += "Actor:" + sHeader.Actor + vbNewLine
                    msg += "Message:" + sHeader.Message + vbNewLine
                    WelmetecDiagnostics.RecordError(sHeader, msg, bExit)
                    Return
                Case "System.Web.Services.Protocols.SoapException"
                    Dim soException As SoapException = CType(_ex, SoapException)
                    msg += "Actor:" + soException.Actor + vbNewLine
                    msg += "Message:" + soException.Message
                    WelmetecDiagnostics.RecordError(soException, msg, bExit)
                    Return

                ' Covers every other type, including derived web and SOAP exceptions, using only
                ' the exception's Message text.
                Case Else
                    msg += _ex.Message
                    WelmetecDiagnostics.RecordError(_ex, msg, bExit)

            End Select


        Catch ex As Exception
            ' Any failure while building or recording the message ends up here and is logged.
            ' The original error is then passed to RecordError with whatever message was built.
            Log.Error("Failed To Log TopShelf Error", ex)
            ' A second Try keeps a failing RecordError from escaping Report; its failure is logged
            ' the same way.
            Try
                WelmetecDiagnostics.RecordError(_ex, msg, bExit)
            Catch ex2 As Exception
                Log.Error("Failed To Log TopShelf Error", ex2)
            End Try
        End Try
    End Sub

    ''' <summary>
    ''' Shorthand for Report with bExit set to True; what that flag does is left to RecordError.
    ''' </summary>
    Public Shared Sub ReportAndExit(ByRef _ex As Exception)
        Report(_ex, True)
    End Sub

End Class
