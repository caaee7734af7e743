Imports System.Reflection

' The device layer through the program's own classes: registry (Native.RegistryKey, Registry),
' named mutex (Native.MutexEx) and the storage card (Common.GetStorageDirectory, SystemUtil.ReadSettings).
Public Class RegistryTests

    <Fact>
    Public Sub KeyValuesRoundTripAndAreSeenByMonoRegistry()
        ' A fresh GUID-suffixed subkey per run keeps values left by earlier runs out of the
        ' assertions.
        Dim name As String = "Test" & Guid.NewGuid.ToString("N")
        Dim key As Native.RegistryKey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\melviRel\" & name)
        key.SetValue("hostoverride", "127.0.0.1:8080")
        key.SetValue("count", 42)
        key.SetValue("lines", New String() {"a", "b & c"})

        Assert.Equal("127.0.0.1:8080", key.GetValue("hostoverride"))
        Assert.Equal(42, key.GetValue("count"))
        Assert.Equal(New String() {"a", "b & c"}, key.GetValue("lines"))
        ' Names were set as hostoverride, count, lines but come back as count, hostoverride,
        ' lines, so GetValueNames is expected in alphabetical order.
        Assert.Equal(New String() {"count", "hostoverride", "lines"}, key.GetValueNames())
        Assert.Equal(3, key.ValueCount)
        ' The subkey was made as Test plus lower-case hex digits, yet the listing is searched for
        ' the all-lower-case name, so subkey names are reported lower-cased.
        Assert.Contains(name.ToLower, Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\melviRel").GetSubKeyNames())
        ' 002 reads the same store through Microsoft.Win32.Registry
        Assert.Equal("127.0.0.1:8080", Microsoft.Win32.Registry.LocalMachine.OpenSubKey("SOFTWARE\melviRel\" & name).GetValue("hostoverride"))

        key.DeleteValue("count")
        ' Once the value is deleted, the two-argument GetValue returns the supplied default
        ' instead of Nothing.
        Assert.Equal("gone", key.GetValue("count", "gone"))
        key.Close()
        ' The handle is closed first, then the subkey is removed through the root; reopening it
        ' must give Nothing, not throw.
        Native.Registry.LocalMachine.DeleteSubKey("SOFTWARE\melviRel\" & name)
        Assert.Null(Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\melviRel\" & name))
    End Sub

    <Fact>
    Public Sub DeletingAMissingValueThrowsUnlessToldNotTo()
        Dim key As Native.RegistryKey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\melviRel\Missing")
        ' Without a second argument a missing value raises ArgumentException; passing False makes
        ' the same call return quietly.
        Assert.Throws(Of ArgumentException)(Sub() key.DeleteValue("nothing here"))
        key.DeleteValue("nothing here", False)
        key.Close()
    End Sub

    <Fact>
    Public Sub ReadOnlyKeyRefusesWrites()
        ' The key is created only so that it exists, and its writable handle is closed at once;
        ' the one-argument OpenSubKey below yields a read-only handle.
        Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\melviRel\ReadOnly").Close()
        Dim key As Native.RegistryKey = Native.Registry.LocalMachine.OpenSubKey("SOFTWARE\melviRel\ReadOnly")
        Assert.Throws(Of UnauthorizedAccessException)(Sub() key.SetValue("x", "y"))
    End Sub

    <Fact>
    Public Sub RegistryGetIntReadsADWordAndZeroWhenMissing()
        Dim key As Native.RegistryKey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\melviRel\Ints")
        key.SetValue("n", 7)
        key.Close()
        ' GetInt reads the stored 7, and for an absent name returns 0 rather than throwing, so a
        ' stored 0 and a missing value read alike.
        Assert.Equal(7, Registry.GetInt(Registry.RootKey.LocalMachine, "SOFTWARE\melviRel\Ints", "n"))
        Assert.Equal(0, Registry.GetInt(Registry.RootKey.LocalMachine, "SOFTWARE\melviRel\Ints", "absent"))
    End Sub
End Class

Public Class MutexTests

    <Fact>
    Public Sub SecondMutexOfTheSameNameFindsTheFirst()
        Dim name As String = "melviRel.Tests " & Guid.NewGuid.ToString("N")
        Dim first, second, third As Boolean
        ' The third argument is set to whether the constructor created the mutex: True for the
        ' first handle, False for the second, which finds the existing one.
        Dim m1 As New Native.MutexEx(True, name, first)
        Dim m2 As New Native.MutexEx(True, name, second)
        Assert.True(first)
        Assert.False(second)
        m2.Close()
        m1.Close()
        ' With both handles closed the name no longer exists, so even a non-owning construction
        ' creates it anew and reports True.
        Dim m3 As New Native.MutexEx(False, name, third)
        Assert.True(third)
        m3.Close()
    End Sub

    <Fact>
    Public Sub OnlyTheOwnerMayRelease()
        Dim name As String = "melviRel.Tests " & Guid.NewGuid.ToString("N")
        Dim createdNew As Boolean
        Dim owner As New Native.MutexEx(True, name, createdNew)
        Dim other As New Native.MutexEx(True, name, createdNew)
        ' opening an existing mutex ignores initiallyOwned, so the second handle owns nothing
        Assert.Throws(Of ApplicationException)(Sub() other.ReleaseMutex())
        ' The owner still holds the mutex, so a 50 ms wait on the other handle times out.
        Assert.False(other.WaitOne(50, False))
        owner.ReleaseMutex()
        Assert.True(other.WaitOne(50, False))
        other.ReleaseMutex()
        other.Close()
        owner.Close()
    End Sub
End Class

Public Class StorageTests

    ''' <summary>
    ''' Reflection handle on Common's private shared _storagePath; the tests clear or overwrite it
    ''' and restore the saved value in Finally, so later tests see the same storage path.
    ''' </summary>
    Private Shared ReadOnly StoragePath As FieldInfo = GetType(Common).GetField("_storagePath", BindingFlags.NonPublic Or BindingFlags.Static)

    ''' <summary>
    ''' Makes a uniquely named directory directly under the filesystem root, holding host.ini with
    ''' the given text, and returns its path with forward slashes.
    ''' </summary>
    Private Shared Function NewCard(ByVal hostIni As String) As String
        Dim card As String = "/melviRel.Tests " & Guid.NewGuid.ToString("N")
        Directory.CreateDirectory(card)
        File.WriteAllText(card & "/host.ini", hostIni)
        Return card
    End Function

    <Fact>
    Public Sub StorageCardWithHostIniIsFoundUnderTheRoot()
        Dim card As String = NewCard("host=etrack" & vbCrLf)
        Dim before As Object = StoragePath.GetValue(Nothing)
        Try
            StoragePath.SetValue(Nothing, Nothing)
            Dim dir As String = Common.GetStorageDirectory()
            ' The result ends in a backslash; trimming it and taking the parent must give /, so
            ' the directory found sits directly under the root.
            Assert.EndsWith("\", dir)
            Assert.True(File.Exists(dir & "host.ini"))
            Assert.Equal("/", Path.GetDirectoryName(dir.TrimEnd("\"c)))
        Finally
            Directory.Delete(card, True)
            StoragePath.SetValue(Nothing, before)
        End Try
    End Sub

    <Fact>
    Public Sub HostIniValuesGoToTheRegistry()
        Dim card As String = NewCard("hostoverride=127.0.0.1:8123" & vbCrLf & "username=tester" & vbCrLf & "password=x=y" & vbCrLf)
        Dim before As Object = StoragePath.GetValue(Nothing)
        Try
            Dim key As Native.RegistryKey = Native.Registry.LocalMachine.CreateSubKey("SOFTWARE\Welmetec\eTrack")
            ' Removing any leftover password first means the Null check below reflects only what
            ' ReadSettings writes.
            key.DeleteValue("password", False)
            StoragePath.SetValue(Nothing, card & "\")
            SystemUtil.ReadSettings(Nothing, Nothing)
            Assert.Equal("127.0.0.1:8123", key.GetValue("hostoverride"))
            Assert.Equal("tester", key.GetValue("username"))
            ' a line with two "=" is skipped
            Assert.Null(key.GetValue("password"))
        Finally
            Directory.Delete(card, True)
            StoragePath.SetValue(Nothing, before)
            ' the host setting of the card before (the server tests') comes back
            If before IsNot Nothing Then SystemUtil.ReadSettings(Nothing, Nothing)
            WS.ClearConnectionInfo()
        End Try
    End Sub
End Class

Public Class ScreenCaptureTests

    ' The captures of the splash screen (24 bits) and of an error report (16 bits) as bitmap files.
    <Fact>
    Public Sub EachRowOfACaptureIsPaddedToFourBytes()
        Dim file As String = Path.GetTempFileName()
        ' A 3 by 2 rectangle gives 3 pixels times 3 bytes = 9 bytes per row at 24 bits, not a
        ' multiple of four.
        Dim odd As New System.Drawing.Rectangle(0, 0, 3, 2)
        Try
            Assert.True(CustomControls.Drawing.ScreenCapture(IntPtr.Zero, file, odd))
            Dim bytes As Byte() = IO.File.ReadAllBytes(file)
            ' The 54 header bytes plus two padded rows give 54 + 24 = 78 bytes in all.
            Assert.Equal(54 + 2 * 12, bytes.Length)          ' rows of 9 bytes padded to 12
            ' Bytes 2 to 5 of a bitmap file hold its total size as a little-endian Int32, which
            ' must match the file length.
            Assert.Equal(bytes.Length, BitConverter.ToInt32(bytes, 2))
            Using bmp As New System.Drawing.Bitmap(file)
                Assert.Equal(New System.Drawing.Size(3, 2), bmp.Size)
            End Using
            Assert.True(CustomControls.Drawing.ScreenCapture(IntPtr.Zero, file, odd, CustomControls.BitSizes.Bit16))
            Assert.Equal(54 + 2 * 8, IO.File.ReadAllBytes(file).Length)   ' rows of 6 bytes padded to 8
        Finally
            IO.File.Delete(file)
        End Try
    End Sub
End Class
