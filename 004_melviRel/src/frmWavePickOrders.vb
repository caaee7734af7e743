' Builds a wave pick from either a list of scanned sales orders or one chosen task, then hands
' that choice and a location to frmWavePickProducts when Next is pressed. Scanning an order runs
' txtORD_KeyPress, then LookupSalesOrder, which fills dsResult. One of two add routines then
' copies four fields of that result into dsSelectedOrders and asks for a tote or a process bin.
' When the WAVE_PICK_ALT_MODE setting is on, the location combo is hidden and each order must get
' a validated, reserved process bin; otherwise Next needs a location that has been checked to
' exist. Orders and a task exclude each other, and Reset clears all shared state once the product
' form closes.
Imports CustomControls

Public Class frmWavePickOrders
    Implements frmBaseInterface

    ''' <summary>
    ''' Used only by LoadCommonLocations, to read common locations when no client location is
    ''' required.
    ''' </summary>
    Dim oIntegration As WELMETEC_Integration.integration = WS.Integration
    ''' <summary>
    ''' Set when the left button goes down on a grid column header and cleared on release, so a sort
    ''' happens only when both press and release land on a header.
    ''' </summary>
    Private buttonPress As Boolean
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    ''' <summary>
    ''' Holds the lookup result for the last scanned order. ReadyForNextEntry empties its first
    ''' table, Reset sets it to Nothing, and the next lookup replaces it before it is used again.
    ''' </summary>
    Protected dsResult As New DataSet
    ''' <summary>
    ''' The wave list. It has no tables until the first order is added, when its schema is cloned
    ''' from dsResult; a table count of zero is how the code tells that no order was ever added.
    ''' </summary>
    Protected dsSelectedOrders As New DataSet
    ''' <summary>
    ''' Filled through Convert.ToInt32 and passed on with CInt; zero or below means no client
    ''' location was chosen.
    ''' </summary>
    Private ClientLocationID As Double
    ''' <summary>
    ''' Set in Load from INVENTORY_REQUIRE_LOCATION. It switches the location queries to their
    ''' location-scoped versions and is passed on to the product form.
    ''' </summary>
    Private RequireLocationID As Boolean = False
    ''' <summary>
    ''' Used by LoadCommonLocations; oWare below is filled the same way and used for the process bin
    ''' checks.
    ''' </summary>
    Dim warehouseWs As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions
    Private oSupport As WELMETEC_Support.support = WS.Support
    Private oShip As WELMETEC_Shipping.shipping = WS.Shipping
    Private oWare As WELMETEC_Warehouse.warehouse = WS.Warehouse
    ''' <summary>
    ''' True only after the combo text has been checked as an existing location; in standard mode it
    ''' gates the Next button.
    ''' </summary>
    Private bPickBinExists As Boolean = False
    ''' <summary>
    ''' Set to True whenever the Tote column is first added to the wave list.
    ''' </summary>
    Dim bTotesRequired As Boolean = False
    ''' <summary>
    ''' Read once when the form is built, so the constructor can already use it; the setting is
    ''' compared without regard to case.
    ''' </summary>
    Dim bUseAltWPMode As Boolean = (Settings("WAVE_PICK_ALT_MODE").ToLower = "true")
    ''' <summary>
    ''' Nothing until the task lookup is clicked, which replaces it with a new TextBox that is never
    ''' placed on the form. Its Text holds the chosen task ID, and the order lookup, Next and the
    ''' combo handler all test whether it is empty.
    ''' </summary>
    Public taskCtrl As System.Windows.Forms.Control

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent because it works on the controls that call creates.
        PreFormatWindow(Me, menTop)
        ' In alternate mode no location is picked here; btnNext_Click sends "N/A" instead.
        If bUseAltWPMode Then
            cmbWHSLocation.Visible = False
            Label4.Visible = False

        End If
    End Sub

    Private Sub frmPickOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)
        txtORD.Focus()

        picORDLookup.Image = DrawLookup()
        picTaskLookup.Image = DrawLookup()

        ' Unlike the alternate-mode flag, this test is case-sensitive and needs exactly "true".
        If (Settings("INVENTORY_REQUIRE_LOCATION") = "true") Then
            RequireLocationID = True
            ' Takes the location from the first row of the active user; a null value leaves
            ' ClientLocationID at zero.
            If (dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value) Then
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            End If
            ' With no user location, a client is chosen first and then a location within it,
            ' because the location dialog gets the client ID. Cancelling either dialog leaves
            ' ClientLocationID at zero.
            If ClientLocationID <= 0.0 Then
                Dim clientform As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                clientform.ShowDialog()
                If (clientform.DialogResult = Windows.Forms.DialogResult.OK) Then
                    Dim locationform As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    locationform.ClientID = Convert.ToInt32(clientform.DynamicInputValue)
                    locationform.ShowDialog()

                    If (locationform.DialogResult = Windows.Forms.DialogResult.OK) Then
                        ClientLocationID = Convert.ToInt32(locationform.DynamicInputValue)
                    End If
                    locationform.Dispose()
                End If
                clientform.Dispose()
            End If

            ' The filter is turned on only for a real location; LoadCommonLocations later applies
            ' it through UserBinFilter.FilterDataTable.
            If ClientLocationID > 0.0 Then
                UserBinFilter.Enable(CInt(ClientLocationID))
            End If

        End If

        ' Runs last because its query depends on RequireLocationID and ClientLocationID, which are
        ' set above.
        LoadCommonLocations()
    End Sub

    Private Sub picORDLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picORDLookup.Click
        ' An order may be looked up only if no task was chosen. taskCtrl is Nothing when the task
        ' lookup was never clicked.
        If taskCtrl Is Nothing OrElse String.IsNullOrEmpty(taskCtrl.Text) Then
            Cursor.Current = Cursors.WaitCursor
            Dim lookup As New frmLookupTransaction
            lookup.isReceiving = False
            lookup.frmCaller = Me
            ' The lookup form is shown without blocking and is given this form as its caller.
            lookup.Show()
        Else
            PlaySound(BAD_SOUND)
            MsgBox("You have already chosen a task.  You may not also add a document number.")
        End If
    End Sub


    Public Sub txtORD_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtORD.KeyPress
        ' Enter triggers the lookup. On success the box is cleared and the detail panel enabled;
        ' on failure the text is selected so the next scan overwrites it.
        If (e.KeyChar = Chr(13)) Then
            If LookupSalesOrder() = True Then
                With txtORD
                    .Text = ""
                    .Focus()
                End With
                pnlDetail.Enabled = True
            Else
                txtORD.Focus()
                txtORD.SelectAll()
            End If

            'stop beeps :)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns False only when the order is not found or the query throws. Once found, it runs the
    ''' add routine for the current mode and returns True even if that routine rejects a duplicate
    ''' or the user removes the order.
    ''' </summary>
    Protected Function LookupSalesOrder() As Boolean

        Cursor.Current = Cursors.WaitCursor

        Try

            ' With this setting the rows come back sorted by IntegrationID taken as an integer;
            ' otherwise the plain document query is used.
            If (Settings("ORDER_DOC_BY_INTEGRATIONID") = "true") Then
                dsResult = oTransaction.SalesOrderDocumentOrderBy(txtORD.Text, "CONVERT(int, IntegrationID)")
            Else
                dsResult = oTransaction.SalesOrderDocument(txtORD.Text)
            End If

            ' An unknown document returns an empty first table rather than an error, so an empty
            ' table is treated as a bad order.
            If dsResult.Tables(0).Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                SetMessage("Bad Sales Order", MessageColor.Bad_RED, True)

                Return False
            Else
                SetMessage("Sales Order Found.", MessageColor.Good_GREEN, True)
            End If

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Any failure in the service call is reported with the VB error number and
            ' description, and the list is left unchanged.
            MsgBox(Err.Number & "=" & Err.Description)
            Return False
        End Try

        Cursor.Current = Cursors.Default

        ' Both add routines read dsResult row 0, so they must run after the lookup has succeeded.
        If bUseAltWPMode Then
            AddTransactionToList_ForPickToBin()
        Else
            AddTransactionToList()
        End If

        Return True
    End Function

    ''' <summary>
    ''' Shows the text in green only for Good_GREEN and in red for any other color; the matching
    ''' sound plays only when bPlaySound is True.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor, Optional ByVal bPlaySound As Boolean = False)

        lblMessage.Text = strMessage

        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN

            If bPlaySound = True Then
                PlaySound(GOOD_SOUND)
            End If

        Else
            lblMessage.ForeColor = LabelColor.RED

            If bPlaySound = True Then
                PlaySound(BAD_SOUND)

            End If

        End If

    End Sub


    ''' <summary>
    ''' Standard-mode add. On the first call it shapes the wave list from dsResult's schema. It then
    ''' rejects duplicate document numbers, appends a row of the four kept fields and, when totes
    ''' are enabled, asks for a tote.
    ''' </summary>
    Private Sub AddTransactionToList()

        'fields copied to the detail table.
        Dim arrFieldsToKeep() As String = {"DocNumber", "ClientName", "LocationName", "PONumber"}

        Dim bSkip As Boolean = False
        Dim bConfirmLocationByUser As Boolean = False
        Dim strColumnsInTable As String

        ' This block runs only on the first order, so bConfirmLocationByUser is True only on the
        ' call that creates the table, the only call that can add the Tote column.
        If dsSelectedOrders.Tables.Count = 0 Then

            dsSelectedOrders = dsResult.Clone
            strColumnsInTable = "" 'reset our column accumulator

            ' Unwanted column names are gathered first and removed in a second loop, because
            ' removing from Columns while enumerating it would break the For Each.
            For Each col As DataColumn In dsSelectedOrders.Tables(0).Columns

                bSkip = True

                For Each col2 As String In arrFieldsToKeep
                    If col.ColumnName = col2 Then
                        bSkip = False
                        Exit For
                    End If
                Next

                If bSkip = True Then
                    strColumnsInTable = strColumnsInTable & col.ColumnName & ","
                End If

            Next

            ' Example: with result columns DocNumber, Qty, ClientName, DocumentID, LocationName
            ' and PONumber, the accumulator is "Qty,DocumentID," and trimming leaves
            ' "Qty,DocumentID", so Split gives exactly the two names to drop.
            strColumnsInTable = strColumnsInTable.TrimEnd(",")

            'remove all fields not needed in switch table
            For Each col As String In strColumnsInTable.Split(",")

                dsSelectedOrders.Tables(0).Columns.Remove(col)

            Next

            ' If ENABLE_WAVE_PICK_TOTES setting is enabled or empty, allow for totes to be added to each order.
            ' If setting is false, totes will not be used on orders.
            If String.IsNullOrEmpty(Settings("ENABLE_WAVE_PICK_TOTES")) OrElse Settings("ENABLE_WAVE_PICK_TOTES") = "true" Then
                bConfirmLocationByUser = True
            End If
        End If

        'First, Check if Order exists already.
        For Each orderRow As DataRow In dsSelectedOrders.Tables(0).Rows
            ' The match is on DocNumber alone; a repeat leaves the list unchanged and only shows a
            ' red message.
            If orderRow.Item("DocNumber") = dsResult.Tables(0).Rows(0).Item("DocNumber") Then

                SetMessage("Order was previously entered.", MessageColor.Bad_RED)
                ReadyForNextEntry()

                Exit Sub
            End If
        Next

        'Add new record
        Dim NewRow As DataRow
        ' The row is added before it is filled so that iCurrentRow (Count - 1) points at it; a
        ' cancelled tote later removes it by this index.
        NewRow = dsSelectedOrders.Tables(0).NewRow
        dsSelectedOrders.Tables(0).Rows.Add(NewRow)

        Dim iCurrentRow As Integer = dsSelectedOrders.Tables(0).Rows.Count - 1

        For Each colName As String In arrFieldsToKeep

            dsSelectedOrders.Tables(0).Rows(iCurrentRow).Item(colName) = dsResult.Tables(0).Rows(0).Item(colName)

        Next

        ' Totes are used when ENABLE_WAVE_PICK_TOTES is empty or exactly "true".
        If String.IsNullOrEmpty(Settings("ENABLE_WAVE_PICK_TOTES")) OrElse Settings("ENABLE_WAVE_PICK_TOTES") = "true" Then

            ' If the first order got no tote, the Tote column never exists, so every later order
            ' skips the prompt. Example: the first order's optional tote is cancelled, and the
            ' second order is added with no dialog.
            If (dgSalesDetail.VisibleRowCount > 0 And dsSelectedOrders.Tables(0).Columns.Contains("Tote") = False) Then
                'we've scanned at least once and totes are not required.
                'don't prompt for another tote.
            Else
                'Lets make sure they scan/enter in a tote value.
                ' get the document ID to print the label.

                'Here we ask if they want to scan/enter in a Tote value.
                Dim bTote As Boolean = False
                Dim sTote As String = "Tote Label "
                ' The Tote column exists only after an earlier order received a tote, so from then
                ' on every order must have one.
                If dsSelectedOrders.Tables(0).Columns.Contains("Tote") Then
                    bTote = True
                    sTote &= "Required"
                Else
                    sTote &= "Optional"
                End If

                ' The dialog can print a PickLabel for this order's DocumentID, which is looked up
                ' from the document number still held in txtORD.
                Dim form As frmDynamicInput = New frmDynamicInput(sTote, "Scan or Enter a Tote Label. For: " & Me.txtORD.Text, bTote, frmDynamicInput.InputMode.WPTote, "", Nothing)
                If Not form Is Nothing Then
                    form.PrintLabelName = "PickLabel"
                    form.PrintFieldName = "DocumentID"
                    Dim dDocumentID As Double = oTransaction.DocumentID(txtORD.Text)
                    form.PrintFieldValue = dDocumentID.ToString()
                End If

                Dim scan As Boolean = False
                ' The dialog repeats until the tote is not already on another row. The new row's
                ' Tote is still DBNull here, so it never matches itself.
                Do While Not scan

                    form.ShowDialog()
                    ' Cancelling a required tote asks whether to drop the order. Yes removes the
                    ' new row and leaves; No shows the dialog again, and this repeats until OK is
                    ' given or the order is dropped.
                    If bTote = True And form.DialogResult = Windows.Forms.DialogResult.Cancel Then
                        Dim result As MsgBoxResult = MsgBoxResult.No
                        Do While result <> MsgBoxResult.Yes And form.DialogResult <> Windows.Forms.DialogResult.OK
                            result = MsgBox("Tote is Required! Are you sure you want to remove this order from the wave pick?", MsgBoxStyle.YesNo)
                            If result = MsgBoxResult.Yes Then
                                dsSelectedOrders.Tables(0).Rows.RemoveAt(iCurrentRow)
                                ReadyForNextEntry()
                                Exit Sub
                            End If
                            form.ShowDialog()
                        Loop
                    End If

                    scan = True

                    ' For the first order there is no Tote column yet, so no duplicate check takes
                    ' place.
                    For Each orderRow As DataRow In dsSelectedOrders.Tables(0).Rows
                        If dsSelectedOrders.Tables(0).Columns.Contains("Tote") Then
                            If Not orderRow.Item("Tote") Is DBNull.Value Then
                                If form.DynamicInputValue = orderRow.Item("Tote") Then
                                    MsgBox("This tote has already been assigend to order " + orderRow.Item("DocNumber").ToString().Trim() + ". Please select another tote.")
                                    scan = False
                                    Exit For
                                End If
                            End If
                        End If
                    Next

                Loop

                ' The column is created only on the first order, and only when a non-empty tote
                ' was confirmed.
                If form.DialogResult = Windows.Forms.DialogResult.OK And form.DynamicInputValue <> "" And bConfirmLocationByUser = True Then
                    dsSelectedOrders.Tables(0).Columns.Add("Tote")
                    bTotesRequired = True
                End If
                ' When the column exists, the loop above has only ended on OK, so a tote value is
                ' stored for this order.
                If dsSelectedOrders.Tables(0).Columns.Contains("Tote") Then
                    dsSelectedOrders.Tables(0).Rows(iCurrentRow).Item("Tote") = form.DynamicInputValue
                End If
            End If
        End If

        'Displayed Rows(for current order)
        dgSalesDetail.DataSource = dsSelectedOrders.Tables(0)

        'Set Messages
        SetMessage("Order " & txtORD.Text + " added to wave.", MessageColor.Good_GREEN)

        ' Next is enabled here only if a valid location was already picked; otherwise the combo
        ' handler enables it once a location is chosen.
        If bPickBinExists = True And dsSelectedOrders.Tables(0).Rows.Count > 0 Then
            btnNext.Enabled = True
            SetMessage("Click Next to continue.", MessageColor.Good_GREEN)
        End If

        ReadyForNextEntry()

    End Sub


    ''' <summary>
    ''' Alternate-mode add. It builds the list and checks for duplicates as the standard add does,
    ''' but every order must get a process bin. The bin is checked to exist, checked not to belong
    ''' to another order, optionally has labels printed, is reserved to the order, and is stored in
    ''' the Tote column.
    ''' </summary>
    Private Sub AddTransactionToList_ForPickToBin()
        ' The Idea is that if you aren't displaying the user the location 
        ' ..during the picking process, there's no need for it at this point. 
        ' ..In other words, make it fast for this sort of build.        
        ' If you do care then hide the location - set it to "N/A" 
        ' in the btnNext_click as to allow the initial creation of the "Pick" task to set the bin location


        'fields copied to the detail table.
        Dim arrFieldsToKeep() As String = {"DocNumber", "ClientName", "LocationName", "PONumber"}

        Dim bSkip As Boolean = False
        Dim strColumnsInTable As String

        If dsSelectedOrders.Tables.Count = 0 Then
            dsSelectedOrders = dsResult.Clone
            strColumnsInTable = "" 'reset our column accumulator

            For Each col As DataColumn In dsSelectedOrders.Tables(0).Columns

                bSkip = True

                For Each col2 As String In arrFieldsToKeep
                    If col.ColumnName = col2 Then
                        bSkip = False
                        Exit For
                    End If
                Next

                If bSkip = True Then
                    strColumnsInTable = strColumnsInTable & col.ColumnName & ","
                End If

            Next

            strColumnsInTable = strColumnsInTable.TrimEnd(",")

            'remove all fields not needed in switch table
            For Each col As String In strColumnsInTable.Split(",")

                dsSelectedOrders.Tables(0).Columns.Remove(col)

            Next
        End If

        'First, Check if Order exists already.
        For Each orderRow As DataRow In dsSelectedOrders.Tables(0).Rows
            If orderRow.Item("DocNumber") = dsResult.Tables(0).Rows(0).Item("DocNumber") Then

                SetMessage("Order was previously entered.", MessageColor.Bad_RED)
                ReadyForNextEntry()

                Exit Sub
            End If
        Next

        'Add new record
        Dim NewRow As DataRow
        NewRow = dsSelectedOrders.Tables(0).NewRow
        dsSelectedOrders.Tables(0).Rows.Add(NewRow)

        Dim iCurrentRow As Integer = dsSelectedOrders.Tables(0).Rows.Count - 1
        For Each colName As String In arrFieldsToKeep

            dsSelectedOrders.Tables(0).Rows(iCurrentRow).Item(colName) = dsResult.Tables(0).Rows(0).Item(colName)
        Next

        ' Alt Pick to Bin code:

        ' get the current, scanned order's Bin from the current, scanned Location 
        Dim pickSource As String = "Process Bin Label Required"

        ' The dialog is marked required and scoped to the client location, and its own printing is
        ' blocked; labels are printed below from its ckPrint and txtLabelQty fields instead.
        Dim picBinRequiredForm As frmDynamicInput = New frmDynamicInput(pickSource, "Scan or Enter a Process Bin Label. For: " + Me.txtORD.Text, True, _
                                                  frmDynamicInput.InputMode.WPTote, "", Nothing)
        If Not picBinRequiredForm Is Nothing Then
            picBinRequiredForm.LocationID = CInt(ClientLocationID)
            picBinRequiredForm.BlockPrinting = True
        End If

        Dim scan As Boolean = False

        ' Each Continue While shows the dialog again, so the loop ends only when a bin is reserved
        ' or the order is removed.
        While Not scan
            picBinRequiredForm.ShowDialog()
            If picBinRequiredForm.DialogResult = Windows.Forms.DialogResult.Cancel Then
                Dim result As MsgBoxResult
                ' Answering No shows the dialog again on the next pass.
                result = MsgBox("Process Bin is Required! Are you sure you want to remove this order from the wave pick?", MsgBoxStyle.YesNo)
                If result = MsgBoxResult.Yes Then
                    dsSelectedOrders.Tables(0).Rows.RemoveAt(iCurrentRow)
                    ReadyForNextEntry()
                    Exit Sub
                End If
            Else ' Yes, they scanned in a bin

                ' The bin check is scoped to the location whenever a positive ClientLocationID
                ' exists, even if RequireLocationID is off.
                If ClientLocationID > 0.0 Then
                    'Check to make sure the bin exists within this client location
                    If Not oWare.ProcessWarehouseLocationInLocationExists(picBinRequiredForm.DynamicInputValue, CInt(ClientLocationID)) Then
                        MsgBox("Process bin " + picBinRequiredForm.DynamicInputValue + " does not exist!")
                        Continue While
                    End If
                Else
                    'Check to make sure the bin exists within the system.
                    If Not oWare.ProcessWarehouseLocationExists(picBinRequiredForm.DynamicInputValue) Then
                        MsgBox("Process bin " + picBinRequiredForm.DynamicInputValue + " does not exist!")
                        Continue While
                    End If
                End If

                'Check to make sure the bin is not already assigned to another order.
                Dim assignedOrder As String = oShip.ValidateOrderBin(picBinRequiredForm.DynamicInputValue)
                ' The comparison ignores case, so a bin held by "so100" counts as this order when
                ' "SO100" was scanned. Confirming clears assignedOrder so that printing and
                ' reservation run again.
                If Not String.IsNullOrEmpty(assignedOrder) AndAlso (assignedOrder.ToLower() = Me.txtORD.Text.ToLower()) Then
                    'current bin on current order has already been booked.
                    Dim result As MsgBoxResult = MsgBox("This bin is already assigned to this order. Continue?", MsgBoxStyle.YesNo)
                    If result = MsgBoxResult.No Then
                        Continue While
                    Else
                        assignedOrder = Nothing
                    End If
                ElseIf Not String.IsNullOrEmpty(assignedOrder) Then
                    MsgBox("This bin has already been assigned to order " + assignedOrder + ". Please select another bin.")
                    Continue While
                End If

                ' Only a free bin, or one confirmed for this same order, reaches printing and
                ' reservation.
                If String.IsNullOrEmpty(assignedOrder) Then
                    If picBinRequiredForm.ckPrint.Checked Then
                        Dim labelQty As Integer

                        ' TryParse turns away values that IsNumeric accepts, such as "1.5", so the
                        ' quantity passed to the printer is always a whole Int32.
                        If Not IsNumeric(picBinRequiredForm.txtLabelQty.Text) OrElse Not Int32.TryParse(picBinRequiredForm.txtLabelQty.Text, labelQty) Then
                            PlaySound(BAD_SOUND)
                            MsgBox("Invalid label quantity!", MsgBoxStyle.OkOnly Or MsgBoxStyle.Exclamation)
                            Continue While
                        End If

                        Dim cPrinter As cPrint = New cPrint(PrinterIP)
                        Cursor.Current = Cursors.WaitCursor

                        ' The label carries this order's DocumentID, looked up from txtORD. That
                        ' text must still hold the order here; ReadyForNextEntry clears it
                        ' afterwards.
                        Dim dDocumentID As Double = oTransaction.DocumentID(Me.txtORD.Text)
                        Dim sPrintContents As String = cPrinter.GenericParameterTemplate("PickLabel", "DocumentID", dDocumentID.ToString())
                        cPrinter.PrintLabel(cPrinter.PORT_PRINT_ADDRESS, sPrintContents, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(picBinRequiredForm.txtLabelQty.Text), "Label QTY")

                    End If

                    ' The bin is reserved against the document number and the scanned bin value
                    ' before the loop exits.
                    scan = True
                    Cursor.Current = Cursors.WaitCursor
                    oShip.ReserveBinToOrder(Me.txtORD.Text, picBinRequiredForm.DynamicInputValue)
                    Cursor.Current = Cursors.Default
                End If

            End If
        End While

        ' The loop ends only on OK with a validated bin, so the first order always creates the
        ' Tote column, which then holds each order's bin.
        If picBinRequiredForm.DialogResult = Windows.Forms.DialogResult.OK AndAlso picBinRequiredForm.DynamicInputValue <> "" AndAlso dsSelectedOrders.Tables(0).Columns.Contains("Tote") = False Then
            dsSelectedOrders.Tables(0).Columns.Add("Tote")
            bTotesRequired = True
        End If

        If dsSelectedOrders.Tables(0).Columns.Contains("Tote") = True Then
            dsSelectedOrders.Tables(0).Rows(iCurrentRow).Item("Tote") = picBinRequiredForm.DynamicInputValue
        End If

        'Displayed Rows(for current order)
        dgSalesDetail.DataSource = dsSelectedOrders.Tables(0)

        'Set Messages
        SetMessage("Order " & txtORD.Text + " added to wave.", MessageColor.Good_GREEN)
        If bPickBinExists = True And dsSelectedOrders.Tables(0).Rows.Count > 0 Then
            btnNext.Enabled = True
            SetMessage("Click Next to continue.", MessageColor.Good_GREEN)
        End If

        ReadyForNextEntry()
        ' In alternate mode no location is needed, so Next is enabled unconditionally.
        btnNext.Enabled = True


    End Sub

    ''' <summary>
    ''' Resets input for the next scan. dsResult must already hold a table, which a successful
    ''' lookup guarantees.
    ''' </summary>
    Private Sub ReadyForNextEntry()
        dsResult.Tables(0).Rows.Clear()

        With txtORD
            .Text = ""
            .Enabled = True
            .Focus()
        End With

        picORDLookup.Visible = True

        ' Selects the last row of the grid's view. Under a user sort, that is the last row in sort
        ' order, not necessarily the order just added.
        If dgSalesDetail.VisibleRowCount > 0 Then
            Dim iLastRow As Integer = CType(dgSalesDetail.DataSource, DataTable).DefaultView.Count - 1
            dgSalesDetail.CurrentCell = New DataGridCell(iLastRow, 1)
            dgSalesDetail.Select(iLastRow)
        End If
    End Sub

    Private Sub btnNext_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnNext.Click
        'Validate order list has orders
        If bPickBinExists = False AndAlso bUseAltWPMode = False Then
            SetMessage("Entered Location does not exist.", MessageColor.Bad_RED)
            Exit Sub
        End If

        If dsSelectedOrders Is Nothing OrElse dsSelectedOrders.Tables.Count = 0 OrElse _
                   dsSelectedOrders.Tables(0).Rows.Count = 0 Then
            ' With no orders listed, a task ID must be present instead.
            If (taskCtrl.Text Is Nothing OrElse taskCtrl.Text.Trim.Length = 0) Then
                SetMessage("No Orders or Task Selected.", MessageColor.Bad_RED)
                Exit Sub
            End If
        End If

        Dim location As String
        ' We may not want to give the location when it's not required/necessary
        If bUseAltWPMode = True Then
            location = "N/A"
        Else
            location = cmbWHSLocation.Text
        End If

        ' The branch depends on whether the order table exists and holds orders. When no orders
        ' are listed, a chosen task goes to the task branch.
        If Not dsSelectedOrders Is Nothing AndAlso dsSelectedOrders.Tables.Count > 0 AndAlso dsSelectedOrders.Tables(0).Rows.Count > 0 Then
            ' Having both an order list and a task is refused.
            If Not taskCtrl Is Nothing AndAlso taskCtrl.Text.Trim().Length > 0 Then
                SetMessage("You must choose either a task or to create a list of transactions.  You may not choose both.", MessageColor.Bad_RED, BAD_SOUND)
            Else

                ' The order branch passes the wave table and no task; the location settings go
                ' with it.
                Dim prodF As frmWavePickProducts = New frmWavePickProducts(dsSelectedOrders.Tables(0), Nothing, location, Me)
                prodF.RequireLocationID = RequireLocationID
                prodF.ClientLocationID = ClientLocationID

                prodF.ShowDialog()
            End If
        Else
            ' The task branch passes no table, only the task ID text.
            Dim prodF As frmWavePickProducts = New frmWavePickProducts(Nothing, taskCtrl.Text, location, Me)
            prodF.RequireLocationID = RequireLocationID
            prodF.ClientLocationID = ClientLocationID

            prodF.ShowDialog()
        End If

        ' Runs after the modal product form closes, whatever its result, so the form always starts
        ' over empty.
        Reset()

    End Sub

    Private Sub pbRemoveOrder_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pbRemoveOrder.Click
        ' No table means no order was ever added, so there is nothing to remove.
        If dsSelectedOrders.Tables.Count = 0 Then
            Exit Sub
        End If

        'Get Selected Row
        Dim iRowSelected As Integer = -1

        Dim iRow As Integer
        ' Takes the first selected grid row, testing indexes 0 through the table's row count minus
        ' 1.
        For iRow = 0 To dsSelectedOrders.Tables(0).Rows.Count - 1
            If dgSalesDetail.IsSelected(iRow) Then
                iRowSelected = iRow
                Exit For
            End If
        Next

        'no selection
        If iRowSelected < 0 Then
            SetMessage("No order selected, Remove Aborted.", MessageColor.Bad_RED)
            Exit Sub
        End If

        If MsgBox("Remove Selected Order from List?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            ' Deletes through DefaultView so the index matches the grid's sorted order. A row
            ' added in this session is removed from the table outright rather than only marked
            ' deleted.
            dsSelectedOrders.Tables(0).DefaultView(iRowSelected).Row.Delete()
            SetMessage("Selection Removed.", MessageColor.Good_GREEN)
        End If

        ' Next is turned off once the grid is empty.
        If dgSalesDetail.VisibleRowCount = 0 Then
            btnNext.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Intentionally empty; FormEscape calls it before closing.
    ''' </summary>
    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly

    End Sub

    ''' <summary>
    ''' Opens the item lookup and returns focus to the location combo.
    ''' </summary>
    Private Sub picLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        Dim lookup As New frmLookupItem(False)
        lookup.ctlReturnFocus = Me.cmbWHSLocation
        lookup.Show()
    End Sub


    ''' <summary>
    ''' Loads the location choices from one of two queries, filters them through UserBinFilter, and
    ''' adds a blank entry that acts as "no location".
    ''' </summary>
    Private Sub LoadCommonLocations()
        Dim dt As DataTable
        Dim returnValues() As Object = Nothing
        If RequireLocationID Then
            dt = warehouseWs.CommonWarehouseListByLocationID(ClientLocationID.ToString()).Tables(0)
        Else
            ' Calls the stored procedure with the single parameter @bCommonLocations set to 1,
            ' passing the type and size arrays as given.
            dt = oIntegration.ProcedureRead("sp_retrieve_WHSLocations", New Object() {1}, New Char() {"i"c}, New String() {"@bCommonLocations"}, New Integer() {3}, New Integer() {1}, returnValues).Tables(0)
        End If

        UserBinFilter.FilterDataTable(dt, "WHName")

        ' Because an empty name sorts before every other name, the blank row becomes index 0,
        ' which Reset and the combo handler select to mean no location.
        Dim dr As DataRow = dt.NewRow
        dr("WHName") = ""
        dt.Rows.Add(dr)

        Dim dv As DataView = New DataView(dt)
        dv.Sort = "WHName"
        ' DataSource is set before DisplayMember, so a selection change can briefly report the row
        ' object's type name as its text; the handler below ignores that text.
        cmbWHSLocation.DataSource = dv
        cmbWHSLocation.DisplayMember = "WHName"
        cmbWHSLocation.ValueMember = "WHName"
    End Sub


    ''' <summary>
    ''' Re-checks the chosen location on every change. It enables Next only when the location exists
    ''' and there are orders or a task; otherwise it explains what is missing.
    ''' </summary>
    Private Sub cmbWHSLocation_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWHSLocation.SelectedIndexChanged

        ' Cleared first, so any path that is not confirmed below leaves Next disabled.
        bPickBinExists = False
        btnNext.Enabled = False

        Dim warehouseService As WELMETEC_Warehouse.warehouse = WS.Warehouse

        If cmbWHSLocation.Text.Trim.Length > 0 And cmbWHSLocation.Text <> "System.Data.DataRowView" Then
            Dim bBinExists As Boolean = False
            ' With RequireLocationID the location must exist within the client location; otherwise
            ' anywhere.
            If RequireLocationID Then
                bBinExists = warehouseService.WarehouseLocationInLocationExists(cmbWHSLocation.Text, CInt(ClientLocationID))
            Else
                bBinExists = warehouseService.WarehouseLocationExists(cmbWHSLocation.Text)
            End If
            If bBinExists = True Then

                bPickBinExists = True

                'if no orders in list disable button.
                If Not dsSelectedOrders Is Nothing AndAlso dsSelectedOrders.Tables.Count > 0 AndAlso _
                    dsSelectedOrders.Tables.Count > 0 AndAlso dsSelectedOrders.Tables(0).Rows.Count > 0 OrElse _
                    (Not taskCtrl Is Nothing AndAlso Not taskCtrl.Text Is Nothing AndAlso taskCtrl.Text.Trim().Length > 0) Then
                    btnNext.Enabled = True
                    SetMessage("Click Next to continue.", MessageColor.Good_GREEN)
                    btnNext.Focus()
                Else
                    ' A valid location with nothing to pick resets the combo to the blank row.
                    ' That raises this handler again, which takes the empty-text branch and asks
                    ' for an order.
                    cmbWHSLocation.SelectedIndex = 0
                End If
            Else
                SetMessage("Entered Location does not exist.", MessageColor.Bad_RED)
                btnNext.Enabled = False
            End If
        Else
            ' dsSelectedOrders is never Nothing here because Reset gives it a new empty DataSet.
            If dsSelectedOrders.Tables.Count > 0 AndAlso _
                    dsSelectedOrders.Tables(0).Rows.Count > 0 Then
                SetMessage("Please Select a Location.", MessageColor.Bad_RED)
            Else
                SetMessage("Please Add an Order.", MessageColor.Bad_RED)
            End If
            btnNext.Enabled = False
        End If
    End Sub

    ''' <summary>
    ''' Returns the form to its start state. dsResult is left as Nothing because the next lookup
    ''' replaces it before use.
    ''' </summary>
    Public Sub Reset()
        dsResult = Nothing
        dsSelectedOrders = New DataSet
        txtORD.Text = ""
        ' Selecting the blank row raises the combo handler, which clears bPickBinExists.
        cmbWHSLocation.SelectedIndex = 0
        dgSalesDetail.DataSource = Nothing
        btnNext.Enabled = False
        pnlDetail.Enabled = False
        dgSalesDetail.Enabled = True
        txtORD.Enabled = True

        If Not taskCtrl Is Nothing Then
            ' Clears the task ID so the next Next or order lookup no longer sees a task.
            taskCtrl.Text = Nothing
        End If

        taskNameLbl.Text = Nothing

        txtORD.Focus()
    End Sub

    Private Sub btnNext_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnNext.KeyPress
        ' Enter on the button acts like a click.
        If e.KeyChar = Chr(13) Then
            btnNext_Click(sender, e)
        End If
    End Sub

    Private Sub dgSalesDetail_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSalesDetail.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            dgSalesDetail = sender
            ' Only a press on a column header arms the sort; presses on cells do nothing here.
            Dim hitTestInfo As System.Windows.Forms.DataGrid.HitTestInfo = dgSalesDetail.HitTest(e.X, e.Y)

            If hitTestInfo.Type = System.Windows.Forms.DataGrid.HitTestType.ColumnHeader Then
                buttonPress = True

            End If
        End If
    End Sub

    Private Sub dgSalesDetail_MouseUp(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgSalesDetail.MouseUp

        If e.Button = Windows.Forms.MouseButtons.Left AndAlso buttonPress Then
            buttonPress = False

            dgSalesDetail = sender

            Dim columnName As String
            Dim hitTestInfo As System.Windows.Forms.DataGrid.HitTestInfo = dgSalesDetail.HitTest(e.X, e.Y)

            ' Sorting toggles by column. Example: first click on DocNumber sorts "DocNumber", the
            ' second sorts "DocNumber DESC", and the third goes back to ascending, because
            ' "DocNumber DESC" does not equal "DocNumber".
            If hitTestInfo.Type = System.Windows.Forms.DataGrid.HitTestType.ColumnHeader Then
                Dim dt As DataTable = CType(dgSalesDetail.DataSource, DataTable)
                Dim dv As DataView = dt.DefaultView

                ' The hit-test column index is used as the table column index, so grid columns
                ' must follow table order.
                columnName = dt.Columns.Item(hitTestInfo.Column).ColumnName

                If dv.Sort = columnName Then
                    dv.Sort = columnName + " DESC"
                Else
                    dv.Sort = columnName
                End If
            End If
        End If
    End Sub

    Private Sub picTaskLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picTaskLookup.Click

        ' A new TextBox each time, so an earlier task ID is dropped before the list opens.
        taskCtrl = New System.Windows.Forms.TextBox

        Dim dt As DataTable = Nothing

        If Not dgSalesDetail Is Nothing Then
            dt = CType(dgSalesDetail.DataSource, DataTable)
        End If

        ' A task may be chosen only while the wave table has no rows and the order box is empty.
        If (dgSalesDetail Is Nothing OrElse dt Is Nothing OrElse dt.Rows.Count = 0) AndAlso (txtORD Is Nothing OrElse String.IsNullOrEmpty(txtORD.Text)) Then

            Dim p As New frmUserTaskList
            p.selectable = True
            ' The task list writes the chosen ID into taskCtrl and its name into taskNameLbl.
            p.ctlReturnFocus = taskCtrl
            p.ctlLblTaskName = taskNameLbl
            p.ShowDialog()

            If Not taskCtrl.Text Is Nothing AndAlso taskCtrl.Text.Trim.Length > 0 Then
                ' The text is parsed as a Guid, so an ID that is not in GUID format raises an
                ' exception here.
                Dim taskID As Guid = New Guid(taskCtrl.Text.Trim)
                pnlDetail.Enabled = True
                ' The grid and order box are locked so no orders can be added beside the task.
                dgSalesDetail.Enabled = False
                txtORD.Enabled = False
                ' Alternate mode needs no location, so Next is ready at once; otherwise focus goes
                ' to the combo, whose handler enables Next.
                If bUseAltWPMode Then
                    btnNext.Enabled = True
                    lblMessage.Text = ""
                Else
                    cmbWHSLocation.Focus()
                End If
            End If
        Else
            PlaySound(BAD_SOUND)
            MsgBox("You have already chosen a document number.  You may not also choose a task.")
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Key presses on the form go to the shared handler along with this form.
        CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Runs the close-menu handler before closing the form.
        menTop_CloseOnly()
        Me.Close()
    End Sub
End Class
