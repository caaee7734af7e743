' Drives a handheld receiving screen that turns pre-received purchase-order lines into real
' assets, one serial number at a time. LookupPO loads the document and its already-known serials,
' then unlocks the bin and serial fields. Each scan goes through Save and SaveSerialNumber, which
' match the serial to an open pre line, check the bin, call the receiving service, and append an
' XML fragment to strLineItems. On close, the form re-queries the order to see whether it is fully
' received and logs a complete or incomplete event. The RECEIVE_PRE_ASSETS_SN_FIRST setting swaps
' the entry order of serial and bin, and the key handlers follow that order.
Option Explicit On

Public Class frmReceivePreReceivedAssets : Implements frmBaseInterface

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        InitializeComponent()

        ' This runs after InitializeComponent because it works on controls that only exist once
        ' the designer code has built them.
        UserBinFilter.ConvertTextFieldToBinTextField(txtWHSLocation)
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

#End Region

    ''' <summary>
    ''' Set by LookupPO from the first result row, and used for every later match, line-item lookup
    ''' and receive call, so nothing can be saved until a lookup has succeeded.
    ''' </summary>
    Private DocumentID As Integer
    Private DocNumber As String
    Private dsResult As DataSet
    Private fromLocationID As Integer
    Private receiveToLocationID As Integer
    Private fromLocationIsDepot As Boolean
    ''' <summary>
    ''' Holds upper-cased, right-trimmed serials, both the ones already on the document and the ones
    ''' scanned in this session; SaveSerialNumber uses it to reject duplicates before it calls any
    ''' service.
    ''' </summary>
    Private aSerialNumber As ArrayList
    Private hasSisterShippingDoc As Boolean

    ''' <summary>
    ''' Built up by AddLineItemsSerial with one XML element per saved asset; POReceiptEvent closes
    ''' it with "&lt;/etrack&gt;".
    ''' </summary>
    Private strLineItems As String
    Private dsWHLocations As DataSet
    Private strTransactionNumber As String

	Private oReceiving As WELMETEC_Receiving.receiving = WS.Receiving()
	Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions()
	Private oNotification As WELMETEC_Notification.notification = WS.Notification()
	Private oSupport As WELMETEC_Support.support = WS.Support()

    ''' <summary>
    ''' Loaded from settings in the Load handler; when True the user scans the serial first and the
    ''' bin second, otherwise the bin comes first.
    ''' </summary>
    Private RECEIVE_PRE_ASSETS_SN_FIRST As Boolean = False
    Private bCmbChanged As Boolean = False

	''' <summary>
	''' Returns True only when the PO exists, is fully pre-received and has pre document lines; any
	''' other case leaves the result False and the entry panel locked. POComplete also calls this,
	''' to refresh dsResult.
	''' </summary>
	Private Function LookupPO() As Boolean
		Cursor.Current = Cursors.WaitCursor

		Try
			dsResult = oTransaction.PurchaseOrderDocument(txtPO.Text)

			' An empty first table means the order is unknown or incomplete; the function stops
			' here before it reads Rows(0) below.
			If dsResult.Tables(0).Rows.Count = 0 Then
				Cursor.Current = Cursors.Default
				SystemUtil.PlaySound(BAD_SOUND)
				DisplayError("This Purchase Order was not found or does not have all the information required.")
				LookupPO = False
				txtPO.Focus()
				txtPO.SelectAll()
				Exit Function
			End If

			' if all lines are not PreRe PreRh, then must stop the process
			If oTransaction.OrderIsPrePickedOrPreReceivedIncomplete(txtPO.Text) Then
				Cursor.Current = Cursors.Default
				SystemUtil.PlaySound(BAD_SOUND)
				DisplayError("The transaction needs to be fully Pre-Received before it can be received.")
				LookupPO = False
				txtPO.Focus()
				txtPO.SelectAll()
				Exit Function
			End If

			' The document ID is read from the first detail row, and all later service calls use
			' it.
			DocumentID = Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID"))
			' Do a check to see if we have pre part
			If oTransaction.HasPreDocumentLinesByDocument(DocumentID) Then
				DocNumber = oTransaction.DocumentNumber(Convert.ToDouble(DocumentID))
				lblClientName.Text = Convert.ToString(dsResult.Tables(0).Rows(0)("ClientName"))
				lblClientLoc.Text = Convert.ToString(dsResult.Tables(0).Rows(0)("LocationName"))
				receiveToLocationID = Convert.ToInt32(dsResult.Tables(0).Rows(0)("LocationID"))

				' See if we need to worry about the FROMLocation IsDepot
				If dsResult.Tables(0).Columns.Contains("FROM_IsDepot") Then
					If Not dsResult.Tables(0).Rows(0)("FROM_IsDepot") Is DBNull.Value Then
						fromLocationIsDepot = Convert.ToBoolean(dsResult.Tables(0).Rows(0)("FROM_IsDepot"))
					End If
				End If
				If dsResult.Tables(0).Columns.Contains("FROMLocationID") Then
					If Not dsResult.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value Then
						fromLocationID = Convert.ToInt32(dsResult.Tables(0).Rows(0)("FROMLocationID"))
					End If
				End If

				' Sizes the serial list from the QTY of rows that need serials, starting at 1 and
				' capped at 5000. Example: rows of 3 and 4 give 1+3+4=8; with a running 4990, a
				' row of 20 would exceed 5000, so the loop stops at 5000.
				Dim iSerialCount As Integer = 1
				For Each dRow As DataRow In dsResult.Tables(0).Rows
					If Convert.ToBoolean(dRow("RequiresSerialNumber")) Then
						If iSerialCount + Convert.ToInt32(dRow("QTY")) > 5000 Then
							iSerialCount = 5000
							Exit For
						Else
							iSerialCount += Convert.ToInt32(dRow("QTY"))
						End If
					End If
				Next

				' The count only sets the initial capacity, and the list can still grow past it as
				' serials are added.
				aSerialNumber = New ArrayList(iSerialCount)
				For Each dRow As DataRow In dsResult.Tables(1).Rows
                    If dRow("SerialNumber") IsNot DBNull.Value Then
                        ' Serials are normalised the same way SaveSerialNumber normalises scanned
                        ' text, because ArrayList.Contains compares strings exactly and is
                        ' case-sensitive.
                        aSerialNumber.Add("" & dRow("SerialNumber").ToString.ToUpper.TrimEnd())
                    End If
				Next

				' Do we have a sister doc id
				If dsResult.Tables(0).Columns.Contains("SisterDocumentID") Then
					If Not dsResult.Tables(0).Rows(0)("SisterDocumentID") Is DBNull.Value Then
						hasSisterShippingDoc = True
					End If
				End If
				LookupPO = True
			End If
		Catch ex As Exception
			' some error occurred.  Bail out
			Cursor.Current = Cursors.Default
			MsgBox(Err.Number & "=" & Err.Description)
			LookupPO = False
			txtPO.Focus()
			txtPO.SelectAll()
		End Try

		Cursor.Current = Cursors.Default
		' After a successful lookup the form switches from PO entry to scanning, and focus goes to
		' whichever field RECEIVE_PRE_ASSETS_SN_FIRST puts first.
		If LookupPO = True Then
			txtWHSLocation.Visible = True
			txtWHSLocation.Enabled = True
            pnlReceive.Enabled = True

            If RECEIVE_PRE_ASSETS_SN_FIRST Then
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
            Else
                txtWHSLocation.Focus()
                txtWHSLocation.SelectAll()
            End If

			' Disabling the PO field locks the form to this document; the Closing handler also
			' treats a disabled PO field as the sign that a document is loaded.
			txtPO.Enabled = False
			picPOLookup.Enabled = False
			btnNew.Enabled = False
			DisplaySuccess("")
		End If
	End Function

	'**************************************************************************************************
	' Name: DisplayError
	' Description: This function displays the message said as an error
	' Parameters: Message - the error message to be displayed
	'**************************************************************************************************
	Private Sub DisplayError(ByVal Message As String)

		lblMessage.Text = Message
		lblMessage.ForeColor = Color.Red

	End Sub

	'**************************************************************************************************
	' Name: DisplayMessage
	' Description: This function displays the message supplied in black
	' Parameters: Message - the message to be displayed to the user
	'**************************************************************************************************
	Private Sub DisplayMessage(ByVal Message As String)

		lblMessage.Text = Message
		lblMessage.ForeColor = Color.Black

	End Sub

	'**************************************************************************************************
	' Name: DisplaySuccess
	' Description: This function displays the message passed in as a success message usually in green
	' Parameters: Message - the message to be displayed
	'**************************************************************************************************
	Private Sub DisplaySuccess(ByVal Message As String)

		lblMessage.Text = Message
		lblMessage.ForeColor = Color.Green

	End Sub

	'**************************************************************************************************
	' Name: Save
	' Description: This function handles choosing what function to use when saving
	'**************************************************************************************************
	Private Sub Save()
		Cursor.Current = Cursors.WaitCursor

		' Every save path goes through SaveSerialNumber, and its Boolean result is not used here.
		SaveSerialNumber()

		Cursor.Current = Cursors.Default
	End Sub

	'**************************************************************************************************
	' Name: SaveSerialNumber
	' Description: This function handles all additions to the line items XML string
	'**************************************************************************************************
	Private Function SaveSerialNumber() As Boolean

		Cursor.Current = Cursors.WaitCursor

		Dim dsReturnValue As New DataSet
		' The duplicate check runs before any web-service call, so a re-scan costs nothing and
		' changes nothing on the server.
		If aSerialNumber.Contains(txtSerialNumber.Text.ToUpper.TrimEnd()) Then
			DisplayError("This serial number has already been scanned in.")
			txtSerialNumber.SelectAll()
			txtSerialNumber.Focus()
			Return False
		End If

		Dim oParts As WELMETEC_Parts.parts
		Dim oWarehouse As WELMETEC_Warehouse.warehouse

		Try
			oParts = WS.Parts
			oWarehouse = WS.Warehouse

			' The serial is matched against open pre lines for this document and receiving
			' location; a result of zero or less means there is no unfulfilled pre-received asset
			' for it.
			Dim PrePartID As Integer = oTransaction.MatchPreChosenAsset(DocumentID, receiveToLocationID, txtSerialNumber.Text)
			If PrePartID <= 0 Then
				SystemUtil.PlaySound(BAD_SOUND)
				DisplayError("The information given does not match any unfulfilled PreReceived assets!")
				txtSerialNumber.SelectAll()
				txtSerialNumber.Focus()
				Cursor.Current = Cursors.Default
				Return False
			End If
			' The matched pre line supplies the part and the document detail the asset will be
			' received against.
			Dim dsDocLine As DataSet = oTransaction.GetPreDocumentLineItem(PrePartID)
			Dim iPartID As Double = Convert.ToInt32(dsDocLine.Tables(0).Rows(0)("PartID"))
			Dim iLocationID As Double = receiveToLocationID
			Dim ilDocumentID As Double = Convert.ToDouble(DocumentID)
			Dim iDedocumentDetailID As Double = Convert.ToDouble(dsDocLine.Tables(0).Rows(0)("DocumentDetailID"))
			Dim strPartName As String = ""

			If dsDocLine.Tables(0).Columns.Contains("PartName") Then
				strPartName = Convert.ToString(dsDocLine.Tables(0).Rows(0)("PartName"))
			End If

			Dim strDocumentDetailID As String = ""
			If dsDocLine.Tables(0).Columns.Contains("DocumentDetailID") Then
				strDocumentDetailID = Convert.ToString(dsDocLine.Tables(0).Rows(0)("DocumentDetailID"))
			End If

			dsWHLocations = oSupport.GetPartLocationsByPartID(Convert.ToInt32(iPartID))

			' Bins belonging to other users are removed from the part's allowed locations before
			' the typed bin is validated against them.
			UserBinFilter.FilterDataTable(dsWHLocations.Tables(0), "WHName")  ' filter out other users' bins based on naming convention

			' The typed bin must be among the part's filtered locations; when validation fails,
			' nothing is received and focus returns to the bin field.
			If Common.ValidateWHLocation(txtWHSLocation, dsWHLocations, Nothing) = False Then
				SaveSerialNumber = False
				txtWHSLocation.Focus()
				txtWHSLocation.SelectAll()
				Cursor.Current = Cursors.Default
				Exit Function
			End If

			' The PREVENT_OVERREC setting chooses the service variants that refuse to receive more
			' than the ordered quantity.
			If Settings("PREVENT_OVERREC").ToLower = "true" Then

				If PrePartID > 0 Then
					dsReturnValue = oReceiving.ReceiveAssetNoOverrecWithPreLine(iPartID, iLocationID, txtPO.Text, txtWHSLocation.Text.ToUpper, txtSerialNumber.Text, ilDocumentID, iDedocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")), PrePartID)
				Else
					dsReturnValue = oReceiving.ReceiveAssetNoOverrec(iPartID, iLocationID, txtPO.Text, txtWHSLocation.Text.ToUpper, txtSerialNumber.Text, ilDocumentID, iDedocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")))
				End If

				If dsReturnValue Is Nothing Then	'---- if we get the result set back, then we know it's not over received
					DisplayError("Over Received")
					Cursor.Current = Cursors.Default
					Return False
				End If
			Else
				If PrePartID > 0 Then
					dsReturnValue = oReceiving.ReceiveAssetWithPreline(iPartID, iLocationID, txtPO.Text, txtWHSLocation.Text.ToUpper, txtSerialNumber.Text, ilDocumentID, iDedocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")), PrePartID)
				Else
					dsReturnValue = oReceiving.ReceiveAsset(iPartID, iLocationID, txtPO.Text, txtWHSLocation.Text.ToUpper, txtSerialNumber.Text, ilDocumentID, iDedocumentDetailID, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")))
				End If
			End If

			Cursor.Current = Cursors.Default
			' The receive call reports failure in its result rather than by exception: an AssetID
			' of -1 comes with a Message, which is shown and the scan is kept.
			If Convert.ToInt32(dsReturnValue.Tables(0).Rows(0)("AssetID")) = -1 Then
				DisplayError(Convert.ToString(dsReturnValue.Tables(0).Rows(0)("Message")))
				SaveSerialNumber = False
				txtSerialNumber.Focus()
			Else

                ' Recording the serial now makes a later re-scan of the same asset in this session
                ' fail the duplicate check above.
                aSerialNumber.Add(txtSerialNumber.Text.ToUpper.TrimEnd())
				SaveSerialNumber = True

				SystemUtil.PlaySound(GOOD_SOUND)
				DisplaySuccess("SAVED...")

				AddLineItemsSerial(strDocumentDetailID, strPartName, txtWHSLocation.Text, txtSerialNumber.Text)

				If chkPrint.Checked Then

					Dim printer As cPrint = New cPrint(SystemConstants.PrinterIP)
					Dim label As String = printer.AssetLabel(strPartName, txtSerialNumber.Text, txtPO.Text, Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0)("username")), txtWHSLocation.Text, cPrint.PrinterType.PORTABLE)
					' The label-quantity field is shown unless RECEIVEASSET_HIDE_QTY_LABELS_FIELD
					' is "true"; -1 and "Label QTY" are passed through to the printer helper as
					' given.
					printer.PrintLabel(printer.PORT_PRINT_ADDRESS, label, cPrint.PrinterType.PORTABLE, (Settings("RECEIVEASSET_HIDE_QTY_LABELS_FIELD").ToLower <> "true"), -1, "Label QTY")
				End If

				' Clearing the serial while keeping the bin lets several assets go into the same
				' bin one scan after another.
				txtSerialNumber.Text = ""
				txtSerialNumber.Focus()
			End If

		Catch exp As Exception
			Cursor.Current = Cursors.Default
			MsgBox(Err.Number & "=" & Err.Description & vbCrLf & "FUNC: SaveSerialNumber")
			Return False
		End Try

		Cursor.Current = Cursors.Default
	End Function


	Private Sub AddLineItemsSerial(ByVal strDocumentDetailID As String, ByVal partName As String, ByVal whName As String, ByVal serial As String)
		' With INTEGRATE_QTY_ONLY the fragment is a QTYLine without the serial; otherwise it is a
		' SerialLine that carries it. Each call records a quantity of 1.
		If Settings("INTEGRATE_QTY_ONLY").ToLower = "true" Then
			' SecurityElement.Escape replaces XML special characters such as & and < in the part,
			' bin and serial text, so those values cannot break the fragment's structure.
			strLineItems &= "<QTYLine><DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID>" & _
			"<QTY>1</QTY><PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName><WH>" & System.Security.SecurityElement.Escape(whName) & "</WH></QTYLine>"
		Else
			strLineItems &= "<SerialLine><DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID>" & _
			"<QTY>1</QTY><PartName>" & System.Security.SecurityElement.Escape(partName) & "</PartName><WH>" & System.Security.SecurityElement.Escape(whName) & "</WH><Serial>" & System.Security.SecurityElement.Escape(serial) & "</Serial></SerialLine>"
		End If
	End Sub


	'------------------------------------------------------------------------------------------------------------
	' Name: POReceiptEvent
	' Description: This function completes the receipt function for the given PO
	'------------------------------------------------------------------------------------------------------------
	Private Function POReceiptEvent() As Boolean

		' Returns True on every branch; its only effect is to add the closing "</etrack>" when
		' strLineItems holds content that does not end in "</header>".
		If strLineItems Is Nothing Then
			Return True
		ElseIf strLineItems.EndsWith("</header>") Then
			Return True
		Else
			strLineItems &= "</etrack>"

			Return True
		End If

	End Function


	'------------------------------------------------------------------------------------------------------------
	' Name: POComplete
	' Description: This function determines whether a PO has been completely received.
	'------------------------------------------------------------------------------------------------------------
	Private Function POComplete() As Boolean

		' Re-running the lookup re-queries the order, so QTYReceived reflects the assets saved in
		' this session; it also re-runs LookupPO's UI changes.
		LookupPO()

		Dim dqty As Double
		Dim dReceived As Double
		Dim dvDetails As New DataView
		dvDetails.Table = dsResult.Tables(0)

		For Each rowView As DataRowView In dvDetails
			dqty = CType(rowView.Row("QTY"), Double)
			dReceived = CType(rowView.Row("QTYReceived"), Double)

			' Any row whose ordered quantity differs from its received quantity makes the order
			' incomplete; for example, QTY 5 with QTYReceived 3 returns False.
			If dqty <> dReceived Then
				'---- Items don't match, assume incomplete.
				Return False
			End If
		Next

		'---- if we get here, then all items match.  Assume complete.
		Return True

	End Function

	'**************************************************************************************************
	' Name: txtPO_KeyPress
	' Description: this function handles the enter key when typed into the PO line.
	' Parameters: sender - reference to sender
	'             e - used to trap keypress events
	'**************************************************************************************************
    Public Sub txtPO_KeyPress_1(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPO.KeyPress
        ' Enter in the PO box starts the lookup; the Load handler also fakes this keypress to run
        ' an automatic lookup.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            LookupPO()
        End If
    End Sub

	'**************************************************************************************************
	' Name: picPOLookup_Click
	' Description: this function handles the lookup for a transaction for receiving
	' Parameters: sender - reference to the sender object
	'             e - information about the event
	'**************************************************************************************************
	Private Sub picPOLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picPOLookup.Click
		Cursor.Current = Cursors.WaitCursor
		' The transaction picker opens without blocking and gets a reference to this form through
		' frmCaller.
		Dim oLookup As New frmLookupTransaction
		oLookup.frmCaller = Me
        oLookup.Show()
    End Sub

	Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
		' After a successful lookup this button is disabled, so it only retries lookups that have
		' not yet loaded a document.
		LookupPO()
	End Sub

	Private Sub picLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookup.Click
		Cursor.Current = Cursors.WaitCursor

		' Opens the pre-line list for the current document. The client location is passed only
		' when INVENTORY_REQUIRE_LOCATION is on, and focus returns to the bin box afterwards.
		Dim frm As frmPreList = New frmPreList()
		frm.DocumentID = DocumentID
		frm.DocumentNumber = txtPO.Text
		If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
			frm.ClientLocationID = receiveToLocationID
		End If
		frm.ctlReturnFocus = txtWHSLocation

		Dim returnValue As Boolean = False
		' RETURN_BIN_NAME decides whether the list form should hand back a bin name through
		' bReturnValue.
		If Settings("RETURN_BIN_NAME").ToLower = "true" Then
			returnValue = True
		End If
		frm.bShowPutAway = True
		frm.bReturnValue = returnValue
		frm.Show()

	End Sub

	Private Sub txtWHSLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHSLocation.KeyPress
		If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter)) Then
			' either move forward by saving or by going to the next box
            If RECEIVE_PRE_ASSETS_SN_FIRST Then
                Save()
            Else
                txtSerialNumber.Focus()
                txtSerialNumber.SelectAll()
            End If
		End If
	End Sub

	Private Sub btnNewBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
		Dim frmCreateBin As frmCreateChildBin = New frmCreateChildBin
		' The dialog is modal, so sNewChildBinName has been set, if at all, by the time it
		' returns; it is cleared afterwards so a later click cannot reuse an old name.
		frmCreateBin.ShowDialog()

		' do we have a new bin name to use?
		If sNewChildBinName.Length > 0 Then
			txtWHSLocation.Text = sNewChildBinName
			sNewChildBinName = ""
		End If
	End Sub

	Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
		If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

			' In serial-first mode the serial is pre-checked against open pre lines before the
			' user moves to the bin; SaveSerialNumber checks it again when the bin is confirmed.
			If RECEIVE_PRE_ASSETS_SN_FIRST Then
				Dim PrePartID As Integer = oTransaction.MatchPreChosenAsset(DocumentID, receiveToLocationID, txtSerialNumber.Text)
				If PrePartID <= 0 Then
					SystemUtil.PlaySound(BAD_SOUND)
					DisplayError("The information given does not match any unfulfilled PreReceived assets!")
					txtSerialNumber.SelectAll()
					txtSerialNumber.Focus()
					Cursor.Current = Cursors.Default
					Exit Sub
				End If
				txtWHSLocation.Focus()
				txtWHSLocation.SelectAll()
			Else
				Save()
			End If
		End If
	End Sub

	Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
		Save()
	End Sub

	Private Sub frmReceivePreReceivedAssets_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
		Dim strMessage As String
		Dim dResult As Object

		' POReceiptEvent always returns True, so this branch only finalises strLineItems before
		' the completeness checks run.
		If POReceiptEvent() = False Then
			e.Cancel = True
			Exit Sub
		End If

		' Completion is checked only when a document was loaded, which the disabled PO field
		' shows.
		If txtPO.Enabled = False Then
			strMessage = Convert.ToString(DocumentID)

			If POComplete() = False Then

				' With PROMPT_FOR_DISCREPANCY set to "false" the incomplete event is logged and
				' the form closes after a warning; otherwise the user can answer No to cancel the
				' close, and no event is logged.
				If Settings("PROMPT_FOR_DISCREPANCY").ToLower = "false" Then
					oNotification.BeginETrackEvent("Incomplete Receiving", "ReceivingDocument", strMessage, Nothing, Nothing)
					MsgBox("Warning: This receive order is not complete. Closing.", MsgBoxStyle.Exclamation)
				Else
					dResult = MsgBox("This receive order is not complete.  Are you sure you would like to close it?", MsgBoxStyle.YesNo)
					If dResult = MsgBoxResult.No Then
						e.Cancel = True
					Else
						oNotification.BeginETrackEvent("Incomplete Receiving", "ReceivingDocument", strMessage, Nothing, Nothing)
					End If
				End If
			Else
				oNotification.BeginETrackEvent("Complete Receiving", "ReceivingDocument", strMessage, Nothing, Nothing)
			End If
		End If
	End Sub

    Private Sub frmReceivePreReceivedAssets_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)

		' The setting is read here, before the automatic lookup below, so LookupPO places focus
		' for the configured mode.
		RECEIVE_PRE_ASSETS_SN_FIRST = (Settings("RECEIVE_PRE_ASSETS_SN_FIRST").ToLower = "true")

		' A preset transaction number starts an immediate lookup by faking an Enter keypress in
		' the PO box.
		If strTransactionNumber <> "" Then
			txtPO.Text = strTransactionNumber
			txtPO.Focus()
			txtPO_KeyPress_1(Nothing, New System.Windows.Forms.KeyPressEventArgs(ChrW(Keys.Enter)))
		Else
            txtPO.Focus()
        End If

        picLookup.Image = Common.DrawLookup()
        picPOLookup.Image = Common.DrawLookup()

		If Settings("ALLOW_CHILD_BIN_CREATE").ToLower <> "true" Then
			btnNewBin.Visible = False
		End If

        ' DocNumber is filled only by a successful lookup; when it is set, the PO box shows the
        ' document number the service returned.
        If String.IsNullOrEmpty(DocNumber) = False Then
            txtPO.Text = DocNumber
            txtPO.Focus()
            txtPO.SelectAll()
        End If

        ' This is also read before the automatic lookup above, so that first lookup places focus
        ' for the configured mode.
        RECEIVE_PRE_ASSETS_SN_FIRST = (Settings("RECEIVE_PRE_ASSETS_SN_FIRST").ToLower = "true")
        If RECEIVE_PRE_ASSETS_SN_FIRST Then
            ' Serial-first mode swaps the vertical positions of the bin row (Label4,
            ' txtWHSLocation, picLookup) and the serial row (lblSN, txtSerialNumber), so the
            ' screen order matches the entry order.
            Dim nextTop As Integer = Label4.Location.Y
            Dim savedTop As Integer = lblSN.Location.Y
            Label4.Location = New Point(Label4.Location.X, savedTop)
            txtWHSLocation.Location = New Point(txtWHSLocation.Location.X, savedTop)
            picLookup.Location = New Point(picLookup.Location.X, savedTop)
            lblSN.Location = New Point(lblSN.Location.X, nextTop)
            txtSerialNumber.Location = New Point(txtSerialNumber.Location.X, nextTop)
        End If
    End Sub

#Region "Frame and Menu Handlers"

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Form-level keystrokes are handed to the shared handler, which can call FormEscape
        ' through frmBaseInterface.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Closing the form raises the Closing handler, which runs the receipt finalisation and
        ' completeness checks.
        Me.Close()
    End Sub

#End Region


End Class
