' Shared helpers for a handheld forms client. They read the device's hardware ID, name and free
' disk space through native calls, apply the signed-in user's permission flags to screen controls,
' lay out forms and data grids for the current platform, save printer and host settings, and log
' errors. Much of the behavior reads the shared Settings lookup, which AfterLogin rebuilds from
' the active user's dataset, so the escape flags and grid formats follow whatever AfterLogin last
' loaded. ApplyScreenSecurity fills the shared activeUserPermissionList cache, and HasPermission
' only reads it, so HasPermission answers False for every name until some screen has been secured.
' ReadSettings and WriteSettings both depend on the same fixed line order in settings.ini.
Imports System.IO
Imports System.Runtime.InteropServices
Imports System.Text
Imports OpenNETCF
Imports OpenNETCF.Win32

Public Class SystemUtil


    ''' <summary>
    ''' The values are distinct powers of two, so they combine into one bit mask and can be tested
    ''' one bit at a time against a row's Flags value.
    ''' </summary>
    Public Enum PermissionType
        Use = 1
        Search = 2
        View = 4
        Create = 8
        Edit = 16
        Delete = 32
    End Enum

    Public Shared ReadOnly Property DONE_ON_ESCAPE() As Boolean
        Get
            ' The setting is read again on every access, so a change that AfterLogin makes to
            ' Settings takes effect at once.
            Dim _sett As String = Settings("DONE_ON_ESCAPE")
            DONE_ON_ESCAPE = False
            ' Convert.ToBoolean accepts only "True" or "False" in any letter case and throws on
            ' any other non-empty text, so a mistyped setting raises an exception here instead of
            ' reading as False.
            If Not String.IsNullOrEmpty(_sett) Then DONE_ON_ESCAPE = Convert.ToBoolean(_sett)
        End Get
    End Property
    Public Shared ReadOnly Property DISABLE_ESCAPE() As Boolean
        Get
            Dim _sett As String = Settings("DISABLE_ESCAPE")
            DISABLE_ESCAPE = False
            If Not String.IsNullOrEmpty(_sett) Then DISABLE_ESCAPE = Convert.ToBoolean(_sett)
        End Get
    End Property


    ''' <summary>
    ''' Routes a key press to the form's own FormEscape handler when it is the Escape character,
    ''' unless escape is turned off globally or the form is the discrepancy screen with its own off
    ''' switch set.
    ''' </summary>
    Public Shared Sub CallFormKeyDown(ByRef frm As frmBaseInterface, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        ' pass the escape key press to the current form
        If DISABLE_ESCAPE = False Then
            If e.KeyChar = Microsoft.VisualBasic.Chr(27) Then
                ' Handled is set before the discrepancy check, so the Escape key is consumed even
                ' when FormEscape is then skipped.
                e.Handled = True

                ' Disable Escape on Discrepancy Callback Screen
                If (frm.GetType Is frmDiscrepancy2.GetType) AndAlso Settings("DISCREPANCY_DISABLE_ESC").ToLower = "true" Then
                    ' Ignore
                Else
                    frm.FormEscape()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Win32 error codes that GetDeviceUID compares against Marshal.GetLastWin32Error, which works
    ''' because a VB Declare statement records the last error automatically.
    ''' </summary>
    Const ERROR_NOT_SUPPORTED As Integer = 50
    Const ERROR_INSUFFICIENT_BUFFER As Integer = 122
    Private Shared METHOD_BUFFERED As Integer = 0
    Private Shared FILE_ANY_ACCESS As Integer = 0
    Private Shared FILE_DEVICE_HAL As Integer = &H101

    ''' <summary>
    ''' Builds the control code the same way as the standard device-control formula: device type
    ''' times &amp;H10000, access times &amp;H4000, function times 4, then the method. Here
    ''' &amp;H101 * &amp;H10000 = &amp;H1010000 and 21 * 4 = &amp;H54, which gives &amp;H1010054.
    ''' </summary>
    Private Shared IOCTL_HAL_GET_DEVICEID As Integer = (((FILE_DEVICE_HAL) * &H10000) Or ((FILE_ANY_ACCESS) * &H4000) Or (21 * &H4) Or (METHOD_BUFFERED))

    ''' <summary>
    ''' The output buffer is passed as a Byte array, so the native call writes directly into the
    ''' managed array that GetDeviceUID reads afterward.
    ''' </summary>
    Private Declare Function KernelIoControl Lib "coredll.dll" ( _
        ByVal dwIoControlCode As Integer, _
        ByVal lpInBuf As IntPtr, _
        ByVal nInBufSize As Integer, _
        ByVal lpOutBuf As Byte(), _
        ByVal nOutBufSize As Integer, _
        ByRef lpBytesReturned As Integer) As Boolean


    ''' <summary>
    ''' Unicode is set so the directory path is passed as a wide string, which the Windows CE core
    ''' library expects.
    ''' </summary>
    <DllImport("coredll.dll", CharSet:=CharSet.Unicode)> _
    Private Shared Function GetDiskFreeSpaceEx(ByVal directoryName As String, ByRef freeBytesAvailable As Long, ByRef totalBytes As Long, ByRef totalFreeBytes As Long) As Boolean
    End Function


    ''' <summary>
    ''' Builds a hardware ID string as two hex runs joined by a dash. The first run comes from the
    ''' device-ID block and the second from the preset-key block that the kernel reports inside the
    ''' same buffer.
    ''' </summary>
    Public Shared Function GetDeviceUID(Optional ByRef Key1 As String = "", Optional ByRef Key2 As String = "", Optional ByRef Key3 As String = "", Optional ByRef Key4 As String = "", Optional ByRef Key5 As String = "") As String

        Dim bWorking As Boolean = False
        Dim dwOutBytes As Integer
        Dim nOutBufSize As Integer
        Dim dwErr As Integer
        Dim startOffset As Integer
        Dim presetKeyOffset As Integer
        Dim presetKeySize As Integer
        Dim dwBytesReturned As Integer
        Dim sb As StringBuilder
        ' The 20 bytes hold five 32-bit header fields: buffer size, device-ID offset, device-ID
        ' length, preset-key offset and preset-key length.
        Dim byOutBuf As Byte() = New Byte(19) {}

        bWorking = False
        nOutBufSize = byOutBuf.Length
        ' The first header field must hold the buffer's own size before the call. The kernel uses
        ' it on input and replaces it with the required size when the buffer is too small.
        BitConverter.GetBytes(nOutBufSize).CopyTo(byOutBuf, 0)
        dwBytesReturned = 0

        ' Loops until the call succeeds. Each failure either throws or grows the buffer and
        ' retries, so the loop repeats only after an ERROR_INSUFFICIENT_BUFFER.
        Do While Not bWorking
            If KernelIoControl(SystemUtil.IOCTL_HAL_GET_DEVICEID, IntPtr.Zero, 0, byOutBuf, nOutBufSize, dwBytesReturned) = True Then
                bWorking = True
            Else
                dwErr = Marshal.GetLastWin32Error()
                Select Case dwErr
                    Case SystemUtil.ERROR_NOT_SUPPORTED
                        Throw New NotSupportedException("IOCTL_HAL_GET_DEVICEID is not supported on this device", New Exception(CStr(dwErr)))

                    Case SystemUtil.ERROR_INSUFFICIENT_BUFFER
                        ' After an insufficient-buffer failure, the first field holds the size the
                        ' kernel needs. A larger array is allocated and that size is written back
                        ' into its first field for the retry.
                        nOutBufSize = BitConverter.ToInt32(byOutBuf, 0)
                        byOutBuf = New Byte(nOutBufSize) {}
                        BitConverter.GetBytes(nOutBufSize).CopyTo(byOutBuf, 0)
                    Case Else
                        Throw New NotSupportedException("Error Getting Unique Device ID. Error Code => " & dwErr.ToString)
                End Select
            End If
        Loop

        ' Offsets are counted from the start of byOutBuf, so the header fields can be used as
        ' indexes straight into the same array.
        startOffset = BitConverter.ToInt32(byOutBuf, 4)
        dwOutBytes = BitConverter.ToInt32(byOutBuf, 8)
        presetKeyOffset = BitConverter.ToInt32(byOutBuf, 12)
        presetKeySize = BitConverter.ToInt32(byOutBuf, 16)
        sb = New StringBuilder

        'Create a string from the bytes we have
        For index As Integer = startOffset To (startOffset + dwOutBytes) - 1
            ' Each byte becomes two uppercase hex digits. For example, bytes 0A and FF give
            ' "0AFF", so the result has twice as many characters as bytes.
            sb.Append(String.Format("{0:X2}", byOutBuf(index)))
        Next index

        sb.Append("-")

        'Create a string from the bytes we have
        For index As Integer = presetKeyOffset To (presetKeyOffset + presetKeySize) - 1
            sb.Append(String.Format("{0:X2}", byOutBuf(index)))
        Next index

        GetDeviceUID = sb.ToString()

    End Function

    Public Shared Function GetDeviceCode() As String

        GetDeviceCode = ""

    End Function

    ''' <summary>
    ''' Disables buttons and grays list items whose text names a permission entry that is missing or
    ''' has Flags of zero. Only the form's direct child controls are inspected.
    ''' </summary>
    Public Shared Function ApplyScreenSecurity(ByRef frm As Form)
        Dim dr As DataRow
        Dim alList As ArrayList
        Dim routeName As String
        ' The cache is built only when it is Nothing, so it keeps the rows of whichever user first
        ' reached this point until something else resets it.
        If activeUserPermissionList Is Nothing Then
            activeUserPermissionList = New Dictionary(Of String, ArrayList)
            ' Rows are grouped by their Name column. Rows sharing a name are appended to one list
            ' in table order, and only the first row's Flags is tested below.
            For Each dr In dsACTIVE_USER.Tables(1).Rows
                alList = New ArrayList()
                routeName = dr("Name")

                If activeUserPermissionList.ContainsKey(routeName) Then
                    If Not activeUserPermissionList(routeName) Is Nothing Then
                        alList = activeUserPermissionList(routeName)
                    End If
                End If

                alList.Add(dr)

                If Not activeUserPermissionList.ContainsKey(routeName) Then
                    activeUserPermissionList.Add(routeName, alList)
                Else
                    activeUserPermissionList(routeName) = alList
                End If
            Next
        End If

        Dim ctl As Control
        Dim btn As Button

        For Each ctl In frm.Controls

            ' Matches on the short type name, so only controls whose runtime type is named exactly
            ' Button qualify. Subclasses of Button are not matched.
            If ctl.GetType.Name = "Button" Then

                btn = ctl
                Dim drArray As DataRow()
                drArray = New DataRow() {}

                If Not activeUserPermissionList Is Nothing Then
                    If activeUserPermissionList.ContainsKey(btn.Text) Then
                        If Not activeUserPermissionList(btn.Text) Is Nothing Then
                            drArray = activeUserPermissionList(btn.Text).ToArray(GetType(DataRow))
                        End If
                    End If
                End If

                ' A button is only ever disabled here, never re-enabled, so a button that is
                ' already disabled stays that way even when the user has the permission.
                If drArray.Length < 1 OrElse Convert.ToInt32(drArray(0)("Flags")) = 0 Then
                    btn.Enabled = False
                End If

            End If

            ' Only the item's color changes. The grayed items stay selectable, and any blocking
            ' has to be done by the code that handles the selection.
            If ctl.GetType.FullName = "OpenNETCF.Windows.Forms.ListBox2" Then

                Dim lbExtEx As OpenNETCF.Windows.Forms.ListBox2
                lbExtEx = CType(ctl, OpenNETCF.Windows.Forms.ListBox2)
                Dim drArray As DataRow()

                For Each item As OpenNETCF.Windows.Forms.ListItem In lbExtEx.Items

                    drArray = New DataRow() {}
                    If Not activeUserPermissionList Is Nothing Then
                        If activeUserPermissionList.ContainsKey(item.Text) Then
                            If Not activeUserPermissionList(item.Text) Is Nothing Then
                                drArray = activeUserPermissionList(item.Text).ToArray(GetType(DataRow))
                            End If
                        End If
                    End If

                    If drArray.Length < 1 OrElse Convert.ToInt32(drArray(0)("Flags")) = 0 Then
                        item.ForeColor = Drawing.Color.Gray
                    End If


                Next

            End If

            If ctl.GetType.FullName = "System.Windows.Forms.ListBoxEx" Then

                Dim lbExtEx As ListBoxEx
                lbExtEx = CType(ctl, ListBoxEx)
                Dim filterMember As String = String.Empty
                For Each item As ListItem In lbExtEx.Items


                    Dim dt As DataTable = dsACTIVE_USER.Tables(1)

                    Dim drArray As DataRow()
                    drArray = New DataRow() {}
                    If Not activeUserPermissionList Is Nothing Then
                        If activeUserPermissionList.ContainsKey(item.Text) Then
                            If Not activeUserPermissionList(item.Text) Is Nothing Then
                                drArray = activeUserPermissionList(item.Text).ToArray(GetType(DataRow))
                            End If
                        End If
                    End If

                    If drArray.Length < 1 OrElse Convert.ToInt32(drArray(0)("Flags")) = 0 Then
                        item.ForeColor = Drawing.Color.Gray
                    End If


                Next

            End If

        Next

    End Function

    ''' <summary>
    ''' Returns True only when every bit of type is set in the first matching row's Flags. For
    ''' example, Flags 12 (View plus Create) with View (4) gives 4 And 12 = 4, so True; with Edit
    ''' (16) it gives 0, so False.
    ''' </summary>
    Public Shared Function HasPermission(ByVal name As String, ByVal type As PermissionType) As Boolean

        Dim drArray As DataRow()
        drArray = New DataRow() {}
        If Not activeUserPermissionList Is Nothing Then
            If activeUserPermissionList.ContainsKey(name) Then
                If Not activeUserPermissionList(name) Is Nothing Then
                    drArray = activeUserPermissionList(name).ToArray(GetType(DataRow))
                End If
            End If
        End If

        ' A name with no rows, or a cache not yet built by ApplyScreenSecurity, leaves flags at 0,
        ' so every permission type tests False.
        Dim flags As Integer = 0
        If drArray.Length > 0 Then
            flags = Convert.ToInt32(drArray(0)("Flags"))
        End If

        Dim compare As Integer = Convert.ToInt32(type) And flags
        Return compare = Convert.ToInt32(type)

    End Function

    Public Shared Function GetDeviceName() As String

        ' Reads the device name from the Ident key under the local machine hive. Whitespace is
        ' trimmed first, then NUL characters at either end that the stored value may carry.
        Dim val As String = Registry.GetString(Registry.RootKey.LocalMachine, "Ident", "Name").Trim
        Dim c As Char() = {ChrW(0)}
        GetDeviceName = val.Trim(c)

    End Function

    Public Shared Sub PlaySound(ByVal FileName As String)

        Native.Sound.PlayWave(FileName)

    End Sub

    ''' <summary>
    ''' Loads the printer IP and warehouse printer URL from settings.ini. It then copies the host,
    ''' override, user name and password entries from host.ini into the application's registry key.
    ''' </summary>
    Public Shared Sub ReadSettings(ByRef printerIP As String, ByRef whPrinterURL As String)

        Dim dir As String = Common.GetStorageDirectory
        If (Not dir.EndsWith("\")) Then
            dir = dir + "\"
        End If
        Dim hostFile As String = dir + "host.ini"
        Dim settingsfile As String = dir + "settings.ini"
        If (File.Exists(settingsfile)) Then
            Try
                ' The first two lines are read by position, so their order must match what
                ' WriteSettings writes.
                Dim fs As New FileStream(settingsfile, FileMode.Open)
                Dim sr As New StreamReader(fs)
                printerIP = sr.ReadLine() 'printerIP 
                whPrinterURL = sr.ReadLine() 'whPrinterURL
                sr.Close()

            Catch ex As Exception
                Try
                    File.Delete(settingsfile)
                Catch ex2 As Exception

                End Try
            End Try
        Else
            ' Only printerIP is cleared when the file is absent. Because the parameter is ByRef,
            ' whPrinterURL keeps whatever value the caller passed in.
            printerIP = Nothing
        End If



        If (File.Exists(hostFile)) Then
            ' The key is opened writable and is created if it is missing, because the loop below
            ' writes every recognized entry into it.
            Dim key As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\Welmetec\eTrack", True)

            If key Is Nothing Then
                key = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\Welmetec\eTrack", False)
            End If

            Dim fs As New FileStream(hostFile, FileMode.Open)
            Dim sr As New StreamReader(fs)
            Try

            Dim line As String
            Do
                line = sr.ReadLine
                If (line Is Nothing) Then
                    sr.Close()
                    Exit Do
                End If
                ' Only lines with exactly one equals sign are used. For example, "password=a=b"
                ' splits into three tokens and is skipped, and so is a line with no equals sign.
                Dim tokens As String() = line.Split(New Char() {"="})
                If (tokens.Length = 2) Then

                    ' Key names are trimmed and compared in lower case, so "Host = X" and "host=x"
                    ' both match the "host" case.
                    Select Case tokens(0).ToLower.Trim

                        Case "host"
                            key.SetValue("host", tokens(1).ToLower.Trim)

                        Case "hostoverride"
                            ' The in-memory override is stored in lower case, but the registry
                            ' receives the value with its original case.
                            WS.strHostOverride = tokens(1).ToLower.Trim
                            key.SetValue("hostoverride", tokens(1).Trim)

                        Case "username"
                            key.SetValue("username", tokens(1).Trim)

                        Case "password"
                            key.SetValue("password", tokens(1).Trim)

                    End Select
                End If
            Loop
            Finally
                sr.Close()
                key.Close()
            End Try
        End If
        ' The flag is set even when neither file exists, so callers learn only that a read was
        ' attempted.
        WS.bHasReadSettings = True

    End Sub

    ''' <summary>
    ''' FileMode.Create truncates any existing file. A Nothing value is written as an empty line, so
    ''' each value stays on the line that ReadSettings expects.
    ''' </summary>
    Public Shared Sub WriteSettings(ByVal printerIP As String, ByVal whPrinterURL As String)
        Dim dir As String = Common.GetStorageDirectory
        If (Not dir.EndsWith("\")) Then
            dir = dir + "\"
        End If
        Dim settingsFile As String = dir + "settings.ini"
        Dim fs As New FileStream(settingsFile, FileMode.Create)
        Dim sw As New StreamWriter(fs)
        If printerIP IsNot Nothing Then
            sw.WriteLine(printerIP)
        Else
            sw.WriteLine()
        End If
        If whPrinterURL IsNot Nothing Then
            sw.WriteLine(whPrinterURL)
        Else
            sw.WriteLine()
        End If
        sw.Close()
        ' The in-memory constants are updated only after the file has been written and closed, so
        ' a write failure leaves them unchanged.
        SystemConstants.PrinterIP = printerIP
        SystemConstants.WHPrintingURL = whPrinterURL

    End Sub

    ''' <summary>
    ''' Strips window chrome according to the platform and moves every direct child control down 20
    ''' pixels. That frees the top strip for the optional 240 by 20 menu, which is placed afterward
    ''' so it is not shifted itself.
    ''' </summary>
    Public Shared Sub PreFormatWindow(ByRef frm As Form, Optional ByRef menTop As TopMenu = Nothing)

        Select Case Environment2.OSVersion.Platform

            Case PlatformID.WinCE
                ' maximize
                frm.WindowState = FormWindowState.Maximized
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False
                frm.Menu = Nothing

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

            ' On this platform the form keeps its size instead of being maximized, so it grows by
            ' 20 in each direction to make up for the shifted controls.
            Case PlatformID.Win32Windows
                frm.MaximizeBox = False
                frm.MinimizeBox = False
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False
                frm.Menu = Nothing

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

                frm.Height = frm.Height + 20
                frm.Width = frm.Width + 20

            Case Else
                frm.BackColor = Color.White
                frm.MaximizeBox = False
                frm.MinimizeBox = False
                frm.WindowState = FormWindowState.Maximized
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

        End Select

        ' The menu is added after the shifting loop, so it stays at (0,0). The form width is then
        ' set to the menu's 240 pixels.
        If menTop IsNot Nothing Then
            ' add other controls
            menTop.Location = New Drawing.Point(0, 0)
            menTop.Size = New Drawing.Size(240, 20)
            menTop.SetTitle(frm.Text)
            frm.Width = menTop.Width
            frm.Controls.Add(menTop)

        End If

    End Sub

    ''' <summary>
    ''' Performs the same steps as PreFormatWindow, in the same order and with the same values.
    ''' </summary>
    Public Shared Sub PreFormatWindow2(ByRef frm As Form, Optional ByRef menTop As TopMenu = Nothing)

        Select Case Environment2.OSVersion.Platform

            Case PlatformID.WinCE
                ' maximize
                frm.WindowState = FormWindowState.Maximized
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False
                frm.Menu = Nothing

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

            Case PlatformID.Win32Windows
                frm.MaximizeBox = False
                frm.MinimizeBox = False
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False
                frm.Menu = Nothing

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

                frm.Height = frm.Height + 20
                frm.Width = frm.Width + 20

            Case Else

                frm.BackColor = Color.White
                frm.MaximizeBox = False
                frm.MinimizeBox = False
                frm.WindowState = FormWindowState.Maximized
                frm.FormBorderStyle = FormBorderStyle.None
                frm.ControlBox = False

                For Each con As Control In frm.Controls
                    con.Top = con.Top + 20
                Next

        End Select

        If menTop IsNot Nothing Then
            ' add other controls
            menTop.Location = New Drawing.Point(0, 0)
            menTop.Size = New Drawing.Size(240, 20)
            menTop.SetTitle(frm.Text)
            frm.Width = menTop.Width
            frm.Controls.Add(menTop)

        End If

    End Sub

    ''' <summary>
    ''' Resets the wait cursor, then adjusts the form for its platform: white backgrounds on CE, the
    ''' splash screen's position on Win32Windows, and, on any other platform, taskbar auto-hide plus
    ''' white backgrounds.
    ''' </summary>
    Public Shared Sub FormatWindow(ByRef frm As Form)

        System.Windows.Forms.Cursor.Current = Cursors.Default

        Select Case Environment2.OSVersion.Platform

            Case PlatformID.WinCE
                ' change groupbox/panel color
                For Each ctl As Control In frm.Controls
                    If ctl.GetType.ToString = "OpenNETCF.Windows.Forms.GroupBox" Then
                        With CType(ctl, OpenNETCF.Windows.Forms.GroupBox)
                            ' The R, G and B parts are compared separately because .NET Color
                            ' equality also compares whether a color is named. A silver built from
                            ' RGB values would not equal Color.Silver.
                            If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                            ' Only Panels one level inside the group box are recolored. Deeper
                            ' nesting is not visited.
                            For Each ctlInner As Control In .Controls
                                If ctlInner.GetType.ToString = "System.Windows.Forms.Panel" Then
                                    With CType(ctlInner, Panel)
                                        If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                                    End With
                                End If
                            Next
                        End With
                    End If
                Next


            Case PlatformID.Win32Windows
                ' set location
                frm.Top = frmSplash._Top
                frm.Left = frmSplash._Left

            Case Else

                ' When the taskbar window is taller than 10 pixels, it counts as visible and the
                ' shell's Autohide value is set to 1. The taskbar itself is not resized here.
                Dim s As OpenNETCF.Win32.Win32Window = Win32Window.FindWindow("HHTaskBar", Nothing)
                Dim w As Drawing.Rectangle = Win32Window.GetWindowRect(s.Handle)
                If w.Height > 10 Then
                    Dim shellKey As Native.RegistryKey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\Microsoft\Shell", False)
                    shellKey.SetValue("Autohide", 1)
                    shellKey.Close()
                End If

                ' change groupbox/panel color
                For Each ctl As Control In frm.Controls
                    If ctl.GetType.ToString = "System.Windows.Forms.Panel" Then
                        With CType(ctl, Panel)
                            If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                            For Each ctlInner As Control In .Controls
                                If ctlInner.GetType.ToString = "System.Windows.Forms.Panel" Then
                                    With CType(ctlInner, Panel)
                                        If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                                    End With
                                End If
                            Next
                        End With
                    ElseIf ctl.GetType.ToString = "OpenNETCF.Windows.Forms.GroupBox" Then
                        With CType(ctl, OpenNETCF.Windows.Forms.GroupBox)
                            If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                            For Each ctlInner As Control In .Controls
                                If ctlInner.GetType.ToString = "System.Windows.Forms.Panel" Then
                                    With CType(ctlInner, Panel)
                                        If .BackColor.R = Color.Silver.R And .BackColor.G = Color.Silver.G And .BackColor.B = Color.Silver.B Then .BackColor = Color.White
                                    End With
                                End If
                            Next
                        End With
                    End If
                Next

        End Select

    End Sub

    ''' <summary>
    ''' Only on CE, shifts the controls on every tab page down 20 pixels and brings the menu to the
    ''' front so it draws above the tab control. On other platforms nothing changes.
    ''' </summary>
    Public Shared Sub FormatTabControl(ByVal tab As TabControl, ByVal menTop As TopMenu)

        Select Case Environment2.OSVersion.Platform

            Case PlatformID.WinCE
                For Each tabP As TabPage In tab.TabPages
                    For Each con As Control In tabP.Controls
                        con.Top = con.Top + 20
                    Next
                Next

                menTop.BringToFront()

        End Select

    End Sub

    Public Sub New()

    End Sub

    Private FormatGrid_KeptColSizes As New Dictionary(Of String, Dictionary(Of String, Integer))

    ''' <summary>
    ''' Rebuilds the first table style's columns from a setting shaped
    ''' "Table|member:header:width,..." without validating it. For example, "Orders|Qty:Quantity:40"
    ''' maps table Orders with one column Qty titled Quantity, 40 pixels wide.
    ''' </summary>
    Public Shared Sub FormatDatagrid(ByVal formName As String, ByRef dg As DataGrid)

        Try
            If Not String.IsNullOrEmpty(Settings(formName.ToUpper.Trim & "_DATAGRID")) Then

                Dim tableDataGridStr As String = Settings(formName.ToUpper.Trim & "_DATAGRID")

                Dim arHdr As New ArrayList
                Dim arHdrMap As New ArrayList
                Dim arHdrWidth As New ArrayList
                Dim headname As String = tableDataGridStr.Split("|")(0)
                ' Every column entry needs all three parts. A missing part or a width that is not
                ' a number throws, which the Catch reports in a message box, and no columns are
                ' added from that entry onward.
                Dim headCols As String() = tableDataGridStr.Split("|")(1).Split(",")

                For Each colstr As String In headCols
                    arHdrMap.Add(colstr.Split(":")(0))
                    arHdr.Add(colstr.Split(":")(1))
                    arHdrWidth.Add(Integer.Parse(colstr.Split(":")(2)))

                Next

                Dim dgt As DataGridTableStyle
                ' The table name is applied only when a new style is created. A style already
                ' present keeps its own MappingName.
                If dg.TableStyles.Count < 1 Then
                    dgt = New DataGridTableStyle
                    dgt.MappingName = headname
                    dg.TableStyles.Add(dgt)
                Else
                    dgt = dg.TableStyles(0)
                End If
                dgt.GridColumnStyles.Clear()

                For i As Integer = 0 To arHdr.Count - 1

                    Dim dgc As New DataGridTextBoxColumn
                    dgt.GridColumnStyles.Add(dgc)
                    dgc.HeaderText = arHdr(i).ToString
                    dgc.MappingName = arHdrMap(i)
                    dgc.Width = arHdrWidth(i)
                    dgc.NullText = "(null)"
                Next

            End If

        Catch ex As Exception
            MsgBox("Grid Formatting Failed" + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' A more tolerant grid formatter. It merges the setting or the default string, any required
    ''' columns, and any widths the user has already set on the grid, then leaves out the skip
    ''' columns and replaces the grid's table styles with the result.
    ''' </summary>
    Public Shared Sub FormatDatagrid2(ByVal formName As String, ByVal defaultSettingValue As String, ByRef dg As DataGrid, ByVal requiredCols As ArrayList, Optional ByVal defaultWidth As Integer = -1, Optional ByVal TableName As String = Nothing, Optional ByVal skipCols As List(Of String) = Nothing, Optional ByRef keptColSizes As Dictionary(Of String, Integer) = Nothing)
        ' formName is the value with "_DATAGRID"
        ' defaultSettingValue is the default value override setting from the DeviceSettings file

        Try

            Dim tableDataGridStr As String = Settings(formName.ToUpper.Trim & "_DATAGRID")

            If String.IsNullOrEmpty(tableDataGridStr) Then
                tableDataGridStr = defaultSettingValue
            End If

            Dim arColNames As New ArrayList
            Dim arColNamesLower As New ArrayList 'lower-case member names already added
            Dim arColWidths As New Dictionary(Of String, Integer) 'width from the second part of column info
            Dim dictColHdrs As New Dictionary(Of String, String) 'string listed in the first part of the column info
            Dim dictColNulls As New Dictionary(Of String, String)
            If requiredCols Is Nothing Then requiredCols = New ArrayList

            ' Before the existing column styles are cleared, their current widths are saved into
            ' keptColSizes under lower-case names. That lets widths the user changed survive a
            ' re-format.
            If Not keptColSizes Is Nothing AndAlso dg.TableStyles.Count > 0 AndAlso dg.TableStyles(0).GridColumnStyles.Count > 0 Then
                For Each col As DataGridColumnStyle In dg.TableStyles(0).GridColumnStyles
                    If keptColSizes.ContainsKey(col.MappingName.ToLower) Then
                        keptColSizes(col.MappingName.ToLower) = col.Width
                    Else
                        keptColSizes.Add(col.MappingName.ToLower, col.Width)
                    End If
                Next
            End If

            Dim tableName_local As String = String.Empty
            If Not String.IsNullOrEmpty(TableName) Then tableName_local = TableName
            Dim defaultNullVal As String = ""

            If Not String.IsNullOrEmpty(tableDataGridStr) Then

                Dim headStrSplits() As String = tableDataGridStr.Split("|"c)

                ' The column list is read only when the string has exactly one pipe. Any other
                ' shape yields no configured columns, leaving just the required ones.
                If headStrSplits.Length = 2 Then
                    'Assume that the first value is the name of the table.
                    If String.IsNullOrEmpty(tableName_local) Then
                        ' A TableName passed by the caller takes priority over the table name in
                        ' the setting.
                        tableName_local = headStrSplits(0)
                    End If
                    tableDataGridStr = headStrSplits(1)

                    Dim arColStrings As New ArrayList

                    If Not String.IsNullOrEmpty(tableDataGridStr) Then
                        arColStrings = New ArrayList(tableDataGridStr.Split(Convert.ToChar(",")))
                    End If

                    If arColStrings.Count > 0 Then
                        Dim memberNameIndex As Integer = 0
                        Dim headerTextIndex As Integer = 1
                        Dim colWidthIndex As Integer = 2
                        Dim nullTextIndex As Integer = 3

                        ' Each entry is "member:header:width:nulltext", and every part after the
                        ' member is optional. For example, "Pick|Sku:Item:60,Qty" gives Sku titled
                        ' Item at 60 pixels, and Qty titled Qty at its measured width.
                        For Each stringCol As String In arColStrings
                            'Split the string and set member names and column widths
                            Dim splits() As String = stringCol.Split(Convert.ToChar(":"))
                            If splits.Length > 0 Then
                                Dim memberName As String = splits(memberNameIndex)
                                If Not String.IsNullOrEmpty(memberName) Then
                                    ' Member names are de-duplicated ignoring case, so the display
                                    ' order comes from each name's first appearance.
                                    If Not arColNamesLower.Contains(memberName.ToLower) Then
                                        arColNames.Add(memberName)
                                        arColNamesLower.Add(memberName.ToLower)
                                    End If

                                    Dim headerText As String = String.Empty
                                    If splits.Length > headerTextIndex Then
                                        headerText = splits(headerTextIndex)
                                    End If

                                    ' A repeated member with the same spelling may replace the
                                    ' header only with non-empty text, so a later bare entry does
                                    ' not erase an earlier title.
                                    If dictColHdrs.ContainsKey(memberName) AndAlso Not String.IsNullOrEmpty(headerText) Then
                                        dictColHdrs(memberName) = headerText
                                    ElseIf Not dictColHdrs.ContainsKey(memberName) Then
                                        ' -------------------- if headertext value is empty just use the ColumnMemberName
                                        If String.IsNullOrEmpty(headerText) Then
                                            headerText = memberName
                                        End If
                                        dictColHdrs.Add(memberName, headerText)
                                    End If

                                    Dim ColWidth As Integer = -1

                                    ' Width priority is: the size kept from the live grid, then
                                    ' the width in the setting, then defaultWidth, and last the
                                    ' measured header.
                                    If Not keptColSizes Is Nothing AndAlso keptColSizes.ContainsKey(memberName.ToLower) Then
                                        ColWidth = keptColSizes(memberName.ToLower) 'allow current grid width to override setting
                                    ElseIf splits.Length > colWidthIndex Then
                                        ' A width that is not a number falls back to defaultWidth
                                        ' or the measured header width.
                                        Try
                                            ColWidth = Integer.Parse(splits(colWidthIndex))
                                        Catch ex As Exception
                                        End Try
                                    End If

                                    ' A repeated member may replace the width only with a positive
                                    ' value. The fallback widths are applied only the first time a
                                    ' member is seen.
                                    If arColWidths.ContainsKey(memberName) AndAlso ColWidth > 0 Then
                                        arColWidths(memberName) = ColWidth
                                    ElseIf Not arColWidths.ContainsKey(memberName) Then

                                        If ColWidth <= 0 Then
                                            If defaultWidth > 0 Then
                                                ColWidth = defaultWidth
                                            Else
                                                ' With no width and no defaultWidth, the header
                                                ' text is measured in the grid font and 6 px added.
                                                Using gr As Drawing.Graphics = dg.CreateGraphics
                                                    ColWidth = CInt(gr.MeasureString(headerText, dg.Font).Width + 6)
                                                End Using
                                            End If
                                        End If

                                        arColWidths.Add(memberName, ColWidth)
                                    End If

                                    Dim nullText As String = String.Empty
                                    If splits.Length > nullTextIndex Then
                                        nullText = splits(nullTextIndex)
                                    End If

                                    If dictColNulls.ContainsKey(memberName) AndAlso Not String.IsNullOrEmpty(nullText) Then
                                        dictColNulls(memberName) = nullText
                                    ElseIf Not dictColNulls.ContainsKey(memberName) Then
                                        ' -------------------- if nulltext value is empty just use the defaultNullval
                                        If String.IsNullOrEmpty(nullText) Then
                                            nullText = defaultNullVal
                                        End If
                                        dictColNulls.Add(memberName, nullText)
                                    End If
                                End If
                            End If
                        Next
                    End If
                End If
            End If

            'only add the missing columns to the list.
            If requiredCols.Count > 0 Then
                For Each col As String In requiredCols
                    If Not arColNamesLower.Contains(col.ToLower) Then
                        arColNames.Add(col)
                        arColNamesLower.Add(col.ToLower)
                        If Not dictColHdrs.ContainsKey(col) Then dictColHdrs.Add(col, col)
                        If Not arColWidths.ContainsKey(col) Then
                            Dim width As Integer = col.Length
                            If defaultWidth > 0 Then width = defaultWidth
                            arColWidths.Add(col, width)
                        End If
                        If Not dictColNulls.ContainsKey(col) Then dictColNulls.Add(col, defaultNullVal)
                    End If
                Next
            End If

            Dim dgt As DataGridTableStyle
            ' An existing first style is reused, so its MappingName stays the same even when a
            ' TableName is passed.
            If dg.TableStyles.Count < 1 Then
                dgt = New DataGridTableStyle
                dgt.MappingName = tableName_local
                dg.TableStyles.Add(dgt)
            Else
                dgt = dg.TableStyles(0)
            End If

            If skipCols Is Nothing Then
                skipCols = New List(Of String)
            End If
            Dim arrskipCols As New List(Of String)

            For Each s As String In skipCols
                If Not String.IsNullOrEmpty(s) Then
                    arrskipCols.Add(s.ToLower)
                End If
            Next

            dgt.GridColumnStyles.Clear()

            For Each colName As String In arColNames
                ' The skip list is compared in lower case, so skipping "qty" also hides a column
                ' named "Qty".
                If (arrskipCols.Count = 0 OrElse Not arrskipCols.Contains(colName.ToLower)) Then
                    Dim dgc As DataGridColumnStyle = New DataGridTextBoxColumn
                    dgc.MappingName = colName
                    dgc.HeaderText = dictColHdrs(colName) 'must be preceded by mapping name to avoid exception from column header being recognized as column name and ensuing exception
                    dgc.NullText = dictColNulls(colName)
                    dgc.Width = arColWidths(colName)
                    dgt.GridColumnStyles.Add(dgc)
                End If
            Next

            ' All table styles are removed and this one is added back, so the grid ends up with
            ' exactly one style.
            dg.TableStyles.Clear()
            dg.TableStyles.Add(dgt)

        Catch ex As Exception
            MsgBox("Grid Formatting Failed" + vbCrLf + ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Creates one text column for each DataTable column, except names ending in "ID" (checked with
    ''' case) and Boolean columns. Each width is the header text measured in 8-point bold sans serif
    ''' plus 6 pixels.
    ''' </summary>
    Public Shared Sub AutoDataGridColumns(ByRef dg As System.Windows.Forms.DataGrid, ByVal dt As DataTable)

        Dim fntHead As New Drawing.Font(Drawing.FontFamily.GenericSansSerif, 8, Drawing.FontStyle.Bold)
        Dim dgt As System.Windows.Forms.DataGridTableStyle
        Dim gr As Drawing.Graphics
        Dim boolTypeName As String
        Dim dc As System.Windows.Forms.DataGridTextBoxColumn
        Dim c As System.Data.DataColumn

        dgt = New System.Windows.Forms.DataGridTableStyle
        gr = dg.CreateGraphics
        boolTypeName = GetType(Boolean).FullName
        For Each c In dt.Columns
            If c.ColumnName.EndsWith("ID") = False AndAlso c.DataType.FullName <> boolTypeName Then
                dc = New System.Windows.Forms.DataGridTextBoxColumn
                dc.HeaderText = c.ColumnName
                dc.MappingName = c.ColumnName
                dc.NullText = ""
                dgt.GridColumnStyles.Add(dc)
                ' The width is set after the column is added to the style. The header is measured
                ' with fntHead, not with the grid's own font.
                dc.Width = CInt(gr.MeasureString(dc.HeaderText, fntHead).Width + 6)
            End If
        Next

        gr.Dispose()
        fntHead.Dispose()
        dgt.MappingName = dt.TableName
        dg.TableStyles.Clear()
        dg.TableStyles.Add(dgt)

    End Sub

    Public Shared Sub FormatDialog(ByRef frm As Form)
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds Settings from the first cell of the active user's Settings table and the first user
    ''' row's LocationID. Every later Settings lookup in this class reads the result, and the
    ''' wave-pick queue selection is cleared.
    ''' </summary>
    Public Shared Sub AfterLogin()

        Dim i As Integer
        Dim set1 As String = ""

        ' get settings
        i = dsACTIVE_USER.Tables.IndexOf("Settings")
        ' When there is no Settings table, DeviceSettings is built from an empty string.
        If i <> -1 Then
            set1 = dsACTIVE_USER.Tables(i).Rows(0).Item(0)
            If set1 Is Nothing Then set1 = ""
        End If

        Dim locationID As Int32?
        ' A database null LocationID becomes an empty Int32? instead of throwing in
        ' Convert.ToInt32.
        If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value Then
            locationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
        Else
            locationID = Nothing
        End If

        Settings = New DeviceSettings(set1, locationID)

        ' special settings
        If (Settings("QTY_CHARS_REMOVE") IsNot Nothing AndAlso Settings("QTY_CHARS_REMOVE") <> "") Then
            Common.qtyCharsRemove = Settings("QTY_CHARS_REMOVE")
        End If

        frmWavePick2.QueueName = ""
        frmWavePick2.QueueID = 0

    End Sub

    ''' <summary>
    ''' Sends the exception to the diagnostics service together with the host, the device ID and the
    ''' form's name. It can also show the message to the user, and any failure inside logging is
    ''' swallowed so an error report never raises a new one.
    ''' </summary>
    Public Shared Function LogError(ByVal SubSystem As frmDynamicInput, ByVal ex As Exception, ByVal ShowUserError As Boolean, Optional ByVal ErrorPrefix As String = "") As String

        Dim HostName As String = String.Empty
        Try
            HostName = WS.GetHost()
            Dim myErrorDiagnostic As melviRel.WELMETEC_Diagnostics.Error
            Dim deviceID As String = String.Empty
            ' A failure to read the device ID is ignored, and the report is sent with an empty
            ' device ID.
            Try
                Dim Key1 As String = ""
                Dim Key2 As String = ""
                Dim Key3 As String = ""
                Dim Key4 As String = ""
                Dim Key5 As String = ""
                deviceID = GetDeviceUID(Key1, Key2, Key3, Key4, Key5)

            Catch ex2 As Exception

            End Try

            If (ErrorPrefix Is Nothing) Then
                ErrorPrefix = String.Empty
            End If

            myErrorDiagnostic = New melviRel.WELMETEC_Diagnostics.Error

            ' The prefix, message and stack trace are sent as one character array, with a
            ' semicolon between the message and the trace.
            myErrorDiagnostic.LogError("CE Device", SubSystem.Name.ToString, deviceID, HostName, ex.GetType().ToString(), (ErrorPrefix + ex.Message + ";" + ex.StackTrace).ToCharArray())
            If (ShowUserError) Then
                MsgBox(ErrorPrefix + ex.Message)
            End If
        Catch ignore As Exception

        End Try
    End Function 'LogError

    ''' <summary>
    ''' Looks for a DLL named after the form in the storage directory and, if one exists, builds the
    ''' matching form from it. The form is placed at the caller's position and returned through frm.
    ''' </summary>
    Public Shared Function CheckForCustomScreen(ByVal strFormName As String, ByRef frm As Form, ByVal frmCalling As Form) As Boolean

        Try

            ' The directory and file name are joined directly, with no separator added between
            ' them.
            Dim fileName As String = Common.GetStorageDirectory() + strFormName + ".dll"

            If File.Exists(fileName) Then

                Dim assembly As System.Reflection.Assembly = System.Reflection.Assembly.LoadFrom(fileName)

                Dim getClass As Type = Nothing
                ' The first type whose name matches the form name, ignoring case, is used.
                ' Namespaces are not considered.
                For Each cls As Type In assembly.GetTypes()
                    If (cls.Name.ToLower = strFormName.ToLower) Then
                        getClass = cls
                        Exit For
                    End If
                Next

                If getClass Is Nothing Then
                    Return False

                End If
                Dim scrnURI As New System.Uri(Common.oPart.Url)
                ' The form must have a constructor that takes one Object() array. It receives the
                ' active user dataset, the web service credentials and a Uri built from
                ' Common.oPart.Url, in that order.
                Dim constructor As System.Reflection.ConstructorInfo = getClass.GetConstructor(New System.Type() {GetType(Object())})
                Dim scrn As Object = constructor.Invoke(New Object() {New Object() {dsACTIVE_USER, WS.GetCredentials(), scrnURI}})

                frm = CType(scrn, Form)
                frm.Top = frmCalling.Top
                frm.Left = frmCalling.Left

                Return True


            End If

            Return False

        Catch ex As Exception
            MsgBox("Error in custom screen:" + Environment2.NewLine + ex.ToString())

            frm = Nothing
            Return False

        End Try
    End Function

    ''' <summary>
    ''' Returns the bytes available to the caller on the volume holding directoryName, or 0 if the
    ''' native call fails, so a failure looks the same as a full disk.
    ''' </summary>
    Public Shared Function GetDiskFreeSpace(ByVal directoryName As String) As Long
        Dim freeBytesAvailable As Long
        Dim totalBytes As Long
        Dim totalFreeBytes As Long
        If (GetDiskFreeSpaceEx(directoryName, freeBytesAvailable, totalBytes, totalFreeBytes)) Then
            Return freeBytesAvailable
        End If
        Return 0
    End Function

End Class
