' A handheld form that breaks a kit part back into its component parts in inventory. On load it
' fills the kit list and, when the INVENTORY_REQUIRE_LOCATION setting is true, takes a client
' location from the active user or from two chained selection dialogs; that location then scopes
' bin lookups and service calls. Saving parses the quantity, ValidateBinLocations checks the bins,
' and SaveBreakDown takes the kit out by its part type and then adds each component, prompting for
' lot or serial numbers and optionally printing labels. SetMessage reports outcomes by colouring
' the result label and playing a sound.
Partial Public Class frmKitBreakDown
#Region "Member Variables"
    Implements frmBaseInterface

    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private oPart As WELMETEC_Parts.parts
    ''' <summary>
    ''' Service proxies shared from WS; oClient resolves bin names to IDs and oReceiving handles lot
    ''' prompts and lot entry for lot components.
    ''' </summary>
    Private oClient As WELMETEC_Client.client_location = WS.Client
    Private oWarehouse As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private oReceiving As WELMETEC_Receiving.receiving = WS.Receiving

    ''' <summary>
    ''' Stays 0 unless a location is found on load; a value of 0 or less means no location was
    ''' chosen, and the bin filter is then not enabled.
    ''' </summary>
    Private ClientLocationID As Integer
    ''' <summary>
    ''' Set only on load from the settings table; it selects the _AtLocation variant of every bin
    ''' lookup and kit-break call.
    ''' </summary>
    Private InventoryRequireLocation As Boolean = False
    ''' <summary>
    ''' Read once when the form is constructed, from the first row of the active-user table, and
    ''' passed to the kit-break service calls as the acting user.
    ''' </summary>
    Private Username As String = CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username"))

#End Region

