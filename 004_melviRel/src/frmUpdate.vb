Imports System.Web.Services
Imports OpenNETCF
Imports System.Runtime.InteropServices
Public Class frmUpdate

    ''' <summary>
    ''' Loading only re-centers the form, the same as after a message box, on focus, and on
    ''' deactivation.
    ''' </summary>
    Private Sub Form_Load(ByVal sender As Object, ByVal e As System.EventArgs)
        ResizeForm()

    End Sub

    ''' <summary>
    ''' Runs on the UI thread through Invoke from the download callbacks, which run on another
    ''' thread. It copies the running byte count into the file bar, and DoEvents lets the bar
    ''' repaint while the download continues.
    ''' </summary>
    Sub UpdateFileProgressValue(ByVal sender As Object, ByVal e As System.EventArgs)
        pbFileProgress.Value = pbVal
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' Called by Invoke once the response arrives, so the file bar's maximum is the response's byte
    ''' length before any progress values are pushed.
    ''' </summary>
    Sub SetFileProgressMax(ByVal sender As Object, ByVal e As System.EventArgs)
        pbFileProgress.Maximum = maxVal
        Application.DoEvents()
    End Sub

    ''' <summary>
    ''' The shorter overloads fill in the missing caption and pass OK buttons to the three-argument
    ''' version.
    ''' </summary>
    Private Function ShowMessageBox(ByVal msg As String) As DialogResult

        Return ShowMessageBox(msg, "", MessageBoxButtons.OK)

    End Function

    Private Function ShowMessageBox(ByVal msg As String, ByVal caption As String) As DialogResult

        Return ShowMessageBox(msg, caption, MessageBoxButtons.OK)

    End Function

    Private Function ShowMessageBox(ByVal msg As String, ByVal caption As String, _
        ByVal buttons As MessageBoxButtons) As DialogResult

        ' The form is re-centered after the box closes because showing it can disturb the form's
        ' position and size.
        Dim dRet As DialogResult = MessageBox.Show(msg, caption, buttons, _
            MessageBoxIcon.None, MessageBoxDefaultButton.Button1)

        ' Re-size it
        ResizeForm()

        ' Return the result
        Return dRet

    End Function


#Region "Update Form Resizing"
    ''' <summary>
    ''' Of these window constants, ResizeForm uses only GWL_STYLE and WS_CAPTION, to add a title bar
    ''' to the form's style.
    ''' </summary>
    Public Const GWL_STYLE As Integer = -16
    Public Const GWL_EXSTYLE As Integer = -20
    Public Const GWL_USERDATA As Integer = -21
    Public Const GWL_ID As Integer = -12
    Public Const WS_BORDER As Integer = &H800000
    Public Const WS_CAPTION As Integer = &HC00000

    ''' <summary>
    ''' Centers a window of realSize in the primary screen's working area. For example, a working
    ''' width of 240 and a realSize width of 200 gives left = 20. A working height of 294 with Top
    ''' 26 and a realSize height of 200 gives top = 47 + 26 = 73.
    ''' </summary>
    Private Sub ResizeForm()
        Dim left As Integer = CInt((Screen.PrimaryScreen.WorkingArea.Width - realSize.Width) / 2)
        Dim top As Integer = CInt((Screen.PrimaryScreen.WorkingArea.Height - realSize.Height) / 2 + Screen.PrimaryScreen.WorkingArea.Top)

        ' Get the form handle
        Me.Capture = True
        ' Taking mouse capture and then asking for the capture window is how the native handle of
        ' this form is obtained for the calls that follow.
        Dim hWnd As IntPtr = GetCapture()
        Me.Capture = False
        SetWindowLong(hWnd, GWL_STYLE, GetWindowLong(hWnd, GWL_STYLE) Or WS_CAPTION)
        ' Re-size the form and redraw

        MoveWindow(hWnd, left, top, realSize.Width, realSize.Height, True)

    End Sub
#End Region

#Region "Size It Back if the Soft Input Panel Comes up"
    Private Sub frmUpdate_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        ResizeForm()
    End Sub
#End Region


