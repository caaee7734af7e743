' A stock-move screen: the user enters a part number, a source bin, a destination bin and a
' quantity, and the warehouse web service then moves that quantity between the bins. Settings read
' at load decide several things: whether moves are tied to a client location, whether part lookup
' and child-bin creation are offered, whether bins must be scanned, and whether the from and to
' bins are kept between moves. NextControl is the single step routine. Enter keys and buttons set
' ctlActiveControl and call it, and the focus handlers keep ctlActiveControl current. Pressing
' Enter in the part field loads candidate bins into dsWHLocations and lstWHOptions, and the save
' step checks txtTO against that data.
Imports CustomObjects
Imports agsXMPP

Public Class frmPartMove
    Implements frmBaseInterface

    ''' <summary>
    ''' Only a Close button is offered; the constructor hands this menu to PreFormatWindow so it is
    ''' laid out with the form.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    ''' <summary>
    ''' These three flags are filled once in Load from settings and are not re-read while the form
    ''' is open.
    ''' </summary>
    Dim BIN_MOVE_KEEP_FROM_BIN As Boolean
    Dim BIN_MOVE_KEEP_TO_BIN As Boolean
    Dim BINMOVE_REQUIRE_SCAN As Boolean
    Private strScanResult As String
    ''' <summary>
    ''' Set by SetLocations each time a part is entered and read by the save step; it is Nothing
    ''' until the first part has been entered.
    ''' </summary>
    Private dsWHLocations As DataSet
    Private oSupport As WELMETEC_Support.support = WS.Support()
    Private oWarehouse As WELMETEC_Warehouse.warehouse = WS.Warehouse()
    ''' <summary>
    ''' Stays 0 unless INVENTORY_REQUIRE_LOCATION is on and a location is found or chosen; it feeds
    ''' the location-aware queries and moves.
    ''' </summary>
    Private ClientLocationID As Integer

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmPartMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)

        picLookup.Image = Common.DrawLookup()

        ' Settings are compared after ToLower, so "True" and "TRUE" also switch the feature on.
        If Settings.Item("BINMOVE_PART_LOOKUP").ToLower = "true" Then
            picPartLookup.Visible = True

            picPartLookup.Image = Common.DrawLookup()
            picPartLookup.BringToFront()
            ' The combo is narrowed by 24 pixels so the lookup icon brought to front does not
            ' cover its text.
            cmbPN.Width = cmbPN.Width - 24
        End If

        picLookup.Image = Common.DrawLookup()

        If Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            ''Location
            '//if we don't have a location then select one before placing call to WS
            If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value Then
                ' The user's own location comes from the first row of the active user data; a
                ' DBNull leaves the ID at 0.
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
            End If
            ' With no location, the user picks a client and then a location within that client;
            ' cancelling either dialog leaves the ID at 0.
            If ClientLocationID <= 0 Then
                Dim NewDynamicInput As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                NewDynamicInput.ShowDialog()
                If NewDynamicInput.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim NewDynamicInput2 As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    NewDynamicInput2.ClientID = Convert.ToInt32(NewDynamicInput.DynamicInputValue)
                    NewDynamicInput2.ShowDialog()
                    If NewDynamicInput2.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(NewDynamicInput2.DynamicInputValue)
                    End If
                    NewDynamicInput2.Dispose()
                End If
                NewDynamicInput.Dispose()
            End If

            ' The bin filter is enabled only for a positive ID; a cancelled choice still lets the
            ' form open with ID 0.
            If ClientLocationID > 0 Then
                UserBinFilter.Enable(ClientLocationID)
            End If
        End If
        '//This switch truns off the ability to make a new child bin
        If Settings("ALLOW_CHILD_BIN_CREATE").ToLower <> "true" Then
            btnNewBin.Visible = False
        End If
        '//check the config settings to see if this welmetec instance should load part xrefs
        If Settings("LOAD_PART_XREF").ToLower = "true" Then
            cmbPN.bUseXrefs = True
        End If

        BIN_MOVE_KEEP_FROM_BIN = Settings.Item("BIN_MOVE_KEEP_FROM_BIN").ToLower = "true"
        BIN_MOVE_KEEP_TO_BIN = Settings.Item("BIN_MOVE_KEEP_TO_BIN").ToLower = "true"
        BINMOVE_REQUIRE_SCAN = Settings.Item("BINMOVE_REQUIRE_SCAN").ToLower = "true"

        If BINMOVE_REQUIRE_SCAN Then
            ' In scan-only mode the part lookup icon is hidden so parts cannot be picked by hand.
            cmbPN.SetScanOnly()
            picPartLookup.Hide()
        End If

        If BIN_MOVE_KEEP_FROM_BIN = True Then
            ' Restores the bin text from the last time this form was open; the TextChanged
            ' handlers keep the shared values updated.
            txtFrom.Text = Persistent_BinMove_FromBinName
        End If

        If BIN_MOVE_KEEP_TO_BIN = True Then
            txtTO.Text = Persistent_BinMove_ToBinName
        End If

        ' cmbPN is the part entry, so the plain text box stays hidden.
        txtPN.Hide()
        cmbPN.Focus()
    End Sub

    Private Sub NextControl()
        Dim iIndex As Integer = Me.Controls.IndexOf(ctlActiveControl)

        ' Focus moves part, then from, then to, then quantity; only the quantity step validates
        ' and performs the move.
        If ctlActiveControl Is Me.cmbPN Then
            'load valid options for WH destination
            SetLocations(cmbPN.Text)
            txtFrom.Focus()
        ElseIf ctlActiveControl Is Me.txtFrom Then
            txtTO.Focus()
        ElseIf ctlActiveControl Is Me.txtTO Then
            txtQTY.Focus()
        ElseIf ctlActiveControl Is Me.txtQTY Then
            '\\trim out any qtyCharsRemove specified in Near Linx that might be included with the QTY field
            If String.IsNullOrEmpty(Common.qtyCharsRemove) = False Then
                ' Removes every occurrence of the configured text, e.g. with "EA" configured,
                ' "12EA" becomes "12".
                txtQTY.Text = txtQTY.Text.Replace(Common.qtyCharsRemove, String.Empty)
            End If

            '//make sure we have a valid data entry for QTY first, it must be a number
            If IsNumeric(txtQTY.Text) = False Then
                MsgBox("Quantity needs to be a number.", MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
                txtQTY.Focus()
                txtQTY.SelectAll()
            Else
                ' The part is checked only after the quantity is numeric; on failure focus returns
                ' to the part field and the other fields keep their text.
                If cmbPN.Valid = False Then
                    SetMessage("You must select a part number.", MessageColor.Bad_RED)
                    SystemUtil.PlaySound(BAD_SOUND)

                    cmbPN.Focus()
                    Return
                End If

                Cursor.Current = Cursors.WaitCursor
                Try
                    'check if the whlocation exsists or not -- if not then ask to create it
                    If Common.ValidateWHLocation(txtTO, dsWHLocations, lblMessage) Then
                        'create the location and move part QTY
                        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                            '//move into location
                            oWarehouse.MovePartQTY2AtLocation(cmbPN.Text, txtFrom.Text, txtTO.Text, ClientLocationID, txtQTY.Text, String.Empty)
                        Else
                            'move items
                            oWarehouse.MovePartQTY(cmbPN.Text, txtFrom.Text, txtTO.Text, txtQTY.Text)

                        End If


                        ' The message is built before the fields are cleared so it still shows
                        ' what was moved.
                        SetMessage("Saved... " + txtQTY.Text + " of " + cmbPN.Text + " TO: " + txtTO.Text, MessageColor.Good_GREEN)
                        SystemUtil.PlaySound(GOOD_SOUND)
                        ' The part and quantity are always cleared, but the bins are kept when
                        ' their flag is on, so repeated moves between the same bins need only part
                        ' and quantity.
                        cmbPN.Text = ""
                        If BIN_MOVE_KEEP_FROM_BIN = False Then
                            txtFrom.Text = ""
                        End If
                        If BIN_MOVE_KEEP_TO_BIN = False Then
                            txtTO.Text = ""
                        End If
                        txtQTY.Text = ""
                        ' The list is unbound before Items.Clear, because a ListBox throws when
                        ' Items is changed while DataSource is set.
                        lstWHOptions.DisplayMember = ""
                        lstWHOptions.ValueMember = ""
                        lstWHOptions.DataSource = Nothing
                        lstWHOptions.Items.Clear()
                        lstWHOptions.Visible = False
                        cmbPN.Focus()

                        Cursor.Current = Cursors.Default
                    End If
                Catch ex As Exception
                    ' The failure is shown both as a dialog with the error number and on the
                    ' label; the fields keep their text so the move can be retried.
                    Cursor.Current = Cursors.Default
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox(Err.Number & "=" & Err.Description)
                    SetMessage(Err.Description, MessageColor.Bad_RED)
                End Try
                ' Reached on success, on validation failure and after the Catch, so the wait
                ' cursor never stays on.
                Cursor.Current = Cursors.Default
            End If
        End If
    End Sub


    ''' <summary>
    ''' Any colour other than Good_GREEN shows red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        '//Set message
        lblMessage.Text = strMessage

        '//Good message
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
        Else
            lblMessage.ForeColor = LabelColor.RED
        End If
    End Sub


    ''' <summary>
    ''' Two settings select one of four queries; e.g. with location required and bin-type quantity
    ''' on, the part's bins are fetched by bin type quantity and ClientLocationID. The first table
    ''' is bound to the list, which is hidden when empty.
    ''' </summary>
    Private Sub SetLocations(ByVal partNumber As String)
        ' DisplayMember is set before binding so each row shows its WHName.
        lstWHOptions.DisplayMember = "WHName"
        If Settings.GetAsBoolean("INVENTORY_REQUIRE_LOCATION", False) Then
            If Settings.Item("PUT_AWAY_USE_BIN_TYPE_QTY").ToLower = "true" Then
                dsWHLocations = oSupport.GetPartLocationsByPartNumberBinTypeQtyAndLocation(partNumber, Me.ClientLocationID)
            Else
                dsWHLocations = oSupport.GetPartLocationsByPartNumberAndLocationID(partNumber, Me.ClientLocationID)
            End If
        Else
            If Settings.Item("PUT_AWAY_USE_BIN_TYPE_QTY").ToLower = "true" Then
                dsWHLocations = oSupport.GetPartLocationsByPartNumberBinTypeQty(partNumber)
            Else
                dsWHLocations = oSupport.GetPartLocationsByPartNumber(partNumber)
            End If
        End If
        lstWHOptions.DataSource = dsWHLocations.Tables(0)

        If lstWHOptions.Items.Count < 1 Then
            lstWHOptions.Visible = False
        Else
            lstWHOptions.Visible = True
            ' No row is preselected, so the list only shows choices and does not fill txtTO.
            lstWHOptions.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' With no bin list, the result is whether the warehouse service knows txtTO. Otherwise txtTO
    ''' must exactly match a listed WHName, or the user may override. The filter is cleared before
    ''' each return because the bound list shows the same DefaultView and would otherwise lose rows.
    ''' </summary>
    Private Function ValidateNewWHLocation() As Boolean
        Dim filterView As New DataView
        Dim vbRes As MsgBoxResult

        If lstWHOptions.Items.Count < 1 Then
            '//we have no drop down match of locations
            Return oWarehouse.WarehouseLocationExists(txtTO.Text)
        Else
            '//The list box is filled ensure that we have a valid selction
            filterView = dsWHLocations.Tables(0).DefaultView
            ' Single quotes are doubled for the filter expression, e.g. A'1 becomes WHName='A''1'.
            filterView.RowFilter = "WHName='" + txtTO.Text.Replace("'", "''") + "'"
            If filterView.Count > 0 Then
                filterView.RowFilter = ""
                Return True
            Else
                vbRes = MsgBox("Invalid Bin. Override?", MsgBoxStyle.YesNo)
                If vbRes = MsgBoxResult.Yes Then
                    filterView.RowFilter = ""
                    Return True
                End If

                lblMessage.Text = "Invalid Part Bin"
                filterView.RowFilter = ""
                Return False
            End If
        End If
    End Function

    ''' <summary>
    ''' Set by each field's GotFocus and cleared by LostFocus; the button handlers set it again
    ''' because clicking a button moves focus away and clears it.
    ''' </summary>
    Private ctlActiveControl As Control
    Private Sub cmbPN_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPN.GotFocus
        ctlActiveControl = cmbPN
    End Sub
    Private Sub cmbPN_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPN.LostFocus
        Dim oPart As WELMETEC_Parts.parts = WS.Parts()

        ctlActiveControl = Nothing
    End Sub
    Private Sub txtQTY_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQTY.GotFocus
        ctlActiveControl = txtQTY
    End Sub
    Private Sub txtQTY_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtQTY.LostFocus
        ctlActiveControl = Nothing
    End Sub

    Private Sub txtTO_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTO.GotFocus
        ctlActiveControl = txtTO
    End Sub
    Private Sub txtTO_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTO.LostFocus
        ctlActiveControl = Nothing
    End Sub
    Private Sub txtFrom_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrom.GotFocus
        ctlActiveControl = txtFrom
    End Sub
    Private Sub txtFrom_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrom.LostFocus
        ctlActiveControl = Nothing
    End Sub
    Private Sub btnPN_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ctlActiveControl = cmbPN
        NextControl()
    End Sub
    Private Sub btnFrom_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ctlActiveControl = txtFrom
        NextControl()
    End Sub
    Private Sub btnTO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ctlActiveControl = txtTO
        NextControl()
    End Sub
    Private Sub btnQTY_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        ctlActiveControl = txtQTY
        NextControl()
    End Sub
    ''' <summary>
    ''' Save acts like Enter in the quantity field, so the same checks and move run.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ctlActiveControl = txtQTY
        NextControl()
    End Sub
    Private Sub txtFrom_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFrom.KeyPress
        ' In scan-only mode a keystroke that Verify rejects ends the handler before the Enter
        ' check, so it cannot advance the form.
        If BINMOVE_REQUIRE_SCAN Then
            If CustomObjects.ScanInputOnly.Verify(txtFrom, e) = False Then
                Exit Sub
            End If
        End If

        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbPN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPN.KeyPress

        ' No scan check is made here; cmbPN is put in scan-only mode by SetScanOnly at load.
        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub
    Private Sub txtQTY_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY.KeyPress

        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub
    Private Sub txtTO_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTO.KeyPress

        If BINMOVE_REQUIRE_SCAN Then
            If CustomObjects.ScanInputOnly.Verify(txtTO, e) = False Then
                Exit Sub
            End If
        End If

        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub
    Private Sub lstWHOptions_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWHOptions.GotFocus
        ' The list cannot keep focus; it sends it back to txtTO, so bins are always typed or
        ' scanned there.
        txtTO.Focus()
    End Sub

    Private Sub picLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Dim NewLookupItems As New frmLookupItem(True)

        '//load our display type
        NewLookupItems.partName = cmbPN.Text
        ' The lookup is limited to the client location only when locations are required.
        If Settings.GetAsBoolean("INVENTORY_REQUIRE_LOCATION", False) Then
            NewLookupItems.ClientLocationID = Me.ClientLocationID
        End If
        ' The lookup dialog is given txtFrom as its return control; afterwards the text is
        ' selected so the next scan or keystroke replaces it.
        NewLookupItems.ctlReturnFocus = txtFrom
        NewLookupItems.ShowDialog()

        txtFrom.Focus()
        txtFrom.SelectAll()
    End Sub

    Private Sub picPartLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPartLookup.Click
        If Settings.Item("BINMOVE_PART_LOOKUP").ToLower = "true" Then
            Dim ut As New frmPartLookup
            ' The lookup dialog writes its result into cmbPN.
            ut.ctlResult = cmbPN
            ut.bUsePartName = True
            ut.ShowDialog()

            cmbPN.Focus()
        End If
    End Sub

    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        ' The calculator returns its result through the shared dUOM_Qty; only a positive value is
        ' copied, and -1 is stored afterwards so an old result is not reused next time.
        Dim u As New frmUoMCalc(cmbPN.Text, Nothing, -1, frmUoMCalc.UoMActions.BinMove)

        u.ShowDialog()

        If dUOM_Qty > 0 Then
            txtQTY.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        txtQTY.Focus()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses on the form are passed to the shared handler for form-wide keys.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()

    End Sub

    Private Sub btnNewBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        Dim NewCreateChild As New frmCreateChildBin
        NewCreateChild.ShowDialog()
        ' The child-bin dialog returns its name through the shared sNewChildBinName, which is
        ' emptied after use so the name is not applied twice.
        If sNewChildBinName.Length > 0 Then
            txtTO.Text = sNewChildBinName
            sNewChildBinName = ""
        End If

    End Sub

    Private Sub txtFrom_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtFrom.TextChanged
        ' Updated on every change, including the clears after a save, so the text restored on the
        ' next load is whatever the box last held.
        Persistent_BinMove_FromBinName = txtFrom.Text
    End Sub

    Private Sub txtTO_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtTO.TextChanged
        Persistent_BinMove_ToBinName = txtTO.Text
    End Sub
End Class
