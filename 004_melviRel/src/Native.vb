' Wraps Windows CE system calls from coredll.dll for four jobs: playing a sound file, creating and
' waiting on named mutexes, reading and writing the registry, and a drawing control that can save
' its picture as a one-bit bitmap file. MutexEx and RegistryKey each keep a raw native handle and
' route every operation through the P/Invoke declarations in NativeMethods or in RegistryKey
' itself. A RegistryKey is reached through one of the shared root keys in Registry; OpenSubKey and
' CreateSubKey then return new keys that must be closed. Closing sets the key's handle to 0, and
' every later call checks for that. PictureBoxEx draws mouse strokes into a private bitmap and
' repaints from it; when saving, it reads the pixels back through GDI.
Imports System.Threading
Imports System.Runtime.InteropServices

Public Class Native

#Region "Win32 Consts and Methods "


''' <summary>
''' Only the KERNEL32 and ADVAPI32 names are used by DllImport attributes in this file; Sound and
''' PictureBoxEx write the library name out directly.
''' </summary>
Public Class DllNames
    ' Use this to dynamically
    ' set the DLL name when it changes.
    Public Const KERNEL32 As String = "coredll.dll"
    Public Const GDI32 As String = "coredll.dll"
    Public Const WINMM As String = "coredll.dll"
    Public Const ADVAPI32 As String = "coredll.dll"
    Public Const USER32 As String = "coredll.dll"
    Public Const SHELL32 As String = "coredll.dll"
End Class

Public Class Sound
    <DllImport("coredll.dll", EntryPoint:="PlaySoundW", CharSet:=CharSet.Unicode)> _
    Private Shared Function PlaySoundW(ByVal lpszName As String, _
    ByVal hModule As Integer, ByVal dwFlags As Integer) As Integer
    End Function

    ''' <summary>
    ''' Plays the named wave file with a null module handle and no flags; the call's return value is
    ''' stored but never examined.
    ''' </summary>
    Public Shared Sub PlayWave(ByVal filename As String)
        Dim i As Integer

        i = PlaySoundW(filename, 0, 0)
    End Sub
End Class

#End Region


#Region " Classes and Enumerations "

''' <summary>
''' Wraps a native mutex handle in a WaitHandle, so the handle it sets on the base class is the one
''' every method here passes to the native calls.
''' </summary>
Public Class MutexEx : Inherits WaitHandle


    ''' <summary>
    ''' Set once by the main constructor from the error code left by CreateMutex; the ByRef
    ''' constructor copies it out to its caller.
    ''' </summary>
    Dim mCreatedNew As Boolean

    ''' <summary>
    ''' Runs the main constructor first, so mCreatedNew is already filled in when it is copied to
    ''' createdNew.
    ''' </summary>
    Public Sub New(ByVal initiallyOwned As Boolean, ByVal name As String, ByRef createdNew As Boolean)
        MyClass.New(initiallyOwned, name)
        createdNew = mCreatedNew
    End Sub

    Public Sub New(ByVal initiallyOwned As Boolean, ByVal name As String)
        ' A Nothing name creates an unnamed mutex, which the parameterless and single-argument
        ' constructors rely on.
        Dim hMutex As IntPtr = NativeMethods.CreateMutex(IntPtr.Zero, initiallyOwned, name)
        If hMutex.Equals(IntPtr.Zero) Then
            Throw New ApplicationException("Failure creating mutex: " & Marshal.GetLastWin32Error.ToString("X"))
        Else
            ' This works only because the import sets SetLastError and the error is read right
            ' after CreateMutex, before any other call can overwrite it; code 183 means a mutex
            ' with this name already existed, and the returned handle refers to it.
            If Marshal.GetLastWin32Error = NativeMethods.ERROR_ALREADY_EXISTS Then
                mCreatedNew = False
            Else
                mCreatedNew = True
            End If
            ' Stored only on success; on failure the constructor throws with the error code in
            ' hex, and no handle is kept.
            MyBase.Handle = hMutex
        End If
    End Sub

    Public Sub New(ByVal initiallyOwned As Boolean)
        MyClass.New(initiallyOwned, Nothing)
    End Sub

    Public Sub New()
        MyClass.New(False, Nothing)
    End Sub


    ''' <summary>
    ''' A False result from the native call is always reported as the thread not owning the mutex,
    ''' whatever the native error was.
    ''' </summary>
    Public Sub ReleaseMutex()
        If Not (NativeMethods.ReleaseMutex(MyBase.Handle)) Then
            Throw New ApplicationException("The calling thread does not own the mutex.")
        End If
    End Sub

    Public Overrides Function WaitOne() As Boolean
        ' A timeout of -1 asks WaitForSingleObject to wait with no limit, so this overload returns
        ' only once the mutex is acquired.
        Return WaitOne(-1, False)
    End Function

    Public Overloads Function WaitOne(ByVal millisecondsTimeout As Integer, ByVal notApplicableOnCE As Boolean) As Boolean
        ' Only a timeout counts as failure; any other return from WaitForSingleObject gives True,
        ' and the second argument is ignored.
        Return Not (NativeMethods.WaitForSingleObject(MyBase.Handle, millisecondsTimeout) = WaitTimeout)
    End Function

    Public Overloads Function WaitOne(ByVal aTs As TimeSpan, ByVal notApplicableOnCE As Boolean) As Boolean
        ' The TimeSpan's milliseconds are clamped to the Integer range before conversion, so 1.5
        ' seconds becomes 1500 and an oversized span becomes Integer.MaxValue instead of
        ' overflowing.
        Return Not (NativeMethods.WaitForSingleObject(MyBase.Handle, CInt(Math.Max(Math.Min(aTs.TotalMilliseconds, Integer.MaxValue), Integer.MinValue))) = WaitTimeout)
    End Function

    ''' <summary>
    ''' Suppresses finalization before closing so that Finalize does not run CloseHandle a second
    ''' time; the handle is then set to -1 rather than zero.
    ''' </summary>
    Public Overrides Sub Close()
        GC.SuppressFinalize(Me)
        NativeMethods.CloseHandle(MyBase.Handle)
        MyBase.Handle = New IntPtr(-1)
    End Sub

    ''' <summary>
    ''' Runs only when Close was never called, and releases the native handle that the garbage
    ''' collector cannot free.
    ''' </summary>
    Protected Overrides Sub Finalize()
        NativeMethods.CloseHandle(MyBase.Handle)
    End Sub
