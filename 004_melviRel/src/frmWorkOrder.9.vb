' Drives the work-order picking screen: keyboard navigation through the custom-info fields,
' choosing a work-order line, and recording picks against it. Choosing a line in cmbPartNumber
' sets the shared fields strPartID, bReqSN, bReqLOT and strWorkOrderLineID, and sets lblSN to SN,
' LOT, PN or QTY. Its TextChanged handler then turns the unit-of-measure button on or off.
' SaveSerialnumber and SavePartQTY read the selected line again from dsResultWOItems and send the
' pick to oWorkOrder, with behaviour switched by string settings compared to lowercase "true".
' SaveSerialnumber records each saved serial in aSerialNumber. The AddLineItems helpers append
' markup to strLineItems, and other handlers record labor hours, process notes and extra
' work-order lines.
Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Enter moves to the fourth custom number if it is shown, otherwise to the save button.
    ''' </summary>
    Private Sub txtCustomNumber3_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomNumber3.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Select Case True runs the first Case whose expression is True, so the order of the
            ' Cases sets which control wins.
            Select Case True
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    btnSaveInfo.Focus()
            End Select
            ' Setting Handled stops the text box from processing the Enter character itself.
            e.Handled = True
        End If

    End Sub

    Private Sub txtCustomNumber4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomNumber4.GotFocus
        ' Passes the span from the caption's top to the box's bottom, so MoveOnFocus gets label
        ' and field together as one region.
        MoveOnFocus(lblCustomNumber4.Top, txtCustomNumber4.Bottom)
    End Sub

    Private Sub txtCustomNumber4_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomNumber4.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            btnSaveInfo.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub btnSaveInfo_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSaveInfo.GotFocus
        MoveOnFocus(btnSaveInfo.Top, btnSaveInfo.Bottom)
    End Sub

    Private Sub btnSaveInfo_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnSaveInfo.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter while the button has focus saves straight away, with True passed to
            ' SaveCustomInfo.
            SaveCustomInfo(True)
            e.Handled = True
        End If
    End Sub


    Private Sub cmbPartNumber_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbPartNumber.SelectedIndexChanged
        Dim dv As New DataView
        dv.Table = dsResultWOItems.Tables(0)
        ' Limits the loaded work-order lines to those whose WorkOrderLineID equals the combo's
        ' selected value; an empty view means that ID is not in the current result set.
        dv.RowFilter = "WorkOrderLineID = " & cmbPartNumber.SelectedValue
        If dv.Count = 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("This part number was not found", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
        Else
            ' If several rows match, each pass overwrites the shared fields, so the last row's
            ' values are the ones kept.
            For Each drv As DataRowView In dv
                ' The description appears only when the setting is exactly "true"; a null or
                ' whitespace-only description shows the placeholder instead.
                If Settings.Item("SHOW_ORD_PICK_DESC") = "true" Then
                    If drv.Row("PartDescription") Is DBNull.Value Then
                        lblMessage.Text = "(no description)"
                    Else
                        If drv.Row("PartDescription").ToString.Trim = "" Then
                            lblMessage.Text = "(no description)"
                        Else
                            lblMessage.Text = drv.Row("PartDescription").ToString
                        End If
                    End If
                    lblMessage.ForeColor = Color.Black
                End If

                ' Only part name will come from RF - the part barcode is not unique...
                If drv.Row("PartName") Is DBNull.Value Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("This part number was not found", MsgBoxStyle.Critical + MsgBoxStyle.OkOnly)
                    'None of these should ever happen.  All items should come from work order
                End If
                ' After the missing-name warning the loop keeps going and still reads PartID and
                ' the flags from the same row.
                strPartID = drv.Row("PartID")
                bReqSN = drv.Row("RequiresSerialNumber")

                ' A null RequiresLot counts as not lot-tracked.
                If drv.Row("RequiresLot") Is DBNull.Value Then
                    bReqLOT = False
                Else
                    bReqLOT = drv.Row("RequiresLot")
                End If

                strWorkOrderLineID = drv.Row("WorkOrderLineID")

            Next
            'these aren't unique because we'll be displaying work order line items - not root items like receiving
            'For now, there won't be a wh location barcde...
            If bReqSN = True Then
                ' Order of precedence: serial, then lot, then part-number scan, then QTY. A part
                ' that needs both a serial and a lot shows "SN". Changing this text fires
                ' lblSN_TextChanged, which turns on the UoM button only for QTY.
                lblSN.Text = "SN"
            Else
                If bReqLOT = True Then
                    lblSN.Text = "LOT"
                Else
                    If Settings.Item("PICK_ITEM_WITH_PART_SCAN") = "true" Then
                        lblSN.Text = "PN"
                    Else
                        lblSN.Text = "QTY"
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub picLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Dim frmLookup As New frmLookupItem(False)
        ' strPartID holds whatever the most recent line selection stored, or its earlier value if
        ' no selection has run yet.
        frmLookup.partID = strPartID
        frmLookup.ctlReturnFocus = txtBin
        ' Show, not ShowDialog, so this handler returns at once while the lookup form stays open.
        frmLookup.Show()

    End Sub

    Private Sub txtPartNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPartNumber.GotFocus
        ' Records the combo in ctlActiveControl. The next three GotFocus handlers do the same for
        ' their own fields, so the field that last got focus is always the one recorded.
        ctlActiveControl = cmbPartNumber
    End Sub

    Private Sub txtSerialNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtySN.GotFocus
        ctlActiveControl = txtQtySN
    End Sub
    Private Sub txtWHSLocation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtBin.GotFocus
        ctlActiveControl = txtBin
    End Sub

    Private Sub txtLot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLot.GotFocus
        ctlActiveControl = txtLot
    End Sub

    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage
        ' Any colour other than Good_GREEN shows in red.
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
        Else
            lblMessage.ForeColor = LabelColor.RED
        End If
    End Sub

    Private Function SaveSerialnumber() As Boolean

        Dim dLocationID As Double
        Dim dRowPartID As Double
        Dim dWorkOrderLineID As Double
        Try

            Dim wsShipping As WELMETEC_Shipping.shipping = WS.Shipping()
            ' The server first checks that the serial belongs to the part; only then is the local
            ' duplicate list consulted.
            If Not wsShipping.isSerialNumberOfPart(txtQtySN.Text, strPartID) Then
                MsgBox("This serial number does not exist.", MsgBoxStyle.Information)
                SaveSerialnumber = False
                txtQtySN.SelectAll()
                txtQtySN.Focus()
                Exit Function
            End If
            ' Only unique serials in a WO!
            If aSerialNumber.Contains(txtQtySN.Text.ToUpper.TrimEnd) Then
                MsgBox("This serial number has already been scanned in.", MsgBoxStyle.Information)
                txtQtySN.SelectAll()
                txtQtySN.Focus()
                Return False
            End If
            Cursor.Current = Cursors.WaitCursor
            Dim dv As New DataView
            dv.Table = dsResultWOItems.Tables(0)
            dv.RowFilter = "WorkOrderLineID = " & cmbPartNumber.SelectedValue
            ' The same last-row-wins read as in the selection handler. Here WorkOrderID comes from
            ' the form, not from the row.
            For Each drv As DataRowView In dv
                dRowPartID = drv.Row("PartID")
                dLocationID = drv.Row("LocationID")
                dWorkOrderLineID = drv.Row("WorkOrderLineID")
            Next
            ' When overpicking is blocked, a False result is reported as "Over Pick" and the
            ' function returns early with the field reselected.
            If Settings.Item("PREVENT_OVERPICK") = "true" Then
                ' The username is taken from the first row of the active-user table; an empty
                ' table would throw, and the Catch below would handle it.
                SaveSerialnumber = oWorkOrder.PickSerialNumberNoOverpick(dRowPartID, txtQtySN.Text, dLocationID, WorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
                If Not SaveSerialnumber Then
                    txtQtySN.SelectAll()
                    txtQtySN.Focus()
                    SetMessage("Over Pick", MessageColor.Bad_RED)
                    SystemUtil.PlaySound(BAD_SOUND)
                    Cursor.Current = Cursors.Default
                    Return False
                End If
            Else
                ' This path has no early exit: whatever PickSerialNumber returns, control goes on
                ' to the success feedback and that value becomes the result.
                SaveSerialnumber = oWorkOrder.PickSerialNumber(dRowPartID, txtQtySN.Text, dLocationID, WorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
            End If


            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(GOOD_SOUND)
            SetMessage("Saved...", MessageColor.Good_GREEN)
            ' Stored in the same upper-case, trimmed form the duplicate check uses.
            aSerialNumber.Add(txtQtySN.Text.ToUpper.TrimEnd)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            ' Inside a Catch block, Err.Number and Err.Description describe the exception just
            ' caught.
            MsgBox(Err.Number & "=" & Err.Description)
            SetMessage(Err.Description, MessageColor.Bad_RED)
            Return False
        End Try
    End Function


    ''' <summary>
    ''' Saves a quantity pick for the selected line. The text is cleaned and checked as numeric
    ''' before any server call, and one of four oWorkOrder methods is chosen from two settings.
    ''' </summary>
    Private Function SavePartQTY() As Boolean
        Dim dPartID As Double
        Dim dLocationID As Double
        Dim dWorkOrderID As Double
        Dim dWorkOrderLineID As Double

        ' Replace removes the whole configured substring, not each character one by one. For
        ' example, with "ab" configured, "1ab2" becomes "12" but "1a2" is left as it is.
        If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
            txtQtySN.Text = txtQtySN.Text.Replace(Common.qtyCharsRemove, String.Empty)
        End If

        ' Anything IsNumeric accepts, such as "2.5" or "-3", goes on to the server unchanged as
        ' text.
        If Not IsNumeric(txtQtySN.Text) Then
            SystemUtil.PlaySound(BAD_SOUND)
            SetMessage("QTY Must be a number.", MessageColor.Bad_RED)
            txtQtySN.SelectAll()
            txtQtySN.Focus()
            Return False
        End If

        Try
            Cursor.Current = Cursors.WaitCursor

            Dim dv As New DataView
            dv.Table = dsResultWOItems.Tables(0)
            dv.RowFilter = "WorkOrderLineID = " & cmbPartNumber.SelectedValue
            For Each drv As DataRowView In dv
                dPartID = drv.Row("PartID")
                dLocationID = drv.Row("LocationID")
                ' Unlike SaveSerialnumber, the work order ID here is read from the selected row.
                dWorkOrderID = drv.Row("WorkOrderID")
                dWorkOrderLineID = drv.Row("WorkOrderLineID")
            Next

            ' Do we require a location?
            If Settings.Item("INVENTORY_REQUIRE_LOCATION") = "true" Then

                ' Two settings select the call. When a location is required, ClientLocationID is
                ' passed along with the upper-cased bin; when overpicking is blocked, the
                ' NoOverpick variant is used and a False result is treated as "Over Pick".
                If Settings.Item("PREVENT_OVERPICK") = "true" Then
                    ' We are at a location and no items will be put into the negative
                    SavePartQTY = oWorkOrder.PickPartNoOverpick2AtLocation(dPartID, txtQtySN.Text, txtBin.Text.ToUpper, ClientLocationID, dWorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
                    If Not SavePartQTY Then
                        txtQtySN.SelectAll()
                        txtQtySN.Focus()
                        SetMessage("Over Pick", MessageColor.Bad_RED)
                        SystemUtil.PlaySound(BAD_SOUND)
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                Else
                    ' As in the serial path, the plain variant's result is returned without being
                    ' checked, after the success feedback.
                    SavePartQTY = oWorkOrder.PickPart2AtLocation(dPartID, txtQtySN.Text, txtBin.Text.ToUpper, ClientLocationID, dWorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
                End If

            Else
                If Settings.Item("PREVENT_OVERPICK") = "true" Then
                    ' no location, no items will be put into the negative
                    SavePartQTY = oWorkOrder.PickPartNoOverpick2(dPartID, txtQtySN.Text, txtBin.Text.ToUpper, dWorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
                    If Not SavePartQTY Then
                        txtQtySN.SelectAll()
                        txtQtySN.Focus()
                        SetMessage("Over Pick", MessageColor.Bad_RED)
                        SystemUtil.PlaySound(BAD_SOUND)
                        Cursor.Current = Cursors.Default
                        Return False
                    End If

                Else
                    ' Passes the bin but no ClientLocationID.
                    SavePartQTY = oWorkOrder.PickPart2(dPartID, txtQtySN.Text, txtBin.Text.ToUpper, dWorkOrderID, dWorkOrderLineID, CStr(dsACTIVE_USER.Tables(0).Rows(0).Item("username")))
                End If
            End If


            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(GOOD_SOUND)
            SetMessage("Saved...", MessageColor.Good_GREEN)
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            SetMessage(Err.Description, MessageColor.Bad_RED)
            Return False
        End Try


    End Function

    ''' <summary>
    ''' Appends one quantity line to strLineItems, tagged with strWorkOrderLineID from the last line
    ''' selection; the values are joined as given.
    ''' </summary>
    Private Sub AddLineItemsQty(ByVal quantity As String, ByVal partName As String, ByVal whName As String)

        strLineItems = strLineItems & "<QTYLine><WorkOrderLineID>" & strWorkOrderLineID _
            & "</WorkOrderLineID><QTY>" & quantity & "</QTY><PartName>" & partName & "</PartName><WH>" & whName & "</WH></QTYLine>"

    End Sub

    Private Sub AddLineItemsLot(ByVal quantity As String, ByVal partName As String, ByVal whName As String, ByVal lot As String)

        ' Same layout as the quantity line, with a Lot element added.
        strLineItems = strLineItems & "<LotLine><WorkOrderLineID>" & strWorkOrderLineID _
            & "</WorkOrderLineID><QTY>" & quantity & "</QTY><PartName>" & partName & "</PartName><WH>" & whName & "</WH><Lot>" & lot & "</Lot></LotLine>"

    End Sub

    Private Sub AddLineItemsSerial(ByVal partName As String, ByVal whName As String, ByVal serial As String)

        ' A serial line always carries a quantity of 1.
        strLineItems = strLineItems & "<SerialLine><WorkOrderLineID>" & strWorkOrderLineID _
            & "</WorkOrderLineID><QTY>1</QTY><PartName>" & partName & "</PartName><WH>" & whName & "</WH><Serial>" & serial & "</Serial></SerialLine>"

    End Sub


    Private Sub txtQtySN_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtySN.KeyPress

        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter in the quantity or serial field, the bin, the combo and the lot field all go
            ' to NextControl, so the steps after each field are decided in one place.
            NextControl()
            e.Handled = True
        End If

    End Sub

    Private Sub txtBin_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBin.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

            NextControl()
            e.Handled = True
        End If
    End Sub


    Private Sub cmbPartNumber_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then

            NextControl()
            e.Handled = True


        End If
    End Sub

    Private Sub txtLot_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLot.KeyPress
        Dim iChar As Integer = 0
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            NextControl()
            e.Handled = True
        End If
    End Sub


    Private Sub picRefresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picRefresh.Click
        ' Refreshing reloads the order data through LookupSalesOrder.
        LookupSalesOrder()
    End Sub

    Private Sub btnSaveItemsToWO_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveItemsToWO.Click
        ' Clicking the save-items button goes down the same NextControl path as pressing Enter in
        ' an entry field.
        NextControl()
    End Sub


    Private Sub btnAddDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDetail.Click
        Dim frmAdd As New frmAddQty
        Dim partName As String

        Dim lineQty As String


        ' The dialog is modal; anything other than an OK result leaves without changes.
        frmAdd.ShowDialog()
        If frmAdd.Result = Windows.Forms.DialogResult.OK Then
            partName = frmAdd.PartName
            lineQty = frmAdd.LineQty
        Else
            Exit Sub
        End If

        ' The numeric check comes first, so an empty quantity shows "Qty Must Be A Number". The
        ' empty-value message appears only for a numeric quantity with an empty part name.
        If Not IsNumeric(lineQty) Then
            MessageBox.Show("Qty Must Be A Number")
        ElseIf Not String.IsNullOrEmpty(partName) AndAlso Not String.IsNullOrEmpty(lineQty) Then
            Dim sResult As String = String.Empty

            sResult = oWorkOrder.AddWorkOrderLine(WorkOrderID, partName, lineQty)

            ' An empty string from AddWorkOrderLine means success, and the lines are reloaded so
            ' the new one shows up in the lists.
            If sResult.Length = 0 Then
                LookupSalesOrder()
            Else
                MessageBox.Show(sResult)
            End If
        Else
            MessageBox.Show("Part Or Qty Cannot Be Empty")
        End If

    End Sub

    Private Sub btnAddProcessNotes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        Dim sMessage As String
        Dim frmNotes As New frmWorkOrderNotes(False, lblInProcessNotes.Text, Me, frmWorkOrderNotes.Usage.WorkOrderProcessNotes)
        If (frmNotes.ShowDialog() = DialogResult.OK) Then
            sMessage = oWorkOrder.UpdateInProcessNotes(WorkOrderID, lblInProcessNotes.Text)
            If Not sMessage Is Nothing AndAlso sMessage.Length > 0 Then
                MsgBox("Error Saving Process Notes. " & sMessage)
            Else
                SystemUtil.PlaySound(GOOD_SOUND)

            End If
        End If
    End Sub

    Private Sub btnAddLabor_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLabor.Click
        If IsNumeric(txtHours.Text) Then
            ' AddLaborHours returns a total that is shown to two decimals; for example, a returned
            ' 3.5 shows as "3.50".
            Dim dHours As Double = oWorkOrder.AddLaborHours(WorkOrderID, txtHours.Text)
            lblHours.Text = dHours.ToString("0.00")
            SystemUtil.PlaySound(GOOD_SOUND)
        Else
            MsgBox("Hours must be specified as a number. Update of labor was aborted.")
        End If

    End Sub

    Private Sub btnHoursMinus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHoursMinus.Click
        If IsNumeric(txtHours.Text) Then
            ' Nothing stops the value going below zero: "0.50" becomes "-0.50".
            txtHours.Text = (CDbl(txtHours.Text) - 1).ToString("0.00")
        Else
            MsgBox("Hours must be specified as a number. Subtraction of labor was aborted.")
        End If

    End Sub

    Private Sub btnHoursPlus_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnHoursPlus.Click
        If IsNumeric(txtHours.Text) Then
            ' For example, "1.5" becomes "2.50".
            txtHours.Text = (CDbl(txtHours.Text) + 1).ToString("0.00")
        Else
            MsgBox("Hours must be specified as a number. Addition of labor was aborted.")
        End If

    End Sub

    ''' <summary>
    ''' After OK, the current text of lblInProcessNotes is saved; the form is passed to the dialog
    ''' as Me. A Nothing or empty message from UpdateInProcessNotes counts as success.
    ''' </summary>
    Private Sub btnAddProcessNotes_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddProcessNotes.Click
        Dim sMessage As String
        Dim frmNotes As New frmWorkOrderNotes(False, lblInProcessNotes.Text, Me, frmWorkOrderNotes.Usage.WorkOrderProcessNotes)
        If (frmNotes.ShowDialog() = DialogResult.OK) Then
            sMessage = oWorkOrder.UpdateInProcessNotes(WorkOrderID, lblInProcessNotes.Text)
            If Not sMessage Is Nothing AndAlso sMessage.Length > 0 Then
                MsgBox("Error Saving Process Notes. " & sMessage)
            Else
                SystemUtil.PlaySound(GOOD_SOUND)
            End If
        End If
    End Sub
    Private Sub lblSN_TextChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles lblSN.TextChanged
        ' A case-insensitive substring test, so "QTY" turns the UoM button on and "SN", "LOT" and
        ' "PN" turn it off.
        If lblSN.Text.ToLower.IndexOf("qty") >= 0 Then
            btnUoM.Enabled = True
        Else
            btnUoM.Enabled = False
        End If
    End Sub
    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        ' The calculator runs modally and its result is read from the shared dUOM_Qty. Only
        ' positive values replace the quantity text.
        Dim frmUoM As New frmUoMCalc(cmbPartNumber.Text, Nothing, -1, frmUoMCalc.UoMActions.WorkOrder)
        frmUoM.ShowDialog()
        If dUOM_Qty > 0 Then
            txtQtySN.Text = dUOM_Qty.ToString
        End If
        ' Resetting to -1 keeps a stale result from filling the field on a later call where the
        ' calculator was cancelled.
        dUOM_Qty = -1
        txtQtySN.Focus()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level key presses are passed to SystemUtil.CallFormKeyDown along with this form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' The DONE_ON_ESCAPE flag decides whether Escape runs the Done menu action or simply
        ' closes the form.
        If SystemUtil.DONE_ON_ESCAPE Then
            Me.menTop_Done()
        Else
            Me.Close()
        End If
    End Sub

    Private Sub txtCustom10_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom10.GotFocus
        MoveOnFocus(lblCustom10.Top, txtCustom10.Bottom)
    End Sub

    Private Sub txtCustom10_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom10.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            ' Enter moves to the first visible field among Custom11 to Custom20, then the four
            ' custom numbers, and otherwise the save button. For example, with 11 to 13 hidden and
            ' 14 shown, focus goes to 14 and its text is selected.
            Select Case True
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If

    End Sub

    Private Sub txtCustom11_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom11.GotFocus
        ' Passes MoveOnFocus the same label-top to box-bottom span as the other custom fields.
        MoveOnFocus(lblCustom11.Top, txtCustom11.Bottom)

    End Sub
End Class
