' Records an exception in several steps: it logs it, writes a short local text file, and sends the
' error with its stack trace to a remote diagnostics service. It then uploads any saved screenshot
' and the log4net file logs under the returned reference. The local file is deleted once the
' service accepts the error. A modal dialog then shows either the reference or the local file
' path. The returned Boolean tells whether every upload step finished.
Option Explicit On
Imports System.IO

''' <summary>
''' Logs an error, sends it to WELMETEC with any saved screenshot, and shows the ticket or the local
''' file path in a dialog.
''' </summary>
Public Class WelmetecDiagnostics
    Private Const _System As String = "topShelf"
    Private Const _SubSystem As String = "Device"
    Public Shared Function RecordError(ByVal ex As Exception, ByVal message As String, ByVal bExit As Boolean) As Boolean

        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Try
            ' Logging failures are ignored so they cannot stop the report.
            modLogging.Log.Error(message, ex)
        Catch ex2 As Exception
        End Try

        Dim bSuccess As Boolean = False

        Dim sTicket As String

        ' These placeholders are reported whenever the matching lookup throws.
        Dim sHost As String = "Failed To Get Host"
        Dim sDeviceID As String = "Failed To Get DeviceID"


        Try
            sHost = WS.GetHost
        Catch
        End Try
        Try
            sDeviceID = SystemUtil.GetDeviceUID("", "", "", "", "")
        Catch
        End Try

        Dim sFile As String = Common.GetStorageDirectory() & "LastError.txt"

        ' FileMode.Create overwrites the text left by any earlier error.
        Dim objErrFileStream As New FileStream(sFile, FileMode.Create)
        Dim objErrStreamWriter As New StreamWriter(objErrFileStream)

        objErrStreamWriter.WriteLine(sHost)
        objErrStreamWriter.WriteLine(ex.GetType().ToString)
        objErrStreamWriter.WriteLine(message)

        objErrStreamWriter.Close()


        Try
            With New WELMETEC_Diagnostics.Error

                sTicket = .LogError(_System, _
                    _SubSystem, _
                    sDeviceID, _
                    sHost, _
                    ex.GetType().ToString, _
                    Convert.ToString(message & ex.StackTrace).ToCharArray())

                ' The local copy is removed only after LogError returns, so it survives when
                ' sending fails.
                File.Delete(sFile)

                'send the image
                sFile = Common.GetStorageDirectory() & "LastError.bmp"
                If File.Exists(sFile) Then
                    Dim objBmpFileStream As New FileStream(sFile, FileMode.Open)
                    Dim objBReader As New BinaryReader(objBmpFileStream)
                    Dim imgBuffer As Byte() = objBReader.ReadBytes(CType(objBmpFileStream.Length, Integer))
                    objBReader.Close()
                    objBmpFileStream.Close()

                    ' The reference must be "ERR-" followed by digits, so "ERR-42" becomes 42;
                    ' otherwise CInt throws and bSuccess stays False.
                    .StoreFile(CInt(sTicket.Replace("ERR-", "")), imgBuffer, "bmp")

                    ' Log files are uploaded only when a screenshot exists, because this block
                    ' sits inside that check.
                    If Not modLogging.Log Is Nothing AndAlso Not modLogging.Log.Logger Is Nothing Then
                        For Each app As log4net.Appender.IAppender In modLogging.Log.Logger.Repository.GetAppenders()
                            If TypeOf app Is log4net.Appender.FileAppender Then
                                Dim fa As log4net.Appender.FileAppender = DirectCast(app, log4net.Appender.FileAppender)

                                ' FileShare.ReadWrite lets the log be read while log4net still
                                ' holds it open for writing.
                                Dim LogStr As New FileStream(fa.File, System.IO.FileMode.Open, FileAccess.Read, FileShare.ReadWrite)
                                Dim br As BinaryReader = New BinaryReader(LogStr)
                                imgBuffer = br.ReadBytes(CInt(LogStr.Length))
                                br.Close()
                                LogStr.Close()

                                .StoreFile(CInt(sTicket.Replace("ERR-", "")), imgBuffer, "txt")
                            End If
                        Next
                    End If
                End If

                bSuccess = True

            End With
        Catch ex2 As Exception

        End Try



        ' The wait cursor is restored before the modal dialog so it is not left showing while the
        ' dialog is open.
        System.Windows.Forms.Cursor.Current = Cursors.Default
        Dim errorDialog As New frmErrorDialog
        If bSuccess Then
            errorDialog.SetInfo(message, "An error report has been sent to WELMETEC. Use " & sTicket & " when reporting this error.")
        Else
            errorDialog.SetInfo(message, "An error report could not be sent to WELMETEC. An error report has been saved to :" & sFile)
        End If
        errorDialog.Exit = bExit
        errorDialog.ShowDialog()
        Return bSuccess
    End Function

End Class
