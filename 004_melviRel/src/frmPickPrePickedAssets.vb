' Picks the assets of a sales order whose lines were already pre-picked. The operator enters or
' looks up an order number, and LoadOrder checks it and stores DocumentID, DocNumber, dsResult and
' FromLocationID before it enables the pick panel. Each serial scanned is then handled by
' SaveSerialnumber, which reads that stored state. It checks the serial, matches it to an
' unfulfilled pre-picked line and ships it through the shipping service, then may also add it to a
' carton and print a label. Every saved serial adds an XML line to strLineItems, which LoadOrder
' opens with a header and the Closing handler finishes and sends as a notification event.
Imports System.ComponentModel

Public Class frmPickPrePickedAssets
    Implements frmBaseInterface

    Sub New()

        ' PreFormatWindow is called after InitializeComponent because it works on the controls and
        ' the menu that the designer code creates.
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Call this immediately after InitilizeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)

    End Sub
#Region " Globals "
    ' global variables
    Protected DocNumber As String
    ''' <summary>
    ''' The order's ID as the transaction service returns it; a value above zero means the order was
    ''' found, and it is converted to Int32 for the other service calls.
    ''' </summary>
    Protected DocumentID As Double
    ''' <summary>
    ''' Holds -1 until LoadOrder resolves a source location; it is passed to MatchPreChosenAsset and
    ''' to the pre-pick list lookup.
    ''' </summary>
    Protected FromLocationID As Integer
    ''' <summary>
    ''' The sales order document from LoadOrder; its first row supplies the destination LocationID
    ''' for shipping and the DocumentID for new cartons.
    ''' </summary>
    Protected dsResult As DataSet
    ''' <summary>
    ''' Serials saved in this session, stored uppercased with trailing spaces trimmed, so "ab12 "
    ''' and "AB12" count as the same serial.
    ''' </summary>
    Protected aSerialNumber As ArrayList
    ''' <summary>
    ''' XML text built up over the session: the header comes from LoadOrder, one SerialLine per
    ''' saved serial, and the closing root tag is added when the form closes.
    ''' </summary>
    Protected strLineItems As String
    Protected oShipping As WELMETEC_Shipping.shipping
    Protected oTran As WELMETEC_Transactions.transactions
    Protected oParts As WELMETEC_Parts.parts
    Protected oSupport As WELMETEC_Support.support
    Protected oWare As WELMETEC_Warehouse.warehouse
#End Region