End Class


''' <summary>
''' Exposes methods that interface to the unmanaged environment.
''' </summary>
''' <remarks>
'''     <para>To access global synchronization event from managed code
'''     <see>{78B2A924-DE03-4266-90AB-B6772F1F55E4}</see>
'''     </para>
''' </remarks>
Public Class NativeMethods

#Region "Constants "
    ''' <summary>
    ''' ERROR_ALREADY_EXISTS is compared against the last Win32 error after CreateMutex;
    ''' WAIT_TIMEOUT has the same value that WaitForSingleObject returns when the wait runs out.
    ''' </summary>
    Public Const ERROR_ALREADY_EXISTS As Integer = 183
    Public Const WAIT_TIMEOUT As Integer = &H102
#End Region


#Region "Methods "
    'Threading {78B2A924-DE03-4266-90AB-B6772F1F55E4}
    ' All mutexes in compact framework are global mutexes
    <DllImport(Native.DllNames.KERNEL32, EntryPoint:="CloseHandle", SetLastError:=True)> _
 Public Shared Function CloseHandle(ByVal hObject As IntPtr) As Boolean
    End Function


    ''' <summary>
    ''' SetLastError is required here so MutexEx can tell an opened mutex from a new one through
    ''' Marshal.GetLastWin32Error.
    ''' </summary>
    <DllImport(Native.DllNames.KERNEL32, EntryPoint:="CreateMutex", SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Public Shared Function CreateMutex(ByVal lpMutexAttributes As IntPtr, ByVal InitialOwner As Boolean, ByVal MutexName As String) As IntPtr
    End Function

    <DllImport(Native.DllNames.KERNEL32, EntryPoint:="ReleaseMutex", SetLastError:=True)> _
    Public Shared Function ReleaseMutex(ByVal hMutex As IntPtr) As Boolean
    End Function

    <DllImport(Native.DllNames.KERNEL32, EntryPoint:="WaitForSingleObject", SetLastError:=True)> _
    Public Shared Function WaitForSingleObject(ByVal hHandle As IntPtr, ByVal dwMilliseconds As Integer) As Integer
    End Function

#End Region

End Class


''' <summary>
''' Holds the predefined root-key handles as shared keys; they are created writable and flagged as
''' roots, so Close leaves them open.
''' </summary>
Public NotInheritable Class Registry

    Public Shared ReadOnly LocalMachine As Native.RegistryKey = New Native.RegistryKey(&H80000002, "HKEY_LOCAL_MACHINE", True, True)

    Public Shared ReadOnly CurrentUser As Native.RegistryKey = New Native.RegistryKey(&H80000001, "HKEY_CURRENT_USER", True, True)

    Public Shared ReadOnly ClassesRoot As Native.RegistryKey = New Native.RegistryKey(&H80000000, "HKEY_CLASSES_ROOT", True, True)

    Public Shared ReadOnly Users As Native.RegistryKey = New Native.RegistryKey(&H80000003, "HKEY_USERS", True, True)


End Class


''' <summary>
''' These numbers follow the Win32 registry type codes, because RegQueryValueEx writes the native
''' type straight into a variable of this enum and RegSetValueEx receives it as passed.
''' </summary>
Public Enum RegistryValueKind
    Unknown = 0
    [String] = 1
    ExpandString = 2
    Binary = 3
    DWord = 4
    MultiString = 7
End Enum

''' <summary>
''' Uses the same predefined handle values as the shared keys in Registry.
''' </summary>
Public Enum RootKeys
    ClassesRoot = &H80000000
    CurrentUser = &H80000001
    LocalMachine = &H80000002
    Users = &H80000003
End Enum

''' <summary>
''' Holds one native registry key handle together with a display path; a handle of 0 marks the key
''' as closed, and every public member except Name and Close throws ObjectDisposedException in that
''' state.
''' </summary>
Public NotInheritable Class RegistryKey
    Inherits MarshalByRefObject
    Implements IDisposable

    ''' <summary>
    ''' Filled in by RegCreateKeyEx to report whether the key was new or already present.
    ''' </summary>
    Private Enum KeyDisposition
        CreatedNewKey = 1
        OpenedExistingKey = 2
    End Enum

    <Flags()> _
    Private Enum RegOptions
        NonVolatile = 0
        Volatile = 1
    End Enum

    ''' <summary>
    ''' Native key handle; zero means closed, as tested by CheckHKey.
    ''' </summary>
    Private m_handle As Integer
    Private m_name As String
    ''' <summary>
    ''' Checked only on the managed side, by SetValue and DeleteValue; it does not change the access
    ''' requested from the system.
    ''' </summary>
    Private m_writable As Boolean
    ''' <summary>
    ''' True only for the shared roots in Registry, so that Close and Dispose never close a
    ''' predefined handle.
    ''' </summary>
    Private m_isroot As Boolean

    ' Win32 Constants
    Private Const ERROR_NO_MORE_ITEMS As Integer = 259

    ' type LPTSTR used by RegEnumKeyEx and RegEnumValue functions
    Private Const CHAR_TYPE As String = "W"

    ' PInvoke Methods
    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegOpenKeyEx", _
      SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegOpenKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal ulOptions As Integer, ByVal samDesired As Integer, ByRef phkResult As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegCreateKeyEx", _
              SetLastError:=True, CharSet:=CharSet.Unicode)> _
   Private Shared Function RegCreateKeyEx(ByVal hKey As Integer, ByVal lpSubKey As String, ByVal lpReserved As Integer, ByVal lpClass As String, ByVal dwOptions As RegOptions, ByVal samDesired As Integer, ByVal lpSecurityAttributes As IntPtr, ByRef phkResult As Integer, ByRef lpdwDisposition As KeyDisposition) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegEnumKeyEx", _
        SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegEnumKeyEx(ByVal hKey As Integer, ByVal iIndex As Integer, ByVal sKeyName() As Char, ByRef iKeyNameLen As Integer, ByVal iReservedZero As Integer, ByVal sClassName() As Byte, ByVal iClassNameLenZero As Integer, ByVal iFiletimeZero As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegEnumValue", _
        SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegEnumValue(ByVal hKey As Integer, ByVal iIndex As Integer, ByVal sValueName() As Char, ByRef iValueNameLen As Integer, ByVal iReservedZero As Integer, ByVal iTypeZero As Integer, ByVal byData() As Byte, ByVal iDataLenZero As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegQueryInfoKey", _
      SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegQueryInfoKey(ByVal hKey As Integer, ByVal lpClass() As Char, ByRef lpcbClass As Integer, ByVal reservedZero As Integer, ByRef cSubkey As Integer, ByRef iMaxSubkeyLen As Integer, ByRef lpcbMaxSubkeyClassLen As Integer, ByRef cValueNames As Integer, ByRef iMaxValueNameLen As Integer, ByRef iMaxValueLen As Integer, ByVal securityDescriptorZero As Integer, ByVal lastWriteTimeZero As Integer) As Integer
    End Function

    ''' <summary>
    ''' lpType is ByRef so the call writes the value's type into the caller's variable, and lpcbData
    ''' reports the byte count needed or copied.
    ''' </summary>
    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegQueryValueEx", _
      SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegQueryValueEx(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByRef lpType As RegistryValueKind, ByVal lpData() As Byte, ByRef lpcbData As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegSetValueExW", _
      SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegSetValueEx(ByVal hKey As Integer, ByVal lpValueName As String, ByVal lpReserved As Integer, ByVal lpType As RegistryValueKind, ByVal lpData() As Byte, ByVal lpcbData As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegCloseKey", _
        SetLastError:=True)> _
    Private Shared Function RegCloseKey(ByVal hKey As Integer) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegDeleteKey", _
        SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegDeleteKey(ByVal hKey As Integer, ByVal keyName As String) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegDeleteValue", _
        SetLastError:=True, CharSet:=CharSet.Unicode)> _
    Private Shared Function RegDeleteValue(ByVal hKey As Integer, ByVal valueName As String) As Integer
    End Function

    <DllImport(Native.DllNames.ADVAPI32, EntryPoint:="RegFlushKey", _
        SetLastError:=True)> _
    Private Shared Function RegFlushKey(ByVal hKey As Integer) As Integer
    End Function
    ''' <summary>
    ''' Friend so that keys are made only by Registry or by the subkey methods, which pass a handle
    ''' they obtained from the system.
    ''' </summary>
    Friend Sub New(ByVal handle As Integer, ByVal name As String, ByVal writable As Boolean, ByVal isroot As Boolean)
        Me.m_handle = handle
        Me.m_name = name
        Me.m_writable = writable
        Me.m_isroot = isroot
    End Sub

    Public ReadOnly Property Name() As String
        Get
            Return m_name
        End Get
    End Property

    ''' <summary>
    ''' Formats the path with the handle in hex, for example "HKEY_LOCAL_MACHINE\Software [0x1A2B]",
    ''' and refuses to run once the key is closed.
    ''' </summary>
    Public Overrides Function ToString() As String
        If Me.CheckHKey() Then
            Return Me.m_name & " [0x" & Me.m_handle.ToString("X") & "]"
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    ''' <summary>
    ''' Asks the system to write this key's changes to storage; the result code is not checked.
    ''' </summary>
    Public Sub Flush()
        Dim result As Integer
        result = RegFlushKey(Me.m_handle)
    End Sub

    Public Sub Close()
        ' Root keys return here, so a Using block or Dispose on Registry.LocalMachine leaves it
        ' usable.
        If Me.m_isroot Then
            ' Do not explicitly close the Root Keys
            Exit Sub
        End If
        If Me.CheckHKey Then
            Dim result As Integer
            result = RegCloseKey(Me.m_handle)
            If result = 0 Then
                ' Zeroing the handle is what makes later calls see the key as closed; on a failed
                ' close the handle stays as it was.
                Me.m_handle = 0
            Else
                Throw New ExternalException("Error closing RegistryKey")
            End If
        End If
    End Sub

    Public Function CreateSubKey(ByVal subkey As String) As Native.RegistryKey
        Return Me.CreateSubKey(subkey, False)
    End Function

    ''' <summary>
    ''' Checks run in order: closed key, then a null subkey, then length, where 255 characters is
    ''' the most allowed because the test is Length &lt; 256.
    ''' </summary>
    Public Function CreateSubKey(ByVal subkey As String, ByVal createVolatile As Boolean) As Native.RegistryKey
        If Me.CheckHKey() Then
            If subkey <> Nothing Then
                If subkey.Length < 256 Then
                    Dim result As Integer
                    Dim handle As Integer = 0
                    Dim Disposition As KeyDisposition = 0

                    Dim options As RegOptions = RegOptions.NonVolatile
                    If createVolatile Then options = RegOptions.Volatile

                    ' The empty class, zero access mask and null security attributes leave those
                    ' choices to the system; handle and Disposition are filled in on success.
                    result = RegCreateKeyEx(Me.m_handle, subkey, 0, Nothing, options, 0, IntPtr.Zero, handle, Disposition)
                    If result = 0 Then
                        ' The child's path joins parent and subkey, so "HKEY_CURRENT_USER" and
                        ' "Software\App" give "HKEY_CURRENT_USER\Software\App"; created keys are
                        ' always writable and never root.
                        Return New Native.RegistryKey(handle, Me.m_name & "\" & subkey, True, False)
                    Else
                        Throw New ExternalException("An error occured creating the registry key.")
                    End If
                Else
                    Throw New ArgumentException("The length of the specified subkey is longer than the maximum length allowed (255 characters).")
                End If
            Else
                Throw New ArgumentNullException("The specified subkey is null.")
            End If
        Else
            Throw New ObjectDisposedException("The RegistryKey on which this method is being invoked is closed (closed keys cannot be accessed).")
        End If
    End Function

    Public Function OpenSubKey(ByVal name As String) As Native.RegistryKey
        Return Me.OpenSubKey(name, False)
    End Function

    ''' <summary>
    ''' Has the same argument checks as CreateSubKey, but a failure to open returns Nothing rather
    ''' than throwing, so callers must test the result.
    ''' </summary>
    Public Function OpenSubKey(ByVal name As String, ByVal writable As Boolean) As Native.RegistryKey
        If Me.CheckHKey() Then
            If name <> Nothing Then
                If name.Length < 256 Then
                    Dim result As Integer
                    Dim handle As Integer = 0
                    ' The writable argument is not passed to the system; it is only recorded on
                    ' the new key.
                    result = RegOpenKeyEx(Me.m_handle, name, 0, 0, handle)
                    If result = 0 Then Return New Native.RegistryKey(handle, Me.m_name & "\" & name, writable, False) Else Return Nothing
                Else
                    Throw New ArgumentException("The length of the specified subkey is longer than the maximum length allowed (255 characters).")
                End If
            Else
                Throw New ArgumentNullException("name is null.")
            End If
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    Public Sub DeleteSubKey(ByVal subkey As String)
        DeleteSubKey(subkey, True)
    End Sub

    ''' <summary>
    ''' Checks the argument before the key state, so a null or empty subkey throws even on a closed
    ''' key.
    ''' </summary>
    Public Sub DeleteSubKey(ByVal subkey As String, ByVal throwOnMissingSubKey As Boolean)
        If subkey = Nothing OrElse subkey = "" Then
            Throw New ArgumentNullException("The subkey is null")
        End If

        If Me.CheckHKey() Then
            Dim result As Integer
            result = RegDeleteKey(Me.m_handle, subkey)
            ' Any nonzero result is treated as a missing subkey, whatever the real cause was; with
            ' throwOnMissingSubKey False it is silently ignored.
            If result <> 0 Then
                If throwOnMissingSubKey Then Throw New ArgumentException("The specified subkey is not a valid reference to a registry key")
            End If
        Else
            Throw New ObjectDisposedException("The RegistryKey on which this method is being invoked is closed (closed keys cannot be accessed).")
        End If
    End Sub

    Public Sub DeleteSubKeyTree(ByVal subkey As String)
        ' The Win32 API only support single level deletes
        ' until Vista.

        DeleteSubKey(subkey, True)
    End Sub

    ' geting a list of the Subkey Names
    Public Function GetSubKeyNames() As String()
        If Me.CheckHKey() Then
            Dim result As Integer
            Dim index As Integer = 0
            Dim names As New ArrayList
            ' VB array bounds make this a 257-character buffer, one more than the 256-character
            ' limit used by the subkey methods.
            Dim nameChars(256) As Char
            Dim nameLength As Integer = nameChars.Length
            result = RegEnumKeyEx(Me.m_handle, index, nameChars, nameLength, 0, Nothing, 0, 0)
            Do While result <> Native.RegistryKey.ERROR_NO_MORE_ITEMS
                ' nameLength now holds the number of characters the call copied, so only that part
                ' of the buffer becomes the name.
                names.Add(New String(nameChars, 0, nameLength))
                Math.Max(Threading.Interlocked.Increment(index), index - 1)
                ' Must be reset before each call because the previous call overwrote it with a
                ' name length, and a smaller value would cut off longer names.
                nameLength = nameChars.Length
                result = RegEnumKeyEx(Me.m_handle, index, nameChars, nameLength, 0, Nothing, 0, 0)
            Loop
            ' Names are sorted, so the result does not follow the system's enumeration order.
            names.Sort()
            Return DirectCast(names.ToArray(GetType(String)), String())
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    ' getting a count of all the Subkey
    Public ReadOnly Property SubKeyCount() As Integer
        Get
            Dim result As Integer
            Dim cSubkey As Integer
            Dim cValueNames As Integer
            Dim iMaximumSubKeyLen As Integer
            Dim iMaximumValueNameLen As Integer
            Dim iMaximumValueDataLen As Integer
            Dim iMaxClassNameLen As Integer
            If Me.CheckHKey() Then
                Dim sKeyClassName(256) As Char
                Dim iKeyClassNameLen As Integer = sKeyClassName.Length

                ' Only the subkey count is used; the other outputs are required by the call's
                ' signature and are thrown away.
                result = RegQueryInfoKey(Me.m_handle, sKeyClassName, iKeyClassNameLen, 0, cSubkey, iMaximumSubKeyLen, iMaxClassNameLen, cValueNames, iMaximumValueNameLen, iMaximumValueDataLen, 0, 0)

                If result = 0 Then
                    Return cSubkey
                Else
                    Throw New ExternalException("Error retrieving registry properties")
                End If
            Else
                Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
            End If
        End Get
    End Property

    ' get information about the Registry Key Values
    Public Function GetValue(ByVal name As String) As Object
        Return GetValue(name, Nothing)
    End Function

    Public Function GetValue(ByVal name As String, ByVal defaultValue As Object) As Object
        If Me.CheckHKey() Then
            Dim result As Integer
            Dim valueKind As Native.RegistryValueKind = RegistryValueKind.Unknown
            Dim cbData As Integer = 0
            Dim data() As Byte
            ' First call passes no buffer, only to learn the value's type and its size in bytes in
            ' cbData.
            result = RegQueryValueEx(Me.m_handle, name, 0, valueKind, Nothing, cbData)

            ' Code 87 from the sizing call is taken to mean the value does not exist, and the
            ' default is returned.
            If result = 87 Then ' Registry entry doesn't exist
                Return defaultValue
            End If

            ' ReDim with cbData as the upper bound makes the buffer one byte larger than reported;
            ' the second call reads the data and updates cbData.
            ReDim data(cbData)
            result = RegQueryValueEx(Me.m_handle, name, 0, valueKind, data, cbData)

            Select Case valueKind
                Case Native.RegistryValueKind.Binary
                    Return data

                Case Native.RegistryValueKind.DWord
                    Return BitConverter.ToInt32(data, 0)

                Case Native.RegistryValueKind.String, Native.RegistryValueKind.ExpandString
                    ' Only cbData bytes are decoded, and the string is cut at the first null, so
                    ' "abc" stored as 8 UTF-16 bytes with its terminator gives "abc".
                    Dim temp As String = System.Text.Encoding.Unicode.GetString(data, 0, cbData)
                    Dim nullIndex As Integer = temp.IndexOf(ChrW(0))
                    If nullIndex < 0 Then Return temp
                    Return temp.Substring(0, nullIndex)

                Case Native.RegistryValueKind.MultiString
                    Dim temp As String = System.Text.Encoding.Unicode.GetString(data, 0, cbData)
                    ' Data is cut at the first double null and split on single nulls, so "a",
                    ' null, "b", null, null becomes the array {"a", "b"}.
                    temp = temp.Substring(0, temp.IndexOf(ChrW(0) & ChrW(0)))

                    Return temp.Split(ChrW(0))

                ' Types without a case here, such as Unknown, give back the caller's default
                ' rather than raw bytes.
                Case Else
                    Return defaultValue
            End Select
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    Public Function GetValueKind(ByVal name As String) As Native.RegistryValueKind
        If Me.CheckHKey() Then
            Dim result As Integer
            Dim valueKind As Native.RegistryValueKind = RegistryValueKind.Unknown
            Dim data As Integer = 0
            ' Uses the same size-only query as GetValue, but throws a Win32Exception on any
            ' nonzero result instead of falling back to a default.
            result = RegQueryValueEx(Me.m_handle, name, 0, valueKind, Nothing, data)
            If result <> 0 Then
                Throw New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error(), "Error retrieving value type")
            Else : Return valueKind
            End If
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    ' setting value to Registry Key values
    Public Sub SetValue(ByVal name As String, ByVal value As Object)
        ' The writable check comes first, so a read-only key throws UnauthorizedAccessException
        ' even if it is also closed.
        If Me.m_writable Then
            If Me.CheckHKey() Then
                Dim result As Integer
                Dim data() As Byte
                Dim length As Integer
                Dim valueKind As Native.RegistryValueKind = RegistryValueKind.Unknown
                ' The registry type is chosen from the runtime type name of value; a null value
                ' makes the GetType call throw before any case is tried.
                Select Case value.GetType.ToString
                    Case "System.String"
                        valueKind = Native.RegistryValueKind.String
                        ' A null terminator is appended, so "abc" becomes 8 bytes of UTF-16, which
                        ' GetValue later cuts at the null.
                        data = System.Text.Encoding.Unicode.GetBytes(DirectCast(value, String) & ChrW(0))
                    Case "System.String[]"
                        Dim sb As New System.Text.StringBuilder
                        For Each line As String In CType(value, String())
                            sb.Append(line & ChrW(0))
                        Next
                        ' Each string ends in a null and one more null ends the list, so {"a",
                        ' "b"} is written as 10 bytes, the layout GetValue splits apart.
                        sb.Append(ChrW(0))
                        valueKind = Native.RegistryValueKind.MultiString
                        data = System.Text.Encoding.Unicode.GetBytes(sb.ToString)
                    Case "System.Byte[]"
                        valueKind = Native.RegistryValueKind.Binary
                        data = CType(value, Byte())
                    Case "System.Int32"
                        valueKind = Native.RegistryValueKind.DWord
                        ' BitConverter uses the machine's byte order, which GetValue's ToInt32
                        ' reads back the same way.
                        data = BitConverter.GetBytes(DirectCast(value, Integer))
                    Case "System.Integer"
                        valueKind = Native.RegistryValueKind.DWord
                        data = BitConverter.GetBytes(Convert.ToInt32(value))
                    Case Else
                        Throw New ArgumentException("value is not a supported type")
                End Select
                length = data.Length()
                result = RegSetValueEx(Me.m_handle, name, 0, valueKind, data, length)
                If result <> 0 Then
                    Throw New ExternalException("Error writing to the RegistryKey")
                End If
            Else
                Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
            End If
        Else
            Throw New UnauthorizedAccessException("Cannot set value on RegistryKey which was opened as ReadOnly")
        End If
    End Sub

    Public Sub SetValue(ByVal name As String, ByVal value As Object, ByVal valueKind As Native.RegistryValueKind)
        If Me.m_writable Then
            If Me.CheckHKey() Then
                Dim result As Integer
                Dim data() As Byte
                Dim length As Integer

                ' The caller's kind decides the encoding; value must already be the matching type,
                ' or the cast throws.
                Select Case valueKind

                    Case Native.RegistryValueKind.String
                        data = System.Text.Encoding.Unicode.GetBytes(DirectCast(value, String) & ChrW(0))

                    Case Native.RegistryValueKind.MultiString
                        Dim sb As New System.Text.StringBuilder
                        For Each line As String In CType(value, String())
                            sb.Append(line & ChrW(0))
                        Next
                        sb.Append(ChrW(0))
                        data = System.Text.Encoding.Unicode.GetBytes(sb.ToString)

                    Case Native.RegistryValueKind.Binary
                        data = CType(value, Byte())

                    Case Native.RegistryValueKind.DWord
                        ' Boxed Integers are unboxed directly; other numeric types go through
                        ' Convert.ToInt32, which can throw on overflow.
                        If TypeOf value Is Integer Then
                            data = BitConverter.GetBytes(DirectCast(value, Int32))
                        Else
                            data = BitConverter.GetBytes(Convert.ToInt32(value))
                        End If

                    ' Unknown, ExpandString and other unlisted kinds go to the type-based
                    ' overload, which picks the kind itself, so an ExpandString request is written
                    ' as a plain String.
                    Case Else
                        SetValue(name, value)
                        Exit Sub

                End Select

                length = data.Length()
                result = RegSetValueEx(Me.m_handle, name, 0, valueKind, data, length)

                ' Unlike the other overload, failure here reports the native error code through a
                ' Win32Exception.
                If result <> 0 Then Throw New System.ComponentModel.Win32Exception(Marshal.GetLastWin32Error, "Error writing to the RegistryKey")
            Else
                Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
            End If
        Else
            Throw New UnauthorizedAccessException("Cannot set value on RegistryKey which was opened as ReadOnly")
        End If
    End Sub

    ' Delete the Registry Key Value
    Public Sub DeleteValue(ByVal name As String)
        DeleteValue(name, True)
    End Sub

    Public Sub DeleteValue(ByVal name As String, ByVal throwOnMissingValue As Boolean)
        If Me.m_writable Then
            If Me.CheckHKey() Then
                ' A null name throws ArgumentException here, not ArgumentNullException as in the
                ' subkey methods.
                If name <> Nothing Then
                    Dim result As Integer
                    result = RegDeleteValue(Me.m_handle, name)
                    ' Only code 87 is treated as a missing value, and only then does
                    ' throwOnMissingValue matter.
                    If result = 87 Then
                        If throwOnMissingValue Then
                            Throw New ArgumentException("name is not a valid reference to a value (and throwOnMissingValue is true) or name is null")
                        End If
                    End If
                Else
                    Throw New ArgumentException("name is null")
                End If
            Else
                Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
            End If
        Else
            Throw New UnauthorizedAccessException("Cannot delete a value from a RegistryKey opened as ReadOnly.")
        End If
    End Sub

    ' Get the Registry Key Value names
    Public Function GetValueNames() As String()
        If Me.CheckHKey() Then
            Dim result As Integer = 0
            Dim names As New ArrayList
            Dim index As Integer = 0
            Dim cbValueName As Integer
            Dim nameChars(256) As Char
            cbValueName = nameChars.Length
            result = RegEnumValue(Me.m_handle, index, nameChars, cbValueName, 0, 0, Nothing, 0)
            ' Follows the same pattern as GetSubKeyNames: reset the length before each call, stop
            ' on ERROR_NO_MORE_ITEMS, and sort the names.
            Do While result <> Native.RegistryKey.ERROR_NO_MORE_ITEMS
                names.Add(New String(nameChars, 0, cbValueName))
                Math.Max(Threading.Interlocked.Increment(index), index - 1)
                cbValueName = nameChars.Length
                result = RegEnumValue(Me.m_handle, index, nameChars, cbValueName, 0, 0, Nothing, 0)
            Loop
            names.Sort()
            Return DirectCast(names.ToArray(GetType(String)), String())
        Else
            Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
        End If
    End Function

    ' Get the Registry Key Values count
    Public ReadOnly Property ValueCount() As Integer
        Get
            Dim result As Integer
            Dim cSubkey As Integer
            Dim cValueNames As Integer
            Dim iMaximumSubKeyLen As Integer
            Dim iMaximumValueNameLen As Integer
            Dim iMaximumValueDataLen As Integer
            Dim iMaxClassNameLen As Integer
            If Me.CheckHKey() Then
                Dim sKeyClassName(256) As Char
                Dim iKeyClassNameLen As Integer = sKeyClassName.Length
                ' This is the same query as SubKeyCount, with the value count returned instead of
                ' the subkey count.
                result = RegQueryInfoKey(Me.m_handle, sKeyClassName, iKeyClassNameLen, 0, cSubkey, iMaximumSubKeyLen, iMaxClassNameLen, cValueNames, iMaximumValueNameLen, iMaximumValueDataLen, 0, 0)
                If result = 0 Then
                    Return cValueNames
                Else
                    Throw New ExternalException("Error retrieving registry properties")
                End If
            Else
                Throw New ObjectDisposedException("The RegistryKey being manipulated is closed (closed keys cannot be accessed).")
            End If
        End Get
    End Property

    ' To check  the RegstryKey status
    Private Function CheckHKey() As Boolean
        ' The open or closed state comes from the handle alone, so any nonzero handle counts as
        ' open.
        If Convert.ToInt32(Me.m_handle) = 0 Then
            Return False
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Because Close skips root keys, disposing a root is harmless, while disposing an opened
    ''' subkey frees its handle.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Me.Close()
    End Sub


End Class

#End Region

End Class


''' <summary>
''' Drawing surface of fixed size: mouse strokes are drawn into a private bitmap, which is painted
''' to the screen and can be saved as a one-bit BMP file.
''' </summary>
Public Class PictureBoxEx
    Inherits System.Windows.Forms.Control

    ''' <summary>
    ''' Off-screen image holding the drawing; gr draws into it and OnPaint copies it to the screen.
    ''' </summary>
    Private bmp As System.Drawing.Bitmap
    Private gr As System.Drawing.Graphics
    Private pen As System.Drawing.Pen


    Private lineWidth As Integer
    Private bitsSize As Integer

    ''' <summary>
    ''' Disposes the drawing objects after the base control, so the bitmap, graphics and pen must
    ''' not be used once the control is disposed.
    ''' </summary>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

        bmp.Dispose()
        gr.Dispose()
        pen.Dispose()

    End Sub

    ''' <summary>
    ''' The loaded file is drawn at the top-left of the existing bitmap without changing its size,
    ''' so larger pictures are cut off and smaller ones leave earlier drawing visible.
    ''' </summary>
    Public Sub LoadImage(ByVal file As String)
        Using bmp As New System.Drawing.Bitmap(file)
            Me.gr.DrawImage(bmp, 0, 0)
        End Using
        Me.Invalidate()
    End Sub

    ''' <summary>
    ''' Fills the whole client area of the bitmap with white and then schedules a repaint.
    ''' </summary>
    Public Sub Clear()
        Dim br As System.Drawing.Brush
        br = New System.Drawing.SolidBrush(Color.White)
        Me.gr.FillRectangle(br, Me.ClientRectangle)
        br.Dispose()
        Me.Invalidate()
    End Sub


    ''' <summary>
    ''' Taking mouse capture briefly makes GetCapture return this control's window handle; capture
    ''' is released again before returning.
    ''' </summary>
    Private Function GetHwnd() As IntPtr
        Me.Capture = True
        Dim hwnd As IntPtr = OpenNETCF.Win32.Win32Window.GetCapture()
        Me.Capture = False
        Return hwnd
    End Function

    Public Const SRCCOPY As Integer = &HCC0020

    <DllImport("coredll.dll", EntryPoint:="SelectObject")> _
    Public Shared Function SelectObject(ByVal hDC As IntPtr, ByVal hObject As IntPtr) As IntPtr
    End Function

    <DllImport("coredll.dll", EntryPoint:="DeleteObject")> _
    Public Shared Function DeleteObject(ByVal hObject As IntPtr) As IntPtr
    End Function

    <DllImport("coredll.dll", EntryPoint:="DeleteDC")> _
    Public Shared Function DeleteDC(ByVal hdc As IntPtr) As Integer
    End Function

    <DllImport("coredll.dll", EntryPoint:="CreateCompatibleDC")> _
    Public Shared Function CreateCompatibleDC(ByVal hdc As IntPtr) As IntPtr
    End Function

    <DllImport("coredll.dll", EntryPoint:="GetDC")> _
    Public Shared Function GetDC(ByVal hWnd As IntPtr) As IntPtr
    End Function

    <DllImport("coredll.dll", EntryPoint:="ReleaseDC")> _
    Private Shared Function ReleaseDC(ByVal hWnd As IntPtr, ByVal hDC As IntPtr) As Integer
    End Function

    <DllImport("coredll.dll", EntryPoint:="CreateDIBSection")> _
    Public Shared Function CreateDIBSection(ByVal hdc As IntPtr, ByVal hdr() As Byte, ByVal colors As UInt32, ByRef pBits As IntPtr, ByVal hFile As IntPtr, ByVal offset As UInt32) As IntPtr
    End Function


    ''' <summary>
    ''' Reads the control's visible pixels into a one-bit DIB section and returns bitsSize bytes of
    ''' its pixel data.
    ''' </summary>
    Public Function GetBits() As Byte()
        Dim hWndDesk As IntPtr = GetHwnd()
        Dim hDesk As IntPtr = GetDC(hWndDesk)
        Dim hDest As IntPtr = CreateCompatibleDC(hDesk)

        ' The header describes a one-bit image the size of the backing bitmap; the byte array has
        ' room after it for the palette set in the next lines.
        Dim header As OpenNETCF.Win32.BitmapInfoHeader = Me.GetInfoHeader()
        Dim pBits As IntPtr = IntPtr.Zero
        Dim hdr(header.Data.Length + 8) As Byte
        Buffer.BlockCopy(header.Data, 0, hdr, 0, header.Data.Length)
        hdr(44) = 255
        hdr(45) = 255
        hdr(46) = 255
        ' pBits receives a pointer to the DIB's pixel memory, which stays valid only until the DIB
        ' is deleted below.
        Dim hDib As IntPtr = CreateDIBSection(hDesk, hdr, UInt32.Parse("0"), pBits, IntPtr.Zero, UInt32.Parse("0"))
        Dim hOld As IntPtr = SelectObject(hDest, hDib)
        ' WM_PAINT
        OpenNETCF.Win32.Win32Window.SendMessage(GetHwnd(), 15, 0, 0)
        ' SRCCOPY copies the window as it is. Copying the window into the 1-bit DIB reduces every
        ' pixel to one of the two palette entries.
        Dim res As Integer = BitBlt(hDest, 0, 0, Me.bmp.Width, Me.bmp.Height, hDesk, 0, 0, CUInt(SRCCOPY))

        ' Copied while the DIB still exists, and for exactly bitsSize bytes, the padded row width
        ' times the height.
        Dim bits(Me.bitsSize - 1) As Byte
        System.Runtime.InteropServices.Marshal.Copy(pBits, bits, 0, bits.Length)
        ' The old object is selected back before the DIB is deleted, because GDI objects should
        ' not be deleted while selected into a device context.
        SelectObject(hDest, hOld)
        DeleteObject(hDib)
        DeleteDC(hDest)
        ReleaseDC(hWndDesk, hDesk)

        Return bits
    End Function

    ''' <summary>
    ''' Width and height come from the backing bitmap; BitCount 1 means one bit per pixel, and Size
    ''' is set to the header's own byte length.
    ''' </summary>
    Private Function GetInfoHeader() As OpenNETCF.Win32.BitmapInfoHeader

        Dim res As New OpenNETCF.Win32.BitmapInfoHeader
        res.Size = res.Data.Length
        res.BitCount = 1
        res.Planes = 1
        res.Width = Me.bmp.Width
        res.Height = Me.bmp.Height
        Return res
    End Function

    ''' <summary>
    ''' Writes a BMP file in this order: file header, info header, an 8-byte two-color palette, and
    ''' then the pixel rows from GetBits.
    ''' </summary>
    Public Sub SaveImage(ByVal file As String)
        Dim empty() As Byte = {0, 0, 0, 0, &HFF, &HFF, &HFF, 0}

        Dim fileHeader As New OpenNETCF.Win32.BitmapFileHeader
        Dim infoHeader As OpenNETCF.Win32.BitmapInfoHeader = Me.GetInfoHeader

        fileHeader.Type = 19778
        ' The total file size is the sum of the lengths of the four parts written below.
        fileHeader.Size = infoHeader.Data.Length + fileHeader.Data.Length + empty.Length + Me.bitsSize
        ' OffBits must equal the combined length of the two headers and the palette, because pixel
        ' data starts right after them.
        fileHeader.OffBits = 62

        ' Captured before the file is opened, so a failed capture leaves any existing file
        ' untouched.
        Dim bmps() As Byte = Me.GetBits()

        Using stream As New IO.FileStream(file, IO.FileMode.Create)
            stream.Write(fileHeader.Data, 0, fileHeader.Data.Length)
            stream.Write(infoHeader.Data, 0, infoHeader.Data.Length)
            stream.Write(empty, 0, empty.Length)
            stream.Write(bmps, 0, bmps.Length)
        End Using
    End Sub

    <DllImport("coredll.dll", EntryPoint:="BitBlt")> _
    Public Shared Function BitBlt(ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As UInt32) As Integer
    End Function

    ''' <summary>
    ''' Order matters: the size is set first because the bitmap takes Width and Height, and Clear
    ''' needs gr, so it runs after gr is created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        Me.Size = New Size(200, 112)
        Me.bmp = New System.Drawing.Bitmap(Me.Width, Me.Height)
        Me.gr = System.Drawing.Graphics.FromImage(Me.bmp)
        Me.pen = New System.Drawing.Pen(System.Drawing.Color.Black)
        Me.Clear()
        ' Each row of one-bit pixels takes Width/8 bytes, padded as the DIB needs: for 200 pixels,
        ' 200>>3 is 25, plus 4 gives 29, and masking the low two bits gives 28, so bitsSize is 28
        ' times 112, or 3136.
        Me.lineWidth = ((Me.bmp.Width >> 3) + 4) And &HFFFFFC
        Me.bitsSize = Me.lineWidth * Me.bmp.Height
    End Sub

    ''' <summary>
    ''' Left empty so the background is not erased before OnPaint covers the control with the
    ''' bitmap, which avoids flicker.
    ''' </summary>
    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
    End Sub

    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
        e.Graphics.DrawImage(Me.bmp, 0, 0)

    End Sub

    Private _clicked As Boolean
    Private lastX As Integer
    Private lastY As Integer

    ''' <summary>
    ''' While the button is held, draws a line from the last point to the current one into the
    ''' bitmap and then moves the last point, so strokes stay joined.
    ''' </summary>
    Protected Overrides Sub OnMouseMove(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseMove(e)
        If Me._clicked Then
            Me.gr.DrawLine(Me.pen, Me.lastX, Me.lastY, e.X, e.Y)
            Me.Invalidate()
            Me.lastX = e.X
            Me.lastY = e.Y
        End If
    End Sub

    ''' <summary>
    ''' Records the starting point of a stroke; no pixel is drawn until the mouse moves.
    ''' </summary>
    Protected Overrides Sub OnMouseDown(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseDown(e)
        Me.lastX = e.X
        Me.lastY = e.Y
        Me._clicked = True
    End Sub

    ''' <summary>
    ''' Ends the stroke, so moving the mouse afterward does not draw.
    ''' </summary>
    Protected Overrides Sub OnMouseUp(ByVal e As System.Windows.Forms.MouseEventArgs)
        MyBase.OnMouseUp(e)
        Me._clicked = False
    End Sub

End Class
