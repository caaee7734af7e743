' Restricts bin entry to bins that belong to the device user's location. Enable records the
' location and asks the warehouse service asynchronously for a hash of that location's bin list.
' The callback compares that hash with the one embedded in a local cache file name, then keeps the
' list already in memory, reloads it from the file, or fetches it from the service and rewrites
' the cache. PreValidateBin checks a bin against the in-memory list and falls back to a server
' check, and the text box and DataTable helpers act only while the filter is enabled. The nested
' lookup method scopes bin autocomplete to the filter's location, or to a location given at
' construction.
Imports melviRel.WELMETEC_AutoComplete

Public Class UserBinFilter
    Public Class BinLookupMethod
        Inherits PartLookUpBox.LookupMethod

        Private oWS As AutoComplete = WS.AutoComplete

        ''' <summary>
        ''' Stays 0 with the parameterless constructor, and is used only while the shared filter
        ''' holds no positive location.
        ''' </summary>
        Private _locationID As Integer = 0

        Public Sub New()
            'Nothing In Here--we should always default to using a Location ID from UserBinF ilter()
        End Sub

        Public Sub New(ByVal LocationID As Integer)
            'In Cases Where UserBinFilter is not enabled then we have to
            'allow the calling code to tell us what location to scope
            'our search too(normally this is done for us)
            _locationID = LocationID
        End Sub

        Protected Overrides Function LookupInternal(ByVal prefix As String, ByVal numb As Integer) As String()
            Dim iLocID As Integer = 0

            ' UserLocationID is -1 until Enable runs, so the constructor's location applies then.
            ' Disable does not reset it, so after any Enable the filter's location wins: after
            ' Enable(12), iLocID is 12 whatever _locationID holds.
            If UserBinFilter.UserLocationID > 0 Then
                iLocID = UserBinFilter.UserLocationID
            Else
                iLocID = _locationID
            End If

            Return oWS.Lookup(prefix, LookupType.BinName, WELMETEC_AutoComplete.LookupMethod.Simple, numb, iLocID, 0, Nothing, Nothing, DateTime.MinValue, DateTime.MinValue)
        End Function

        Protected Overrides Function ValueInternal(ByVal selection As String) As Object
            Return oWS.ID(selection, LookupType.BinName, 0, 0, Nothing, Nothing)
        End Function

        ''' <summary>
        ''' Only positive integers count as valid; a value that cannot convert throws into the empty
        ''' Catch, so "abc" and 0 both give False.
        ''' </summary>
        Protected Overrides Function ValidValue(ByVal value As Object) As Boolean
            Try
                Dim i As Integer = CType(value, Integer)
                If i > 0 Then Return True
            Catch ex As Exception
            End Try
            Return False
        End Function

        ''' <summary>
        ''' Exposes the outer class's private shared location to callers outside it.
        ''' </summary>
        Public Shared ReadOnly Property UserLocationID() As Integer
            Get
                Return UserBinFilter.UserLocationID
            End Get
        End Property

    End Class

    Private Shared oWarehouse As WELMETEC_Warehouse.warehouse

    ''' <summary>
    ''' Starts empty so BinarySearch before the first load simply returns a negative result.
    ''' </summary>
    Private Shared ValidBins() As String = New String() {}

    Private Shared Enabled As Boolean = False
    Private Shared UserLocationID As Integer = -1
    ''' <summary>
    ''' Location that was active when the filter was last disabled; the hash callback uses it to
    ''' skip reloading a list still in memory.
    ''' </summary>
    Private Shared LastUserLocationID As Integer = -1

    Public Shared Sub Disable()
        ' Recorded only when enabled, so repeated Disable calls keep the first value; ValidBins is
        ' not cleared.
        If Enabled Then
            LastUserLocationID = UserLocationID
        End If

        Enabled = False
    End Sub

    Public Shared Sub Enable(ByVal LocationID As Integer)
        Enabled = True

        Log.Info(String.Format("Loading Bins For Location {0}.......", LocationID))

        oWarehouse = WS.Warehouse()

        ' This must be set before the Begin call, because the callback compares its own
        ' location with UserLocationID.
        UserLocationID = LocationID

        oWarehouse.BeginWarehouseByLocationArrayHashcode(CStr(LocationID), AddressOf LoadBinsForLocation_HashcodeResponce, LocationID)
    End Sub

    ''' <summary>
    ''' Any exception is logged and swallowed by the outer Try, so a failed load leaves the filter
    ''' enabled with whatever ValidBins held before.
    ''' </summary>
    Private Shared Sub LoadBinsForLocation_HashcodeResponce(ByVal result As IAsyncResult)
        Log.Info("Loading Bins For Location Asyncronous Callback For Hashcheck.......")

        Try
        Dim LocationID As Integer = CInt(result.AsyncState)
        Dim CurrentHash As Long = oWarehouse.EndWarehouseByLocationArrayHashcode(result)

        ' A reply for a location that is no longer current, because Enable ran again meanwhile, is
        ' discarded.
        If LocationID <> UserLocationID Then
            Return
        End If

        'Local device cache will be a file named binlist_<location>_<hash>.dat located in the root
        'of the storage directory.
        Dim Cache() As String = System.IO.Directory.GetFiles(GetStorageDirectory, String.Format("binlist_{0}_*.dat", LocationID))

        ' More than one cache file for the location is ambiguous, so all are deleted and the case
        ' is treated as having no cache.
        If Cache.Length > 1 Then
            For Each sCache As String In Cache
                System.IO.File.Delete(sCache)
            Next

            Cache = New String() {}
        End If

        If Cache.Length > 0 Then
            ' The hash is the text after the last underscore: "binlist_12_98765.dat" gives
            ' "98765"; a negative hash works too because "-" is not an underscore.
            Dim FileHash As String = Cache(0).Substring(Cache(0).LastIndexOf("_") + 1).ToUpper.Replace(".DAT", "")

            If IsNumeric(FileHash) Then
                Dim CacheHash As Long = Long.Parse(FileHash)

                If CacheHash = CurrentHash Then
                    ' ValidBins still holds this location's list from the last session, so the
                    ' file is not read again.
                    If LastUserLocationID = LocationID Then
                        Log.Info("Loading Bins For Location: COMPLETE Using Data From Last Login")
                        Return
                    Else
                        Log.Info("Loading Bins For Location: No Change, Using Cached Copy")

                        ''Read In Valid Bins From Cache
                        Dim oList As New ArrayList
                        Dim oText As New System.IO.StreamReader(GetStorageDirectory() & String.Format("binlist_{0}_{1}.dat", LocationID, CacheHash))
                        Dim sBin As String = oText.ReadLine

                        While sBin IsNot Nothing
                            oList.Add(sBin)

                            sBin = oText.ReadLine
                        End While

                        ValidBins = DirectCast(oList.ToArray(GetType(String)), String())
                        oText.Close()

                        Log.Info("Loading Bins For Location: COMPLETE")

                        If ValidBins.Length = 0 Then
                            DisplayEmptyBinListError()
                        End If

                        Return
                    End If
                End If
            End If
        End If

        Log.Info("Loading Bins For Location: No Valid Cache, Loading Fresh Data.......")

        ' Any cache file that was left over, unparsable or had an outdated hash is removed before
        ' the fresh copy is written.
        For Each sCache As String In Cache
            System.IO.File.Delete(sCache)
        Next

        'If we have determined that we need to reload the list of bins for a location
        'the reload our cache.
        ValidBins = oWarehouse.WarehouseByLocationArray(CStr(LocationID))

        Log.Info("Loading Bins For Location: Loaded, Saving Fresh Data.......")

        ' The name carries this reply's hash, which the next Enable compares against.
        Dim CachePath As String = GetStorageDirectory() & String.Format("binlist_{0}_{1}.dat", LocationID, CurrentHash)
        Dim writer As New System.IO.StreamWriter(CachePath)

        Try
            For Each sBin As String In ValidBins
                writer.WriteLine(sBin)
            Next

            Log.Info("Loading Bins For Location: COMPLETE")

            writer.Close()
        Catch ex As Exception
            ' A partly written file is deleted so a truncated list can never later match the hash;
            ' the rethrow reaches the outer Catch, although ValidBins already holds the fresh
            ' list.
            Try
                writer.Close()
            Catch
            End Try
            System.IO.File.Delete(CachePath)
            Throw
        End Try

        If ValidBins.Length = 0 Then
            DisplayEmptyBinListError()
        End If
        Catch ex As Exception
            Log.Info("Loading Bins For Location: FAILED " & ex.Message)
        End Try
    End Sub

    Public Shared Function PreValidateBin(ByVal bin As String, Optional ByVal ShowMessage As Boolean = True) As Boolean

        If Not Enabled Then
            ''Filter Not Currently In Use
            Return True
        End If

        If bin = "" Then
            ''Empty Strings Always Validate As True
            Return True
        End If

        ' Exact, case-sensitive match with no trimming, and BinarySearch relies on ValidBins being
        ' in sorted order; "A01 " misses here and is trimmed only for the server check.
        If Array.BinarySearch(ValidBins, bin) >= 0 Then
            ''We're good, valid bin return true
            Return True
        Else
            ''Ask the server whether the scanned bin belongs to the location
            ''assigned to the currently logged in user.
            bin = FormatBin(bin)

            ' Synchronous server call with no local Catch, so a network failure propagates to the
            ' caller.
            If oWarehouse.WarehouseLocationInLocationExists(bin, UserLocationID) Then
                Log.Info("Secondary Bins Validate For User Location Succeeded : Bin Was Likely Added After Login/Or Scanned Before Bin List Was Loaded")
                Return True
            End If

            ''Bad bin, return false
            If ShowMessage Then
                MsgBox("Invalid Bin Scan" & Environment.NewLine & "Please make sure the bin scanned was in the location assigned to the current device user.")
            End If

            Return False
        End If
    End Function

    Private Shared Function FormatBin(ByVal bin As String) As String
        Return bin.TrimEnd()
    End Function

    Public Shared Sub ConvertTextFieldToBinTextField(ByRef ctl As TextBox)
        If Enabled Then
            ' ByRef lets the caller's variable be replaced by the wrapping BinTextBox.
            ctl = New BinTextBox(ctl)
        End If
    End Sub

    Public Shared Sub FilterDataTable(ByRef dt As DataTable, ByVal BinColumnName As String)
        If Enabled Then

            Dim ExcludeList As New ArrayList

            ' Rows are collected first and removed afterwards, since removing from dt.Rows during
            ' For Each would break the enumeration; null bins are kept, and ShowMessage is False
            ' so no dialog appears per row.
            For Each row As DataRow In dt.Rows
                If row(BinColumnName) IsNot DBNull.Value AndAlso _
                PreValidateBin(CStr(row(BinColumnName)), False) = False Then
                    ExcludeList.Add(row)
                End If
            Next

            For Each row As DataRow In ExcludeList
                dt.Rows.Remove(row)
            Next
        End If
    End Sub

    ''' <summary>
    ''' Called after both a cache read and a fresh load when the location has no bins.
    ''' </summary>
    Private Shared Sub DisplayEmptyBinListError()
        Log.Info("Loading Bins For Location: BIN LIST IS EMPTY")
        MsgBox("The current device user is assigned to a location with no bins. This will prevent most function on the device from working.")
    End Sub
End Class