#Region " Form Events "
    ''' <summary>
    ''' Takes the service references from WS and creates aSerialNumber, so SaveSerialnumber needs
    ''' this handler to have run first.
    ''' </summary>
    Private Sub frmPickPrePickedAssets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' Call this immediately after InitilizeComponent()
        SystemUtil.FormatWindow(Me)
        picLookup.Image = Common.DrawLookup()
        picORDLookup.Image = Common.DrawLookup()
        oShipping = WS.Shipping
        oTran = WS.Transactions
        oParts = WS.Parts
        oSupport = WS.Support
        oWare = WS.Warehouse
        aSerialNumber = New ArrayList()
        txtORD.Focus()
        txtORD.SelectAll()
    End Sub

    ''' <summary>
    ''' Runs a chain of checks on the typed order number; each failure writes a red message and puts
    ''' focus back in the order box so the operator can try again.
    ''' </summary>
    Private Sub LoadOrder()
        If Not String.IsNullOrEmpty(txtORD.Text) Then
            DocumentID = oTran.DocumentID(txtORD.Text)
            If DocumentID > 0 Then
                ' Rejects orders that have no pre-document lines, since there would be nothing
                ' pre-picked to match against.
                If oTran.HasPreDocumentLinesByDocument(Convert.ToInt32(DocumentID)) Then
                    ' An order whose pre-pick is still incomplete is turned away with a warning
                    ' sound before anything else is loaded.
                    If oTran.OrderIsPrePickedOrPreReceivedIncomplete(txtORD.Text) Then
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        DisplayError("The transaction needs to be fully Pre-Picked before it can be picked.")
                        txtORD.Focus()
                        txtORD.SelectAll()
                    Else
                        ' The number is read back from the ID, so the sales order query and the
                        ' XML header use the number as it is stored, not as it was typed.
                        DocNumber = oTran.DocumentNumber(DocumentID)
                        dsResult = oTran.SalesOrderDocument(DocNumber)
                        ' A missing or empty result table is treated as an invalid document
                        ' number.
                        If Not dsResult Is Nothing AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
                            ' Locks the order input so the rest of the session stays tied to this
                            ' one order.
                            txtORD.Enabled = False
                            picORDLookup.Enabled = False
                            btnOpen.Enabled = False
                            pnlPick.Enabled = True

                            ' The carton controls stay visible only when the setting is "true" in
                            ' any letter case.
                            If Not Settings("ALLOW_PICK_TO_CONTAINER").ToLower = "true" Then
                                cbToCarton.Visible = False
                                cmbActiveCarton.Visible = False
                                btnAddCarton.Visible = False
                            End If

                            FromLocationID = -1


                            ' When locations are required, the source is taken from the first of
                            ' these that has a value: the order's FROMLocationID column, then the
                            ' active user's LocationID, then a client prompt followed by a depot
                            ' location prompt.
                            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                                If FromLocationID <= 0 Then
                                    Dim findFromLoc As Boolean = True
                                    If dsResult.Tables(0).Columns.Contains("FROMLocationID") Then
                                        If Not dsResult.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value Then
                                            FromLocationID = Convert.ToInt32(dsResult.Tables(0).Rows(0)("FROMLocationID"))
                                            findFromLoc = False
                                        End If
                                    End If

                                    If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                                        If findFromLoc Then
                                            FromLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                                            findFromLoc = False
                                        End If
                                    End If

                                    If findFromLoc Then
                                        Dim sClientID As String
                                        ' The value the client dialog returns is converted to an
                                        ' integer and passed to the location dialog, so only
                                        ' locations of that client are offered there.
                                        Dim dynInputClient As New frmDynamicInput("Client Name", "Enter Client Name", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                                        dynInputClient.ShowDialog()

                                        If dynInputClient.DialogResult = System.Windows.Forms.DialogResult.OK Then
                                            sClientID = dynInputClient.DynamicInputValue
                                            Dim sLocationID As String
                                            Dim dynInputLocation As New frmDynamicInput("Depot Location", "Enter Depot Location Name", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                                            dynInputLocation.ClientID = Convert.ToInt32(sClientID)
                                            dynInputLocation.ShowDialog()

                                            If dynInputLocation.DialogResult = System.Windows.Forms.DialogResult.OK Then
                                                sLocationID = dynInputLocation.DynamicInputValue
                                                FromLocationID = Convert.ToInt32(sLocationID)
                                            Else
                                                ' If either dialog is cancelled, FromLocationID
                                                ' stays -1 and loading still goes on after the
                                                ' message.
                                                MessageBox.Show("Client & Location Required Based On Settings")
                                            End If
                                        Else
                                            MessageBox.Show("Client & Location Required Based On Settings")
                                        End If
                                    End If
                                End If
                            End If

                            ' Escape makes the order number safe inside XML, so "SO&1" is written
                            ' as "SO&amp;1"; the root element is left open until the form closes.
                            strLineItems = "<etrack>" & "<header>" & "<ordnumber>" & System.Security.SecurityElement.Escape(DocNumber) & "</ordnumber>" & "</header>"

                            txtSN.Focus()
                            txtSN.SelectAll()
                        Else
                            DisplayError("Invalid Sales Order Doc Number")
                            txtORD.Focus()
                            txtORD.SelectAll()
                        End If
                    End If
                Else
                    DisplayError("The order does not contain any PrePicked Assets")
                    txtORD.Focus()
                    txtORD.SelectAll()
                End If
            Else
                DisplayError("Please give a valid doc number")
                txtORD.Focus()
                txtORD.SelectAll()
            End If
        Else
            DisplayError("Please give a valid doc number")
            txtORD.Focus()
            txtORD.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' The three message helpers share one label and show the kind of message by colour: red for
    ''' errors, black for information, green for success.
    ''' </summary>
    Private Sub DisplayError(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Red
    End Sub

    Private Sub DisplayMessage(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Black
    End Sub

    Private Sub DisplaySuccess(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Green
    End Sub

    Private Sub ClearCartonList()
        ' The binding is cleared before Items.Clear because WinForms does not allow the item list
        ' to be changed while a DataSource is set.
        cmbActiveCarton.DisplayMember = ""
        cmbActiveCarton.ValueMember = ""
        cmbActiveCarton.DataSource = Nothing
        cmbActiveCarton.Items.Clear()
    End Sub

    ''' <summary>
    ''' Binds the carton box to the order's cartons, showing CartonNumber and returning CartonID as
    ''' the selected value; an empty list clears the box.
    ''' </summary>
    Private Sub LoadCartonList()
        If DocumentID > 0 Then
            Try
                Dim ds As DataSet = oShipping.ReturnCartonList(CInt(DocumentID))
                If Not ds.Tables(0) Is Nothing AndAlso ds.Tables(0).Rows.Count > 0 Then
                    cmbActiveCarton.DisplayMember = "CartonNumber"
                    cmbActiveCarton.ValueMember = "CartonID"
                    cmbActiveCarton.DataSource = ds.Tables(0)
                Else
                    ClearCartonList()
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If
    End Sub

    ''' <summary>
    ''' Returns the result of the ship call, and False whenever a check or the call fails. The
    ''' checks run in order: the serial must exist, must not have been scanned already in this
    ''' session, and must match an unfulfilled pre-picked line.
    ''' </summary>
    Private Function SaveSerialnumber() As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            Dim iAssetID As Double = oSupport.GetAssetIDBySerialNumber(txtSN.Text)
            If iAssetID <= 0 Then
                DisplayError("This serial number does not exist.")
                SystemUtil.PlaySound(BAD_SOUND)
                Cursor.Current = Cursors.Default
                SaveSerialnumber = False
                txtSN.SelectAll()
                txtSN.Focus()
                Exit Function
            End If
            ' This check uses the same uppercase, trimmed form that is stored after a save, so a
            ' repeat with other casing is still caught.
            If aSerialNumber.Contains(txtSN.Text.ToUpper().TrimEnd()) Then
                DisplayError("This serial number has already been scanned in.")
                SystemUtil.PlaySound(BAD_SOUND)
                Cursor.Current = Cursors.Default
                txtSN.SelectAll()
                txtSN.Focus()
                Return False
            End If

            ' Matches on order, source location and raw serial; the pre-line ID it returns links
            ' the scan to the pre-picked line it fulfils.
            Dim iPreChosenAssetID As Integer = oTran.MatchPreChosenAsset(Convert.ToInt32(DocumentID), FromLocationID, txtSN.Text)
            If iPreChosenAssetID <= 0 Then
                ' Make Sure serial number is conected to pre transaction
                DisplayError("The information given does not match any unfulfilled PrePicked assets!")
                SystemUtil.PlaySound(BAD_SOUND)
                Cursor.Current = Cursors.Default
                txtSN.SelectAll()
                txtSN.Focus()
                Return False
            Else
                ' The bin from the asset's warehouse location goes on the label and into the XML;
                ' it stays Nothing when there is no row or no Bin column.
                Dim dsDefaultWarehouseLocation As DataSet = oParts.AssetWarehouseLocation(txtSN.Text)
                Dim strWarehouseLoc As String = Nothing
                If Not dsDefaultWarehouseLocation Is Nothing AndAlso dsDefaultWarehouseLocation.Tables.Count > 0 _
                                            AndAlso dsDefaultWarehouseLocation.Tables(0).Rows.Count > 0 AndAlso _
                                            dsDefaultWarehouseLocation.Tables(0).Columns.Contains("Bin") Then
                    strWarehouseLoc = Convert.ToString(dsDefaultWarehouseLocation.Tables(0).Rows(0)("Bin"))
                End If
                Dim iPartID As Double = Convert.ToDouble(oParts.PartIDFromAssetID(Convert.ToInt32(iAssetID)))
                ' The destination is the LocationID in the first row of the sales order document.
                Dim dToLocationID As Double = Convert.ToDouble(dsResult.Tables(0).Rows(0)("LocationID"))
                Dim dDocumentDetailID As Double = oTran.GetDocumentDetailByPreDocumentLineItemID(iPreChosenAssetID)

                Dim bResult As Boolean
                ' With PREVENT_OVERPICK set, a False from the ship call stops here before the
                ' serial is recorded, added to a carton or printed.
                If Settings("PREVENT_OVERPICK").ToLower = "true" Then
                    bResult = oShipping.ShipSerialNumberNoOverpickWithPreLine(iPartID, txtSN.Text, dToLocationID, dDocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")), iPreChosenAssetID)
                    If Not bResult Then
                        txtSN.SelectAll()
                        txtSN.Focus()
                        DisplayError("Over Pick")
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        Return False
                    End If
                Else
                    bResult = oShipping.ShipSerialNumberWithPreLine(iPartID, txtSN.Text, dToLocationID, dDocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")), iPreChosenAssetID)
                End If

                Cursor.Current = Cursors.Default
                SystemUtil.PlaySound(GOOD_SOUND)
                DisplaySuccess("Saved...")

                ' The serial is recorded only after the ship call, so one that failed can be
                ' scanned again.
                aSerialNumber.Add(txtSN.Text.ToUpper().TrimEnd())
                Dim partName As String = oParts.PartName(Convert.ToInt32(iPartID))
                AddLineItemsSerial(partName, strWarehouseLoc, txtSN.Text, Convert.ToString(oTran.GetDocumentDetailByPreDocumentLineItemID(iPreChosenAssetID)))
                ' If adding to carton...
                If cbToCarton.Checked Then
                    ' The carton's selected value and the part ID are passed to integer
                    ' parameters; each serial adds one carton line with quantity 1.
                    AddToCarton(cmbActiveCarton.SelectedValue, iPartID, 1, "", txtSN.Text)
                End If
                ' Print a label
                If Settings("PRINT_ON_ORDER_PICK").ToLower = "true" Then
                    Dim oPrint As New cPrint(SystemConstants.PrinterIP)
                    Dim strLabel As String = oPrint.AssetLabel(partName, txtSN.Text, "", "", strWarehouseLoc, cPrint.PrinterType.PORTABLE)
                    ' The quantity field on the print dialog is shown unless
                    ' PICKASSET_HIDE_QTY_LABELS_FIELD is "true".
                    oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, strLabel, cPrint.PrinterType.PORTABLE, Not (Settings("PICKASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true"), -1, "Label QTY")
                End If

                ' Reset serial field
                txtSN.Text = ""
                txtSN.Focus()

                SaveSerialnumber = bResult
            End If


        Catch ex As Exception
            ' Any exception resets the cursor, plays the error sound, shows the error number and
            ' text from Err, and makes the function return False.
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            DisplayError(Err.Description)
            SaveSerialnumber = False
        End Try
        Cursor.Current = Cursors.Default
    End Function

    Private Sub AddToCarton(ByVal iCartonID As Integer, ByVal iPartID As Integer, ByVal dQTY As Double, ByVal sNotes As String, ByVal sSerialNumber As String)
        ' Inserts one carton line for the given carton, part, quantity, notes and serial through
        ' the shipping service.
        Dim ds As DataSet = oShipping.InsertCartonLine(iCartonID, iPartID, dQTY, sNotes, sSerialNumber)
    End Sub

    Private Sub AddLineItemsSerial(ByVal partName As String, ByVal whName As String, ByVal serial As String, ByVal strDocumentDetailID As String)

        ' Each saved serial adds one SerialLine with quantity fixed at 1. The text fields are
        ' escaped for XML, and the detail ID is a number converted to text, so it goes in as is.
        strLineItems += "<SerialLine>" & _
                "<DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID>" & _
                "<QTY>1</QTY>" & _
                "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" & _
                "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" & _
                "<Serial>" & System.Security.SecurityElement.Escape(serial) & "</Serial>" & _
                "</SerialLine>"

    End Sub

#End Region

#Region " Control Events "

    Public Sub txtORD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtORD.KeyPress
        ' Character 13 is Enter, so a scanner that ends its input with Enter loads the order just
        ' as the Open button does.
        If e.KeyChar = ChrW(13) Then
            LoadOrder()
        End If
    End Sub

    Protected Sub picORDLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picORDLookup.Click
        Cursor.Current = Cursors.WaitCursor
        ' The lookup form is given this form as its caller and opened without blocking, so any
        ' chosen order reaches this form through that reference.
        Dim frmLook As New frmLookupTransaction
        frmLook.frmCaller = Me
        frmLook.Show()
    End Sub

    Protected Sub btnAddCarton_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnAddCarton.Click

        ' Creates a carton for the loaded document, reloads the list, then selects the new carton
        ' by the CartonID in the first row that the insert returns.
        If MsgBox("Add New Carton?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            If Not dsResult Is Nothing AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
                Try
                    Dim ds As DataSet = oShipping.InsertCarton3("unknown", dsResult.Tables(0).Rows(0)("DocumentID"), "")
                    LoadCartonList()
                    cmbActiveCarton.SelectedValue = CInt(ds.Tables(0).Rows(0)("CartonID"))

                    txtSN.Focus()
                    txtSN.SelectAll()
                Catch ex As Exception
                    Throw ex
                End Try
            Else
                MsgBox("No document loaded. Create Carton Canceled.", MsgBoxStyle.Exclamation)
            End If
        End If

    End Sub

    Protected Sub btnOpen_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Me.LoadOrder()
    End Sub

    ' Handles to Carton Checkbox
    Protected Sub cbToCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbToCarton.CheckStateChanged
        ' When unchecked, the carton controls are disabled and the list is cleared, so no carton
        ' from an earlier selection is left showing.
        If cbToCarton.Checked Then
            cmbActiveCarton.Enabled = True
            btnAddCarton.Enabled = True
            LoadCartonList()
        Else
            cmbActiveCarton.Enabled = False
            btnAddCarton.Enabled = False
            ClearCartonList()
        End If
    End Sub

    Protected Sub picLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Cursor.Current = Cursors.WaitCursor
        ' The pre-pick list gets the current order and hands focus back to the serial box; the
        ' client location is passed only when locations are required.
        Dim frmPreLook As New frmPreList
        frmPreLook.DocumentID = Convert.ToInt32(DocumentID)
        frmPreLook.DocumentNumber = txtORD.Text
        frmPreLook.ctlReturnFocus = txtSN
        frmPreLook.bReturnValue = False
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            frmPreLook.ClientLocationID = FromLocationID
        End If

        frmPreLook.Show()
    End Sub

    Protected Sub txtSN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSN.KeyPress
        ' Enter in the serial box saves the serial just as the Save button does, so scanning goes
        ' straight into the save.
        If e.KeyChar = ChrW(13) Then
            Me.btnSave_Click(Nothing, Nothing)
        End If
    End Sub

    Protected Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Me.SaveSerialnumber()
    End Sub

    Private Sub frmPickPrePickedAssets_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Runs on every close, Escape included, adding the closing root tag and sending the
        ' collected lines as one sales order transaction event.
        strLineItems += "</etrack>"
        Dim oNotification As WELMETEC_Notification.notification = WS.Notification
        oNotification.ETrackEvent("SO Transaction", "SOTransaction", strLineItems)
    End Sub

#End Region

#Region " Base Interface "

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Key presses go to the shared form handler, which routes keys such as Escape to this
        ' form's interface methods.
        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape

        ' Closing the form raises the Closing handler, which sends the notification for the
        ' session.
        Me.Close()

    End Sub

#End Region

End Class
