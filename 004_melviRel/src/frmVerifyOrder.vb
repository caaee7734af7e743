''' <summary>
''' Lets a user mark a whole order, or single cartons of an order, as verified or as delivered,
''' depending on the VerificationIndicator passed to the constructor. The Load handler gets the
''' oTran and oShip services and the username, resolves any order the caller preset through
''' DocNumber or DocumentID, builds the prompts and picks the starting tab, so every submit path
''' depends on Load having run first. The whole-order path resolves an order ID, asks before
''' overwriting an earlier record and then calls the shipping service. The carton path sends the
''' document and carton to VerifyOrder2 and passes the result to HandleVerifyOrderResult, which may
''' resubmit with the force flag after the user agrees. Both tabs report through one shared message
''' label.
''' </summary>
Public Class frmVerifyOrder
    Implements frmBaseInterface

    ''' <summary>
    ''' Set once in the constructor and read by Load and every submit path; it decides whether calls
    ''' mark orders verified or delivered, and it also picks the title, button text and warning
    ''' wording.
    ''' </summary>
    Private indicator As VerificationIndicator
    ''' <summary>
    ''' DocNumber and DocumentID may be preset by the caller before the form loads; when either is
    ''' present the document textboxes are hidden and the form works on that one order, and Load
    ''' replaces DocNumber with the order number the service returns.
    ''' </summary>
    Public DocNumber As String
    ''' <summary>
    ''' SubmitCartons refreshes this from the carton textbox, and HandleVerifyOrderResult reuses it
    ''' when it resubmits with force.
    ''' </summary>
    Public Carton As String
    Public DocumentID As Integer?
    ''' <summary>
    ''' Filled in Load from the first row of the active-user table; it is passed to every service
    ''' call and compared with verifiedBy/deliveredBy to word the warnings.
    ''' </summary>
    Private username As String
    ''' <summary>
    ''' Nothing until Load assigns it, like oShip below, so the submit handlers only work after
    ''' Load.
    ''' </summary>
    Dim oTran As WELMETEC_Transactions.transactions
    Dim oShip As WELMETEC_Shipping.shipping
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)
    ''' <summary>
    ''' When True, the carton tab does not demand a document number; Load hides that field and moves
    ''' the carton controls up.
    ''' </summary>
    Dim SkipDocNumberForCarton As Boolean
    ''' <summary>
    ''' When True, a finished carton submission also clears the document field, unless the document
    ''' was preset or the document number is skipped.
    ''' </summary>
    Dim VERIFY_ORDER_CARTON_CLEAR_ALL As Boolean

    Sub New(ByVal _indicator As VerificationIndicator)
        ' A setting counts as True only when it equals "true" ignoring case; any other text gives
        ' False.
        SkipDocNumberForCarton = Settings("VERIFY_ORDER_SKIP_DOC_NUMBER").ToLower() = "true"
        VERIFY_ORDER_CARTON_CLEAR_ALL = Settings("VERIFY_ORDER_CARTON_CLEAR_ALL").ToLower() = "true"

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Stored before the form loads because the Load handler branches on it.
        indicator = _indicator

        ' Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, menTop)
        SystemUtil.FormatTabControl(Me.TabControl1, Me.menTop)
    End Sub

#Region "Event Handlers"

    Private Sub txtDocNum_WholeOrder_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocNum_WholeOrder.KeyPress
        ' Enter in the whole-order field submits right away; e.Handled stops the Enter from
        ' reaching the textbox.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SubmitWholeOrder()
            e.Handled = True
        End If
    End Sub

    Private Sub btnSubmit_WholeOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit_WholeOrder.Click
        Me.SubmitWholeOrder()
    End Sub

    Private Sub txtDocNum_Cartons_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDocNum_Cartons.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            ' Enter in the carton tab's document field does not submit; it moves to the carton
            ' field and selects its text so the next scan replaces the old value.
            txtCarton_Cartons.Focus()
            txtCarton_Cartons.SelectAll()
            e.Handled = True
        End If
    End Sub

    Private Sub txtCarton_Cartons_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCarton_Cartons.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Me.SubmitCartons()
            e.Handled = True
        End If
    End Sub

    Private Sub btnSubmit_Cartons_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit_Cartons.Click
        Me.SubmitCartons()
    End Sub

#End Region

#Region "Helper Methods"

    ''' <summary>
    ''' Resolves the order ID, rejects IDs of 0 or less, reads the order's current indicator info,
    ''' asks before overwriting an earlier record, then marks the whole order and resets the field
    ''' for the next scan.
    ''' </summary>
    Private Sub SubmitWholeOrder()
        Cursor.Current = Cursors.WaitCursor

        'Get DocumentID
        Dim docID As Integer = -1
        Dim doc As String = ""
        ' The order comes from DocumentID first, then DocNumber, then the textbox; e.g. DocumentID
        ' 42 with DocNumber set still uses 42, and with neither preset the typed text is looked
        ' up.
        If Not String.IsNullOrEmpty(DocNumber) OrElse DocumentID.HasValue Then
            If DocumentID.HasValue Then
                docID = DocumentID.Value
            Else
                docID = oTran.DocumentID(DocNumber)
            End If
        Else
            docID = oTran.DocumentID(txtDocNum_WholeOrder.Text)
        End If

        'Validate Document
        If docID <= 0 Then
            ' Any ID of 0 or less counts as an unknown order; focusing and selecting the field
            ' lets the user rescan at once.
            SetError("Invalid Order!")
            txtDocNum_WholeOrder.Focus()
            txtDocNum_WholeOrder.SelectAll()
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            Return
        End If

        'Now that document validated, get right document number (if they scanned 12345-A, it will be 12345)
        doc = oTran.DocumentNumber(docID)

        ' Used only to spot an earlier verification or delivery; it may be Nothing, which the
        ' checks below allow for.
        Dim d As WELMETEC_Shipping.IndicatorInfo = oShip.GetDocumentIndicatorInfo(docID)

        'At this point, document is verified.  Check and see if it's already verified.
        Dim msg As String = Nothing
        Select Case indicator
            Case VerificationIndicator.Verified
                ' The dialog only appears when an earlier verifier and date exist and the order
                ' was typed on this form; a preset order skips it because Load already wrote a
                ' warning into lblWarning_WholeNumber.
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.verifiedBy) AndAlso d.verifiedOn IsNot Nothing AndAlso String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
                    ' The same user gets the "You" wording; for others the display name is used,
                    ' or the login name when the display name is empty.
                    If d.verifiedBy = username Then
                        msg = "Warning: You have already verified the order is correct on " & Convert.ToString(d.verifiedOn) & ".  Clicking verified now will overwrite your previous verification of accuracy."
                    Else
                        msg = "Warning: "
                        If d.verifiedByName = "" Then
                            msg += d.verifiedBy
                        Else
                            msg += d.verifiedByName
                        End If
                        msg += " has already verified the order is correct on " & Convert.ToString(d.verifiedOn) & ".  Clicking verified now will overwrite his or her previous verification of accuracy."
                    End If
                    ' Any answer but OK aborts without calling the service, showing a neutral
                    ' message and the bad sound.
                    If MsgBox(msg, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        'Do nothing
                        Me.SetMessage("User aborted action.")
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        Return
                    End If
                End If
                ' Passes the order number returned by DocumentNumber, not the raw scanned text.
                oShip.VerifyDocIsComplete(doc, username)
                Me.SetSuccess("The order has been marked as verified.")

            ' Same steps as the Verified branch, using the delivered fields and
            ' VerifyDocIsDelivered.
            Case VerificationIndicator.Delivered
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.deliveredBy) AndAlso d.deliveredOn IsNot Nothing AndAlso String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
                    If d.deliveredBy = username Then
                        msg = "Warning: You indicated you delivered the order on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite your previous verification of delivery."
                    Else
                        msg = "Warning: "
                        If d.deliveredByName = "" Then
                            msg += d.deliveredBy
                        Else
                            msg += d.deliveredByName
                        End If
                        msg += " indicated he or she delivered the order on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite his or her previous verification of delivery."
                    End If
                    If MsgBox(msg, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        'Do nothing
                        Me.SetMessage("User aborted action.")
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        Return
                    End If
                End If
                oShip.VerifyDocIsDelivered(doc, username)
                Me.SetSuccess("The order has been marked as delivered.")
        End Select

        Cursor.Current = Cursors.Default

        SystemUtil.PlaySound(GOOD_SOUND)
        ' Clears the entry so the next order can be scanned straight away.
        txtDocNum_WholeOrder.Text = String.Empty
        txtDocNum_WholeOrder.Focus()
    End Sub

    ''' <summary>
    ''' Checks the carton and document inputs locally, then leaves all order and carton checks to
    ''' VerifyOrder2.
    ''' </summary>
    Private Sub SubmitCartons()
        Dim sDoc As String = txtDocNum_Cartons.Text
        Carton = txtCarton_Cartons.Text

        ' A carton is required in every mode.
        If String.IsNullOrEmpty(Carton) Then
            SetError("Carton Required!")
            SystemUtil.PlaySound(BAD_SOUND)
            Return
        End If

        ' A document number is needed only when skipping is off and no DocNumber was preset; e.g.
        ' an empty textbox with DocNumber "12345" passes and uses 12345.
        If Not SkipDocNumberForCarton AndAlso String.IsNullOrEmpty(sDoc) AndAlso String.IsNullOrEmpty(DocNumber) Then
            SetError("Doc Number Required!")
            SystemUtil.PlaySound(BAD_SOUND)
            Return
        End If

        ' A preset DocNumber replaces the hidden textbox value; with skipping on and nothing
        ' preset, sDoc may go to the service empty.
        If Not String.IsNullOrEmpty(DocNumber) Then
            sDoc = DocNumber
        End If

        Cursor.Current = Cursors.WaitCursor

        ' The final False asks the service not to force, so it may come back asking for
        ' confirmation.
        Dim result As WELMETEC_Transactions.OrderVerifyResult = oTran.VerifyOrder2(sDoc, Carton, username, False)

        Cursor.Current = Cursors.Default

        HandleVerifyOrderResult(result)
    End Sub

    ''' <summary>
    ''' Checks bError first, then bConfirmationNeeded, then bSuccess. A Yes to a confirmation
    ''' resubmits with force and handles the new result through this same method, so a second
    ''' confirmation request would prompt again.
    ''' </summary>
    Public Sub HandleVerifyOrderResult(ByVal result As WELMETEC_Transactions.OrderVerifyResult)
        If result.bError Then
            Me.SetError(result.ErrorMsg)
            SystemUtil.PlaySound(BAD_SOUND)
        ElseIf result.bConfirmationNeeded Then
            If MsgBox(result.ConfirmationMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                'user doesn't care.  re-submit using forcing.  if this doesn't work, then we have a serious problem.
                Cursor.Current = Cursors.WaitCursor
                ' Uses the same document choice as SubmitCartons and the Carton field saved there,
                ' so the forced call repeats the first request.
                result = oTran.VerifyOrder2(If(String.IsNullOrEmpty(DocNumber), txtDocNum_Cartons.Text, DocNumber), Carton, username, True)
                Cursor.Current = Cursors.Default

                'handle result
                HandleVerifyOrderResult(result)
            Else
                Me.SetError("User cancelled.")
                SystemUtil.PlaySound(BAD_SOUND)
            End If
        Else
            ' A result with no error, no confirmation request and no success flag is shown as a
            ' generic error.
            If result.bSuccess Then
                Me.SetMessage(result.SuccessMsg)
                SystemUtil.PlaySound(GOOD_SOUND)
            Else
                Me.SetError("An unknown error occured")
                SystemUtil.PlaySound(BAD_SOUND)
            End If
        End If

        ' The carton field is cleared after every outcome, errors included, so the next scan
        ' starts empty.
        txtCarton_Cartons.Text = String.Empty
        ' With clear-all on, the document field is cleared and focused only when the user types
        ' documents; e.g. skipping off and nothing preset clears it for the next order, and
        ' otherwise focus stays on the carton field.
        If VERIFY_ORDER_CARTON_CLEAR_ALL Then
            If Not SkipDocNumberForCarton AndAlso String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
                'if we weren't given the doc number to scan, clear it out
                txtDocNum_Cartons.Text = String.Empty
                txtDocNum_Cartons.Focus()
            Else
                txtCarton_Cartons.Focus()
            End If
        Else
            txtCarton_Cartons.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resolves the order either from a unique carton or like SubmitWholeOrder, checks the carton
    ''' belongs to the order, asks before overwriting an earlier carton record, marks the carton and
    ''' reports how many cartons are left.
    ''' </summary>
    Private Sub SubmitCartonsOld()
        Cursor.Current = Cursors.WaitCursor
        txtCarton_Cartons.SelectAll()

        'Get DocumentID
        Dim docID As Integer = -1
        Dim doc As String = ""
        If SkipDocNumberForCarton Then
            ' When document numbers are skipped, the carton alone must identify the order; the
            ' service's exception message is shown as the error.
            Try
                docID = oTran.GetDocIdFromUniqueCarton(txtCarton_Cartons.Text, username)
            Catch ex As Exception
                SetError(ex.Message)
                Cursor.Current = Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                Return
            End Try
        Else
            If Not String.IsNullOrEmpty(DocNumber) OrElse DocumentID.HasValue Then
                If DocumentID.HasValue Then
                    docID = DocumentID.Value
                Else
                    docID = oTran.DocumentID(DocNumber)
                End If
            Else
                docID = oTran.DocumentID(txtDocNum_Cartons.Text)
            End If

            'Validate Document
            If docID <= 0 Then
                SetError("Invalid Order!")
                txtDocNum_Cartons.Focus()
                txtDocNum_Cartons.SelectAll()
                Cursor.Current = Cursors.Default
                SystemUtil.PlaySound(BAD_SOUND)
                Return
            End If
        End If

        'Now that document validated, get right document number (if they scanned 12345-A, it will be 12345)
        doc = oTran.DocumentNumber(docID)

        'Validate Document
        If Not oShip.CartonExists(doc, txtCarton_Cartons.Text) Then
            ' The carton is checked against the order number resolved just above, not the scanned
            ' text.
            SetError("Invalid carton for the order!")
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            Return
        End If

        ' Carton-level indicator info, keyed by order ID and carton text.
        Dim d As WELMETEC_Shipping.IndicatorInfo = oShip.GetCartonIndicatorInfo(docID, txtCarton_Cartons.Text)

        'If all inputs are good, check and see if the carton is already verified.
        Dim msg As String = Nothing
        Select Case indicator
            Case VerificationIndicator.Verified
                ' Unlike the whole-order path, this prompt appears however the order was supplied.
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.verifiedBy) AndAlso d.verifiedOn IsNot Nothing Then
                    If d.verifiedBy = username Then
                        msg = "Warning: You have already verified the carton is correct on " & Convert.ToString(d.verifiedOn) & ".  Clicking verified now will overwrite your previous verification of accuracy.  Do you wish to continue?"
                    Else
                        msg = "Warning: "
                        If d.verifiedByName = "" Then
                            msg += d.verifiedBy
                        Else
                            msg += d.verifiedByName
                        End If
                        msg += " has already verified the order is correct on " & Convert.ToString(d.verifiedOn) & ".  Clicking verified now will overwrite his or her previous verification of accuracy.  Do you wish to continue?"
                    End If
                    If MsgBox(msg, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        'Do nothing
                        Me.SetMessage("User aborted action.")
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        Return
                    End If
                End If
                oShip.VerifyCartonIsComplete(doc, txtCarton_Cartons.Text, username)
                ' The remaining count is read after marking; e.g. 1 gives "Verified.  1 carton
                ' left." and 3 gives "Verified.  3 cartons left.".
                Dim cartonsLeft As Integer = oShip.CartonsLeftToVerify(doc)
                Dim str As String = "Verified.  "
                If cartonsLeft = 1 Then
                    str += "1 carton left."
                Else
                    str += Convert.ToString(cartonsLeft) & " cartons left."
                End If
                Me.SetSuccess(str)

            Case VerificationIndicator.Delivered
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.deliveredBy) AndAlso d.deliveredOn IsNot Nothing Then
                    If d.deliveredBy = username Then
                        msg = "Warning: You indicated you delivered the carton on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite your previous verification of delivery.  Do you wish to continue?"
                    Else
                        msg += "Warning: "
                        If d.deliveredByName = "" Then
                            msg += d.deliveredBy
                        Else
                            msg += d.deliveredByName
                        End If
                        msg += " indicated he or she delivered the carton on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite his or her previous verification of delivery.  Do you wish to continue?"
                    End If
                    If MsgBox(msg, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        'Do nothing
                        Me.SetMessage("User aborted action.")
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    End If
                End If
                oShip.VerifyCartonIsDelivered(doc, txtCarton_Cartons.Text, username)
                ' The Delivered branch reports its remaining count through the same
                ' CartonsLeftToVerify call.
                Dim cartonsLeft As Integer = oShip.CartonsLeftToVerify(doc)
                Dim str As String = "Delivered.  "
                If cartonsLeft = 1 Then
                    str += "1 carton left."
                Else
                    str += Convert.ToString(cartonsLeft) & " cartons left."
                End If
                Me.SetSuccess(str)
        End Select

        Cursor.Current = Cursors.Default

        SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

#End Region

#Region "frmBaseInterface Implementation"

    ''' <summary>
    ''' Part of frmBaseInterface; escaping just closes the form.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region

    ''' <summary>
    ''' Builds the prompts, gets the services, resolves any preset order, reads the username, sets
    ''' the text for the indicator, then picks the tab and focus and finally runs the tab-change
    ''' handler.
    ''' </summary>
    Private Sub frmVerifyOrder_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        'This is standard code in the form load event to get the form ready for the operating system
        SystemUtil.FormatWindow(Me)

        'for now we can use the same message for both types of indicators (Verify and Deliver) since it is similar
        Dim msg As String = ""
        Dim topMessage As String = "Please scan or enter"
        Dim topMessageWholeOrder As String = "Please"

        ' The prompt mentions the Doc # only when the user must enter it; with nothing preset the
        ' carton prompt reads "Please scan or enter the Doc # and the Carton ID or Tracking # and
        ' click the button below to indicate ...".
        If String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
            'if we weren't given a doc number, a carton scan will take them all the way to verified or delivered
            'if doc number provided we only need to scan the cartons.  message should indicate this.
            topMessage &= " the Doc # and"
            topMessageWholeOrder &= " scan or enter the Doc # and"
        End If
        topMessage &= " the Carton ID or Tracking # and click the button below to indicate"
        topMessageWholeOrder &= " click the button below to indicate"
        ' The submit handlers depend on these two assignments.
        oTran = WS.Transactions
        oShip = WS.Shipping

        Dim d As WELMETEC_Shipping.IndicatorInfo = Nothing

        ' A preset DocNumber is turned into an ID; an ID of 0 or less shows a message and closes
        ' the form before anything else in Load runs.
        If Not String.IsNullOrEmpty(DocNumber) OrElse DocumentID.HasValue Then
            If Not DocumentID.HasValue Then
                Dim docID As Integer = oTran.DocumentID(DocNumber)
                DocumentID = docID
            End If

            If DocumentID <= 0 Then
                'Validate Document
                MsgBox("Invalid Order!")
                Me.Close()
                Exit Sub
            End If

            Dim ops As WELMETEC_Shipping.shipping = WS.Shipping

            ' Indicator info is fetched only for a preset order; otherwise d stays Nothing and no
            ' warning is shown.
            d = ops.GetDocumentIndicatorInfo(DocumentID)
            ' From here on DocNumber holds the service's order number, and the labels that replace
            ' the hidden textboxes display it.
            DocNumber = oTran.DocumentNumber(DocumentID)
            Me.lblDocNumValue_WholeOrder.Visible = True
            Me.lblDocNumValue_WholeOrder.Text = DocNumber
            Me.txtDocNum_WholeOrder.Visible = False

            Me.lblDocNumValue_Cartons.Visible = True
            Me.lblDocNumValue_Cartons.Text = DocNumber
            Me.txtDocNum_Cartons.Visible = False
        End If

        'At this point, document is verified.  Check and see if it's already verified.
        username = dsACTIVE_USER.Tables(0).Rows(0).Item("MainUsername")


        ' Uses the username read just above to decide between the "You" and the named-user warning
        ' wording.
        Select Case indicator
            Case VerificationIndicator.Delivered
                Me.Text = "Deliver"
                Me.menTop.lblTitle.Text = "Deliver"
                topMessage &= " you have delivered the carton."
                topMessageWholeOrder &= " you have delivered the order."
                ' The delivered warning includes the date and the overwrite notice.
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.deliveredBy) AndAlso Not d.deliveredOn Is Nothing Then
                    If d.deliveredBy = username Then
                        msg = "Warning: You indicated you delivered the order on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite your previous verification of delivery."
                    Else
                        msg = "Warning: "
                        If d.deliveredByName = "" Then
                            msg &= d.deliveredBy
                        Else
                            msg &= d.deliveredByName
                        End If
                        msg &= " indicated he or she delivered the order on " & Convert.ToString(d.deliveredOn) & ".  Clicking delivered now will overwrite his or her previous verification of delivery."
                    End If
                End If

                Me.btnSubmit_Cartons.Text = "Delivered"
                Me.btnSubmit_WholeOrder.Text = "Delivered"

            Case VerificationIndicator.Verified
                Me.Text = "Verify"
                topMessage &= " you have verified the carton is correct."
                topMessageWholeOrder &= " you have verified the order is correct."

                ' The verified warning here is only the short phrase, without date or overwrite
                ' notice.
                If d IsNot Nothing AndAlso Not String.IsNullOrEmpty(d.verifiedBy) AndAlso Not d.verifiedOn Is Nothing Then
                    If d.verifiedBy = username Then
                        msg = "Warning: You have already verified the order is correct"
                    Else
                        msg += "Warning: "

                        If d.verifiedByName = "" Then
                            msg += d.verifiedBy
                        Else
                            msg += d.verifiedByName
                        End If

                        msg += " has already verified the order is correct"
                    End If
                End If

                Me.btnSubmit_Cartons.Text = "Verified"
                Me.btnSubmit_WholeOrder.Text = "Verified"
        End Select

        ' Stays empty when no order was preset or when nothing was recorded earlier.
        lblWarning_WholeNumber.Text = msg
        Me.lblTopMessage_Cartons.Text = topMessage
        Me.lblTopMessage_WholeOrder.Text = topMessageWholeOrder

        Dim settingName As String = ""
        If indicator = VerificationIndicator.Delivered Then
            settingName = "Delivered"
        Else
            settingName = "Verified"
        End If

        ' The key depends on the indicator, e.g. "DefaultOrderVerificationTypeSetting_Verified";
        ' the value "Documents" opens the whole-order tab.
        Dim DefaultOrderVerificationType As String = Settings("DefaultOrderVerificationTypeSetting_" & settingName)

        Dim ALLOW_PICK_TO_CONTAINER As Boolean
        ' Any error while reading this setting is ignored and leaves the flag False, which removes
        ' the cartons tab.
        Try
            If Settings("ALLOW_PICK_TO_CONTAINER").ToLower = "true" Then
                ALLOW_PICK_TO_CONTAINER = True
            End If
        Catch ex As Exception
        End Try

        If Not ALLOW_PICK_TO_CONTAINER Then
            'force tab control to "Documents" because container verification is not enabled.
            DefaultOrderVerificationType = "Documents"
            ' Without carton support the cartons tab is removed and the whole-order tab is forced.
            TabControl1.TabPages.RemoveAt(TabControl1.TabPages.IndexOf(Me.tabCartons))
        ElseIf SkipDocNumberForCarton Then
            Me.lblDocNum_Cartons.Visible = False
            Me.txtDocNum_Cartons.Visible = False
            ' Moves the carton controls up 49 pixels to close the gap left by the hidden document
            ' field.
            Me.Label1.Top = Me.Label1.Top - 49
            Me.txtCarton_Cartons.Top = Me.txtCarton_Cartons.Top - 49
        End If
        ' The cartons tab is the default; only a "Documents" default overrides it below.
        TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabCartons)

        If Me.DocumentExternallyProvided Then
            Me.txtCarton_Cartons.Focus()
            Me.txtCarton_Cartons.SelectAll()
        Else
            Me.txtDocNum_Cartons.Focus()
            Me.txtDocNum_Cartons.SelectAll()
        End If

        If DefaultOrderVerificationType = "Documents" Then
            Me.TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabWholeOrder)
            If Me.DocumentExternallyProvided Then
                Me.btnSubmit_WholeOrder.Focus()
            Else
                Me.txtDocNum_WholeOrder.Focus()
                Me.txtDocNum_WholeOrder.SelectAll()
            End If

        End If
        ' Called directly so its focus rules and message clearing run even when the tab selection
        ' did not change.
        TabControl1_SelectedIndexChanged(Nothing, Nothing)
    End Sub

    ''' <summary>
    ''' SetMessage, SetError and SetSuccess share lblMessage, so the latest call replaces the text;
    ''' black is neutral, red is an error and green is a success.
    ''' </summary>
    Public Sub SetMessage(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Black
    End Sub

    Public Sub SetError(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Red
    End Sub

    Public Sub SetSuccess(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Green
    End Sub

    Public Sub ClearMessage()
        Me.lblMessage.Text = String.Empty
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        ' On the cartons tab the document field gets focus only when the user must type it;
        ' otherwise the carton field does.
        If TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabCartons) Then
            If Not SkipDocNumberForCarton AndAlso String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
                Me.txtDocNum_Cartons.Focus()
                Me.txtDocNum_Cartons.SelectAll()
            Else
                Me.txtCarton_Cartons.Focus()
                Me.txtCarton_Cartons.SelectAll()
            End If
        Else
            ' On the whole-order tab a preset order puts focus on the submit button, so one Enter
            ' or click finishes.
            If String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue Then
                Me.txtDocNum_WholeOrder.Focus()
                Me.txtDocNum_WholeOrder.SelectAll()
            Else
                Me.btnSubmit_WholeOrder.Focus()
            End If
        End If

        ' Changing tabs clears the previous tab's status.
        ClearMessage()
    End Sub

    Enum VerificationIndicator
        Delivered
        Verified
    End Enum

    ''' <summary>
    ''' Sends form-level key presses to SystemUtil.CallFormKeyDown.
    ''' </summary>
    Private Sub frmVerifyOrder_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' True when DocNumber is non-empty or DocumentID has a value, the same test that is written
    ''' inline in the other methods.
    ''' </summary>
    Private Function DocumentExternallyProvided() As Boolean
        Return Not (String.IsNullOrEmpty(DocNumber) AndAlso Not DocumentID.HasValue)
    End Function
End Class
