' Posts one pick from a single input box as a shipment against the order line chosen in the part
' combo: a scanned serial number for serial-tracked parts, or a typed quantity for other parts.
' Both save functions first read that line's part, location and detail IDs from dsResult. If the
' line has pre-picked lines, they must match one of them to get a transaction ID. They then choose
' one of several oShipping ship calls based on the PREVENT_OVERPICK setting (and, for quantities,
' INVENTORY_REQUIRE_LOCATION), passing the active user's name. Feedback goes through SetMessage,
' sounds and message boxes, and rejected input is reselected so the next scan replaces it.
Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface


    ''' <summary>
    ''' The result is False on a validation failure, an over pick from a no-overpick call, or an
    ''' exception; otherwise it is whatever the chosen ship call returned. An accepted serial is
    ''' kept in aSerialNumber so the same serial cannot be scanned twice while that list holds it.
    ''' </summary>
    Private Function SaveSerialnumber() As Boolean
        Try

            '******************Validate Serial Number is part of this order
            If oShipping.isSerialNumberOfPart(txtSerialNumber.Text, strPartID) = False Then
                ' The function result is never assigned on this path, so it keeps the Boolean
                ' default False and the caller sees a rejection.
                MsgBox("This serial number does not exist.", MsgBoxStyle.Information)
                SaveSerialnumber = False
                txtSerialNumber.SelectAll()
                txtSerialNumber.Focus()
                Exit Function
            End If

            '******************Make Sure the Serial Number has NOT already been scanned*
            If aSerialNumber.Contains(txtSerialNumber.Text.ToUpper.TrimEnd) Then
                ' The serial is compared upper-cased with trailing spaces removed, the same form
                ' stored after a save, so "ab12 " and "AB12" count as the same scan.
                MsgBox("This serial number has already been scanned in.", MsgBoxStyle.Information)
                txtSerialNumber.SelectAll()
                txtSerialNumber.Focus()
                Return False
            End If

            If bRequireCarton Then
                ' When cartons are required, the scan is refused unless To Carton is checked and
                ' the active carton combo holds a positive ID; OrElse stops evaluation before CInt
                ' can run on an empty value.
                If Not cbToCarton.Checked OrElse String.IsNullOrEmpty(cmbActiveCarton.SelectedValue) OrElse CInt(cmbActiveCarton.SelectedValue) <= 0 Then
                    SaveSerialnumber = False
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    SetMessage("You must select a carton", modCommonVariables.MessageColor.Bad_RED)
                    txtSerialNumber.SelectAll()
                    txtSerialNumber.Focus()
                    Exit Function
                End If
            End If

            ' Every exit path from here on resets the cursor to Default, so the form is not left
            ' showing busy.
            Cursor.Current = Cursors.WaitCursor

            Dim dv As DataView = New DataView
            Dim drv As DataRowView
            Dim strDetailID As Double
            Dim strLocationID As Double
            Dim strPartID2 As Double

            ' The filter keeps only the order line selected in the part combo; if several rows
            ' match, the loop keeps the values of the last one, and if none match, the three IDs
            ' stay 0.
            dv.Table = dsResult.Tables(0)
            dv.RowFilter = "DocumentDetailID = " & Convert.ToString(cmbPartNumber.SelectedValue)
            For Each drv In dv
                strPartID2 = Convert.ToDouble(drv.Row.Item("PartID"))
                strLocationID = Convert.ToDouble(drv.Row.Item("LocationID"))
                strDetailID = Convert.ToDouble(drv.Row.Item("DocumentDetailID"))
            Next

            ' The value -1 means no pre-picked line was matched; it routes the ship step to the
            ' plain calls instead of the WithPreLine variants.
            Dim iTransactionID As Integer = -1

            Dim objPart As WELMETEC_Parts.parts = WS.Parts

            ' Lines that have pre-document lines must be matched to one of them by the scanned
            ' serial, the source location and the location typed in txtWHSLocation; the two
            ' trailing match arguments are passed as Nothing.
            If oTransaction.HasPreDocumentLines(Convert.ToInt32(strDetailID)) Then

                Dim iFrom As Integer
                Dim sFrom As String = txtWHSLocation.Text
                ' The value stays -1 when the location box is empty, so no warehouse lookup is
                ' made.
                iFrom = -1
                If Not String.IsNullOrEmpty(sFrom) Then
                    Dim objLocation As WELMETEC_Warehouse.warehouse = WS.Warehouse
                    iFrom = objLocation.GetWarehouseLocationID(sFrom)

                End If

                iTransactionID = oTransaction.MatchPreDocumentLineItem(Convert.ToInt32(strDetailID), Me.FromLocationID, iFrom, Me.txtSerialNumber.Text, Nothing, Nothing)

                ' A non-positive transaction ID means no unfulfilled pre-picked line fits this
                ' serial, so nothing is shipped and the function returns False.
                If iTransactionID <= 0 Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    MsgBox("The information given does not match any unfulfilled PrePicked assets!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

                    txtSerialNumber.SelectAll()
                    txtSerialNumber.Focus()

                    SaveSerialnumber = False
                    Cursor.Current = Cursors.Default

                    Exit Function
                End If

            End If

            ' The setting is compared case-insensitively to "true"; any other value takes the ship
            ' calls without the over-pick check.
            If (modCommonVariables.Settings.Item("PREVENT_OVERPICK").ToLower = "true") Then
                If iTransactionID > 0 Then
                    SaveSerialnumber = oShipping.ShipSerialNumberNoOverpickWithPreLine(strPartID2, txtSerialNumber.Text, strLocationID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                Else
                    SaveSerialnumber = oShipping.ShipSerialNumberNoOverpick(strPartID2, txtSerialNumber.Text, strLocationID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))
                End If

                ' A False result from a no-overpick call is reported as an over pick; either the
                ' popup setting or bLoadBins selects a modal box, otherwise the status label is
                ' used.
                If SaveSerialnumber = False Then
                    If (modCommonVariables.Settings.Item("PREVENT_OVERPICK_POPUP").ToLower = "true") OrElse bLoadBins Then
                        SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                        Cursor.Current = Cursors.Default
                        MsgBox("Over Pick", MsgBoxStyle.Exclamation)
                        txtSerialNumber.SelectAll()
                        txtSerialNumber.Focus()
                    Else
                        txtSerialNumber.SelectAll()
                        txtSerialNumber.Focus()
                        SetMessage("Over Pick", modCommonVariables.MessageColor.Bad_RED)
                        SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                        Cursor.Current = Cursors.Default
                    End If

                    SaveSerialnumber = False

                    Exit Function
                End If

            Else
                If iTransactionID > 0 Then
                    SaveSerialnumber = oShipping.ShipSerialNumberWithPreLine(strPartID2, txtSerialNumber.Text, strLocationID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                Else
                    SaveSerialnumber = oShipping.ShipSerialNumber(strPartID2, txtSerialNumber.Text, strLocationID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))
                End If
            End If

            Cursor.Current = Cursors.Default

            Call SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
            Call SetMessage("Saved...", modCommonVariables.MessageColor.Good_GREEN)

            ' This line is reached only after a ship call, and the serial is stored in the same
            ' normalized form the duplicate check above compares against.
            aSerialNumber.Add(txtSerialNumber.Text.ToUpper.TrimEnd)
        Catch ex As Exception
            ' Any exception resets the cursor, shows Err's number and description in a box and on
            ' the label, and returns False; the serial is not added to aSerialNumber.
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            Call SetMessage(Err.Description, modCommonVariables.MessageColor.Bad_RED)
            SaveSerialnumber = False
        End Try

    End Function

    ''' <summary>
    ''' Treats the input box as a quantity: strips configured characters, requires a number and the
    ''' carton rule, ships the quantity from the selected order line, then adds it to the active
    ''' carton when To Carton is checked. The result is False on validation failure, over pick or
    ''' exception.
    ''' </summary>
    Private Function SavePartQTY() As Boolean

        'remove any characters from txtSerialNumber.Text based upon the qtychars removed
        If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
            ' The whole qtyCharsRemove string is removed wherever it occurs, not its characters
            ' one by one; for example, with "Q" configured, a scan of "Q12" becomes "12".
            txtSerialNumber.Text = txtSerialNumber.Text.Replace(Common.qtyCharsRemove, String.Empty)
        End If

        If Not IsNumeric(txtSerialNumber.Text) Then
            SavePartQTY = False
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            SetMessage("QTY Must be a number.", modCommonVariables.MessageColor.Bad_RED)
            txtSerialNumber.SelectAll()
            txtSerialNumber.Focus()
            Exit Function
        End If

        If bRequireCarton Then
            ' This is the same carton rule as for serials, checked before any order data is read
            ' or the cursor changes.
            If Not cbToCarton.Checked OrElse String.IsNullOrEmpty(cmbActiveCarton.SelectedValue) OrElse CInt(cmbActiveCarton.SelectedValue) <= 0 Then
                SavePartQTY = False
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                SetMessage("You must select a carton", modCommonVariables.MessageColor.Bad_RED)
                txtSerialNumber.SelectAll()
                txtSerialNumber.Focus()
                Exit Function
            End If
        End If

        Try
            Dim dv As DataView = New DataView
            Dim drv As DataRowView
            Dim strPartID As Double
            Dim strLocationID As Double
            Dim strDocumentID As Double
            Dim strDetailID As Double

            Cursor.Current = Cursors.WaitCursor

            ' This is the same row lookup as for serials, also capturing DocumentID; when more
            ' than one row matches, the last matching row supplies the values.
            dv.Table = dsResult.Tables(0)
            dv.RowFilter = "DocumentDetailID = " & cmbPartNumber.SelectedValue
            For Each drv In dv
                strPartID = drv.Row.Item("PartID")
                strLocationID = drv.Row.Item("LocationID")
                strDocumentID = drv.Row.Item("DocumentID")
                strDetailID = drv.Row.Item("DocumentDetailID")


                ' When locations are required and no source location is set yet, the row's
                ' FROMLocationID becomes the source, provided the column exists and is not null.
                If modCommonVariables.Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.FromLocationID <= 0 AndAlso dsResult.Tables(0).Columns.Contains("FROMLocationID") AndAlso drv.Row.Item("FROMLocationID") IsNot System.DBNull.Value Then
                    Me.FromLocationID = Convert.ToInt32(drv.Row.Item("FROMLocationID"))
                End If
            Next

            ' As a fallback, the active user's LocationID is used when the order row gave no
            ' positive source location.
            If modCommonVariables.Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.FromLocationID <= 0 AndAlso Me.FromLocationID <= 0 AndAlso modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("LocationID") IsNot System.DBNull.Value Then
                Me.FromLocationID = Convert.ToInt32(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("LocationID"))
            End If

            Dim objLocation As WELMETEC_Warehouse.warehouse = WS.Warehouse

            Dim iTransactionID As Integer = -1

            ' For quantities the match passes the source location, the location looked up from
            ' txtWHSLocation and the typed quantity, with the serial argument left Nothing.
            If oTransaction.HasPreDocumentLines(Convert.ToInt32(strDetailID)) Then
                'use the item line to lookup the Transaction ID of the picked object

                iTransactionID = oTransaction.MatchPreDocumentLineItem(Convert.ToInt32(strDetailID), Me.FromLocationID, objLocation.GetWarehouseLocationID(txtWHSLocation.Text), Nothing, Nothing, Convert.ToDouble(txtSerialNumber.Text))

                ' No matching unfulfilled pre-picked line means nothing is shipped and the cursor
                ' is reset before returning False.
                If iTransactionID <= 0 Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    modCommonVariables.MsgBox("The information given does not match any unfulfilled PrePicked items!", MsgBoxStyle.OkOnly + MsgBoxStyle.Critical)

                    txtSerialNumber.SelectAll()
                    txtSerialNumber.Focus()

                    SavePartQTY = False
                    Cursor.Current = Cursors.Default

                    Exit Function
                End If
            End If

            ' Two settings pick one of four ship calls, each with a WithPreLine form used when a
            ' transaction was matched. The location-required calls also pass FromLocationID. For
            ' example, INVENTORY_REQUIRE_LOCATION true, PREVENT_OVERPICK false and iTransactionID
            ' 57 lead to ShipPartFromLocationWithPreLine.
            If modCommonVariables.Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                If (modCommonVariables.Settings.Item("PREVENT_OVERPICK").ToLower = "true") Then

                    If iTransactionID > 0 Then
                        SavePartQTY = oShipping.ShipPartNoOverpickFromLocationWithPreLine(strPartID, Convert.ToDouble(txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, FromLocationID, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                    Else
                        SavePartQTY = oShipping.ShipPartNoOverpickFromLocation(strPartID, Convert.ToDouble(txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, FromLocationID, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))

                    End If

                    ' False from a no-overpick call is reported as an over pick; here only the
                    ' popup setting chooses between a box and the label, unlike the serial path,
                    ' which also checks bLoadBins.
                    If SavePartQTY = False Then

                        If (modCommonVariables.Settings.Item("PREVENT_OVERPICK_POPUP").ToLower = "true") Then
                            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                            Cursor.Current = Cursors.Default
                            MsgBox("Over Pick", MsgBoxStyle.Exclamation)
                            txtSerialNumber.SelectAll()
                            txtSerialNumber.Focus()
                        Else
                            txtSerialNumber.SelectAll()
                            txtSerialNumber.Focus()
                            SetMessage("Over Pick", modCommonVariables.MessageColor.Bad_RED)
                            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                            Cursor.Current = Cursors.Default
                        End If

                        SavePartQTY = False

                        Exit Function
                    End If

                Else
                    If iTransactionID > 0 Then
                        SavePartQTY = Me.oShipping.ShipPartFromLocationWithPreLine(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, FromLocationID, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                    Else
                        SavePartQTY = Me.oShipping.ShipPartFromLocation(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, FromLocationID, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))
                    End If
                End If

            Else
                If (modCommonVariables.Settings.Item("PREVENT_OVERPICK").ToLower = "true") Then
                    If iTransactionID > 0 Then
                        SavePartQTY = Me.oShipping.ShipPartNoOverpickWithPreLine(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                    Else
                        SavePartQTY = Me.oShipping.ShipPartNoOverpick(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))
                    End If

                    ' The over-pick handling is the same as in the location branch: a box or the
                    ' label, then False, with the carton step skipped.
                    If SavePartQTY = False Then

                        If (modCommonVariables.Settings.Item("PREVENT_OVERPICK_POPUP").ToLower = "true") Then
                            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                            Cursor.Current = Cursors.Default
                            MsgBox("Over Pick", MsgBoxStyle.Exclamation)
                            txtSerialNumber.SelectAll()
                            txtSerialNumber.Focus()
                        Else
                            txtSerialNumber.SelectAll()
                            txtSerialNumber.Focus()
                            SetMessage("Over Pick", modCommonVariables.MessageColor.Bad_RED)
                            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                            Cursor.Current = Cursors.Default
                        End If

                        SavePartQTY = False

                        Exit Function
                    End If

                Else
                    If iTransactionID > 0 Then
                        SavePartQTY = Me.oShipping.ShipPartWithPreLine(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")), iTransactionID)
                    Else
                        SavePartQTY = Me.oShipping.ShipPart(strPartID, Convert.ToDouble(Me.txtSerialNumber.Text), txtWHSLocation.Text.ToUpper, strDocumentID, strDetailID, Convert.ToString(modCommonVariables.dsACTIVE_USER.Tables(0).Rows.Item(0).Item("username")))
                    End If

                End If
            End If

            ' The carton entry uses the part ID resolved from the combo's display text through
            ' oPart, and the typed quantity; the last two arguments are passed as empty strings.
            If cbToCarton.Checked Then
                AddToCarton(CInt(cmbActiveCarton.SelectedValue), CInt(oPart.PartID(cmbPartNumber.Text)), CDbl(Me.txtSerialNumber.Text), "", "")
            End If

            ' Success feedback is given only after shipping and the optional carton step have both
            ' finished without an exception.
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
            SetMessage("Saved...", modCommonVariables.MessageColor.Good_GREEN)

        Catch ex As Exception
            ' Any exception, including one from the carton step, resets the cursor, reports Err's
            ' details in a box and on the label, and returns False.
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            Call SetMessage(Err.Description, modCommonVariables.MessageColor.Bad_RED)
            SavePartQTY = False
        End Try
    End Function

    ''' <summary>
    ''' Shows the text on lblMessage in green for Good_GREEN, red for Bad_RED and black for any
    ''' other MessageColor value.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As modCommonVariables.MessageColor)
        lblMessage.Text = strMessage
        If iColor = modCommonVariables.MessageColor.Good_GREEN Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.GREEN
        ElseIf iColor = modCommonVariables.MessageColor.Bad_RED Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.RED
        Else
            lblMessage.ForeColor = modCommonVariables.LabelColor.BLACK
        End If
    End Sub

End Class
