' Moves a quantity of a part, identified by part number and lot, from one bin to another through
' the warehouse web service. Load reads the settings, resolves a client location when one is
' required, restores the remembered bin names and, in lot-serialized mode, swaps the lot and part
' fields so the lot is scanned first. Enter in each box goes through MoveNext, which walks focus
' toward the To bin and starts ProcessMove from there; ProcessPN builds the field layout for a
' part. ProcessMove validates the input, calls the service, marks each failing field, and on
' success resets the form. The bin boxes write every change to the shared Persistent_BinMove
' values that Load reads back.
Imports melviRel.CoreUtilities

Partial Public Class frmBinMove
    Implements frmBaseInterface
    ''' <summary>
    ''' Warehouse client created once per form instance and used by ProcessMove for every move.
    ''' </summary>
    Private oWSWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()
    ''' <summary>
    ''' bReqSN and bReqLOT choose the layout in ProcessPN and the branch in ProcessMove. ProcessPN
    ''' sets them back to lot mode (lot on, serial off) on every part entry.
    ''' </summary>
    Private bReqSN As Boolean
    Private bReqLOT As Boolean = True
    ''' <summary>
    ''' Stays 0 unless Load resolves a location. It is only used when INVENTORY_REQUIRE_LOCATION is
    ''' on, where it is passed to MoveLot2AtLocation.
    ''' </summary>
    Private ClientLocationID As Int32

    ''' <summary>
    ''' Cached from settings in Load. When a flag is true, that bin's text survives every field
    ''' reset and is restored from the persistent value when the form opens.
    ''' </summary>
    Private BIN_MOVE_KEEP_FROM_BIN As Boolean
    Private BIN_MOVE_KEEP_TO_BIN As Boolean
    ''' <summary>
    ''' In this mode the lot is scanned first, and a service lookup fills in the part, quantity and
    ''' From bin.
    ''' </summary>
    Private LOT_SERIALIZED_MODE As Boolean

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Both bin boxes are converted right after the designer creates them, so the conversion is
        ' in place before the window is formatted or shown.
        UserBinFilter.ConvertTextFieldToBinTextField(txtFromBin)
        UserBinFilter.ConvertTextFieldToBinTextField(txtToBin)

        SystemUtil.PreFormatWindow(Me, menTop)


    End Sub

    Private Sub frmBinMove_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SystemUtil.FormatWindow(Me)

        Me.txtPN.Focus()
        Me.txtPN.SelectAll()

        ' Each setting counts as on only when its text is "true" in any letter case; any other
        ' value counts as off. The location comes from the first row of the active user, and a
        ' DBNull leaves ClientLocationID at 0.
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value Then
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            End If

            ' With no positive location on the user, the client and then the location are asked
            ' for in turn. Cancelling either dialog leaves the ID at 0, so the bin filter is not
            ' enabled and ProcessMove passes 0 as the location.
            If ClientLocationID <= 0 Then
                Dim fdi As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                fdi.ShowDialog()
                If fdi.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim frmdi As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    ' The client picked in the first dialog is handed to the location dialog
                    ' before it is shown.
                    frmdi.ClientID = Convert.ToInt32(fdi.DynamicInputValue)
                    frmdi.ShowDialog()
                    If frmdi.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(frmdi.DynamicInputValue)
                    End If
                    frmdi.Dispose()
                End If
                fdi.Dispose()
            End If
            If ClientLocationID > 0 Then
                UserBinFilter.Enable(ClientLocationID)
            End If
        End If

        ' The child-bin button stays visible only when ALLOW_CHILD_BIN_CREATE is on.
        If Settings("ALLOW_CHILD_BIN_CREATE").ToLower <> "true" Then Me.btnNewBin.Visible = False
        BIN_MOVE_KEEP_FROM_BIN = (Settings("BIN_MOVE_KEEP_FROM_BIN").ToLower = "true")
        BIN_MOVE_KEEP_TO_BIN = (Settings("BIN_MOVE_KEEP_TO_BIN").ToLower = "true")
        LOT_SERIALIZED_MODE = (Settings("LOT_SERIALIZED_MODE").ToLower = "true")

        ' Restoring the text fires TextChanged, which writes the same value back to the persistent
        ' field.
        If BIN_MOVE_KEEP_FROM_BIN Then
            Me.txtFromBin.Text = Persistent_BinMove_FromBinName
        End If
        If BIN_MOVE_KEEP_TO_BIN Then
            Me.txtToBin.Text = Persistent_BinMove_ToBinName
        End If

        ' Swaps the screen positions of the lot and part controls, so the lot takes the part's
        ' slot at the top. The swap happens once per load, and ProcessPN and the reset keep the
        ' swapped layout.
        If LOT_SERIALIZED_MODE Then
            Me.lblLotNumber.Visible = True
            Me.txtLotNumber.Visible = True
            Dim tmpLot_lblX As Int32 = Me.lblLotNumber.Location.X
            Dim tmpLot_lblY As Int32 = Me.lblLotNumber.Location.Y
            Dim tmpLot_txtX As Int32 = Me.txtLotNumber.Location.X
            Dim tmpLot_txtY As Int32 = Me.txtLotNumber.Location.Y

            Me.lblLotNumber.Location = New System.Drawing.Point(Me.lblPN.Location.X, Me.lblPN.Location.Y)
            Me.txtLotNumber.Location = New System.Drawing.Point(Me.txtPN.Location.X, Me.txtPN.Location.Y)
            Me.lblPN.Location = New System.Drawing.Point(tmpLot_lblX, tmpLot_lblY)
            Me.txtPN.Location = New System.Drawing.Point(tmpLot_txtX, tmpLot_txtY)

            ' Focus starts on the lot because in this mode every move starts from a lot lookup.
            Me.txtLotNumber.Focus()
            Me.txtLotNumber.SelectAll()
        End If
    End Sub

    Private Sub txtPN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPN.KeyPress
        ' Enter in the part box runs ProcessPN instead of MoveNext. Setting Handled stops the key
        ' from reaching the text box.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.ProcessPN()
            e.Handled = True
        End If
    End Sub

    Private Sub txtLotNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLotNumber.KeyPress
        ' The lot, quantity and bin boxes all share MoveNext, which decides the next step from
        ' whichever box has focus.
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub txtQtySN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtySN.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub txtFromBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromBin.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.MoveNext()
            e.Handled = True
        End If
    End Sub
    Private Sub txtToBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToBin.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            Me.MoveNext()
            e.Handled = True
        End If
    End Sub

    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Save skips the focus chain and runs the move directly, whatever field has focus.
        Me.ProcessMove()
    End Sub

    Private Sub ProcessPN()

        ' The flags are reset on each part entry, so the lot layout below is the one shown.
        Me.bReqLOT = True
        Me.bReqSN = False

        Dim oWSPART As WELMETEC_Parts.parts = WS.Parts()

        ' A part ID other than -1 means the part is known, and the box is replaced with the name
        ' the service returns for that ID. An unknown entry is left as typed, and the move call
        ' later reports it as a PartError.
        If oWSPART.PartID(Me.txtPN.Text) <> -1 Then
            Me.txtPN.Text = oWSPART.PartName(CInt(oWSPART.PartID(Me.txtPN.Text)))
        End If

        ' Serial layout: the lot and From bin are hidden, and the quantity label becomes "SN:",
        ' which disables the unit-of-measure button through lblQtySN_TextChanged.
        If Me.bReqSN Then
            Me.lblLotNumber.Visible = False
            Me.txtLotNumber.Visible = False
            Me.txtLotNumber.Text = ""
            Me.btnUoM.Visible = False
            Me.lblQtySN.Visible = True
            Me.lblQtySN.Text = "SN:"
            Me.txtQtySN.Visible = True
            Me.txtQtySN.Text = ""
            Me.lblFromBin.Visible = False
            Me.txtFromBin.Visible = False
            If Not Me.BIN_MOVE_KEEP_FROM_BIN Then Me.txtFromBin.Text = ""
            Me.lblToBin.Visible = True
            Me.txtToBin.Visible = True
            If Not Me.BIN_MOVE_KEEP_TO_BIN Then Me.txtToBin.Text = ""
            Me.txtQtySN.Focus()
            Return
        End If

        If Me.bReqLOT Then
            Me.lblLotNumber.Visible = True
            Me.txtLotNumber.Visible = True
            ' In lot-serialized mode the lot text is kept, because MoveNext calls this method
            ' right after a lot lookup and clearing it would erase the scanned lot.
            If Not Me.LOT_SERIALIZED_MODE Then Me.txtLotNumber.Text = ""
            Me.lblQtySN.Visible = True
            Me.lblQtySN.Text = "QTY:"
            Me.txtQtySN.Visible = True
            Me.txtQtySN.Text = ""
            Me.btnUoM.Visible = True
            Me.lblFromBin.Visible = True
            Me.txtFromBin.Visible = True
            If Not Me.BIN_MOVE_KEEP_FROM_BIN Then Me.txtFromBin.Text = ""
            Me.lblToBin.Visible = True
            Me.txtToBin.Visible = True
            If Not Me.BIN_MOVE_KEEP_TO_BIN Then Me.txtToBin.Text = ""
            ' In that mode the lot is already filled in, so focus skips ahead to the quantity.
            If Me.LOT_SERIALIZED_MODE Then
                Me.txtQtySN.Focus()
                Me.txtQtySN.SelectAll()
            Else
                Me.txtLotNumber.Focus()
            End If
            Return
        End If

        ' Layout for a part moved without a lot: only the quantity and both bins are shown.
        Me.lblLotNumber.Visible = False
        Me.txtLotNumber.Visible = False
        Me.txtLotNumber.Text = ""
        Me.lblQtySN.Visible = True
        Me.lblQtySN.Text = "QTY:"
        Me.txtQtySN.Visible = True
        Me.txtQtySN.Text = ""
        Me.btnUoM.Visible = True
        Me.lblFromBin.Visible = True
        Me.txtFromBin.Visible = True
        If Not Me.BIN_MOVE_KEEP_FROM_BIN Then Me.txtFromBin.Text = ""
        Me.lblToBin.Visible = True
        Me.txtToBin.Visible = True
        If Not Me.BIN_MOVE_KEEP_TO_BIN Then Me.txtToBin.Text = ""
        Me.txtQtySN.Focus()


    End Sub

    Private Sub ProcessMove()

        ' The From bin is checked before the To bin, so only the first failing bin gets the
        ' message and focus.
        If BinTextBox.PreValidateBin(Me.txtFromBin) = False Then
            SystemUtil.PlaySound(BAD_SOUND)
            Me.SetMessage("Error - Check From Bin", MessageColor.Bad_RED)
            Me.txtFromBin.Focus()
            Me.txtFromBin.SelectAll()
        ElseIf BinTextBox.PreValidateBin(Me.txtToBin) = False Then
            SystemUtil.PlaySound(BAD_SOUND)
            Me.SetMessage("Error - Check To Bin", MessageColor.Bad_RED)
            Me.txtToBin.Focus()
            Me.txtToBin.SelectAll()
        Else
            ' The wait cursor and DoEvents let the cursor and the cleared status repaint before
            ' the blocking service call. Every exit below sets the cursor back to the default.
            Cursor.Current = Cursors.WaitCursor
            Me.lblStatus.Text = ""
            Application.DoEvents()

            If Not Me.bReqSN Then
                ' Replace removes each whole occurrence of the configured string as one unit, not
                ' each of its characters separately.
                If Common.qtyCharsRemove IsNot Nothing AndAlso Common.qtyCharsRemove.Length > 0 Then
                    txtQtySN.Text = txtQtySN.Text.Replace(Common.qtyCharsRemove, String.Empty)
                End If

                ' The CDbl conversions in the service calls rely on this check having passed. A
                ' failure turns the quantity label red until a later valid attempt turns it black
                ' again.
                If Not IsNumeric(Me.txtQtySN.Text) Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    Me.SetMessage("Qty must be a number.", MessageColor.Bad_RED)
                    Me.lblQtySN.ForeColor = Color.Red
                    Me.txtQtySN.Focus()
                    Me.txtQtySN.SelectAll()
                    Cursor.Current = Cursors.Default
                    Return
                Else : Me.lblQtySN.ForeColor = Color.Black

                End If

            End If

            If Me.bReqSN = True Then
            ElseIf Me.bReqLOT = True Then
                Dim li As New WELMETEC_Warehouse.LotMoveInformation

                li.UserName = CStr(dsACTIVE_USER.Tables(0).Rows(0)("username"))

                Dim lmr As New WELMETEC_Warehouse.LotMoveResult

                Try
                    ' The location setting picks the service overload. An exception shows its
                    ' message and returns with every field left as entered, so the user can retry.
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        lmr = oWSWH.MoveLot2AtLocation(Me.txtPN.Text, Me.txtFromBin.Text, Me.txtToBin.Text, ClientLocationID, Me.txtLotNumber.Text, CDbl(Me.txtQtySN.Text), li)
                    Else
                        lmr = oWSWH.MoveLot2(Me.txtPN.Text, Me.txtFromBin.Text, Me.txtToBin.Text, Me.txtLotNumber.Text, CDbl(Me.txtQtySN.Text), li)
                    End If
                Catch ex As Exception
                    modCommonVariables.MsgBox(ex.Message)
                    Cursor.Current = Cursors.Default
                    Return
                End Try

                ' Each error is appended to the message on its own line and its label turns red.
                ' bFocus gives focus to the first failing field in the order part, lot, quantity,
                ' From bin, To bin. For example, lot and To bin errors give a two-line message,
                ' focus on the lot and both labels red.
                Dim msg As String = "", bFocus As Boolean = False
                If lmr.PartError IsNot Nothing Then
                    msg &= lmr.PartError & vbCrLf
                    Me.lblPN.ForeColor = Color.Red
                    If bFocus = False Then
                        Me.txtPN.Focus()
                        Me.txtPN.SelectAll()
                    End If
                    bFocus = True
                Else : Me.lblPN.ForeColor = Color.Black
                End If

                If lmr.LotError IsNot Nothing Then
                    msg &= lmr.LotError & vbCrLf
                    Me.lblLotNumber.ForeColor = Color.Red
                    If bFocus = False Then
                        Me.txtLotNumber.Focus()
                        Me.txtLotNumber.SelectAll()
                    End If
                    bFocus = True
                Else : Me.lblLotNumber.ForeColor = Color.Black
                End If


                If lmr.QTYError IsNot Nothing Then
                    msg &= lmr.QTYError & vbCrLf
                    Me.lblQtySN.ForeColor = Color.Red
                    If bFocus = False Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                    End If
                    bFocus = True
                Else : Me.lblQtySN.ForeColor = Color.Black
                End If

                If lmr.BinFromError IsNot Nothing Then
                    msg &= lmr.BinFromError & vbCrLf
                    Me.lblFromBin.ForeColor = Color.Red
                    If bFocus = False Then
                        Me.txtFromBin.Focus()
                        Me.txtFromBin.SelectAll()
                    End If
                    bFocus = True
                Else : Me.lblFromBin.ForeColor = Color.Black
                End If

                If lmr.BinToError IsNot Nothing Then
                    msg &= lmr.BinToError & vbCrLf
                    Me.lblToBin.ForeColor = Color.Red
                    If bFocus = False Then
                        Me.txtToBin.Focus()
                        Me.txtToBin.SelectAll()
                    End If
                    bFocus = True
                Else : Me.lblToBin.ForeColor = Color.Black
                End If

                ' OtherError has no field of its own. It only sets bFocus so the message is still
                ' shown and the move is treated as failed.
                If lmr.OtherError IsNot Nothing Then
                    msg &= lmr.OtherError & vbCrLf
                    bFocus = True
                End If

                ' Any error stops here before the reset, so the user's entries stay in place to
                ' correct.
                If bFocus = True Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    Me.SetMessage(msg, MessageColor.Bad_RED)
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                Me.SetMessage(lmr.Info, MessageColor.Good_GREEN)
            End If

            ' Reset after a good move: every field is hidden and cleared, except that bin text is
            ' kept when its keep setting is on. Hidden bins keep their text, and TextChanged has
            ' already stored it.
            Me.lblPN.ForeColor = Color.Black
            Me.txtPN.Text = ""
            Me.lblQtySN.ForeColor = Color.Black
            Me.lblQtySN.Text = "QTY:"
            Me.lblQtySN.Visible = False
            Me.txtQtySN.Text = ""
            Me.txtQtySN.Visible = False
            Me.lblLotNumber.ForeColor = Color.Black
            Me.lblLotNumber.Visible = False
            Me.txtLotNumber.Text = ""
            Me.txtLotNumber.Visible = False
            Me.lblFromBin.ForeColor = Color.Black
            Me.lblFromBin.Visible = False
            Me.txtFromBin.Visible = False
            If Not BIN_MOVE_KEEP_FROM_BIN Then Me.txtFromBin.Text = ""
            Me.lblToBin.ForeColor = Color.Black
            Me.lblToBin.Visible = False
            Me.txtToBin.Visible = False
            If Not BIN_MOVE_KEEP_TO_BIN Then Me.txtToBin.Text = ""
            ' Lot-serialized mode shows the lot again for the next scan; otherwise the next scan
            ' starts at the part.
            If Me.LOT_SERIALIZED_MODE Then
                Me.lblLotNumber.Visible = True
                Me.txtLotNumber.Visible = True
                Me.txtLotNumber.Focus()
            Else
                Me.txtPN.Focus()
            End If
            SystemUtil.PlaySound(GOOD_SOUND)
            Cursor.Current = Cursors.Default
        End If
    End Sub


    ''' <summary>
    ''' The Enter chain runs Lot, then Quantity, then From bin, then To bin, then the move. In the
    ''' serial layout the From bin is hidden, so the quantity jumps straight to the To bin.
    ''' </summary>
    Private Sub MoveNext()
        If Me.txtToBin.Focused = True Then
            Me.ProcessMove()
        ElseIf Me.txtFromBin.Focused = True Then
            Me.txtToBin.Focus()
            Me.txtToBin.SelectAll()
        ElseIf Me.txtQtySN.Focused = True Then

            If Me.txtFromBin.Visible Then
                Me.txtFromBin.Focus()
                Me.txtFromBin.SelectAll()
            Else
                Me.txtToBin.Focus()
                Me.txtToBin.SelectAll()
            End If

        ElseIf Me.txtLotNumber.Focused = True Then
            If Me.LOT_SERIALIZED_MODE Then
                Dim clSerialized As WELMETEC_Warehouse.LotSerializedInformation
                Dim oWSWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()
                ' The service is asked for the part, quantity and bin that belong to the scanned
                ' lot.
                clSerialized = oWSWH.LotSerializedModeGetInformation(Me.txtLotNumber.Text)

                With clSerialized
                    Select Case .result
                        Case WELMETEC_Warehouse.ResultType.Success
                            ' ProcessPN runs before the quantity and From bin are filled in,
                            ' because it clears them when it builds the layout. Focus then jumps
                            ' to the To bin, the only value still needed.
                            Me.txtPN.Text = .PartName
                            Me.ProcessPN()
                            Me.txtQtySN.Text = Convert.ToString(.Qty)
                            Me.txtFromBin.Text = .WHName
                            Me.txtToBin.Focus()
                            Me.txtToBin.SelectAll()

                        ' If the lot is not found or has no stock left, the user is told in a box
                        ' and on the status line, and the lot is selected for a rescan.
                        Case WELMETEC_Warehouse.ResultType.NoInventoryLeft, WELMETEC_Warehouse.ResultType.NotFound
                            SystemUtil.PlaySound(BAD_SOUND)
                            modCommonVariables.MsgBox(.resultMessage)
                            SetMessage(.resultMessage, MessageColor.Bad_RED)
                            Me.txtLotNumber.Focus()
                            Me.txtLotNumber.SelectAll()

                        ' If the lot matches more than one record, the user falls back to entering
                        ' the part, bin and quantity by hand, starting at the part.
                        Case WELMETEC_Warehouse.ResultType.MultipleResults
                            SystemUtil.PlaySound(BAD_SOUND)
                            modCommonVariables.MsgBox(.resultMessage & " You will need to scan the part, bin, and qty.")
                            Me.txtPN.Focus()
                            Me.txtPN.SelectAll()
                    End Select
                End With
            Else
                ' Without lot-serialized mode the lot is only typed in, and the quantity comes
                ' next.
                Me.txtQtySN.Focus()
                Me.txtQtySN.SelectAll()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only Good_GREEN gives green; any other MessageColor shows red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        Me.lblStatus.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            Me.lblStatus.ForeColor = LabelColor.GREEN
        Else
            Me.lblStatus.ForeColor = LabelColor.RED
        End If

    End Sub

    Private Sub btnUoM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        ' The calculator passes its result back through the shared dUOM_Qty. Only a positive value
        ' replaces the quantity, and the value is set to -1 afterwards so a stale result is not
        ' reused the next time.
        Dim frmUoM As New frmUoMCalc(Me.txtPN.Text, Nothing, -1, frmUoMCalc.UoMActions.BinMove)

        frmUoM.ShowDialog()
        If CDec(dUOM_Qty) > CDec(0) Then
            Me.txtQtySN.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        Me.txtQtySN.Focus()
    End Sub


    Private Sub lblQtySN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblQtySN.TextChanged
        ' The button is enabled whenever the label contains "qty" in any letter case. It is
        ' disabled in the serial layout, where the label reads "SN:".
        If Me.lblQtySN.Text.ToLower.IndexOf("qty") >= 0 Then
            Me.btnUoM.Enabled = True
        Else
            Me.btnUoM.Enabled = False
        End If
    End Sub

    Private Sub btnNewBin_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        Dim frm As Form

        ' The child-bin dialog passes the new bin name back through the shared sNewChildBinName.
        ' The name is cleared after use so the next opening does not apply it again.
        frm = New frmCreateChildBin
        frm.ShowDialog()

        If sNewChildBinName.Length > 0 Then
            Me.txtToBin.Text = sNewChildBinName
            sNewChildBinName = ""
        End If

    End Sub

#Region "Form Events"

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses on the form are handed to SystemUtil.CallFormKeyDown. FormEscape, required
        ' by frmBaseInterface, closes the form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region

    Private Sub txtFromBin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtFromBin.TextChanged

        ' Every change is stored, including changes made in code and clearing the box, so an
        ' emptied bin is remembered as empty for the next opening.
        Persistent_BinMove_FromBinName = Me.txtFromBin.Text

    End Sub

    Private Sub txtToBin_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtToBin.TextChanged

        Persistent_BinMove_ToBinName = Me.txtToBin.Text

    End Sub


End Class