#Region "Form Constructors"

    Public Sub New()
        MyBase.New()
        InitializeComponent()
        oPart = WS.Parts
        PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmKitBreakDown_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form takes the splash form's position and a fixed 240 pixel width to fit the
        ' handheld screen.
        Me.Left = frmSplash._Left
        Me.Top = frmSplash._Top
        Me.Width = 240

        LoadKitPartList()

        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            InventoryRequireLocation = True

            ' A DBNull location leaves ClientLocationID at 0, so the selection dialogs below run.
            If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value Then
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
            End If

            ' The location dialog is filtered by the client picked in the first dialog; cancelling
            ' either dialog leaves ClientLocationID at 0.
            If ClientLocationID <= 0 Then
                Dim clientInput As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                clientInput.ShowDialog()
                If clientInput.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim locationInput As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    locationInput.ClientID = Convert.ToInt32(clientInput.DynamicInputValue)
                    locationInput.ShowDialog()
                    If locationInput.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(locationInput.DynamicInputValue)
                    End If
                    locationInput.Dispose()
                End If
                clientInput.Dispose()
            End If

            If ClientLocationID > 0 Then
                UserBinFilter.Enable(ClientLocationID)
            End If
        End If

        Dim oCurrentPrinter As New cPrint(SystemConstants.PrinterIP)
        ' Warns when child labels are due to be printed but the portable printer has no address;
        ' Cancel closes the form and OK continues.
        If Settings("BREAK_KIT_PRINT_CHILDREN").ToLower = "true" AndAlso String.IsNullOrEmpty(oCurrentPrinter.PORT_PRINT_ADDRESS) Then
            If MsgBox("You are set to print on break kit but do not have a printer set.  Would you like to continue?", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                Me.Close()
            End If
        End If

        ' The label quantity field is hidden when child printing is off or the hide setting is on;
        ' its Visible state later decides whether SaveBreakDown passes a copy count to the
        ' printer.
        If Settings("BREAK_KIT_PRINT_CHILDREN").ToLower <> "true" OrElse Settings("BREAKKIT_HIDE_QTY_LABELS_FIELD").ToLower = "true" Then
            txtLabelQty.Visible = False
            lblLabelQty.Visible = txtLabelQty.Visible
        End If
    End Sub
#End Region

    Private Sub LoadKitPartList()
        Try
            ' Binds the combo to the first table of kit parts, using PartID as the selected value
            ' that SaveBreakDown reads.
            Dim ds As DataSet = oPart.PartsWithKitsList
            cboKitPart.ValueMember = "PartID"
            cboKitPart.DisplayMember = "PartName"
            If ds.Tables.Count > 0 Then
                cboKitPart.DataSource = ds.Tables(0)
                ' With cross references on, every non-empty column after the first becomes an
                ' alternate key for the first column's value; a row (101, "Kit A", "KA-1")
                ' registers "Kit A" and "KA-1" against "101".
                If Settings("LOAD_PART_XREF").ToLower = "true" Then
                    cboKitPart.UseXrefs = True
                    Dim i As Integer
                    For Each dr As DataRow In ds.Tables(0).Rows
                        For i = 1 To CInt(dr.Table.Columns.Count - 1)
                            If Not dr(i) Is System.DBNull.Value AndAlso dr(i).ToString() <> "" Then
                                cboKitPart.AddXref(dr(0).ToString(), dr(i).ToString())
                            End If
                        Next
                    Next
                End If
            End If
        Catch ex As Exception
            ' Any failure is only shown in a message box, which can leave the combo without a data
            ' source.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    Private Sub cboKitPart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cboKitPart.SelectedIndexChanged

    End Sub

    Private Sub txtSourceBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSourceBin.KeyPress
        ' Enter moves to the destination bin when a bin move is checked, otherwise straight to the
        ' quantity.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            If chkBinMove.Checked Then
                txtDestBin.Focus()
            Else
                txtNumQty.Focus()
            End If
        End If
    End Sub

    Private Sub chkBinMove_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles chkBinMove.CheckStateChanged
        ' The destination field is shown only while a move is checked; unchecking hides it but
        ' keeps its text, which SaveBreakDown then ignores.
        If chkBinMove.Checked Then
            txtDestBin.Visible = True
            txtDestBin.SelectAll()
            txtDestBin.Focus()
        Else
            txtDestBin.Visible = False
        End If
    End Sub

    Private Sub txtDestBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtDestBin.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtNumQty.Focus()
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' The wait cursor covers the whole save, including every lot and serial dialog it opens.
        Cursor.Current = Cursors.WaitCursor
        SaveKitBreakDown()
        Cursor.Current = Cursors.Default
    End Sub


    Private Sub SaveKitBreakDown()
        Dim quantity As Double
        Try
            quantity = Convert.ToDouble(txtNumQty.Text)
        Catch ex As Exception
            SetMessage("Invalid Quantity Input " + ex.Message, MessageColor.Bad_RED, True)
            Return
        End Try

        If ValidateBinLocations() = True Then
            SaveBreakDown(quantity)
        End If
        ' The fields are reset after every attempt, whether validation failed or the save
        ' succeeded, and the combo returns to its first kit.
        cboKitPart.SelectedIndex = 0
        txtSourceBin.Text = String.Empty
        txtDestBin.Text = String.Empty
        txtNumQty.Text = String.Empty
    End Sub

    ''' <summary>
    ''' Takes quantity kits (a lot kit by its lot number, a serialized one by each serial number) out of
    ''' the source bin and puts their components (KitInfo rows: PartID,
    ''' PartName, QTY per kit) into the destination bin, or back into the source bin when no move
    ''' is asked for. Lot components are entered through GetLotInfo, asset components by serial.
    ''' </summary>
    Private Sub SaveBreakDown(ByVal quantity As Double)
        ' Steps run in a fixed order: the kit is taken from the source bin first, and components
        ' are added only once that succeeds.
        Dim oSupport As WELMETEC_Support.support = WS.Support()
        Dim kitPartID As Integer = CInt(cboKitPart.SelectedValue)
        Dim sourceBin As String = txtSourceBin.Text
        ' Falls back to the source bin when no move is checked or the destination is blank; with
        ' source "A1", move checked and destination empty, the components go into "A1".
        ' ValidateBinLocations skips the destination check in the same cases.
        Dim destBin As String = If(chkBinMove.Checked AndAlso txtDestBin.Text <> "", txtDestBin.Text, sourceBin)
        Dim bPrint As Boolean = Settings("BREAK_KIT_PRINT_CHILDREN").ToLower = "true"
        Dim oPrint As New cPrint(SystemConstants.PrinterIP)
        Try
            ' Starts True because the lot branch reports its own error and returns, so on success
            ' it must pass the check below.
            Dim bTaken As Boolean = True
            Select Case oPart.PartRequires(kitPartID)
                Case WELMETEC_Parts.PartType.Lot
                    Dim frmKitLot As New frmDynamicInput("Enter LotNumber", "Enter LotNumber of " & cboKitPart.Text & ":", True, frmDynamicInput.InputMode.GenericText, "", Nothing)
                    ' Cancelling the lot dialog returns before any inventory has been changed.
                    If frmKitLot.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
                    Dim sError As String
                    If InventoryRequireLocation Then
                        ' The lot calls return error text; an empty or null string means success.
                        sError = oSupport.KitBreak_Master_Lot_AtLocation(kitPartID, sourceBin, ClientLocationID, frmKitLot.DynamicInputValue, quantity, Username)
                    Else
                        sError = oSupport.KitBreak_Master_Lot(kitPartID, sourceBin, frmKitLot.DynamicInputValue, quantity, Username)
                    End If
                    If Not String.IsNullOrEmpty(sError) Then SetMessage(sError, MessageColor.Bad_RED, True) : Return
                Case WELMETEC_Parts.PartType.Asset
                    ' One serial prompt per kit, with CInt rounding the quantity, so 2.4 gives two
                    ' prompts; a quantity of 0 gives none and bTaken stays True.
                    For i As Integer = 1 To CInt(quantity)
                        Dim frmKitSN As New frmDynamicInput("Enter SerialNumber", String.Format("Enter SerialNumber of {0} ({1} of {2}):", cboKitPart.Text, i, CInt(quantity)), True, frmDynamicInput.InputMode.GenericText, "", Nothing)
                        If frmKitSN.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
                        Dim assetID As Double = oSupport.GetAssetIDBySerialNumber(frmKitSN.DynamicInputValue)
                        ' An asset ID of 0 or less means the serial was not found, and the
                        ' short-circuit skips the break call; kits already processed in earlier
                        ' passes stay broken down.
                        bTaken = assetID > 0 AndAlso oSupport.KitBreak_Master_Asset(CInt(assetID), Username)
                        If Not bTaken Then Exit For
                    Next
                Case Else
                    If InventoryRequireLocation Then
                        bTaken = oSupport.KitBreak_Master_Item_AtLocation(kitPartID, sourceBin, ClientLocationID, quantity, Username)
                    Else
                        bTaken = oSupport.KitBreak_Master_Item(kitPartID, sourceBin, quantity, Username)
                    End If
            End Select
            If Not bTaken Then
                SetMessage(String.Format("{0} x {1} could not be taken from {2}", quantity, cboKitPart.Text, sourceBin), MessageColor.Bad_RED, True)
                Return
            End If

            ' One pass per component row; childQty is the per-kit QTY times the kit count, so QTY
            ' 3 with 4 kits adds 12.
            For Each dr As DataRow In oPart.KitInfo(kitPartID).Tables(0).Rows
                Dim childID As Integer = CInt(dr("PartID"))
                Dim childName As String = dr("PartName").ToString
                Dim childQty As Double = CDbl(dr("QTY")) * quantity
                ' Collects the label text for this component only; the labels are printed after
                ' the component is saved.
                Dim labels As New List(Of String)
                Select Case oPart.PartRequires(childID)
                    Case WELMETEC_Parts.PartType.Lot
                        Using frmLot As New frmDynamicInput("Enter LotNumber", "Enter LotNumber of " & childName & ":", True, frmDynamicInput.InputMode.GenericText, "", Nothing)
                            ' Cancelling here returns after the kit has been taken and after any
                            ' earlier components were added.
                            If frmLot.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
                            Dim info As WELMETEC_Receiving.LotReceiveInformation = GetLotInfo(childID, childName, destBin, frmLot.DynamicInputValue, childQty)
                            ' GetLotInfo returns Nothing on any error or cancel, and
                            ' SaveLotInventory returns False on a service error; both have already
                            ' shown the message.
                            If info Is Nothing OrElse Not SaveLotInventory(childID, destBin, frmLot.DynamicInputValue, info) Then Return
                            If bPrint Then labels.Add(oPrint.LotLabel(childName, frmLot.DynamicInputValue, childQty, "", Username, destBin, cPrint.PrinterType.PORTABLE))
                        End Using
                    Case WELMETEC_Parts.PartType.Asset
                        ' One serial prompt per unit, so 12 units of an asset component open 12
                        ' dialogs.
                        For i As Integer = 1 To CInt(childQty)
                            Dim frmSN As New frmDynamicInput("Enter SerialNumber", String.Format("Enter SerialNumber of {0} ({1} of {2}):", childName, i, CInt(childQty)), True, frmDynamicInput.InputMode.GenericText, "", Nothing)
                            If frmSN.ShowDialog() <> Windows.Forms.DialogResult.OK Then Return
                            Dim newAssetID As Double
                            If InventoryRequireLocation Then
                                newAssetID = oSupport.KitBreak_Child_Asset_AtLocation(ClientLocationID, childID, frmSN.DynamicInputValue, frmSN.DynamicInputValue, destBin, ClientLocationID, Username)
                            Else
                                newAssetID = oSupport.KitBreak_Child_Asset(ClientLocationID, childID, frmSN.DynamicInputValue, frmSN.DynamicInputValue, destBin, Username)
                            End If
                            ' A returned ID of 0 or less is reported as the serial already being
                            ' in a bin.
                            If newAssetID <= 0 Then
                                SetMessage(String.Format("{0} {1} is already in a bin", childName, frmSN.DynamicInputValue), MessageColor.Bad_RED, True)
                                Return
                            End If
                            If bPrint Then labels.Add(oPrint.AssetLabel(childName, frmSN.DynamicInputValue, "", Username, destBin, cPrint.PrinterType.PORTABLE))
                        Next
                    Case Else
                        Dim bAdded As Boolean
                        If InventoryRequireLocation Then
                            bAdded = oSupport.KitBreak_Child_Item_AtLocation(childID, destBin, ClientLocationID, childQty, Username)
                        Else
                            bAdded = oSupport.KitBreak_Child_Item(childID, destBin, childQty, Username)
                        End If
                        If Not bAdded Then
                            SetMessage(String.Format("{0} x {1} could not be put into {2}", childQty, childName, destBin), MessageColor.Bad_RED, True)
                            Return
                        End If
                        If bPrint Then labels.Add(oPrint.PartQTYLabel(childName, childQty, "", Username, destBin, cPrint.PrinterType.PORTABLE))
                End Select
                ' When the label quantity field is visible, its text is converted with CInt and
                ' sent as the copy count with the True flag; otherwise False and -1 are passed.
                For Each label As String In labels
                    If txtLabelQty.Visible Then
                        oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, label, cPrint.PrinterType.PORTABLE, True, CInt(txtLabelQty.Text), "Label QTY")
                    Else
                        oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, label, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                    End If
                Next
            Next
            SetMessage(String.Format("{0} x {1} broken down into {2}", quantity, cboKitPart.Text, destBin), MessageColor.Good_GREEN, True)
        Catch ex As Exception
            ' Exceptions from services, conversions or printing end the breakdown here with the
            ' message shown in red.
            SetMessage(ex.Message, MessageColor.Bad_RED, True)
        End Try
    End Sub

    ''' <summary>
    ''' Asks the receiving service for the lot prompts of a child part at the destination bin. A bin
    ''' or lot error stops it at once; each of up to three confirm prompts stops it on Cancel and
    ''' goes on to the next on OK. Only when all of them pass does it open the lot entry form and
    ''' return its result.
    ''' </summary>
    Private Function GetLotInfo(ByVal childPartID As Integer, ByVal childPartName As String, ByVal destinationBin As String, ByVal lotNum As String, ByVal totalQty As Double) As WELMETEC_Receiving.LotReceiveInformation
        Dim lotPrompts As WELMETEC_Receiving.LotReceivePrompt = oReceiving.ReceiveLotPrompt(0, childPartID, destinationBin, lotNum)
        If (Not lotPrompts.BinError Is Nothing) Then
            PlaySound(BAD_SOUND)
            SetMessage(lotPrompts.BinError, MessageColor.Bad_RED)
            MsgBox(lotPrompts.BinError)
            Return Nothing
        ElseIf (Not lotPrompts.LotError Is Nothing) Then
            PlaySound(BAD_SOUND)
            SetMessage(lotPrompts.LotError, MessageColor.Bad_RED)
            MsgBox(lotPrompts.LotError)
            Return Nothing
        ElseIf (Not lotPrompts.ErrorPrompt1 Is Nothing AndAlso MsgBox(lotPrompts.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
            PlaySound(BAD_SOUND)
            SetMessage(lotPrompts.ErrorPrompt1, MessageColor.Bad_RED)
            Return Nothing
        ElseIf (Not lotPrompts.ErrorPrompt2 Is Nothing AndAlso MsgBox(lotPrompts.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
            PlaySound(BAD_SOUND)
            SetMessage(lotPrompts.ErrorPrompt2, MessageColor.Bad_RED)
            Return Nothing
        ElseIf (Not lotPrompts.ErrorPrompt3 Is Nothing AndAlso MsgBox(lotPrompts.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
            PlaySound(BAD_SOUND)
            SetMessage(lotPrompts.ErrorPrompt3, MessageColor.Bad_RED)
            Return Nothing
        Else
            ' The lot form runs input-only with the quantity locked to the computed total and
            ' units of measure disabled, so the amount received always equals childQty.
            Dim oLotForm As New frmLotAdd(lotPrompts, lotNum, 0, childPartID, destinationBin)
            oLotForm.InputOnly = True
            oLotForm.txtQty.Text = totalQty.ToString()
            oLotForm.txtQty.ReadOnly = True
            oLotForm.btnUoM.Enabled = False
            oLotForm.PreventMoveNext = True

            ' The expiry is prefilled only when it can be edited, from the stored lot expiry or
            ' else today's date.
            If lotPrompts.ExpiresReadonly = False Then
                Dim expireDate As String = oPart.GetLotExpireDate(cboKitPart.Text, lotNum)
                If Not expireDate Is Nothing Then
                    oLotForm.SetDateTimeValue(expireDate)
                Else
                    oLotForm.SetDateTimeValue(Date.Today.ToString())
                End If
            End If

            ' The labels are changed so that the form shows the component being entered.
            oLotForm.Label1.Text = "Part:"
            oLotForm.CustomLotNumberLabelText = childPartName

            ' Finally disposes the lot form on both the cancel and the OK return.
            Try
                If oLotForm.ShowDialog() <> Windows.Forms.DialogResult.OK Then
                    Return Nothing
                Else
                    Return oLotForm.LotReceiveInformation
                End If
            Finally
                oLotForm.Dispose()
            End Try
        End If
    End Function

    Private Function SaveLotInventory(ByVal partID As Integer, ByVal binName As String, ByVal lotNumber As String, ByVal info As WELMETEC_Receiving.LotReceiveInformation) As Boolean
        ' The service returns Nothing on success and error text otherwise.
        Dim success As String = oReceiving.KitBreak_Child_Lot(partID, lotNumber, binName, info, Username)
        If Not success Is Nothing Then
            SetMessage(success, MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            Return False
        End If

        Return True
    End Function

    ''' <summary>
    ''' Both lookups return -1 for an unknown bin; when a location is required, the lookup is
    ''' limited to ClientLocationID, so a bin belonging to another location is rejected.
    ''' </summary>
    Private Function ValidateBinLocations() As Boolean
        Dim sBinName As String = txtSourceBin.Text
        Dim iSourceID As Integer

        If InventoryRequireLocation Then
            iSourceID = oClient.GetLocationIDByClientWarehouse(sBinName, ClientLocationID)
        Else
            iSourceID = oClient.GetLocationIdByBinName(sBinName)
        End If

        If iSourceID = -1 Then
            SetMessage("Source Bin Does Not Exist", MessageColor.Bad_RED, True)
            Return False
        End If

        ' The destination is checked only when a move is on and a name was typed, matching the
        ' destBin fallback in SaveBreakDown.
        If chkBinMove.Checked AndAlso Not String.IsNullOrEmpty(txtDestBin.Text) Then
            sBinName = txtDestBin.Text
            If InventoryRequireLocation Then
                iSourceID = oClient.GetLocationIDByClientWarehouse(sBinName, ClientLocationID)
            Else
                iSourceID = oClient.GetLocationIdByBinName(sBinName)
            End If

            If iSourceID = -1 Then
                SetMessage("Destination Bin Does Not Exist", MessageColor.Bad_RED, True)
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor, Optional ByVal bPlaySound As Boolean = False)
        lblSaveResultMsg.Text = strMessage
        ' Any colour other than Good_GREEN is shown in red, with the bad sound when a sound is
        ' asked for.
        If iColor = MessageColor.Good_GREEN Then
            lblSaveResultMsg.ForeColor = LabelColor.GREEN
            If bPlaySound Then PlaySound(GOOD_SOUND)
        Else
            lblSaveResultMsg.ForeColor = LabelColor.RED
            If bPlaySound Then PlaySound(BAD_SOUND)
        End If
    End Sub

    Private Sub cboKitPart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cboKitPart.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            txtSourceBin.Focus()
        End If
    End Sub

    Private Sub txtNumQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNumQty.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' With the label quantity field shown, Enter moves to it; otherwise Enter on the
            ' quantity saves directly.
            If txtLabelQty.Visible Then
                txtLabelQty.Focus()
                txtLabelQty.SelectAll()
            Else
                btnSave_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level key presses go to the shared handler, which is given this form through
        ' frmBaseInterface.
        CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    Private Sub txtLabelQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelQty.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            ' Enter on the label quantity is the last field in the entry chain and starts the
            ' save.
            btnSave_Click(Nothing, Nothing)
        End If
    End Sub
End Class
