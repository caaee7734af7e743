''' <summary>
''' Edits one shipping carton of a sales order: its tracking number, its notes and the part lines
''' packed in it, all through the shipping and transactions service objects. Loading fills the
''' header fields and the line grid for this carton, then binds the order lines to the part dropdown
''' and builds a lookup of each line's part ID, picked quantity and ordered quantity. Choosing a
''' part in the dropdown or the grid decides whether Add or Update/Delete is offered, by matching
''' the grid's part name against the selected order row. Every add, update or delete reloads the
''' grid and reruns the selection handler so the buttons match the new lines. Pressing Enter moves
''' focus from the header fields on to quantity entry.
''' </summary>
Public Class frmShippingCartons
    Implements frmBaseInterface

#Region " Class Declarations "
    ''' <summary>
    ''' Must be created before PreFormatWindow runs in the constructor.
    ''' </summary>
    Friend WithEvents menTop As TopMenu
    Private myContainerID As Integer
    Private myDocNumber As String
    Private myDocID As Integer
    ''' <summary>
    ''' Keyed by DocumentDetailID text, with values of the form "PartID|QTYShipped|QTY", for example
    ''' "412|5|8"; index 1 is the picked quantity that caps adds and updates.
    ''' </summary>
    Private nvcPartQtyOrdered As Collections.Specialized.NameValueCollection
    ''' <summary>
    ''' Part ID of the order line currently selected in the dropdown; it is sent with every insert
    ''' and update.
    ''' </summary>
    Private SelectedPartID As Integer
    ''' <summary>
    ''' Position of the PartName column in the trimmed grid, recomputed by each LoadDataGrid call.
    ''' </summary>
    Private PartNameColumnIndex As Integer = 0
    Private oShipping As WELMETEC_Shipping.shipping
    Private oTransactions As WELMETEC_Transactions.transactions
#End Region

    ''' <summary>
    ''' Gets the service objects and menu first, then stores the order number and carton ID that
    ''' every later service call uses.
    ''' </summary>
    Public Sub New(ByVal DocNumber As String, ByVal ContainerID As Integer)
        MyBase.New()

        Me.menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.SaveAndClose})
        oShipping = WS.Shipping()
        oTransactions = WS.Transactions()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        myDocNumber = DocNumber
        myContainerID = ContainerID
        SystemUtil.PreFormatWindow(Me, menTop)  'Required by this Interface.... Always add menu before calling!

    End Sub

