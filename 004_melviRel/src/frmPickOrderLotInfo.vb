' Records a lot pick for either a shipping order line or a work order line, depending on which
' constructor built the dialog. The constructor stores the prompt and the line details. Load fills
' the quantity, the available quantity and any better-lots warning from that prompt. Enter in the
' quantity box, the OK button and ProcessSpecifiedQty all run Process, which checks the number and
' calls the matching pick service. Success sets DialogResult to OK and closes the form, while a
' failed pick shows a red status and leaves the entry open for correction; only the shipping path
' uses pre-picked lines, the location setting and the carton line.
Option Strict Off

Imports OpenNETCF.Windows.Forms

Public Class frmPickOrderLotInfo
    Implements frmBaseInterface

    ''' <summary>
    ''' The top menu carries only a Close button, and its CloseOnly event reports diaDefaultCancel
    ''' as the result.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' These service proxies are created when the form is built. The shipping one does shipping
    ''' picks and carton lines, and the work-order one does work-order picks. The transaction and
    ''' part ones are used only to look up names for the unit-of-measure calculator.
    ''' </summary>
    Private oWSPick As WELMETEC_Shipping.shipping = WS.Shipping()
    Private oWOWSPick As WELMETEC_WorkOrder.work_orders = WS.WorkOrder()
    Private oWSTrans As WELMETEC_Transactions.transactions = WS.Transactions()
    Private oWSPart As WELMETEC_Parts.parts = WS.Parts()

    ''' <summary>
    ''' Each constructor sets only one of these two prompts. Load and Process test oLPrompt first,
    ''' so it decides whether the dialog runs as a shipping pick or a work-order pick.
    ''' </summary>
    Private oLPrompt As WELMETEC_Shipping.LotPickPrompt
    Private oWOLPrompt As WELMETEC_WorkOrder.LotPickPrompt
    Private sLotNumber As String
    Private iDocID As Integer
    Private iDocLineID As Integer
    Private PreDocumentLineItemID As Integer
    Private iPartID As Integer
    Private sBinName As String
    ''' <summary>
    ''' Only the shipping constructor sets the carton fields, so a work-order dialog keeps
    ''' bAddCarton False and never adds a carton line.
    ''' </summary>
    Private bAddCarton As Boolean = False
    Private iCartonID As Integer
    ''' <summary>
    ''' This is the result reported on Cancel, Escape or the Close menu. Load changes it to Abort
    ''' when a better lot is forced, so the caller can tell that case apart from a plain cancel.
    ''' </summary>
    Private diaDefaultCancel As DialogResult = System.Windows.Forms.DialogResult.Cancel

    ''' <summary>
    ''' The caller sets this before showing the form. It is read only on the shipping path, for
    ''' pre-pick matching and for the location-based pick calls, and it is 0 if never set.
    ''' </summary>
    Public FromLocationID As Integer

    ''' <summary>
    ''' This is filled only after a successful shipping pick. It stays Nothing for work orders and
    ''' for failed or cancelled picks.
    ''' </summary>
    Public lotPickResult As WELMETEC_Shipping.LotPickResult

    Public Sub New(ByVal oLotPickPrompt As WELMETEC_Shipping.LotPickPrompt, ByVal LotNumber As String, ByVal DocumentID As Integer, _
                   ByVal DocumentLineID As Integer, ByVal PartID As Integer, ByVal BinName As String, ByVal AddCarton As Boolean, _
                   ByVal CartonID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oLPrompt = oLotPickPrompt
        sLotNumber = LotNumber
        iDocID = DocumentID
        iDocLineID = DocumentLineID
        iPartID = PartID
        sBinName = BinName
        bAddCarton = AddCarton
        iCartonID = CartonID
        PreDocumentLineItemID = PreDocumentLineItemID

        'Required as part of Compact Framework Conversion
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    ''' <summary>
    ''' This is the work-order variant, which takes no carton arguments and leaves FromLocationID
    ''' unused.
    ''' </summary>
    Public Sub New(ByVal oLotPickPrompt As WELMETEC_WorkOrder.LotPickPrompt, ByVal LotNumber As String, ByVal DocumentID As Integer, _
                   ByVal DocumentLineID As Integer, ByVal PartID As Integer, ByVal BinName As String)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        oWOLPrompt = oLotPickPrompt
        sLotNumber = LotNumber
        iDocID = DocumentID
        iDocLineID = DocumentLineID
        iPartID = PartID
        sBinName = BinName
        PreDocumentLineItemID = PreDocumentLineItemID

        'Required as part of Compact Framework Conversion
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmPickOrderLotInfo_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)

        'populate controls
        lblLotNumber.Text = sLotNumber
        Dim sQtyValue As String
        Dim sQTYAvailable As String
        Dim sBetterLotsMessage As String
        Dim bForceBetterLot As Boolean
        ' The prompt values are copied into locals so the rest of Load treats both prompt types
        ' the same way. If neither prompt is set, all the locals stay Nothing.
        If Not (oLPrompt Is Nothing) Then
            sQtyValue = oLPrompt.QTYValue
            sQTYAvailable = oLPrompt.QTYAvailable
            sBetterLotsMessage = oLPrompt.BetterLotsMessage
            bForceBetterLot = oLPrompt.bForceBetterLot
        ElseIf Not (oWOLPrompt Is Nothing) Then
            sQtyValue = oWOLPrompt.QTYValue
            sQTYAvailable = oWOLPrompt.QTYAvailable
            sBetterLotsMessage = oWOLPrompt.BetterLotsMessage
            bForceBetterLot = oWOLPrompt.bForceBetterLot
        End If
        ' A Nothing value leaves the designer's default text in place instead of overwriting it.
        If sQtyValue Is Nothing Then
        Else
            txtQty.Text = sQtyValue
        End If
        If sQTYAvailable Is Nothing Then
        Else
            lblQtyAvailable.Text = sQTYAvailable
        End If
        ' Any message that is not Nothing shows the better-lots button, even an empty one.
        If sBetterLotsMessage Is Nothing Then

        Else
            btnGetBetterLots.Visible = True

            ' A forced better lot only informs the user. It then makes Cancel report Abort, locks
            ' the quantity box and goes straight to ShowBetterLots.
            If bForceBetterLot Then
                MsgBox(sBetterLotsMessage)
                diaDefaultCancel = System.Windows.Forms.DialogResult.Abort
                With txtQty
                    .Enabled = False
                End With
                ShowBetterLots()
            Else
                ' Yes falls through and leaves the form open for quantity entry. No sets Retry and
                ' shows better lots. Cancel sets Retry and closes the form before it is used.
                Dim diaResult As DialogResult = MsgBox(sBetterLotsMessage & vbNewLine & vbNewLine & "Are you sure you want to pick this lot?", MsgBoxStyle.YesNoCancel)

                Select Case diaResult
                    Case DialogResult.No
                        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                        ShowBetterLots()
                    Case DialogResult.Cancel
                        Me.DialogResult = System.Windows.Forms.DialogResult.Retry
                        Me.Close()
                End Select
            End If
        End If
        txtQty.Focus()
        txtQty.SelectAll()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = diaDefaultCancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' This handler only sets the result and does not call Close itself.
    ''' </summary>
    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.DialogResult = diaDefaultCancel
    End Sub

    Private Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        Process()
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        ' Enter, character 13, submits the entry the same way as OK. Setting Handled stops the key
        ' from being processed any further.
        If e.KeyChar = Chr(13) Then     ' Enter was pressed
            Process()
            e.Handled = True
        End If
    End Sub

    Private Sub Process()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        lblStatus.Text = ""
        Dim bError As Boolean

        If Not (oLPrompt Is Nothing) Then
            'do shipping
            Dim oQTYInfo As New WELMETEC_Shipping.LotPickInformation
            ' The user name comes from the first row of the first table of the active user data
            ' set.
            oQTYInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0).Item("username")
            ' The configured characters are removed before validation. For example, if the setting
            ' is "," then "1,250" becomes "1250" and QTY is 1250. The work-order path does no
            ' stripping.
            If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then txtQty.Text = txtQty.Text.Replace(Common.qtyCharsRemove, String.Empty)

            If IsNumeric(txtQty.Text) Then
                oQTYInfo.QTY = CDbl(txtQty.Text)
            Else
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Qty must be a number.", MessageColor.Bad_RED)
                txtQty.Focus()
                txtQty.SelectAll()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Dim oLPResult As WELMETEC_Shipping.LotPickResult
            Try
                Dim wsTrans As WELMETEC_Transactions.transactions = WS.Transactions()
                Dim wsWarehouse As WELMETEC_Warehouse.warehouse = WS.Warehouse()
                ' A value of -1 means no pre-picked line is in play, so the plain pick calls below
                ' are used.
                Dim iPreQtyLotId As Integer = -1
                ' When the line has pre-picked entries, the entry must match one of them by line,
                ' from-location, the bin's warehouse location ID, lot and quantity. A non-positive
                ' match ID rejects the entry before any pick is made.
                If wsTrans.HasPreDocumentLines(iDocLineID) Then
                    iPreQtyLotId = wsTrans.MatchPreDocumentLineItem(iDocLineID, Me.FromLocationID, wsWarehouse.GetWarehouseLocationID(sBinName), Nothing, sLotNumber, oQTYInfo.QTY)
                    If iPreQtyLotId <= 0 Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("The information given does not match any unfulfilled PrePicked lots!", MessageColor.Bad_RED)
                        txtQty.Focus()
                        txtQty.SelectAll()
                        Cursor.Current = System.Windows.Forms.Cursors.Default
                        Exit Sub
                    End If
                End If
                ' The setting is compared to "true" ignoring case. Together with the pre-pick
                ' match this selects one of four service calls: with or without a from-location,
                ' and with or without the matched pre-pick ID.
                If Convert.ToString(Settings.Item("INVENTORY_REQUIRE_LOCATION")).ToLower = "true" Then
                    If iPreQtyLotId > 0 Then
                        oLPResult = oWSPick.PickLot2FromLocationWithPreLine(iDocLineID, iPartID, sBinName, Me.FromLocationID, sLotNumber, oQTYInfo, iPreQtyLotId)
                    Else
                        oLPResult = oWSPick.PickLot2FromLocation(iDocLineID, iPartID, sBinName, Me.FromLocationID, sLotNumber, oQTYInfo)
                    End If

                Else
                    If iPreQtyLotId > 0 Then
                        oLPResult = oWSPick.PickLot2WithPreLine(iDocLineID, iPartID, sBinName, sLotNumber, oQTYInfo, iPreQtyLotId)
                    Else
                        oLPResult = oWSPick.PickLot2(iDocLineID, iPartID, sBinName, sLotNumber, oQTYInfo)
                    End If

                End If


            Catch ex As Exception
                ' A service exception is shown in a message box, and the form stays open with the
                ' status left blank.
                MsgBox(ex.Message)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End Try

            bError = False
            Dim sInfo As String = ""
            ' Here an error field counts only when it is not Nothing, so an empty string still
            ' counts as an error. The work-order path ignores empty strings instead.
            If Not (oLPResult.QTYError Is Nothing) Then
                ' A quantity error comes first, followed by a newline and then any other error,
                ' all in one status message.
                sInfo = sInfo & oLPResult.QTYError & ControlChars.NewLine
                lblQty.ForeColor = System.Drawing.Color.Red
                txtQty.Focus()
                txtQty.SelectAll()
                bError = True
            Else
                lblQty.ForeColor = System.Drawing.Color.Black
            End If
            If Not (oLPResult.OtherError Is Nothing) Then
                sInfo = sInfo & oLPResult.OtherError
                bError = True
            End If

            If bError = True Then
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage(sInfo, MessageColor.Bad_RED)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                SystemUtil.PlaySound(GOOD_SOUND)
                SetMessage(oLPResult.Info, MessageColor.Good_GREEN)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                ' The result is stored for the caller, and the Close at the end of Process ends
                ' the dialog.
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
                Me.lotPickResult = oLPResult

                ' The carton line is added only after a successful pick. It uses the stripped
                ' quantity text and the lot shown on the label, and any exception from it is not
                ' caught here.
                If bAddCarton Then
                    AddToCarton(iCartonID, iPartID, CDbl(txtQty.Text), "", "", lblLotNumber.Text)
                End If
            End If

        ElseIf Not (oWOLPrompt Is Nothing) Then
            'do work order
            Dim oQTYInfo As New WELMETEC_WorkOrder.LotPickInformation
            ' The work-order path validates the raw text without removing configured characters,
            ' so "1,250" may fail here even though it passes on the shipping path.
            oQTYInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0).Item("username")

            If IsNumeric(txtQty.Text) Then
                oQTYInfo.QTY = CDbl(txtQty.Text)
            Else
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage("Qty must be a number.", MessageColor.Bad_RED)
                txtQty.Focus()
                txtQty.SelectAll()
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End If

            Dim oLPResult As WELMETEC_WorkOrder.LotPickResult

            ' The work order pick has no pre-picked matching and no location variant, and it also
            ' passes the document ID.
            Try
                ' Only this call is guarded; a Nothing result from it would fail at the checks
                ' below.
                oLPResult = oWOWSPick.PickLot2(iDocID, iDocLineID, iPartID, sBinName, sLotNumber, oQTYInfo)
            Catch ex As Exception
                MsgBox(ex.Message)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            End Try

            bError = False
            Dim sInfo As String = ""
            If Not String.IsNullOrEmpty(oLPResult.QTYError) Then
                sInfo = sInfo & oLPResult.QTYError & ControlChars.NewLine
                lblQty.ForeColor = System.Drawing.Color.Red
                txtQty.Focus()
                txtQty.SelectAll()
                bError = True
            Else
                lblQty.ForeColor = System.Drawing.Color.Black
            End If
            If Not String.IsNullOrEmpty(oLPResult.OtherError) Then
                sInfo = sInfo & oLPResult.OtherError
                bError = True
            End If

            If bError = True Then
                SystemUtil.PlaySound(BAD_SOUND)
                SetMessage(sInfo, MessageColor.Bad_RED)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Exit Sub
            Else
                SystemUtil.PlaySound(GOOD_SOUND)
                SetMessage(oLPResult.Info, MessageColor.Good_GREEN)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Me.DialogResult = System.Windows.Forms.DialogResult.OK
            End If
        End If
        ' Process reaches this Close only after a successful pick, or when neither prompt is set.
        Me.Close()
    End Sub


    ''' <summary>
    ''' Callers can pick a known quantity without typing it. The Decimal is turned into text and
    ''' goes through the same checks as a typed entry.
    ''' </summary>
    Public Sub ProcessSpecifiedQty(ByVal qty As Decimal)
        txtQty.Text = Convert.ToString(qty)
        Process()
    End Sub


    ''' <summary>
    ''' When no lot number is given, the overload that takes no lot argument is called instead.
    ''' </summary>
    Private Sub AddToCarton(ByVal iCartonID As Integer, ByVal iPartID As Integer, ByVal dQTY As Double, ByVal sNotes As String, _
                            ByVal sSerialNumber As String, ByVal LotNumber As String)
        Dim oData As DataSet
        If String.IsNullOrEmpty(LotNumber) Then
            oData = oWSPick.InsertCartonLine(iCartonID, iPartID, dQTY, sNotes, sSerialNumber)
        Else
            oData = oWSPick.InsertCartonLine(iCartonID, iPartID, dQTY, sNotes, sSerialNumber, LotNumber)
        End If
    End Sub

    Private Sub ShowBetterLots()
        Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
        MsgBox("Not Implemented!")
        btnGetBetterLots.Visible = False

        Cursor.Current = System.Windows.Forms.Cursors.Default
    End Sub

    ''' <summary>
    ''' A red message leaves a modal form open after a failed pick, so the user can correct the
    ''' entry. Without a dialog (ProcessSpecifiedQty) it sets DialogResult to No, so a caller
    ''' reading the result after a failed pick gets No rather than Cancel.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblStatus.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblStatus.ForeColor = LabelColor.GREEN
        Else
            lblStatus.ForeColor = LabelColor.RED
            If Not Me.Modal Then Me.DialogResult = System.Windows.Forms.DialogResult.No
        End If
    End Sub

    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        ' The document number and part name are looked up so the calculator can show them before
        ' it opens modally.
        Dim sDocNumber As String = oWSTrans.DocumentNumber(iDocID)
        Dim sPartName As String = oWSPart.PartName(iPartID)
        Dim frmUoMCalc As New frmUoMCalc(sPartName, sDocNumber, iDocLineID, frmUoMCalc.UoMActions.OrderPick)
        frmUoMCalc.ShowDialog()
        ' The calculator returns its value through the shared dUOM_Qty. Only a positive value
        ' replaces the typed quantity, and the value is reset to -1 afterwards so a stale result
        ' is not reused next time.
        If dUOM_Qty > 0 Then
            txtQty.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        txtQty.Focus()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Key presses on the form go to the shared handler, which is how Escape reaches
        ' FormEscape.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape behaves exactly like Cancel, so it reports diaDefaultCancel, which is Abort when
        ' a better lot was forced.
        Me.btnCancel_Click(Nothing, Nothing)
    End Sub
End Class
