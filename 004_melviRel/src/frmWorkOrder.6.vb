' Drives the work order form: loading a work order, stepping through the materials pick fields,
' laying out the custom fields, saving them, and switching tabs. LookupSalesOrder fills
' dsResultWOItems through oWorkOrder. Table 0 holds the order lines and is bound to the grid and
' to cmbPartNumber; table 1 supplies the serial numbers loaded into aSerialNumber. NextControl
' depends on that binding. Its part step sets bReqSN, bReqLOT and strWorkOrderLineID, and its
' quantity step reads them to choose among a serial, lot or plain quantity save. SaveCustomInfo
' gathers the visible custom text boxes and sends them in one UpdateCustomFields call.
Imports System.Data

Imports System.Collections

Imports System.Resources



Imports OpenNETCF.WindowsCE

Imports Microsoft.VisualBasic



Imports System.Web.Services.Protocols

Imports System.ComponentModel


Imports System.Data.SqlServerCe


Partial Public Class frmWorkOrder
    Inherits Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Advances a scan sequence of part, then bin, then quantity/serial/lot, branching on
    ''' ctlActiveControl. The quantity step picks its save path from bReqSN, bReqLOT and
    ''' strWorkOrderLineID as last set by the part step. If the user reaches txtQtySN without
    ''' passing through the part step, the values from the previous part are used.
    ''' </summary>
    Protected Sub NextControl()
        If ctlActiveControl Is cmbPartNumber Then
            ' With no parts loaded the part step does nothing and focus stays on the combo.
            If cmbPartNumber.Items.Count > 0 Then
                Dim dvWoMats As New DataView
                Dim strRowFind As String
                dvWoMats.Table = Me.dsResultWOItems.Tables(0)
                ' SelectedValue is the WorkOrderLineID because of the ValueMember set in
                ' LookupSalesOrder. A selected value of 42 gives the filter "WorkOrderLineID =
                ' 42".
                strRowFind = "WorkOrderLineID = " & cmbPartNumber.SelectedValue
                dvWoMats.RowFilter = strRowFind
                If dvWoMats.Count = 0 Then
                    ' fore some reason the part is not in this workorder
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("This part number was not found", MsgBoxStyle.Critical)
                Else
                    ' Every matching row overwrites the flags and line ID, so with duplicate line
                    ' IDs the last row wins. The missing PartName message does not stop the loop
                    ' or the focus move below.
                    For Each drv As DataRowView In dvWoMats
                        ' this should never happen but who knows
                        If drv.Row("PartName") Is DBNull.Value Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            MsgBox("This part number was not found", MsgBoxStyle.Critical)

                        End If

                        bReqSN = CBool(drv.Row("RequiresSerialNumber"))
                        ' could be null need to test for DBNull
                        If drv.Row("RequiresLot") Is DBNull.Value Then
                            bReqLOT = False
                        Else
                            bReqLOT = CBool(drv.Row("RequiresLot"))
                        End If
                        strWorkOrderLineID = drv.Row().Item("WorkOrderLineID")

                    Next
                    ' The label shows the mode the quantity field will run in. Priority is SN,
                    ' then LOT, then part scan, then QTY. A line that requires both a serial and a
                    ' lot shows "SN" and is saved as a serial.
                    If bReqSN = True Then
                        lblSN.Text = "SN"
                    ElseIf bReqLOT = True Then
                        lblSN.Text = "LOT"
                    ElseIf Settings("PICK_ITEM_WITH_PART_SCAN") = "true" Then
                        lblSN.Text = "PN"
                    Else
                        lblSN.Text = "QTY"
                    End If

                    txtBin.Focus()
                    Me.txtBin.SelectAll()
                End If
            End If
        ElseIf ctlActiveControl Is txtBin Then
            ' Moving from bin to quantity does no validation; the bin is checked only when the
            ' quantity is entered.
            txtQtySN.Focus()
        ElseIf ctlActiveControl Is txtQtySN Then
            ' When the lot box is visible, entering a quantity only moves focus and saves nothing.
            If Me.txtLot.Visible Then
                txtLot.Focus()
            ElseIf Not BinTextBox.PreValidateBin(txtBin) Then
                SystemUtil.PlaySound(BAD_SOUND)
                Me.SetMessage("Error - Check Bin", MessageColor.Bad_RED)
                txtBin.Focus()
                Me.txtBin.SelectAll()
            ElseIf bReqSN = True Then
                ' After a successful serial save the field is cleared and keeps focus, so several
                ' serials can be scanned in a row for the same part and bin.
                If Me.SaveSerialnumber = True Then
                    AddLineItemsSerial(Me.cmbPartNumber.Text, Me.txtBin.Text, Me.txtQtySN.Text)
                    txtQtySN.Text = ""
                    txtQtySN.Focus()
                Else
                    Me.txtQtySN.SelectAll()
                End If
            ElseIf bReqLOT = True Then
                'Need to do a check that the user scanned the correct quantity to pick
                Dim objLotPrompts As melviRel.WELMETEC_WorkOrder.LotPickPrompt
                ' PartID is read from table 0 at the combo's SelectedIndex. This relies on the
                ' combo listing rows in table order, since both are bound to the same table in
                ' LookupSalesOrder.
                objLotPrompts = oWorkOrder.PickLotPrompt(WorkOrderID, CInt(strWorkOrderLineID), CInt(Me.dsResultWOItems.Tables.Item(0).Rows(cmbPartNumber.SelectedIndex).Item("PartID")), txtBin.Text, txtQtySN.Text)
                ' The bin, lot and part errors are checked in that order. Only the first one
                ' present is reported, and focus goes to the field it concerns.
                If Not objLotPrompts.BinError Is Nothing Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    Me.SetMessage(objLotPrompts.BinError, MessageColor.Bad_RED)
                    MsgBox(objLotPrompts.BinError)
                    txtBin.Focus()
                    Me.txtBin.SelectAll()

                ElseIf Not objLotPrompts.LotError Is Nothing Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    Me.SetMessage(objLotPrompts.LotError, MessageColor.Bad_RED)
                    MsgBox(objLotPrompts.LotError)
                    txtQtySN.Focus()
                    Me.txtQtySN.SelectAll()

                ElseIf Not objLotPrompts.PartError Is Nothing Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    Me.SetMessage(objLotPrompts.PartError, MessageColor.Bad_RED)
                    MsgBox(objLotPrompts.PartError)
                    cmbPartNumber.Focus()
                Else
                    Dim skipScreen As Boolean = False
                    ' Each warning prompt is shown in turn even after an earlier one was
                    ' cancelled. Any Cancel exits before the lot dialog, leaving the quantity text
                    ' and focus as they were.
                    If Not objLotPrompts.ErrorPrompt1 Is Nothing Then
                        If MsgBox(objLotPrompts.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            Me.SetMessage(objLotPrompts.ErrorPrompt1, MessageColor.Bad_RED)
                            'return to begining
                            skipScreen = True
                        End If
                    End If
                    If Not objLotPrompts.ErrorPrompt2 Is Nothing Then
                        If MsgBox(objLotPrompts.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            Me.SetMessage(objLotPrompts.ErrorPrompt2, MessageColor.Bad_RED)
                            'return to begining
                            skipScreen = True
                        End If
                    End If
                    If Not objLotPrompts.ErrorPrompt3 Is Nothing Then
                        If MsgBox(objLotPrompts.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                            SystemUtil.PlaySound(BAD_SOUND)
                            Me.SetMessage(objLotPrompts.ErrorPrompt3, MessageColor.Bad_RED)
                            'return to begining
                            skipScreen = True
                        End If
                    End If
                    If skipScreen = True Then
                        Exit Sub
                    End If

                    Dim fPickOrderLotInfo As frmPickOrderLotInfo

                    fPickOrderLotInfo = New frmPickOrderLotInfo(objLotPrompts, Me.txtQtySN.Text, WorkOrderID, CInt(strWorkOrderLineID), CInt(Me.dsResultWOItems.Tables.Item(0).Rows(cmbPartNumber.SelectedIndex).Item("PartID")), txtBin.Text)
                    ' Settings values are compared with the exact lowercase string "true"; any
                    ' other value, including "True", counts as off.
                    If Settings("INVENTORY_REQUIRE_LOCATION") = "true" Then
                        fPickOrderLotInfo.FromLocationID = ClientLocationID
                    End If

                    ' The result is read before Dispose, because a dialog shown with ShowDialog is
                    ' hidden, not destroyed, when it closes.
                    Dim result As DialogResult = fPickOrderLotInfo.ShowDialog
                    fPickOrderLotInfo.Dispose()
                    If result = DialogResult.OK Then
                        SetMessage("SAVED...", MessageColor.Good_GREEN)
                    ElseIf result = DialogResult.Retry Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Select another lot?", MessageColor.Bad_RED)
                        txtQtySN.Text = ""
                        txtQtySN.Focus()
                        ' stay at this pl field so the user can select another lot
                        Exit Sub
                    ElseIf result = DialogResult.Abort Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Please Select Best Lot", MessageColor.Bad_RED)
                        txtQtySN.Text = ""
                        txtQtySN.Focus()
                        ' stay at this pl field so the user can select another lot
                        Exit Sub
                    Else
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Canceled - not saved", MessageColor.Bad_RED)
                    End If
                    ' OK, Cancel and any other dialog result end here. The quantity field is
                    ' cleared, and focus optionally returns to the part combo for the next pick.
                    txtQtySN.Text = ""
                    txtQtySN.Focus()
                    If Settings("BACK_TO_PART_ON_QTY_SCAN") = "true" Then
                        cmbPartNumber.Focus()
                    End If
                End If
            Else
                ' no lot or SN required, save the Part QTY
                If Settings("PICK_ITEM_WITH_PART_SCAN") = "true" Then
                    ' In part-scan mode the quantity field holds a scanned part code rather than a
                    ' number. A mismatch clears it and stops before any save.
                    If cmbPartNumber.VerifyScan(txtQtySN.Text) = False Then
                        Cursor.Current = Cursors.Default
                        SystemUtil.PlaySound(BAD_SOUND)
                        SetMessage("Incorrect Part Scan", MessageColor.Bad_RED)
                        txtQtySN.Text = ""
                        txtQtySN.Focus()
                        Exit Sub
                    End If

                    ' A verified part scan counts as one unit, so "1" is what SavePartQTY and
                    ' AddLineItemsQty see.
                    Me.txtQtySN.Text = "1"
                End If

                ' On failure the text is selected so it can be overwritten. On success the field
                ' is cleared, matching the serial path.
                If SavePartQTY() = True Then
                    AddLineItemsQty(Me.txtQtySN.Text, Me.cmbPartNumber.Text, Me.txtBin.Text)
                    txtQtySN.Text = ""
                    txtQtySN.Focus()
                    If Settings("BACK_TO_PART_ON_QTY_SCAN") = "true" Then
                        cmbPartNumber.Focus()
                    End If
                Else
                    Me.txtQtySN.SelectAll()
                End If

                ' In part-scan mode the field is cleared whether or not the save worked, so the
                ' placeholder "1" never stays on screen.
                If Settings("PICK_ITEM_WITH_PART_SCAN") = "true" Then
                    Me.txtQtySN.Text = ""
                End If
            End If
        ElseIf ctlActiveControl Is txtLot Then
            ''not sure what, if anything should happen here.
            ''this should have already been handled by the SN control logic
        End If
    End Sub

#Region "Custom Labler & Validation"


    ''' <summary>
    ''' Lays out one label/text box pair at the running vertical offset iCrtlStart. The label goes
    ''' at the offset, the box 16 below, and the offset then grows by 40. Starting at 0, the first
    ''' enabled pair sits at 0/16 and the next at 40/56. Disabled pairs are hidden and take no
    ''' space, so the visible ones stack without gaps.
    ''' </summary>
    Private Sub CustomCtrlLoader(ByVal Enabled As Boolean, ByVal Required As Boolean, ByVal Description As Object, ByVal DefaultDescription As String, ByVal Value As Object, ByRef iCrtlStart As Integer, ByRef lblInput As Label, ByRef txtInput As TextBox)
        Dim cLabel As Label = lblInput
        Dim cText As TextBox = txtInput

        If Enabled = True Then
            If Description IsNot DBNull.Value Then
                ' Required fields get a leading "*". The default description is used when
                ' Description is DBNull, and it never gets the asterisk even if Required is True.
                If Required Then
                    cLabel.Text = "*" & Description.ToString()
                Else
                    cLabel.Text = Description.ToString()
                End If
            Else
                cLabel.Text = DefaultDescription
            End If

            ' A DBNull value leaves whatever text the box already holds.
            If Value IsNot DBNull.Value Then
                cText.Text = Value.ToString()
            End If

            cLabel.Visible = True
            cLabel.Top = iCrtlStart
            cText.Visible = True
            cText.Top = iCrtlStart + 16
            iCrtlStart += 40

        Else
            cLabel.Visible = False
            cText.Visible = False
        End If
    End Sub

#End Region

#Region "Handler Functions"
    ''' <summary>
    ''' Loads the work order named by WorkOrderName. It returns True after binding the grid and part
    ''' combo and filling aSerialNumber. It returns False when the order has no lines or the call
    ''' throws.
    ''' </summary>
    Protected Function LookupSalesOrder() As Boolean
        Cursor.Current = Cursors.WaitCursor
        Try
            dsResultWOItems = Me.oWorkOrder.WorkOrderDocument(WorkOrderName)
            ' dsResultWOItems has already been replaced at this point. The grid and combo keep
            ' whatever they were bound to before.
            If dsResultWOItems.Tables(0).Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                TabControl1.Enabled = True
                Cursor.Current = Cursors.Default
                Return False
            End If
            dgWorkOrderLines.DataSource = dsResultWOItems.Tables(0)
            ' The grid's table style applies only when its MappingName equals the bound table's
            ' name.
            dgWorkOrderLines.TableStyles(0).MappingName = dsResultWOItems.Tables(0).TableName
            ' DisplayMember and ValueMember are set before DataSource, so once bound the combo
            ' shows part names and its SelectedValue yields the WorkOrderLineID that NextControl
            ' filters on.
            cmbPartNumber.DisplayMember = "PartName"
            cmbPartNumber.ValueMember = "WorkOrderLineID"
            cmbPartNumber.DataSource = dsResultWOItems.Tables(0)
            Dim iRequiredTotalSerialTotal As Integer = 0

            For Each orow As DataRow In dsResultWOItems.Tables(0).Rows()
                ' The summed QTY only sets the list's starting capacity, not a limit. Lines with
                ' QTY 3 and 5 give a capacity of 8.
                iRequiredTotalSerialTotal += orow.Item("QTY")
            Next

            Me.aSerialNumber = New ArrayList(iRequiredTotalSerialTotal)

            For Each sRow As DataRow In dsResultWOItems.Tables(1).Rows()
                'If the serial Number is "null" we get into problems.
                If sRow.Item("SerialNumber") IsNot DBNull.Value Then
                    ' Serials are stored uppercased with trailing spaces removed, and null serials
                    ' are skipped. Any comparison against aSerialNumber needs the same
                    ' normalization to match.
                    Me.aSerialNumber.Add("" & sRow.Item("SerialNumber").ToString().ToUpper().TrimEnd)
                End If
            Next

            TabControl1.Enabled = True
            Cursor.Current = Cursors.Default
            Return True
        Catch ex As Exception
            ' On an exception the message is shown and False returned; TabControl1 is not
            ' re-enabled on this path.
            Cursor.Current = Cursors.Default
            MsgBox(ex.Message)
            Return False
        End Try
    End Function

    Private Sub btnLoadWO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLoadWO.Click
        Dim ofrmWorkOrderSearch As frmWorkOrderSearch
        Cursor.Current = Cursors.WaitCursor
        ofrmWorkOrderSearch = New frmWorkOrderSearch
        ' frmCaller gives the search dialog a reference back to this form. The wait cursor set
        ' above is not reset here.
        ofrmWorkOrderSearch.frmCaller = Me
        ofrmWorkOrderSearch.ShowDialog()
    End Sub
#End Region

    ''' <summary>
    ''' Builds a name-to-value table from the visible custom boxes. A visible box left empty sends
    ''' Nothing, and hidden boxes are not sent at all. Numeric fields are checked with IsNumeric but
    ''' still sent as text, and the first non-numeric one aborts before oWorkOrder is called. It
    ''' returns True only when UpdateCustomFields reports no error.
    ''' </summary>
    Private Function SaveCustomInfo(Optional ByVal bPlayTones As Boolean = True) As Boolean
        Dim uValues As New Hashtable
        Dim sCustomFields() As String
        Dim oCustomValues() As Object

        Dim strErrorString As String

        If txtCustom1.Visible Then
            If txtCustom1.Text.Length > 0 Then
                uValues.Add("Custom1", txtCustom1.Text)
            Else
                uValues.Add("Custom1", Nothing)
            End If
        End If


        If txtCustom2.Visible Then
            If txtCustom2.Text.Length > 0 Then
                uValues.Add("Custom2", txtCustom2.Text)
            Else
                uValues.Add("Custom2", Nothing)
            End If
        End If

        If txtCustom3.Visible Then
            If txtCustom3.Text.Length > 0 Then
                uValues.Add("Custom3", txtCustom3.Text)
            Else
                uValues.Add("Custom3", Nothing)
            End If
        End If

        If txtCustom4.Visible Then
            If txtCustom4.Text.Length > 0 Then
                uValues.Add("Custom4", txtCustom4.Text)
            Else
                uValues.Add("Custom4", Nothing)
            End If
        End If

        If txtCustom5.Visible Then
            If txtCustom5.Text.Length > 0 Then
                uValues.Add("Custom5", txtCustom5.Text)
            Else
                uValues.Add("Custom5", Nothing)
            End If
        End If

        If txtCustom6.Visible Then
            If txtCustom6.Text.Length > 0 Then
                uValues.Add("Custom6", txtCustom6.Text)
            Else
                uValues.Add("Custom6", Nothing)
            End If
        End If

        If txtCustom7.Visible Then
            If txtCustom7.Text.Length > 0 Then
                uValues.Add("Custom7", txtCustom7.Text)
            Else
                uValues.Add("Custom7", Nothing)
            End If
        End If

        If txtCustom8.Visible Then
            If txtCustom8.Text.Length > 0 Then
                uValues.Add("Custom8", txtCustom8.Text)
            Else
                uValues.Add("Custom8", Nothing)
            End If
        End If

        If txtCustom9.Visible Then
            If txtCustom9.Text.Length > 0 Then
                uValues.Add("Custom9", txtCustom9.Text)
            Else
                uValues.Add("Custom9", Nothing)
            End If
        End If
        If txtCustom10.Visible Then
            If txtCustom10.Text.Length > 0 Then
                uValues.Add("Custom10", txtCustom10.Text)
            Else
                uValues.Add("Custom10", Nothing)
            End If
        End If

        If txtCustom11.Visible Then
            If txtCustom11.Text.Length > 0 Then
                uValues.Add("Custom11", txtCustom11.Text)
            Else
                uValues.Add("Custom11", Nothing)
            End If
        End If

        If txtCustom12.Visible Then
            If txtCustom12.Text.Length > 0 Then
                uValues.Add("Custom12", txtCustom12.Text)
            Else
                uValues.Add("Custom12", Nothing)
            End If
        End If

        If txtCustom13.Visible Then
            If txtCustom13.Text.Length > 0 Then
                uValues.Add("Custom13", txtCustom13.Text)
            Else
                uValues.Add("Custom13", Nothing)
            End If
        End If

        If txtCustom14.Visible Then
            If txtCustom14.Text.Length > 0 Then
                uValues.Add("Custom14", txtCustom14.Text)
            Else
                uValues.Add("Custom14", Nothing)
            End If
        End If
        If txtCustom15.Visible Then
            If txtCustom15.Text.Length > 0 Then
                uValues.Add("Custom15", txtCustom15.Text)
            Else
                uValues.Add("Custom15", Nothing)
            End If
        End If

        If txtCustom16.Visible Then
            If txtCustom16.Text.Length > 0 Then
                uValues.Add("Custom16", txtCustom16.Text)
            Else
                uValues.Add("Custom16", Nothing)
            End If
        End If

        If txtCustom17.Visible Then
            If txtCustom17.Text.Length > 0 Then
                uValues.Add("Custom17", txtCustom17.Text)
            Else
                uValues.Add("Custom17", Nothing)
            End If
        End If

        If txtCustom18.Visible Then
            If txtCustom18.Text.Length > 0 Then
                uValues.Add("Custom18", txtCustom18.Text)
            Else
                uValues.Add("Custom18", Nothing)
            End If
        End If

        If txtCustom19.Visible Then
            If txtCustom19.Text.Length > 0 Then
                uValues.Add("Custom19", txtCustom19.Text)
            Else
                uValues.Add("Custom19", Nothing)
            End If
        End If

        If txtCustom20.Visible Then
            If txtCustom20.Text.Length > 0 Then
                uValues.Add("Custom20", txtCustom20.Text)
            Else
                uValues.Add("Custom20", Nothing)
            End If
        End If


        If txtCustomNumber1.Visible Then
            If txtCustomNumber1.Text.Length > 0 Then
                If IsNumeric(txtCustomNumber1.Text) Then
                    uValues.Add("CustomNumber1", txtCustomNumber1.Text)
                Else
                    MsgBox(lblCustomNumber1.Text & " must be a number! Save Aborted.")
                    Return False
                End If
            Else
                uValues.Add("CustomNumber1", Nothing)
            End If
        End If

        If txtCustomNumber2.Visible Then
            If txtCustomNumber2.Text.Length > 0 Then
                If IsNumeric(txtCustomNumber2.Text) Then
                    uValues.Add("CustomNumber2", txtCustomNumber2.Text)
                Else
                    MsgBox(lblCustomNumber2.Text & " must be a number! Save Aborted.")
                    Return False
                End If
            Else
                uValues.Add("CustomNumber2", Nothing)
            End If
        End If

        If txtCustomNumber3.Visible Then
            If txtCustomNumber3.Text.Length > 0 Then
                If IsNumeric(txtCustomNumber3.Text) Then
                    uValues.Add("CustomNumber3", txtCustomNumber3.Text)
                Else
                    MsgBox(lblCustomNumber3.Text & " must be a number! Save Aborted.")
                    Return False
                End If
            Else
                uValues.Add("CustomNumber3", Nothing)
            End If
        End If

        If txtCustomNumber4.Visible Then
            If txtCustomNumber4.Text.Length > 0 Then
                If IsNumeric(txtCustomNumber4.Text) Then
                    uValues.Add("CustomNumber4", txtCustomNumber4.Text)
                Else
                    MsgBox(lblCustomNumber4.Text & " must be a number! Save Aborted.")
                    Return False
                End If
            Else
                uValues.Add("CustomNumber4", Nothing)
            End If
        End If


        ' If no custom box is visible, the count is 0 and both arrays become empty, but
        ' UpdateCustomFields is still called.
        ReDim sCustomFields(uValues.Count - 1)
        ReDim oCustomValues(uValues.Count - 1)

        Dim iCIndex As Integer = 0
        Dim bClosed As Boolean = False

        ' Hashtable key order is unspecified. Names and values stay paired because both arrays are
        ' filled in the same pass with the same index.
        For Each key As String In uValues.Keys
            sCustomFields(iCIndex) = key
            oCustomValues(iCIndex) = uValues.Item(key)
            iCIndex += 1
        Next

        ' The closed flag comes from the status dropdown when it has a selection, else from
        ' iCurrentWorkOrderStatusID when that is 0 or more, else it stays False.
        If ddStatus.SelectedValue IsNot Nothing Then
            bClosed = Me.oWorkOrder.StatusIsClosed(ddStatus.SelectedValue)
        ElseIf iCurrentWorkOrderStatusID >= 0 Then
            bClosed = Me.oWorkOrder.StatusIsClosed(iCurrentWorkOrderStatusID)
        End If

        strErrorString = oWorkOrder.UpdateCustomFields(WorkOrderID, bClosed, sCustomFields, oCustomValues)
        ' Any non-empty error string fails the save, and no tone is played.
        If Not strErrorString Is Nothing AndAlso strErrorString.Length > 0 Then
            MsgBox("Error Saving Custom Fields. " & strErrorString)
            Return False
        End If
        ' Callers can pass False to save silently; a failure never plays this tone.
        If bPlayTones = True Then
            SystemUtil.PlaySound(GOOD_SOUND)
        End If

        Return True
    End Function

#Region "Tabcontrol Handling"

    ''' <summary>
    ''' Focuses the first input of the newly selected tab and shows btnLoadWO only on the main tab.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Dim iTabIndex As Integer = TabControl1.SelectedIndex
        If iTabIndex = TabControl1.TabPages.IndexOf(tpMain) Then
            ddStatus.Focus()
            btnLoadWO.Visible = True
        ElseIf iTabIndex = TabControl1.TabPages.IndexOf(tpClient) Then
            btnLoadWO.Visible = False
        ElseIf iTabIndex = TabControl1.TabPages.IndexOf(tpMaterials) Then
            cmbPartNumber.Focus()
            btnLoadWO.Visible = False
        ElseIf iTabIndex = TabControl1.TabPages.IndexOf(tpCustom) Then
            txtCustom1.Focus()
            txtCustom1.SelectAll()
            ' Focus cannot land on a hidden box, so when the first custom field is unused
            ' advancefocus moves on to the next control.
            If txtCustom1.Visible = False Then
                advancefocus()
            End If
            btnLoadWO.Visible = False
        ElseIf iTabIndex = TabControl1.TabPages.IndexOf(tpLabor) Then
            txtHours.Focus()
            txtHours.SelectAll()
            btnLoadWO.Visible = False
        End If
    End Sub
#End Region

    Private Sub btnViewAllTaskNotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnViewAllTaskNotes.Click
        ' Opens the notes dialog in task-type mode with the current task notes text and this form
        ' as its owner.
        Dim ofrmWorkOrderNotes As New frmWorkOrderNotes(True, Me.lblTaskNotes.Text, Me, frmWorkOrderNotes.Usage.WorkOrderTypeNotes)
        ofrmWorkOrderNotes.ShowDialog()

    End Sub

End Class
