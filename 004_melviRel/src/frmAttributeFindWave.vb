''' <summary>
''' Lets a user pick a wave pick task, either from a grid of waves loaded when the form opens or by
''' typing its name, and then opens an attribute viewer for it. On load, a settings flag decides
''' whether the wave list is limited to one location. That location comes from the active user's
''' record or, failing that, from a client-then-location prompt. Every selection path sets
''' myWaveName and calls LoadWave, which fetches the wave through the support service, keeps the row
''' in drTask and passes its GUID and name to frmAttributeViewer through SelectWave. Errors are
''' logged with device and host details and signalled with a sound.
''' </summary>
Public Class frmAttributeFindWave
    Implements frmBaseInterface
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private oSupport As WELMETEC_Support.support = WS.Support
    Public bRequireLocationID As Boolean
    Public bUserDefinedLocationID As Boolean
    ''' <summary>
    ''' Zero or less means no location has been chosen; RequestLocation and LoadFindWavesDataTable
    ''' both read it.
    ''' </summary>
    Public LocationID As Integer
    Public myWaveName As String

    Public Sub New()
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

#Region "Init"

    Private Sub frmAttributeFindWave_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Check sys setting for default location id, if needed
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            bRequireLocationID = True

            Dim bRequireLocationIDFromUser As Boolean = True
            'Get settings from the active user's dataset
            If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot System.DBNull.Value Then
                ' A non-null location on the user's record takes priority, and the user is not
                ' prompted.
                LocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                bRequireLocationIDFromUser = False
            End If

            If bRequireLocationIDFromUser Then
                bUserDefinedLocationID = True
                RequestLocation()
            End If
        End If

        FindWaves()

    End Sub

    Public Sub RequestLocation()
        'Loop until a client/location is chosen
        Dim bMoveOn As Boolean = LocationID <= 0
        Dim iQuitLoopCounter As Integer = 0
        While bMoveOn

            Dim f = New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
            f.ShowDialog()

            If f.DialogResult = DialogResult.OK Then
                ' The location prompt is limited to the client chosen in the first dialog.
                Dim f2 = New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                f2.ClientID = Convert.ToInt32(f.DynamicInputValue)
                f2.ShowDialog()

                If f2.DialogResult = DialogResult.OK Then
                    LocationID = Convert.ToInt32(f2.DynamicInputValue)

                    'Don't ask again
                    bMoveOn = False
                End If
                f2.Dispose()
            End If
            f.Dispose()

            'If they aren't exiting the apploop here, definitely don't get stuck in it
            iQuitLoopCounter += 1
            ' The prompt pair runs at most three rounds. For example, cancelling the client dialog
            ' three times leaves LocationID at 0 and reaches the error message below.
            If iQuitLoopCounter = 3 Then
                'Exit the loop and let the user select stuff manually
                bMoveOn = False
            End If

        End While

        ' The form still goes on to FindWaves with this LocationID even after the message.
        If LocationID <= 0 Then
            'Error selecting location
            MsgBox("Error selecting warehouse client and location")

        End If

    End Sub

#End Region

#Region "Button Handlers"

    Private Sub btnAttributeFindWave_Select_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttributeFindWave_Select.Click
        'Get current cell RowNumber
        Dim iCurrentRow As Integer = dgSearch_Waves.CurrentCell.RowNumber
        ' Falls back to the grid's current row index when the current cell gives no row.
        If iCurrentRow < 0 Then iCurrentRow = dgSearch_Waves.CurrentRowIndex
        If iCurrentRow < 0 OrElse dtFindWaves Is Nothing Then
            PlayBadSound()
            MsgBox("Please select a cell or row first!")
            Exit Sub
        End If

        ' The grid index is used directly on dtFindWaves, the table bound as the grid's data
        ' source.
        myWaveName = Convert.ToString(dtFindWaves.Rows(iCurrentRow)("TaskName"))
        LoadWave()

    End Sub

    Private Sub btnAttributeFindWave_Cancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAttributeFindWave_Cancel.Click
        Me.Close()
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        myWaveName = txtSearch.Text
        LoadWave()
    End Sub

#End Region

#Region "TextBox Handlers"

    Private Sub txtSearch_TextChanged(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        ' Only Enter, character 13, triggers a load; other keys reach the textbox unchanged.
        If e.KeyChar <> Chr(13) Then Exit Sub

        'Load the wave
        myWaveName = txtSearch.Text
        LoadWave()

        ' Marks Enter as handled so the textbox does not process it further.
        e.Handled = True
    End Sub

#End Region

#Region "Select Wave Logic"

    Private drTask As DataRow

    Private Sub LoadWave()
        ' Trim makes a whitespace-only name fail here, before any service call.
        If String.IsNullOrEmpty(Trim(myWaveName)) Then
            PlayBadSound()
            MsgBox("Invalid wave number!")
            Exit Sub
        End If

        ' The box is cleared before the lookup, so the SelectAll calls on failure select empty
        ' text.
        txtSearch.Text = String.Empty
        Try
            'Get the wave using support
            Dim dsResult As WELMETEC_Support.DataResult = oSupport.WavePick_GetByName(myWaveName)

            'Handle resulting message if any
            If Not String.IsNullOrEmpty(dsResult.message) Then
                ' A message can be informational; only bIsError stops the load, and other messages
                ' are shown before the wave opens.
                If dsResult.bIsError Then
                    PlayBadSound()
                End If

                MsgBox(dsResult.message)

                If dsResult.bIsError Then
                    'Clear out the wave number
                    txtSearch.Focus()
                    txtSearch.SelectAll()
                    Exit Sub
                End If
            End If

            'Load the wave row
            drTask = dsResult.ds.Tables(0).Rows(0)

            'All fine, load the screen for the wave
            SelectWave()

        Catch ex As Exception
            ' Catches any exception from the service call or from reading the first result row; it
            ' is logged, shown, and focus returns to the search box.
            LogError(ex, True, False, "Error loading wave: ")
            txtSearch.Focus()
            txtSearch.SelectAll()
        End Try
    End Sub

    Private dtFindWaves As DataTable

    Private Sub LoadFindWavesDataTable()
        Try
            'Clear out any existing data
            dtFindWaves = Nothing

            Dim waves As DataSet = Nothing
            ' Uses the flag set during Load to pick the location-filtered list or the full list.
            If bRequireLocationID Then
                waves = oSupport.WavePick_FindAllAtLocation(LocationID)
            Else
                waves = oSupport.WavePick_FindAll()
            End If

            ' An empty result leaves dtFindWaves as Nothing, so the grid stays unbound and the
            ' select button reports that no row is chosen.
            If waves.Tables.Count = 0 OrElse waves.Tables(0).Rows.Count = 0 Then
                PlayBadSound()
                MsgBox("There are no waves available for you.")
                Exit Sub
            End If

            dtFindWaves = waves.Tables(0)
        Catch ex As Exception
            LogError(ex, True, False, "Error loading wave find grid: ")
        End Try
    End Sub

    Private Sub FindWaves()
        'Load data
        LoadFindWavesDataTable()

        ' Binds and formats only when rows exist.
        If dtFindWaves IsNot Nothing AndAlso dtFindWaves.Rows.Count > 0 Then
            dgSearch_Waves.DataSource = dtFindWaves

            'Format
            If bRequireLocationID Then
                ' The two layout keys differ, but the column specification is the same in both
                ' branches.
                SystemUtil.FormatDatagrid2("AttributeFindWave_FindWavesAtLocation", "Table|TaskName:Name:99,ModifiedDate:Updated:50,CreatedDate:Created:50", dgSearch_Waves, New ArrayList, -1, dtFindWaves.TableName, Nothing, Nothing)
            Else
                SystemUtil.FormatDatagrid2("AttributeFindWave_FindWaves", "Table|TaskName:Name:99,ModifiedDate:Updated:50,CreatedDate:Created:50", dgSearch_Waves, New ArrayList, -1, dtFindWaves.TableName, Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub SelectWave()
        'This acts like a form event property, by loading data before showing the screen
        Dim AdapterForm = New frmAttributeViewer
        ' Values come through the accessors below, which fall back to Guid.Empty and an empty
        ' string when drTask is Nothing.
        AdapterForm.WavePick_Load_Values(Me.drTask_TaskGUID, Me.drTask_TaskName)
        AdapterForm.ShowDialog()
        AdapterForm.Dispose()
    End Sub

    'Accessors to drTask
    Public ReadOnly Property drTask_TaskGUID() As Guid
        Get
            ' drTask stays Nothing until a LoadWave call reaches a result row.
            If drTask Is Nothing Then
                Return Guid.Empty
            Else
                Return CType(drTask("GUID"), Guid)
            End If
        End Get
    End Property
    Public ReadOnly Property drTask_TaskName() As String
        Get
            If drTask Is Nothing Then
                Return String.Empty
            Else
                Return Convert.ToString(drTask("TaskName"))
            End If
        End Get
    End Property

#End Region

#Region "Form Events"

    ''' <summary>
    ''' Escape goes through the same close path as the top menu's Close button.
    ''' </summary>
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        menTop_CloseOnly()

    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.Close()
    End Sub

