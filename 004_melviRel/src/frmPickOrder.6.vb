' Runs the order-picking screen for one sales order. Picking a line in cmbPartNumber finds that
' line's row in dsResult.Tables(0) and copies its flags into form fields. Those fields (strPartID,
' strDocumentDetailID, bReqSN, bReqLOT, bPredefinedPickBin) then decide which bin, serial or lot
' inputs appear, and the lookup and key handlers read them later. txtORD.Enabled acts as the mode
' flag: when it is enabled no order is open, and when it is disabled an order is being picked.
' Finishing an order from btnNew, the Done menu or form closing runs these steps in order:
' SOTransactionEvent, an optional back order, an optional discrepancy review and an optional
' end-of-pick label print. btnNew then also resets the screen to open mode.
Imports CustomObjects
Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Globals"





#End Region

#Region "Custom Form Code"

#End Region

    ''' <summary>
    ''' Filters the order lines down to the selected DocumentDetailID, applies that row to form
    ''' state, then rearranges the inputs. It returns early when the result table is empty or
    ''' nothing is selected, for example while the combo is being unbound.
    ''' </summary>
    Private Sub cmbPartNumber_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPartNumber.SelectedIndexChanged
        If dsResult.Tables(0).Rows.Count = 0 Then
            Exit Sub
        End If

        If cmbPartNumber.SelectedValue Is Nothing Then
            Exit Sub
        End If

        Dim bLOTRequired As Boolean = Me.bReqLOT

        Dim PartView As New DataView
        PartView.Table = dsResult.Tables(0)
        ' The selected value is concatenated straight into the filter expression, so a selected
        ' line id of 57 yields "DocumentDetailID = 57".
        PartView.RowFilter = "DocumentDetailID = " & cmbPartNumber.SelectedValue


        If PartView.Count = 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("This part number was not found", MsgBoxStyle.Critical)
            Exit Sub
        End If


        Dim rDataRowView As DataRowView

        ' Normally only one row matches. If several did, the last row's values would win for
        ' strPartID, bReqSN, bReqLOT and strDocumentDetailID, because each iteration overwrites
        ' them.
        For Each rDataRowView In PartView

            ' The two message settings are checked in order, so SHOW_ORD_PICK_DESC takes
            ' precedence. If neither is "true", lblMessage keeps its previous text. ToLower makes
            ' the comparison case-insensitive, so "True" also matches.
            If Settings("SHOW_ORD_PICK_DESC").ToLower = "true" Then
                If rDataRowView.Row.Item("PartDescription") Is System.DBNull.Value OrElse rDataRowView.Row.Item("PartDescription").ToString.Trim = "" Then
                    Me.lblMessage.Text = "(no description)"
                Else
                    Me.lblMessage.Text = rDataRowView.Row.Item("PartDescription").ToString
                End If
                Me.lblMessage.ForeColor = System.Drawing.Color.Black
            ElseIf Settings("SHOW_DOCDETAIL_CUSTOM2_ORDER_PICK_MESSAGE").ToLower = "true" Then
                'message goes on line 2-bottom line
                If Not String.IsNullOrEmpty(Settings("DOCDETAIL_CUSTOM2_LABEL")) Then
                    ' With label setting "Color" and Custom2 "Red", the message reads "Color:
                    ' Red". With an empty label and a blank Custom2, it reads "(no Document Detail
                    ' Custom2 set)".
                    Me.lblMessage.Text = Settings("DOCDETAIL_CUSTOM2_LABEL").ToString() & ": "
                Else
                    Me.lblMessage.Text = ""
                End If
                If rDataRowView.Row.Item("Custom2") Is System.DBNull.Value OrElse rDataRowView.Row.Item("Custom2").ToString.Trim = "" Then
                    Me.lblMessage.Text += "(no Document Detail Custom2 set)"
                Else
                    Me.lblMessage.Text += rDataRowView.Row.Item("Custom2").ToString
                End If
                Me.lblMessage.ForeColor = System.Drawing.Color.Black
            End If
            ' A null PartName only warns. The handler does not exit, so the rest of the row is
            ' still applied.
            If rDataRowView.Row.Item("PartName") Is System.DBNull.Value Then
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox("This part number was not found", MsgBoxStyle.Critical)
            End If


            ' A non-empty Code is shown in red and disables the line-entry panel for that line. An
            ' empty Code re-enables the panel, undoing a lock left by a previous selection.
            If rDataRowView.Row("Code").ToString <> "" Then
                SetMessage("Code " & rDataRowView.Row("Code").ToString, MessageColor.Bad_RED)

                Me.pnlLineControls.Enabled = False

            Else
                Me.pnlLineControls.Enabled = True

            End If


            strPartID = rDataRowView.Row("PartID")


            ' Outside alt WP mode, a non-blank PONumber is treated as a predefined pick bin and
            ' placed in the bin box. The flag set here makes txtWHSLocation_KeyPress and
            ' picLookup_Click ask for confirmation before the bin is overridden.
            If bUseAltWPMode = False AndAlso (rDataRowView.Row.Item("PONumber") Is System.DBNull.Value = False AndAlso rDataRowView.Row.Item("PONumber").ToString.Trim.Length > 0) Then
                bPredefinedPickBin = True
                Me.txtWHSLocation.Text = rDataRowView.Row.Item("PONumber")

            Else
                bPredefinedPickBin = False
            End If

            ' The serial requirement is checked before the lot requirement in the layout branch
            ' further down, so a part that needs both is handled as serialized.
            bReqSN = rDataRowView.Row("RequiresSerialNumber")

            '========== SETUP BIN TEXT BOX ==========
            If rDataRowView.Row.Item("RequiresLot") Is DBNull.Value Then
                ' A null RequiresLot counts as not lot-controlled.
                bReqLOT = False
            Else
                bReqLOT = rDataRowView.Row.Item("RequiresLot")
                If bReqLOT Then
                    'Just place info, if left blank then field just toggles
                    'support current one, into the future too.
                    If rDataRowView.DataView.Table.Columns.Contains("PreferredLot") Then
                        ' The column is checked first because PreferredLot may be absent from the
                        ' result set. A non-empty value goes only into the TextPrompt of
                        ' txtSerialNumber, and its Text is left untouched.
                        If rDataRowView.Row("PreferredLot") Is System.DBNull.Value = False _
                            AndAlso Not String.IsNullOrEmpty(Convert.ToString(rDataRowView.Row("PreferredLot"))) Then

                            txtSerialNumber.TextPrompt = Convert.ToString(rDataRowView.Row("PreferredLot"))

                        End If
                    End If
                End If

            End If

            ' Stored as a string; picLookup_Click converts it back with Convert.ToInt32.
            strDocumentDetailID = rDataRowView.Row("DocumentDetailID")

        Next
        ' The bin box and its label are shown before the mode branches; the serial branch hides
        ' them again.
        Me.txtWHSLocation.Visible = True
        Me.Label4.Visible = True
        'restore label

        If bReqLOT = False Then
            ' When a non-lot part follows a lot part in lot-serialized mode, the earlier layout
            ' swap is undone. Both swap blocks exchange Label4/txtWHSLocation with
            ' lblSN/txtSerialNumber, so running the swap twice restores the original layout.
            ' setupForLOT_SERIALIZED_MODE records which layout is currently showing.
            If Me.setupForLOT_SERIALIZED_MODE Then
                Dim x As Integer = Me.Label4.Location.X
                Dim y As Integer = Me.Label4.Location.Y
                Dim Width As Integer = Me.Label4.Width
                Dim Height As Integer = Me.Label4.Height

                Dim x2 As Integer = Me.txtWHSLocation.Location.X
                Dim y2 As Integer = Me.txtWHSLocation.Location.Y
                Dim Width2 As Integer = Me.txtWHSLocation.Width
                Dim Height2 As Integer = Me.txtWHSLocation.Height

                Dim x3 As Integer = Me.lblSN.Location.X
                Dim y3 As Integer = Me.lblSN.Location.Y
                Dim Width3 As Integer = Me.lblSN.Width
                Dim Height3 As Integer = Me.lblSN.Height

                Dim x4 As Integer = Me.txtSerialNumber.Location.X
                Dim y4 As Integer = Me.txtSerialNumber.Location.Y
                Dim Width4 As Integer = Me.txtSerialNumber.Width
                Dim Height4 As Integer = Me.txtSerialNumber.Height

                ' Example: with Label4 at (10,40) and lblSN at (10,80), after the swap Label4 sits
                ' at (10,80) and lblSN at (10,40). The sizes are exchanged the same way.
                Me.Label4.Location = New System.Drawing.Point(x3, y3)
                Me.Label4.Size = New System.Drawing.Size(Width3, Height3)

                Me.txtWHSLocation.Location = New System.Drawing.Point(x4, y4)
                Me.txtWHSLocation.Size = New System.Drawing.Size(Width4, Height4)

                Me.lblSN.Location = New System.Drawing.Point(x, y)
                Me.lblSN.Size = New System.Drawing.Size(Width, Height)

                Me.txtSerialNumber.Location = New System.Drawing.Point(x2, y2)
                Me.txtSerialNumber.Size = New System.Drawing.Size(Width2, Height2)

                Me.setupForLOT_SERIALIZED_MODE = False

            End If
        End If


        ' Bins are always hidden first and are shown again only for serialized parts when
        ' bLoadBins is set.
        Me.HideBins()
        Me.btnUoM.Visible = True
        If bReqSN = True Then
            Me.lblSN.Text = "SN"
            'restore visibility due to LOT_SERIALIZED_MODE possibility
            Me.txtWHSLocation.Visible = False
            BinTextBox.HideLabel(Me.txtWHSLocation)
            Me.Label4.Visible = False
            If bLoadBins Then
                Me.ShowBins()
            End If


        ElseIf bReqLOT = True Then
            Me.lblSN.Text = "LOT"
            Me.btnUoM.Visible = False

            ' For a lot part in lot-serialized mode, the swap runs only if the flag is still
            ' False. Selecting a second lot part therefore does not swap the layout back, but it
            ' still clears the bin text.
            If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) Then
                If setupForLOT_SERIALIZED_MODE = False Then

                    Dim x As Integer = Me.Label4.Location.X
                    Dim y As Integer = Me.Label4.Location.Y
                    Dim Width As Integer = Me.Label4.Width
                    Dim Height As Integer = Me.Label4.Height

                    Dim x2 As Integer = Me.txtWHSLocation.Location.X
                    Dim y2 As Integer = Me.txtWHSLocation.Location.Y
                    Dim Width2 As Integer = Me.txtWHSLocation.Width
                    Dim Height2 As Integer = Me.txtWHSLocation.Height

                    Dim x3 As Integer = Me.lblSN.Location.X
                    Dim y3 As Integer = Me.lblSN.Location.Y
                    Dim Width3 As Integer = Me.lblSN.Width
                    Dim Height3 As Integer = Me.lblSN.Height

                    Dim x4 As Integer = Me.txtSerialNumber.Location.X
                    Dim y4 As Integer = Me.txtSerialNumber.Location.Y
                    Dim Width4 As Integer = Me.txtSerialNumber.Width
                    Dim Height4 As Integer = Me.txtSerialNumber.Height

                    Me.Label4.Location = New System.Drawing.Point(x3, y3)
                    Me.Label4.Size = New System.Drawing.Size(Width3, Height3)

                    Me.txtWHSLocation.Location = New System.Drawing.Point(x4, y4)
                    Me.txtWHSLocation.Size = New System.Drawing.Size(Width4, Height4)

                    Me.lblSN.Location = New System.Drawing.Point(x, y)
                    Me.lblSN.Size = New System.Drawing.Size(Width, Height)

                    Me.txtSerialNumber.Location = New System.Drawing.Point(x2, y2)
                    Me.txtSerialNumber.Size = New System.Drawing.Size(Width2, Height2)

                    Me.setupForLOT_SERIALIZED_MODE = True

                End If

                Me.txtWHSLocation.Text = String.Empty
            End If
        Else
            'SET LABELS BEFORE SELECTING PRODUCT
            If Settings("PICK_ITEM_WITH_PART_SCAN").ToLower = "true" Then
                Me.lblSN.Text = "PN"
            Else
                Me.lblSN.Text = "QTY"
            End If
        End If
        ' Marks the selection as not yet confirmed. cmbPartNumber_KeyPress clears this when the
        ' value was scanned or entered validly and scanning is not required.
        dirtyPart = True
    End Sub

    ''' <summary>
    ''' Has two roles. With an order open (txtORD disabled), it finishes the order and resets the
    ''' form to open mode. Otherwise it acts as Open by simulating Enter in txtORD.
    ''' </summary>
    Private Sub btnNew_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNew.Click
        Cursor.Current = Cursors.WaitCursor

        If Me.txtORD.Enabled = False Then
            ' The order id is read once up front and is later passed to the label print input map.
            Dim OrderID As Integer = Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID"))
            SOTransactionEvent()

            Dim bBackOrderCreated As Boolean = False
            With dsResult.Tables(0)
                ' Offering a back order needs both Create permission on ShippingBackOrder and
                ' IsBackOrderReady to be true. If BackOrder throws, the error is shown and
                ' bBackOrderCreated stays False, so the discrepancy step still runs.
                If SystemUtil.HasPermission("ShippingBackOrder", SystemUtil.PermissionType.Create) AndAlso
                    oTransaction.IsBackOrderReady(.Rows(0)("DocumentID")) Then

                    Dim backOrderTopMessage As String = Settings("BackOrderTopMessage")
                    If String.IsNullOrEmpty(backOrderTopMessage) Then
                        backOrderTopMessage = "Would you like to create a back order?"
                    End If
                    ' The default question is used when the setting is empty. The explanatory text
                    ' is appended in either case.
                    backOrderTopMessage &= vbNewLine & vbNewLine & "This will complete this order, locking in the lines and skipping discrepancies, and create a new order based on what is left to be fulfilled."

                    If MsgBox(backOrderTopMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        Try
                            oTransaction.BackOrder(.Rows(0)("DocumentID"))
                            MsgBox("Back order created!")
                            bBackOrderCreated = True
                        Catch ex As Exception
                            MsgBox("Error:" & ex.Message)
                        End Try
                    End If
                End If


                ' The discrepancy review is skipped once a back order has been created, since the
                ' prompt text says the back order completes the order while skipping
                ' discrepancies.
                If Not bBackOrderCreated AndAlso Settings("PICK_DISCREPANCY").ToLower = "true" Then

                    ' If txtORD is enabled again at this point, Exit Sub leaves the whole method,
                    ' so the reset block below and the cursor restore do not run.
                    If Me.txtORD.Enabled = True Then Exit Sub
                    If LookupSalesOrder(True, True) = True Then
                        With dsResult.Tables(0)

                            ' Stops the table's default view from allowing new rows before the
                            ' table is handed to the discrepancy form.
                            .DefaultView.AllowNew = False

                            Dim frm As New frmDiscrepancy2
                            Dim bHasPartDescriptionColumn As Boolean = False

                            Dim bShowDocDescription As Boolean = False
                            Dim col As DataColumn
                            ' The loop only checks whether a PartDescription column exists. The
                            ' description is passed on only when that column exists and
                            ' SHOW_ORD_PICK_DESC is "true".
                            For Each col In .Columns
                                If col.ColumnName = "PartDescription" Then
                                    bHasPartDescriptionColumn = True
                                End If
                            Next
                            If Settings("SHOW_ORD_PICK_DESC").ToLower = "true" And bHasPartDescriptionColumn = True Then
                                bShowDocDescription = True
                            End If


                            ' LoadDocument receives the order id, the active user's username, the
                            ' document number, the line table and its key columns. The dialog is
                            ' shown only when LoadDocument returns True.
                            If (frm.LoadDocument(Convert.ToInt32(.Rows(0)("DocumentID")), .Columns("DocumentDetailID"), dsACTIVE_USER.Tables(0).Rows(0)("username").ToString(), Convert.ToString(.Rows(0)("DocNumber")), dsResult.Tables(0), .Columns("PartName"), .Columns("QTY"), .Columns("QTYShipped"), .Columns("PartID"), bShowDocDescription) = True) Then
                                frm.ShowDialog()
                            End If
                        End With
                    End If
                End If

                ' The same guard as in the discrepancy step: once txtORD is enabled, printing and
                ' the reset are skipped.
                If Settings("PRINT_ON_ORDER_PICK_END").ToLower = "true" Then
                    If Me.txtORD.Enabled = True Then Exit Sub
                    Dim frmPrint As New frmDynamicMassLabelPrint
                    frmPrint.labelsSet = "OrderPickEnd"
                    frmPrint.printMessage = "Would you like to print a label for everything that is being shipped?"
                    frmPrint.inputMap.Add("DocumentID", OrderID)
                    frmPrint.bValidatePrint = False
                    frmPrint.ShowDialog()
                End If
            End With

            ' Unbinding the grid and combo returns the form to open mode. Unbinding the combo can
            ' raise SelectedIndexChanged, and that handler exits when SelectedValue is Nothing.
            Me.dgSalesDetail.DataSource = Nothing
            Me.cmbPartNumber.DataSource = Nothing

            Me.txtORD.Enabled = True
            Me.picORDLookup.Visible = True
            Me.txtORD.Text = ""
            Me.lblClientLoc.Text = ""
            Me.lblClientName.Text = ""
            Me.txtWHSLocation.Text = ""
            Me.txtSerialNumber.Text = ""

            ' A fresh serial list and an emptied carton dropdown stop scans from the finished
            ' order carrying over to the next one.
            aSerialNumber = New System.Collections.ArrayList
            ClearCartonListDD()

            Me.lblMessage.Text = ""

            Me.btnNew.Text = "Open"

            Me.pnlDetail.Enabled = False
            Me.txtORD.Text = ""
            Me.txtORD.Focus()

        Else
            Me.txtORD.Focus()
            ' Calls the Enter path of the txtORD key handler directly, so the open action goes
            ' through NextControl exactly as a typed Enter would.
            txtORD_KeyPress(Nothing, New KeyPressEventArgs(Chr(13)))
        End If

        Cursor.Current = Cursors.Default
    End Sub
    ''' <summary>
    ''' With bLoadBins set, opens the pick list. Otherwise it shows frmPreList when the line has
    ''' pre-document lines, or else frmLookupItem, asking first when the line has a predefined pick
    ''' bin.
    ''' </summary>
    Private Sub picLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picLookup.Click
        Cursor.Current = Cursors.WaitCursor

        If bLoadBins Then
            OpenPickList()
        Else ' if not using work pic

            ' Relies on a part having already been selected, so that strDocumentDetailID and
            ' strPartID hold the current line's ids.
            If oTransaction.HasPreDocumentLines(Convert.ToInt32(strDocumentDetailID)) Then
                Dim blnReturnBinName As Boolean = False
                ' A bin name is returned to the caller only when RETURN_BIN_NAME is "true" and the
                ' bin box is visible; it is hidden for serialized parts.
                If Settings("RETURN_BIN_NAME").ToLower = "true" Then
                    If Me.txtWHSLocation.Visible = True Then

                        blnReturnBinName = True

                    End If
                End If
                Dim frmList As New frmPreList
                frmList.PartID = Convert.ToInt32(strPartID)
                frmList.DocumentDetailID = Convert.ToInt32(strDocumentDetailID)
                frmList.DocumentNumber = txtORD.Text()
                frmList.DocumentID = Convert.ToInt32(oTransaction.DocumentID(frmList.DocumentNumber))
                ' The location comes from FromLocationID when INVENTORY_REQUIRE_LOCATION is
                ' "true". Otherwise the user's LocationID is used if it is present and
                ' non-negative. Failing both, ClientLocationID is left unset.
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    frmList.ClientLocationID = FromLocationID
                Else
                    If Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is Nothing AndAlso dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value Then
                        If CInt(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) >= 0 Then
                            frmList.ClientLocationID = dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")
                        End If
                    End If
                End If

                ' After the lookup, focus returns to whichever input is currently showing.
                If Me.txtWHSLocation.Visible = True Then
                    frmList.ctlReturnFocus = Me.txtWHSLocation
                Else
                    frmList.ctlReturnFocus = Me.txtSerialNumber
                End If

                frmList.bReturnValue = blnReturnBinName
                frmList.bShowPutAway = False
                frmList.Show()
            Else
                Dim DoLookupNormally As Boolean = True
                ' A predefined pick bin needs a Yes before the normal lookup runs, and No skips
                ' the lookup entirely. Unlike the bin key handler, answering Yes here leaves
                ' bPredefinedPickBin set, so the question can come up again.
                If bPredefinedPickBin Then
                    DoLookupNormally = False
                    If MsgBox("The selected item has a predefined Pick Bin. Are You Sure you want to override this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                        DoLookupNormally = True
                    End If
                End If
                If DoLookupNormally Then
                    Dim blnReturnBinName As Boolean = False
                    If Settings("RETURN_BIN_NAME").ToLower = "true" Then
                        If Me.txtWHSLocation.Visible = True Then
                            blnReturnBinName = True
                        End If
                    End If
                    Dim frmList As frmLookupItem
                    frmList = New frmLookupItem(blnReturnBinName)
                    frmList.partID = strPartID
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        frmList.ClientLocationID = FromLocationID
                    Else
                        ' Like the pre-list branch, this also checks for DBNull before CInt,
                        ' which would throw on DBNull.
                        If Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is Nothing AndAlso dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value AndAlso CInt(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) >= 0 Then
                            frmList.ClientLocationID = dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")
                        End If
                    End If

                    If Me.txtWHSLocation.Visible = True Then
                        frmList.ctlReturnFocus = Me.txtWHSLocation
                    Else
                        frmList.ctlReturnFocus = Me.txtSerialNumber
                    End If

                    frmList.bShowPutAwayBins = False
                    frmList.Show()
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Does nothing when no order is open. Otherwise it runs the same finish sequence as btnNew,
    ''' without the screen reset and with the description flag always False. It never cancels the
    ''' close.
    ''' </summary>
    Private Sub frmPickOrder_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If txtORD.Enabled = True Then Exit Sub

        SOTransactionEvent()

        Dim bBackOrderCreated As Boolean = False

        With dsResult.Tables(0)
            If SystemUtil.HasPermission("ShippingBackOrder", SystemUtil.PermissionType.Create) AndAlso
                oTransaction.IsBackOrderReady(Convert.ToInt32(.Rows(0)("DocumentID"))) Then

                Dim backOrderTopMessage As String = Settings("BackOrderTopMessage")
                If String.IsNullOrEmpty(backOrderTopMessage) Then
                    backOrderTopMessage = "Would you like to create a back order?"
                End If
                backOrderTopMessage &= vbNewLine & vbNewLine & "This will complete this order, locking in the lines and skipping discrepancies, and create a new order based on what is left to be fulfilled."

                If MsgBox(backOrderTopMessage, MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                    Try
                        oTransaction.BackOrder(Convert.ToInt32(.Rows(0)("DocumentID")))
                        MsgBox("Back order created!")
                        bBackOrderCreated = True
                    Catch ex As Exception
                        MsgBox("Error:" & ex.Message)
                    End Try
                End If

            End If

            If Not bBackOrderCreated AndAlso Settings("PICK_DISCREPANCY").ToLower = "true" Then
                If LookupSalesOrder(False, True) = True Then
                    With dsResult.Tables(0)
                        Dim frm As New frmDiscrepancy2

                        If (frm.LoadDocument(Convert.ToInt32(.Rows(0)("DocumentID")), .Columns("DocumentDetailID"), dsACTIVE_USER.Tables(0).Rows(0)("username").ToString(), Convert.ToString(.Rows(0)("DocNumber")), dsResult.Tables(0), .Columns("PartName"), .Columns("QTY"), .Columns("QTYShipped"), .Columns("PartID"), False) = True) Then
                            frm.ShowDialog()
                        End If
                    End With
                End If
            End If

            If Settings("PRINT_ON_ORDER_PICK_END").ToLower = "true" Then
                Dim frmPrint As New frmDynamicMassLabelPrint
                frmPrint.labelsSet = "OrderPickEnd"
                frmPrint.printMessage = "Would you like to print a label for everything that is being shipped?"
                ' Here the DocumentID is read from the table after the discrepancy step, rather
                ' than captured before it as btnNew does.
                frmPrint.inputMap.Add("DocumentID", Convert.ToString(dsResult.Tables(0).Rows(0)("DocumentID")))
                frmPrint.bValidatePrint = False
                frmPrint.ShowDialog()
            End If

        End With

    End Sub

    ''' <summary>
    ''' Public so that btnNew_Click can call it directly. Enter moves on through NextControl and is
    ''' marked handled so the key is consumed.
    ''' </summary>
    Public Sub txtORD_KeyPress(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtORD.KeyPress
        If (e.KeyChar = Chr(13)) Then
            NextControl()
            e.Handled = True
        End If
    End Sub

    Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, _
                                         ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
        If (e.KeyChar = Chr(13)) Then
            NextControl()
            e.Handled = True
        End If
    End Sub
    Private Sub txtWHSLocation_KeyPress(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHSLocation.KeyPress

        ' When scanning is required, a keystroke that ScanInputOnly.Verify rejects ends handling
        ' here, and neither the Enter nor the predefined-bin logic runs.
        If ORDERPICK_REQUIRE_SCAN AndAlso Not ScanInputOnly.Verify(txtWHSLocation, e) Then Exit Sub

        If (e.KeyChar = Chr(13)) Then
            NextControl()
            e.Handled = True
        End If

        ' Any keystroke reaching this point while a predefined bin is set asks for an override.
        ' Yes clears the flag, so the question is asked only once, while No marks the key handled
        ' so it is discarded. Enter has already run NextControl by this point.
        If bPredefinedPickBin Then
            If MsgBox("The selected item has a predefined Pick Bin. Are You Sure you want to override this?", MsgBoxStyle.Question + MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                bPredefinedPickBin = False
            Else
                e.Handled = True
            End If
        End If
    End Sub
    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, _
                                       ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        Dim iMultiSel As Integer
        iMultiSel = 0
        If (e.KeyChar = Chr(13)) Then
            NextControl()
            ' NextControl runs before dirtyPart is updated. Without a scan requirement, dirtyPart
            ' simply mirrors whether the combo value was scanned or entered validly.
            If ORDERPICK_REQUIRE_SCAN Then
                'leave since the only scan validation can only occur one time
            Else
                If cmbPartNumber.getwasScannedOrEnteredValidly Then
                    dirtyPart = False
                Else
                    dirtyPart = True

                End If
            End If
            e.Handled = True
        End If
    End Sub


    Private Sub txtLot_KeyPress(ByVal sender As Object, _
                               ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLot.KeyPress
        Dim iMultiSel As Integer
        iMultiSel = 0
        If (e.KeyChar = Chr(13)) Then
            NextControl()
            e.Handled = True
        End If
    End Sub


    ''' <summary>
    ''' Opens the line-items page for the selected detail line in the in-app browser. The appended
    ''' Ticks value makes each URL distinct, and WS.URLReplace adjusts the address before use. If
    ''' creating or showing the browser throws, the URL is started as an external process instead.
    ''' </summary>
    Private Sub btnDetail_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDetail.Click
        Dim sURL As String
        sURL = "http://server.example/AssetTracking/Edit/SubForm/DocumentLineItems.aspx?DocumentDetailID=" & Me.cmbPartNumber.SelectedValue & "&time=" & Now.Ticks
        sURL = WS.URLReplace(sURL)
        Try
            Dim browserForm As New frmBrowser
            browserForm.SetUrl(sURL)
            browserForm.Show()
        Catch ex As System.Exception
            System.Diagnostics.Process.Start(sURL, "")
        End Try
    End Sub


    Private Sub picORDLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picORDLookup.Click
        Cursor.Current = Cursors.WaitCursor

        Dim frmList As New frmLookupTransaction
        ' The lookup form receives this form as its caller.
        frmList.frmCaller = Me

        frmList.Show()
    End Sub

    ''' <summary>
    ''' Closes the form when no order is open. Otherwise it finishes the order as New does, so a
    ''' second Done then closes the form.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        If Me.txtORD.Enabled Then
            Me.Close()
        Else
            btnNew_Click(Nothing, Nothing)
        End If
    End Sub

End Class
