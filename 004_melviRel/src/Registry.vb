''' <summary>
''' Reads registry values on Windows CE through coredll.dll calls and returns them raw, as a string
''' or as a 32-bit integer. GetString and GetInt both delegate to GetValue and swallow any
''' exception, giving an empty string or 0 instead. The class has only shared members and a private
''' constructor, so it cannot be instantiated from outside.
''' </summary>
Public Class Registry
    Private Sub New()
    End Sub

    Public Class WinApi
        Public Declare Function RegOpenKeyEx Lib "coredll.dll" _
            (ByVal hKey As Int32, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal lpSubKey As String, _
            ByVal ulOptions As Int32, ByVal samDesired As Int32, _
            ByRef phkResult As Int32) As Int32

        Public Declare Function RegCloseKey Lib "coredll.dll" _
            (ByVal hKey As Int32) As Int32

        Public Declare Function RegQueryValueEx Lib "coredll.dll" _
            (ByVal hKey As Int32, <Runtime.InteropServices.MarshalAs(Runtime.InteropServices.UnmanagedType.LPWStr)> ByVal lpValueName As String, _
            ByVal lpReserved As Int32, ByRef lpType As Int32, _
            ByVal lpData() As Byte, ByRef lpcbData As Int32) As Int32
    End Class

    ''' <summary>
    ''' These predefined root handle values are passed straight through as the hKey argument of
    ''' RegOpenKeyEx.
    ''' </summary>
    Public Enum RootKey As Int32
        ClassesRoot = &H80000000
        CurrentUser = &H80000001
        LocalMachine = &H80000002
        Users = &H80000003
    End Enum

    Public Shared Function GetString _
    (ByVal rootKey As RootKey, _
    ByVal keyName As String, _
    ByVal valueName As String) As String

        Dim s As String = ""
        Try

            Dim x() As Byte = GetValue(rootKey, keyName, valueName)
            If x IsNot Nothing Then
                s = System.Text.Encoding.Unicode.GetString(x, 0, x.Length)
            End If
        Catch
        End Try

        Return s
    End Function

    Public Shared Function GetInt _
        (ByVal rootKey As RootKey, _
        ByVal keyName As String, _
        ByVal valueName As String) As Int32

        Dim i As Int32 = 0

        Try

            Dim x() As Byte = GetValue(rootKey, keyName, valueName)
            If x IsNot Nothing Then
                ' If fewer than four bytes came back, ToInt32 throws, and the catch turns that
                ' into 0.
                i = BitConverter.ToInt32(x, 0)
            End If
        Catch
        End Try

        Return i
    End Function

    Public Shared Function GetValue _
        (ByVal rootKey As RootKey, _
        ByVal keyName As String, _
        ByVal valueName As String) As Byte()

        Dim v() As Byte = Nothing
        Dim hKey As Int32 = 0

        Try

            ' A zero return means the key opened, and hKey then holds a handle that the Finally
            ' block closes.
            If 0 = WinApi.RegOpenKeyEx(rootKey, keyName, 0, 0, hKey) Then

                Dim size As Int32 = 0
                Dim type As Int32

                ' This first query passes no buffer, only to learn the value's size in bytes; a
                ' size of zero leaves v as Nothing.
                WinApi.RegQueryValueEx(hKey, valueName, _
                    0, type, Nothing, size)

                If size Then

                    Dim x(size - 1) As Byte
                    WinApi.RegQueryValueEx(hKey, valueName, _
                        0, type, x, size)
                    v = x
                End If
            End If
        Finally
            ' hKey stays 0 when opening failed, so only a real handle is closed.
            If hKey Then
                WinApi.RegCloseKey(hKey)
            End If
        End Try

        Return v
    End Function
End Class
