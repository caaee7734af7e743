''' <summary>
''' A scanner-driven form for moving assets between warehouse bins: the user scans a serial number,
''' the form shows the asset's current location and candidate bins, then a scanned destination bin
''' is validated and the move is saved through the warehouse service. Pressing Enter in either text
''' box, or clicking Save, runs NextControl, which chooses its step from ctlActiveControl, a field
''' set and cleared by the boxes' focus events. Each moved serial is kept in a sorted list with no
''' duplicates, and the form shows the list and its count. On load, settings decide whether moves
''' are tied to a client location, which dialogs ask for when the user has none, and whether the
''' destination bin is kept between scans.
''' </summary>
Public Class frmWarehouseMove
    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        '^ Inserted after InitializeComponent
        UserBinFilter.ConvertTextFieldToBinTextField(txtWHSLocation)
        ' Runs after InitializeComponent so that the bin text box and the menu already exist when
        ' they are adapted.
        SystemUtil.PreFormatWindow(Me, menTop)

        'Add any initialization after the InitializeComponent() call

    End Sub

    Dim strScanResult As String
#Region " Constructor Declarations "
    ''' <summary>
    ''' Top menu with only a Close button, handed to PreFormatWindow in the constructor.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)
    ''' <summary>
    ''' Upper-cased serials moved in this session, kept in ascending order by SaveWHLocation so that
    ''' BinarySearch stays valid; 100 is only the starting capacity.
    ''' </summary>
    Dim alAssets As New ArrayList(100)
    ''' <summary>
    ''' The text box that has focus, or Nothing; NextControl decides what to do from it.
    ''' </summary>
    Private ctlActiveControl As System.Windows.Forms.TextBox
    Private dsWH As New DataSet
    ''' <summary>
    ''' Candidate bins for the current serial, filled by SetLocations and checked by
    ''' Common.ValidateWHLocation.
    ''' </summary>
    Private dsWHLocations As DataSet
    Private oSupport As WELMETEC_Support.support = WS.Support
    Private oWarehouse As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private Blank As Boolean = False
    ''' <summary>
    ''' Read from settings on load; when true, the destination bin survives a save and the serial
    ''' step goes straight on to the bin step.
    ''' </summary>
    Private BIN_MOVE_KEEP_TO_BIN As Boolean
    ''' <summary>
    ''' Stays 0 unless the load logic finds or selects a location; used only when
    ''' INVENTORY_REQUIRE_LOCATION is true.
    ''' </summary>
    Private ClientLocationID As Integer

#Region " Required processing procedure: After InitializeComponent() "
    'Windows will call Dispose() to request a component relinquish resources.
    'When this Sub procedure is called, it is an ideal opportunity to
    'de-allocate resources that this component is no longer using but has not
    'yet de-allocated.  The most common case would be to set the component's
    'internal variables to Null.
    'This procedure is not guaranteed to be called in all cases.  Do not
    'assume this procedure will be called, do not rely on it for important
    'processing.

#End Region
#End Region

    ''' <summary>
    ''' Advances the scan workflow: from the serial box it looks up the asset and moves focus to the
    ''' bin box, and from the bin box it validates the bin and saves.
    ''' </summary>
    Private Sub NextControl()
        If ctlActiveControl Is txtSerialNumber Then
            'asset query, go to whsLocation control
            LookupWHLocation()
            Try
                ' Any exception while loading the candidate bins is treated as a bad serial, and
                ' focus stays on the serial box.
                SetLocations(txtSerialNumber.Text)
            Catch ex As Exception
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Invalid Serial Number", MessageColor.Bad_RED)
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
                Exit Sub
            End Try
            txtWHSLocation.Focus()
            If BIN_MOVE_KEEP_TO_BIN Then
                ' Focusing the bin box sets ctlActiveControl through its GotFocus handler, so this
                ' recursive call takes the bin branch and submits the kept bin without a second
                ' Enter.
                NextControl()
            End If
        ElseIf ctlActiveControl Is txtWHSLocation Then
            'warehouse location query { no workun }
            If Not BinTextBox.PreValidateBin(txtWHSLocation) Then
                ' PreValidateBin rejected the bin text, so nothing is saved.
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Error - Check Bin", MessageColor.Bad_RED)
                txtWHSLocation.Focus()
                txtWHSLocation.SelectAll()
            Else
                ' An empty bin means taking the asset out of the warehouse, so it needs
                ' confirmation; SaveWHLocation then sends the empty string as the location.
                If txtWHSLocation.Text = "" Then
                    Dim mbrClearSerial As MsgBoxResult = _
                  MsgBox("Do you wish to remove this asset from the warehouse?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation)
                    If mbrClearSerial = MsgBoxResult.Yes Then
                        SaveWHLocation()
                        txtSerialNumber.SelectAll()
                        txtSerialNumber.Focus()
                    Else
                        txtWHSLocation.Focus()
                    End If

                Else
                    ' A non-empty bin must pass ValidateWHLocation against the bins loaded by
                    ' SetLocations; that call gets lblMessage so it can report a failure, and
                    ' nothing else happens here on failure.
                    If Common.ValidateWHLocation(txtWHSLocation, dsWHLocations, lblMessage) Then
                        SaveWHLocation()
                        txtSerialNumber.SelectAll()
                        txtSerialNumber.Focus()
                    End If
                End If
            End If
        End If
    End Sub
    ''' <summary>
    ''' Sends the move to the warehouse service and treats any non-empty returned string as an
    ''' error. On success it records the serial and resets the fields for the next scan.
    ''' </summary>
    Private Sub SaveWHLocation()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim strLocation As String = txtWHSLocation.Text
        Try
            Dim strError As String
            Dim iIndex As Integer

            strError = String.Empty
            ' When locations are required, the move is scoped by ClientLocationID.
            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                strError = oWarehouse.WarehouseMove_AssetSN2ToLocation(txtSerialNumber.Text, strLocation, ClientLocationID, String.Empty)
            Else
                strError = oWarehouse.WarehouseMove_AssetSN(txtSerialNumber.Text, strLocation)
            End If
            ' Nothing or "" means success; on error the serial stays in place and Finally restores
            ' the cursor.
            If Not strError Is Nothing AndAlso Not strError = "" Then

                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("ERROR:" & vbCrLf & strError, MessageColor.Bad_RED)

                Exit Sub
            End If

            'search for previous same serial number record, if so remove it
            iIndex = alAssets.BinarySearch(0, alAssets.Count, txtSerialNumber.Text.ToUpper, Comparer.Default)
            If iIndex < 0 Then
                'insert on ~ of search
                alAssets.Insert(Not (iIndex), txtSerialNumber.Text.ToUpper)
            End If
            ' Shows distinct serials, not the number of moves: moving the same asset twice still
            ' counts as 1.
            lblCount.Text = alAssets.Count
            SystemUtil.PlaySound(GOOD_SOUND)
            ' Built before the FROM label is cleared below.
            SetMessage("'" & txtSerialNumber.Text & "'" & vbCrLf & "Moved FROM " & lblFROMLocation.Text & vbCrLf & "TO: " & strLocation, MessageColor.Good_GREEN)
            txtSerialNumber.Text = ""
            ' Multi-move keeps the destination bin, the FROM label and the candidate list; only
            ' the serial is cleared.
            If chkMultiMove.Checked Then
                'dont' empty fields
            Else

                ' The keep-bin setting preserves the destination even when multi-move is off.
                If Not BIN_MOVE_KEEP_TO_BIN Then
                    txtWHSLocation.Text = ""
                End If
                lblFROMLocation.Text = ""
                ' The list is unbound before Items.Clear, because WinForms does not allow its
                ' items to be changed while a DataSource is set.
                lstWHOptions.DisplayMember = ""
                lstWHOptions.ValueMember = ""
                lstWHOptions.DataSource = Nothing
                lstWHOptions.Items.Clear()
            End If
            txtSerialNumber.Focus()
        Catch ex As Exception
            ' Unexpected failures are shown both in a message box and in the label, and focus goes
            ' back to the bin box for a retry.
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(Err.Description, MsgBoxStyle.Critical)
            SetMessage("ERROR" & vbCrLf & Err.Description, MessageColor.Bad_RED)

            txtWHSLocation.Focus()
            txtWHSLocation.SelectAll()
        Finally
            System.Windows.Forms.Cursor.Current = Cursors.Default
        End Try


    End Sub
    ''' <summary>
    ''' Any color other than Good_GREEN is shown in red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.GREEN
        Else
            lblMessage.ForeColor = modCommonVariables.LabelColor.RED
        End If
    End Sub

    ''' <summary>
    ''' Shows the WHName of the first returned row, or "N/A" when there are no rows or the name is
    ''' null.
    ''' </summary>
    Private Sub LookupWHLocation()
        System.Windows.Forms.Cursor.Current = Cursors.WaitCursor

        Try
            dsWH = oWarehouse.CurrentWHLocation(txtSerialNumber.Text)
            If dsWH.Tables(0).Rows.Count = 0 Then
                lblFROMLocation.Text = "N/A"
            Else
                If dsWH.Tables(0).Rows(0)("WHName") Is System.DBNull.Value Then

                    lblFROMLocation.Text = "N/A"
                Else

                    lblFROMLocation.Text = dsWH.Tables(0).Rows(0)("WHName")
                End If
            End If
        Catch ex As Exception
            ' Restored here so the message box does not appear over a wait cursor.
            System.Windows.Forms.Cursor.Current = Cursors.Default
            MsgBox(Err.Description)
            SetMessage(Err.Description, MessageColor.Bad_RED)

        End Try
        System.Windows.Forms.Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Loads the candidate bins for a serial into the options list, scoped to ClientLocationID when
    ''' locations are required. UserBinFilter then filters them on WHName.
    ''' </summary>
    Private Sub SetLocations(ByVal serialNumber As String)
        lstWHOptions.DisplayMember = "WHName"
        If Settings.GetAsBoolean("INVENTORY_REQUIRE_LOCATION", False) Then
            dsWHLocations = oSupport.GetPartLocationsBySerialNumberAndLocation(serialNumber, Me.ClientLocationID)
        Else
            dsWHLocations = oSupport.GetPartLocationsBySerialNumber(serialNumber)

        End If
        UserBinFilter.FilterDataTable(dsWHLocations.Tables(0), "WHName")
        lstWHOptions.DataSource = dsWHLocations.Tables(0)

        ' The list is hidden when no bins remain; otherwise nothing is selected, so no bin looks
        ' chosen.
        If lstWHOptions.Items.Count < 1 Then
            lstWHOptions.Visible = False
        Else
            lstWHOptions.Visible = True
            lstWHOptions.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Settles ClientLocationID and the bin filter, then applies the bin-related settings.
    ''' </summary>
    Private Sub frmWarehouseMove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SystemUtil.FormatWindow(Me)
        txtSerialNumber.Focus()
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            If Settings("ALLOW_CROSS_LOCATION_BIN_MOVE").ToLower = "true" Then
                ' The active user's LocationID is used when it is not null; otherwise
                ' ClientLocationID stays 0.
                If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is System.DBNull.Value Then _
                    Me.ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))

                ' With no location, the user picks a client and then one of that client's
                ' locations; cancelling either dialog leaves the id at 0.
                If Me.ClientLocationID <= 0 Then
                    Dim dlgClientSelect As New frmDynamicInput("To Client Select", "Select To Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                    dlgClientSelect.ShowDialog()
                    If dlgClientSelect.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dim dlgLocationSelect As New frmDynamicInput("To Location Select", "Select To Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                        dlgLocationSelect.ClientID = Convert.ToInt32(dlgClientSelect.DynamicInputValue)
                        dlgLocationSelect.ShowDialog()
                        If dlgLocationSelect.DialogResult = System.Windows.Forms.DialogResult.OK Then
                            Me.ClientLocationID = Convert.ToInt32(dlgLocationSelect.DynamicInputValue)

                        End If
                        dlgLocationSelect.Dispose()

                    End If
                    dlgClientSelect.Dispose()
                End If
                ' The bin filter is enabled only for a positive location id.
                If Me.ClientLocationID > 0 Then
                    UserBinFilter.Enable(Me.ClientLocationID)
                End If
            Else
                If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is System.DBNull.Value Then _
                Me.ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))

                ' Same selection as the cross-location branch; only the dialog captions differ.
                If Me.ClientLocationID <= 0 Then
                    Dim dlgClientSelect As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                    dlgClientSelect.ShowDialog()
                    If dlgClientSelect.DialogResult = System.Windows.Forms.DialogResult.OK Then
                        Dim dlgLocationSelect As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                        dlgLocationSelect.ClientID = Convert.ToInt32(dlgClientSelect.DynamicInputValue)
                        dlgLocationSelect.ShowDialog()
                        If dlgLocationSelect.DialogResult = System.Windows.Forms.DialogResult.OK Then
                            Me.ClientLocationID = Convert.ToInt32(dlgLocationSelect.DynamicInputValue)

                        End If
                        dlgLocationSelect.Dispose()

                    End If
                    dlgClientSelect.Dispose()
                End If
                If Me.ClientLocationID > 0 Then
                    UserBinFilter.Enable(Me.ClientLocationID)
                End If
            End If
        End If

        If Settings("ALLOW_CHILD_BIN_CREATE").ToLower <> "true" Then
            btnNewBin.Visible = False
        End If
        BIN_MOVE_KEEP_TO_BIN = Settings("BIN_MOVE_KEEP_TO_BIN").ToLower = "true"
        If BIN_MOVE_KEEP_TO_BIN Then
            ' Restores the bin remembered by the TextChanged handler, even from an earlier use of
            ' this form.
            txtWHSLocation.Text = Persistent_BinMove_ToBinName
        End If
    End Sub


    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Clicking the button takes focus and clears ctlActiveControl, so the bin step is chosen
        ' here explicitly.
        ctlActiveControl = txtWHSLocation
        NextControl()
    End Sub

    Private Sub lstWHOptions_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles lstWHOptions.GotFocus
        ' The options list is for display only: focus is sent back to the bin box.
        SystemUtil.PlaySound(BAD_SOUND)
        SetMessage("Scan a Bin", MessageColor.Bad_RED)
        txtWHSLocation.Focus()
    End Sub

    Private Sub txtSerialNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.GotFocus
        ctlActiveControl = txtSerialNumber

    End Sub

    Private Sub txtWHSLocation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWHSLocation.GotFocus
        ctlActiveControl = txtWHSLocation
    End Sub

    Private Sub txtSerialNumber_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.LostFocus
        ' Cleared so that NextControl does nothing when neither box has focus.
        ctlActiveControl = Nothing
    End Sub

    Private Sub txtWHSLocation_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWHSLocation.LostFocus
        ctlActiveControl = Nothing
    End Sub


    Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Handling Enter stops the character from reaching the box before the workflow
            ' advances.
            e.Handled = True
            NextControl()
        End If
    End Sub

    Private Sub txtWHSLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHSLocation.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            NextControl()
        End If
    End Sub

    ''' <summary>
    ''' Toggles a text view of the moved serials, listed in their sorted order; hiding it also
    ''' clears the text.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        If txtList.Visible Then
            txtList.Visible = False
            txtList.Text = ""
            txtSerialNumber.Focus()
            Exit Sub
        End If
        btnHideList.Visible = True
        txtList.Visible = True
        txtList.BringToFront()
        txtList.Focus()
        txtList.Text = ""
        Dim i As Integer
        For i = 0 To alAssets.Count - 1
            txtList.Text = txtList.Text + alAssets.Item(i) + vbCrLf

        Next

    End Sub

    Private Sub btnHideList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHideList.Click
        btnHideList.Visible = False
        ' txtList is visible while this button is shown, so the call takes the hide path.
        btnDetail_Click(Nothing, Nothing)
    End Sub

#Region " Interface Implementation "
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form key presses go to the shared handler, which can call back into FormEscape.
        SystemUtil.CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
#End Region

    Private Sub btnNewBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        Dim NewCreateChild As New frmCreateChildBin
        NewCreateChild.ShowDialog()
        ' frmCreateChildBin returns its bin through the shared sNewChildBinName, which is reset
        ' after use so a later dialog that creates nothing does not reuse an old name.
        If sNewChildBinName.Length > 0 Then
            txtWHSLocation.Text = sNewChildBinName
            sNewChildBinName = ""
        End If
    End Sub

    Private Sub txtWHSLocation_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWHSLocation.TextChanged
        ' Every edit, including the clear in SaveWHLocation, is copied to the shared value that
        ' Load reads back when the bin is kept.
        Persistent_BinMove_ToBinName = txtWHSLocation.Text
    End Sub
End Class
