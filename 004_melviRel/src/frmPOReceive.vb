' Drives a receiving screen where the user enters or looks up a purchase order number and then
' receives its lines one entry at a time. LookupPO loads the order from the transactions service
' into dsResult and binds its lines to the grid and part combo. For each chosen line the user
' gives a bin and then a serial number, a lot or a quantity. The focus handlers record the active
' input in ctlActiveControl, and Enter in any of the four inputs runs NextControl, which
' dispatches on that field. NextControl validates the entry, calls SaveSerialNumber, SavePartQTY
' or the lot dialog, prints labels and appends XML to strLineItems. Closing the form or pressing
' New finishes that XML, reports whether the order is complete, may open the discrepancy dialog,
' and then resets the screen.
Imports PartLookUpBox
Imports melviRel.WELMETEC_Transactions.transactions
Imports melviRel.WELMETEC_BinType
Imports melviRel.WELMETEC_Custom

Partial Public Class frmPOReceive
    Implements frmBaseInterface

    ''' <summary>
    ''' Top menu built with Close and Done buttons; its Done event goes to menTop_Done, which either
    ''' closes the form or finishes the open order the same way the New button does.
    ''' </summary>
    Friend WithEvents menTop As New melviRel.TopMenu(TopMenu.Buttons.Close, TopMenu.Buttons.Done)

    ''' <summary>
    ''' Document number of the order being received; LookupPO overwrites it with the number the
    ''' service returns for the loaded DocumentID, and Load copies any preset value into txtPO
    ''' without looking it up.
    ''' </summary>
    Public DocNumber As String = String.Empty

    ''' <summary>
    ''' Info icon created each time an order is opened and disposed by btnNew_Click; clicking it
    ''' shows the document header through picInfo_Click.
    ''' </summary>
    Private picInfo As PictureBox

    Public Sub New()
        InitializeComponent()
        ' Converts the bin textbox through the shared bin filter; later code passes this same box
        ' to BinTextBox.PreValidateBin and Common.ValidateWHLocation.
        UserBinFilter.ConvertTextFieldToBinTextField(txtWHSLocation)
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    ''' <summary>
    ''' Lets a caller hand in a transaction number before the form loads; Load then opens that order
    ''' at once by simulating Enter in txtPO.
    ''' </summary>
    Public Property TransactionNumber() As String
        Get
            Return strTransactionNumber
        End Get
        Set(ByVal Value As String)
            strTransactionNumber = Value
        End Set
    End Property

    ''' <summary>
    ''' Proxy used only by picInfo_Click to run the document header lookup procedure.
    ''' </summary>
    Private oCustom As melviRel.WELMETEC_Custom.custom = WS.Custom()
    ''' <summary>
    ''' Location the loaded order is received into, read from the LocationID column of the first
    ''' line row; it is passed to the location-aware receiving calls, the bin lookups and the lot
    ''' dialog.
    ''' </summary>
    Private receiveToLocationID As Integer
    ''' <summary>
    ''' True when the order's source location is a depot; with no sister shipping document and
    ''' POReceive_Allow_WarehouseTransfer on, each receipt also takes the stock out of a source bin.
    ''' </summary>
    Private fromLocationIsDepot As Boolean = False
    ''' <summary>
    ''' Source location of the order, used to scope the source-bin prompt and the removal or
    ''' transfer from that bin.
    ''' </summary>
    Private fromLocationID As Integer
    ''' <summary>
    ''' Set when the first order row carries a SisterDocumentID; while set, the depot source-bin
    ''' adjustment is skipped.
    ''' </summary>
    Private hasSisterShippingDoc As Boolean = False
    Private strScanResult As String
    ''' <summary>
    ''' Input that currently has focus, set by each GotFocus handler and cleared to Nothing by each
    ''' LostFocus handler; NextControl chooses its step from this field, so when it is Nothing no
    ''' step runs.
    ''' </summary>
    Private ctlActiveControl As Control
    Private bControls As Boolean
    ''' <summary>
    ''' Mode flags for the selected line, set from RequiresSerialNumber and RequiresLot; serial mode
    ''' wins when both are set, and a null RequiresLot counts as false.
    ''' </summary>
    Private bReqSN As Boolean
    Private bReqLOT As Boolean

    Private Sub frmPOReceive_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load

        SystemUtil.FormatWindow(Me)
        bControls = False

        'If scanner is used, result comes in all at once through textbox change
        'triggering function <strTransactionNumber>
        If strTransactionNumber <> "" Then
            txtPO.Text = strTransactionNumber
            txtPO.Focus()
            ' The synthetic Enter goes through the same path as a real keypress; focus is moved to
            ' txtPO first so that ctlActiveControl can point at it, because NextControl dispatches
            ' on that field.
            txtPO_KeyPress(Nothing, New KeyPressEventArgs(Chr(13)))
        Else
            'Use Add transaction setting, 
            txtPO.Focus()
        End If

        '//set APP_ALLOW_ADD_POLINE REGISTRY SETTING TO allow add line button
        If Settings("APP_ALLOW_ADD_POLINE").ToLower = "true" Then
            ' Settings are compared lower-cased against "true", so any other text, such as "yes",
            ' leaves a feature off.
            Me.btnAddLine.Visible = True
        End If

        picRefresh.Image = Common.DrawRefresh()

        If Settings("RECEIVING_PART_LOOKUP").ToLower = "true" Then
            picPartLookup.Visible = True
            picPartLookup.Image = Common.DrawLookup()
            ' Narrows the part combo by 24 pixels to leave room for the lookup icon made visible
            ' beside it.
            cmbPartNumber.Width -= 24
        End If

        ' Of these flags, only ALLOW_CHILD_BIN_CREATE hides a control when its value is not
        ' exactly true.
        If Not Settings("ALLOW_CHILD_BIN_CREATE").ToLower = "true" Then
            btnNewBin.Visible = False
        End If

        If Settings("PRINT_RECEIVING_DEFAULT_CHECKED").ToLower = "true" Then
            chkPrint.Checked = True
        End If

        'PART LOOKUP
        picLookup.Image = Common.DrawLookup()

        'PO LOOKUP
        picPOLookup.Image = Common.DrawLookup()

        If Not String.IsNullOrEmpty(DocNumber) Then

            ' A DocNumber preset by a caller is only placed in the box; unlike TransactionNumber
            ' it is not looked up until the user presses Enter or Open.
            Me.txtPO.Text = DocNumber
            Me.txtPO.Focus()

        End If

    End Sub

    ''' <summary>
    ''' Service proxies created with the form; every receive, lookup, notification and support call
    ''' in this form goes through them.
    ''' </summary>
    Private oReceiving As WELMETEC_Receiving.receiving = WS.Receiving()
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions()
    Private oNotification As WELMETEC_Notification.notification = WS.Notification()
    Private oSupport As WELMETEC_Support.support = WS.Support()
    ''' <summary>
    ''' Set when the part selection changes while the combo has focus; cmbPartNumber_LostFocus then
    ''' runs UpdatePartInfo, and cmbPartNumber_GotFocus clears the flag again.
    ''' </summary>
    Private bCmbChanged As Boolean = False

    ''' <summary>
    ''' Asks the transactions service whether the order typed in txtPO is complete; Closing and
    ''' btnNew_Click use the answer to choose between the complete event and the discrepancy path.
    ''' </summary>
    Private Function POComplete() As Boolean
        Return (oTransaction.PurchaseOrderIsCompleteByDocNumber(txtPO.Text))
    End Function

    ''' <summary>
    ''' First finishes the XML envelope, then closes at once when no order is open, because an
    ''' enabled txtPO means no order was opened. Otherwise it reports the order as complete or
    ''' incomplete. For an incomplete order a PROMPT_FOR_DISCREPANCY of "false" only warns; any
    ''' other value asks Yes/No. No cancels the close, and Yes reloads the order and shows the
    ''' discrepancy dialog.
    ''' </summary>
    Private Sub frmPOReceive_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        Cursor.Current = Cursors.WaitCursor

        ' Setting e.Cancel keeps the form open when the envelope step reports failure.
        If Not POReceiptEvent() Then
            e.Cancel = True
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If txtPO.Enabled Then
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If Not POComplete() Then
            ' The incomplete event uses strDocumentID from the last LookupPO rather than a fresh
            ' service lookup.
            oNotification.BeginETrackEvent("Incomplete Receiving", "ReceivingDocument", strDocumentID, Nothing, Nothing)

            If Settings("PROMPT_FOR_DISCREPANCY").ToLower = "false" Then
                MsgBox("Warning: This receive order is not complete. Closing.", MsgBoxStyle.Exclamation)
            Else
                Dim answer As Object = MsgBox("This receive order is not complete.  Are you sure you would like to close it?", MsgBoxStyle.YesNo)
                If answer = MsgBoxResult.Yes Then
                    ' Reloads the order so dsResult holds the current received quantities before
                    ' they are handed to the discrepancy form.
                    LookupPO()

                    Dim dt As DataTable = dsResult.Tables(0)
                    Dim dFrame As New frmDiscrepancy2

                    ' Passes header values from the first row plus the column objects the
                    ' discrepancy form reads for line ID, part name, ordered quantity, received
                    ' quantity and part ID; the last argument keeps the description column hidden
                    ' here. The dialog is shown only if loading succeeds.
                    If dFrame.LoadDocument(CInt(dt.Rows(0)("DocumentID")), dt.Columns("DocumentDetailID"), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username").ToString, CStr(dt.Rows(0)("DocNumber")), dt, dt.Columns("PartName"), dt.Columns("QTY"), dt.Columns("QTYReceived"), dt.Columns("PartID"), False) Then
                        dFrame.ShowDialog()
                    End If
                Else
                    e.Cancel = True
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If
        Else
            ' In the complete case the document ID is fetched again from the service using the PO
            ' text.
            Dim oQC As String = oTransaction.DocumentID(Me.txtPO.Text)
            oNotification.BeginETrackEvent("Complete Receiving", "ReceivingDocument", oQC, Nothing, Nothing)
        End If

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Document ID of the loaded order as text, taken from the first row's DocumentID; used in
    ''' notifications, the XML header, the pre-list lookup and the quantity for depot transfers.
    ''' </summary>
    Private strDocumentID As String
    ''' <summary>
    ''' Fills the bin suggestion list for a part. Two settings choose among four service queries:
    ''' INVENTORY_REQUIRE_LOCATION limits bins to receiveToLocationID, and PUT_AWAY_USE_BIN_TYPE_QTY
    ''' selects the bin-type quantity variant. The result stays in dsWHLocations, where the save
    ''' methods later validate the entered bin against it.
    ''' </summary>
    Private Sub SetLocations(ByVal partID As String)
        lstWHOptions.DisplayMember = "WHName"

        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            If Settings("PUT_AWAY_USE_BIN_TYPE_QTY").ToLower = "true" Then
                dsWHLocations = oSupport.GetPartLocationsByPartIDBinTypeQtyAndLocation(CDbl(partID), Me.receiveToLocationID)
            Else
                dsWHLocations = oSupport.GetPartLocationsByPartIDAndLocation(CDbl(partID), Me.receiveToLocationID)
            End If

        Else
            If Settings("PUT_AWAY_USE_BIN_TYPE_QTY").ToLower = "true" Then
                dsWHLocations = oSupport.GetPartLocationsByPartIDBinTypeQty(CDbl(partID))
            Else
                dsWHLocations = oSupport.GetPartLocationsByPartID(CDbl(partID))
            End If

        End If

        Dim tblBinFiltered As DataTable = Me.dsWHLocations.Tables(0)
        ' tblBinFiltered refers to the same table that is bound on the next line, so whatever the
        ' user bin filter changes in it is what the list shows.
        UserBinFilter.FilterDataTable(tblBinFiltered, "WHName")

        lstWHOptions.DataSource = Me.dsWHLocations.Tables(0)
        ' An empty result hides the list; otherwise the selection is cleared so that no bin
        ' appears chosen.
        If lstWHOptions.Items.Count < 1 Then
            lstWHOptions.Visible = False
        Else
            lstWHOptions.Visible = True
            lstWHOptions.SelectedIndex = -1
        End If

    End Sub

    ''' <summary>
    ''' Loads the order in txtPO into dsResult and onto the screen. A master document is first
    ''' resolved to one of its open sub documents, which replaces txtPO.Text. The service result is
    ''' read as order lines in table 0, already received serials in table 1 and part
    ''' cross-references in table 2. Returns False, with focus back in txtPO, when the user cancels,
    ''' the order is not found, pre-receiving is unfinished, or an exception occurs.
    ''' </summary>
    Private Function LookupPO() As Boolean
        Cursor.Current = Cursors.WaitCursor

        Dim OK As Boolean

        Try
            'First see if we're looking up subdocuments of this master document.
            Dim docID As Integer
            ' MasterDocumentID gives zero or more only for a master document; a negative value
            ' skips straight to the normal order lookup.
            docID = oTransaction.MasterDocumentID(txtPO.Text)

            If (docID >= 0) Then
                'This is a master document. Get any subdocuments and make sure they lookup one.
                Dim oSubDocuments As DataSet = Nothing

                ' When locations are required and the user has a LocationID, only sub documents
                ' for that location are offered.
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                    oSubDocuments = oTransaction.OpenSubDocumentsOfMasterDocumentByLocation2(docID, True, CInt(modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))) 'gets un'pre'received
                Else
                    oSubDocuments = oTransaction.OpenSubDocumentsOfMasterDocument2(docID, True) 'gets un'pre'received
                End If

                'So if we have any subdocuments...
                If Not oSubDocuments Is Nothing AndAlso oSubDocuments.Tables.Count > 0 Then
                    'automatiaclly use it if there is only one..
                    Dim dt As DataTable = oSubDocuments.Tables(0)

                    ' Exactly one sub document is taken without asking, by swapping its number
                    ' into txtPO; any other row count, zero included, opens the lookup grid.
                    If dt.Rows.Count = 1 AndAlso dt.Columns.Contains("DocNumber") Then
                        txtPO.Text = CStr(dt.Rows(0)("DocNumber"))
                    Else
                        'otherwise lookup
                        Dim docDisplayList As New ArrayList
                        docDisplayList.Add("DocNumber")
                        ' The title quotes the master number, and the layout string lists
                        ' column:header:width entries. The properties ending in Setting carry the
                        ' setting names for the search label, search fields, no-result message and
                        ' grid hiding.
                        Dim docLookupSubDoc As New dynGridLookup("Select Sub Document of """ & txtPO.Text & """", oSubDocuments.Tables(0), docDisplayList, _
                                                               "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP", "Table|DocNumber:Doc:100,VendorName:Vendor:100,FromClientName:FromClient:100,FromLocationName:FromLoc:100,ToClientName:ToClient:100,ToLocationName:ToLoc:100,StatusName:Status:100", _
                                                               True, True)

                        docLookupSubDoc.externalFormInput_ReturnDataTableField = "DocNumber"
                        ' The chosen DocNumber is written straight into txtPO, which is why the
                        ' order lookup below reads txtPO.Text again.
                        docLookupSubDoc.externalFormOutput_ReturnControl = txtPO

                        docLookupSubDoc.externalFormInput_searchLabelText = "Doc Number"
                        docLookupSubDoc.externalFormInput_searchLabelTextSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHTEXT"

                        docLookupSubDoc.externalFormInput_searchFields.Add("DocNumber")
                        docLookupSubDoc.externalFormInput_searchFieldsSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHFIELDS"

                        docLookupSubDoc.externalFormInput_searchNoResult = "Invalid search. Sub doc not found"
                        docLookupSubDoc.externalFormInput_searchNoResultSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHNORESULT"

                        docLookupSubDoc.externalFormInput_HideGridSetting = "RECEIVESUBDOCUMENTS_DYNGRIDLOOKUP_HIDEGRID"

                        Dim docLookupSubDocResult As DialogResult = docLookupSubDoc.ShowDialog()
                        ' Cancel aborts the whole lookup and leaves the master number in txtPO.
                        If docLookupSubDocResult = Windows.Forms.DialogResult.Cancel Then
                            Cursor.Current = Cursors.Default

                            SetMessage("User aborted.", MessageColor.Info_Black)
                            OK = False

                            txtPO.Focus()
                            txtPO.SelectAll()
                            Return OK
                        End If

                    End If

                End If

            End If

            ' Loads the order by whatever number txtPO now holds, which may be the chosen sub
            ' document.
            dsResult = oTransaction.PurchaseOrderDocument(txtPO.Text)

            'If PO not found or missing info
            If dsResult.Tables(0).Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox("This Purchase Order was not found or does not have all the information required.")
                OK = False
                txtPO.Focus()
                txtPO.SelectAll()
                Return OK
            End If

            '//need to give a message for orders with PrereceiveIncomplete
            If oTransaction.OrderIsPrePickedOrPreReceivedIncomplete(txtPO.Text) Then
                Cursor.Current = Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("The transaction needs to be fully Pre-Received before it can be received.", MessageColor.Bad_RED)
                OK = False
                txtPO.Focus()
                txtPO.SelectAll()
                Return OK
            End If

            strDocumentID = dsResult.Tables(0).Rows(0)("DocumentID")
            ' DocNumber is refreshed from the service by ID and later handed to frmPreList.
            DocNumber = oTransaction.DocumentNumber(CDbl(strDocumentID))

            lblClientName.Text = dsResult.Tables(0).Rows(0)("ClientName")
            lblClientLoc.Text = dsResult.Tables(0).Rows(0)("LocationName")
            receiveToLocationID = CInt(dsResult.Tables(0).Rows(0)("LocationID"))

            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                '// If assigned Warehouse, give warning if not correct assigned warehouse!?
                If Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value AndAlso CInt(modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID")) <> Me.receiveToLocationID Then
                    ' Only a warning; receiving continues even when the user's warehouse differs
                    ' from the order's.
                    modCommonVariables.MsgBox("Warning! This order is meant to be received by a different warehouse!", MsgBoxStyle.Information)
                End If

                ' Scopes the bin filter to the receiving location from here on.
                UserBinFilter.Enable(Me.receiveToLocationID)

            End If

            ' Both source columns are optional; when a column is missing or null, the field keeps
            ' whatever value it already held.
            If dsResult.Tables(0).Columns.Contains("FROM_IsDepot") AndAlso Not dsResult.Tables(0).Rows(0)("FROM_IsDepot") Is DBNull.Value Then
                Me.fromLocationIsDepot = CBool(dsResult.Tables(0).Rows(0)("FROM_IsDepot"))
            End If

            If dsResult.Tables(0).Columns.Contains("FROMLocationID") AndAlso Not dsResult.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value Then
                Me.fromLocationID = CInt(dsResult.Tables(0).Rows(0)("FROMLocationID"))
            End If

            'Datagrid for PO detail
            dgPODetail.DataSource = dsResult.Tables(0)

            ' Shows three grid columns: PartName as Part, QTY, and QTYReceived as REC QTY, each at
            ' the given pixel width.
            SystemUtil.FormatDatagrid2("frmPOReceive", "Table|PartName:Part:75,QTY:QTY:50,QTYReceived:REC QTY:50", dgPODetail, New ArrayList, -1, dsResult.Tables(0).TableName, Nothing, Nothing)

            cmbPartNumber.DisplayMember = "PartName"
            cmbPartNumber.ValueMember = "DocumentDetailID"
            ' With ValueMember set to DocumentDetailID, SelectedValue yields the line ID that
            ' every RowFilter in this form relies on.
            cmbPartNumber.DataSource = dsResult.Tables(0)

            If Settings("LOAD_PART_XREF").ToLower = "true" Then
                Me.cmbPartNumber.UseXrefs = True

                'grab all xrefs
                Dim rowToAddXrefFor As DataRow
                Dim i As Integer

                ' Table 2 holds the part key in column 0 and cross-reference values in the
                ' remaining columns. Each non-null, non-empty value is registered against the key;
                ' for example, a row (P1, A, null, "") adds only A.
                For Each rowToAddXrefFor In dsResult.Tables(2).Rows
                    For i = 1 To rowToAddXrefFor.Table.Columns.Count - 1
                        If Not rowToAddXrefFor(i) Is DBNull.Value Then
                            If Not rowToAddXrefFor(i).ToString = "" Then
                                Me.cmbPartNumber.AddXref(rowToAddXrefFor(0), rowToAddXrefFor(i))
                            End If
                        End If
                    Next
                Next

            End If

            'Setup Serial Number array with previously scanned Serial Numbers
            Dim nLength As Integer = 1
            Dim rowQTY As DataRow         'for quantity length calculations

            ' Capacity for the serial list is 1 plus the QTY of every line that needs serials,
            ' capped at 5000. Lines of 3 and 10 serial units give 14. If a line would push the
            ' total past 5000, the capacity becomes 5000 and the loop stops. An ArrayList grows
            ' past its capacity anyway, so this only sizes the first allocation.
            For Each rowQTY In dsResult.Tables(0).Rows()
                If CBool(rowQTY("RequiresSerialNumber")) Then
                    If nLength + rowQTY("QTY") > 5000 Then
                        nLength = 5000
                        Exit For
                    End If
                    nLength += rowQTY("QTY")
                End If
            Next
            aSerialNumber = New ArrayList(nLength)
            Dim row As DataRow
            ' Seeds the duplicate check with serials already received on this order, stored
            ' upper-cased and right-trimmed to match how SaveSerialNumber compares.
            For Each row In dsResult.Tables(1).Rows()
                If Not row("SerialNumber") Is DBNull.Value Then
                    'serial number cancatened with empty string ensures conversion to string
                    aSerialNumber.Add("" & row("SerialNumber").ToString.ToUpper.TrimEnd)
                End If
            Next

            '//sister document
            If dsResult.Tables(0).Columns.Contains("SisterDocumentID") Then
                ' Only row 0 is checked for a sister document.
                If Not dsResult.Tables(0).Rows(0)("SisterDocumentID") Is DBNull.Value Then
                    hasSisterShippingDoc = True
                End If
            End If

            OK = True
        Catch ex As Exception
            ' Any service or data error is shown with the VB error number and description, and the
            ' lookup reports failure.
            Cursor.Current = Cursors.Default
            MsgBox(Err.Number & "=" & Err.Description)
            OK = False
        End Try
        Cursor.Current = Cursors.Default

        ' The bin box becomes usable only after a successful lookup.
        If OK Then
            txtWHSLocation.Visible = True
            txtWHSLocation.Enabled = True
        End If

        Return OK

    End Function

    ''' <summary>
    ''' Refreshes the screen for the part selected in the combo: the bin suggestions, an optional
    ''' description, an optionally auto-filled bin, the serial and lot flags, strDocumentDetailID,
    ''' and the entry label caption (SN, LOT, PN or QTY). It indexes dsResult rows by SelectedIndex
    ''' because the combo is bound to that same table, and finds the row again by DocumentDetailID.
    ''' </summary>
    Private Sub UpdatePartInfo()
        ' The add-lot button is hidden first and shown again only for a lot line.
        cmdAddLot.Visible = False

        If Me.cmbPartNumber.SelectedIndex >= 0 Then

            SetLocations(dsResult.Tables(0).Rows(Me.cmbPartNumber.SelectedIndex)("PartID"))

            Dim dvSingleRecord As DataView = New DataView
            With dvSingleRecord
                .Table = dsResult.Tables(0)
                ' The filter text becomes, for example, "DocumentDetailID =12" when the selected
                ' line's ID is 12.
                .RowFilter = "DocumentDetailID =" & Me.cmbPartNumber.SelectedValue

                If .Count = 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("This part number was not found", MsgBoxStyle.Critical)
                Else

                    For Each foundRow As DataRowView In dvSingleRecord
                        'with new doc format, we only want to print the description, which contains the only NON escaped info we need for a wand to scan!
                        If Settings("SHOW_RECEIVING_DESC").ToLower = "true" Then

                            If foundRow.Row("PartDescription") Is DBNull.Value OrElse foundRow.Row("PartDescription").ToString.Trim = "" Then
                                Me.lblMessage.Text = "(no description)"
                            Else
                                Me.lblMessage.Text = foundRow.Row("PartDescription").ToString
                            End If
                            Me.lblMessage.ForeColor = Color.Black

                        End If

                        ' AUTO_FILL_WH copies the line's PONumber column into the bin box; a null
                        ' value leaves the typed bin unchanged.
                        If Settings("AUTO_FILL_WH").ToLower = "true" Then

                            If Not foundRow.Row("PONumber") Is DBNull.Value Then
                                txtWHSLocation.Text = foundRow.Row("PONumber")
                            End If

                        End If

                        bReqSN = foundRow.Row("RequiresSerialNumber")
                        If Not foundRow.Row("RequiresLot") Is DBNull.Value Then
                            bReqLOT = foundRow.Row("RequiresLot")
                        Else
                            bReqLOT = False
                        End If

                        'hold onto the document detail ID..
                        strDocumentDetailID = foundRow.Row("DocumentDetailID")
                    Next

                    ' The caption selects the entry mode shown to the user; lblSN_TextChanged
                    ' enables the unit-of-measure button only when it reads QTY.
                    If bReqSN Then
                        Me.lblSN.Text = "SN"
                    ElseIf bReqLOT Then
                        Me.lblSN.Text = "LOT"
                        cmdAddLot.Visible = True
                    Else
                        ' With RECEIVE_ITEM_WITH_PART_SCAN the user scans the part number instead
                        ' of typing a quantity, and each scan receives one unit.
                        If Settings("RECEIVE_ITEM_WITH_PART_SCAN").ToLower = "true" Then
                            Me.lblSN.Text = "PN"
                        Else
                            Me.lblSN.Text = "QTY"
                        End If

                    End If
                End If
            End With
        End If

    End Sub

    ''' <summary>
    ''' Advances the entry flow from the input that ctlActiveControl names. The PO step opens the
    ''' order and moves to the part, and the part step sets the mode and moves to the bin. The bin
    ''' step moves to the entry box, and the entry-box step validates the bin and then receives a
    ''' serial, a lot or a quantity. Each step either moves focus forward or reports the error and
    ''' leaves focus on the field to fix.
    ''' </summary>
    Private Sub NextControl()

        If ctlActiveControl Is txtPO Then
            'PO
            If LookupPO() Then
                ' Starts the integration XML with the escaped PO number and the document ID. The
                ' AddLineItems methods append lines and POReceiptEvent closes it; opening another
                ' order replaces the string.
                Me.strLineItems = "<etrack><header><ponumber>" & System.Security.SecurityElement.Escape(txtPO.Text) _
                    & "</ponumber><DocumentID>" & strDocumentID _
                    & "</DocumentID></header>"
                ' A disabled txtPO marks an open order; Closing, btnNew_Click and menTop_Done test
                ' txtPO.Enabled for that.
                txtPO.Enabled = False

                '//Just hide this, in case Doc Cancelled, again
                'We prevent the ability to return to this Doc
                picPOLookup.Visible = False

                pnlDetail.Enabled = True
                btnNew.Text = "New"

                If picInfo Is Nothing Then
                    picInfo = New PictureBox
                End If
                ' Loads the info icon from an embedded resource and places it where the now hidden
                ' PO lookup icon was.
                picInfo.Image = New Bitmap(Reflection.Assembly.GetExecutingAssembly.GetManifestResourceStream("melviRel.Info.gif"))
                AddHandler picInfo.Click, AddressOf Me.picInfo_Click
                picInfo.Left = picPOLookup.Left
                picInfo.Top = picPOLookup.Top
                Me.Controls.Add(picInfo)
                cmbPartNumber.Focus()

            End If
        ElseIf ctlActiveControl Is Me.txtWHSLocation Then
            'WAREHOUSE LOCATION
            txtSerialNumber.Focus()
        ElseIf ctlActiveControl Is Me.cmbPartNumber Then
            'PART NAME
            cmdAddLot.Visible = False

            Dim dvSingleRecord As DataView = New DataView
            With dvSingleRecord
                .Table = dsResult.Tables(0)
                .RowFilter = "DocumentDetailID =" & Me.cmbPartNumber.SelectedValue

                If .Count = 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("This part number was not found", MsgBoxStyle.Critical)
                Else
                    ' Stops silently when the combo reports its text is not a valid choice, even
                    ' though the not-found check passed.
                    If Not cmbPartNumber.isValid Then Exit Sub

                    For Each foundRow As DataRowView In dvSingleRecord

                        ' Mode detection is repeated here so that Enter on the combo sets bReqSN,
                        ' bReqLOT and strDocumentDetailID from the current row before focus moves
                        ' to the bin.
                        bReqSN = foundRow.Row("RequiresSerialNumber")
                        If Not foundRow.Row("RequiresLot") Is DBNull.Value Then
                            bReqLOT = foundRow.Row("RequiresLot")
                        Else
                            bReqLOT = False
                        End If

                        'hold onto the document detail ID..
                        strDocumentDetailID = foundRow.Row("DocumentDetailID")

                    Next

                    If bReqSN Then
                        Me.lblSN.Text = "SN"
                    ElseIf bReqLOT Then
                        Me.lblSN.Text = "LOT"
                        cmdAddLot.Visible = True
                    Else
                        If Settings("RECEIVE_ITEM_WITH_PART_SCAN").ToLower = "true" Then
                            Me.lblSN.Text = "PN"
                        Else
                            Me.lblSN.Text = "QTY"
                        End If
                    End If

                    txtWHSLocation.Focus()
                    txtWHSLocation.SelectAll()

                End If
            End With
        ElseIf ctlActiveControl Is Me.txtSerialNumber Then
            'SERIAL NUMBER

            'before anything, check the BinName if it is entered
            If Not BinTextBox.PreValidateBin(Me.txtWHSLocation) Then
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Error - not saved. Check Bin", MessageColor.Bad_RED)
                txtWHSLocation.Focus()
                txtWHSLocation.SelectAll()
                Exit Sub
            End If

            If bReqSN Then
                'this is SERIAL NUMBER collection portion
                '//if save success OR fail
                If SaveSerialNumber() Then
                    SystemUtil.PlaySound(GOOD_SOUND)
                    SetMessage("SAVED...", MessageColor.Good_GREEN)
                    AddLineItemsSerial(Me.cmbPartNumber.Text, Me.txtWHSLocation.Text, Me.txtSerialNumber.Text)

                    If chkPrint.Checked Then
                        Dim p As New cPrint(SystemConstants.PrinterIP)
                        Dim sLine As String = p.AssetLabel(Me.cmbPartNumber.Text, Me.txtSerialNumber.Text, Me.txtPO.Text, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), Me.txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                        ' The fourth PrintLabel argument is True unless
                        ' RECEIVEASSET_HIDE_QTY_LABELS_FIELD is true.
                        p.PrintLabel(p.PORT_PRINT_ADDRESS, sLine, cPrint.PrinterType.PORTABLE, If(Not Settings("RECEIVEASSET_HIDE_QTY_LABELS_FIELD").ToLower = "true", True, False), -1, "Label QTY")
                    End If
                    txtSerialNumber.Text = ""
                    txtSerialNumber.Focus()
                Else
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage("Error - not saved", MessageColor.Bad_RED)
                    txtSerialNumber.SelectAll()
                End If

            ElseIf bReqLOT Then

                Dim objLotInfo As WELMETEC_Receiving.LotReceivePrompt
                ' The service checks the bin and the lot text for this line and part, and returns
                ' separate bin and lot errors plus up to three warnings the user can confirm.
                objLotInfo = oReceiving.ReceiveLotPrompt(strDocumentDetailID, dsResult.Tables(0).Rows(cmbPartNumber.SelectedIndex)("PartID"), txtWHSLocation.Text, txtSerialNumber.Text)

                ' A bin error sends focus to the bin box and a lot error sends it to the entry
                ' box; either one ends the step before any warning is shown.
                If objLotInfo.BinError IsNot Nothing Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage(objLotInfo.BinError, MessageColor.Bad_RED)
                    MsgBox(objLotInfo.BinError)
                    txtWHSLocation.Focus()
                    txtWHSLocation.SelectAll()
                    Exit Sub
                End If

                If objLotInfo.LotError IsNot Nothing Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage(objLotInfo.LotError, MessageColor.Bad_RED)
                    MsgBox(objLotInfo.LotError)
                    txtSerialNumber.Focus()
                    txtSerialNumber.SelectAll()
                    Exit Sub
                End If

                Dim errorflag As Boolean = False
                'insert all errors and allow user to continue or abort!
                If objLotInfo.ErrorPrompt1 IsNot Nothing Then
                    If MsgBox(objLotInfo.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(objLotInfo.ErrorPrompt1, MessageColor.Bad_RED)
                        errorflag = True
                    End If
                End If

                If objLotInfo.ErrorPrompt2 IsNot Nothing Then
                    If MsgBox(objLotInfo.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(objLotInfo.ErrorPrompt2, MessageColor.Bad_RED)
                        errorflag = True
                    End If
                End If

                If objLotInfo.ErrorPrompt3 IsNot Nothing Then
                    If MsgBox(objLotInfo.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage(objLotInfo.ErrorPrompt3, MessageColor.Bad_RED)
                        errorflag = True
                    End If
                End If

                If errorflag Then Exit Sub

                ' frmLotAdd receives the prompt result, lot text, line, part and bin, plus the
                ' receive location, and reports LotNumber and LotQTY back for the depot adjustment
                ' and the label.
                Dim fLotAdd As New frmLotAdd(objLotInfo, Me.txtSerialNumber.Text, strDocumentDetailID, dsResult.Tables(0).Rows(cmbPartNumber.SelectedIndex)("PartID"), txtWHSLocation.Text)

                fLotAdd.LocationID = receiveToLocationID

                Dim fLotResult As DialogResult = fLotAdd.ShowDialog()

                If fLotResult = Windows.Forms.DialogResult.OK Then
                    ' For a depot source, the lot quantity is also removed from a source-location
                    ' bin the user picks. A blank or cancelled choice skips the removal, and any
                    ' non-empty text the service returns is shown as a message.
                    If Me.fromLocationIsDepot AndAlso Not Me.hasSisterShippingDoc AndAlso Settings.GetAsBoolean("POReceive_Allow_WarehouseTransfer", False) Then
                        '//Is source coming as Depot Location. 
                        'Transfers inventory from source BIN name to Where it's coming from.

                        Try
                            Dim fromBinName As New frmDynamicInput("From Bin Name", "Receiving From Depot Location, Select Bin Where Inventory Came From.", False, frmDynamicInput.InputMode.BinSelect, Nothing, Nothing)
                            fromBinName.LocationID = Me.fromLocationID
                            fromBinName.ShowDialog()

                            If fromBinName.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(fromBinName.DynamicInputValue) Then
                                Dim sResult As String = String.Empty

                                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                                    sResult = Me.oSupport.RemoveLotQTYFromLocation(CInt(Me.dsResult.Tables(0).Rows(cmbPartNumber.SelectedIndex)("PartID")), fromBinName.DynamicInputValue, Me.fromLocationID, fLotAdd.LotNumber, fLotAdd.LotQTY)
                                Else
                                    sResult = Me.oSupport.RemoveLotQTY(CInt(Me.dsResult.Tables(0).Rows(cmbPartNumber.SelectedIndex)("PartID")), fromBinName.DynamicInputValue, fLotAdd.LotNumber, fLotAdd.LotQTY)
                                End If

                                If Not String.IsNullOrEmpty(sResult) Then
                                    MessageBox.Show(sResult)
                                End If

                            End If


                        Catch ex As Exception
                            ' Errors in the source adjustment are shown but do not undo the lot
                            ' receipt.
                            MessageBox.Show(ex.Message)
                        End Try

                    End If

                    SetMessage("SAVED...", MessageColor.Good_GREEN)

                Else
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage("Canceled - not saved", MessageColor.Bad_RED)
                End If

                ' The lot label is printed only after the lot dialog was confirmed with OK.
                If chkPrint.Checked AndAlso fLotResult = Windows.Forms.DialogResult.OK Then
                    Dim p As New cPrint(SystemConstants.PrinterIP)
                    Dim sLine As String = p.LotLabel(Me.cmbPartNumber.Text, fLotAdd.LotNumber, fLotAdd.LotQTY, Me.txtPO.Text, "", Me.txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                    p.PrintLabel(p.PORT_PRINT_ADDRESS, sLine, cPrint.PrinterType.PORTABLE, If(Not Settings("RECEIVELOT_HIDE_QTY_LABELS_FIELD").ToLower = "true", True, False), -1, "Label QTY")
                End If

                txtSerialNumber.Text = ""
                ' Only the lot and quantity paths check BACK_TO_PART_ON_QTY_SCAN, which returns
                ' focus to the part combo after the entry.
                If Settings("BACK_TO_PART_ON_QTY_SCAN").ToLower = "true" Then
                    cmbPartNumber.Focus()
                End If

            Else
                'this is PART QTY collection portion
                '//if save success OR fail

                If Settings("RECEIVE_ITEM_WITH_PART_SCAN").ToLower = "true" Then
                    ' In part-scan mode the scanned text must match the selected part; on a match
                    ' the entry is replaced by 1, so each scan receives one unit.
                    If Not cmbPartNumber.VerifyScan(txtSerialNumber.Text) Then
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Incorrect Part Scan", MessageColor.Bad_RED)
                        txtSerialNumber.Text = ""
                        txtSerialNumber.Focus()
                        Exit Sub
                    End If
                    txtSerialNumber.Text = "1" ' ALWAYS 1 FOR THIS CONFIG
                End If

                ' SavePartQTY reads the quantity from the entry box.
                If SavePartQTY() Then
                    SystemUtil.PlaySound(GOOD_SOUND)
                    SetMessage("SAVED...", MessageColor.Good_GREEN)

                    If bReqLOT Then
                        '//This is now handeled by prompt for LOT
                    Else
                        AddLineItemsQty(Me.txtSerialNumber.Text, Me.cmbPartNumber.Text, Me.txtWHSLocation.Text)
                    End If

                    If chkPrint.Checked Then
                        Dim p As New cPrint(SystemConstants.PrinterIP)
                        Dim sLine As String = p.PartQTYLabel(Me.cmbPartNumber.Text, txtSerialNumber.Text, Me.txtPO.Text, "", Me.txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
                        p.PrintLabel(p.PORT_PRINT_ADDRESS, sLine, cPrint.PrinterType.PORTABLE, If(Not Settings("RECEIVEITEM_HIDE_QTY_LABELS_FIELD").ToLower = "true", True, False), -1, "Label QTY")
                    End If

                    txtSerialNumber.Text = ""
                    If Settings("BACK_TO_PART_ON_QTY_SCAN").ToLower = "true" Then
                        cmbPartNumber.Focus()
                    End If
                Else
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetMessage("Error - not saved", MessageColor.Bad_RED)
                    txtSerialNumber.Focus()
                    txtSerialNumber.SelectAll()
                End If

                ' In part-scan mode the box is cleared after both success and failure, so the next
                ' scan starts empty.
                If Settings("RECEIVE_ITEM_WITH_PART_SCAN").ToLower = "true" Then 'Reset part scan qty to 1
                    txtSerialNumber.Text = ""
                End If
            End If

            ' UNCHECK_REC_PRINT turns printing off after each entry attempt, whatever its outcome,
            ' except when one of the early exits above has already left the method.
            If Settings("UNCHECK_REC_PRINT").ToLower = "true" Then
                chkPrint.Checked = False
            End If

        End If
    End Sub

    ''' <summary>
    ''' Writes the status text and maps the color: Good_GREEN to green, Bad_RED to red, and any
    ''' other value, such as Info_Black, to black.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)

        Me.lblMessage.Text = strMessage

        If iColor = MessageColor.Good_GREEN Then
            Me.lblMessage.ForeColor = LabelColor.GREEN
        ElseIf iColor = MessageColor.Bad_RED Then
            Me.lblMessage.ForeColor = LabelColor.RED
        Else
            Me.lblMessage.ForeColor = LabelColor.BLACK
        End If

    End Sub

    ''' <summary>
    ''' Bin rows for the selected part, kept for Common.ValidateWHLocation when saving.
    ''' </summary>
    Private dsWHLocations As DataSet  'Filled when partname is chosen
    ''' <summary>
    ''' Order data from PurchaseOrderDocument: table 0 holds the lines, table 1 the received serials
    ''' and table 2 the part cross-references.
    ''' </summary>
    Private dsResult As New DataSet
    Private lastPO As Object
    ''' <summary>
    ''' Upper-cased, right-trimmed serials already received on this order, used to refuse duplicates
    ''' before the service is called.
    ''' </summary>
    Private aSerialNumber As ArrayList
    ''' <summary>
    ''' Backing value for TransactionNumber, empty unless a caller sets it.
    ''' </summary>
    Private strTransactionNumber As String = ""
    ''' <summary>
    ''' Last line-item value returned by the quantity receiving calls; passed to the depot transfer
    ''' and appended to lot tags.
    ''' </summary>
    Private dblLastDocumentLineItem As Double
    ''' <summary>
    ''' Integration XML built during the session: the header when an order opens, one element per
    ''' receipt, and the closing tag at the end.
    ''' </summary>
    Private strLineItems As String
    ''' <summary>
    ''' DocumentDetailID of the selected line, taken from its row; it is written into every XML line
    ''' and used for the lot and pre-list lookups.
    ''' </summary>
    Private strDocumentDetailID As String

    ''' <summary>
    ''' Receives one serialized asset for the selected line. It refuses duplicates found in
    ''' aSerialNumber, validates the bin, requires a match to a pre-received entry when the line has
    ''' any, and may ask for custom fields. It then calls one of eight receive methods, chosen by
    ''' PREVENT_OVERREC, the pre-line match and the custom fields. On success the entry box holds
    ''' the serial the server stored, and that serial joins aSerialNumber.
    ''' </summary>
    Private Function SaveSerialNumber() As Boolean  'ReceiveAsset

        Dim dsReturn As New DataSet
        'default to blank if needed to prevent false duplicates when resetting with "."
        If String.IsNullOrEmpty(Me.txtSerialNumber.Text) Then

            ' A blank entry becomes "." when AUTO_GENERATE_SN_WHEN_BLANK is true; otherwise the
            ' blank goes on to the duplicate check and the service.
            If Settings("AUTO_GENERATE_SN_WHEN_BLANK").ToLower = "true" Then
                Me.txtSerialNumber.Text = "."
            End If

        End If
        'If .. this is an attempt to scan in a serial number that has already been scanned, don't allow it
        If aSerialNumber.Contains("" & Me.txtSerialNumber.Text.ToUpper.TrimEnd) Then
            MsgBox("This serial number has already been scanned in.", MsgBoxStyle.Information)
            txtSerialNumber.SelectAll()
            txtSerialNumber.Focus()
            Return False
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim lineitemNo, docID, locationID, partID As Double
            Dim dvSingleRecord As DataView = New DataView
            With dvSingleRecord
                .Table = dsResult.Tables(0)
                .RowFilter = "DocumentDetailID =" & Me.cmbPartNumber.SelectedValue

                ' Reads the part, location, document and line IDs from the selected row; with no
                ' matching row they stay 0.
                For Each foundRow As DataRowView In dvSingleRecord
                    partID = foundRow.Row("PartID")
                    locationID = foundRow.Row("LocationID")
                    docID = foundRow.Row("DocumentID")
                    lineitemNo = foundRow.Row("DocumentDetailID")
                Next
                'existing validate wh location code area
            End With
            ' The bin must pass the shared validation against dsWHLocations before anything is
            ' written.
            If Not Common.ValidateWHLocation(Me.txtWHSLocation, dsWHLocations, Nothing) Then
                txtWHSLocation.Focus()
                txtWHSLocation.SelectAll()
                Cursor.Current = Cursors.Default
                Return False
            End If


            ' Try to receive by match into an expected pre-received item.
            Dim nPreDocumentLineItemID As Integer = -1
            Dim parts As WELMETEC_Parts.parts = WS.Parts
            Dim work As WELMETEC_Warehouse.warehouse = WS.Warehouse
            ' Lines without pre-received entries skip matching. Lines that have them must match by
            ' line, receive location, bin location ID and serial, or the receipt is refused.
            If oTransaction.HasPreDocumentLines(lineitemNo) Then ' bypass workload to improve speed
                nPreDocumentLineItemID = _
                   oTransaction.MatchPreDocumentLineItem( _
                    lineitemNo, Me.receiveToLocationID, work.GetWarehouseLocationID(txtWHSLocation.Text), txtSerialNumber.Text, Nothing, Nothing)
                If nPreDocumentLineItemID <= 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("The information given does not match any unfulfilled PreReceived assets!", MsgBoxStyle.Critical)
                    txtSerialNumber.SelectAll()
                    txtSerialNumber.Focus()
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            End If

            Dim assetReceivePrompt As WELMETEC_Receiving.AssetReceivePrompt = oReceiving.ReceiveAssetPrompt(CInt(partID))
            Dim info As WELMETEC_Receiving.AssetReceiveInformation = Nothing

            ' The custom-field dialog appears only when the part enables at least one of its four
            ' custom fields; cancelling it aborts the receipt.
            If assetReceivePrompt.Custom1Enabled OrElse assetReceivePrompt.Custom2Enabled OrElse assetReceivePrompt.Custom3Enabled OrElse assetReceivePrompt.Custom4Enabled Then
                Dim addAsset As New frmAssetAdd(assetReceivePrompt, Me.txtSerialNumber.Text)
                Cursor.Current = Cursors.Default
                If addAsset.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    info = addAsset.info
                Else
                    MsgBox("Asset receive cancelled!")
                    Return False
                End If
            End If

            If Settings("PREVENT_OVERREC").ToLower = "true" Then
                'If PREVENT_OVERREC is true, we must stop receiving into an asset if the item is completed.

                'NO OVERREC VERSIONS
                If nPreDocumentLineItemID > 0 Then
                    If info Is Nothing Then
                        dsReturn = oReceiving.ReceiveAssetNoOverrecWithPreLine(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        dsReturn = oReceiving.ReceiveAssetNoOverrecWithPreLineWithCustomFields(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID, info)
                    End If
                Else
                    If info Is Nothing Then
                        dsReturn = oReceiving.ReceiveAssetNoOverrec(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    Else
                        dsReturn = oReceiving.ReceiveAssetNoOverrecWithCustomFields(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), info)
                    End If
                End If
                ' Under the over-receive guard, a result of Nothing means the line is already
                ' fulfilled.
                If dsReturn Is Nothing Then
                    MsgBox("Over Received")
                    Cursor.Current = Cursors.Default
                    Return False 'Check for an error
                End If
            Else

                'LIKE OLD VERSIONS
                Cursor.Current = Cursors.WaitCursor
                If nPreDocumentLineItemID > 0 Then
                    If (info Is Nothing) Then
                        dsReturn = oReceiving.ReceiveAssetWithPreline(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        dsReturn = oReceiving.ReceiveAssetWithPrelineWithCustomFields(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID, info)
                    End If

                Else

                    If info Is Nothing Then
                        dsReturn = oReceiving.ReceiveAsset(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    Else
                        dsReturn = oReceiving.ReceiveAssetWithCustomFields(partID, locationID, Me.txtPO.Text, Me.txtWHSLocation.Text.ToUpper, Me.txtSerialNumber.Text, docID, lineitemNo, modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), info)
                    End If

                End If

            End If
            Cursor.Current = Cursors.Default
            ' The service reports a refusal with AssetID -1 and puts its reason in Message.
            If dsReturn.Tables(0).Rows(0)("AssetID") = -1 Then
                MsgBox(dsReturn.Tables(0).Rows(0)("Message"), MsgBoxStyle.Critical)
                txtSerialNumber.Focus()
                Return False 'Check for an error
            End If

            ' Replaces the typed serial with the one the server stored, so a "." placeholder
            ' becomes the stored number before it is recorded as scanned.
            Me.txtSerialNumber.Text = oSupport.GetSerialNumber(CInt(dsReturn.Tables(0).Rows(0)("AssetID")))
            aSerialNumber.Add("" & txtSerialNumber.Text.ToUpper.TrimEnd) 'the current sn is here
            Return True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' The message names the function so its errors can be told apart from those of
            ' SavePartQTY.
            MsgBox(Err.Number & "=" & Err.Description & vbCrLf & "FUNC: SaveSerialNumber")
            Return False
        End Try

    End Function

    ''' <summary>
    ''' Receives a quantity of a non-serialized part for the selected line. The entry text is
    ''' cleaned and must be numeric, the bin must validate, and a pre-received match is required if
    ''' the line has pre lines. Two settings and the match choose among eight receive calls:
    ''' over-receive guard, location required, and with or without pre-line. After the receipt, a
    ''' depot source can also have the quantity moved out of a chosen source bin.
    ''' </summary>
    Private Function SavePartQTY() As Boolean  'ReceiveItem
        ' Document ID as a number, used as the document reference in the depot transfer.
        Dim REFthisDoc As Double = CDbl(strDocumentID)
        Dim lineitemNo, partID, dblQTY As Double

        ' The text in Common.qtyCharsRemove is removed first, so a quantity carrying it can still
        ' pass the numeric check; if it were "Q", an entry of "Q12" would become "12".
        If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
            Me.txtSerialNumber.Text = Me.txtSerialNumber.Text.Replace(Common.qtyCharsRemove, String.Empty)
        End If

        If Not IsNumeric(Me.txtSerialNumber.Text) Then
            MsgBox("Quantity value must be a number.")
            Return False
        End If

        Try

            Cursor.Current = Cursors.WaitCursor

            Dim dvSingleRecord As DataView = New DataView
            With dvSingleRecord
                .Table = dsResult.Tables(0)
                .RowFilter = "DocumentDetailID =" & Me.cmbPartNumber.SelectedValue

                For Each foundRow As DataRowView In dvSingleRecord
                    partID = foundRow.Row("PartID")
                    lineitemNo = foundRow.Row("DocumentDetailID")
                Next
                'existing validate wh location code area
            End With
            If Not Common.ValidateWHLocation(Me.txtWHSLocation, dsWHLocations, Nothing) Then
                Cursor.Current = Cursors.Default
                Return False
            End If
            Dim work As WELMETEC_Warehouse.warehouse = WS.Warehouse
            Dim nPreDocumentLineItemID As Integer = -1
            ' Quantity matching passes the quantity where the asset path passes a serial.
            If oTransaction.HasPreDocumentLines(lineitemNo) Then
                nPreDocumentLineItemID = _
                   oTransaction.MatchPreDocumentLineItem( _
                    lineitemNo, Me.receiveToLocationID, work.GetWarehouseLocationID(txtWHSLocation.Text), Nothing, Nothing, CDbl(txtSerialNumber.Text))
                If nPreDocumentLineItemID <= 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("The information given does not match any unfulfilled PreReceived items!", MsgBoxStyle.Critical)
                    txtSerialNumber.SelectAll()
                    txtSerialNumber.Focus()
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            End If

            If Settings("PREVENT_OVERREC").ToLower = "true" Then
                'If PREVENT_OVERREC is true, we must stop receiving items if the item is completed.
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    If nPreDocumentLineItemID > 0 Then
                        '//With PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYNoOverrecToLocationWithPreLine(partID, Me.txtWHSLocation.Text.ToUpper, Me.receiveToLocationID, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        '//Without PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYNoOverrecToLocation(partID, Me.txtWHSLocation.Text.ToUpper, Me.receiveToLocationID, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    End If
                Else
                    If nPreDocumentLineItemID > 0 Then
                        '//With PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYNoOverrecWithPreLine(partID, Me.txtWHSLocation.Text.ToUpper, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        '//Without PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYNoOverrec(partID, Me.txtWHSLocation.Text.ToUpper, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    End If

                End If
                'If PREVENT_OVERREC is true, verify OverReceive.. 
                Select Case dblQTY
                    'dblQTY = 0> Cancel/Stop Processing.
                    'dblQTY = 1> ReceivePartQty updated instead of inserting row
                    'dblQTY > 1 LastDocumentLineItem = dblQTY
                    'dblQTY = -1 OverReceived
                    Case 0
                        Cursor.Current = Cursors.Default
                        Return False
                    Case 1
                    ' Case 1 has no body, so it falls out to the depot step and then returns True.
                    ' A value above 1 is stored as the last line item and returns at once,
                    ' skipping the depot step; 57, for example, sets dblLastDocumentLineItem to
                    ' 57. Values not listed, such as -2, also go on to the depot step.
                    Case Is > 1
                        Me.dblLastDocumentLineItem = dblQTY
                        Cursor.Current = Cursors.Default
                        Return True
                    Case -1
                        MsgBox("Over Receive")
                        Cursor.Current = Cursors.Default
                        Return False
                End Select
            Else
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    If nPreDocumentLineItemID > 0 Then
                        '//With PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYToLocationWithPreLine(partID, Me.txtWHSLocation.Text.ToUpper, Me.receiveToLocationID, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        '//Without PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYToLocation(partID, Me.txtWHSLocation.Text.ToUpper, Me.receiveToLocationID, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    End If
                Else
                    If nPreDocumentLineItemID > 0 Then
                        '//With PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTYWithPreLine(partID, Me.txtWHSLocation.Text.ToUpper, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"), nPreDocumentLineItemID)
                    Else
                        '//Without PreReceived Item
                        dblQTY = oReceiving.ReceivePartQTY(partID, Me.txtWHSLocation.Text.ToUpper, lineitemNo, CDbl(Me.txtSerialNumber.Text), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username"))
                    End If
                End If
                ' Without the guard, any positive result is kept as the last line item, and zero
                ' or negative results still count as success.
                If dblQTY > 0 Then
                    Me.dblLastDocumentLineItem = dblQTY ' just required for Lot Serial Integration 
                End If

            End If
            ' Depot source with no sister document: the user may pick a source bin, and the
            ' received quantity is transferred out of it, referencing this document and the last
            ' line item.
            If Me.fromLocationIsDepot AndAlso Not Me.hasSisterShippingDoc AndAlso Settings.GetAsBoolean("POReceive_Allow_WarehouseTransfer", False) Then
                '//Is source coming as Depot Location. 
                'Transfers inventory from source BIN name to Where it's coming from.

                Dim fromBinName As New frmDynamicInput("From Bin Name", "Receiving From Depot Location, Select Bin Where Inventory Came From.", False, frmDynamicInput.InputMode.BinSelect, Nothing, Nothing)
                fromBinName.LocationID = Me.fromLocationID
                fromBinName.ShowDialog()

                If fromBinName.DialogResult = Windows.Forms.DialogResult.OK AndAlso Not String.IsNullOrEmpty(fromBinName.DynamicInputValue) Then

                    Dim bTransferOK As Boolean = True

                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        bTransferOK = Me.oSupport.TransferPartQtyFromLocation(partID, fromBinName.DynamicInputValue, Me.fromLocationID, CDbl(Me.txtSerialNumber.Text), CInt(REFthisDoc), CInt(Me.dblLastDocumentLineItem))
                    Else
                        bTransferOK = Me.oSupport.TransferPartQty(partID, fromBinName.DynamicInputValue, CDbl(Me.txtSerialNumber.Text), CInt(REFthisDoc), CInt(Me.dblLastDocumentLineItem))
                    End If

                    ' A failed transfer only warns; the receipt itself already succeeded, and True
                    ' is still returned.
                    If Not bTransferOK Then
                        MessageBox.Show("Source Warehouse Inventory Not Adjusted!! Possible Error.")
                    End If


                End If

            End If
            Cursor.Current = Cursors.Default
            Return True

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            MsgBox(Err.Number & "=" & Err.Description)
            Return False
        End Try
    End Function

#Region " CONTROL EVENTS "

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' NextControl branches on ctlActiveControl, which the LostFocus handlers clear, so the
        ' entry box is named here before the call.
        ctlActiveControl = txtSerialNumber
        NextControl()
    End Sub

    Private Sub picRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRefresh.Click
        ' Reloads the current order to show fresh received quantities, reusing the PO text as it
        ' stands.
        LookupPO()
    End Sub

    ''' <summary>
    ''' A selection change from data binding, with the combo not focused, refreshes at once. While
    ''' the user types to search, strTypeText is not empty and the full refresh waits for LostFocus
    ''' through bCmbChanged.
    ''' </summary>
    Private Sub cmbPartNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPartNumber.SelectedIndexChanged
        'If item changed by data value change, update items based on that.
        'If keypress is being used to help search, based off search results
        If Not cmbPartNumber.Focused Then
            UpdatePartInfo()
        Else 'based on keypress/search results
            If String.IsNullOrEmpty(cmbPartNumber.strTypeText) Then 'not from keypress perform other update
                UpdatePartInfo()
            End If
            bCmbChanged = True
            ' The description is shown on every selection change while the combo is focused, even
            ' when the full refresh is deferred.
            If Settings("SHOW_RECEIVING_DESC").ToLower = "true" Then
                Dim dvSingleRecord As DataView = New DataView
                With dvSingleRecord
                    .Table = dsResult.Tables(0)
                    .RowFilter = "DocumentDetailID =" & Me.cmbPartNumber.SelectedValue

                    If .Count = 0 Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        MsgBox("This part number was not found", MsgBoxStyle.Critical)
                    Else

                        For Each foundRow As DataRowView In dvSingleRecord
                            'with new doc format, we only want to print the description, which contains the only NON escaped info we need for a wand to scan!
                            If foundRow.Row("PartDescription") Is DBNull.Value OrElse foundRow.Row("PartDescription").ToString.Trim = "" Then
                                Me.lblMessage.Text = "(no description)"
                            Else
                                Me.lblMessage.Text = foundRow.Row("PartDescription").ToString
                            End If
                            Me.lblMessage.ForeColor = Color.Black

                        Next

                    End If

                End With

            End If

        End If
    End Sub

    ''' <summary>
    ''' Appends one QTYLine with the line ID, the quantity as given, and the escaped part and bin
    ''' names.
    ''' </summary>
    Private Sub AddLineItemsQty(ByVal quantity As String, ByVal partName As String, ByVal whName As String)

        Me.strLineItems &= "<QTYLine>" _
        & "<DocumentDetailID>" & Me.strDocumentDetailID & "</DocumentDetailID>" _
        & "<QTY>" & quantity & "</QTY>" _
        & "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" _
        & "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" _
        & "</QTYLine>"
    End Sub

    ''' <summary>
    ''' Adds a lot receipt as a LotLine, or as a plain QTYLine when INTEGRATE_QTY_ONLY is true. The
    ''' lot tag joins the escaped lot with the last line item, so lot "L7" after line item 57 gives
    ''' "L7_57".
    ''' </summary>
    Private Sub AddLineItemsLot(ByVal quantity As String, ByVal partName As String, ByVal whName As String, ByVal lot As String)
        Dim aLineItem As String
        If Settings("INTEGRATE_QTY_ONLY").ToLower = "true" Then
            aLineItem = "<QTYLine>" _
            & "<DocumentDetailID>" & Me.strDocumentDetailID & "</DocumentDetailID>" _
            & "<QTY>" & quantity & "</QTY>" _
            & "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" _
            & "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" _
            & "</QTYLine>"
        Else
            aLineItem = "<LotLine>" _
        & "<DocumentDetailID>" & Me.strDocumentDetailID & "</DocumentDetailID>" _
        & "<QTY>" & quantity & "</QTY>" _
        & "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" _
        & "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" _
        & "<Lot>" & System.Security.SecurityElement.Escape(lot) & "_" & Me.dblLastDocumentLineItem & "</Lot>" _
        & "</LotLine>"
        End If

        Me.strLineItems &= aLineItem

    End Sub

    ''' <summary>
    ''' Adds one serial receipt with QTY 1; when INTEGRATE_QTY_ONLY is true the serial is dropped
    ''' and a QTYLine is written instead.
    ''' </summary>
    Private Sub AddLineItemsSerial(ByVal partName As String, ByVal whName As String, ByVal serial As String)
        Dim aLineItem As String

        If Settings("INTEGRATE_QTY_ONLY").ToLower = "true" Then
            aLineItem = "<QTYLine>" _
            & "<DocumentDetailID>" & Me.strDocumentDetailID & "</DocumentDetailID>" _
            & "<QTY>1</QTY>" _
            & "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" _
            & "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" _
            & "</QTYLine>"
        Else
            aLineItem = "<SerialLine>" _
          & "<DocumentDetailID>" & Me.strDocumentDetailID & "</DocumentDetailID>" _
          & "<QTY>1</QTY>" _
          & "<PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName>" _
          & "<WH>" & System.Security.SecurityElement.Escape(whName) & "</WH>" _
          & "<Serial>" & System.Security.SecurityElement.Escape(serial) & "</Serial>" _
          & "</SerialLine>"
        End If

        Me.strLineItems &= aLineItem

    End Sub

    ''' <summary>
    ''' Closes the XML envelope once any line has been added; a Nothing string, or one still ending
    ''' in the header, is left as it is. A header followed by one QTYLine gets "&lt;/etrack&gt;"
    ''' appended. Each branch returns True.
    ''' </summary>
    Private Function POReceiptEvent() As Boolean
        If Me.strLineItems Is Nothing Then
            Return True
        ElseIf Me.strLineItems.EndsWith("</header>") Then
            Return True
        Else
            Me.strLineItems &= "</etrack>"
            Return True
        End If
    End Function

    ''' <summary>
    ''' Acts as New while an order is open and as Open otherwise, and the button text switches to
    ''' match. Finishing an order closes the XML and reports completeness unless
    ''' PROMPT_FOR_DISCREPANCY is "false". It then clears every control and list so that a new PO
    ''' can be entered.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If Not txtPO.Enabled Then

            ''//Need to add receiving, if nothing was received.
            If Not POReceiptEvent() Then Exit Sub

            ' Unlike Closing, a "false" setting here skips both the warning and the completion
            ' event.
            If Settings("PROMPT_FOR_DISCREPANCY").ToLower <> "false" Then

                If Not POComplete() Then

                    oNotification.BeginETrackEvent("Incomplete Receiving", "ReceivingDocument", strDocumentID, Nothing, Nothing)

                    '//Warns of incompleted doc
                    MsgBox("This receive order is not complete.", MsgBoxStyle.Critical)

                    ' Reloads the order so the discrepancy form sees current quantities.
                    LookupPO()

                    Dim dt As DataTable = dsResult.Tables(0)

                    Dim dFrame As New frmDiscrepancy2

                    Dim bShowDescCol As Boolean = False
                    Dim bHasDescCol As Boolean = False

                    ' The discrepancy form shows the description column only when the table has
                    ' PartDescription and SHOW_RECEIVING_DESC is true.
                    For Each col As DataColumn In dt.Columns
                        If col.ColumnName = "PartDescription" Then
                            bHasDescCol = True
                        End If
                    Next

                    If Settings("SHOW_RECEIVING_DESC").ToLower = "true" And bHasDescCol Then
                        bShowDescCol = True
                    End If

                    If dFrame.LoadDocument(CInt(dt.Rows(0)("DocumentID")), dt.Columns("DocumentDetailID"), modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("username").ToString, CStr(dt.Rows(0)("DocNumber")), dt, dt.Columns("PartName"), dt.Columns("QTY"), dt.Columns("QTYReceived"), dt.Columns("PartID"), bShowDescCol) Then
                        dFrame.ShowDialog()
                    End If
                Else

                    Dim oQC As String = oTransaction.DocumentID(Me.txtPO.Text)
                    oNotification.BeginETrackEvent("Complete Receiving", "ReceivingDocument", oQC, Nothing, Nothing)
                End If

            End If

            ' Disabling the detail panel stops any receiving until a new lookup succeeds.
            pnlDetail.Enabled = False
            cmbPartNumber.DataSource = Nothing
            cmbPartNumber.Items.Clear()
            txtPO.Enabled = True
            txtPO.Text = ""
            lstWHOptions.Visible = False
            lblClientLoc.Text = ""
            lblClientName.Text = ""
            txtWHSLocation.Text = ""
            txtSerialNumber.Text = ""
            lstWHOptions.DataSource = Nothing
            lstWHOptions.Items.Clear()
            dsWHLocations = New DataSet
            aSerialNumber = New ArrayList
            dgPODetail.DataSource = New DataSet
            lblMessage.Text = ""
            txtPO.Focus()
            picPOLookup.Visible = True
            ' The info icon is removed, and its image and control are disposed; NextControl
            ' creates a new one on the next open.
            Me.Controls.Remove(picInfo)
            picInfo.Image.Dispose()
            picInfo.Dispose()
            picInfo = Nothing
            aSerialNumber = Nothing
            btnNew.Text = "Open"
            txtPO.Focus()
        Else
            txtPO.Focus()
            ' Open runs the PO step as if Enter had been pressed in txtPO.
            txtPO_KeyPress(Nothing, New KeyPressEventArgs(Chr(13)))

        End If
    End Sub

    Private Sub cmbPartNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPartNumber.GotFocus
        ctlActiveControl = cmbPartNumber
        ' Clearing the flag on entry means only selection changes made during this focus visit
        ' trigger a refresh on leave.
        bCmbChanged = False
        'NOTE: a good place to check how many choices and therefore set it on a type for dropdown list style or combo style?
    End Sub
    Private Sub cmbPartNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPartNumber.LostFocus
        ctlActiveControl = Nothing
        'NOTE: this event is good for validating choice and panel clearing/enabling is appropriate
        If bCmbChanged Then
            ' Runs the refresh that was deferred while the user typed in the combo.
            UpdatePartInfo()
        End If
    End Sub

    Private Sub txtPO_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPO.GotFocus
        ' Each input selects its text so a scan overwrites it, and records itself as the active
        ' control for NextControl.
        txtPO.SelectAll()
        ctlActiveControl = txtPO
    End Sub
    Private Sub txtPO_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtPO.LostFocus
        ' Cleared on leave, so NextControl does nothing for an Enter that arrives while no tracked
        ' input has focus.
        ctlActiveControl = Nothing
    End Sub

    Private Sub txtWHSLocation_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWHSLocation.GotFocus
        txtWHSLocation.SelectAll()
        ctlActiveControl = txtWHSLocation
    End Sub
    Private Sub txtWHSLocation_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtWHSLocation.LostFocus
        ctlActiveControl = Nothing
    End Sub

    Private Sub txtSerialNumber_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.GotFocus
        txtSerialNumber.SelectAll()
        ctlActiveControl = txtSerialNumber
    End Sub
    Private Sub txtSerialNumber_LostFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtSerialNumber.LostFocus
        ctlActiveControl = Nothing
    End Sub

    Private Sub lstWHOptions_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lstWHOptions.GotFocus
        ' The bin list never keeps focus; focus goes to the bin box so that Enter keeps working
        ' there.
        txtWHSLocation.Focus()
    End Sub

    Public Sub txtPO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPO.KeyPress
        ' Enter, character 13, advances the flow; setting Handled stops the textbox from also
        ' processing the key.
        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        ' Enter on the combo confirms the part choice and moves on to the bin.
        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub txtWHSLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHSLocation.KeyPress
        ' Enter on the bin box moves on to the entry box.
        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
        ' Enter on the entry box performs the receipt, the same as Save.
        If e.KeyChar = Chr(13) Then
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub btnDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDetail.Click

        ' Opens the line-item detail page for the selected DocumentDetailID. The tick count makes
        ' each request address unique, and WS.URLReplace rewrites the address before use. If the
        ' in-app browser fails, the system handler opens it.
        Dim url As String = "http://etrack/AssetTracking/Edit/SubForm/DocumentLineItems.aspx?DocumentDetailID=" & Me.cmbPartNumber.SelectedValue _
         & "&time=" & Now.Ticks
        url = WS.URLReplace(url)

        Try
            Dim frmBrowser As New frmBrowser
            frmBrowser.SetUrl(url)
            frmBrowser.Show()
        Catch ex As Exception
            System.Diagnostics.Process.Start(url, "")
        End Try

    End Sub

    Private Sub picPartLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPartLookup.Click
        ' The setting is checked again here; the lookup writes its result into the part combo by
        ' part name.
        If Settings("RECEIVING_PART_LOOKUP").ToLower = "true" Then
            Dim frmPartLookup As New frmPartLookup
            frmPartLookup.ctlResult = Me.cmbPartNumber
            frmPartLookup.bUsePartName = True
            frmPartLookup.ShowDialog()
            cmbPartNumber.Focus()
        End If
    End Sub

    Private Sub btnDone_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Me.Close()
    End Sub

    Private Sub frmPOReceive_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Deactivate
    End Sub


    Private Sub picPOLookup_click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picPOLookup.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmLookupTransaction As New frmLookupTransaction
        frmLookupTransaction.frmCaller = Me
        ' Opens the transaction lookup without waiting for it, passing this form as its caller.
        frmLookupTransaction.Show()
    End Sub

#End Region

    ''' <summary>
    ''' Done with no open order closes the form; with an open order it runs the New path, which
    ''' finishes the order and resets the screen.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done

        If txtPO.Enabled = True Then
            Me.Close()
        Else
            btnNew_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Opens a stock lookup for the part named in the combo and does nothing when the combo text is
    ''' empty. Lines with pre-received entries get the pre-list for that line, and other lines get
    ''' the general item lookup. Both return focus to the bin box and receive RETURN_BIN_NAME as
    ''' their return-value flag.
    ''' </summary>
    Private Sub picLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Dim partName As String = Me.cmbPartNumber.Text

        If partName.Length > 0 Then

            Dim bReturnBinName As Object = False
            If Settings("RETURN_BIN_NAME").ToLower = "true" Then bReturnBinName = True

            If oTransaction.HasPreDocumentLines(strDocumentDetailID) Then
                Dim frmPreList As New frmPreList
                frmPreList.DocumentDetailID = strDocumentDetailID
                frmPreList.DocumentNumber = Me.DocNumber
                frmPreList.DocumentID = strDocumentID
                Dim parts As WELMETEC_Parts.parts = WS.Parts
                frmPreList.PartID = CInt(parts.PartID(partName))

                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then frmPreList.ClientLocationID = Me.receiveToLocationID

                frmPreList.ctlReturnFocus = Me.txtWHSLocation
                frmPreList.bReturnValue = bReturnBinName
                frmPreList.Show()
            Else

                Dim frmLookupItem As New frmLookupItem(bReturnBinName)
                Dim oParts As WELMETEC_Parts.parts = WS.Parts
                frmLookupItem.partID = oParts.PartID(partName)
                frmLookupItem.partName = partName
                ' The item lookup is scoped to the receive location when locations are required;
                ' otherwise it uses the user's location when that is present and zero or more.
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    frmLookupItem.ClientLocationID = Me.receiveToLocationID
                ElseIf Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is Nothing AndAlso Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value AndAlso modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") >= 0 Then
                    frmLookupItem.ClientLocationID = modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID")
                End If
                frmLookupItem.ctlReturnFocus = Me.txtWHSLocation
                frmLookupItem.Show()
            End If

        End If

    End Sub

    ''' <summary>
    ''' Shows every column of the first header row from sp_Lookup_DocumentHeader, with the name
    ''' followed by a colon and the value indented on the next line, and a blank line between
    ''' entries. A null shows the name only. When an ImageURL column exists, its value is passed
    ''' along for display; a column Status with value Open adds "Status:", "    Open" and an empty
    ''' line.
    ''' </summary>
    Private Sub picInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim oCustomInfo As String = Nothing
        Dim ds As DataSet = oCustom.Lookup(New String() {"@DocNumber"}, New String() {txtPO.Text}, "sp_Lookup_DocumentHeader", oCustomInfo)

        Dim infoBox As New frmLookupResult
        infoBox.TextWrap = True
        Dim sText As String = Nothing
        Dim bImage As Boolean
        Dim sURL As String

        For Each col As DataColumn In ds.Tables(0).Columns
            If ds.Tables(0).Rows(0)(col.ColumnName) Is DBNull.Value Then
                sText &= col.ColumnName & ":" & vbCrLf & vbCrLf
            Else
                sText &= col.ColumnName & ":" & vbCrLf & "    " & ds.Tables(0).Rows(0)(col.ColumnName).ToString & vbCrLf & vbCrLf
            End If
        Next

        'Set info picturebox based on response value.
        bImage = False
        For Each col As DataColumn In ds.Tables(0).Columns
            If col.ColumnName = "ImageURL" Then
                bImage = True
            End If
        Next

        sURL = ""
        If bImage And ds.Tables.Count > 0 And ds.Tables(0).Rows.Count > 0 Then
            sURL = ds.Tables(0).Rows(0)("ImageURL").ToString
        End If

        Try
            infoBox.UseText(sText, sURL)
            ' Sets the lookup form's font one point smaller than its default.
            infoBox.Font = New Font(infoBox.Font.Name, infoBox.Font.Size - 1, infoBox.Font.Style)
            infoBox.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Adds a new line to the open order from a part name and a numeric quantity. With
    ''' CLIENT_NEWLINE_INTEGRATION_FIRST the line goes to the integration service, and any non-empty
    ''' text it returns is shown as an error. Otherwise the line is added to the document directly.
    ''' Success reloads the order so the new line appears in the grid and combo.
    ''' </summary>
    Private Sub btnAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLine.Click

        Try

            Dim addQty As New frmAddQty
            addQty.ShowDialog()

            Dim partname As String
            Dim qty As String

            If addQty.Result = DialogResult.OK Then
                partname = addQty.PartName
                qty = addQty.LineQty
            Else
                Return
            End If

            ' A non-numeric quantity, including empty text, stops here.
            If Not IsNumeric(qty) Then
                MessageBox.Show("Qty Must Be A Number")
                Return
            End If

            If Not String.IsNullOrEmpty(partname) AndAlso Not String.IsNullOrEmpty(qty) Then

                Dim sError As String = String.Empty
                Dim dDocID As Double = oTransaction.DocumentID(txtPO.Text)

                Dim oParts As WELMETEC_Parts.parts = WS.Parts
                Dim nPartID As Double = oParts.PartID(partname)


                If Settings("CLIENT_NEWLINE_INTEGRATION_FIRST").ToLower = "true" Then
                    Dim oIntegration As WELMETEC_Integration.integration = WS.Integration
                    sError = oIntegration.AddDocumentLineToIntegrationOut(Me.txtPO.Text, partname, CDbl(qty), False, Nothing)
                Else
                    oTransaction.AddTransactionDetail2(dDocID, nPartID, CDbl(qty), Nothing)
                End If

                If sError.Length = 0 Then

                    LookupPO()

                Else
                    MessageBox.Show(sError)
                End If

            Else
                MessageBox.Show("Part Or Qty Cannot Be Empty")
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' The unit-of-measure calculator reports its result in the shared dUOM_Qty. A positive value
    ''' becomes the entry quantity, and the shared value is reset to -1 so that a later run starts
    ''' with no result.
    ''' </summary>
    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click

        Dim convert As New frmUoMCalc(Me.cmbPartNumber.Text, Nothing, -1, frmUoMCalc.UoMActions.Receiving)
        convert.ShowDialog()

        If dUOM_Qty > 0 Then
            Me.txtSerialNumber.Text = dUOM_Qty.ToString
        End If

        'reset convert value
        dUOM_Qty = -1
        Me.txtSerialNumber.Focus()

    End Sub

    Private Sub lblSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSN.TextChanged
        ' Enables the UoM button only when the entry label contains "qty" in any case: "QTY"
        ' enables it, while "SN", "LOT" and "PN" disable it.
        If Me.lblSN.Text.ToLower.IndexOf("qty") >= 0 Then
            Me.btnUoM.Enabled = True
        Else
            Me.btnUoM.Enabled = False
        End If
    End Sub

    Private Sub btnNewBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        Dim newBin As New frmCreateChildBin
        newBin.ShowDialog()
        ' The child-bin dialog leaves the new name in the shared sNewChildBinName; it is copied
        ' into the bin box and then cleared so that it is not reused.
        If sNewChildBinName.Length > 0 Then
            txtWHSLocation.Text = sNewChildBinName
            sNewChildBinName = ""
        End If
    End Sub

    Private Sub cmdAddLot_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddLot.Click
        ' Submits "." as the entry and runs the entry-box step at once; on a lot line this goes
        ' straight to the lot prompt and dialog.
        Me.txtSerialNumber.Text = "."
        Me.txtSerialNumber.Focus()
        Me.NextControl()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        'switch  case to do screens
        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape follows DONE_ON_ESCAPE: it acts like Done when set and as a plain close
        ' otherwise, which still goes through the Closing checks.
        If SystemUtil.DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            Me.Close()
        End If
    End Sub

End Class
