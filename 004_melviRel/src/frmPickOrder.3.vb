' Moves the order-picking form from one input field to the next and, when the last field is
' submitted, checks and records the pick. NextControl branches on ctlActiveControl. The order
' field loads the sales order and unlocks the detail panel. The part field reads the selected
' line's serial and lot flags from dsResult and rearranges the bin and serial fields. The bin
' field moves on to the serial field, and the serial field saves the pick as a serial, lot or
' plain quantity pick. Several branches call NextControl again, and the fields bReqSN, bReqLOT and
' setupForLOT_SERIALIZED_MODE carry state from the part step into the later steps.
Imports System.Drawing.Imaging
Imports System.Data.SqlClient
Imports System.Runtime.InteropServices

Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Runs the step that belongs to the field in ctlActiveControl and then moves focus to the
    ''' field the user should fill next. On a validation failure it plays BAD_SOUND, shows a
    ''' message, puts focus back on the field at fault and returns without saving.
    ''' </summary>
    Protected Sub NextControl()

        If Me.ctlActiveControl Is txtORD Then
            ' The rest of this branch runs only when the order lookup succeeds; on failure the
            ' order field stays editable and focus does not move.
            If LookupSalesOrder(True, False) Then
                'Set ORD to read only mode
                strLineItems = "<etrack><header><ordnumber>" + XmlText(Me.txtORD.Text) + "</ordnumber></header>"
                ' With a valid order loaded, the order field is locked and its lookup icon hidden,
                ' so the order cannot change while the detail panel is in use.
                Me.txtORD.Enabled = False
                Me.picORDLookup.Visible = False
                Me.btnNew.Text = "New"
                Me.pnlDetail.Enabled = True
                Me.txtWHSLocation.Visible = True
                ' In the alternate WP mode the bin comes from AltWPModeBinName and the field is
                ' locked, so the user never types a bin.
                If Not String.IsNullOrEmpty(Me.AltWPModeBinName) Then
                    Me.txtWHSLocation.Text = Me.AltWPModeBinName
                    Me.txtWHSLocation.Enabled = False
                Else
                    Me.txtWHSLocation.Enabled = True
                End If

                ' The info PictureBox is created once and reused each time an order is loaded.
                If picInfo Is Nothing Then
                    picInfo = New PictureBox
                End If

                ' The old bitmap is disposed before a new one is loaded from the embedded
                ' resource, so repeated order loads do not keep the old images alive.
                If picInfo.Image IsNot Nothing Then picInfo.Image.Dispose()
                picInfo.Image = New Bitmap(System.Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Info.gif"))
                AddHandler picInfo.Click, AddressOf picInfo_Click

                ' The info icon takes the place of the order lookup icon, which was hidden above.
                picInfo.Left = Me.picORDLookup.Left
                picInfo.Top = Me.picORDLookup.Top

                Dim disabledValue As String = ""
                ' A missing or empty setting counts as "False", so the info button stays enabled
                ' unless the setting is explicitly true.
                disabledValue = Settings("ORDER_PICK_DISABLE_INFO_BUTTON")

                If String.IsNullOrEmpty(disabledValue) Then
                    disabledValue = Convert.ToString(False)
                End If

                If Convert.ToBoolean(disabledValue) Then
                    Me.picInfo.Enabled = False
                End If

                Me.Controls.Add(picInfo)

                ' When neither a lot nor a serial number is required and
                ' PICK_ITEM_WITH_PART_SCAN_2 is true, focus starts on the bin field; otherwise it
                ' starts on the part combo box.
                If Not bReqLOT AndAlso Not bReqSN AndAlso Settings("PICK_ITEM_WITH_PART_SCAN_2").ToLower() = "true" Then

                    Me.txtWHSLocation.Focus()
                Else
                    Me.cmbPartNumber.Focus()
                    If bReqSN AndAlso Settings("PICK_LOAD_FOCUS_ON_SN").ToLower() = "true" Then

                        ' Calls NextControl again so the step after the part field runs straight
                        ' away, sending the user to the serial field; which branch runs depends on
                        ' ctlActiveControl at that moment.
                        NextControl()

                    End If
                End If

            End If

        ElseIf Me.ctlActiveControl Is cmbPartNumber Then
            ' Part step: looks up the selected document line and sets the serial and lot flags
            ' that every later step relies on.
            Dim partView As New DataView

            ' Runs before the filter is built, so the filter reads dsResult as it stands after
            ' this call.
            GetAndSetOptimalDocumentDetail()
            partView.Table = dsResult.Tables(0)
            ' The filter keeps only the rows whose DocumentDetailID equals the combo's selected
            ' value; no matching row means the selection is not part of this order.
            partView.RowFilter = "DocumentDetailID = " & cmbPartNumber.SelectedValue
            If partView.Count = 0 Then
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox("This part number was not found", MsgBoxStyle.Critical)
                Return
            End If
            ' If several rows match, the flags and strDocumentDetailID come from the last one. A
            ' row with no PartName is rejected just like a missing row.
            For Each drv As DataRowView In partView
                If drv.Row.Item("PartName") Is DBNull.Value Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("This part number was not found", MsgBoxStyle.Critical)
                    Return
                End If
                bReqSN = Convert.ToBoolean(drv.Row.Item("RequiresSerialNumber"))
                ' A null RequiresLot counts as "no lot required".
                If (drv.Row.Item("RequiresLot") Is DBNull.Value) Then
                    bReqLOT = False
                Else
                    bReqLOT = drv.Row.Item("RequiresLot")
                End If

                Me.strDocumentDetailID = drv.Row.Item("DocumentDetailID")
            Next
            Me.txtWHSLocation.Visible = True
            Me.Label4.Visible = True

            'Only switch is LOT and System not in LOT_Serialized_Mode
            If bReqLOT = False Then

                ' The bin and serial fields are swapped back when a part without lots follows a
                ' lot part that ran in lot-serialized mode.
                If setupForLOT_SERIALIZED_MODE = True Then

                    ' All sixteen values are read before anything moves, because each control
                    ' takes the old position of its partner.
                    Dim label4X As Integer = Me.Label4.Location.X
                    Dim label4Y As Integer = Me.Label4.Location.Y
                    Dim label4Width As Integer = Me.Label4.Size.Width
                    Dim label4Height As Integer = Me.Label4.Size.Height
                    Dim locationX As Integer = Me.txtWHSLocation.Location.X
                    Dim locationY As Integer = Me.txtWHSLocation.Location.Y
                    Dim locationWidth As Integer = Me.txtWHSLocation.Size.Width
                    Dim locationHeight As Integer = Me.txtWHSLocation.Size.Height
                    Dim lblSNX As Integer = Me.lblSN.Location.X
                    Dim lblSNY As Integer = Me.lblSN.Location.Y
                    Dim lblSNWidth As Integer = Me.lblSN.Size.Width
                    Dim lblSNHeight As Integer = Me.lblSN.Size.Height
                    Dim serialX As Integer = Me.txtSerialNumber.Location.X
                    Dim serialY As Integer = Me.txtSerialNumber.Location.Y
                    Dim serialWidth As Integer = Me.txtSerialNumber.Size.Width
                    Dim serialHeight As Integer = Me.txtSerialNumber.Size.Height

                    ' Label4 and lblSN, and txtWHSLocation and txtSerialNumber, trade positions
                    ' and sizes. For example, Label4 at (10,50) and lblSN at (10,90) end up at
                    ' (10,90) and (10,50). Doing the swap twice restores the layout, and the flag
                    ' records which layout is showing.
                    Me.Label4.Location = New System.Drawing.Point(lblSNX, lblSNY)
                    Me.Label4.Size = New System.Drawing.Size(lblSNWidth, lblSNHeight)
                    Me.txtWHSLocation.Location = New System.Drawing.Point(serialX, serialY)
                    Me.txtWHSLocation.Size = New System.Drawing.Size(serialWidth, serialHeight)
                    Me.lblSN.Location = New System.Drawing.Point(label4X, label4Y)
                    Me.lblSN.Size = New System.Drawing.Size(label4Width, label4Height)
                    Me.txtSerialNumber.Location = New System.Drawing.Point(locationX, locationY)
                    Me.txtSerialNumber.Size = New System.Drawing.Size(locationWidth, locationHeight)

                    setupForLOT_SERIALIZED_MODE = False
                End If

            End If


            ' Serial-numbered parts are picked by serial alone, so the bin field and its label are
            ' hidden.
            If bReqSN Then
                Me.lblSN.Text = "SN"

                'hide bin
                Me.txtWHSLocation.Visible = False
                BinTextBox.HideLabel(txtWHSLocation)
                Me.Label4.Visible = False

                ' ShowBins runs only while bLoadBins is set. The part-scan path clears bLoadBins
                ' for the duration of its simulated Enter press, so the bins are not shown twice.
                If bLoadBins = True Then
                    ShowBins()
                End If

                Me.txtSerialNumber.Focus()
                Me.txtSerialNumber.SelectAll()
            ElseIf bReqLOT Then
                Me.lblSN.Text = "LOT"

                ' In lot-serialized mode the lot field is moved into the bin field's place, so the
                ' lot is scanned first and the bin is filled in later from the lookup result.
                If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) Then

                    ' The flag keeps the swap from running twice when several lot parts are
                    ' selected in a row; it is cleared again when a part without lots is selected.
                    If setupForLOT_SERIALIZED_MODE = False Then

                        Dim label4X As Integer = Me.Label4.Location.X
                        Dim label4Y As Integer = Me.Label4.Location.Y
                        Dim label4Width As Integer = Me.Label4.Size.Width
                        Dim label4Height As Integer = Me.Label4.Size.Height
                        Dim locationX As Integer = Me.txtWHSLocation.Location.X
                        Dim locationY As Integer = Me.txtWHSLocation.Location.Y
                        Dim locationWidth As Integer = Me.txtWHSLocation.Size.Width
                        Dim locationHeight As Integer = Me.txtWHSLocation.Size.Height
                        Dim lblSNX As Integer = Me.lblSN.Location.X
                        Dim lblSNY As Integer = Me.lblSN.Location.Y
                        Dim lblSNWidth As Integer = Me.lblSN.Size.Width
                        Dim lblSNHeight As Integer = Me.lblSN.Size.Height
                        Dim serialX As Integer = Me.txtSerialNumber.Location.X
                        Dim serialY As Integer = Me.txtSerialNumber.Location.Y
                        Dim serialWidth As Integer = Me.txtSerialNumber.Size.Width
                        Dim serialHeight As Integer = Me.txtSerialNumber.Size.Height

                        Me.Label4.Location = New System.Drawing.Point(lblSNX, lblSNY)
                        Me.Label4.Size = New System.Drawing.Size(lblSNWidth, lblSNHeight)
                        Me.txtWHSLocation.Location = New System.Drawing.Point(serialX, serialY)
                        Me.txtWHSLocation.Size = New System.Drawing.Size(serialWidth, serialHeight)
                        Me.lblSN.Location = New System.Drawing.Point(label4X, label4Y)
                        Me.lblSN.Size = New System.Drawing.Size(label4Width, label4Height)
                        Me.txtSerialNumber.Location = New System.Drawing.Point(locationX, locationY)
                        Me.txtSerialNumber.Size = New System.Drawing.Size(locationWidth, locationHeight)

                        setupForLOT_SERIALIZED_MODE = True
                    End If


                    Me.txtSerialNumber.Focus()
                    Me.txtSerialNumber.SelectAll()

                Else
                    ' In alternate WP mode the bin is already filled in and locked, so focus skips
                    ' to the second field.
                    If bUseAltWPMode Then
                        Me.txtSerialNumber.Focus()
                        Me.txtSerialNumber.SelectAll()
                    Else
                        Me.txtWHSLocation.Focus()
                        Me.txtWHSLocation.SelectAll()
                    End If
                End If

            Else
                ' For parts with neither a lot nor a serial number, the second field takes either
                ' a part scan or a typed quantity, and the label shows which one.
                If Settings("PICK_ITEM_WITH_PART_SCAN").ToLower() = "true" Then
                    Me.lblSN.Text = "PN"
                Else
                    Me.lblSN.Text = "QTY"
                End If
                If bUseAltWPMode Then
                    Me.txtSerialNumber.Focus()
                    Me.txtSerialNumber.SelectAll()
                Else
                    Me.txtWHSLocation.Focus()
                    Me.txtWHSLocation.SelectAll()
                End If

            End If

        ElseIf Me.ctlActiveControl Is txtWHSLocation Then
            ' Bin step: after a bin is entered, the cursor goes to the serial, lot or quantity
            ' field.
            Me.txtSerialNumber.Focus()
            Me.txtSerialNumber.SelectAll()
            ' For lot parts in lot-serialized mode, NextControl runs again, so the pick goes ahead
            ' without a further key press.
            If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) AndAlso bReqLOT Then NextControl()
        ElseIf Me.ctlActiveControl Is txtSerialNumber Then
            ' Submit step: the value in txtSerialNumber is a serial number, a lot, a quantity or a
            ' part scan, depending on the flags set in the part step.
            Me.txtSerialNumber.TextPrompt = ""
            If Me.txtLot.Visible Then
                Me.txtLot.Focus()
            Else
                ' Only plain quantity picks check the bin here; serial picks hide the bin, and
                ' lot-serialized lot picks get the bin from the warehouse lookup further down.
                If Not bReqSN AndAlso Not (bReqLOT AndAlso bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction)) Then
                    If (Not BinTextBox.PreValidateBin(Me.txtWHSLocation)) Then    'not PreValidBin
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Error - Check Bin", MessageColor.Bad_RED)
                        Me.txtWHSLocation.Focus()
                        Me.txtWHSLocation.SelectAll()
                        Exit Sub
                    End If
                End If

                ' Both settings fall back to "True" when missing, so part verification and
                ' scan-only verification are on unless a setting is explicitly false.
                Dim sCheckVerify As String = Settings("ORDER_PICK_VERIFY_PART")
                Dim forceVerification As String = Settings("ForceVerificationByScan")

                If String.IsNullOrEmpty(sCheckVerify) Then
                    sCheckVerify = Boolean.TrueString
                End If

                If String.IsNullOrEmpty(forceVerification) Then
                    forceVerification = Boolean.TrueString
                End If


                If Convert.ToBoolean(sCheckVerify) Then

                    ' Lot and serial picks skip the check, and so does part-scan mode, where the
                    ' scan in the second field is checked against the part further down.
                    If bReqLOT OrElse bReqSN Then
                        'Skip....
                    ElseIf Settings("PICK_ITEM_WITH_PART_SCAN").ToLower() = "true" Then
                        'Skip..
                    Else

                        ' The verification dialog appears only while dirtyPart is set.
                        If (dirtyPart) Then


                            'Verify Part
                            Dim verified As Boolean = True
                            ' verifyPart ends the loop when a scan matches. verified goes false on
                            ' a cancel or after the third failed attempt, and that ends the whole
                            ' pick.
                            Dim verifyPart As Boolean = False
                            Dim resetVerificationAttempt As Integer = 0
                            Dim errorNote As String = String.Empty

                            Dim frm As frmDynamicInput = New frmDynamicInput(
                            "Part Verification",
                            "Please verify the part being picked",
                            True,
                            frmDynamicInput.InputMode.GenericText,
                            "",
                            Nothing)

                            ' Each pass shows the dialog once, and the user gets at most three
                            ' attempts.
                            While (Not verifyPart)

                                resetVerificationAttempt = resetVerificationAttempt + 1

                                Try
                                    If (Convert.ToBoolean(forceVerification)) Then
                                        ' With forced verification, each attempt gets a fresh
                                        ' dialog in ScanVerification mode and the previous dialog
                                        ' is disposed.
                                        Dim oldFrm As frmDynamicInput = frm
                                        frm = New frmDynamicInput(
                                        "Part Verification",
                                        "Please verify the part being picked",
                                        True,
                                        frmDynamicInput.InputMode.ScanVerification,
                                        "",
                                        Nothing)
                                        oldFrm.Dispose()

                                        ' These are shared fields on frmDynamicInput, read through
                                        ' the class name, so they are reset before each new dialog
                                        ' instead of on the instance.
                                        frmDynamicInput.time = New DateTime
                                        frmDynamicInput.firstPress = False

                                    End If
                                Catch ex As Exception
                                    'Do not do anything with this exception... its an internal issue that
                                    'sets forcing verification.
                                    SystemUtil.LogError(frm, ex, True, "Issue finding ForceVerificationByScan setting or setting up dynamic form.")
                                End Try

                                ' The reason the previous attempt failed is shown on the next
                                ' dialog.
                                If Not String.IsNullOrEmpty(errorNote) Then
                                    frm.SetError(errorNote)
                                End If

                                Dim res As DialogResult = frm.ShowDialog()
                                If (res = DialogResult.OK) Then

                                    Dim uscanValue As String = frm.DynamicInputValue
                                    ' A part ID of zero or less means the scanned value matches no
                                    ' known part.
                                    Dim partId As Integer = CInt(oParts.PartID(uscanValue))

                                    ' A known part counts as correct only if its name equals the
                                    ' text shown in the part combo box.
                                    If partId <= 0 OrElse oParts.PartName(partId) <> cmbPartNumber.Text Then
                                        verifyPart = False
                                        verified = True
                                        If partId <= 0 Then
                                            errorNote = "Invalid Part Scan!"
                                        Else
                                            errorNote = "Incorrect Part!"
                                        End If
                                    Else

                                        Try
                                            ' With forced verification, a correct value is
                                            ' accepted only if frmDynamicInput.WasScanned is true.
                                            ' Otherwise the loop runs again with the previous
                                            ' error note.
                                            If (Convert.ToBoolean(forceVerification)) Then

                                                'Check the functions that called.
                                                If frmDynamicInput.WasScanned Then
                                                    verifyPart = True
                                                    verified = True
                                                End If

                                            Else
                                                verifyPart = True
                                                verified = True
                                            End If
                                        Catch ex As Exception
                                            SystemUtil.LogError(frm, ex, True, "Issue initiating scan verification setting.")
                                            'Do not do anything with this exception... its an internal issue that
                                            'sets forcing verification.
                                        End Try
                                    End If

                                Else
                                    ' Any dialog result other than OK cancels the pick.
                                    verified = False
                                End If


                                ' Example: three wrong scans. Attempts 1 and 2 set errorNote and
                                ' loop again; on attempt 3 the counter is 3, verified is set false
                                ' and the too-many-scans message appears.
                                If (verified) AndAlso Not verifyPart AndAlso resetVerificationAttempt = 3 Then
                                    verified = False
                                End If


                                If (Not verified) Then

                                    ' A cancel on the third attempt also reaches this branch with
                                    ' the counter at 3, so it shows the too-many-scans message,
                                    ' not "Pick Canceled".
                                    If resetVerificationAttempt = 3 Then
                                        SystemUtil.PlaySound(BAD_SOUND)
                                        SetMessage("Too Many Incorrect Part Scans.", MessageColor.Bad_RED)
                                        MsgBox("You have scanned the incorrect part too many times!  Please start again.", MsgBoxStyle.Critical)
                                    Else
                                        SystemUtil.PlaySound(BAD_SOUND)
                                        SetMessage("Pick Canceled.", MessageColor.Bad_RED)
                                        MsgBox("Pick Canceled.")
                                    End If

                                    Me.cmbPartNumber.Focus()
                                    frm.Dispose()
                                    Exit Sub
                                End If
                            End While
                            frm.Dispose()
                        End If
                    End If

                Else

                    If (dirtyPart) Then

                        If bReqLOT OrElse bReqSN Then
                            'Skip....
                        ElseIf Settings("PICK_ITEM_WITH_PART_SCAN").ToLower() = "true" Then
                            'Skip..
                        End If


                    End If

                End If

                ' When "To Carton" is checked and no carton exists, the user can have one created
                ' through the add-carton handler or cancel the pick.
                If Me.cbToCarton.Checked Then
                    If Me.cmbActiveCarton.Items.Count = 0 Then
                        If (MsgBox(
                            "Use 'To Carton' is Checked but there are no active cartons. Create Carton and Continue?",
                            MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.No) Then

                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage("Pick Canceled.", MessageColor.Bad_RED)
                            MsgBox("Pick Canceled.")
                            Exit Sub
                        End If
                        btnAddCarton_Click(Nothing, Nothing)
                        ' Pending UI messages are processed before the carton selection is read on
                        ' the next line.
                        Application.DoEvents()
                    End If
                    ' Even after a carton is created, the pick stops unless the combo box has a
                    ' non-blank selected value.
                    If Me.cmbActiveCarton.SelectedValue Is Nothing OrElse Me.cmbActiveCarton.SelectedValue.ToString.Trim = "" Then
                        SetMessage("Pick Canceled. Must Select Carton", MessageColor.Bad_RED)
                        MsgBox("Use 'To Carton' is Checked but there are no active cartons selected. Pick Canceled.")
                        Exit Sub
                    End If
                End If

                ' Serial path. The line item, the carton entry and the label are produced only
                ' after SaveSerialnumber returns true.
                If Me.bReqSN Then

                    If SaveSerialnumber() Then
                        AddLineItemsSerial(cmbPartNumber.Text, txtWHSLocation.Text, txtSerialNumber.Text)
                        If Me.cbToCarton.Checked Then
                            ' Each serial number adds a quantity of 1 to the selected carton.
                            AddToCarton(CInt(cmbActiveCarton.SelectedValue), CInt(oPart.PartID(cmbPartNumber.Text)), 1, "", txtSerialNumber.Text)
                        End If

                        ' A label prints after each pick only when printing on pick is on and
                        ' printing is not held until the end of the order.
                        If Settings("PRINT_ON_ORDER_PICK").ToLower = "true" AndAlso Settings("PRINT_ON_ORDER_PICK_END").ToLower() <> "true" Then
                            Dim lp As New cPrint(SystemConstants.PrinterIP)
                            Dim ZPLString As String
                            ZPLString = lp.AssetLabel(cmbPartNumber.Text, txtSerialNumber.Text, "", "", txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                            ' The hide-QTY setting turns off the quantity field on the printed
                            ' label.
                            lp.PrintLabel(lp.PORT_PRINT_ADDRESS, ZPLString, cPrint.PrinterType.PORTABLE, Not (Settings("PICKASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")

                        End If

                        ' With BACK_TO_PART_ON_SN_SCAN off, focus stays on the serial field. With
                        ' it on and the fulfilled option off, focus always returns to the part.
                        ' With both on, focus returns to the part only when GetLineQtyLeft returns
                        ' 0; for example, 2 still left keeps the serial field.
                        Dim goBackToPartNumberAfterSerialNumber As Boolean = True
                        Dim msgForceSerialNumberScan As String = Settings("BACK_TO_PART_ON_SN_SCAN")
                        Dim msgForceQTYScan As String = Settings("BACK_TO_PART_ON_QTY_SCAN_ON_FULFILLED")
                        Dim fulfilledQtyNeedScanValue As Double = oShipping.GetLineQtyLeft(Convert.ToInt32(cmbPartNumber.SelectedValue))
                        If Settings("BACK_TO_PART_ON_SN_SCAN").ToLower() = "true" Then
                            If Settings("BACK_TO_PART_ON_QTY_SCAN_ON_FULFILLED").ToLower() = "true" Then
                                If oShipping.GetLineQtyLeft(Convert.ToInt32(cmbPartNumber.SelectedValue)) = 0 Then
                                    goBackToPartNumberAfterSerialNumber = False
                                End If
                            Else
                                goBackToPartNumberAfterSerialNumber = False
                            End If
                        End If

                        txtSerialNumber.Text = ""
                        If goBackToPartNumberAfterSerialNumber Then
                            Me.txtSerialNumber.Focus()
                        Else
                            SystemUtil.PlaySound(BAD_SOUND)
                            Me.cmbPartNumber.Focus()
                        End If

                    Else
                        ' After a failed save the text stays and is selected, so the next scan
                        ' replaces it.
                        Me.txtSerialNumber.SelectAll()
                    End If

                ElseIf Me.bReqLOT Then
                    'Move to next section
                    Dim qty As Decimal?

                    ' qty stays Nothing unless the lot-serialized lookup returns a quantity.
                    ' Nothing means the lot dialog will ask for the quantity.
                    qty = Nothing

                    If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) Then

                        Dim whc As WELMETEC_Warehouse.warehouse

                        whc = WS.Warehouse
                        Dim locId As Integer?

                        locId = Nothing

                        ' An empty bin is passed as a Nothing location, so the lookup can find the
                        ' lot in any bin.
                        If Not String.IsNullOrEmpty(Me.txtWHSLocation.Text) Then
                            locId = whc.GetWarehouseLocationID(Me.txtWHSLocation.Text)
                        End If

                        ' The part ID is read from the row whose DocumentDetailID matches the
                        ' selection and stays -1 if no such row or PartID column exists.
                        Dim dr As DataRow() = dsResult.Tables(0).Select("DocumentDetailID = " & cmbPartNumber.SelectedValue)
                        Dim partId As Integer = -1

                        If dr IsNot Nothing AndAlso dr.Length > 0 Then
                            If dsResult.Tables(0).Columns.Contains("PartID") Then
                                partId = dr(0)("PartID")
                            End If
                        End If

                        Dim slmgi As WELMETEC_Warehouse.LotSerializedInformation = whc.LotSerializedModeGetInformation3(Me.txtSerialNumber.Text, partId, locId)

                        ' Success fills in the quantity and the bin name from the lookup.
                        ' MultipleResults asks for a bin scan. NotFound and NoInventoryLeft ask
                        ' for another lot. Any other result goes on with qty still Nothing.
                        Select Case slmgi.result
                            Case WELMETEC_Warehouse.ResultType.Success
                                qty = slmgi.Qty
                                Me.txtWHSLocation.Text = slmgi.WHName

                            Case WELMETEC_Warehouse.ResultType.MultipleResults

                                SystemUtil.PlaySound(BAD_SOUND)
                                MsgBox(slmgi.resultMessage & " You will need to scan the bin.")

                                Me.txtWHSLocation.Focus()
                                Me.txtWHSLocation.SelectAll()

                                Exit Sub
                            Case WELMETEC_Warehouse.ResultType.NotFound, WELMETEC_Warehouse.ResultType.NoInventoryLeft
                                SystemUtil.PlaySound(BAD_SOUND)
                                MsgBox(slmgi.resultMessage)
                                SetMessage(slmgi.resultMessage, MessageColor.Bad_RED)
                                Me.txtSerialNumber.Focus()
                                Me.txtSerialNumber.SelectAll()
                                Exit Sub
                        End Select
                    End If

                    ' When a carton is required, "To Carton" must be checked and the selected
                    ' carton ID must be greater than zero.
                    If bRequireCarton Then
                        If cbToCarton.Checked AndAlso Not String.IsNullOrEmpty(CStr(cmbActiveCarton.SelectedValue)) Then
                            If CInt(cmbActiveCarton.SelectedValue) <= 0 Then
                                SystemUtil.PlaySound(BAD_SOUND)
                                SetMessage("You must select a carton", MessageColor.Bad_RED)
                                Me.txtSerialNumber.SelectAll()
                                Me.txtSerialNumber.Focus()
                                Exit Sub
                            End If
                        Else
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage("You must select a carton", MessageColor.Bad_RED)
                            Me.txtSerialNumber.SelectAll()
                            Me.txtSerialNumber.Focus()
                            Exit Sub
                        End If
                    End If
                    'Check Lot / Serial
                    If Settings("WARN_LOT_LIFO_FIFO").ToLower = "true" Then
                        Dim lifoFifoLot As String
                        lifoFifoLot = String.Empty
                        ' These lookups read the row at the combo's SelectedIndex, which assumes
                        ' the combo items are in the same order as the table rows.
                        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower() = "true" Then
                            'Verify LOT Number
                            lifoFifoLot = oShipping.VerifyLotNumberByLocation(dsResult.Tables(0).Rows(Me.cmbPartNumber.SelectedIndex).Item("PartID"), Me.txtSerialNumber.Text, FromLocationID)
                        Else

                            'Verify LOT Number
                            lifoFifoLot = oShipping.VerifyLotNumber(dsResult.Tables(0).Rows(Me.cmbPartNumber.SelectedIndex).Item("PartID"), Me.txtSerialNumber.Text)
                        End If
                        ' The comparison is case-sensitive. A different lot blocks the pick when
                        ' FORCE_LOT_LIFO_FIFO is on; otherwise the user is asked whether to go on.
                        If String.Compare(lifoFifoLot, txtSerialNumber.Text) <> 0 Then
                            If Settings("FORCE_LOT_LIFO_FIFO").ToLower = "true" Then
                                SetMessage("Not Saved !!!", MessageColor.Bad_RED)
                                Exit Sub
                            Else
                                If MsgBox("Use Lot: " & lifoFifoLot & " First. Based On FIFO or LIFO Settings.  Would you still like to continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                    SetMessage("Not Saved !!!", MessageColor.Bad_RED)
                                    Exit Sub
                                End If
                            End If
                        End If
                    End If

                    'Get quantity to process.

                    'Get our information from lot prompt
                    Dim lotPick As WELMETEC_Shipping.LotPickPrompt =
                        oShipping.PickLotPrompt(
                        CInt(strDocumentDetailID),
                        dsResult.Tables(0).Rows(Me.cmbPartNumber.SelectedIndex).Item("PartID"),
                        Me.txtWHSLocation.Text,
                        Me.txtSerialNumber.Text)

                    ' Bin, lot and part errors are checked in that order; the first one found
                    ' stops the pick and puts focus on the field at fault.
                    If lotPick.BinError IsNot Nothing Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.BinError, MessageColor.Bad_RED)
                        MsgBox(lotPick.BinError)
                        Me.txtWHSLocation.Focus()
                        Me.txtWHSLocation.SelectAll()
                        Exit Sub
                    End If

                    If lotPick.LotError IsNot Nothing Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.LotError, MessageColor.Bad_RED)
                        MsgBox(lotPick.LotError)
                        Me.txtSerialNumber.Focus()
                        Me.txtSerialNumber.SelectAll()
                        Exit Sub
                    End If

                    If lotPick.PartError IsNot Nothing Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.PartError, MessageColor.Bad_RED)
                        MsgBox(lotPick.PartError)
                        Me.cmbPartNumber.Focus()
                        Exit Sub
                    End If

                    ' Every prompt that is present is shown, even after an earlier one was
                    ' cancelled, and a cancel on any of them stops the pick.
                    Dim stopWorking As Boolean = False
                    If lotPick.ErrorPrompt1 IsNot Nothing AndAlso MsgBox(lotPick.ErrorPrompt1, vbOKCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.ErrorPrompt1, MessageColor.Bad_RED)
                        stopWorking = True
                    End If

                    If lotPick.ErrorPrompt2 IsNot Nothing AndAlso MsgBox(lotPick.ErrorPrompt2, vbOKCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.ErrorPrompt2, MessageColor.Bad_RED)
                        stopWorking = True
                    End If

                    If lotPick.ErrorPrompt3 IsNot Nothing AndAlso MsgBox(lotPick.ErrorPrompt3, vbOKCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(lotPick.ErrorPrompt3, MessageColor.Bad_RED)
                        stopWorking = True
                    End If


                    If stopWorking Then Exit Sub

                    ' The document ID is read from row 0, on the basis that every row in the table
                    ' belongs to the same document.
                    Dim lotInfo As New frmPickOrderLotInfo(lotPick, Me.txtSerialNumber.Text,
                                                      dsResult.Tables(0).Rows(0).Item("DocumentID"),
                                                      strDocumentDetailID,
                                                      dsResult.Tables(0).Rows(Me.cmbPartNumber.SelectedIndex).Item("PartID"),
                                                      Me.txtWHSLocation.Text,
                                                      Me.cbToCarton.Checked,
                                                      cmbActiveCarton.SelectedValue)

                    'Check Settings
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        lotInfo.FromLocationID = FromLocationID
                    End If

                    Dim results As DialogResult
                    ' In SubmitQty mode, with a quantity from the lot-serialized lookup, the
                    ' quantity is processed without showing the dialog, and the result is read
                    ' from the form's DialogResult.
                    If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.SubmitQty) AndAlso qty.HasValue Then
                        lotInfo.ProcessSpecifiedQty(qty.Value)
                        results = lotInfo.DialogResult
                    Else
                        results = lotInfo.ShowDialog()
                    End If

                    ' OK records the line. Retry and Abort clear the lot and return. Any other
                    ' result shows "Canceled - not saved" and goes on to the clearing and focus
                    ' code below.
                    If results = DialogResult.OK Then
                        SetMessage("SAVED...", MessageColor.Good_GREEN)
                        AddLineItemsLot(lotInfo.txtQty.Text, cmbPartNumber.Text, txtWHSLocation.Text, txtSerialNumber.Text)
                    ElseIf (results = DialogResult.Retry) Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Select another lot?", MessageColor.Bad_RED)
                        Me.txtSerialNumber.Text = ""
                        Me.txtSerialNumber.Focus()
                        Exit Sub

                    ElseIf (results = DialogResult.Abort) Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Please Select Best Lot", MessageColor.Bad_RED)
                        Me.txtSerialNumber.Text = ""
                        Me.txtSerialNumber.Focus()
                        Exit Sub
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Canceled - not saved", MessageColor.Bad_RED)
                    End If
                    ' A lot label prints only for an OK result, using the quantity confirmed in
                    ' the lot dialog.
                    If results = DialogResult.OK AndAlso Settings("PRINT_ON_ORDER_PICK").ToLower = "true" AndAlso Settings("PRINT_ON_ORDER_PICK_END").ToLower() <> "true" Then
                        Dim lp As New cPrint(SystemConstants.PrinterIP)
                        Dim ZPLString As String
                        ZPLString = lp.LotLabel(cmbPartNumber.Text, txtSerialNumber.Text, Convert.ToDouble(lotInfo.txtQty.Text), "", "", txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                        lp.PrintLabel(lp.PORT_PRINT_ADDRESS, ZPLString, cPrint.PrinterType.PORTABLE, Not (Settings("PICKLOT_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
                    End If
                    txtSerialNumber.Text = ""
                    Me.txtSerialNumber.Focus()
                    ' The same part-return rules as the serial path: always back to the part, or
                    ' only once GetLineQtyLeft returns 0.
                    If Settings("BACK_TO_PART_ON_QTY_SCAN").ToLower() = "true" Then
                        If Settings("BACK_TO_PART_ON_QTY_SCAN_ON_FULFILLED").ToLower() = "true" Then
                            If oShipping.GetLineQtyLeft(Convert.ToInt32(cmbPartNumber.SelectedValue)) = 0 Then
                                SystemUtil.PlaySound(BAD_SOUND)
                                Me.cmbPartNumber.Focus()
                            End If
                        Else
                            SystemUtil.PlaySound(BAD_SOUND)
                            Me.cmbPartNumber.Focus()
                        End If
                    End If
                Else
                    'Is this a Part scan?
                    If Settings("PICK_ITEM_WITH_PART_SCAN").ToLower() = "true" Then
                        If Settings("PICK_ITEM_WITH_PART_SCAN_2").ToLower() = "true" Then
                            ' With PICK_ITEM_WITH_PART_SCAN_2, the scan selects the part itself by
                            ' running the combo's Enter handler. bLoadBins is turned off for that
                            ' call and restored afterwards.
                            cmbPartNumber.SetSmartComboBoxValue(txtSerialNumber.Text)

                            Me.cmbPartNumber.Focus()
                            Dim _loadBin As Boolean = bLoadBins
                            bLoadBins = False
                            cmbPartNumber_KeyPress(Nothing, New KeyPressEventArgs(Chr(Keys.Enter)))
                            bLoadBins = _loadBin
                            'Lot / Serial Number found
                            If bReqLOT OrElse bReqSN Then
                                ShowBins()
                                SystemUtil.PlaySound(BAD_SOUND)
                                txtSerialNumber.Text = String.Empty
                                Exit Sub
                            End If
                        End If
                        ' The scan must match the selected part before a quantity is saved.
                        If Not cmbPartNumber.VerifyScan(txtSerialNumber.Text) Then
                            Cursor.Current = Cursors.Default
                            SystemUtil.PlaySound(BAD_SOUND)
                            SetMessage("Incorrect Part Scan", MessageColor.Bad_RED)
                            txtSerialNumber.Text = ""
                            Me.txtSerialNumber.Focus()
                            Exit Sub
                        End If
                        txtSerialNumber.Text = "1"

                    End If
                    ' The line item, the label and the focus move happen only after SavePartQTY
                    ' returns true.
                    If SavePartQTY() Then

                        AddLineItemsQty(txtSerialNumber.Text, cmbPartNumber.Text, txtWHSLocation.Text)
                        If Settings("PRINT_ON_ORDER_PICK").ToLower = "true" AndAlso Settings("PRINT_ON_ORDER_PICK_END").ToLower() <> "true" Then
                            Dim lp As New cPrint(SystemConstants.PrinterIP)
                            Dim ZPLString As String
                            ZPLString = lp.PartQTYLabel(cmbPartNumber.Text, Convert.ToDouble(txtSerialNumber.Text), "", "", txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                            lp.PrintLabel(lp.PORT_PRINT_ADDRESS, ZPLString, cPrint.PrinterType.PORTABLE, Not (Settings("PICKITEM_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
                        End If

                        txtSerialNumber.Text = ""
                        Me.txtSerialNumber.Focus()
                        ' With PICK_ITEM_WITH_PART_SCAN_2, focus always stays on the scan field
                        ' for the next part; otherwise the part-return settings apply as in the
                        ' other paths.
                        If CStr(Settings("PICK_ITEM_WITH_PART_SCAN_2")).ToLower = "true" Then
                            Me.txtSerialNumber.Focus()
                        Else
                            If Settings("BACK_TO_PART_ON_QTY_SCAN").ToLower() = "true" Then
                                If Settings("BACK_TO_PART_ON_QTY_SCAN_ON_FULFILLED").ToLower() = "true" Then
                                    If oShipping.GetLineQtyLeft(Convert.ToInt32(cmbPartNumber.SelectedValue)) = 0 Then
                                        SystemUtil.PlaySound(BAD_SOUND)
                                        cmbPartNumber.Focus()
                                    End If
                                Else
                                    SystemUtil.PlaySound(BAD_SOUND)
                                    cmbPartNumber.Focus()
                                End If
                            End If
                        End If
                    Else
                        Me.txtSerialNumber.SelectAll()
                    End If

                    ' In part-scan mode the field is cleared even after a failed save, so the "1"
                    ' set above never stays behind as a scan.
                    If Settings("PICK_ITEM_WITH_PART_SCAN").ToLower() = "true" Then
                        txtSerialNumber.Text = ""
                    End If
                End If
                ' The carton display is refreshed after every submission that is not ended early
                ' by an Exit Sub.
                ToggleCartonsDisplay()

            End If

        ElseIf Me.ctlActiveControl Is txtLot Then


        End If


    End Sub


End Class
