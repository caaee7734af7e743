''' <summary>
''' This dialog records one received lot for a document line. It either returns the entered values
''' or sends them to the receiving service.
''' </summary>
Public Class frmLotAdd
    Implements frmBaseInterface

#Region "Form Items"
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

#End Region

    Dim oReceiving As WELMETEC_Receiving.receiving = WS.Receiving
    Dim oLPrompt As WELMETEC_Receiving.LotReceivePrompt
    Dim sLotNumber As String
    Dim iDocLineID As Integer
    Dim iPartID As Integer
    Dim sBinName As String

    Dim PartName As String
    Private visibledFields As List(Of Control) 'Items can be invisible because of the Promt value, they can be invisible because some functionality hides/changes controls

    Private _oLotRec2Info As WELMETEC_Receiving.LotReceiveInformation = Nothing
    ''' <summary>
    ''' This is set only in input-only mode and stays Nothing otherwise.
    ''' </summary>
    Public ReadOnly Property LotReceiveInformation() As WELMETEC_Receiving.LotReceiveInformation 'It is possible that outside code will want the results of the form
        Get
            Return _oLotRec2Info
        End Get
    End Property
    Private _inputOnly As Boolean = False 'if true, just populate LotReceiveInformation property and return.
    Public Property LotNumber() As String
        Get
            Return sLotNumber
        End Get
        Set(ByVal value As String)
            sLotNumber = value
        End Set
    End Property
    Public Property InputOnly() As Boolean
        Get
            Return _inputOnly
        End Get
        Set(ByVal value As Boolean)
            _inputOnly = value
        End Set
    End Property
    Private _noQtyInput As Boolean = False
    Public Property NoQtyInput() As Boolean
        Get
            Return _noQtyInput
        End Get
        Set(ByVal value As Boolean)
            _noQtyInput = value
        End Set
    End Property
    Public LocationID As Integer
    Public LotQTY As Double
    ''' <summary>
    ''' -1 means no limit.
    ''' </summary>
    Public MaxQty As Double = -1 'If we need to check the Qty they enter against a number to not go over (i.e. SHIP_LOT_TO_SERVICE user only needes 3 more...)
    'TextBox for DateTimePicker Settings
    Dim useTextboxForDate As Boolean = False
    Dim dateTimeControl As Control

    ''' <summary>
    ''' This changes the display only; sLotNumber is still what gets sent.
    ''' </summary>
    Public CustomLotNumberLabelText As String 'setting this value replaces the Lot Number shown with this value

    Public PreventMoveNext As Boolean = False 'Not sure I like this external POW of MoveNext( ) to console

    Public Sub New(ByVal oLotReceivePrompt As WELMETEC_Receiving.LotReceivePrompt, ByVal LotNumber As String, ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal BinName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oLPrompt = oLotReceivePrompt
        sLotNumber = LotNumber
        iDocLineID = DocumentDetailID
        iPartID = PartID
        sBinName = BinName

        'Determine/setup input for date
        useTextboxForDate = modCommonVariables.Settings("USE_TEXTBOX_FOR_LOT_DATE").ToLower = "true"
        If useTextboxForDate Then
            dateTimeControl = New TextBox
            dateTimeControl.Visible = True
        Else
            dateTimeControl = New DateTimePicker
            CType(dateTimeControl, DateTimePicker).Format = DateTimePickerFormat.Short
            dateTimeControl.Visible = True
        End If
        'Add above control, so we can move it around, in formatting.
        Me.Controls.Add(dateTimeControl)
        dateTimeControl.Location = New Point(99, 41)
        dateTimeControl.Size = New Size(88, 24)
        ' The date control is created at run time, not declared WithEvents, so Enter handling has
        ' to be attached by hand.
        AddHandler dateTimeControl.KeyPress, New KeyPressEventHandler(AddressOf dtpExp_KeyPress)

        'get the name of the part so that we can pass it into the calculator form
        Dim oParts As WELMETEC_Parts.parts = WS.Parts
        ' This makes a web service call during construction; the name is needed for the UoM
        ' calculator.
        PartName = oParts.PartName(iPartID)

        visibledFields = New List(Of Control)

        PreFormatWindow(Me, menTop)
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Process()
    End Sub
    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        Dim oCalc As New frmUoMCalc(PartName, Nothing, -1, frmUoMCalc.UoMActions.AddInv)
        'Form will handle internally ALL UoM processing and balance screen population
        oCalc.ShowDialog()
        'Done! just do other screen stuff-- like set focus to next logical control
        If dUOM_Qty > 0 Then txtQty.Text = dUOM_Qty.ToString
        dUOM_Qty = -1 'reset to default
        txtQty.Focus()
    End Sub


    Private Sub frmPOReceiveLotInfo_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)

        If String.IsNullOrEmpty(CustomLotNumberLabelText) Then
            lblLotNumber.Text = sLotNumber
        Else
            lblLotNumber.Text = CustomLotNumberLabelText
        End If

        ' Passing Nothing keeps the expiration field hidden. Concatenating ":" onto Nothing would
        ' give ":", which FormatCustoms would treat as a prompt and show.
        If oLPrompt.ExpiresPrompt Is Nothing Then
            FormatCustoms(lblExp, dateTimeControl, oLPrompt.ExpiresPrompt, oLPrompt.ExpiresReadonly, oLPrompt.ExpiresValue)
        Else
            FormatCustoms(lblExp, dateTimeControl, oLPrompt.ExpiresPrompt + ":", oLPrompt.ExpiresReadonly, oLPrompt.ExpiresValue)
        End If
        ' The order of adding decides the first-focus control at load. When expiration is
        ' prompted, the date control is first, ahead of quantity.
        visibledFields.Add(txtQty)
        FormatCustoms(lblCust1, txtCust1, oLPrompt.Custom1Prompt, oLPrompt.Custom1Readonly, oLPrompt.Custom1Value)
        FormatCustoms(lblCust2, txtCust2, oLPrompt.Custom2Prompt, oLPrompt.Custom2Readonly, oLPrompt.Custom2Value)
        FormatCustoms(lblCust3, txtCust3, oLPrompt.Custom3Prompt, oLPrompt.Custom3Readonly, oLPrompt.Custom3Value)
        FormatCustoms(lblCust4, txtCust4, oLPrompt.Custom4Prompt, oLPrompt.Custom4Readonly, oLPrompt.Custom4Value)
        ' With no quantity input, Process skips quantity validation and the MaxQty check entirely.
        If NoQtyInput Then
            lblQty.Visible = False : lblQty.Enabled = False
            txtQty.Visible = False : txtQty.Enabled = False : txtQty.ReadOnly = True
            btnUoM.Enabled = False : btnUoM.Visible = False
        Else
            If Not String.IsNullOrEmpty(modCommonVariables.Settings.Item("DEFAULT_LOT_QTY_VALUE")) Then
                ' The default quantity is applied only when the box is editable.
                If txtQty.Enabled Then
                    txtQty.Text = modCommonVariables.Settings.Item("DEFAULT_LOT_QTY_VALUE")
                End If
            End If
        End If
        'If we have no controls disabled, set focus to first visible control.
        If visibledFields.Count > 0 Then visibledFields(0).Focus()
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtExp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtCust1_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtCust2_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtCust3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtCust4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCust4.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub dtpExp_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = Chr(Keys.Enter) Then
            MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Function GetDateTimeValue() As DateTime
        If Me.useTextboxForDate Then
            Return DateTime.Parse(CType(dateTimeControl, TextBox).Text)
        Else
            Return CType(dateTimeControl, DateTimePicker).Value
        End If
    End Function
    Public Sub SetDateTimeValue(ByVal s As String)
        ' Values are written only to an enabled control.
        If dateTimeControl.Enabled Then
            If Me.useTextboxForDate Then
                CType(dateTimeControl, TextBox).Text = s
            Else
                Dim d As DateTimePicker = CType(dateTimeControl, DateTimePicker)
                Try
                    ' On a parse failure the picker keeps its previous value.
                    d.Value = DateTime.Parse(s)
                Catch ex As Exception
                    MsgBox("Invalid date format")
                End Try
            End If
        End If
    End Sub
    ''' <summary>
    ''' User input is checked in order: quantity, date, then custom fields. After that, the lot is
    ''' either returned in input-only mode or sent to the web service.
    ''' </summary>
    Private Sub Process()
        '[No user input is trusted and must be validated at web service or beyond]
        'Start with easiest-- no special calc on screen outside of trim extraneous fromatting of numbers
        lblStatus.Text = ""
        'Create receiving structure.
        Dim receiveInfo As New WELMETEC_Receiving.LotReceiveInformation() With {.UserName = dsACTIVE_USER.Tables(0).Rows(0)("username")}

        If Not NoQtyInput Then
            'Quantity must be a positive number.
            If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
                ' Replace removes the whole qtyCharsRemove string, not each of its characters. The
                ' box is rewritten, so the user sees the stripped value. For example, with ","
                ' configured, "1,000" becomes "1000".
                txtQty.Text = txtQty.Text.Replace(Common.qtyCharsRemove, String.Empty)
            End If
            If IsNumeric(txtQty.Text) Then
                receiveInfo.QTY = txtQty.Text
                ' LotQTY is public so the caller can read the parsed quantity after the dialog
                ' closes.
                LotQTY = Convert.ToDouble(txtQty.Text)
            Else
                PlaySound(BAD_SOUND)
                SetMessage("Qty must be a number.", MessageColor.Bad_RED)
                txtQty.Focus()
                txtQty.SelectAll()
                Cursor.Current = Cursors.Default
                Exit Sub
            End If
            ' -1 turns the check off. Any value of 0 or more is an upper bound, so with MaxQty 3,
            ' entering 4 is refused and nothing is sent.
            If MaxQty > -1 Then
                If LotQTY > MaxQty Then
                    MsgBox("This work order only needs " & MaxQty & " more!")
                    Exit Sub
                End If
            End If
        End If

        Cursor.Current = Cursors.WaitCursor
        'Next, move to date-- do the best we can to short-circuit the error much higher in process path
        Try
            ' Only the textbox path can throw here, from DateTime.Parse. ToShortDateString formats
            ' in the device's current culture.
            receiveInfo.dtExpires = Me.GetDateTimeValue().ToShortDateString()
        Catch ex As Exception
            ' A bad date blocks only when the field is shown. A hidden expiration is sent as
            ' Nothing.
            If dateTimeControl.Visible Then
                Cursor.Current = Cursors.Default
                MsgBox("Invalid date format!")
                dateTimeControl.Focus()
                Exit Sub
            Else
                receiveInfo.dtExpires = Nothing
            End If
        End Try
        If Not dateTimeControl.Visible Then receiveInfo.dtExpires = Nothing

        'Assign custom values-- no special processing
        If txtCust1.Visible Then receiveInfo.Custom1 = txtCust1.Text Else receiveInfo.Custom1 = Nothing
        ' A hidden field is sent as Nothing, not its text, so the service can tell "not prompted"
        ' from an empty entry.
        If txtCust2.Visible Then receiveInfo.Custom2 = txtCust2.Text Else receiveInfo.Custom2 = Nothing
        If txtCust3.Visible Then receiveInfo.Custom3 = txtCust3.Text Else receiveInfo.Custom3 = Nothing
        If txtCust4.Visible Then receiveInfo.Custom4 = txtCust4.Text Else receiveInfo.Custom4 = Nothing

        ' Input-only mode makes no web service calls. The built structure is handed back through
        ' LotReceiveInformation, and setting DialogResult closes the modal dialog.
        If InputOnly Then
            _oLotRec2Info = receiveInfo
            Me.DialogResult = Windows.Forms.DialogResult.OK
        Else
            'Fulfilling a Pre-receive Line item if possible
            Dim t As WELMETEC_Transactions.transactions = WS.Transactions
            Dim w As WELMETEC_Warehouse.warehouse = WS.Warehouse
            Dim preDocLineItemID As Integer = -1
            If t.HasPreDocumentLines(Me.iDocLineID) Then
                'Called up based on provided criteria
                preDocLineItemID = t.MatchPreDocumentLineItem(iDocLineID, LocationID, _
                                            w.GetWarehouseLocationID(Me.sBinName), _
                                            Nothing, _
                                            Me.sLotNumber, _
                                            receiveInfo.QTY)
                ' A match must be a positive ID. Zero or below stops here, before anything is
                ' sent. When there are no pre-document lines, preDocLineItemID stays -1 and a
                ' non-PreLine call is used.
                If Not preDocLineItemID > 0 Then
                    PlaySound(BAD_SOUND)
                    SetMessage("The information given does not match any unfulfilled PreReceived lots!", MessageColor.Bad_RED)
                    txtQty.Focus()
                    txtQty.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
            End If


            'Give what we know to WebService
            Dim oRecLot2Return As WELMETEC_Receiving.LotReceiveResult
            Try
                ' Only "true", in any case, selects the location-aware calls. Any other value uses
                ' the calls without LocationID.
                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    If preDocLineItemID > 0 Then
                        oRecLot2Return = oReceiving.ReceiveLot2ToLocationWithPreLine(iDocLineID, iPartID, sBinName, LocationID, sLotNumber, receiveInfo, preDocLineItemID)
                    Else
                        oRecLot2Return = oReceiving.ReceiveLot2ToLocation(iDocLineID, iPartID, sBinName, LocationID, sLotNumber, receiveInfo)
                    End If
                Else
                    If preDocLineItemID > 0 Then
                        oRecLot2Return = oReceiving.ReceiveLot2WithPreLine(iDocLineID, iPartID, sBinName, sLotNumber, receiveInfo, preDocLineItemID)
                    Else
                        oRecLot2Return = oReceiving.ReceiveLot2(iDocLineID, iPartID, sBinName, sLotNumber, receiveInfo)
                    End If
                End If
            Catch Exp As Exception
                MsgBox(Exp.Message)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End Try

            'Use logic for what we want to do now
            CompleteProcess(oRecLot2Return)

        End If
    End Sub
    ''' <summary>
    ''' This is Protected Friend, so a result from elsewhere can be run through the same field
    ''' highlighting and close logic. The dialog closes only when every error field is Nothing.
    ''' </summary>
    Protected Friend Sub CompleteProcess(ByVal oRecLot2Return As WELMETEC_Receiving.LotReceiveResult)
        'DONE! (Keeps the if's cleaner for what is already a stretched out process) 
        Dim bError As Boolean = False
        Dim LenE As Integer
        Dim PosE As Integer
        'see error here
        Dim sErr As String = ""
        ' Nothing means the field was accepted. Resetting to black clears red left from an earlier
        ' failed attempt.
        If oRecLot2Return.QTYError Is Nothing Then
            'we're good
            lblQty.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.QTYError & vbCrLf
            lblQty.ForeColor = Color.Red
            txtQty.Focus()
            txtQty.SelectAll()
            bError = True
        End If
        If oRecLot2Return.ExpiresError Is Nothing Then
            'we're good
            lblExp.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.ExpiresError & vbCrLf
            lblExp.ForeColor = Color.Red
            'get focus IF no other error
            If Not bError Then dateTimeControl.Focus()
            bError = True
        End If
        If oRecLot2Return.Custom1Error Is Nothing Then
            'we're good
            lblCust1.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.Custom1Error & vbCrLf
            lblCust1.ForeColor = Color.Red
            'get focus IF no other error
            If Not bError Then txtCust1.Focus() : txtCust1.SelectAll()
            bError = True
        End If
        If oRecLot2Return.Custom2Error Is Nothing Then
            'we're good
            lblCust2.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.Custom2Error & vbCrLf
            lblCust2.ForeColor = Color.Red
            'get focus IF no other error
            If Not bError Then txtCust2.Focus() : txtCust2.SelectAll()
            bError = True
        End If
        If oRecLot2Return.Custom3Error Is Nothing Then
            'we're good
            lblCust3.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.Custom3Error & vbCrLf
            lblCust3.ForeColor = Color.Red
            'get focus IF no other error
            If Not bError Then txtCust3.Focus() : txtCust3.SelectAll()
            bError = True
        End If
        If oRecLot2Return.Custom4Error Is Nothing Then
            'we're good
            lblCust4.ForeColor = Color.Black
        Else
            'we have a problem
            sErr &= oRecLot2Return.Custom4Error & vbCrLf
            lblCust4.ForeColor = Color.Red
            'get focus IF no other error
            If Not bError Then txtCust4.Focus() : txtCust4.SelectAll()
            bError = True
        End If
        ' OtherError has no field to highlight and does not move focus. It is appended last,
        ' without a line break.
        If oRecLot2Return.OtherError IsNot Nothing Then
            sErr &= oRecLot2Return.OtherError
            bError = True
        End If

        ' On failure the form stays open with all messages shown together.
        If bError Then
            PlaySound(BAD_SOUND)
            SetMessage(sErr, MessageColor.Bad_RED)
            Cursor.Current = Cursors.Default
        Else
            PlaySound(GOOD_SOUND)
            SetMessage(oRecLot2Return.Info, MessageColor.Good_GREEN)
            'Need to parse the lot number out of the string
            PosE = oRecLot2Return.Info.IndexOf("of lot '") + 8 : LenE = oRecLot2Return.Info.IndexOf("' received") - PosE
            ' Info must contain "of lot '" and, after it, "' received". The lot number is the text
            ' between them; 8 is the length of "of lot '". For example, for "... of lot 'A12'
            ' received" PosE lands on A and LenE is 3. The parsed value replaces sLotNumber, so a
            ' caller reading LotNumber after OK gets the server's lot rather than the one passed
            ' in.
            sLotNumber = oRecLot2Return.Info.Substring(PosE, LenE)
            Cursor.Current = Cursors.Default
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Only a Nothing prompt hides a field; an empty prompt still shows it. A shown control is
    ''' added to visibledFields. Any control other than the date control must be a TextBox for the
    ''' prefilled value to be cast.
    ''' </summary>
    Private Sub FormatCustoms(ByRef oLbl As Label, ByRef oCtrl As Control, ByVal sPrompt As String, ByVal bReadOnly As Boolean, ByVal sValue As String)
        If sPrompt Is Nothing Then
            oLbl.Visible = False
            oCtrl.Visible = False
        Else
            oLbl.Visible = True
            oCtrl.Visible = True
            oLbl.Text = sPrompt
            visibledFields.Add(oCtrl)
            If sValue IsNot Nothing Then
                If oCtrl.Equals(dateTimeControl) Then
                    Me.SetDateTimeValue(sValue)
                Else
                    CType(oCtrl, TextBox).Text = sValue
                End If
            End If
            oCtrl.Enabled = Not bReadOnly
        End If
    End Sub
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblStatus.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblStatus.ForeColor = LabelColor.GREEN
        Else
            lblStatus.ForeColor = LabelColor.RED
        End If
    End Sub
    ''' <summary>
    ''' Enter moves to the next shown field after the focused one, in fixed order: quantity, date,
    ''' then Custom1 to Custom4. When none remains, it submits.
    ''' </summary>
    Private Sub MoveNext()
        'Passing on what happens when we press that MOST insert of keys-- ENTER!
        If txtQty.Focused Then
            'Following fields need to be visible AND have enabled=TRUE
            If dateTimeControl.Visible And dateTimeControl.Enabled Then
                dateTimeControl.Focus()
            ElseIf txtCust1.Visible And txtCust1.Enabled Then
                txtCust1.Focus() : txtCust1.SelectAll()
            ElseIf txtCust2.Visible And txtCust2.Enabled Then
                txtCust2.Focus() : txtCust2.SelectAll()
            ElseIf txtCust3.Visible And txtCust3.Enabled Then
                txtCust3.Focus() : txtCust3.SelectAll()
            ElseIf txtCust4.Visible And txtCust4.Enabled Then
                txtCust4.Focus() : txtCust4.SelectAll()
            Else
                Process()
            End If
        ElseIf dateTimeControl.Focused Then
            If txtCust1.Visible And txtCust1.Enabled Then
                txtCust1.Focus() : txtCust1.SelectAll()
            ElseIf txtCust2.Visible And txtCust2.Enabled Then
                txtCust2.Focus() : txtCust2.SelectAll()
            ElseIf txtCust3.Visible And txtCust3.Enabled Then
                txtCust3.Focus() : txtCust3.SelectAll()
            ElseIf txtCust4.Visible And txtCust4.Enabled Then
                txtCust4.Focus() : txtCust4.SelectAll()
            Else
                Process()
            End If
        ElseIf txtCust1.Focused Then
            'Following fields need to be visible AND have enabled=TRUE
            If txtCust2.Visible And txtCust2.Enabled Then
                txtCust2.Focus() : txtCust2.SelectAll()
            ElseIf txtCust3.Visible And txtCust3.Enabled Then
                txtCust3.Focus() : txtCust3.SelectAll()
            ElseIf txtCust4.Visible And txtCust4.Enabled Then
                txtCust4.Focus() : txtCust4.SelectAll()
            Else
                Process()
            End If
        ElseIf txtCust2.Focused Then
            'Following fields need to be visible AND have enabled=TRUE
            If txtCust3.Visible And txtCust3.Enabled Then
                txtCust3.Focus() : txtCust3.SelectAll()
            ElseIf txtCust4.Visible And txtCust4.Enabled Then
                txtCust4.Focus() : txtCust4.SelectAll()
            Else
                Process()
            End If
        ElseIf txtCust3.Focused Then
            'Following fields need to be visible AND have enabled=TRUE
            If txtCust4.Visible And txtCust4.Enabled Then
                txtCust4.Focus() : txtCust4.SelectAll()
            Else
                Process()
            End If
        ElseIf txtCust4.Focused Then
            Process()
        End If
    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
    End Sub

    'allow others to simulate form closing by pressing esc on this specific form
    Protected Overloads Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' KeyPreview is on, so the form sees key presses before the focused control does.
        CallFormKeyDown(Me, e)
    End Sub
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Cancel is set before Close, so Escape reports the same result as the Close menu.
        Me.menTop_CloseOnly()
        Me.Close()
    End Sub
End Class
