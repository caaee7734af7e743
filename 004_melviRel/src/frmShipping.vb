''' <summary>
''' Opens a shipping document by number, lists its cartons and tracking numbers, and lets the
''' operator add tracking numbers, print carton labels, edit or delete cartons, capture a signature
''' and record verification or delivery. LoadShipDoc does the central work: it resolves the typed
''' number, optionally through a reserved-bin name and a master-to-sub-document choice, then fills
''' dsResult through LoadResult, and the three tables of dsResult drive the picked status, the
''' header labels and the carton list. txtORD.Enabled serves as the mode flag: enabled means no
''' document is open, and disabled means one is loaded and pnlCTLDetail is active. btnNew_Click
''' switches between the two modes, and Done, CloseOnly, Escape and Enter all route through it.
''' Handlers that change cartons refresh the view afterwards, either through LoadShipDoc(False) or
''' through LoadResult followed by ReloadCartonListView.
''' </summary>
Public Class frmShipping
    Implements frmBaseInterface

    ''' <summary>
    ''' Top menu with Close and Done buttons; their events are handled by menTop_CloseOnly and
    ''' menTop_Done below.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})
    ''' <summary>
    ''' Read once when the form is created and compared case-insensitively to "true"; any other
    ''' value leaves alternate wave-pick mode off.
    ''' </summary>
    Private bUseAltWPMode As Boolean = Settings("WAVE_PICK_ALT_MODE").ToLower = "true"

    Public Sub New()
        MyBase.New()

        ' Service clients are created once per form and shared by every handler below.
        oShipping = WS.Shipping()
        oTransaction = WS.Transactions()
        oNotification = WS.Notification()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        ' Restored at the customer's request
        Me.Width = 240

        'Take the JSON menu bar into account
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

    ''' <summary>
    ''' ID of the loaded document, set by LoadShipDoc from table 0 and used as the key for carton
    ''' inserts, signatures, notifications and verification. It keeps its last value after a reset.
    ''' </summary>
    Private dblDocumentID As Double

    ''' <summary>
    ''' Result of OpenForShipping. Table 0 is the header (DocumentID, DocNumber, ShippingType,
    ''' lastverifiedby, lastdeliveredby), table 1 holds the QTY and QTYShipped totals, and table 2
    ''' holds carton rows (CartonID, CartonNumber, TrackingNumber).
    ''' </summary>
    Private dsResult As DataSet

    ''' <summary>
    ''' Set of tracking numbers for the loaded document, keyed by trimmed upper-cased text with
    ''' Nothing as the values, so " 1z9 " and "1Z9" count as the same key. Created in LoadShipDoc
    ''' and refilled by ReloadCartonListView.
    ''' </summary>
    Private htTrackingNumbers As Hashtable
    Private oShipping As WELMETEC_Shipping.shipping
    Private oTransaction As WELMETEC_Transactions.transactions
    Private oNotification As WELMETEC_Notification.notification

    Private Sub frmShipping_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Dim bUseLocField As Boolean = False
        ' Each optional setting is read inside a Try, so a failed lookup leaves that feature off.
        Try
            If Settings("SHIP_SHIPTYP_PICK").ToLower = "true" Then
                bUseLocField = True
            End If
        Catch ex As Exception
        End Try

        ' The ship-type picker appears only when the setting is on; the combo is bound by column
        ' names here, and its data source is attached later in btnShowChangeShipMethod_Click.
        If bUseLocField Then
            btnShowChangeShipMethod.Visible = True

            cmbShipType.DisplayMember = "Type"
            cmbShipType.ValueMember = "ShippingTypeID"
        End If

        SystemUtil.FormatWindow(Me)


        Dim bShowTrackingNotes As Boolean = False
        Try
            If Settings("TRACKINGNOTES").ToLower = "true" Then
                bShowTrackingNotes = True
            End If
        Catch ex As Exception
        End Try
        ' Adds a Note column and takes its 40 pixels from the tracking column, so the total width
        ' is unchanged; for example, a 150-pixel tracking column becomes 110 pixels.
        If bShowTrackingNotes Then
            'Add Notes column
            Dim nCol = New ColumnHeader
            nCol.Text = "Note"
            nCol.TextAlign = HorizontalAlignment.Left
            nCol.Width = 40

            'Adjust Tracking number width to account for new Note column
            colTrackingNum.Width -= nCol.Width
            lstTrNum.Columns.Add(nCol)
        End If

        'Container Editor Visible or not?
        Dim bIsAllowPickToContainer = False
        Try
            If Settings("ALLOW_PICK_TO_CONTAINER").ToLower = "true" Then
                bIsAllowPickToContainer = True
            End If
        Catch ex As Exception
        End Try
        ' Hiding the button and disabling it means it can be triggered neither by a click nor by a
        ' key.
        If bIsAllowPickToContainer = False Then
            'Container Button
            cmdEditContainer.Visible = False
            cmdEditContainer.Enabled = False
        End If

        txtORD.Focus()
    End Sub

    Private Sub frmShipping_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing

    End Sub

    ''' <summary>
    ''' Maps the message kind to a label colour: Good is green, Bad is red, and any other kind, such
    ''' as Info_Black, is black.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage

        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
        ElseIf iColor = MessageColor.Bad_RED Then
            lblMessage.ForeColor = LabelColor.RED
        Else
            lblMessage.ForeColor = LabelColor.BLACK
        End If
    End Sub

    ''' <summary>
    ''' Prints one carton label. If the carton has stored label ZPL, that text is sent as is;
    ''' otherwise a label is built from the address fields. Any exception, such as a null address
    ''' field failing CType, is written to lblMessage, and the calling print loop moves on to the
    ''' next carton.
    ''' </summary>
    Private Sub PrintLabel(ByVal CartonID As Integer)
        Try
            Dim ds As New DataSet
            ds = oShipping.CartonLabelContents(CartonID)
            ' An empty result means the carton ID is unknown, so nothing is printed.
            If (ds.Tables(0).Rows.Count = 0) Then
                lblMessage.Text = "This is not a valid carton id."
                Return
            End If

            ' call cPrint to print labels
            Dim oPrint As New cPrint(SystemConstants.PrinterIP)

            Dim sPortableZPL As String = ""
            ' A DBNull check; a missing ZPL value leaves the string empty and selects the
            ' build-from-address branch.
            If Not (ds.Tables(0).Rows(0)("LblPrintOut")) Is System.DBNull.Value Then
                sPortableZPL = CType(ds.Tables(0).Rows(0)("LblPrintOut"), String)
            End If

            ' When the setting is true, the quantity field is hidden, so the value is passed
            ' inverted as the show flag.
            Dim sHideQtys As Boolean = Settings("SHIPCARTON_HIDE_QTY_LABELS_FIELD").ToLower = "true"

            If sPortableZPL.Length > 0 Then
                oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sPortableZPL, cPrint.PrinterType.PORTABLE, Not sHideQtys, -1, "Label QTY")
            Else
                ' Carton position text; for example, CartonNumber 2 and CartonTotal 5 give "2 of
                ' 5".
                Dim cartonSection As String = ds.Tables(0).Rows(0)("CartonNumber") & " of " & ds.Tables(0).Rows(0)("CartonTotal")
                ' txtORD.Text is the canonical DocNumber here, because LoadShipDoc writes that
                ' value back to the box.
                Dim data As String = oPrint.CartonLabel(txtORD.Text, CType(ds.Tables(0).Rows(0)("LocationName"), String), CType(ds.Tables(0).Rows(0)("Address1"), String), "", CType(ds.Tables(0).Rows(0)("City"), String), CType(ds.Tables(0).Rows(0)("State"), String), CType(ds.Tables(0).Rows(0)("Zip"), String), cartonSection, cPrint.PrinterType.PORTABLE)
                oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, data, cPrint.PrinterType.PORTABLE, Not sHideQtys, -1, "Label QTY")
            End If

        Catch ex As Exception
            lblMessage.Text = Err.Number & "=" & Err.Description & vbCrLf & vbCrLf & "The location does not have all address information needed, or there was a problem with the label ZPL."
        End Try
    End Sub

    ''' <summary>
    ''' When the order box is enabled, this opens the typed document. Otherwise it logs a Complete
    ''' or Incomplete shipping event, using the flag from the last load, and then resets the form to
    ''' an empty state.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        If txtORD.Enabled Then

            If Not LoadShipDoc(True) Then
                Return
            End If

        Else
            Cursor.Current = Cursors.WaitCursor
            If complete Then
                ' The Double ID is converted implicitly to text; for example, 1234 becomes "1234".
                Dim s As String = dblDocumentID
                oNotification.ETrackEvent("Complete Shipping", "ShippingDocument", s)
            Else
                Dim s As String = dblDocumentID
                oNotification.ETrackEvent("Incomplete Shipping", "ShippingDocument", s)
            End If

            txtORD.Enabled = True
            txtTrackingNumber.Text = ""
            lblIncomplete.Text = ""
            pnlChangeShipMethod.Visible = False
            ' Disabling the detail panel blocks carton actions until another document is loaded.
            pnlCTLDetail.Enabled = False
            lblShippingType.Text = ""

            lstTrNum.Items.Clear()

            btnNew.Text = "Open"
            txtORD.Text = ""
            txtORD.Focus()
            Cursor.Current = Cursors.Default
        End If
    End Sub

    ' Plays the GOOD sound only if the order is loaded from
    ' clicking the 'Open' button. If the order is loaded through
    ' creating a shipment from Container Stock, no sound is played.
    Public Function LoadShipDoc(ByVal bPlaySound As Boolean) As Boolean
        ' Returns True only after a document with picked quantity has been loaded. On every False
        ' path, dblDocumentID, dsResult and the carton list keep their previous values.
        Cursor.Current = Cursors.WaitCursor

        If bUseAltWPMode Then
            'Determine if a "take from" (Reserved) bin to use
            Dim txtORD_Value As String = Me.txtORD.Text
            ' In alternate mode the typed text may name a reserved bin; a non-empty document
            ' number from the service replaces it, and otherwise the text stays as typed.
            Dim sfromType As String = oShipping.DocNumberFromReservedBinName(txtORD_Value)

            If Not String.IsNullOrEmpty(sfromType) Then
                Me.txtORD.Text = sfromType
            End If
        End If

        ' A value of zero or more means the text names a master document; a negative value skips
        ' straight to LoadResult with the text unchanged.
        Dim MDID As Integer = oTransaction.MasterDocumentID(txtORD.Text)
        If MDID >= 0 Then 'get subdocs from masterdocid
            Dim gstDs As DataSet = Nothing
            ' Sub-documents are limited to the user's location only when the setting is on and the
            ' active user has a non-null LocationID.
            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot System.DBNull.Value Then
                gstDs = oTransaction.ShipSubDocumentsOfMasterDocumentByLocation(MDID, Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")))
            Else
                gstDs = oTransaction.ShipSubDocumentsOfMasterDocument(MDID)
            End If

            ' If the service returns nothing or no tables, the master number stays in txtORD and
            ' goes to LoadResult.
            If Not gstDs Is Nothing AndAlso gstDs.Tables.Count > 0 Then
                Dim gstDt As DataTable = gstDs.Tables(0)

                ' Exactly one sub-document is used without asking; zero rows or several rows open
                ' the lookup dialog.
                If gstDt.Rows.Count = 1 AndAlso gstDt.Columns.Contains("DocNumber") Then
                    'only 1 subdoc, use it.
                    Me.txtORD.Text = Convert.ToString(gstDt.Rows(0).Item("DocNumber"))
                Else
                    'show subdocument selection lookup
                    Dim gsHidecolslist As New ArrayList
                    gsHidecolslist.Add("DocNumber")
                    Dim gslookup As New dynGridLookup("Select Sub Document of """ & Me.txtORD.Text & """", gstDs.Tables(0), gsHidecolslist, "SHIPSUBDOCUMENTS_DYNGRIDLOOKUP", "Table|DocNumber:Doc:100,FromClientName:FromClient:100,FromLocationName:FromLoc:100,ToClientName:ToClient:100,ToLocationName:ToLoc:100,StatusName:Status:100", True, True)
                    gslookup.externalFormInput_ReturnDataTableField = "DocNumber"
                    ' On OK, the lookup writes the chosen DocNumber into txtORD, which LoadResult
                    ' then reads.
                    gslookup.externalFormOutput_ReturnControl = txtORD
                    gslookup.externalFormInput_searchLabelText = "Doc Number"
                    gslookup.externalFormInput_searchLabelTextSetting = "SHIPSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHTEXT"
                    gslookup.externalFormInput_searchFields.Add("DocNumber")
                    gslookup.externalFormInput_searchFieldsSetting = "SHIPSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHFIELDS"
                    gslookup.externalFormInput_searchNoResult = "Invalid search. Sub doc not found"
                    gslookup.externalFormInput_searchNoResultSetting = "SHIPSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHNORESULT"
                    gslookup.externalFormInput_HideGridSetting = "SHIPSUBDOCUMENTS_DYNGRIDLOOKUP_HIDEGRID"
                    ' Cancelling leaves the form in open mode, with the order text selected for
                    ' retyping.
                    If gslookup.ShowDialog = DialogResult.Cancel Then
                        Cursor.Current = Cursors.Default
                        SetMessage("User aborted.", MessageColor.Info_Black)
                        txtORD.Focus()
                        txtORD.SelectAll()
                        Return False
                    End If
                End If
            End If
        End If

        LoadResult()
        ' No header row means the number does not resolve to a shipping document.
        If dsResult.Tables(0).Rows.Count = 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Shipping Transaction Does Not Exist")

            SetMessage("Bad Shipping Number", MessageColor.Bad_RED)

            txtORD.Focus()
            txtORD.SelectAll()

            Cursor.Current = Cursors.Default
            Return False
        ElseIf dsResult.Tables(1).Rows(0)("QTYShipped") = 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Shipping Transaction Has Not Been Picked")

            SetMessage("Unpicked Shipping Number", MessageColor.Bad_RED)

            txtORD.Focus()
            txtORD.SelectAll()

            Cursor.Current = Cursors.Default
            Return False
        End If

        ' Compares picked against ordered; for example, QTY 10 and QTYShipped 7 show "Incomplete"
        ' and set complete False, while 10 and 10 show "All Picked".
        If dsResult.Tables(1).Rows(0)("QTYShipped") <> dsResult.Tables(1).Rows(0)("QTY") Then
            lblIncomplete.ForeColor = LabelColor.RED
            lblIncomplete.Text = "Incomplete"
            complete = False
        Else
            lblIncomplete.ForeColor = LabelColor.GREEN
            lblIncomplete.Text = "All Picked"
            complete = True
        End If

        ' Convert.ToString turns DBNull into an empty string, so a null verifier or deliverer
        ' shows red.
        If (Not String.IsNullOrEmpty(Convert.ToString(dsResult.Tables(0).Rows(0)("lastverifiedby")))) Then
            lblVerified.ForeColor = Color.Green
        Else
            lblVerified.ForeColor = Color.Red
        End If
        If (Not String.IsNullOrEmpty(Convert.ToString(dsResult.Tables(0).Rows(0)("lastdeliveredby")))) Then
            lblDelivery.ForeColor = Color.Green
        Else
            lblDelivery.ForeColor = Color.Red
        End If

        dblDocumentID = dsResult.Tables(0).Rows(0)("DocumentID")
        ' Replaces the typed or looked-up text with the document's own DocNumber, which later
        ' reloads and PrintLabel then use.
        txtORD.Text = dsResult.Tables(0).Rows(0)("DocNumber")

        ' When ShippingType is null, the label keeps its previous text; the reset in btnNew_Click
        ' clears it.
        If dsResult.Tables(0).Rows(0)("ShippingType") IsNot System.DBNull.Value Then
            lblShippingType.Text = dsResult.Tables(0).Rows(0)("ShippingType")
        End If

        'Set up hashtable to store all the tracking numbers for
        ' this document so operator cannot add the same tracking 
        ' number to this document
        htTrackingNumbers = New Hashtable(dsResult.Tables(2).Rows.Count)

        ' Fills both the list and htTrackingNumbers from table 2.
        ReloadCartonListView()

        ' Switches to loaded mode, so Enter and Open now act as New.
        txtORD.Enabled = False
        pnlCTLDetail.Enabled = True
        btnNew.Text = "New"
        If bPlaySound Then
            SystemUtil.PlaySound(GOOD_SOUND)
        End If
        SetMessage("", MessageColor.Good_GREEN)

        txtTrackingNumber.Text = ""
        txtTrackingNumber.Focus()

        Cursor.Current = Cursors.Default

        Return True
    End Function

    ''' <summary>
    ''' The only place where dsResult is assigned; it uses whatever txtORD currently holds.
    ''' </summary>
    Private Sub LoadResult()
        dsResult = oShipping.OpenForShipping(txtORD.Text)
    End Sub

    ''' <summary>
    ''' Rebuilds the list from table 2. Each item's text is the CartonID, which the print, edit and
    ''' delete handlers parse back to an integer, and all check marks are cleared by the rebuild.
    ''' </summary>
    Private Sub ReloadCartonListView()
        lstTrNum.Items.Clear()

        htTrackingNumbers.Clear()

        Dim dr As DataRow
        Dim lvi As ListViewItem

        For Each dr In dsResult.Tables(2).Rows
            lvi = New ListViewItem(dr("CartonID").ToString)
            lvi.Checked = False
            lvi.SubItems.Add(dr("CartonNumber").ToString)
            lvi.SubItems.Add(dr("TrackingNumber").ToString)

            lstTrNum.Items.Add(lvi)

            ' Repeated tracking numbers in the data are tolerated; the ContainsKey guard keeps Add
            ' from throwing on a duplicate key.
            If Not htTrackingNumbers.ContainsKey(dr("TrackingNumber").ToString.Trim.ToUpper) Then
                htTrackingNumbers.Add(dr("TrackingNumber").ToString.Trim.ToUpper, Nothing)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Resets a loaded document but never closes the form by itself.
    ''' </summary>
    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly

        ' The CloseOnly() process after the order has already been
        ' 'reset' via Done() does not revert back to the default,
        ' pre-loaded menu.
        If txtORD.Enabled = False Then
            btnNew_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Done closes the form when it is empty and otherwise resets it, so two presses close a loaded
    ''' form.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        ' 'Done' either CLOSES the form, if the form is empty, or
        ' RESETS the form with a 'New' process.
        If txtORD.Enabled = True Then
            Me.Close()
        Else
            btnNew_Click(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Set by LoadShipDoc from the quantity comparison and read by btnNew_Click when it logs the
    ''' event.
    ''' </summary>
    Private complete As Boolean
    ''' <summary>
    ''' Shows the ship-method panel over the details and disables the detail panel. Setting Text to
    ''' the current label selects the matching cached ship type.
    ''' </summary>
    Private Sub btnShowChangeShipMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnShowChangeShipMethod.Click
        pnlChangeShipMethod.BringToFront()
        pnlChangeShipMethod.Enabled = True
        pnlChangeShipMethod.Visible = True
        pnlCTLDetail.Enabled = False
        cmbShipType.DataSource = CachedDataSets.GetShipTypes.Tables(0).DefaultView
        cmbShipType.Text = lblShippingType.Text
    End Sub

    Private Sub btnChangeShipMethod_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnChangeShipMethod.Click

    End Sub

    ''' <summary>
    ''' Unbinds the combo, hides the panel and gives control back to the detail panel.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        cmbShipType.DataSource = Nothing
        pnlChangeShipMethod.Visible = False
        pnlCTLDetail.Enabled = True
    End Sub

    ''' <summary>
    ''' Adds a tracking number: it rejects blank or repeated input, trims some carrier barcodes,
    ''' optionally collects a note, inserts the carton and refreshes the list.
    ''' </summary>
    Private Sub btnAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAdd.Click
        If txtTrackingNumber.Text.Trim = "" Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Invalid Tracking Number")

            SetMessage("Invalid Tracking Number", MessageColor.Bad_RED)

            txtTrackingNumber.Focus()
            txtTrackingNumber.SelectAll()
            Return
        End If

        ' Compared after trimming and upper-casing, which matches how ReloadCartonListView builds
        ' its keys.
        If htTrackingNumbers.ContainsKey(txtTrackingNumber.Text.Trim.ToUpper) Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Tracking Number Previously Added")

            SetMessage("Tracking Number Previously Added", MessageColor.Bad_RED)

            txtTrackingNumber.Focus()
            txtTrackingNumber.SelectAll()
            Return
        End If

        ' used to cut the barcoded value of FedEx shipping tracking number
        ' if not FedEx, skip this section of code
        Dim shipMethod As String = lblShippingType.Text.ToLower

        Dim code As String = txtTrackingNumber.Text
        Dim codeLen As Int32 = code.Length
        ' The match is on the lower-cased shipping-type text. A 32-character scan keeps characters
        ' 16 to 27, a 34-character scan keeps characters 20 to 33, and a 22-character scan keeps
        ' characters 7 to 21; scans of any other length are left unchanged.
        If shipMethod.IndexOf("fedex") >= 0 OrElse shipMethod.IndexOf("fed ex") >= 0 Then        ' if the type is fedex
            If codeLen = 32 Then 'then keep the 12 characters starting at index 16
                txtTrackingNumber.Text = code.Substring(16, 12)
            ElseIf codeLen = 34 Then 'then keep the 14 characters starting at index 20
                txtTrackingNumber.Text = code.Substring(20, 14)
            ElseIf codeLen = 22 Then
                txtTrackingNumber.Text = code.Substring(7, 15)
            End If
        End If 'else just do nothing

        'Need to get the notes from the user before submitting the tracking number
        Dim inputValue As String = Nothing
        ' A non-empty TRACKINGNOTES_PROMPT setting replaces the default prompt text.
        If Settings("TRACKINGNOTES").ToLower = "true" Then
            Dim prompt As String = "Enter Notes"
            If Not String.IsNullOrEmpty(Settings("TRACKINGNOTES_PROMPT")) And Settings("TRACKINGNOTES_PROMPT").ToLower <> "" Then prompt = Settings("TRACKINGNOTES_PROMPT")
            Dim inputNotes = New frmDynamicInput(prompt, prompt, False, frmDynamicInput.InputMode.GenericText, "", Nothing)

            ' When a regex is configured, the dialog is shown again until the note matches or the
            ' user leaves with anything other than OK. After the loop, the dialog's current value
            ' is used whichever way it ended.
            If inputNotes.ShowDialog = Windows.Forms.DialogResult.OK _
                AndAlso Not String.IsNullOrEmpty(Settings("TRACKINGNOTES_REGEX")) _
                And Settings("TRACKINGNOTES_REGEX").ToLower <> "" Then
                Dim MatchEx As New System.Text.RegularExpressions.Regex(Settings("TRACKINGNOTES_REGEX"))
                While Not MatchEx.IsMatch(inputNotes.DynamicInputValue) AndAlso inputNotes.ShowDialog = Windows.Forms.DialogResult.OK
                End While
            End If

            inputValue = inputNotes.DynamicInputValue
        End If


        Dim dsTemp As DataSet
        ' inputValue stays Nothing when notes are off. The returned row's TrackingNumber is what
        ' the success message shows.
        dsTemp = oShipping.InsertCarton3(txtTrackingNumber.Text, dblDocumentID, inputValue)

        ' Refreshes only dsResult and the list, so the new number joins htTrackingNumbers; the
        ' picked and verified labels are not recomputed.
        LoadResult()
        ReloadCartonListView()

        SetMessage(dsTemp.Tables(0).Rows(0)("TrackingNumber") & " Added", MessageColor.Good_GREEN)
        SystemUtil.PlaySound(GOOD_SOUND)

        txtTrackingNumber.Text = ""
        txtTrackingNumber.Focus()
    End Sub

    ''' <summary>
    ''' Runs in two passes: the first counts checked cartons to build the " of N" suffix, and the
    ''' second prints them. In the second pass iNumToPrint holds each carton ID.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim plItem As ListViewItem
        Dim iCurPrint As Integer = 0
        Dim iNumToPrint As Integer = 0
        Dim strSuffix As String

        'First, get number of cartons to be printed
        For Each plItem In lstTrNum.Items
            If plItem.Checked Then
                iNumToPrint += 1
            End If
        Next

        strSuffix = " of " & iNumToPrint

        'Now, actually print labels
        iNumToPrint = 0
        For Each plItem In lstTrNum.Items
            If plItem.Checked Then
                iCurPrint += 1

                SetMessage("Printing " & iCurPrint & strSuffix, MessageColor.Good_GREEN)
                ' Update repaints the label immediately, because the print loop runs on the UI
                ' thread without yielding.
                lblMessage.Update()

                iNumToPrint = Int32.Parse(plItem.Text)

                PrintLabel(iNumToPrint)
            End If
        Next

        SetMessage("Finished Printing", MessageColor.Good_GREEN)
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

    ''' <summary>
    ''' Prints every listed carton regardless of check marks; for example, three rows show "Printing
    ''' 1 of 3" through "Printing 3 of 3".
    ''' </summary>
    Private Sub btnPrintAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintAll.Click
        Dim plItem As ListViewItem
        Dim iCurPrint As Integer = 0
        Dim iCurCarton As Integer

        Dim strSuffix As String = " of " & lstTrNum.Items.Count

        For Each plItem In lstTrNum.Items
            iCurPrint += 1

            SetMessage("Printing " & iCurPrint & strSuffix, MessageColor.Good_GREEN)
            lblMessage.Update()

            iCurCarton = Int32.Parse(plItem.Text)

            PrintLabel(iCurCarton)
        Next

        SetMessage("Finished Printing", MessageColor.Good_GREEN)
        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

    ''' <summary>
    ''' Enter in the order box acts as Open or New, depending on the mode.
    ''' </summary>
    Sub txtORD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtORD.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnNew_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the tracking box acts as Add, so a scanner that sends Enter adds each scan.
    ''' </summary>
    Private Sub txtTrackingNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTrackingNumber.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnAdd_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Reloads without a sound after the dialog closes; a failed reload shows its own message.
    ''' </summary>
    Private Sub cmdCreateShippment_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCreateShippment.Click
        Dim dlg As New frmCreateShipment(txtORD.Text)
        dlg.ShowDialog()
        LoadShipDoc(False)
    End Sub

    ''' <summary>
    ''' Collects the signature and then the signer's name as two separate dialogs; cancelling either
    ''' one skips only that save. A non-empty reply from the service is shown, and any exception is
    ''' reported in a message box.
    ''' </summary>
    Private Sub btnGetSignature_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnGetSignature.Click
        Try

            ' get signature
            Dim dlg As New frmWorkOrderConfirm
            dlg.Title = "Shipment Confirmation"
            dlg.MainLabelText = "Shipment Received?"
            If dlg.ShowDialog() = DialogResult.OK Then
                ' save to DB
                Dim msg As String = oTransaction.SetSignature(dblDocumentID, dlg.bytes, Date.Now)
                If msg.Length > 0 Then
                    MessageBox.Show(msg)
                End If

                dlg.Dispose()
            Else
                dlg.Dispose()
            End If

            ' get signature name 

            Dim dlgName As New frmDynamicInput("Signature Name", "Enter Name", False, frmDynamicInput.InputMode.GenericText)
            If dlgName.ShowDialog() = DialogResult.OK Then
                ' save to DB
                Dim msg As String = oTransaction.SetSignatureName(dblDocumentID, dlgName.DynamicInputValue)
                If msg.Length > 0 Then
                    MessageBox.Show(msg)
                End If

                dlgName.Dispose()
            Else
                dlgName.Dispose()
            End If

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Edits the first selected carton, then reloads so the list reflects any changes.
    ''' </summary>
    Private Sub cmdEditContainer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdEditContainer.Click
        Cursor.Current = Cursors.WaitCursor
        Dim iCartonID As Integer = 0
        If lstTrNum.SelectedIndices.Count > 0 Then
            Dim i As Integer = lstTrNum.SelectedIndices(0)
            iCartonID = CInt(lstTrNum.Items(i).Text)
            Dim strOrdeNumber As String = txtORD.Text
            Dim Dialog As New frmShippingCartons(strOrdeNumber, iCartonID)
            Cursor.Current = Cursors.Default
            Dialog.ShowDialog()
            Cursor.Current = Cursors.WaitCursor

            ' update List
            LoadShipDoc(False)
            Cursor.Current = Cursors.Default
        Else
            MsgBox("Please Select a Carton.")
        End If
    End Sub

    ''' <summary>
    ''' Deletes each checked carton and gathers the service's error texts into one message. The
    ''' document is reloaded once, after all deletes have run.
    ''' </summary>
    Private Sub cmdDeleteAllChecked_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDeleteAllChecked.Click
        If MsgBox("Delete All Checked Cartons?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
            Return
        End If

        Cursor.Current = Cursors.WaitCursor

        Dim strError As String = ""

        For Each plItem As ListViewItem In lstTrNum.Items
            If plItem.Checked Then
                Dim iCarton As Integer
                Dim strDeleteMsg As String

                iCarton = Int32.Parse(plItem.Text)

                strDeleteMsg = oShipping.DeleteCarton(iCarton)

                If strDeleteMsg.Length > 0 Then
                    strError += "Carton()Error:" & strDeleteMsg & "  "
                End If
            End If
        Next

        ' A failed reload shows its own box; the delete result message set below then replaces
        ' lblMessage.
        LoadShipDoc(False)

        Cursor.Current = Cursors.Default

        If strError.Length > 0 Then
            MsgBox(strError)

            SetMessage("Delete Carton(s) Failed.", MessageColor.Bad_RED)
            SystemUtil.PlaySound(BAD_SOUND)
        Else
            SetMessage("Deleted Carton(s).", MessageColor.Good_GREEN)
            SystemUtil.PlaySound(GOOD_SOUND)
        End If
    End Sub

    ''' <summary>
    ''' Forwards form key presses to the shared handler, which can reach FormEscape.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' With DONE_ON_ESCAPE set, Escape behaves like Done. Otherwise it resets any loaded document
    ''' and then closes the form.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        'call function to process escaping
        If SystemUtil.DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            menTop_CloseOnly()
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Opens the verification dialog for the current document, then reloads so lblVerified is
    ''' recoloured from lastverifiedby.
    ''' </summary>
    Private Sub btnVerify_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVerify.Click
        ' Make sure user is signed in
        Dim verify As New frmVerifyOrder(frmVerifyOrder.VerificationIndicator.Verified)
        verify.DocumentID = dblDocumentID
        verify.ShowDialog()

        'Reload the doc
        LoadShipDoc(False)
        Return

    End Sub

    ''' <summary>
    ''' Same flow as verification with the Delivered indicator; the reload recolours lblDelivery
    ''' from lastdeliveredby.
    ''' </summary>
    Private Sub btnDeliver_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDeliver.Click
        Dim verify As New frmVerifyOrder(frmVerifyOrder.VerificationIndicator.Delivered)
        verify.DocumentID = dblDocumentID
        verify.ShowDialog()

        'Reload the doc
        LoadShipDoc(False)
        Return

    End Sub

End Class
