' Drives Enter-key navigation and the action buttons on the work order form. Enter in a custom
' text box moves focus along a fixed chain: txtCustom12 to txtCustom20, then txtCustomNumber1 to
' txtCustomNumber4, then the save button. Each GotFocus handler passes its label's top and box's
' bottom to MoveOnFocus. The buttons open the verification dialog for WorkOrderID, build the
' finished good through the inventory form after an optional fully-picked check, and print a work
' order label. Building lowers the shared _finishedGoodQtyNeeded and hides the build button once
' nothing remains.
Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ' Handle keyboard input to simulat "Tab" Key feature.
    Private Sub txtCustom11_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom11.KeyPress
        ' ChrW of Keys.Return is the carriage-return character, so only Enter starts the chain;
        ' every other key falls through to the text box untouched.
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            ' Fields are tried in a fixed order and hidden ones are skipped. If txtCustom12 and
            ' txtCustom13 are hidden but txtCustom14 is shown, focus lands on txtCustom14. A new
            ' field must be inserted here and in every later handler whose chain should pass
            ' through it.
            If txtCustom12.Visible Then
                txtCustom12.Focus()
                ' Selecting the whole text lets the user overwrite the old value just by typing.
                txtCustom12.SelectAll()
            ElseIf txtCustom13.Visible Then
                txtCustom13.Focus()
                txtCustom13.SelectAll()
            ElseIf txtCustom14.Visible Then
                txtCustom14.Focus()
                txtCustom14.SelectAll()
            ElseIf txtCustom15.Visible Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()
            ElseIf txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                ' Reached only when none of the later fields is visible, so Enter in the last
                ' shown field moves to the save button rather than wrapping back to the top.
                Me.btnSaveInfo.Focus()
            End If
            ' Marking the key handled stops the text box from processing the Return character
            ' itself after focus has already moved.
            e.Handled = True
        End If
    End Sub
    ' Move the selected text box to the top of the screen (or carrier control) so the keyboard doesn't block it
    Private Sub txtCustom12_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom12.GotFocus
        ' The label's top is passed rather than the box's own top, so the caption above the box
        ' stays in view together with it.
        Me.MoveOnFocus(Me.lblCustom12.Top, Me.txtCustom12.Bottom)
    End Sub

    ''' <summary>
    ''' Same Enter handling as txtCustom11, with the chain starting one field later at txtCustom13.
    ''' </summary>
    Private Sub txtCustom12_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom12.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom13.Visible Then
                txtCustom13.Focus()
                txtCustom13.SelectAll()
            ElseIf txtCustom14.Visible Then
                txtCustom14.Focus()
                txtCustom14.SelectAll()
            ElseIf txtCustom15.Visible Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()
            ElseIf txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                ' Save button fallback when no field after txtCustom12 is visible.
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom13_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom13.GotFocus
        ' As with txtCustom12, MoveOnFocus gets the span from the label's top to the box's bottom.
        Me.MoveOnFocus(Me.lblCustom13.Top, Me.txtCustom13.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom14. If txtCustom14 through txtCustom20 are all hidden, focus
    ''' jumps straight to the first visible txtCustomNumber box.
    ''' </summary>
    Private Sub txtCustom13_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom13.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom14.Visible Then
                txtCustom14.Focus()
                txtCustom14.SelectAll()
            ElseIf txtCustom15.Visible Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()
            ElseIf txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            ' Handled is set whichever branch was taken, including the save button fallback.
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom14_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom14.GotFocus
        ' Same label-top and box-bottom span as the other custom fields.
        Me.MoveOnFocus(Me.lblCustom14.Top, Me.txtCustom14.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom15; this order must match the one in the handlers above.
    ''' </summary>
    Private Sub txtCustom14_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom14.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom15.Visible Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()
            ElseIf txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                ' With every later field hidden, Enter here goes directly to the save button.
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom15_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom15.GotFocus
        ' Keeps lblCustom15 and txtCustom15 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom15.Top, Me.txtCustom15.Bottom)
    End Sub

    ''' <summary>
    ''' Five text fields and four number fields remain in this chain, tried in that order.
    ''' </summary>
    Private Sub txtCustom15_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom15.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom16.Visible Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()
            ElseIf txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom16_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom16.GotFocus
        ' Keeps lblCustom16 and txtCustom16 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom16.Top, Me.txtCustom16.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom17. For example, if only txtCustomNumber2 is visible after this
    ''' box, Enter focuses it and selects its text.
    ''' </summary>
    Private Sub txtCustom16_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom16.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom17.Visible Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom17_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom17.GotFocus
        ' Keeps lblCustom17 and txtCustom17 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom17.Top, Me.txtCustom17.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom18 and continues into the number fields.
    ''' </summary>
    Private Sub txtCustom17_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom17.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom18.Visible Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom18_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom18.GotFocus
        ' Keeps lblCustom18 and txtCustom18 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom18.Top, Me.txtCustom18.Bottom)
    End Sub

    ''' <summary>
    ''' Only txtCustom19 and txtCustom20 remain among the text fields before the number fields are
    ''' tried.
    ''' </summary>
    Private Sub txtCustom18_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom18.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom19.Visible Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom19_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom19.GotFocus
        ' Keeps lblCustom19 and txtCustom19 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom19.Top, Me.txtCustom19.Bottom)
    End Sub

    ''' <summary>
    ''' txtCustom20 is the last text field tried before the number fields.
    ''' </summary>
    Private Sub txtCustom19_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom19.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustom20.Visible Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub txtCustom20_GotFocus(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtCustom20.GotFocus
        ' Keeps lblCustom20 and txtCustom20 in view together when the box gains focus.
        Me.MoveOnFocus(Me.lblCustom20.Top, Me.txtCustom20.Bottom)
    End Sub

    ''' <summary>
    ''' As the last custom text field, this box hands Enter straight to the number fields,
    ''' txtCustomNumber1 to txtCustomNumber4, then to the save button.
    ''' </summary>
    Private Sub txtCustom20_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom20.KeyPress
        If (e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return)) Then
            If txtCustomNumber1.Visible Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()
            Else
                Me.btnSaveInfo.Focus()
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub btnVerifyWO_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnVerifyWO.Click
        ' Verify work order immediately
        Dim oVerifyWO As New frmWorkOrderVerify(frmWorkOrderVerify.VerificationIndicator.Verified)
        ' The ID is set before ShowDialog so the dialog already has it when it opens.
        oVerifyWO.WorkOrderID = WorkOrderID
        oVerifyWO.ShowDialog()
        ' A form closed after ShowDialog is not disposed automatically, so it is released here.
        oVerifyWO.Dispose()
    End Sub

    Private Sub btnBuildGood_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuildGood.Click
        ' The setting is lower-cased, so "True" or "TRUE" turn the check on. Any other value, such
        ' as "false" or "yes", skips it and goes straight to building.
        If Settings("WORK_ORDER_REQUIRE_FULLYPICKED_TO_BUILD").ToLower = "true" Then
            ' The refresh handler is called directly with Nothing for both arguments, before the
            ' loop reads the grid's data source, so the check sees whatever that handler leaves
            ' bound.
            Call picRefresh_Click(Nothing, Nothing)

            Dim wasNotPicked As Boolean = False
            ' Assumes the grid is bound to a DataTable whose rows carry QTY and QTYPicked values
            ' convertible with CDec.
            Dim dt As DataTable = CType(dgWorkOrderLines.DataSource, DataTable)
            For Each r As DataRow In dt.Rows
                ' A line counts as not picked when its ordered quantity exceeds its picked
                ' quantity. QTY 5 with QTYPicked 3 blocks the build, while 5 and 5, or 5 and 6,
                ' pass.
                If CDec(r("QTY")) > CDec(r("QTYPicked")) Then
                    wasNotPicked = True
                    ' One short line is enough to block the build, so the remaining rows are not
                    ' checked.
                    Exit For
                End If
            Next

            If wasNotPicked Then
                MsgBox("All lines must be picked before the finished good can be built!")
                ' Go back to Order lines
                Me.TabControl1.SelectedIndex = 2
                ' Returning here means the inventory form never opens and no quantities change.
                Return
            End If
        End If

        Dim invForm As New frmInventory
        ' The wait cursor is set before setup, which runs before the form is shown.
        Cursor.Current = Cursors.WaitCursor
        ' Name, ID, finished good part and remaining quantity are handed over before the form is
        ' shown, so it opens set up for this build.
        invForm.SetupForWorkOrder(WorkOrderName, WorkOrderID, _finishedGoodPartName, _finishedGoodQtyNeeded)
        ' Only an OK result records anything; any other result leaves the work order and the
        ' remaining quantity as they were.
        If invForm.ShowDialog() = Windows.Forms.DialogResult.OK Then
            ' Records the quantity the inventory form reports as added against this work order's
            ' name.
            oWorkOrder.AddFinishedGoodQty(WorkOrderName, invForm.finalAddedQty)
            ' Remaining quantity drops by the amount just added. Needing 10 and adding 4 leaves 6
            ' and the button stays; adding 6 more leaves 0.
            _finishedGoodQtyNeeded = CDec(CDbl(_finishedGoodQtyNeeded) - invForm.finalAddedQty)
            If _finishedGoodQtyNeeded <= 0 Then
                ' The button hides at zero or below, so adding more than needed also hides it.
                btnBuildGood.Visible = False
            End If
        End If
        ' Disposed whatever the dialog result, for the same reason as the verification dialog.
        invForm.Dispose()
    End Sub

    Private Sub printWorkOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles printWorkOrder.Click
        Dim Notif As WELMETEC_Notification.notification
        ' The print object is built with the configured printer IP.
        Dim oPrint As New cPrint(SystemConstants.PrinterIP)
        ' Gets the notification object from WS that fills the label template below.
        Notif = WS.Notification()
        ' The "WorkOrderLabel" template is filled by passing the "WorkOrderID" key and the current
        ' WorkOrderID as text. The result becomes the label data.
        Dim labelData As New String(Notif.GenericTeplateSQLReplace("WorkOrderLabel", "WorkOrderID", CStr(WorkOrderID)))
        ' The label goes to the print object's PORT_PRINT_ADDRESS with the PORTABLE printer type;
        ' the remaining arguments are fixed values.
        oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, labelData, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
    End Sub

End Class
