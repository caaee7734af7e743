' Handles the pick-order screen's actions: printing pick and carton labels, adding order lines,
' managing cartons, showing the bin panel and pick list, and checking the lot-serialized mode.
' Most actions read the loaded document from the first row of dsResult, and they do nothing or
' show a message when it has no rows. The carton methods share cmbActiveCarton. LoadCartonList
' binds it to the carton table, and carton creation and printing then read that binding. ShowBins
' and HideBins switch the bin panel and the Add Carton, UoM and Save buttons in opposite
' directions, and they move the serial-number controls between two positions.
Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click

        ' Printing needs a loaded document, because the label parameter is the DocumentID from the
        ' first row of the first table.
        If Not (dsResult Is Nothing) AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then

            Try
                Dim newPrint As New cPrint(SystemConstants.PrinterIP)

                Dim labelToPrint As String = newPrint.GenericParameterTemplate("PickLabel", _
                                            "DocumentID", CStr(dsResult.Tables(0).Rows(0).Item("DocumentID")))

                ' The fourth argument is False when the PICKDOC_HIDE_QTY_LABELS_FIELD setting
                ' reads "true" in any letter case (for example "True"), and True for any other
                ' value.
                newPrint.PrintLabel(newPrint.PORT_PRINT_ADDRESS, labelToPrint, cPrint.PrinterType.PORTABLE, _
                                    Not Settings("PICKDOC_HIDE_QTY_LABELS_FIELD").ToLower = "true", -1, "Label QTY")
            Catch ex As Exception
                ' Print failures go back to the caller rather than being shown here.
                Throw ex
            End Try

        Else
            MsgBox("No document loaded. Print Canceled", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
        End If
    End Sub

    Private Sub picInfo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        ' Looks up the document header for the typed order number and lists every column of its
        ' first row as text.
        Dim dsLookup As DataSet = oCustom.Lookup(New String() {"@DocNumber"}, _
                                New String() {txtORD.Text}, _
                                "sp_Lookup_DocumentHeader", Nothing)

        Dim temp As New frmLookupResult

        temp.TextWrap = True

        Dim strInfo As String = ""

        ' Each column becomes its name, a line break, the value indented by four spaces and a
        ' blank line. For example, a Status column holding "Open" gives "Status:", then "
        ' Open". A null value gives the name with nothing under it.
        If dsLookup.Tables(0).Rows.Count > 0 Then
        For Each col As DataColumn In dsLookup.Tables(0).Columns
            If dsLookup.Tables(0).Rows(0).Item(col.ColumnName) Is DBNull.Value Then
                strInfo = strInfo + col.ColumnName + ":" + vbCrLf + vbCrLf
            Else
                strInfo = strInfo + col.ColumnName + ":" + vbCrLf + "    " + _
                ((dsLookup.Tables(0).Rows(0).Item(col.ColumnName)).ToString()) + vbCrLf + vbCrLf
            End If
        Next
        End If

        Dim bHasImage As Boolean = False

        ' This only checks whether an ImageURL column exists. The row check below keeps an empty
        ' result from reading a missing row, so an empty string is passed when there is no image.
        For Each col2 As DataColumn In dsLookup.Tables(0).Columns
            If col2.ColumnName = "ImageURL" Then
                bHasImage = True
            End If
        Next

        Dim strImageURL As String = ""

        If bHasImage And dsLookup.Tables.Count > 0 And dsLookup.Tables(0).Rows.Count > 0 Then

            strImageURL = dsLookup.Tables(0).Rows(0).Item("ImageURL").ToString

        End If

        Try


            temp.UseText(strInfo, strImageURL)
            ' Shows the text one point smaller than the dialog's current font, keeping its family
            ' and style.
            temp.Font = New Font(temp.Font.Name, temp.Font.Size - 1, temp.Font.Style)
            temp.ShowDialog()
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try


    End Sub

    Private Sub btnAddLine_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddLine.Click
        Try
            Dim tmp As New frmAddQty
            tmp.ShowDialog()
            Dim strPart As String
            Dim strQty As String
            ' Any dialog result other than OK cancels without touching the order.
            If tmp.Result = DialogResult.OK Then
                strPart = tmp.PartName
                strQty = tmp.LineQty
            Else
                Return
            End If

            ' The quantity is checked before the emptiness test. An empty quantity fails
            ' IsNumeric, so the later "cannot be empty" message in practice covers an empty part
            ' name.
            If (Not IsNumeric(strQty)) Then
                MessageBox.Show("Qty Must Be A Number")
                Return
            End If

            If Not String.IsNullOrEmpty(strPart) AndAlso Not String.IsNullOrEmpty(strQty) Then
                Dim integrationError As String = String.Empty

                ' The document and part IDs are resolved before the branch, so a bad order number
                ' or part fails here on either path.
                Dim iDocID As Double = oTransaction.DocumentID(txtORD.Text)
                Dim oParts As WELMETEC_Parts.parts = WS.Parts
                Dim iPartID As Double = oParts.PartID(strPart)

                ' The setting picks the path. The integration service takes the order number and
                ' part name and returns an error string. The direct path inserts a transaction
                ' detail by IDs and leaves integrationError empty.
                If Settings("CLIENT_NEWLINE_INTEGRATION_FIRST").ToLower = "true" Then
                    Dim oIntegration As WELMETEC_Integration.integration = WS.Integration
                    integrationError = oIntegration.AddDocumentLineToIntegrationOut(txtORD.Text, strPart, Convert.ToDouble(strQty), False, Nothing)
                Else
                    oTransaction.AddTransactionDetail2(iDocID, iPartID, Convert.ToDouble(strQty), Nothing)
                End If

                ' An empty error means the line was accepted, so the order is reloaded to show it.
                If integrationError.Length = 0 Then
                    LookupSalesOrder(False, False)
                Else
                    MessageBox.Show(integrationError)
                End If

            Else
                MessageBox.Show("Part Or Qty Cannot Be Empty")
                Return
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    ''' <summary>
    ''' Checking the box enables the carton controls and fills the list; unchecking disables them
    ''' and empties the list.
    ''' </summary>
    Private Sub cbToCarton_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbToCarton.CheckStateChanged
        If cbToCarton.Checked = True Then
            cmbActiveCarton.Enabled = True
            btnAddCarton.Enabled = True
            LoadCartonList()        'need to load carton list to drop down
        Else
            cmbActiveCarton.Enabled = False
            btnAddCarton.Enabled = False
            ClearCartonListDD()
        End If
    End Sub

    Private Sub LoadCartonList()

        'Get cartons...load dd

        If Not (dsResult Is Nothing) AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then
            Try
                ' Cartons are fetched for the loaded DocumentID. The combo shows
                ' CartonNumberAndCreatedBy and uses CartonID as its value, which is what the print
                ' and select code later reads.
                Dim dsCartons As DataSet = oShipping.ReturnCartonList(CType(dsResult.Tables(0).Rows(0).Item("DocumentID"), Integer))
                If Not (dsCartons.Tables(0) Is Nothing) AndAlso dsCartons.Tables(0).Rows.Count > 0 Then
                    cmbActiveCarton.DisplayMember = "CartonNumberAndCreatedBy"
                    cmbActiveCarton.ValueMember = "CartonID"
                    cmbActiveCarton.DataSource = dsCartons.Tables(0)
                Else
                    'no records to load - clear dd
                    ClearCartonListDD()
                End If
            Catch ex As Exception
                Throw ex
            End Try
        End If


    End Sub

    ''' <summary>
    ''' The bindings are removed before Items.Clear, because WinForms does not allow the Items
    ''' collection to be changed while DataSource is set.
    ''' </summary>
    Private Sub ClearCartonListDD()
        cmbActiveCarton.DisplayMember = ""
        cmbActiveCarton.ValueMember = ""
        cmbActiveCarton.DataSource = Nothing
        cmbActiveCarton.Items.Clear()

    End Sub

    Private Sub btnAddCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddCarton.Click

        Dim response = MsgBox("Add New Carton?", MsgBoxStyle.YesNo)
        If response = MsgBoxResult.Yes Then
            If Not (dsResult Is Nothing) AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 Then

                Try
                    'Create New Carton, add carton to dd and set as active carton
                    Dim dsCarton As DataSet = oShipping.InsertCarton3("unknown", CType(dsResult.Tables(0).Rows(0).Item("DocumentID"), Integer), "")

                    ' The list must be reloaded before the selection is set, because SelectedValue
                    ' can only match the new CartonID once it is in the bound table. The ID comes
                    ' from the first row returned by the insert.
                    LoadCartonList()   'reload carton list
                    cmbActiveCarton.SelectedValue = CType(dsCarton.Tables(0).Rows(0).Item("CartonID"), Integer)
                Catch ex As Exception
                    Throw ex
                End Try
            Else
                MsgBox("No document loaded. Create Carton Canceled.", MsgBoxStyle.Exclamation + MsgBoxStyle.OkOnly)
            End If

        End If
    End Sub

    ''' <summary>
    ''' Inserts one line into a carton by passing the carton, part, quantity, notes and serial
    ''' number to the shipping service.
    ''' </summary>
    Private Sub AddToCarton(ByVal iCartonID As Integer, ByVal iPartID As Integer, ByVal dQTY As Double, _
                            ByVal sNotes As String, ByVal sSerialNumber As String)
        'Insert Line Into Carton

        Dim dsCartonLine As DataSet = oShipping.InsertCartonLine(iCartonID, iPartID, dQTY, sNotes, sSerialNumber)



    End Sub

    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        ' The calculator gets the part text, the order number and the selected part value as an
        ' Integer, in order-pick mode.
        Dim temp As New frmUoMCalc(cmbPartNumber.Text, txtORD.Text, CInt(cmbPartNumber.SelectedValue), frmUoMCalc.UoMActions.OrderPick)

        temp.ShowDialog()
        ' A positive dUOM_Qty, read after the dialog closes, is copied into the serial/quantity
        ' box. It is then reset to -1, so a later dialog that sets nothing leaves the box alone.
        If dUOM_Qty > 0 Then
            txtSerialNumber.Text = System.Convert.ToString(dUOM_Qty)
        End If
        dUOM_Qty = -1
        txtSerialNumber.Focus()

    End Sub

    Private Sub lblSN_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblSN.TextChanged
        ' The check ignores letter case, so a label such as "Qty:" enables the UoM button and
        ' "S/N:" disables it.
        If Me.lblSN.Text.ToLower.IndexOf("qty") >= 0 Then
            Me.btnUoM.Enabled = True
        Else
            Me.btnUoM.Enabled = False
        End If

    End Sub

    Private Sub HideBins()
        Me.pnlBins.Visible = False
        Me.btnAddCarton.Enabled = True
        ' The same "qty" rule as lblSN_TextChanged restores the UoM button, since ShowBins forced
        ' it off.
        Me.btnUoM.Enabled = Me.lblSN.Text.ToLower.IndexOf("qty") >= 0
        Me.btnSave.Enabled = True
        ' When a lot is required in lot-serialized mode, the controls keep their current place.
        ' Otherwise they go back to y=48.
        If bReqLOT AndAlso bLOT_SERIALIZED_MODE() Then
            Return
        Else
            Me.lblSN.Location = New System.Drawing.Point(0, 48)
            Me.txtSerialNumber.Location = New System.Drawing.Point(40, 48)
        End If

    End Sub

    Private Sub ShowBins()
        ' The panel opens only when bin loading is on, pick data is loaded and no alternate bin
        ' name is set. Otherwise nothing changes.
        If bLoadBins AndAlso Not dsPickAndBins Is Nothing AndAlso String.IsNullOrEmpty(AltWPModeBinName) Then
            Me.pnlBins.Visible = True
            Me.pnlBins.BringToFront()
            Me.btnAddCarton.Enabled = False
            Me.btnUoM.Enabled = False
            Me.btnSave.Enabled = False
            If bReqSN Then
                ' Moves the serial controls to the top row while the panel is shown; HideBins
                ' moves them back.
                Me.lblSN.Location = New System.Drawing.Point(0, 0)
                Me.txtSerialNumber.Location = New System.Drawing.Point(40, 0)
            End If
            Dim dTable As DataTable
            Dim iPart As Integer = System.Convert.ToInt32(strPartID)
            Dim Hide As New ArrayList
            Dim sFormatString As String = String.Empty

            ' Each entry reads column:header:width after the "Table|" prefix. The detail columns
            ' are added only when bin detail is on and the warehouse location box is visible.
            If bLoadBinsDetail AndAlso txtWHSLocation.Visible = True Then
                sFormatString = "Table|WHName:Bin:60,Detail:Detail:60,DetailBinQTY:QTY:40,TotalBinQTY:TotalQTY:40"
            Else
                sFormatString = "Table|WHName:Bin:60,TotalBinQTY:QTY:40"
            End If

            Dim dtBin = dsPickAndBins.Tables(0)
            ' Clone copies only the schema, so the grid gets just the rows of the current line.
            ' For example, strDocumentDetailID "57" gives the filter "DocumentDetailID = 57".
            dTable = dtBin.Clone()

            For Each dr As DataRow In dtBin.Select("DocumentDetailID = " & strDocumentDetailID)
                dTable.ImportRow(dr)
            Next


            SystemUtil.FormatDatagrid2("ORDERPICKBINS", sFormatString, Me.dgBins, Hide, -1, dTable.TableName, Nothing, Nothing)
            Me.dgBins.DataSource = dTable
        End If
    End Sub

    Public Sub btnPickList_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
        OpenPickList()
    End Sub

    ''' <summary>
    ''' Shows the whole unfiltered dsPickAndBins table in a grid dialog titled, for example, "Order
    ''' 1234 Pick List". It needs both dsResult and dsPickAndBins to be loaded.
    ''' </summary>
    Public Sub OpenPickList()

        Dim hide As New ArrayList
        Dim sFormatString As String = String.Empty

        If bLoadBinsDetail Then
            sFormatString = "Table|RowNum:Line:30,PartName:Part:60,QTY:OrdQTY:50,WHName:Bin:60,Detail:Detail:60,DetailBinQTY:QTY:40,TotalBinQTY:TotalQTY:40"
        Else
            sFormatString = "Table|RowNum:Line:30,PartName:Part:60,QTY:OrdQTY:50,WHName:Bin:60,TotalBinQTY:QTY:40"
        End If

        Dim temp As New dynGridLookup("Order " & _
                                       Convert.ToString(dsResult.Tables(0).Rows(0).Item("DocNumber")) & _
                                       " Pick List", _
                                       dsPickAndBins.Tables(0), _
                                       hide, _
                                       "ORDERPICKPICKLIST", _
                                       sFormatString, _
                                       False, _
                                       False)
        ' The dialog has no Cancel button and its open button reads "Ok", so it acts as a
        ' view-only list.
        temp.externalFormInput_bHideCancelButton = True
        temp.externalFormInput_openButtonText = "Ok"
        temp.externalFormInput_openButtonLocationOffsetX = 400
        temp.ShowDialog()

    End Sub

    Private Sub btnBinsClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBinsClose.Click
        HideBins()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' DONE_ON_ESCAPE chooses between the menu's Done routine and simply closing the form.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        If SystemUtil.DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            Me.Close()
        End If
    End Sub

    Public Sub GetAndSetOptimalDocumentDetail()


        ' The server is asked only when the part appears on more than one line. A positive
        ' DocumentDetailID selects that line. Otherwise, or when the call fails, the current
        ' selection stays.
        If (aPartExistsOnMultipleLines) Then
            Try
                Dim ddid As Integer = oTransaction.GetOptimalDocumentDetail(Me.txtORD.Text, Me.cmbPartNumber.Text)
                If ddid > 0 Then
                    Me.cmbPartNumber.SelectedValue = ddid
                End If
            Catch ex As Exception

            End Try
        End If

    End Sub


    Private Sub btnPrintCarton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintCarton.Click

        Dim alCartonIDs As New ArrayList
        Dim alCartonIDsRow As DataRow
        Dim carton_id As Integer

        Try

            ' In print-all mode, every row bound by LoadCartonList is printed, so the combo must
            ' already hold its carton table. Otherwise only the selected carton is printed, and
            ' nothing is printed when none is selected.
            If bORDER_PICK_PRINT_ALL_CARTONS Then
                For Each alCartonIDsRow In CType(cmbActiveCarton.DataSource, DataTable).Rows
                    alCartonIDs.Add(alCartonIDsRow.Item("CartonID"))
                Next
            Else
                If cmbActiveCarton.SelectedValue IsNot Nothing Then alCartonIDs.Add(cmbActiveCarton.SelectedValue)
            End If

            For Each carton_id In alCartonIDs


                ' Each carton gets its own printer object and a CartonLabel2 label filled with its
                ' @CartonID.
                Dim newPrint As New cPrint(SystemConstants.PrinterIP)

                Dim labelToPrint As String = newPrint.GenericParameterTemplate("CartonLabel2", _
                                            "@CartonID", CStr(carton_id))

                newPrint.PrintLabel(newPrint.PORT_PRINT_ADDRESS, labelToPrint, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
            Next

        Catch ex As Exception
            Throw ex
        End Try
    End Sub

    Private Sub ToggleCartonsDisplay()

        ' The carton controls are hidden when pick-to-container is off. They are also hidden when
        ' custom carton control is on, a document is loaded and the support service refuses
        ' cartons for its DocumentID. With the custom flag on but no document loaded, they stay
        ' visible.
        If Not (bALLOW_PICK_TO_CONTAINER) OrElse (bALLOW_CUSTOM_ALLOW_CARTONS _
        AndAlso dsResult IsNot Nothing AndAlso dsResult.Tables.Count > 0 AndAlso dsResult.Tables(0).Rows.Count > 0 _
        AndAlso (Not oSupport.OrderPickCustomizableAllowCartons(Convert.ToInt32(dsResult.Tables(0).Rows(0).Item("DocumentID"))))) Then
            Me.cbToCarton.Visible = False
            Me.cmbActiveCarton.Visible = False
            Me.btnAddCarton.Visible = False
        Else
            Me.cbToCarton.Visible = True
            Me.cmbActiveCarton.Visible = True
            Me.btnAddCarton.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' The member's name becomes the suffix of the setting key read by bLOT_SERIALIZED_MODE.
    ''' </summary>
    Private Enum LotSerializedModeFunction
        DefaultFunction
        SubmitQty
    End Enum
    ''' <summary>
    ''' Returns True only if LOT_SERIALIZED_MODE is "true" and the indicator setting is either empty
    ''' or names a column whose value is 1 on the selected line. For example, SubmitQty reads
    ''' "LOT_SERIALIZED_MODE_FIELD_INDICATOR_SubmitQty". If that holds "IsLot", the dsResult row
    ''' matching cmbPartNumber's value must have IsLot = 1. Because of AndAlso, the row is read only
    ''' when the mode is on and the indicator is set.
    ''' </summary>
    Private Function bLOT_SERIALIZED_MODE(Optional ByVal lotSerializedModeFunction As LotSerializedModeFunction = LotSerializedModeFunction.DefaultFunction) As Boolean
        Dim val As Boolean = Settings("LOT_SERIALIZED_MODE").ToLower = "true"
        Dim dbFieldIndicator As String = _
            "LOT_SERIALIZED_MODE_FIELD_INDICATOR_" & lotSerializedModeFunction.ToString
        Dim fieldIndicator As String = Settings(dbFieldIndicator)
        Return val AndAlso _
            ( _
                String.IsNullOrEmpty(fieldIndicator) OrElse _
                Convert.ToInt32(dsResult.Tables(0).Select("DocumentDetailID = " & cmbPartNumber.SelectedValue)(0).Item(fieldIndicator)) = 1 _
             )
    End Function


End Class