#Region "File Download"

    Private realSize As Size
    ''' <summary>
    ''' These native coredll entry points and the SHELLEXECUTEEX layout are declared here for
    ''' launching files. The download code in this class does not call them.
    ''' </summary>
    Public Declare Function ShellExecute Lib "coredll.dll" Alias "ShellExecuteEx" (ByVal ex As SHELLEXECUTEEX) As Int32
    Public Declare Function LocalAlloc Lib "coredll.dll" (ByVal flags As Int32, ByVal size As Int32) As IntPtr
    Public Declare Sub LocalFree Lib "coredll.dll" (ByVal ptr As IntPtr)

    ''' <summary>
    ''' Sequential layout makes the field order match the native structure, so the instance can be
    ''' marshaled to ShellExecuteEx.
    ''' </summary>
    <StructLayout(LayoutKind.Sequential)> _
    Public Class SHELLEXECUTEEX
        Public cbSize As UInt32
        Public fMask As UInt32
        Public hwnd As IntPtr
        Public lpVerb As IntPtr
        Public lpFile As IntPtr
        Public lpParameters As IntPtr
        Public lpDirectory As IntPtr
        Public nShow As Int32
        Public hInstApp As IntPtr
        Public lpIDList As IntPtr
        Public lpClass As IntPtr
        Public hkeyClass As IntPtr
        Public dwHotKey As UInt32
        Public hIcon As IntPtr
        Public hProcess As IntPtr
    End Class

    Dim m_req As System.Net.HttpWebRequest
    Dim m_resp As System.Net.HttpWebResponse
    Dim m_fs As System.IO.FileStream
    Dim dataBuffer As Byte()
    Const DataBlockSize As Integer = 65536
    ''' <summary>
    ''' This flag is set by CancelButton_Click and checked at the top of OnDataRead, which stops the
    ''' chain of reads.
    ''' </summary>
    Public bDownloadCancelled
    Dim pbVal As Integer
    Dim maxVal As Integer

    Public bInProgress As Boolean
    Dim strFilePath As String

    Declare Function GetCapture Lib "coredll.dll" Alias "GetCapture" () As IntPtr
    Declare Function MoveWindow Lib "coredll.dll" Alias "MoveWindow" (ByVal hWnd As IntPtr, ByVal X As Integer, ByVal Y As Integer, ByVal Width As Integer, ByVal Height As Integer, ByVal Repaint As Boolean) As IntPtr
    Declare Function GetWindowLong Lib "coredll.dll" (ByVal hWnd As IntPtr, ByVal nItem As Integer) As Integer
    Declare Sub SetWindowLong Lib "coredll.dll" (ByVal hWnd As IntPtr, ByVal nItem As Integer, ByVal nValue As Integer)

    ''' <summary>
    ''' Starts an asynchronous download and returns at once. bInProgress stays True until AllDone, a
    ''' failure, or a cancel clears it. fileCnt and fileTotal only drive the overall progress bar.
    ''' </summary>
    Public Sub DownloadFile(ByVal url As String, ByVal fileCnt As Integer, ByVal fileTotal As Integer, ByVal path As String)
        bInProgress = True
        pbTotalProgress.Maximum = fileTotal
        pbTotalProgress.Value = fileCnt
        strFilePath = path
        pbVal = 0
        m_req = System.Net.HttpWebRequest.Create(url)
        m_req.BeginGetResponse(New AsyncCallback(AddressOf ResponseReceived), Nothing)
    End Sub

    Public Sub ResponseReceived(ByVal res As IAsyncResult)
        Try
            m_resp = m_req.EndGetResponse(res)
        Catch ex As System.Net.WebException
            Log.Error("frmUpdate ResponseReceived", ex)
            MsgBox("Download Failed With Error:" & vbCrLf & ex.ToString)
            bInProgress = False
            Return
        End Try

        ' One buffer is reused for every 65536-byte block read from the response stream.
        ReDim dataBuffer(DataBlockSize)
        maxVal = Fix(m_resp.ContentLength)
        pbFileProgress.Invoke(New EventHandler(AddressOf SetFileProgressMax))

        ' A leftover temporary file from an earlier attempt is removed before writing starts.
        If System.IO.File.Exists(strFilePath & "_TEMP") Then
            System.IO.File.Delete(strFilePath & "_TEMP")
        End If

        Dim usedSpace As Int64
        Try
            ' Measures the free space of the folder part of the path, everything before the last
            ' "/". If that call throws, twice the content length is assumed, so the temporary-file
            ' route is taken.
            usedSpace = SystemUtil.GetDiskFreeSpace(strFilePath.Substring(0, strFilePath.LastIndexOf("/")))
        Catch ex As Exception
            usedSpace = (m_resp.ContentLength * 2)
        End Try
        ' When space allows, data goes to path & "_TEMP", and AllDone later swaps it over the
        ' target. Otherwise the target file is overwritten directly.
        If usedSpace > m_resp.ContentLength Then
            m_fs = New System.IO.FileStream(strFilePath & "_TEMP", System.IO.FileMode.Create)
        Else
            m_fs = New System.IO.FileStream(strFilePath, System.IO.FileMode.Create)
        End If

        m_resp.GetResponseStream().BeginRead(dataBuffer, 0, DataBlockSize, AddressOf OnDataRead, Me)

    End Sub

    ''' <summary>
    ''' Each completed read writes its bytes, adds them to pbVal, and queues the next read. This
    ''' continues until a read returns zero bytes.
    ''' </summary>
    Public Sub OnDataRead(ByVal res As IAsyncResult)
        ' read the data in
        If Not bDownloadCancelled Then

            Dim cnt As Integer
            ' try to end the read... Cancel closes the streams, so the write and the next read
            ' may fail as well.
            Try
                cnt = m_resp.GetResponseStream().EndRead(res)
                ' write what was read
                m_fs.Write(dataBuffer, 0, cnt)
                ' if there's more data, read it
                pbVal = pbVal + cnt
                pbFileProgress.Invoke(New EventHandler(AddressOf UpdateFileProgressValue))

                ' A count of zero means the end of the stream, so closing and renaming are
                ' marshaled to the UI thread through AllDone.
                If cnt > 0 Then
                    m_resp.GetResponseStream().BeginRead(dataBuffer, 0, DataBlockSize, AddressOf OnDataRead, Me)
                Else
                    ' if no more data, invoke a callback to close everything
                    Me.Invoke(New EventHandler(AddressOf AllDone))

                End If
            Catch ex As Exception
                ' Any failure, including one caused by a cancel closing the streams, ends the
                ' chain and clears bInProgress without closing anything further.
                Log.Info("frmUpdate OnDataRead", ex)
                bInProgress = False
                Return
            End Try
        End If
    End Sub

    Private Sub AllDone(ByVal sender As Object, ByVal e As EventArgs)
        ' close stuff
        m_resp.Close()
        m_fs.Close()
        m_fs = Nothing

        ' The temporary file exists only when the temporary-file route was chosen. An existing
        ' target is deleted first because File.Move will not overwrite it.
        If System.IO.File.Exists(strFilePath & "_TEMP") Then
            If System.IO.File.Exists(strFilePath) Then System.IO.File.Delete(strFilePath)
            System.IO.File.Move(strFilePath & "_TEMP", strFilePath)
        End If

        bInProgress = False 'set this so the calling app will move on.

    End Sub

#End Region

#Region "Form Activation & Deactivation"
    ''' <summary>
    ''' Losing activation immediately pulls the form back to the front and re-centers it, keeping it
    ''' on top while an update runs.
    ''' </summary>
    Private Sub frmUpdate_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
        Me.Focus()
        Me.BringToFront()
        ResizeForm()
    End Sub
#End Region


    ''' <summary>
    ''' Closing the response and the file makes the pending read fail or be ignored. The flags then
    ''' tell both OnDataRead and the caller that the download is over.
    ''' </summary>
    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        If Not m_resp Is Nothing Then

            m_resp.Close()
        End If
        If Not m_fs Is Nothing Then

            m_fs.Close()
        End If
        bDownloadCancelled = True
        bInProgress = False
    End Sub

End Class