#Region "Form Events"
    Private Sub frmShippingCartons_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        SystemUtil.FormatWindow(Me)

        LoadData()
        ' Runs the selection handler explicitly once the grid and lookup both exist, so the
        ' quantity fields and buttons reflect the first part.
        ddPart_SelectedIndexChanged(Nothing, Nothing)
        txtTracking.Focus()

    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        ' The form closes even when Save stops early because the tracking number is blank.
        If MsgBox("Save before closing?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then Save()
        Me.Close()
    End Sub

    Private Sub menTop_SaveAndClose() Handles menTop.SaveAndClose
        Save()
        ' Save returns with the tracking box still empty when it rejects the input, so this check
        ' keeps the form open for the user to fill it in.
        If txtTracking.Text.Trim = "" Then Exit Sub
        Me.Close()
    End Sub

#End Region

#Region "Data Methods"

    ''' <summary>
    ''' Fills the header from the carton list, reloads the grid, then rebuilds the part lookup and
    ''' dropdown from the order lines; it is called on load and after Add All.
    ''' </summary>
    Private Sub LoadData()

        ' Get the container info from carton lines
        Cursor.Current = Cursors.WaitCursor
        Dim ds As DataSet = oShipping.ReturnCartonList(myDocNumber)
        Cursor.Current = Cursors.Default

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            Dim row As DataRow
            For Each row In ds.Tables(0).Rows
                ' Only the row for this carton fills the header; if no row matches, the fields
                ' keep their previous values.
                If row("CartonID") = myContainerID Then
                    txtName.Text = row("CartonNumber").ToString & " of " & row("CartonTotal").ToString & " for:" & myDocNumber
                    If Not row("TrackingNumber") Is DBNull.Value Then
                        txtTracking.Text = row("TrackingNumber")
                    End If
                    If Not row("Notes") Is DBNull.Value Then
                        txtNotes.Text = row("Notes")
                    End If
                    If Not row("DocumentID") Is DBNull.Value Then
                        myDocID = row("DocumentID")
                    End If
                End If
            Next
        Else
            ' Leaving here skips both the grid and the order lines, so the dropdown stays unbound.
            MsgBox("Carton Data Not Found!")
            Exit Sub
        End If

        LoadDataGrid()

        Cursor.Current = Cursors.WaitCursor
        ds = oTransactions.SalesOrderDocument(myDocNumber)
        Cursor.Current = Cursors.Default

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then

            ' The collection is reused across reloads; clearing it matters because
            ' NameValueCollection.Add on an existing key joins the values with a comma, which
            ' would break the later Split on "|".
            If nvcPartQtyOrdered Is Nothing Then
                nvcPartQtyOrdered = New Collections.Specialized.NameValueCollection
            Else
                nvcPartQtyOrdered.Clear()
            End If

            Dim row As DataRow
            For Each row In ds.Tables(0).Rows
                nvcPartQtyOrdered.Add(row("DocumentDetailID").ToString, row("PartID").ToString & "|" & row("QTYShipped").ToString & "|" & row("QTY").ToString)
            Next

            ' Binding happens after the lookup is filled, so any selection event raised by the
            ' binding finds its entry.
            ddPart.DataSource = ds.Tables(0)
            ddPart.DisplayMember = "PartName"
            ddPart.ValueMember = "DocumentDetailID"
        Else
            MsgBox("Order has no Lines!")
            Exit Sub
        End If

    End Sub

    ''' <summary>
    ''' Reduces the carton-line table to the CartonLineID, QTY, PartDescription and PartName columns
    ''' and records where PartName ends up.
    ''' </summary>
    Private Sub LoadDataGrid()
        PartNameColumnIndex = 0

        Dim iDefaultCols As Integer = 0
        Dim included As Boolean = False

        Cursor.Current = Cursors.WaitCursor
        Dim ds As DataSet = oShipping.ReturnCartonLines(myContainerID)

        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            Dim iLastCol As Integer
            Dim iCol As Integer = 0
            iLastCol = ds.Tables(0).Columns.Count - 1
            For i As Integer = 0 To ds.Tables(0).Columns.Count - 1
                ' Walking backwards means RemoveAt only shifts columns that have already been
                ' visited.
                Dim rCol As Integer = iLastCol - i 'walking the columns from last to first

                Select Case ds.Tables(0).Columns(rCol).ColumnName
                    Case "CartonLineID"
                        If Not included Then
                            iDefaultCols += 1
                        End If
                    Case "QTY"
                        If Not included Then
                            iDefaultCols += 1
                        End If
                    Case "PartDescription"
                        If Not included Then
                            iDefaultCols += 1
                        End If
                    Case "PartName"
                        '   Number of default columns that come after PartName
                        PartNameColumnIndex = iDefaultCols
                    Case Else
                        ds.Tables(0).Columns.RemoveAt(rCol) 'remove all grid columns not belonging to default view
                End Select
            Next

            ' Example: the columns CartonLineID, X, PartName, Y, QTY, PartDescription, walked from
            ' the end, give PartDescription and QTY before PartName (count 2); four columns
            ' remain, so 4 - 1 - 2 = 1. Without a PartName column the result is the last column.
            PartNameColumnIndex = ds.Tables(0).Columns.Count - 1 - PartNameColumnIndex 'change from original index to new index

            dgLines.DataSource = ds.Tables(0)
        Else
            MsgBox("Carton Lines Not Found!")
        End If
        Cursor.Current = Cursors.Default

    End Sub

    Private Sub cmdAddAll_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddAll.Click
        Cursor.Current = Cursors.WaitCursor
        ' Adds carton lines for every part that is still outstanding, then reports the service's
        ' result.
        Dim ds As DataSet = oShipping.InsertCartonLinesForRemainingParts(myContainerID)
        ' Service calls report failure by returning a table whose first column is named "Error";
        ' any other result counts as success.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Columns.Count > 0 AndAlso ds.Tables(0).Columns(0).ColumnName = "Error" Then
            'Returned an error
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            ' Trailing ".00000" is stripped from numbers embedded in the error text.
            MsgBox(ds.Tables(0).Rows(0).Item("Error").ToString.Replace(".00000", ""))
        Else
            lblStatus.Text = "All Picked Parts Added."
            SystemUtil.PlaySound(GOOD_SOUND)
        End If
        Cursor.Current = Cursors.Default

        ' A full reload refreshes the picked quantities in the lookup as well as the grid.
        LoadData()

    End Sub

    Private Sub ddPart_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles ddPart.SelectedIndexChanged

        ' Binding can raise this event before the lookup exists or while nothing is selected.
        If nvcPartQtyOrdered Is Nothing OrElse ddPart.SelectedValue Is Nothing Then Exit Sub

        If Not nvcPartQtyOrdered(ddPart.SelectedValue.ToString) Is Nothing Then
            Dim sPartQty() As String = nvcPartQtyOrdered(ddPart.SelectedValue.ToString).Split("|")
            ' Shows the ordered quantity, pre-fills the quantity box with the picked quantity and
            ' records the part ID; a malformed entry leaves all three unchanged.
            If sPartQty.Length >= 3 Then
                lblOrdQty.Text = sPartQty(2)
                txtQTY.Text = sPartQty(1)
                SelectedPartID = CInt(sPartQty(0))
            End If
        End If

        Dim bIsInCarton As Boolean = False
        Dim dtGrid As DataTable = TryCast(dgLines.DataSource, DataTable)
        If Not dtGrid Is Nothing AndAlso dtGrid.Rows.Count > 0 Then
            Dim i As Integer
            For i = 0 To dtGrid.Rows.Count - 1
                Dim ddi As DataRowView = Me.ddPart.SelectedItem

                ' The grid's part name is compared with the value at index 6 of the selected order
                ' row, trimmed on both sides; any matching grid row marks the part as already in
                ' the carton.
                If dgLines(i, PartNameColumnIndex).ToString.Trim = ddi.Item(6).ToString.Trim Then
                    bIsInCarton = True
                End If
            Next
        End If

        ' A part already in the carton can be updated or deleted, while one not yet in it can only
        ' be added.
        If bIsInCarton Then
            cmdAdd.Visible = False
            cmdUpdate.Visible = True
            cmdDelete.Visible = True
        Else
            cmdAdd.Visible = True
            cmdUpdate.Visible = False
            cmdDelete.Visible = False
        End If

    End Sub

    ''' <summary>
    ''' Validates the quantity against the picked amount, inserts a new carton line and then moves
    ''' on to the next part.
    ''' </summary>
    Private Sub cmdAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAdd.Click

        txtQTY.Text = txtQTY.Text.Trim

        'Valid Number
        If Not IsNumeric(txtQTY.Text) Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Qty Must be a Number!")
            Exit Sub
        End If

        ' Add requires more than zero, whereas UpdateLine accepts zero.
        If CDbl(txtQTY.Text) <= 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Qty Must be a Positive Number!")
            Exit Sub
        End If

        'Check that qty is less than or equal to what has been picked
        Dim dQTY As Double = CDbl(txtQTY.Text)
        Dim sPartQty() As String = nvcPartQtyOrdered(ddPart.SelectedValue.ToString).Split("|")
        ' Example: with "412|5|8" the picked quantity is 5, so entering 6 is refused and entering
        ' 5 is allowed.
        Dim PickedQty As Double = sPartQty(1).Trim

        If CDbl(txtQTY.Text) > PickedQty Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Not Updated. Qty cannot be greater than Picked Qty.")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor
        Dim ds As DataSet = oShipping.InsertCartonLine(myContainerID, SelectedPartID, dQTY, "", "")

        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Columns.Count > 0 AndAlso ds.Tables(0).Columns(0).ColumnName = "Error" Then
            'Returned an error
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(ds.Tables(0).Rows(0).Item("Error").ToString.Replace(".00000", ""))
        Else

            ' Advancing the dropdown raises the selection handler while the old grid is still
            ' shown, so the handler runs again after the reload.
            If ddPart.SelectedIndex + 1 < ddPart.Items.Count Then
                ddPart.SelectedIndex = ddPart.SelectedIndex + 1
            End If

            lblStatus.Text = "Line Added."
            SystemUtil.PlaySound(GOOD_SOUND)
            Cursor.Current = Cursors.Default
            LoadDataGrid()
            ddPart_SelectedIndexChanged(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Clicking a grid row selects the order line with the same part name, which raises the
    ''' selection handler; if several lines match, the last one wins.
    ''' </summary>
    Private Sub dgLines_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgLines.CurrentCellChanged
        For Each item As Object In ddPart.Items
            Dim ddi As DataRowView = item
            If ddi.Item(6).ToString.Trim = dgLines(dgLines.CurrentRowIndex, PartNameColumnIndex).ToString.Trim Then
                ddPart.SelectedItem = item
            End If
        Next
    End Sub

    ''' <summary>
    ''' Requires a non-blank tracking number, then stores the tracking number and notes on the
    ''' carton.
    ''' </summary>
    Private Sub Save()

        If txtTracking.Text.Trim = "" Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Invalid Tracking Number")
            lblStatus.Text = "Tracking Number Required."
            SystemUtil.PlaySound(BAD_SOUND)
            txtTracking.Focus()
            txtTracking.SelectAll()
            Exit Sub
        End If

        'Save the tracking info on the container
        Cursor.Current = Cursors.WaitCursor
        oShipping.UpdateCartonWithNotes(myContainerID, txtTracking.Text, txtNotes.Text)
        lblStatus.Text = "Tracking & Notes Saved."
        SystemUtil.PlaySound(GOOD_SOUND)
        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Validates the quantity as Add does, except that zero is allowed, then updates one carton
    ''' line of the selected part.
    ''' </summary>
    Private Sub UpdateLine()

        txtQTY.Text = txtQTY.Text.Trim

        'Valid Number
        If Not IsNumeric(txtQTY.Text) Then
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Qty Must be a Number!")
            Exit Sub
        End If

        If CDbl(txtQTY.Text) < 0 Then
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Qty cannot be Negative!")
            Exit Sub
        End If

        'Check that qty is less than or equal to what has been picked
        Dim sPartQty() As String = nvcPartQtyOrdered(ddPart.SelectedValue.ToString).Split("|")
        Dim PickedQty As Double = sPartQty(1).Trim

        If CDbl(txtQTY.Text) > PickedQty Then
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Not Updated. Qty cannot be greater than Picked Qty.")
            Exit Sub
        End If

        ' The value is -1 when the grid has no current row.
        Dim iLineID As Integer = GetContainerLineID()
        Dim ddSel As DataRowView = Me.ddPart.SelectedItem
        Dim dtLines As DataTable = TryCast(dgLines.DataSource, DataTable)
        ' The current grid row is kept when it holds the selected part, so one of several lines
        ' of that part can be updated; otherwise the selected part's first carton line is used.
        If Not ddSel Is Nothing AndAlso Not dtLines Is Nothing AndAlso Not (iLineID >= 0 AndAlso _
            dgLines(dgLines.CurrentRowIndex, PartNameColumnIndex).ToString.Trim = ddSel.Item(6).ToString.Trim) Then
            For i As Integer = 0 To dtLines.Rows.Count - 1
                If dgLines(i, PartNameColumnIndex).ToString.Trim = ddSel.Item(6).ToString.Trim Then
                    ' Column 0 is read as the line ID, as GetContainerLineID also does.
                    iLineID = CInt(dgLines(i, 0).ToString.Trim)
                    Exit For
                End If
            Next
        End If
        Cursor.Current = Cursors.WaitCursor
        Dim ds As DataSet = oShipping.UpdateCartonLine(iLineID, myContainerID, SelectedPartID, CDbl(txtQTY.Text), "", "")

        If ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Columns.Count > 0 AndAlso ds.Tables(0).Columns(0).ColumnName = "Error" Then
            'Returned an error
            Cursor.Current = Cursors.Default
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(ds.Tables(0).Rows(0).Item("Error").ToString.Replace(".00000", ""))
        Else
            lblStatus.Text = "Line Updated."
            SystemUtil.PlaySound(GOOD_SOUND)
            Cursor.Current = Cursors.Default
            LoadDataGrid()
            ddPart_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    ''' <summary>
    ''' Deletion is done by updating the current grid row's line to a quantity of zero, the same
    ''' call UpdateLine uses.
    ''' </summary>
    Private Sub DeleteLine()

        'Update this part qty to 0
        Dim iLineID As Integer = GetContainerLineID()
        Cursor.Current = Cursors.WaitCursor
        oShipping.UpdateCartonLine(iLineID, myContainerID, SelectedPartID, 0, "", "")
        lblStatus.Text = "Line Deleted."
        SystemUtil.PlaySound(GOOD_SOUND)
        Cursor.Current = Cursors.Default
        LoadDataGrid()
        ddPart_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        Save()
    End Sub

    Private Sub cmdUpdate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdUpdate.Click
        UpdateLine()
    End Sub

    Private Sub cmdDelete_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdDelete.Click
        If MsgBox("Are you sure you want to remove this item from the carton?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            DeleteLine()
        End If
    End Sub

    ''' <summary>
    ''' Reads the first grid column of the current row as the carton line ID, returning -1 when
    ''' there is no current row or the value does not convert.
    ''' </summary>
    Private Function GetContainerLineID() As Integer
        Dim iLine As Integer = -1
        If Not dgLines Is Nothing Then
            If dgLines.CurrentRowIndex >= 0 Then
                Try
                    iLine = CInt(dgLines(dgLines.CurrentRowIndex, 0).ToString.Trim)
                Catch ex As Exception
                    'Eat any error
                End Try
            End If
        End If
        GetContainerLineID = iLine
    End Function

#End Region

#Region "Textbox Events"

    Private Sub txtName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtName.KeyPress
        ' Enter moves along the chain of name, tracking, notes, part and quantity instead of
        ' inserting a character.
        If e.KeyChar = Chr(Keys.Enter) Then
            txtTracking.Focus()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Selecting all the text lets a scanned or typed value replace the old one.
    ''' </summary>
    Private Sub txtTracking_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtTracking.GotFocus
        txtTracking.SelectAll()
    End Sub

    Private Sub txtTracking_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTracking.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtNotes.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtNotes_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtNotes.GotFocus
        txtNotes.SelectAll()
    End Sub

    Private Sub txtNotes_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNotes.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            ' Enter in the notes box saves the header before moving on to part entry.
            Save()
            ddPart.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub ddPart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles ddPart.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            txtQTY.Focus()
            e.Handled = True
        End If
    End Sub

    Private Sub txtQTY_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQTY.GotFocus
        txtQTY.SelectAll()
    End Sub

    Private Sub txtQTY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY.KeyPress
        ' Enter runs whichever of Add or Update is currently shown, as set by the selection
        ' handler.
        If e.KeyChar = Chr(Keys.Enter) Then
            If Me.cmdAdd.Visible = True Then
                Me.cmdAdd_Click(Nothing, Nothing)
            ElseIf Me.cmdUpdate.Visible = True Then
                Me.cmdUpdate_Click(Nothing, Nothing)
            End If
            e.Handled = True
        End If
    End Sub

#End Region

#Region "Buttons"

    ''' <summary>
    ''' The unit-of-measure dialog returns its result through the global dUOM_Qty.
    ''' </summary>
    Private Sub btnUoM_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        'Open the UoM screen
        Dim ofrmUom As New frmUoMCalc(ddPart.Text, Nothing, -1, frmUoMCalc.UoMActions.OrderPick)
        ofrmUom.ShowDialog()
        ofrmUom.Dispose()
        'Apply the value
        If dUOM_Qty > 0 Then
            txtQTY.Text = dUOM_Qty.ToString
        End If
        'Clean up Globals
        dUOM_Qty = -1
        txtQTY.Focus()
    End Sub

    Private Sub cmdAttributes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdAttributes.Click
        ' Opens the attribute editor for the same order and carton as a modal dialog.
        Dim frmAttributes As frmShippingCartonAttributes = New frmShippingCartonAttributes(myDocNumber, myContainerID)
        frmAttributes.ShowDialog()
    End Sub

#End Region

    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level key presses go to the shared handler for forms that implement the base
        ' interface.
        SystemUtil.CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    ''' <summary>
    ''' Escape behaves like the Close menu button, including the prompt to save.
    ''' </summary>
    Sub FormEscape() Implements frmBaseInterface.FormEscape
        menTop_CloseOnly()
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Try
            Dim PORTPrint As cPrint = New cPrint(SystemConstants.PrinterIP)
            ' Fills the "CartonLabel2" template with this carton's ID as the @CartonID parameter
            ' and sends it to the portable printer.
            Dim Label As String = PORTPrint.GenericParameterTemplate("CartonLabel2", _
                "@CartonID", CStr(myContainerID))
            PORTPrint.PrintLabel(PORTPrint.PORT_PRINT_ADDRESS, Label, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
        Catch ex As Exception
            Throw ex
        End Try
    End Sub

End Class