#End Region

#Region "Logging"

    Sub PlayBadSound()
        SystemUtil.PlaySound(BAD_SOUND)
    End Sub

    Sub PlayGoodSound()
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

    ''' <summary>
    ''' Gathers host and device identity for the log, plays the error sound, and optionally shows
    ''' the message to the user.
    ''' </summary>
    Sub LogError(ByVal ex As Exception, ByVal bShowMsgBox As Boolean, ByVal bFinishWave As Boolean, Optional ByVal ErrorPrefix As String = Nothing)
        PlayBadSound()

        Dim sHost As String = String.Empty
        ' Each lookup sits in its own empty Catch, so a failure leaves an empty string instead of
        ' stopping the logging.
        Try
            sHost = WS.GetHost()
        Catch
        End Try

        Dim sMachineName As String = String.Empty
        Try
            Dim sIMEI As String = ""
            Dim sPhoneNum As String = ""
            Dim sSubscriberID As String = ""
            Dim sDeviceID As String = ""
            Dim sNetCFVersion As String = ""

            ' Only the returned identifier is used; the values filled into the ByRef arguments are
            ' discarded.
            sMachineName = SystemUtil.GetDeviceUID(sIMEI, sPhoneNum, sSubscriberID, sDeviceID, sNetCFVersion)
        Catch
        End Try

        If ErrorPrefix Is Nothing Then ErrorPrefix = String.Empty

        Dim err = New WELMETEC_Diagnostics.Error
        ' The prefix, message and stack trace are joined with ";" and passed as a character array
        ' under fixed source labels.
        err.LogError("CE Device", "Wave Pick", sMachineName, sHost, ex.GetType.ToString, Convert.ToString(ErrorPrefix & ex.Message & ";" & ex.StackTrace).ToCharArray)

        ' The user sees only the prefix and message, not the stack trace.
        If bShowMsgBox Then MsgBox(ErrorPrefix & ex.Message)
    End Sub

#End Region
End Class
