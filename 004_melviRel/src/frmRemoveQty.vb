' Removes client inventory outside of any transaction, using three tabs: a quantity of a plain
' item from a bin, a serialized asset by its serial number, and a quantity of a lotted item by bin
' and lot. Settings read in Load decide whether the lots tab exists, whether a client location
' must be picked or is fixed by the active user's row, and whether a reason code is asked for.
' Enter key presses walk the user through the fields one at a time. Part validation sends the part
' to the tab that matches its type, and the bin check confirms the part is stocked in that bin.
' Remove repeats the part, bin and quantity checks before calling the support service, and every
' removal first goes through GetReasonCode so that ReasonCodeID and ReasonNotes travel with the
' service call.
Imports melviRel.WELMETEC_Client
Imports melviRel.WELMETEC_Parts
Imports melviRel.WELMETEC_Support
Imports melviRel.WELMETEC_Warehouse


''' <summary>
''' frmBaseInterface requires FormEscape, which here only closes the form; the working state lives
''' in the fields below and is reset in Load rather than in the constructor.
''' </summary>
Public Class frmRemoveQty
    Implements frmBaseInterface

    ''' <summary>
    ''' These are tab page positions in TabControl1. ClearMessage and SetMessage single out 0 and
    ''' TAB_ASSET, while SetLocationID and LoadLocationDropDown treat 0 as the item tab and send any
    ''' other value to the lots controls.
    ''' </summary>
    Const TAB_ITEM As Integer = 0
    Const TAB_ASSET As Integer = 1
    ''' <summary>
    ''' The lots page is the last page, so removing it at index 2 in Load or in ErrorLotsNotAllowed
    ''' leaves the item and asset indices unchanged.
    ''' </summary>
    Const TAB_LOTS As Integer = 2

    ''' <summary>
    ''' This is a top menu with only a Close button; the constructor hands it to PreFormatWindow.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Private oldPartID As Integer
    Private currentPartID As Integer

    ''' <summary>
    ''' The service proxies are taken from WS once per form instance and are shared by every
    ''' validation and removal call below.
    ''' </summary>
    Protected oClient As client_location = WS.Client()
    Protected oParts As parts = WS.Parts()
    Protected oSupport As support = WS.Support()
    Protected oWarehouse As warehouse = WS.Warehouse()

    'The word location has nothing to do with physical addresses.
    Protected bDisableLocationPick As Boolean
    Protected bLocationRequired As Boolean 'Need to know if client you are working with requires locations.
    ''' <summary>
    ''' This flag gates the client combos' SelectedIndexChanged handlers. Load keeps it False while
    ''' it binds the client lists and picks the start tab, so those bindings don't trigger
    ''' LoadLocationDropDown early, and then sets it True.
    ''' </summary>
    Protected bUpdateLocation As Boolean
    ''' <summary>
    ''' This is the location every removal is made against. Load resets it to -1 when locations are
    ''' required, and SetLocationID overwrites it only with a selected value other than -1. When
    ''' locations aren't required it keeps its default of 0 and is only handed to the bin lookup
    ''' form.
    ''' </summary>
    Protected LocationID As Integer
    Protected AllowLotRemove As Boolean 'Allow LOTS to be removed manually

    ''' <summary>
    ''' Nothing means the prompt hasn't run since Load. False means the prompt ran, or is showing,
    ''' and the user went on. True means the user answered No and the form is closing.
    ''' </summary>
    Protected CanceledOnPrompt As Nullable(Of Boolean) 'Used to determine if the security verification was cancelled or not.
    ''' <summary>
    ''' HideReasonCode and bRequireReasonCode are read once in Load, and together they decide
    ''' whether GetReasonCode shows its dialog.
    ''' </summary>
    Private HideReasonCode As Boolean
    ''' <summary>
    ''' ReasonCodeID and ReasonNotes hold the outputs of the last reason dialog and are passed to
    ''' every removal service call; Load starts them at -1 and an empty string.
    ''' </summary>
    Private ReasonCodeID As Integer
    Private ReasonNotes As String
    Private bRequireReasonCode As Boolean

    ''' <summary>
    ''' Builds the designer controls first, so that PreFormatWindow receives a form whose controls
    ''' exist; Load finishes the styling with FormatWindow.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        '   'This call is required by the Windows Form Designer.
        InitializeComponent()

        '   'Add any initialization after the InitializeComponent() call
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub


    ''' <summary>
    ''' Reads the feature settings, sets up the client and location area in one of three modes,
    ''' picks the starting tab, and then loads the locations once. The order matters:
    ''' bUpdateLocation becomes True only after all bindings and the tab selection are done. The
    ''' single LoadLocationDropDown call at the end therefore uses the final tab.
    ''' </summary>
    Private Sub frmRemoveQty_load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        ' Resetting to Nothing lets VerifyContinueToRemove ask again for this load.
        CanceledOnPrompt = Nothing
        ' Each flag is true only when its setting is "true" in any letter case; any other value,
        ' such as "yes", counts as false.
        bLocationRequired = (Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true")
        AllowLotRemove = (Settings("ALLOW_LOT_MANUAL_QTY_CHANGE").ToLower = "true")
        HideReasonCode = (Settings("REMOVE_HIDE_REASON_CODE").ToLower = "true")
        bRequireReasonCode = (Settings("REQUIRE_REMOVE_INVENTORY_REASON_CODE").ToLower = "true")
        ReasonCodeID = -1
        ReasonNotes = String.Empty

        ' Without manual lot removal, the lots page is dropped before anything can select it, so
        ' only the item and asset tabs remain.
        If Not AllowLotRemove Then
            TabControl1.TabPages.RemoveAt(TAB_LOTS)
        End If

        Cursor.Current = Cursors.WaitCursor

        If bLocationRequired = True Then
            LocationID = -1 'Reset the location.
            bDisableLocationPick = False

            ' A numeric LocationID on the active user's first row fixes the location, which hides
            ' the pickers and makes LoadLocationDropDown do nothing. A missing column or a
            ' non-numeric value leaves LocationID at -1, and the user picks the location.
            If dsACTIVE_USER.Tables(0).Columns.Contains("LocationID") AndAlso IsNumeric(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
                bDisableLocationPick = True
                LocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
            End If

            ' In the picking mode, both tabs' client combos are bound to the same table of clients
            ' that have a warehouse, and the read-only value labels are hidden in favour of the
            ' combos.
            If LocationID = -1 Then
                Dim myClients As DataSet = oClient.ClientsWithWH
                bUpdateLocation = False
                'Populate the combobox with clients that have a Warehouse (WH)
                cmbClient.DisplayMember = "ClientName"
                cmbClient.ValueMember = "ClientID"
                cmbClient.DataSource = myClients.Tables(0)
                'Populate the combobox with clients that have a Warehouse (WH)
                cmbClientLots.DisplayMember = "ClientName"
                cmbClientLots.ValueMember = "ClientID"
                cmbClientLots.DataSource = myClients.Tables(0)

                lblClientValue.Visible = False
                lblLocationValue.Visible = False
                lblClientValueLots.Visible = False
                lblLocationValueLots.Visible = False

                ' Focus set here can be replaced by the default-type block below, which selects
                ' the start tab and focuses its first field.
                If TabControl1.SelectedIndex = TAB_ITEM Then
                    cmbClient.Focus()
                Else
                    cmbClientLots.Focus()
                End If


            Else
                ' In the fixed mode, the labels on both tabs show the client name, looked up from
                ' the location, and the location name, and all four combos are hidden.
                lblClientValue.Text = oClient.ClientName(oClient.GetClientIDByLocationID(LocationID))
                lblLocationValue.Text = oWarehouse.GetLocationName(LocationID)
                lblClientValueLots.Text = lblClientValue.Text
                lblLocationValueLots.Text = lblLocationValue.Text

                cmbClient.Visible = False
                cmbLocation.Visible = False
                cmbClientLots.Visible = False
                cmbLocationLots.Visible = False

                If TabControl1.SelectedIndex = TAB_ITEM Then
                    cmbPartNumber.Focus()
                Else
                    cmbPartNumberLots.Focus()
                End If
            End If
        Else
            ' When locations aren't used, every client and location label and combo on both the
            ' item and lots tabs is hidden.
            lblClient.Visible = False
            lblClientValue.Visible = False
            lblLocation.Visible = False
            lblLocationValue.Visible = False
            cmbClient.Visible = False
            cmbLocation.Visible = False

            lblClientLots.Visible = False
            lblClientValueLots.Visible = False
            lblLocationLots.Visible = False
            lblLocationValueLots.Visible = False
            cmbClientLots.Visible = False
            cmbLocationLots.Visible = False


            If TabControl1.SelectedIndex = TAB_ITEM Then
                cmbPartNumber.Focus()
            Else
                cmbPartNumberLots.Focus()
            End If
        End If

        'Check the default type to see if we should use the quantity page.
        Dim sDefaultType As String = Convert.ToString(Settings("DEFAULT_ADD_REMOVE_INVENTORY_TYPE")).ToLower()
        ' A setting of "asset" opens the asset tab. "lots" opens the lots tab only when it exists,
        ' and the item tab otherwise. Any other value opens the item tab. Changing SelectedIndex
        ' also runs TabControl1_SelectedIndexChanged, which clears the messages and syncs the
        ' client and location combos.
        If sDefaultType = "asset" Then
            TabControl1.SelectedIndex = TAB_ASSET
            txtSN.Focus()
            txtSN.SelectAll()
        ElseIf sDefaultType = "lots" Then
            If AllowLotRemove Then
                TabControl1.SelectedIndex = TAB_LOTS
                cmbPartNumberLots.Focus()
            Else
                TabControl1.SelectedIndex = TAB_ITEM
                cmbPartNumber.Focus()
            End If
        Else
            TabControl1.SelectedIndex = TAB_ITEM
            cmbPartNumber.Focus()
        End If

        ' Cross-reference lookup is switched on for both part combos together, so that either tab
        ' resolves part numbers in the same way.
        If Settings("LOAD_PART_XREF").ToLower = "true" Then
            cmbPartNumber.bUseXrefs = True
            cmbPartNumberLots.bUseXrefs = True
        End If

        ' From here on the client change handlers are live. LoadLocationDropDown then fills the
        ' location lists for whichever tab is now selected, and it does nothing when locations are
        ' off or fixed.
        bUpdateLocation = True
        LoadLocationDropDown(TabControl1.SelectedIndex)
        ' Both lookup pictures get their image from DrawLookup.
        picBinLookup.Image = DrawLookup()
        picBinLookupLots.Image = DrawLookup()

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Asks once per load whether to go on, because removals made here aren't tied to a
    ''' transaction. It runs from the timer tick, and the HasValue check makes later ticks do
    ''' nothing once the question has been asked. If the setting is "false", CanceledOnPrompt stays
    ''' Nothing, so each tick re-reads the setting without prompting. Any other setting value
    ''' prompts.
    ''' </summary>
    Private Sub VerifyContinueToRemove()
        If Not CanceledOnPrompt.HasValue Then
            If Settings("VERIFY_CONTINUE_TO_REMOVE").ToLower <> "false" Then
                ' This is set before the MsgBox so that a timer tick arriving while the box is
                ' open sees a value and doesn't open a second prompt.
                CanceledOnPrompt = False

                If MsgBox("Inventory removed using this page is not tied to a transaction.  Are you sure you wish to continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                    ' Answering No disables the form and the Remove button before closing, so
                    ' nothing can be submitted in between.
                    CanceledOnPrompt = True
                    Me.Enabled = False
                    btnRemove.Enabled = False
                    Me.Close()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Reloads both location lists for the newly chosen client, but only after Load has turned on
    ''' bUpdateLocation.
    ''' </summary>
    Private Sub cmbClient_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbClient.SelectedIndexChanged
        If bUpdateLocation Then LoadLocationDropDown(TAB_ITEM)
    End Sub


    ''' <summary>
    ''' Picking a location in the item tab's combo updates LocationID right away; the 0 makes
    ''' SetLocationID read the item combo.
    ''' </summary>
    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor

        SetLocationID(0)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter commits the chosen location and moves on to the part number.
    ''' </summary>
    Private Sub cmbLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLocation.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            Cursor.Current = Cursors.WaitCursor
            e.Handled = True

            SetLocationID(0)

            cmbPartNumber.Focus()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Copies the chosen location into LocationID, from the item combo for TabIndex 0 or from the
    ''' lots combo for any other value. A SelectedValue of -1 leaves the previous LocationID in
    ''' place; for example, a LocationID of 12 stays 12 while the combo reports -1.
    ''' </summary>
    Private Sub SetLocationID(ByVal TabIndex As Integer)

        If TabIndex = TAB_ITEM Then
            If cmbLocation.SelectedValue <> -1 Then
                LocationID = cmbLocation.SelectedValue
            End If
        Else 'Lots Tab.
            If cmbLocationLots.SelectedValue <> -1 Then
                LocationID = cmbLocationLots.SelectedValue
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the part number validates the part for the item tab and routes the user to the
    ''' matching tab.
    ''' </summary>
    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor

            ValidatePart(TAB_ITEM)

            Cursor.Current = Cursors.Default
        End If

    End Sub

    ''' <summary>
    ''' Checks the part chosen on the item or lots tab and moves the user to the tab for its type. A
    ''' part is valid when its ID is above 0 and PartName is non-empty. The description label is
    ''' filled first and blanked if the lookup throws. Asset parts go to the serial number box, item
    ''' parts go to the bin box and enable Remove, and lot parts go to the lots bin box, or to
    ''' ErrorLotsNotAllowed when lots are off. Invalid parts play the bad sound and show a message
    ''' on the calling tab.
    ''' </summary>
    Private Sub ValidatePart(ByVal TabIndex As Integer)
        Dim iPartID As Integer = -1

        ' All three message labels are cleared, so a stale result from another tab doesn't stay on
        ' screen after the tab switches below.
        ClearMessage(TAB_ITEM)
        ClearMessage(TAB_ASSET)
        ClearMessage(TAB_LOTS)

        If TabIndex = TAB_ITEM Then
            iPartID = cmbPartNumber.SelectedValue
            Try
                lblDescription.Text = oParts.PartDescription(iPartID)
            Catch ex As Exception
                lblDescription.Text = ""
            End Try
        Else 'Lots Tab
            iPartID = cmbPartNumberLots.SelectedValue
            Try
                lblDescriptionLots.Text = oParts.PartDescription(iPartID)
            Catch ex As Exception
                lblDescriptionLots.Text = ""
            End Try
        End If

        If iPartID > 0 AndAlso Convert.ToString(oParts.PartName(iPartID)).Length > 0 Then
            Dim iPartType As WELMETEC_Parts.PartType = oParts.PartRequires(iPartID)
            If iPartType = WELMETEC_Parts.PartType.Asset Then
                TabControl1.SelectedIndex = TAB_ASSET
                txtSN.Focus()
                txtSN.SelectAll()
            ElseIf iPartType = WELMETEC_Parts.PartType.Item Then
                ' When the part was entered on the lots tab, its text is copied into the item
                ' combo, so the item tab shows the same part after the switch.
                If TabIndex = TAB_LOTS Then
                    cmbPartNumber.SetPartLookupBoxValue(cmbPartNumberLots.Text)
                End If
                TabControl1.SelectedIndex = TAB_ITEM
                txtBin.Focus()
                txtBin.SelectAll()
                btnRemove.Enabled = True
            Else 'Must be lot.
                If AllowLotRemove Then
                    ' The reverse copy applies here, so the lots tab shows the part typed on the
                    ' item tab.
                    If TabIndex = TAB_ITEM Then
                        cmbPartNumberLots.SetPartLookupBoxValue(cmbPartNumber.Text)
                    End If
                    TabControl1.SelectedIndex = TAB_LOTS
                    txtBinLots.Focus()
                    txtBinLots.SelectAll()
                Else
                    ErrorLotsNotAllowed(TabIndex)
                End If
            End If
        Else
            SystemUtil.PlaySound(BAD_SOUND)
            If TabIndex = TAB_ITEM Then
                SetMessage("Invalid Part", MessageColor.Bad_RED, TabIndex)
                cmbPartNumber.Focus()
            Else
                SetMessage("Invalid Part", MessageColor.Bad_RED, TabIndex)
                cmbPartNumberLots.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Performs the same check as ValidatePart without moving focus forward, and it is used before
    ''' the bin and lookup steps. It returns True only when the part is valid and its type matches
    ''' TabIndex; for example, an item part checked with TAB_ITEM passes. On a type mismatch it
    ''' selects the TabIndex tab and returns False without a message. With lots off, a lot part goes
    ''' through ErrorLotsNotAllowed. An invalid ID or an empty name shows "Invalid Part". bReturn
    ''' starts False, so every path that doesn't set it returns False.
    ''' </summary>
    Private Function partIsValid(ByVal TabIndex As Integer) As Boolean
        Dim iPartID As Integer = -1
        Dim bReturn As Boolean
        If TabIndex = TAB_ITEM Then
            iPartID = cmbPartNumber.SelectedValue
        Else 'Lots Tab
            iPartID = cmbPartNumberLots.SelectedValue
        End If

        If iPartID > 0 AndAlso Convert.ToString(oParts.PartName(iPartID)).Length > 0 Then
            Dim iPartType As WELMETEC_Parts.PartType = oParts.PartRequires(iPartID)
            If iPartType = WELMETEC_Parts.PartType.Asset Then

                ' An asset part passes only when TabIndex is TAB_ASSET.
                If TabIndex = TAB_ASSET Then
                    bReturn = True 'Good Part.
                Else
                    bReturn = False
                    TabControl1.SelectedIndex = TabIndex
                End If
            ElseIf iPartType = WELMETEC_Parts.PartType.Item Then
                If TabIndex = TAB_ITEM Then
                    bReturn = True 'Good Part.
                Else
                    bReturn = False
                    TabControl1.SelectedIndex = TabIndex
                End If
            Else 'Must be lot.
                If AllowLotRemove Then
                    If TabIndex = TAB_LOTS Then
                        bReturn = True 'Good Part.
                    Else
                        bReturn = False
                        TabControl1.SelectedIndex = TabIndex
                    End If
                Else
                    bReturn = False
                    ErrorLotsNotAllowed(TabIndex)
                End If
            End If
        Else
            SystemUtil.PlaySound(BAD_SOUND)
            If TabIndex = TAB_ITEM Then
                SetMessage("Invalid Part", MessageColor.Bad_RED, TabIndex)
                cmbPartNumber.Focus()
            Else
                SetMessage("Invalid Part", MessageColor.Bad_RED, TabIndex)
                cmbPartNumberLots.Focus()
            End If
        End If

        Return bReturn
    End Function

    ''' <summary>
    ''' Enter in the bin box runs the part and bin checks and moves to the quantity only when both
    ''' pass.
    ''' </summary>
    Private Sub txtBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBin.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor
            If isValidBin(TAB_ITEM) Then
                txtQty.Focus()
                txtQty.SelectAll()
            End If
            Cursor.Current = Cursors.Default
        End If
    End Sub

    'Returns true if the part is found AND it exists at the bin.
    Private Function isValidBin(ByVal TabIndex As Integer) As Boolean
        ' Runs partIsValid first, so a bin is never accepted for a part that doesn't belong on
        ' this tab; bValid stays False when the part check fails. With locations required, the bin
        ' is looked up inside LocationID, and then the part is looked up in that bin and location.
        ' Without locations, the bin must exist, its name must not be shared with another bin, and
        ' it must hold the part. Any failure, including a failed part check, puts focus back in
        ' the bin box.
        Dim bValid As Boolean
        Dim sBin As String = String.Empty
        Dim iPartID As Integer = -1

        If TabIndex = TAB_ITEM Then
            iPartID = cmbPartNumber.SelectedValue
            sBin = txtBin.Text
        Else 'Lots Tab
            iPartID = cmbPartNumberLots.SelectedValue
            sBin = txtBinLots.Text
        End If

        If partIsValid(TabIndex) Then

            If bLocationRequired Then
                'Validate the bin that we have.  The bin are unique up to the Location.
                If oWarehouse.WarehouseLocationInLocationExists(sBin, LocationID) = False Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage("Bin not found at the location!", MessageColor.Bad_RED, TabIndex)
                    bValid = False
                Else
                    If oParts.PartExistsAtWarehouseLocationByLocation(iPartID, sBin, LocationID) Then
                        ClearMessage(TabIndex)
                        bValid = True
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("The part is not found in the bin!", MessageColor.Bad_RED, TabIndex)
                        bValid = False
                    End If
                End If
            Else
                If oWarehouse.WarehouseLocationExists(sBin) = False Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage("Bin not found!", MessageColor.Bad_RED, TabIndex)
                    bValid = False
                Else
                    ' Without a location to narrow the search, a bin name must be unambiguous, so
                    ' a name that matches more than one bin is rejected before the part lookup.
                    If oWarehouse.duplicateWarehouseLocationsExist(sBin) Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Duplicate bin name!", MessageColor.Bad_RED, TabIndex)
                        bValid = False
                    Else
                        If oParts.PartExistsAtWarehouseLocation(iPartID, sBin) Then
                            ClearMessage(TabIndex)
                            bValid = True
                        Else
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage("The part is not found in the bin!", MessageColor.Bad_RED, TabIndex)
                            bValid = False
                        End If
                    End If
                End If
            End If
        End If

        If Not bValid Then
            If TabIndex = TAB_ITEM Then
                txtBin.Focus()
                txtBin.SelectAll()
            Else
                txtBinLots.Focus()
                txtBinLots.SelectAll()
            End If
        End If

        Return bValid
    End Function

    ''' <summary>
    ''' Enter in the quantity box submits the item removal; 0 is TAB_ITEM.
    ''' </summary>
    Private Sub txtQtySerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor
            Remove(0)
            Cursor.Current = Cursors.Default
        End If
    End Sub


    'Returns True if the quantity is valid.
    Private Function isValidQuantity(ByVal TabIndex As Integer) As Boolean
        ' Re-runs the bin check, and with it the part check, before reading the quantity, so
        ' submitting by button still validates every field. The quantity must be numeric and above
        ' zero: "2.5" passes, while "0", "-3" and "abc" fail. A bad quantity sends focus to the
        ' bin box. When the bin check fails, it has already set its own message and focus.
        Dim bValid As Boolean
        If isValidBin(TabIndex) Then
            'Make sure the Quantity is numeric
            Dim sQuantity As String = String.Empty
            If TabIndex = TAB_ITEM Then
                sQuantity = txtQty.Text
            Else
                sQuantity = txtQtyLots.Text
            End If

            If IsNumeric(sQuantity) = False OrElse CDbl(sQuantity) <= 0 Then
                bValid = False
                SetMessage("Invalid quantity!", MessageColor.Bad_RED, TabIndex)
                SystemUtil.PlaySound(BAD_SOUND)
                If TabIndex = TAB_ITEM Then
                    txtBin.Focus()
                    txtBin.SelectAll()
                Else
                    txtBinLots.Focus()
                    txtBinLots.SelectAll()
                End If
            Else
                bValid = True
                ClearMessage(TabIndex)
            End If
        End If
        Return bValid
    End Function

    ''' <summary>
    ''' Only checks that a serial number was entered; whether the serial exists is checked in
    ''' RemoveAsset.
    ''' </summary>
    Private Function isValidSerialNumber() As Boolean
        Dim iTabIndex As Integer = TAB_ASSET
        Dim bValid As Boolean
        If txtSN.Text.Length = 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            SetMessage("Invalid serial number!", MessageColor.Bad_RED, iTabIndex)
            txtSN.Focus()
            txtSN.SelectAll()
            bValid = False
        Else
            bValid = True
            ClearMessage(iTabIndex)
        End If

        Return bValid
    End Function

    ''' <summary>
    ''' The item tab's Remove button always submits for TAB_ITEM.
    ''' </summary>
    Private Sub btnRemove_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove.Click
        Cursor.Current = Cursors.WaitCursor
        Remove(TAB_ITEM)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Submits a removal once isValidQuantity passes. TAB_ITEM removes a plain quantity. Any other
    ''' TabIndex removes a lot quantity when lots are allowed, and otherwise reports that lots
    ''' aren't allowed. Each path asks GetReasonCode before any service call and stops with "User
    ''' Aborted" on cancel. The location-aware service calls, which take LocationID, are used when
    ''' bLocationRequired is set.
    ''' </summary>
    Private Sub Remove(ByVal TabIndex As Integer)
        If isValidQuantity(TabIndex) Then
            If TabIndex = TAB_ITEM Then

                Try
                    ' The part ID and quantity are converted implicitly to Double; the quantity
                    ' text has already passed IsNumeric in isValidQuantity, and the Catch shows
                    ' any exception message on the tab.
                    Dim iPartID As Double = cmbPartNumber.SelectedValue
                    Dim iQty As Double = txtQty.Text
                    ' This starts as True but is only read after one of the service calls has set
                    ' it, because a cancel exits first.
                    Dim bChangeSuccess As Boolean = True
                    If Not GetReasonCode() Then
                        SetMessage("User Aborted", MessageColor.Info_Black, TabIndex)
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    Else
                        If bLocationRequired Then
                            bChangeSuccess = oSupport.RemoveClientPartQTYFromLocation4(iPartID, txtBin.Text, LocationID, iQty, ReasonNotes, ReasonCodeID)
                        Else
                            bChangeSuccess = oSupport.RemoveClientPartQTY4(iPartID, txtBin.Text, iQty, ReasonNotes, ReasonCodeID)
                        End If
                    End If

                    If bChangeSuccess Then
                        ' The success message is singular only for exactly 1; for example, 1 gives
                        ' "The Item has been removed!", while 3 or 0.5 gives the plural.
                        If iQty = 1 Then
                            SystemUtil.PlaySound(GOOD_SOUND)
                            SetMessage("The Item has been removed!", MessageColor.Good_GREEN, TabIndex)
                        Else
                            SystemUtil.PlaySound(GOOD_SOUND)
                            SetMessage("The Items have been removed!", MessageColor.Good_GREEN, TabIndex)
                        End If
                        ' Clears the quantity and the part for the next entry; the bin text is
                        ' kept.
                        txtQty.Text = String.Empty
                        cmbPartNumber.Text = ""
                        cmbPartNumber.Focus()
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("An error occured and the items were not removed.", MessageColor.Bad_RED, TabIndex)
                    End If
                Catch ex As Exception
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage(ex.Message, MessageColor.Bad_RED, TabIndex)
                End Try

            ElseIf AllowLotRemove Then

                Try
                    ClearMessage(TabIndex)

                    ' The lot path reads the lots tab's own part, bin, lot number and quantity
                    ' fields.
                    Dim iPartID As Double = cmbPartNumberLots.SelectedValue
                    Dim sBin As String = txtBinLots.Text
                    Dim sLot As String = txtLotNumber.Text
                    Dim iQty As Double = txtQtyLots.Text
                    Dim sResult As String = String.Empty
                    If Not GetReasonCode() Then
                        SetMessage("User Aborted", MessageColor.Info_Black, TabIndex)
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    Else
                        If bLocationRequired Then
                            sResult = oSupport.RemoveClientLotQTYFromLocation4(iPartID, sBin, LocationID, sLot, iQty, ReasonNotes, ReasonCodeID)
                        Else
                            sResult = oSupport.RemoveClientLotQTY4(iPartID, sBin, sLot, iQty, ReasonNotes, ReasonCodeID)
                        End If
                    End If

                    ' The lot service reports success as a null or empty string; any other text is
                    ' the error, which is shown as returned.
                    If String.IsNullOrEmpty(sResult) Then 'Success.
                        If iQty = 1 Then
                            SystemUtil.PlaySound(GOOD_SOUND)
                            SetMessage("Lotted Item has been removed!", MessageColor.Good_GREEN, TabIndex)
                        Else
                            SystemUtil.PlaySound(GOOD_SOUND)
                            SetMessage("Lotted Items have been removed!", MessageColor.Good_GREEN, TabIndex)
                        End If
                        ' Only the quantity is cleared, so the part, bin and lot number stay in
                        ' place for repeated removals from the same lot.
                        txtQtyLots.Text = String.Empty
                        cmbPartNumberLots.Focus()
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(sResult, MessageColor.Bad_RED, TabIndex)
                    End If
                Catch ex As Exception
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage(ex.Message, MessageColor.Bad_RED, TabIndex)
                End Try
            Else
                ErrorLotsNotAllowed(TabIndex)
            End If
        End If
    End Sub

    ''' <summary>
    ''' TabIndex 0 and 1 map to the item and asset labels; any other value, normally TAB_LOTS,
    ''' clears the lots label.
    ''' </summary>
    Private Sub ClearMessage(ByVal TabIndex As Integer)
        If TabIndex = TAB_ITEM Then
            lblMessage.Text = String.Empty
        ElseIf TabIndex = TAB_ASSET Then
            lblMessage2.Text = String.Empty
        Else
            lblMessageLots.Text = String.Empty
        End If
    End Sub

    ''' <summary>
    ''' Only Good_GREEN shows green; every other MessageColor, including Info_Black used for "User
    ''' Aborted", shows red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor, ByVal TabIndex As Integer)
        If TabIndex = TAB_ITEM Then
            lblMessage.Text = strMessage
            If iColor = MessageColor.Good_GREEN Then
                lblMessage.ForeColor = LabelColor.GREEN
            Else
                lblMessage.ForeColor = LabelColor.RED
            End If
        ElseIf TabIndex = TAB_ASSET Then
            lblMessage2.Text = strMessage
            If iColor = MessageColor.Good_GREEN Then
                lblMessage2.ForeColor = LabelColor.GREEN
            Else
                lblMessage2.ForeColor = LabelColor.RED
            End If
        Else
            lblMessageLots.Text = strMessage
            If iColor = MessageColor.Good_GREEN Then
                lblMessageLots.ForeColor = LabelColor.GREEN
            Else
                lblMessageLots.ForeColor = LabelColor.RED
            End If
        End If
    End Sub

    ''' <summary>
    ''' Opens the bin lookup for the item tab's part, but only when its SelectedValue is numeric and
    ''' partIsValid accepts it for TAB_ITEM. The lookup form is shown modeless with the part,
    ''' LocationID and the bin box to refocus. A RETURN_BIN_NAME setting of "true" sets its
    ''' constructor flag.
    ''' </summary>
    Private Sub picBinLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBinLookup.Click
        'Show the form.
        Dim sPartID As String = Convert.ToString(cmbPartNumber.SelectedValue)
        If IsNumeric(sPartID) AndAlso partIsValid(TAB_ITEM) Then
            Dim UseBinName As Boolean = False
            If Settings("RETURN_BIN_NAME").ToLower = "true" Then
                UseBinName = True
            End If

            Dim frm As New frmLookupItem(UseBinName)
            frm.partID = sPartID
            frm.ClientLocationID = LocationID
            frm.ctlReturnFocus = txtBin 'Set the focus back to the Bin.
            frm.Show()
        End If
    End Sub

    'Added to support location in a warehouse.
    Private Sub LoadLocationDropDown(ByVal TabIndex As Integer)

        ' Runs only when locations are required and not fixed by the user row. It reads the client
        ' from the item combo for TabIndex 0, or from the lots combo otherwise, fetches that
        ' client's locations, and binds the same table to both location combos so that both tabs
        ' list the same locations. A client combo with no selection (-1) loads nothing.
        If bLocationRequired AndAlso bDisableLocationPick = False Then
            Cursor.Current = Cursors.WaitCursor

            If TabIndex = TAB_ITEM Then
                If cmbClient.SelectedIndex <> -1 Then 'The drop down hasn't been set up yet.
                    Dim myLocations As DataSet = oClient.LocationList(cmbClient.SelectedValue)
                    cmbLocation.DisplayMember = "LocationName"
                    cmbLocation.ValueMember = "LocationID"
                    cmbLocation.DataSource = myLocations.Tables(0)
                    'Populate the 2nd tab.
                    cmbLocationLots.DisplayMember = "LocationName"
                    cmbLocationLots.ValueMember = "LocationID"
                    cmbLocationLots.DataSource = myLocations.Tables(0)
                End If
            Else
                If cmbClientLots.SelectedIndex <> -1 Then 'The drop down hasn't been set up yet.
                    Dim myLocations As DataSet = oClient.LocationList(cmbClientLots.SelectedValue)
                    cmbLocation.DisplayMember = "LocationName"
                    cmbLocation.ValueMember = "LocationID"
                    cmbLocation.DataSource = myLocations.Tables(0)
                    'Populate the 2nd tab.
                    cmbLocationLots.DisplayMember = "LocationName"
                    cmbLocationLots.ValueMember = "LocationID"
                    cmbLocationLots.DataSource = myLocations.Tables(0)
                End If
            End If

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Each tick of this timer runs the continue prompt; VerifyContinueToRemove itself makes sure
    ''' the question is asked at most once per load.
    ''' </summary>
    Private Sub tmrVerifyContinueToRemove_Tick(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles tmrVerifyContinueToRemove.Tick
        VerifyContinueToRemove()
    End Sub

    Private Sub TabPage2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabPage2.Click

    End Sub

    ''' <summary>
    ''' Enter in the serial number box removes that asset at once.
    ''' </summary>
    Private Sub txtSN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSN.KeyPress
        If e.KeyChar = Chr(13) Then
            Cursor.Current = Cursors.WaitCursor
            e.Handled = True

            RemoveAsset()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The asset tab's Remove button takes the same path as Enter in the serial box.
    ''' </summary>
    Private Sub btnRemove2_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove2.Click
        Cursor.Current = Cursors.WaitCursor
        RemoveAsset()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Removes one serialized asset. The serial must be non-empty, GetAssetIDBySerialNumber must
    ''' give an ID above 0, and the reason dialog must return OK; only then does
    ''' RemoveClientAssetFromWarehouse4 run. No bin or location check happens on this path. On
    ''' success the serial box is cleared for the next scan.
    ''' </summary>
    Private Sub RemoveAsset()
        If isValidSerialNumber() Then
            Dim iTabIndex As Integer = TAB_ASSET
            ' CInt converts whatever the service returns; a result of 0 or below is treated as an
            ' unknown serial number.
            Dim iAssetID As Integer = CInt(oSupport.GetAssetIDBySerialNumber(txtSN.Text))

            'We need the AssetID for the RemoveClientAsset function.
            If iAssetID <= 0 Then
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Invalid Serial Number!", MessageColor.Bad_RED, iTabIndex)
            Else
                If Not GetReasonCode() Then
                    SetMessage("User Aborted", MessageColor.Info_Black, iTabIndex)
                    SystemUtil.PlaySound(BAD_SOUND)
                    Exit Sub
                Else
                    If oSupport.RemoveClientAssetFromWarehouse4(iAssetID, ReasonNotes, ReasonCodeID) Then
                        SystemUtil.PlaySound(GOOD_SOUND)
                        SetMessage("Asset has been removed!", MessageColor.Good_GREEN, iTabIndex)
                        txtSN.Text = ""
                        txtSN.Focus()
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("An error occured and the asset was not removed.", MessageColor.Bad_RED, iTabIndex)
                    End If
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter loads locations for the item tab's client whatever the state of bUpdateLocation, and
    ''' then moves to the location combo.
    ''' </summary>
    Private Sub cmbClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbClient.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            LoadLocationDropDown(TAB_ITEM)
            cmbLocation.Focus()
        End If

    End Sub


    ''' <summary>
    ''' Switching tabs clears every message and entry field, then copies the client and location
    ''' from the other set of combos. Moving to the item tab copies from the lots combos, and moving
    ''' to the asset or lots tab copies from the item combos. The client is copied before the
    ''' location because a client change can reload the location lists, and the location value must
    ''' be selected from the new list.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ClearMessage(TAB_ITEM)
        ClearMessage(TAB_ASSET)
        ClearMessage(TAB_LOTS)
        txtQty.Text = String.Empty
        txtQtyLots.Text = String.Empty
        txtSN.Text = String.Empty

        If TabControl1.SelectedIndex = TAB_ITEM Then
            cmbClient.SelectedValue = cmbClientLots.SelectedValue
            cmbLocation.SelectedValue = cmbLocationLots.SelectedValue
        Else
            cmbClientLots.SelectedValue = cmbClient.SelectedValue
            cmbLocationLots.SelectedValue = cmbLocation.SelectedValue
        End If
    End Sub

    ''' <summary>
    ''' Key presses on the form are passed to SystemUtil.CallFormKeyDown.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Closes the form, as frmBaseInterface requires.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter on the lots part number validates the part for the lots tab, which may send the user
    ''' to another tab.
    ''' </summary>
    Private Sub cmbPartNumberLots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumberLots.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor

            ValidatePart(TAB_LOTS)

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Enter in the lots bin box runs the part and bin checks, then moves on to the lot number.
    ''' </summary>
    Private Sub txtBinLots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBinLots.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor
            If isValidBin(TAB_LOTS) Then
                txtLotNumber.Focus()
                txtLotNumber.SelectAll()
            End If
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' The lot number isn't checked here; it is only sent to the removal service, which reports
    ''' problems through its result text.
    ''' </summary>
    Private Sub txtLotNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLotNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor
            txtQtyLots.Focus()
            txtQtyLots.SelectAll()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Enter in the lots quantity box submits the lot removal.
    ''' </summary>
    Private Sub txtQtyLots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtyLots.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            Cursor.Current = Cursors.WaitCursor
            Remove(TAB_LOTS)
            Cursor.Current = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' Handles a lot-tracked part when manual lot removal is off. It returns to the item tab,
    ''' removes the lots page if it is still present, refocuses the part number, and disables Remove
    ''' so the lot part can't be submitted as an item. The explanation is shown only when the part
    ''' ID differs from oldPartID.
    ''' </summary>
    Private Sub ErrorLotsNotAllowed(ByVal TabIndex As Integer)
        Dim iPartID As Integer = -1

        If TabIndex = TAB_ITEM Then
            iPartID = cmbPartNumber.SelectedValue
        Else
            iPartID = cmbPartNumberLots.SelectedValue
        End If

        'Go back to the first page and show a message that lot tracking isn't allowed here.
        TabControl1.SelectedIndex = TAB_ITEM
        ' A count of 3 means the lots page still exists, so RemoveAt runs only while that page is
        ' there.
        If TabControl1.TabPages.Count = 3 Then
            TabControl1.TabPages.RemoveAt(TAB_LOTS)
        End If
        If oldPartID <> iPartID Then
            SetMessage("The selected part is set to Requires Lot. Lots must be received through a receiving transaction for traceability. Action Canceled.", MessageColor.Bad_RED, TAB_ITEM)
        End If
        cmbPartNumber.Focus()
        btnRemove.Enabled = False
    End Sub

    ''' <summary>
    ''' Enter loads locations for the lots tab's client; any non-zero TabIndex, here 1, takes the
    ''' lots branch of LoadLocationDropDown.
    ''' </summary>
    Private Sub cmbClientLots_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbClientLots.KeyPress
        If e.KeyChar = Chr(13) Then
            e.Handled = True
            LoadLocationDropDown(1)
            cmbLocationLots.Focus()
        End If
    End Sub

    Private Sub cmbClientLots_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClientLots.SelectedIndexChanged
        ' The same bUpdateLocation gate as the item client combo applies, so lists aren't loaded
        ' while Load is still binding.
        If bUpdateLocation Then LoadLocationDropDown(1)
    End Sub

    ''' <summary>
    ''' Enter commits the lots location, since SetLocationID reads the lots combo for 2, and moves
    ''' to the lots part number.
    ''' </summary>
    Private Sub cmbLocationLots_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLocationLots.KeyPress
        If e.KeyChar = Chr(13) Then
            Cursor.Current = Cursors.WaitCursor
            e.Handled = True

            SetLocationID(2)

            cmbPartNumberLots.Focus()

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Picking a location on the lots tab updates LocationID right away.
    ''' </summary>
    Private Sub cmbLocationLots_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocationLots.SelectedIndexChanged
        Cursor.Current = Cursors.WaitCursor

        SetLocationID(2)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' This is the lots tab version of the bin lookup; it requires partIsValid to accept the part
    ''' for TAB_LOTS and returns focus to the lots bin box.
    ''' </summary>
    Private Sub picBinLookupLots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picBinLookupLots.Click
        Dim sPartID As String = Convert.ToString(cmbPartNumberLots.SelectedValue)
        If IsNumeric(sPartID) AndAlso partIsValid(TAB_LOTS) Then
            Dim UseBinName As Boolean = False
            If Settings("RETURN_BIN_NAME").ToLower = "true" Then
                UseBinName = True
            End If
            Dim frm As New frmLookupItem(UseBinName)
            frm.partID = sPartID
            frm.ClientLocationID = LocationID
            frm.ctlReturnFocus = txtBinLots 'Set the focus back to the Bin.
            frm.Show()
        End If
    End Sub

    ''' <summary>
    ''' The lots tab's Remove button always submits for TAB_LOTS.
    ''' </summary>
    Private Sub btnRemove3_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnRemove3.Click
        Cursor.Current = Cursors.WaitCursor
        Remove(TAB_LOTS)
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Opens the unit-of-measure calculator modally for the item part. The result comes back
    ''' through the shared dUOM_Qty, and only a value above 0 replaces the quantity text. Resetting
    ''' dUOM_Qty to -1 afterwards keeps an old result from filling the box when the calculator is
    ''' later closed without a new one.
    ''' </summary>
    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        'Open the UoM form.
        Dim frmUoM As New frmUoMCalc(cmbPartNumber.Text, Nothing, -1, frmUoMCalc.UoMActions.RemInv)

        'Show as a modal.
        frmUoM.ShowDialog()

        'If the returned value is greater than 0, update the form.
        If dUOM_Qty > 0 Then
            txtQty.Text = dUOM_Qty.ToString
        End If


        'Set the global to -1
        dUOM_Qty = -1

        txtQty.Focus()

    End Sub

    ''' <summary>
    ''' Works the same way as btnUoM_Click, but takes the lots part and fills the lots quantity box.
    ''' </summary>
    Private Sub btnUoMLots_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoMLots.Click
        'Open the UoM form.
        Dim frmUoM As New frmUoMCalc(cmbPartNumberLots.Text, Nothing, -1, frmUoMCalc.UoMActions.RemInv)

        'Show as a modal.
        frmUoM.ShowDialog()

        'If the returned value is greater than 0, update the form.
        If dUOM_Qty > 0 Then
            txtQtyLots.Text = dUOM_Qty.ToString
        End If


        'Set the global to -1
        dUOM_Qty = -1

        txtQtyLots.Focus()

    End Sub

    ''' <summary>
    ''' Returns True when the removal may go on. When the reason is hidden and not required, the
    ''' dialog is skipped, and because both settings are read only in Load, ReasonCodeID and
    ''' ReasonNotes then stay at -1 and empty for the life of the form. Otherwise the dialog's
    ''' outputs are copied even on cancel, but callers stop on any result other than OK, so
    ''' cancelled values aren't sent.
    ''' </summary>
    Protected Function GetReasonCode() As Boolean
        'If we are hiding and not requiring the reason code, then bypass this.
        If HideReasonCode AndAlso Not bRequireReasonCode Then
            Return True
        End If
        Dim oFrmReasonCode As New frmReasonCode("Remove Client Inventory", bRequireReasonCode)
        Dim drResp As DialogResult = oFrmReasonCode.ShowDialog()
        ' The outputs are read before Dispose, and the dialog object isn't used after it.
        ReasonCodeID = oFrmReasonCode.Output_ReasonCodeID
        ReasonNotes = oFrmReasonCode.Output_ReasonNotes
        oFrmReasonCode.Dispose()

        'Pass the response out.
        Return drResp = DialogResult.OK
    End Function
End Class
