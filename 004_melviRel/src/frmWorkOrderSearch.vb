' Lets the user find a work order in one of three ways: by open date, by a client picked in a
' lookup box, or by work order name. Each search fills one shared grid. Each search button, and
' the Enter key in its input, calls oWorkOrder and hands the first returned table to ShowResults,
' which rebuilds the grid's column styles from that table before binding it. Open passes the
' selected row's first cell to frmCaller and then closes the form. The print buttons fill a label
' template with the selected row's fifth cell and send it to the printer.
Imports PartLookUpBox
Public Class frmWorkOrderSearch : Implements frmBaseInterface
    Private Sub frmWorkOrderSearch_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' The form opens at the position stored by the splash form.
        Me.Top = frmSplash._Top
        Me.Left = frmSplash._Left
        SetupForm()

        ' The lookup box is built at runtime and laid over cmbClientPlaceHolder, taking its
        ' location, width and parent container. Assigning the WithEvents field here is what
        ' connects glkClient_KeyPress to this box, and BringToFront keeps the box above the
        ' placeholder.
        glkClient = New GenericLookupBox(New ClientLookupMethod)
        glkClient.Location = cmbClientPlaceHolder.Location
        glkClient.Width = cmbClientPlaceHolder.Width
        cmbClientPlaceHolder.Parent.Controls.Add(glkClient)
        glkClient.BringToFront()
        glkClient.Focus()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        TabControl1.SelectedIndex = 2
        ' The last Focus call wins, so the cursor ends up in txtWorkOrderName rather than in the
        ' client box focused above.
        txtWorkOrderName.Focus()
    End Sub
    Private Sub SetupForm()
        ' The date text starts as today's date. The quick buttons below replace it with a date 1,
        ' 7 or 30 days back, and btnLookupByDate_Click parses it back with CDate.
        DateTimePicker1.Text = Today.ToString("MM/dd/yyyy")
    End Sub
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        ' A negative CurrentRowIndex means no row is current, for example when no search has been
        ' run yet.
        If dgWorkOrders.CurrentRowIndex >= 0 Then
            ' The first column of the current row is passed as text to frmCaller.Open before this
            ' form closes.
            frmCaller.Open(dgWorkOrders.Item(dgWorkOrders.CurrentRowIndex, 0).ToString)
            Me.Close()
        Else
            MsgBox("No Work Order was Selected.", MsgBoxStyle.Exclamation)
        End If
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnLast1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast1.Click
        DateTimePicker1.Text = Today.AddDays(-1).ToString("MM/dd/yyyy")
    End Sub

    Private Sub btnLast7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast7.Click
        DateTimePicker1.Text = Today.AddDays(-7).ToString("MM/dd/yyyy")
    End Sub

    Private Sub btnLast30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast30.Click
        DateTimePicker1.Text = Today.AddDays(-30).ToString("MM/dd/yyyy")
    End Sub

    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        ' Chr(13) is Enter. The search handler ignores its sender and args, so passing Nothing is
        ' fine, and setting Handled stops further processing of the key.
        If e.KeyChar = Chr(13) Then
            btnLookupByDate_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub tabOpenOrds_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabDate.GotFocus
        ' Entering the date tab moves focus into the picker and selects its text, so typing
        ' replaces the date.
        DateTimePicker1.Focus()
        DateTimePicker1.SelectAll()
    End Sub
    Private Sub btnLookupByDate_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookupByDate.Click
        Dim dsResults As DataSet

        Try
            ' CDate throws if the picker text cannot be parsed, and that error is handled by the
            ' same Catch as a failed search.
            dsResults = oWorkOrder.SearchOpenWorkOrdersByDate2(CDate(DateTimePicker1.Text), True)
        Catch ex As Exception
            ' On any failure the grid is unbound and its styles removed, so results from an
            ' earlier search are not left showing next to the error message.
            dgWorkOrders.TableStyles.Clear()
            dgWorkOrders.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try

        ' If the result is Nothing or has no tables, the grid keeps whatever it showed before.
        If Not dsResults Is Nothing AndAlso dsResults.Tables.Count > 0 Then
            ShowResults(dsResults.Tables(0))
        End If
    End Sub

    Private Sub btnLookupByClient_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookupByClient.Click
        Dim dsResults As DataSet

        Try
            ' The client text is searched as it stands, and the checkbox limits the results to
            ' open orders.
            dsResults = oWorkOrder.SearchWorkOrderClient(glkClient.Text, cbShowOnlyOpenByClient.Checked)
        Catch ex As Exception
            dgWorkOrders.TableStyles.Clear()
            dgWorkOrders.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try

        If Not dsResults Is Nothing AndAlso dsResults.Tables.Count > 0 Then
            ShowResults(dsResults.Tables(0))
        End If
    End Sub

    Private Sub glkClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles glkClient.KeyPress
        If e.KeyChar = Chr(13) Then
            btnLookupByClient_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub btnLookupByWorkOrderName_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLookupByWorkOrderName.Click
        Dim dsResults As DataSet

        Try
            dsResults = oWorkOrder.SearchWorkOrderName(txtWorkOrderName.Text)
        Catch ex As Exception
            dgWorkOrders.TableStyles.Clear()
            dgWorkOrders.DataSource = Nothing
            MsgBox(ex.Message, MsgBoxStyle.Information)
            Exit Sub
        End Try

        If Not dsResults Is Nothing AndAlso dsResults.Tables.Count > 0 Then
            ShowResults(dsResults.Tables(0))
        End If
    End Sub

    Private Sub tabWONumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles tabWONumber.GotFocus
        txtWorkOrderName.Focus()
        txtWorkOrderName.SelectAll()
    End Sub

    Private Sub txtWorkOrderName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWorkOrderName.KeyPress
        If e.KeyChar = Chr(13) Then
            btnLookupByWorkOrderName_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub
    Private Sub ShowResults(ByRef dt As DataTable)
        Dim dc As DataColumn
        Dim oTextColumn As DataGridTextBoxColumn

        DataGridTableStyle1.GridColumnStyles.Clear()
        dgWorkOrders.TableStyles.Clear()
        Dim oStyle As New DataGridTableStyle
        ' This style only applies while the bound table's TableName is "Table"; for any other name
        ' the grid shows its default columns.
        oStyle.MappingName = "Table"

        For Each dc In dt.Columns
            oTextColumn = New DataGridTextBoxColumn
            oTextColumn.NullText = ""
            oTextColumn.HeaderText = dc.ColumnName
            oTextColumn.MappingName = dc.ColumnName
            ' Every column starts 50 wide, Int32 columns shrink to 20, and later name tests
            ' override earlier ones. For example, an Int32 column named "WO#" ends up 80 wide,
            ' because the name test runs after the type test.
            oTextColumn.Width = 50

            If dc.DataType.Name = ("Int32") Then
                oTextColumn.Width = 20
            End If
            If dc.ColumnName.ToLower.IndexOf("wo#") <> -1 Then
                oTextColumn.Width = 80
            End If
            If dc.ColumnName.ToLower.IndexOf("status") <> -1 Then
                oTextColumn.Width = 80
            End If
            If dc.ColumnName.ToLower.IndexOf("client") <> -1 Then
                oTextColumn.Width = 80
            End If
            If dc.ColumnName.ToLower.IndexOf("Location") <> -1 Then
                oTextColumn.HeaderText = "Shipped"
                oTextColumn.Width = 50
            End If
            If dc.ColumnName.ToLower.IndexOf("Type") <> -1 Then
                oTextColumn.HeaderText = "Received"
                oTextColumn.Width = 50
            End If
            ' Names are lowercased before matching, so "QtyOrdered" becomes "qtyordered", matches,
            ' and is shown as "Ordered".
            If dc.ColumnName.ToLower.IndexOf("qty") <> -1 Then
                oTextColumn.HeaderText = "Ordered"
                oTextColumn.Width = 50
            End If
            oStyle.GridColumnStyles.Add(oTextColumn)
        Next
        dgWorkOrders.TableStyles.Add(oStyle)

        ' Binding happens after the new style is added, so the grid picks up the widths and
        ' headers set above.
        dgWorkOrders.DataSource = dt
    End Sub
    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Form key presses go to SystemUtil.CallFormKeyDown; FormEscape is the interface hook it
        ' can use to close this form.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    Private Sub printWorkOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles printWorkOrderSearchBtn.Click, printWorkOrderLookupBtn.Click, printWorkOrderClientBtn.Click

        If dgWorkOrders.CurrentRowIndex >= 0 Then

            Dim oNotification As WELMETEC_Notification.notification
            Dim label As New cPrint(SystemConstants.PrinterIP)
            oNotification = WS.Notification()
            Dim message As String

            With oNotification
                ' The "WorkOrderLabel" template has its "WorkOrderID" part replaced with the fifth
                ' cell (index 4) of the current row, and the returned string is the label content.
                message = .GenericTeplateSQLReplace("WorkOrderLabel", "WorkOrderID", dgWorkOrders.Item(dgWorkOrders.CurrentRowIndex, 4).ToString)
            End With

            ' The label is sent to the port print address as a portable printer job, with the
            ' remaining arguments passed exactly as shown.
            label.PrintLabel(label.PORT_PRINT_ADDRESS, message, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")

        Else
            MsgBox("No Work Order was Selected.", MsgBoxStyle.Exclamation)
        End If
    End Sub
End Class
