''' <summary>
''' Lets the user add stock of one part to a bin. The value typed in txtSerialNumber means a
''' quantity, a lot number or a serial number, depending on the part type. Changing the part runs
''' VailidPartType, which sets oPartType, the field caption and the bin suggestions. btnSave_Click
''' checks the bin, then passes control to ItemSave, LotSave or AssetSave according to oPartType.
''' Each of these checks the location, part and bin, asks for a reason code, calls the service
''' objects, records an "AddInventory" tracking event and can print a label. After
''' SetupForWorkOrder, the quantity is capped at the work order's remaining amount. In that mode, a
''' save whose status reads "Saved..." sets DialogResult to OK, fills finalAddedQty and closes the
''' form one second later.
''' </summary>
Public Class frmInventory
    Implements frmBaseInterface

    ''' <summary>
    ''' oReceiving supplies the lot and asset receive prompts and creates lots. oPart is used only
    ''' to look up a lot number by its ID after a lot save.
    ''' </summary>
    Dim oReceiving As WELMETEC_Receiving.receiving = WS.Receiving()
    Dim oWorkOrder As WELMETEC_WorkOrder.work_orders = WS.WorkOrder()
    Dim oPart As WELMETEC_Parts.parts = WS.Parts()
    ''' <summary>
    ''' Set by VailidPartType from PartRequires. It decides the caption of txtSerialNumber, which
    ''' save routine btnSave_Click runs, and how finalAddedQty is derived.
    ''' </summary>
    Dim oPartType As WELMETEC_Parts.PartType
    ''' <summary>
    ''' Set by SaveLotInventory only when the lot save succeeds, so btnSave_Click can report the lot
    ''' quantity in work-order mode.
    ''' </summary>
    Dim lastRecLotInfo As WELMETEC_Receiving.LotReceiveInformation
    ''' <summary>
    ''' -1 means no cap. SetupForWorkOrder stores the remaining quantity here. For example, with 5,
    ''' ItemSave rejects an entry of 6 and frmLotAdd gets MaxQty 5.
    ''' </summary>
    Dim workOrderMaxQty As Decimal = -1
    Dim WorkOrderName As String
    ''' <summary>
    ''' Passed to every save call. It stays at the Integer default of 0 unless SetupForWorkOrder
    ''' sets it.
    ''' </summary>
    Dim WorkOrderID As Integer
    ''' <summary>
    ''' Read by btnSave_Click to decide whether a successful save closes the form. Public so the
    ''' caller can inspect it.
    ''' </summary>
    Public bIsWorkOrder As Boolean = False
    ''' <summary>
    ''' Quantity reported back to the caller after a work-order save: 1 for an asset, the typed
    ''' quantity for an item, the lot info QTY for a lot.
    ''' </summary>
    Public finalAddedQty As Double = 0

    ''' <summary>
    ''' Top menu with only a Close button; it is handed to PreFormatWindow in the constructor.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    ''' <summary>
    ''' True when the active user row carries a numeric LocationID. LoadLocationDropDown then does
    ''' nothing, and ItemSave writes "N/A" as the event location.
    ''' </summary>
    Dim bDisableLocationPick As Boolean = False
    Dim iOldPNID As Integer = -1
    Dim dsLeases As DataSet
    Dim strScanResult As String

    Protected bReqSN As Boolean
    ''' <summary>
    ''' Records which text box Enter was pressed in; NextControl reads it to decide between moving
    ''' focus and saving.
    ''' </summary>
    Protected ctlActiveControl As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Gates cmbClient_SelectedIndexChanged. Load keeps it False while binding the client list,
    ''' then sets it True and loads the locations itself.
    ''' </summary>
    Dim bUpdateLocation As Boolean
    ''' <summary>
    ''' Read from INVENTORY_REQUIRE_LOCATION. When True, every save needs LocationID &gt; 0 and
    ''' checks the bin inside that location.
    ''' </summary>
    Dim bLocationRequired As Boolean
    ''' <summary>
    ''' -1 until it comes from the user row or from the location combo through setLocationID. All
    ''' three save routines refuse values &lt;= 0 when a location is required.
    ''' </summary>
    Dim LocationID As Integer

    Protected oNotification As WELMETEC_Notification.notification = WS.Notification()
    Protected oClient As WELMETEC_Client.client_location = WS.Client()
    Protected oParts As WELMETEC_Parts.parts = WS.Parts()
    Protected oSupport As WELMETEC_Support.support = WS.Support()
    Protected oWarehouse As WELMETEC_Warehouse.warehouse = WS.Warehouse()
    ''' <summary>
    ''' Together with bRequireReasonCode, decides in GetReasonCode whether the reason dialog is
    ''' shown.
    ''' </summary>
    Dim HideReasonCode As Boolean
    ''' <summary>
    ''' Filled by GetReasonCode and passed with ReasonNotes to every save call. Load starts it at -1
    ''' and ReasonNotes at an empty string.
    ''' </summary>
    Dim ReasonCodeID As Integer
    Dim ReasonNotes As String
    Dim bRequireReasonCode As Boolean

    ''' <summary>
    ''' Held so the bin suggestion list in lstWHOptions keeps its bound table.
    ''' </summary>
    Dim dsWHLocations As DataSet

    ''' <summary>
    ''' The form starts with DialogResult Abort. A caller therefore sees Abort unless a work-order
    ''' save in btnSave_Click switches it to OK.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        UserBinFilter.ConvertTextFieldToBinTextField(txtWHLoc)
        PreFormatWindow(Me, menTop)

        Me.DialogResult = Windows.Forms.DialogResult.Abort
    End Sub

    ''' <summary>
    ''' Puts the form in work-order mode. It locks the part combo, selects the part by name and
    ''' stores the remaining quantity as the cap. For an Item type, it pre-fills the quantity using
    ''' "G29" so trailing zeros drop: 5.000 becomes "5". The type test uses oPartType as last set by
    ''' VailidPartType.
    ''' </summary>
    Public Sub SetupForWorkOrder(ByVal WorkOrderName As String, ByVal WorkOrderID As Integer, ByVal PartName As String, ByVal QtyNeeded As Decimal)
        cmbPartNumber.Enabled = False
        Me.WorkOrderName = WorkOrderName
        Me.WorkOrderID = WorkOrderID

        cmbPartNumber.SetPartLookupBoxValue(PartName)

        workOrderMaxQty = QtyNeeded
        ' Only Item parts get the quantity pre-filled here; lot parts get the cap inside frmLotAdd
        ' during LotSave.
        Select Case oPartType
            Case WELMETEC_Parts.PartType.Item
                txtSerialNumber.Text = workOrderMaxQty.ToString("G29")
        End Select

        bIsWorkOrder = True
        ' Focus goes to the bin, since the part is already fixed.
        txtWHLoc.Focus()
    End Sub

    ''' <summary>
    ''' Each setting is compared lower-cased to "true", so "True" and "TRUE" count as on and any
    ''' other value as off.
    ''' </summary>
    Protected Overridable Sub frmInventory_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        FormatWindow(Me)

        bLocationRequired = (Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true")
        HideReasonCode = Settings("ADD_HIDE_REASON_CODE").ToLower = "true"
        bRequireReasonCode = Settings("REQUIRE_ADD_INVENTORY_REASON_CODE").ToLower = "true"
        ReasonCodeID = -1
        ReasonNotes = String.Empty

        ' Location handling runs only when a location is required. A numeric LocationID on the
        ' first row of the active user table fixes the location and turns picking off.
        If bLocationRequired Then
            LocationID = -1
            If dsACTIVE_USER.Tables(0).Columns.Contains("LocationID") Then
                If IsNumeric(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
                    bDisableLocationPick = True
                    LocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
                End If
            End If
            Dim ds As DataSet
            Cursor.Current = Cursors.WaitCursor
            ' hide the controls if we only have a single location to choose
            If LocationID = -1 Then
                cmbClient.Focus()
                ds = oClient.ClientsWithWH
                bUpdateLocation = False

                cmbClient.DisplayMember = "ClientName"
                cmbClient.ValueMember = "ClientID"
                ctlActiveControl = txtWHLoc
                cmbClient.DataSource = ds.Tables(0)
                ' The combos are used, so the read-only name labels are hidden. The Else branch
                ' does the reverse, showing client and location names for the fixed LocationID.
                lblClient.Visible = False
                lblLocation.Visible = False
            Else
                cmbClient.Visible = False
                cmbLocation.Visible = False
                lblClient.Text = oClient.ClientName(oClient.GetClientIDByLocationID(LocationID))
                lblLocation.Text = oWarehouse.GetLocationName(LocationID)
                txtWHLoc.Focus()
            End If
        Else
            ' No location required, so both the pickers and the labels are hidden and LocationID
            ' is never used.
            lblClient.Visible = False
            lblLocation.Visible = False
            cmbClient.Visible = False
            cmbLocation.Visible = False
        End If

        ' The PO label and box are always hidden. txtPO.Text is still read by the labels, SetPO
        ' and the lot event.
        Label5.Visible = False
        txtPO.Visible = False

        If Settings("LOAD_PART_XREF").ToLower = "true" Then
            cmbPartNumber.bUseXrefs = True
        End If

        If Settings("PRINT_ADD_INVENTORY_DEFAULT_CHECKED").ToLower = "true" Then
            chkPrint.Checked = True
        End If

        ' The new-bin button is shown only when child bin creation is allowed.
        If Not Settings("ALLOW_CHILD_BIN_CREATE").ToLower = "true" Then
            btnNewBin.Visible = False
        End If

        ' From here on, a client change reloads the location list.
        bUpdateLocation = True

        ' Loads locations for whichever client the binding left selected; it does nothing when
        ' picking is disabled or no client is selected.
        LoadLocationDropDown()

        ' Validates any part already selected. With none selected it returns False and changes
        ' nothing.
        Me.VailidPartType()

        If Settings("ADDINVENTORY_PART_LOOKUP").ToLower = "true" Then
            picPartLookup.Visible = True
            picPartLookup.Image = Common.DrawLookup()
            picPartLookup.BringToFront()
        End If

        picLookup.Image = Common.DrawLookup()
        cmbPartNumber.Focus()
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Enter in the bin box moves to the quantity/serial box and selects its text. Enter there
    ''' saves when Save is enabled; otherwise it shows a message and saves nothing.
    ''' </summary>
    Protected Overridable Sub NextControl()
        If ctlActiveControl Is txtWHLoc Then
            txtSerialNumber.Focus()
            txtSerialNumber.SelectAll()
        ElseIf ctlActiveControl Is txtSerialNumber Then
            'Qty focus, next is save or lookup

            If btnSave.Enabled Then
                btnSave_Click(Nothing, Nothing)
            Else
                MsgBox("Selected part requires lot. Save Canceled.")
            End If
            Exit Sub
        End If
    End Sub

    ''' <summary>
    ''' Prints a quantity label for an item. CDbl is safe here because ItemSave has already checked
    ''' that the text is numeric. The flag shows the label's quantity field unless
    ''' ADDITEM_HIDE_QTY_LABELS_FIELD is "true".
    ''' </summary>
    Private Sub PrintItemLabel()
        Dim pLabel As New cPrint(PrinterIP)

        Dim LabelText As String = pLabel.PartQTYLabel(cmbPartNumber.Text, CDbl(txtSerialNumber.Text), txtPO.Text, "", "", cPrint.PrinterType.PORTABLE)
        pLabel.PrintLabel(pLabel.PORT_PRINT_ADDRESS, LabelText, cPrint.PrinterType.PORTABLE, Not Settings("ADDITEM_HIDE_QTY_LABELS_FIELD").ToLower = "true", -1, "Label QTY")
    End Sub

    ''' <summary>
    ''' Prints an asset label for the given part, serial and PO. Whether the quantity field shows is
    ''' driven by ADDASSET_HIDE_QTY_LABELS_FIELD.
    ''' </summary>
    Private Sub PrintAssetLabel(ByVal strPN As String, ByVal strSN As String, ByVal strPO As String)
        Dim pLabel As New cPrint(PrinterIP)

        Dim LabelText As String = pLabel.AssetLabel(strPN, strSN, strPO, "", "", cPrint.PrinterType.PORTABLE)
        pLabel.PrintLabel(pLabel.PORT_PRINT_ADDRESS, LabelText, cPrint.PrinterType.PORTABLE, Not Settings("ADDASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true", -1, "Label QTY")
    End Sub

    ''' <summary>
    ''' Prints a lot label with the lot quantity and bin name. It is governed by the same
    ''' ADDASSET_HIDE_QTY_LABELS_FIELD setting as asset labels.
    ''' </summary>
    Private Sub PrintLotLabel(ByVal PartName As String, ByVal LotNumber As String, ByVal Qty As Double, ByVal PONumber As String, ByVal WHName As String)
        Dim pLabel As New cPrint(PrinterIP)

        Dim LabelText As String = pLabel.LotLabel(PartName, LotNumber, Qty, PONumber, "", WHName, cPrint.PrinterType.PORTABLE)
        pLabel.PrintLabel(pLabel.PORT_PRINT_ADDRESS, LabelText, cPrint.PrinterType.PORTABLE, Not Settings("ADDASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true", -1, "Label QTY")
    End Sub

    ''' <summary>
    ''' Creates the lot and its inventory from the information frmLotAdd collected. It uses the
    ''' location-specific call when a location is required. It returns Nothing after showing
    ''' OtherError when the service reports one; LotSave treats Nothing as a failed save.
    ''' </summary>
    Function SaveLotInventory(ByVal info As WELMETEC_Receiving.LotReceiveInformation) As WELMETEC_Receiving.LotReceiveResult
        Dim PartID As Double = CDbl(cmbPartNumber.SelectedValue)
        Dim LID As Double

        If bLocationRequired Then
            LID = LocationID
        Else
            LID = oClient.GetLocationIdByBinName(txtWHLoc.Text)
        End If

        Dim whName As String = txtWHLoc.Text
        Dim strlotNum As String = txtSerialNumber.Text

        Dim rel As WELMETEC_Receiving.LotReceiveResult
        If bLocationRequired Then
            ' The location variant also receives LocationID, so the lot is created in that
            ' location's bin. Both variants pass the reason code and WorkOrderID.
            rel = oReceiving.CreateLotNumberAndInventoryWithLocation3(CInt(cmbPartNumber.SelectedValue), txtSerialNumber.Text, txtWHLoc.Text, LocationID, info, ReasonNotes, ReasonCodeID, WorkOrderID)
        Else
            rel = oReceiving.CreateLotNumberAndInventory3(CInt(cmbPartNumber.SelectedValue), txtSerialNumber.Text, txtWHLoc.Text, info, ReasonNotes, ReasonCodeID, WorkOrderID)
        End If

        If Not String.IsNullOrEmpty(rel.OtherError) Then
            SetMessage(rel.OtherError, MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            Return Nothing
        End If

        ' Stored only on success, so btnSave_Click never reads lot info from a failed save.
        lastRecLotInfo = info

        Return rel
    End Function

    ''' <summary>
    ''' Adds one asset and returns its outcome as a number: the new asset ID when positive, -1 when
    ''' the service returns -1, -2 when the call throws, and 0 (Return Nothing on a Double) for a
    ''' blank serial or an aborted reason code. AssetSave proceeds only on a positive result.
    ''' </summary>
    Private Function SaveInventory(ByVal strSerial As String, ByVal strBarCode As String, ByVal dblLeaseID As Double, Optional ByVal info As WELMETEC_Receiving.AssetReceiveInformation = Nothing) As Double

        Dim PartID As Double

        Dim llocationID As Double

        If bLocationRequired Then
            llocationID = LocationID
        Else
            llocationID = oClient.GetLocationIdByBinName(txtWHLoc.Text)
        End If

        PartID = CDbl(cmbPartNumber.SelectedValue)

        Dim NewAssetID As Double

        ' A blank serial becomes "." when AUTO_GENERATE_SN_WHEN_BLANK is on. AssetSave later
        ' reloads the stored serial by asset ID, so the label and event show the value the service
        ' kept.
        If String.IsNullOrEmpty(strSerial) AndAlso _
         Settings("AUTO_GENERATE_SN_WHEN_BLANK").ToLower = "true" Then
            strSerial = "."
        End If

        If String.IsNullOrEmpty(strSerial) Then
            SetMessage("Serial Number must not be blank", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            txtSerialNumber.Focus()
            txtSerialNumber.SelectAll()
            Return Nothing
        End If

        ' The reason dialog comes after the serial check, so a blank serial never prompts for a
        ' reason.
        If Not GetReasonCode() Then
            SetMessage("User Aborted", MessageColor.Info_Black)
            PlaySound(BAD_SOUND)
            txtSerialNumber.Focus()
            txtSerialNumber.SelectAll()
            Return Nothing
        End If


        Try
            ' returns the asset id of the created asset
            NewAssetID = oSupport.AddReaddAssetAtLocation3(llocationID, PartID, strSerial, strBarCode, txtWHLoc.Text, llocationID, True, ReasonNotes, ReasonCodeID, WorkOrderID)

            ' Custom fields are written only when frmAssetAdd collected them; AssetSave passes
            ' Nothing when the part enables none.
            If info IsNot Nothing Then
                oReceiving.SetAssetCustomFields(NewAssetID, info)
            End If

            ' set the PO number on this new asset
            If txtPO.Text <> "" Then
                oSupport.SetPO(NewAssetID, txtPO.Text)
            End If

            ' the add asset process will return -1 if the asset/bar code was already present
            ' this is not really an error, so we will return a positive result...
            If NewAssetID = -1 Then
                SaveInventory = -1
            Else
                SaveInventory = NewAssetID
            End If

            ' Success status and sound are set for both -1 and a new ID.
            SetMessage("Saved...", MessageColor.Good_GREEN)
            PlaySound(GOOD_SOUND)

        Catch ex As Exception
            ' get the last line of the error msg only.
            Dim strNewMessage As String

            ' When the message contains "--->", it is split on every '-' and the last trimmed
            ' piece is kept. For example, "Server was unable to process request. ---> Bin locked"
            ' becomes "Bin locked".
            If ex.Message.IndexOf("--->") > -1 Then
                Dim vTrim() As String = ex.Message.Split("-"c)
                strNewMessage = vTrim(vTrim.Length - 1).Trim
            Else
                strNewMessage = ex.Message
            End If

            SetMessage(strNewMessage, MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            SaveInventory = -2
        End Try

    End Function

    Private Function LoadLeaseData(ByVal strSerialNumber As String) As Integer
    End Function

    ''' <summary>
    ''' Fills the location combo with the selected client's locations. It does nothing when the user
    ''' has a fixed location or no client is selected.
    ''' </summary>
    Private Sub LoadLocationDropDown()
        If Not bDisableLocationPick Then
            Dim ds As DataSet

            Cursor.Current = Cursors.WaitCursor

            If cmbClient.SelectedIndex <> -1 Then
                ds = oClient.LocationList(cmbClient.SelectedValue)
                cmbLocation.DisplayMember = "LocationName"
                cmbLocation.ValueMember = "LocationID"
                cmbLocation.DataSource = ds.Tables(0)
            End If

            Cursor.Current = Cursors.Default
        End If
    End Sub

    ''' <summary>
    ''' Saves a quantity of an item part. Checks run in order: location chosen, valid part,
    ''' non-empty bin, bin exists, then quantity and cap. The first failure stops with a message and
    ''' focuses the control to fix.
    ''' </summary>
    Protected Overridable Sub ItemSave()
        SetMessage("", MessageColor.Good_GREEN)

        ' we must save by QTY
        If bLocationRequired AndAlso LocationID <= 0 Then
            SetMessage("You must select a client / location.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbLocation.Focus()
        ElseIf Not cmbPartNumber.Valid Then
            SetMessage("You must select a part number.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbPartNumber.Focus()
        ElseIf txtWHLoc.Text = "" Then
            SetMessage("You must enter a bin.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            txtWHLoc.Focus()
        Else
            ' With a location, the bin must exist in that location. Without one, the bin must
            ' exist globally and its name must be unique, because only the name identifies the bin
            ' in the save call.
            If bLocationRequired Then
                ' check against location, or against global ?
                If Not oWarehouse.WarehouseLocationInLocationExists(txtWHLoc.Text, LocationID) Then
                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()
                    Return
                End If
            Else
                If Not oWarehouse.WarehouseLocationExists(txtWHLoc.Text) Then
                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()
                    Return
                End If

                If oWarehouse.duplicateWarehouseLocationsExist(txtWHLoc.Text) Then

                    SetMessage("Duplicate bin name.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()


                    Return
                End If
            End If

            ' Every occurrence of qtyCharsRemove is removed from the entry before the numeric
            ' check, so scanned quantities carrying those characters still pass.
            If Not String.IsNullOrEmpty(qtyCharsRemove) Then
                txtSerialNumber.Text = txtSerialNumber.Text.Replace(qtyCharsRemove, String.Empty)
            End If

            If Not IsNumeric(txtSerialNumber.Text) Then
                SetMessage("QTY must be a number", MessageColor.Bad_RED)
                PlaySound(BAD_SOUND)
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
            ElseIf workOrderMaxQty > -1 AndAlso Decimal.Parse(txtSerialNumber.Text) > workOrderMaxQty Then
                MsgBox("This work order only needs " & workOrderMaxQty & " more!")
            Else
                ' save the record
                If Not GetReasonCode() Then
                    SetMessage("User Aborted", MessageColor.Info_Black)
                    PlaySound(BAD_SOUND)
                    txtSerialNumber.Focus()
                    txtSerialNumber.SelectAll()
                    Return
                End If

                Try
                    ' The location variant adds the quantity to the bin within LocationID;
                    ' otherwise the bin name alone selects the bin.
                    If bLocationRequired Then
                        oSupport.InsertPartQTYAtLocation5(CDbl(cmbPartNumber.SelectedValue), txtWHLoc.Text, LocationID, CDbl(txtSerialNumber.Text), ReasonNotes, ReasonCodeID, WorkOrderID)
                    Else
                        oSupport.InsertPartQTY5(CDbl(cmbPartNumber.SelectedValue), txtWHLoc.Text, CDbl(txtSerialNumber.Text), ReasonNotes, ReasonCodeID, WorkOrderID)
                    End If

                    ' The event is built from a fixed template with every element empty. Only
                    ' PartName, QTY, Location and WHLocation are filled here; Serial, Price and
                    ' LotNumber stay empty.
                    Dim strEvent As String = "<Inventory><PartName></PartName><QTY></QTY><Serial></Serial><Price></Price>" & _
                                             "<Location></Location><WHLocation></WHLocation><LotNumber></LotNumber></Inventory>"

                    Dim xDoc As New Xml.XmlDocument()
                    xDoc.LoadXml(strEvent)

                    xDoc.Item("Inventory").Item("PartName").InnerText = cmbPartNumber.Text
                    xDoc.Item("Inventory").Item("QTY").InnerText = txtSerialNumber.Text

                    ' A fixed user location is recorded as "N/A"; otherwise whatever the location
                    ' combo displays is recorded.
                    If bDisableLocationPick Then
                        xDoc.Item("Inventory").Item("Location").InnerText = "N/A"
                    Else
                        xDoc.Item("Inventory").Item("Location").InnerText = cmbLocation.Text
                    End If

                    xDoc.Item("Inventory").Item("WHLocation").InnerText = txtWHLoc.Text

                    oNotification.ETrackEvent("Add Inventory Item", "AddInventory", xDoc.OuterXml)

                    PlaySound(GOOD_SOUND)

                    SetMessage("Saved...", MessageColor.Good_GREEN)

                    ' Prints only after the save and event succeed, then returns focus to the part
                    ' for the next entry.
                    If chkPrint.Checked = True Then
                        PrintItemLabel()
                    End If
                    cmbPartNumber.Focus()
                Catch ex1 As Exception
                    ' A message naming the FK_PartLocation_WarehouseLocations constraint is shown
                    ' as a bad bin and refocuses the bin. Any other error is shown in a box and in
                    ' the status line.
                    If ex1.Message.IndexOf("FK_PartLocation_WarehouseLocations") <> -1 Then
                        PlaySound(BAD_SOUND)
                        SetMessage("Bad WH Location", MessageColor.Bad_RED)
                        cmbPartNumber.Focus()
                        txtWHLoc.Focus()
                        txtWHLoc.SelectAll()
                        Exit Sub
                    End If
                    PlaySound(BAD_SOUND)
                    MsgBox(Err.Description)
                    SetMessage(Err.Description, MessageColor.Bad_RED)
                End Try
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves a lot part. It runs the same location, part and bin checks as ItemSave and asks for a
    ''' reason code. ReceiveLotPrompt then checks the bin and lot and returns up to three
    ''' confirmations. frmLotAdd collects the lot details, and SaveLotInventory does the save.
    ''' </summary>
    Protected Overridable Sub LotSave()
        lblMessage.Text = ""
        ' we must save by QTY
        If bLocationRequired AndAlso LocationID <= 0 Then
            SetMessage("You must select a client / location.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbLocation.Focus()
        ElseIf Not cmbPartNumber.Valid Then
            SetMessage("You must select a part number.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbPartNumber.Focus()
        ElseIf txtWHLoc.Text = "" Then
            SetMessage("You must enter a Bin.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            txtWHLoc.Focus()
        Else

            ' BY LOCATION
            If bLocationRequired Then
                ' check against location, or against global ?

                If Not oWarehouse.WarehouseLocationInLocationExists(txtWHLoc.Text, LocationID) Then
                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()
                    Return
                End If
            Else

                If Not oWarehouse.WarehouseLocationExists(txtWHLoc.Text) Then

                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()

                    Return
                End If

                If oWarehouse.duplicateWarehouseLocationsExist(txtWHLoc.Text) Then
                    SetMessage("Duplicate bin name.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()

                    Return
                End If
            End If

            ' save the record
            If Not GetReasonCode() Then
                SetMessage("User Aborted", MessageColor.Info_Black)
                PlaySound(BAD_SOUND)
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
                Return
            End If

            Dim receiveLotResult As WELMETEC_Receiving.LotReceiveResult
            ' The prompt receives 0 as its first argument along with the part ID, bin and lot
            ' number typed by the user.
            Dim res As WELMETEC_Receiving.LotReceivePrompt = oReceiving.ReceiveLotPrompt(0, _
             CInt(cmbPartNumber.SelectedValue), txtWHLoc.Text, txtSerialNumber.Text)

            ' A bin error is checked first, then a lot error. Each shows in the status line and a
            ' box and refocuses the field at fault, without saving.
            If res.BinError IsNot Nothing Then
                PlaySound(BAD_SOUND)
                SetMessage(res.BinError, MessageColor.Bad_RED)

                MsgBox(res.BinError)
                txtWHLoc.Focus()
                txtWHLoc.SelectAll()
            ElseIf res.LotError IsNot Nothing Then
                PlaySound(BAD_SOUND)
                SetMessage(res.LotError, MessageColor.Bad_RED)

                MsgBox(res.LotError)
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
            Else
                ' show them any prompts this part might require:
                Dim stop_at_prompt As Boolean = False

                ' All three confirmations are shown even after one is cancelled. Any cancel stops
                ' the save, and the last cancelled prompt's text stays in the status line.
                If res.ErrorPrompt1 IsNot Nothing Then
                    If MsgBox(res.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        PlaySound(BAD_SOUND)
                        SetMessage(res.ErrorPrompt1, MessageColor.Bad_RED)
                        stop_at_prompt = True
                    End If
                End If
                If res.ErrorPrompt2 IsNot Nothing Then
                    If MsgBox(res.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        PlaySound(BAD_SOUND)
                        SetMessage(res.ErrorPrompt2, MessageColor.Bad_RED)
                        stop_at_prompt = True
                    End If
                End If
                If res.ErrorPrompt3 IsNot Nothing Then
                    If MsgBox(res.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        PlaySound(BAD_SOUND)
                        SetMessage(res.ErrorPrompt3, MessageColor.Bad_RED)

                        stop_at_prompt = True
                    End If
                End If

                If stop_at_prompt Then
                    Exit Sub
                End If

                ' actually pop the dialog if needed
                Dim frmAlert As New frmLotAdd(res, txtSerialNumber.Text, 0, CInt(cmbPartNumber.SelectedValue), txtWHLoc.Text)
                ' The lot dialog is opened in input-only mode and given the current LocationID.
                frmAlert.InputOnly = True
                frmAlert.LocationID = LocationID

                ' In work-order mode, the dialog is capped at the remaining quantity and
                ' pre-filled with it, formatted with "G29".
                If workOrderMaxQty > -1 Then
                    frmAlert.MaxQty = workOrderMaxQty
                    frmAlert.txtQty.Text = workOrderMaxQty.ToString("G29")
                End If

                ' Cancelling the lot dialog leaves without a message; the status line stays as
                ' cleared at the start.
                If frmAlert.ShowDialog() = DialogResult.OK Then
                    receiveLotResult = SaveLotInventory(frmAlert.LotReceiveInformation)
                Else
                    Exit Sub
                End If

                If receiveLotResult IsNot Nothing Then
                    ' Fills the event with the part, QTY "1", LotNumber from txtPO, and the
                    ' location name when a location is required, "N/A" otherwise.
                    Dim strEvent As String = "<Inventory><PartName></PartName><QTY></QTY><Serial></Serial><Price></Price>" & _
                                             "<Location></Location><WHLocation></WHLocation><LotNumber></LotNumber></Inventory>"

                    Dim xDoc As New Xml.XmlDocument()
                    xDoc.LoadXml(strEvent)

                    xDoc.Item("Inventory").Item("PartName").InnerText = cmbPartNumber.Text
                    xDoc.Item("Inventory").Item("QTY").InnerText = "1"
                    xDoc.Item("Inventory").Item("LotNumber").InnerText = txtPO.Text

                    If Not bLocationRequired Then
                        xDoc.Item("Inventory").Item("Location").InnerText = "N/A"
                    Else
                        xDoc.Item("Inventory").Item("Location").InnerText = oWarehouse.GetLocationName(LocationID)
                    End If

                    xDoc.Item("Inventory").Item("WHLocation").InnerText = txtWHLoc.Text

                    oNotification.ETrackEvent("Add Inventory Asset", "AddInventory", xDoc.OuterXml)


                    PlaySound(GOOD_SOUND)

                    SetMessage("Saved...", MessageColor.Good_GREEN)

                    If chkPrint.Checked = True Then
                        Dim info As WELMETEC_Receiving.LotReceiveInformation = frmAlert.LotReceiveInformation
                        Dim lotNumber As String = frmAlert.LotNumber
                        ' When the lot number entered is ".", the label uses the lot number stored
                        ' for the returned LotID instead.
                        If lotNumber = "." Then
                            lotNumber = oPart.LotNumberByLotID(receiveLotResult.LotID)
                        End If
                        PrintLotLabel(cmbPartNumber.Text, lotNumber, info.QTY, txtPO.Text, txtWHLoc.Text)
                    End If

                    ' The lot field is cleared for the next scan only after a successful save; on
                    ' failure its text is selected for correction.
                    txtSerialNumber.Text = ""
                    txtSerialNumber.Focus()
                Else
                    txtSerialNumber.Focus()
                    txtSerialNumber.SelectAll()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves one serialized asset. It uses the same location, part and bin checks, then asks
    ''' ReceiveAssetPrompt which custom fields the part enables. If any of the four are enabled,
    ''' frmAssetAdd collects them first. SaveInventory then adds the asset, using the typed serial
    ''' as the barcode too.
    ''' </summary>
    Protected Overridable Sub AssetSave()
        Dim ID As Double
        Dim OID As Double

        lblMessage.Text = ""

        ' now check what items in this part require
        If bLocationRequired AndAlso LocationID <= 0 Then
            SetMessage("You must select a client / location.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbLocation.Focus()
        ElseIf Not cmbPartNumber.Valid Then
            SetMessage("You must select a part number.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            cmbPartNumber.Focus()
        ElseIf txtWHLoc.Text = "" Then
            SetMessage("You must enter a Bin.", MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            txtWHLoc.Focus()
        Else
            If bLocationRequired Then
                ' check against location, or against global ?
                If Not oWarehouse.WarehouseLocationInLocationExists(txtWHLoc.Text, LocationID) Then
                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()
                    Exit Sub
                End If
            Else
                If Not oWarehouse.WarehouseLocationExists(txtWHLoc.Text) Then
                    SetMessage("Bin does not exist.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()
                    Exit Sub
                End If

                If oWarehouse.duplicateWarehouseLocationsExist(txtWHLoc.Text) Then
                    SetMessage("Duplicate bin name.", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    txtWHLoc.Focus()
                    txtWHLoc.SelectAll()

                    Exit Sub
                End If


            End If

            ' save the record
            Dim assetRes As WELMETEC_Receiving.AssetReceivePrompt = oReceiving.ReceiveAssetPrompt(cmbPartNumber.SelectedValue)
            ' Stays Nothing when no custom field is enabled, which tells SaveInventory to skip
            ' SetAssetCustomFields.
            Dim assetInfo As WELMETEC_Receiving.AssetReceiveInformation = Nothing

            If assetRes.Custom1Enabled OrElse _
             assetRes.Custom2Enabled OrElse _
             assetRes.Custom3Enabled OrElse _
             assetRes.Custom4Enabled Then

                Dim frmAlert As New frmAssetAdd(assetRes, txtSerialNumber.Text)
                Cursor.Current = Cursors.Default
                If frmAlert.ShowDialog() = DialogResult.OK Then
                    assetInfo = frmAlert.info
                Else
                    SetMessage("User Aborted", MessageColor.Bad_RED)
                    Exit Sub
                End If
            End If

            ' return 0 if bad, else return the PN
            OID = SaveInventory(txtSerialNumber.Text, txtSerialNumber.Text, ID, assetInfo)

            ' Only a positive asset ID counts as saved here. A result of 0, -1 or -2 just
            ' refocuses and selects the serial.
            If OID > 0 Then
                ' Re-reads the serial stored for the new asset, so a "." sent for a blank serial
                ' is replaced by the stored value before the event and label use it.
                txtSerialNumber.Text = oSupport.GetSerialNumber(OID)

                Dim strEvent As String = "<Inventory><PartName></PartName><QTY></QTY><Serial></Serial><Price></Price>" & _
                                         "<Location></Location><WHLocation></WHLocation><LotNumber></LotNumber></Inventory>"

                Dim xDoc As New Xml.XmlDocument()
                xDoc.LoadXml(strEvent)

                xDoc.Item("Inventory").Item("PartName").InnerText = cmbPartNumber.Text
                xDoc.Item("Inventory").Item("QTY").InnerText = "1"
                xDoc.Item("Inventory").Item("Serial").InnerText = txtSerialNumber.Text

                If Not bLocationRequired Then
                    xDoc.Item("Inventory").Item("Location").InnerText = "N/A"
                Else
                    xDoc.Item("Inventory").Item("Location").InnerText = oWarehouse.GetLocationName(LocationID)
                End If

                xDoc.Item("Inventory").Item("WHLocation").InnerText = txtWHLoc.Text

                oNotification.ETrackEvent("Add Inventory Asset", "AddInventory", xDoc.OuterXml)

                PlaySound(GOOD_SOUND)

                SetMessage("Saved...", MessageColor.Good_GREEN)

                ' The asset label uses the re-read serial and the PO text.
                If chkPrint.Checked = True Then
                    PrintAssetLabel(cmbPartNumber.Text, txtSerialNumber.Text, txtPO.Text)
                End If

                ' clear serial text box
                txtSerialNumber.Text = ""
                txtSerialNumber.Focus()
            Else
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' PreValidateBin on the bin box runs first, ahead of any type-specific save. The part type
    ''' then selects the save routine, and an unhandled type throws NotImplementedException.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Cursor.Current = Cursors.WaitCursor

        Dim preValidateBin As Boolean = BinTextBox.PreValidateBin(txtWHLoc)
        If Not preValidateBin Then
            PlaySound(BAD_SOUND)
            SetMessage("Error - Check Bin", MessageColor.Bad_RED)
            txtWHLoc.Focus()
            txtWHLoc.SelectAll()

            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Select Case oPartType
            Case WELMETEC_Parts.PartType.Asset
                AssetSave()
            Case WELMETEC_Parts.PartType.Item
                ItemSave()
            Case WELMETEC_Parts.PartType.Lot
                LotSave()
            Case Else
                Throw New NotImplementedException("Part Type " & oPartType.ToString & " not implemented for this operation!")
        End Select

        Cursor.Current = Cursors.Default

        ' Success is detected by the exact status text "Saved...", which the three save paths set
        ' only on success. A save that ends in a different message keeps the form open.
        If lblMessage.Text = "Saved..." AndAlso bIsWorkOrder Then
            Dim CloseOnTouch As Timer
            CloseOnTouch = New Timer()

            Select Case oPartType
                Case WELMETEC_Parts.PartType.Asset
                    finalAddedQty = 1
                Case WELMETEC_Parts.PartType.Item
                    ' For items, the quantity text is converted to a Double, such as "12" to 12.
                    finalAddedQty = txtSerialNumber.Text
                Case WELMETEC_Parts.PartType.Lot
                    ' For lots, the quantity comes from the lot information the last successful
                    ' SaveLotInventory kept.
                    finalAddedQty = lastRecLotInfo.QTY
            End Select

            ' The caller sees OK only after a successful work-order save.
            Me.DialogResult = DialogResult.OK

            ' On its first tick, after one second, the timer handler disposes the timer and closes
            ' the form, so it fires once.
            AddHandler CloseOnTouch.Tick, Function() CloseForm(CloseOnTouch)
            CloseOnTouch.Interval = 1000
            CloseOnTouch.Enabled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns Nothing only so it can be used in the Function lambda attached to the timer.
    ''' </summary>
    Private Function CloseForm(ByVal timer As Timer) As Object
        timer.Dispose()
        Me.Close()
        Return Nothing
    End Function

    ''' <summary>
    ''' Focus tracking lets NextControl know which box Enter came from when focus changed by mouse
    ''' or code.
    ''' </summary>
    Private Sub txtWHLoc_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWHLoc.GotFocus
        ctlActiveControl = txtWHLoc
    End Sub

    Private Sub txtSerialNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.GotFocus
        ctlActiveControl = txtSerialNumber
    End Sub

    ''' <summary>
    ''' Returns False without changing anything when no part is selected. When PartRequires throws,
    ''' it shows the error, disables Save and returns False. Otherwise it sets the caption, the UoM
    ''' button and bReqSN by type, loads the bin suggestions, enables Save and returns True.
    ''' </summary>
    Protected Function VailidPartType() As Boolean
        btnUoM.Visible = False

        If Not cmbPartNumber.SelectedValue Is Nothing Then
            Try
                Cursor.Current = Cursors.WaitCursor

                oPartType = oParts.PartRequires(cmbPartNumber.SelectedValue)

                ' Assets show "SN". Lots show "Lot#" with the UoM calculator. Every other type
                ' shows "QTY" with the UoM calculator and no serial requirement.
                If oPartType = WELMETEC_Parts.PartType.Asset Then
                    lblSN.Text = "SN"
                    bReqSN = True
                ElseIf oPartType = WELMETEC_Parts.PartType.Lot Then
                    lblSN.Text = "Lot#"
                    btnUoM.Visible = True
                    bReqSN = True
                Else
                    lblSN.Text = "QTY"
                    btnUoM.Visible = True
                    bReqSN = False
                End If

                ' Called inside the outer Try, so a failure while loading bin suggestions also
                ' disables Save.
                SetLocations(cmbPartNumber.SelectedValue)

                ' A failing description lookup only blanks the description and does not fail
                ' validation.
                Try
                    lblDescription.Text = oParts.PartDescription(cmbPartNumber.SelectedValue)
                Catch ex As Exception
                    lblDescription.Text = ""
                End Try
            Catch ex As Exception
                Cursor.Current = Cursors.Default
                MsgBox(Err.Number & "=" & Err.Description)
                btnSave.Enabled = False
                Cursor.Current = Cursors.Default
                Return False
            End Try

            Cursor.Current = Cursors.Default
            btnSave.Enabled = True
            Return True
        Else
            Return False
        End If
    End Function

    ''' <summary>
    ''' Reloads locations on a client change only after Load has finished binding.
    ''' </summary>
    Private Sub cmbClient_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbClient.SelectedIndexChanged
        If bUpdateLocation Then
            LoadLocationDropDown()
        End If
    End Sub

    ''' <summary>
    ''' Enter on the client reloads locations directly, regardless of bUpdateLocation, then moves on
    ''' to the location.
    ''' </summary>
    Private Sub cmbClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbClient.KeyPress
        If e.KeyChar = Chr(13) Then
            LoadLocationDropDown()
            cmbLocation.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the location commits LocationID before moving to the bin.
    ''' </summary>
    Private Sub cmbLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLocation.KeyPress
        If e.KeyChar = Chr(13) Then
            setLocationID()
            txtWHLoc.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtPO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPO.KeyPress
        If e.KeyChar = Chr(13) Then
            txtWHLoc.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Sets ctlActiveControl directly instead of relying on GotFocus, so NextControl always acts
    ''' for this box.
    ''' </summary>
    Private Sub txtWHLoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHLoc.KeyPress
        If e.KeyChar = Chr(13) Then
            ctlActiveControl = txtWHLoc
            NextControl()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the part moves to the bin only while Save is enabled, which VailidPartType sets on
    ''' success and clears on failure.
    ''' </summary>
    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            If btnSave.Enabled = True Then
                txtWHLoc.Focus()
                txtWHLoc.SelectAll()
            Else
                cmbPartNumber.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter here saves when Save is enabled, through NextControl.
    ''' </summary>
    Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
        If e.KeyChar = Chr(13) Then
            ctlActiveControl = txtSerialNumber
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        setLocationID()
    End Sub

    ''' <summary>
    ''' Stores the selected location's ID. An empty selection leaves LocationID unchanged, so a
    ''' required-location save is still refused while it stays -1.
    ''' </summary>
    Private Sub setLocationID()
        If Not String.IsNullOrEmpty(Convert.ToString(cmbLocation.SelectedValue)) Then
            LocationID = Convert.ToInt32(cmbLocation.SelectedValue)
        Else
            cmbLocation.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Any change of part re-runs type validation, which also refreshes the description and bin
    ''' suggestions.
    ''' </summary>
    Private Sub cmbPartNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPartNumber.SelectedIndexChanged
        VailidPartType()
    End Sub

    ''' <summary>
    ''' The Integer overload casts to MessageColor and uses the enum overload.
    ''' </summary>
    Protected Overloads Sub SetMessage(ByVal strMessage As String, ByVal iColor As Integer)
        Dim ecolor As MessageColor
        ecolor = iColor
        SetMessage(strMessage, ecolor)
    End Sub

    ''' <summary>
    ''' Only Good_GREEN turns the status green; every other color, including Info_Black, shows red.
    ''' </summary>
    Private Overloads Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
        Else
            lblMessage.ForeColor = LabelColor.RED
        End If
    End Sub

    ''' <summary>
    ''' The lookup dialog writes its result straight into cmbPartNumber through ctlResult. It opens
    ''' only when ADDINVENTORY_PART_LOOKUP is on.
    ''' </summary>
    Private Sub picPartLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPartLookup.Click
        If Settings("ADDINVENTORY_PART_LOOKUP").ToLower = "true" Then
            Dim fLookup As New frmPartLookup
            fLookup.ctlResult = cmbPartNumber
            fLookup.bUsePartName = True
            fLookup.ShowDialog()
            cmbPartNumber.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Opens the item lookup modelessly, and only when the selected value is numeric; focus returns
    ''' to the bin box afterwards.
    ''' </summary>
    Private Sub picLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Dim partNumberString As String = cmbPartNumber.SelectedValue
        If IsNumeric(partNumberString) Then
            Dim frmLookup As frmLookupItem = New frmLookupItem(False)
            frmLookup.partID = partNumberString
            frmLookup.ctlReturnFocus = txtWHLoc
            frmLookup.Show()
        End If
    End Sub

    ''' <summary>
    ''' frmCreateChildBin reports a new bin through sNewChildBinName. It is copied into the bin box
    ''' and reset to an empty string so a later cancelled dialog cannot reuse it.
    ''' </summary>
    Private Sub btnNewBin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        Dim frmNewBin As New frmCreateChildBin
        frmNewBin.ShowDialog()
        If sNewChildBinName.Length > 0 Then
            txtWHLoc.Text = sNewChildBinName
            sNewChildBinName = ""
        End If
    End Sub

    ''' <summary>
    ''' Form-level key presses are forwarded to CallFormKeyDown; FormEscape below closes the form.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    ''' <summary>
    ''' The UoM calculator returns its result in dUOM_Qty. Only a positive value is copied into the
    ''' quantity field, and it is reset to -1 so a stale result is never reused.
    ''' </summary>
    Private Sub btnUoM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        Dim frmUoM As New frmUoMCalc(cmbPartNumber.Text, Nothing, -1, frmUoMCalc.UoMActions.AddInv)
        frmUoM.ShowDialog()
        If dUOM_Qty > 0 Then
            txtSerialNumber.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        txtSerialNumber.Focus()
    End Sub

    ' If GetReasonCode() returns false - it means an error occured or the user clicked cancel
    Protected Function GetReasonCode() As Boolean
        ' The dialog is skipped only when reason codes are hidden and not required. A required
        ' code always shows the dialog, even if hiding is on. When skipped, it returns True and
        ' ReasonCodeID and ReasonNotes keep their current values.
        If Not HideReasonCode OrElse bRequireReasonCode Then
            Dim dlgResult As DialogResult
            Dim reasonCodeDialog As New frmReasonCode("Add Client Inventory", bRequireReasonCode)
            dlgResult = reasonCodeDialog.ShowDialog
            ' The outputs are read even when the dialog is cancelled, but the False result makes
            ' every caller stop before saving.
            ReasonCodeID = reasonCodeDialog.Output_ReasonCodeID
            ReasonNotes = reasonCodeDialog.Output_ReasonNotes
            Return (dlgResult = Windows.Forms.DialogResult.OK)
        Else
            Return True
        End If
    End Function

    ''' <summary>
    ''' Loads the bins already holding the part as suggestions. PUT_AWAY_USE_BIN_TYPE_QTY chooses
    ''' the variant that uses bin-type quantity. The rows are filtered on WHName by UserBinFilter
    ''' before binding.
    ''' </summary>
    Private Sub SetLocations(ByVal partID As String)
        Me.lstWHOptions.DisplayMember = "WHName"
        If Settings("PUT_AWAY_USE_BIN_TYPE_QTY").ToLower = "true" Then
            dsWHLocations = oSupport.GetPartLocationsByPartIDBinTypeQty(partID)
        Else
            dsWHLocations = oSupport.GetPartLocationsByPartID(partID)
        End If
        UserBinFilter.FilterDataTable(dsWHLocations.Tables(0), "WHName")
        lstWHOptions.DataSource = dsWHLocations.Tables(0)
        ' An empty list is hidden; a non-empty one is shown with nothing selected, so no bin is
        ' suggested by default.
        If lstWHOptions.Items.Count < 1 Then
            lstWHOptions.Visible = False
        Else
            lstWHOptions.Visible = True
            lstWHOptions.SelectedIndex = -1
        End If

    End Sub

End Class
