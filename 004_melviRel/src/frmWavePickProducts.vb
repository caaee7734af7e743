' Runs a wave-pick screen: it asks the integration service for the product lines still needed by a
' set of selected orders, or by a task when no orders are given, shows them in a grid, and moves
' each scanned serial, lot or quantity from its source bin into the wave-pick bin. The constructor
' stores the orders, task and pick bin. Load then asks for a bin type, loads the list and tags the
' order detail lines with the pick bin, in that order. Each Enter in the quantity box moves stock
' through the warehouse service, increments the detail line's picked quantity and reloads the
' list, which drops lines whose required quantity is zero. Tote values tie grid rows back to
' orders, and in the alternate mode every order gets a process bin up front; closing can mass-move
' everything out of the pick bin to a staging bin.
Option Explicit On 
Imports System.Windows.Forms
Imports System.Xml.XPath
Imports System.Xml

Public Class frmWavePickProducts
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface


    ''' <summary>
    ''' Orders chosen on the parent form. When this is Nothing the screen is task-driven and every
    ''' service call switches to its TaskGUID variant.
    ''' </summary>
    Private dtSelectedOrders As DataTable
    ''' <summary>
    ''' Used for the task-based queries when no orders are given; a non-empty value also makes the
    ''' tote labels show whenever the pick list has a Tote column.
    ''' </summary>
    Private TaskGUID As String
    ''' <summary>
    ''' Destination bin for every move. In the alternate mode the quantity handler replaces it with
    ''' the tote shown for the current row, and the closing mass move then uses that replaced value.
    ''' </summary>
    Private sPickBinLocation As String
    ''' <summary>
    ''' Table 0 is bound to the grid, and grid row indexes are used directly as row indexes into
    ''' this table everywhere, so the table must not be reordered without rebinding the grid.
    ''' </summary>
    Private dsPickProducts As DataSet
    ''' <summary>
    ''' Set to True when a left click lands on a grid column header.
    ''' </summary>
    Private buttonPress As Boolean
    ''' <summary>
    ''' Filled by GetSelectedBinType and passed to every pick list query; it stays empty when bin
    ''' type filtering is turned off.
    ''' </summary>
    Private sSelectedBinTypeID As String = ""
    ''' <summary>
    ''' Assigned in Load rather than at declaration, and only when it is still Nothing.
    ''' </summary>
    Private oWSInt As WELMETEC_Integration.integration
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions
    Private oWSWhs As WELMETEC_Warehouse.warehouse
    ''' <summary>
    ''' Used by PromptAddBin to check which order a process bin belongs to and to reserve a bin for
    ''' an order.
    ''' </summary>
    Private oShip As WELMETEC_Shipping.shipping = WS.Shipping
    ''' <summary>
    ''' Optional parent order form; it is reset when the wave completes or the screen is finished so
    ''' it starts a fresh selection.
    ''' </summary>
    Private frmWPParent As frmWavePickOrders
    ''' <summary>
    ''' Location for location-scoped moves when RequireLocationID is set; PromptAddBin also uses it,
    ''' truncated to Integer, to check process bins when it is greater than zero.
    ''' </summary>
    Public ClientLocationID As Double
    ''' <summary>
    ''' Chooses the location-scoped move calls in the serial and quantity branches and in the
    ''' closing mass move; the lot branch reads INVENTORY_REQUIRE_LOCATION instead.
    ''' </summary>
    Public RequireLocationID As Boolean = False

    Friend WithEvents menTop As TopMenu

    ''' <summary>
    ''' Stores the inputs only; nothing is loaded from the service until Load runs.
    ''' </summary>
    Public Sub New(ByVal SelectedOrders As DataTable, ByVal TaskGUID As String, ByVal PickBinLocation As String, Optional ByRef WPParentForm As frmWavePickOrders = Nothing)
        MyBase.New()

        menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})
        ' Both mode flags are read once here; each compares the lowercased setting with "true", so
        ' any other value leaves the mode off for the life of the form.
        bUseAltWPMode = Settings("WAVE_PICK_ALT_MODE").ToLower = "true"
        bFromBinScan = Settings("WAVE_PICK_FROM_BIN_SCAN").ToLower = "true"

        InitializeComponent()
        UserBinFilter.ConvertTextFieldToBinTextField(Me.txtBin)

        ' The title becomes the document number only when exactly one order is selected; with none
        ' or several the designer title stays.
        If (Not SelectedOrders Is Nothing AndAlso Not SelectedOrders.Rows Is Nothing AndAlso SelectedOrders.Rows.Count = 1) Then
            Me.Text = CType(SelectedOrders.Rows(0)("DocNumber"), String)
        End If

        SystemUtil.PreFormatWindow(Me, menTop)
        dtSelectedOrders = SelectedOrders
        Me.TaskGUID = TaskGUID
        sPickBinLocation = PickBinLocation

        ' The parent is optional; without it, completing or closing the wave resets nothing.
        If Not WPParentForm Is Nothing Then frmWPParent = WPParentForm

        ' In bin-scan mode the picker must scan the source bin, so the box is made editable and
        ' PickListSelectItemWithoutFocus stops overwriting it from the selected row.
        If bFromBinScan Then Me.txtBin.ReadOnly = False
    End Sub

    Private Sub frmWavePickProducts_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatDatagrid(Me.GetType.Name, dgPickList)
        SystemUtil.FormatWindow(Me)

        ' The services are created here so they exist before LoadPickList and SetDetailLinePickBin
        ' call oWSInt.
        If oWSInt Is Nothing Then oWSInt = WS.Integration
        If oWSWhs Is Nothing Then oWSWhs = WS.Warehouse

        SystemUtil.FormatWindow(Me)

        ' The bin type must be chosen first because its ID is part of the pick list query; the
        ' detail lines are tagged with the pick bin only after the list has loaded.
        GetSelectedBinType()
        LoadPickList(String.Empty, True)
        SetDetailLinePickBin()
        ' Selecting row 0 fills the entry boxes and sets focus for the first scan; an empty list
        ' skips it so row 0 is never read.
        If dsPickProducts.Tables(0).Rows.Count > 0 Then PickListSelectItem(0)
        ' Adding a process bin for an order is only offered in the alternate mode.
        btnAddBin.Visible = bUseAltWPMode
        SetMessage("Ready to Wave Pick.", MessageColor.Good_GREEN)
        ' GetSelectedBinType leaves the wait cursor on after its dialog, so it is cleared here
        ' once loading is done.
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Rebuilds the pick list from the service after every pick, sort or bin change, then restores
    ''' the selection and tote labels, or finishes the wave when no lines remain. loadingForm is
    ''' True only from Load, where it enables the per-order bin prompts and the no-inventory
    ''' message.
    ''' </summary>
    Private Sub LoadPickList(Optional ByVal sSort As String = "", Optional ByVal loadingForm As Boolean = False)
        ' With the confirm setting missing or "true" the part box is editable so the picker scans
        ' the part; nothing here sets it back to read-only.
        If String.IsNullOrEmpty(Settings("WAVE_PICK_CONFIRM")) OrElse Settings("WAVE_PICK_CONFIRM").ToLower = "true" Then txtPN.ReadOnly = False

        Dim arrDocNumbers() As String
        Dim arrOrphandedRows() As String
        Dim iOrphandedRows As Integer
        Dim strOrphandedRows As String
        Dim x As Integer
        Dim CurrentPartName As String = ""
        Dim currentRow As Integer = -1
        Dim HasTotes As Boolean = True

        ' The current part name is remembered so the same line can be reselected after the reload,
        ' but only if the same index still holds the same part.
        If Not dsPickProducts Is Nothing Then
            currentRow = dgPickList.CurrentRowIndex
            If currentRow > -1 Then CurrentPartName = CType(dsPickProducts.Tables(0).Rows(currentRow)("PartName"), String)
        End If

        ' Order-driven path: document numbers are trimmed before being sent, and HasTotes tells
        ' the service whether the orders table carries a Tote column.
        If Not dtSelectedOrders Is Nothing Then
            ReDim arrDocNumbers(dtSelectedOrders.Rows.Count - 1)
            For x = 0 To arrDocNumbers.Length - 1
                arrDocNumbers(x) = dtSelectedOrders.Rows(x)("DocNumber").ToString.Trim
            Next
            HasTotes = dtSelectedOrders.Columns.Contains("Tote")

            ' A non-empty sort asks the service for a sorted list; the grid's current view sort is
            ' cleared first so the sorted rows are bound as returned.
            If sSort.Length > 0 Then
                Dim dt As DataTable = dgPickList.DataSource
                Dim dv As DataView = dt.DefaultView
                dv.Sort = ""
                dsPickProducts = oWSInt.GetNeededWavePickProductsSort2(sPickBinLocation, arrDocNumbers, sSort, sSelectedBinTypeID, HasTotes)
            Else
                dsPickProducts = oWSInt.GetNeededWavePickProducts2(sPickBinLocation, arrDocNumbers, sSelectedBinTypeID, HasTotes)
            End If
        Else
            ' Task-driven path: the service is told there are no totes, though the alternate mode
            ' below fills them itself.
            HasTotes = False
            If sSort.Length > 0 Then
                Dim dt As DataTable = dgPickList.DataSource
                Dim dv As DataView = dt.DefaultView
                dv.Sort = ""
                dsPickProducts = oWSInt.GetNeededWavePickFromTaskSort(sPickBinLocation, TaskGUID, sSort, sSelectedBinTypeID, HasTotes)
            Else
                dsPickProducts = oWSInt.GetNeededWavePickFromTask(sPickBinLocation, TaskGUID, sSelectedBinTypeID, HasTotes)
            End If
            ' On first load in the alternate mode, each distinct document number is prompted for a
            ' process bin once, and that bin is written into the Tote of every row of that order.
            ' Example: rows for orders A, B, A give two prompts, and A's bin goes into rows 0 and
            ' 2.
            If loadingForm AndAlso bUseAltWPMode Then
                Dim allOrders As New List(Of String)
                Dim docNum As String
                HasTotes = True
                For Each r As DataRow In dsPickProducts.Tables(0).Rows
                    docNum = Convert.ToString(r("DocNumber"))
                    If Not allOrders.Contains(docNum) Then allOrders.Add(docNum)
                Next
                For Each s In allOrders
                    Dim currentTote = PromptAddBin(s, False)
                    For Each r As DataRow In dsPickProducts.Tables(0).Rows
                        If Convert.ToString(r("DocNumber")) = s Then r("Tote") = currentTote
                    Next
                Next
            End If

        End If

        ' Rows are narrowed to the user's bins only when the active user has a LocationID.
        If Not modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
            UserBinFilter.FilterDataTable(Me.dsPickProducts.Tables(0), "Bin")
        End If

        ' Outside the alternate mode each row takes the tote of its order by filtering the
        ' selected orders on DocNumber, with quotes doubled so an apostrophe cannot break the
        ' filter expression. One match copies the tote; zero or several matches write a warning
        ' marker and show a message for that row.
        If Not bUseAltWPMode AndAlso HasTotes AndAlso dsPickProducts.Tables(0).Columns.Contains("DocNumber") Then

            Dim dvtemp As New DataView(dtSelectedOrders)
            If Not dsPickProducts.Tables(0).Columns.Contains("Tote") Then dsPickProducts.Tables(0).Columns.Add("Tote")
            For Each row As DataRow In dsPickProducts.Tables(0).Rows
                dvtemp.RowFilter = "DocNumber = '" & CType(row("DocNumber"), String).ToString.Replace("'", "''") & "'"
                If dvtemp.Count = 1 Then
                    row("Tote") = dvtemp.Item(0).Item("Tote")
                ElseIf dvtemp.Count > 1 Then
                    modCommonVariables.MsgBox("Warning: Duplicate orders detected. Please Restart WavePick.")
                    row("Tote") = "Warning: Unknown"
                Else
                    modCommonVariables.MsgBox("Warning: Order from return data not found! Please Restart WavePick.")
                    row("Tote") = "Warning: Unknown"
                End If
            Next

        End If

        ' The setting is a comma-separated list of columns to drop, split without trimming.
        ' Example: "Custom2, Custom3" removes Custom2 only, since the second name keeps its
        ' leading space.
        If Not String.IsNullOrEmpty(Settings("WAVE_PICK_COLUMNS_TO_HIDE")) Then
            For Each c In Settings("WAVE_PICK_COLUMNS_TO_HIDE").Split(",")
                If dsPickProducts.Tables(0).Columns.Contains(c) Then dsPickProducts.Tables(0).Columns.Remove(c)
            Next
        End If

        ' Indexes of rows whose QTYRequired is zero are gathered first as text, so the rows are
        ' not removed while they are being counted.
        strOrphandedRows = ""
        For iOrphandedRows = 0 To dsPickProducts.Tables(0).Rows.Count - 1
            If dsPickProducts.Tables(0).Rows(iOrphandedRows)("QTYRequired") = 0 Then strOrphandedRows = strOrphandedRows & CType(iOrphandedRows, String) & ","
        Next

        ' Each removal shifts later rows up by one, so the index is reduced by the number already
        ' removed. Example: zero rows at 1 and 3 give "1,3", removing row 1 and then row 3 - 1 =
        ' 2. With no zero rows the split yields one empty string, which IsNumeric rejects.
        arrOrphandedRows = strOrphandedRows.TrimEnd(",").Split(",")
        x = 0
        For Each s As String In arrOrphandedRows
            If Microsoft.VisualBasic.IsNumeric(s) Then
                dsPickProducts.Tables(0).Rows.RemoveAt(CType(s, Integer) - x) 'see if we can catch & remove lines that are filled already
                x += 1
            End If
        Next

        dgPickList.DataSource = dsPickProducts.Tables(0)
        If dgPickList.VisibleRowCount > 0 Then
            If currentRow < 0 Then
                dgPickList.Select(0)
            ElseIf (currentRow + 1 <= dsPickProducts.Tables(0).Rows.Count) AndAlso CurrentPartName = CType(dsPickProducts.Tables(0).Rows(currentRow)("PartName"), String) Then
                dgPickList.Select(currentRow)
            Else
                dgPickList.Select(0)
            End If

            PickListSelectItem(dgPickList.CurrentRowIndex)

            ' Tote labels are shown when the orders and the list both carry totes, or when a
            ' task-driven list has a Tote column; in any other case the labels keep their last
            ' state.
            If (Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Columns.Count > 0 AndAlso dtSelectedOrders.Columns.Contains("Tote")) AndAlso (dsPickProducts.Tables(0).Columns.Contains("Tote")) Then
                lblTote.Visible = True
                lblToteID.Visible = True
                lblToteID.Text = CType(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("Tote"), String).ToString
            ElseIf dsPickProducts.Tables(0).Columns.Contains("Tote") AndAlso Not String.IsNullOrEmpty(TaskGUID) Then
                lblTote.Visible = True
                lblToteID.Visible = True
                lblToteID.Text = CType(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("Tote"), String).ToString
            End If

            ShowPartDesc()
        ElseIf dgPickList.VisibleRowCount = 0 AndAlso loadingForm Then
            MessageBox.Show("No Inventory Found In Non-Process Bins")
        Else
            lblDesc.Text = ""
            SetMessage("Wave Pick Complete!", MessageColor.Good_GREEN, True)
            MsgBox("Wave Pick Complete!")
            btnAddBin.Enabled = False
            ClearParentForm()
            btnStartNewWave.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Tells the service which bin the detail lines are being picked into, by document numbers when
    ''' orders are given and by task otherwise. The service results are only kept in locals.
    ''' </summary>
    Private Sub SetDetailLinePickBin()
        Dim arrDocNumbers() As String
        Dim x As Integer
        Dim rtnval As Boolean
        Dim rtnvalByTask As Boolean

        If Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Rows.Count > 0 Then
            ReDim arrDocNumbers(dtSelectedOrders.Rows.Count - 1)
            For x = 0 To arrDocNumbers.Length - 1
                arrDocNumbers(x) = dtSelectedOrders.Rows(x)("DocNumber").ToString.Trim
            Next
            rtnval = oWSInt.SetDetailLinePickBin(sPickBinLocation, arrDocNumbers)
        Else
            rtnvalByTask = oWSInt.SetDetailLinePickBinByTask(sPickBinLocation, TaskGUID)
        End If
    End Sub

    ''' <summary>
    ''' Selects the row and then moves focus to the first entry box for the current mode through
    ''' SetFocus.
    ''' </summary>
    Private Sub PickListSelectItem(ByVal iIndex As Integer)
        If CBool(iIndex >= 0 AndAlso dsPickProducts.Tables.Count > 0) AndAlso iIndex <= dsPickProducts.Tables(0).Rows.Count Then
            PickListSelectItemWithoutFocus(iIndex)
            SetFocus()
        End If
    End Sub

    ''' <summary>
    ''' Clears the highlight on every row, selects the given one and fills the entry boxes from it:
    ''' the part only when picks are not confirmed by scan, the bin only outside bin-scan mode. The
    ''' quantity label is switched to SN, Lot or Qty, with serial taking precedence over lot, and
    ''' txtQtySN_KeyPress branches on that label text.
    ''' </summary>
    Private Sub PickListSelectItemWithoutFocus(ByVal iIndex As Integer)

        If CBool(iIndex >= 0 AndAlso dsPickProducts.Tables.Count > 0) AndAlso iIndex <= dsPickProducts.Tables(0).Rows.Count Then

            Dim i As Integer

            For i = 0 To dsPickProducts.Tables(0).Rows.Count - 1
                dgPickList.UnSelect(i)
            Next i

            dgPickList.Select(iIndex)

            If Settings("WAVE_PICK_CONFIRM").ToLower <> "true" Then
                txtPN.Text = dsPickProducts.Tables(0).Rows(iIndex)("PartName")
            End If

            If Not bFromBinScan Then
                txtBin.Text = dsPickProducts.Tables(0).Rows(iIndex)("BIN")
            End If

            If CType(dsPickProducts.Tables(0).Rows(iIndex)("RequiresSerialNumber"), Boolean) Then
                ' The width changes only when the label actually changes, so repeated selections
                ' of the same kind of line leave the box alone.
                If lblQtySN.Text <> "SN:" Then
                    txtQtySN.Width = 104
                    lblQtySN.Text = "SN:"
                End If
            ElseIf CType(dsPickProducts.Tables(0).Rows(iIndex)("RequiresLot"), Boolean) Then
                If lblQtySN.Text <> "Lot:" Then
                    txtQtySN.Width = 104
                    lblQtySN.Text = "Lot:"
                End If
            Else
                If lblQtySN.Text <> "Qty:" Then
                    txtQtySN.Width = 56
                    lblQtySN.Text = "Qty:"
                End If
            End If

        End If

    End Sub

    ''' <summary>
    ''' Any row change refreshes the entry boxes, focus, tote labels and description for the new
    ''' current row.
    ''' </summary>
    Private Sub dgPickList_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgPickList.CurrentCellChanged
        PickListSelectItem(dgPickList.CurrentRowIndex)

        If (Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Columns.Contains("Tote")) And (dsPickProducts.Tables(0).Columns.Contains("Tote")) Then
            lblTote.Visible = True
            lblToteID.Visible = True
            lblToteID.Text = dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("Tote").ToString
        ElseIf dsPickProducts.Tables(0).Columns.Contains("Tote") AndAlso Not String.IsNullOrEmpty(TaskGUID) Then
            lblTote.Visible = True
            lblToteID.Visible = True
            lblToteID.Text = dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("Tote").ToString
        End If
        ShowPartDesc()
    End Sub

    ''' <summary>
    ''' Errors from resetting the parent are swallowed so the form still closes through Finally.
    ''' </summary>
    Private Sub btnStartNewWave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnStartNewWave.Click
        Try
            If Not Me.frmWPParent Is Nothing Then frmWPParent.Reset()
        Catch
        Finally
            Me.Close()
        End Try

    End Sub

    ''' <summary>
    ''' Main pick handler; it acts only on Enter and chooses the serial, lot or quantity path from
    ''' the label set by PickListSelectItemWithoutFocus. Paths that complete without an early exit
    ''' swallow the key and reload the list; any exception is shown as a message.
    ''' </summary>
    Private Sub txtQtySN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQtySN.KeyPress
        Try
            ' This runs on every keypress, not only Enter, and permanently replaces the pick bin
            ' with the current row's tote.
            If bUseAltWPMode Then sPickBinLocation = lblToteID.Text 'OVERRRIDE PRESET BIN IF SET
            Dim intDocumentID As Integer = 0
            Dim strPN As String = Me.txtPN.Text
            If e.KeyChar = ChrW(13) Then
                Me.txtQtySN.Text = Me.txtQtySN.Text.Trim
                Dim bUsePartCrossRef As Boolean = False
                If Settings("LOAD_PART_XREF").ToLower = "true" Then bUsePartCrossRef = True

                Dim oWHSSerc As WELMETEC_Warehouse.warehouse = WS.Warehouse
                ' Serial path: confirm the part, resolve the serial to an asset and its part name,
                ' move that asset into the pick bin, then add 1 to the detail line's picked
                ' quantity.
                If lblQtySN.Text.ToUpper = "SN:" Then
                    'Serial Number Pick
                    Dim oSupport As WELMETEC_Support.support = WS.Support
                    Dim oParts As WELMETEC_Parts.parts = WS.Parts
                    Dim sPN As String
                    Dim dblAssetID As Double
                    Dim bIsValid As Boolean
                    Dim sRtn As String

                    bIsValid = isValidPart()
                    If Not bIsValid Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    End If

                    ' isValidPart can jump to another row and thereby change the label, so the
                    ' mode is checked again and the entry stops if the new row is not a serial
                    ' line.
                    If Not Me.lblQtySN.Text.ToLower = "sn:" Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        Exit Sub
                    End If

                    'get the assetid
                    dblAssetID = oSupport.GetAssetIDBySerialNumber(Me.txtQtySN.Text)

                    ' An asset ID of zero or less is treated as an unknown serial and nothing is
                    ' moved.
                    If dblAssetID > 0 Then
                        sPN = oParts.PartName(oParts.PartIDFromAssetID(CInt(dblAssetID)))
                        Me.txtPN.Text = sPN
                    Else
                        Me.SetMessage("Invalid asset!", MessageColor.Bad_RED, True)
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        Exit Sub
                    End If

                    If RequireLocationID Then
                        sRtn = oWSWhs.WarehouseMove_AssetSN2ToLocation(Me.txtQtySN.Text, sPickBinLocation, ClientLocationID, "wave pick")
                    Else
                        sRtn = oWSWhs.WarehouseMove_AssetSN2(Me.txtQtySN.Text, sPickBinLocation, "wave pick")
                    End If
                    ' A non-empty return is an error text; texts over 50 characters go to a
                    ' message box with a short status, shorter ones go straight to the status
                    ' label.
                    If sRtn <> "" Then
                        If sRtn.Length > 50 Then
                            SetMessage("Error Moving Asset.", MessageColor.Bad_RED, True)
                            MsgBox(sRtn, MsgBoxStyle.Exclamation)
                        Else
                            SetMessage(sRtn, MessageColor.Bad_RED, True)
                        End If
                    Else
                        ' The picked quantity is incremented only after a successful move; if only
                        ' this step fails, the asset has moved but the line count has not, which
                        ' is reported separately.
                        sRtn = oWSInt.IncrementDetailLineWavePickedQty(CType(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("DocumentDetailID").ToString, Integer), 1)
                        If sRtn.Trim.Length > 0 Then
                            SetMessage("Part Moved, WavePick Qty Not Set.", MessageColor.Bad_RED)
                            MsgBox("Error: " & sRtn)
                        Else
                            SetMessage("Good Pick.", MessageColor.Good_GREEN, True)
                        End If

                        Me.txtPN.Text = ""
                        Me.txtQtySN.Text = ""
                    End If
                    intDocumentID = 1
                ElseIf lblQtySN.Text.ToUpper = "LOT:" Then
                    'Here is where we will handle Lots
                    Dim bIsValid As Boolean = isValidPart()

                    If Not bIsValid Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    End If

                    If Not Me.lblQtySN.Text.ToLower = "lot:" Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        Exit Sub
                    End If
                    'Remove Qty Formatting
                    If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then Me.txtQtySN.Text = Me.txtQtySN.Text.Replace(Common.qtyCharsRemove, String.Empty)

                    If Me.txtQtySN.Text.Length = 0 Then
                        MsgBox("No Lot Number was provided. Action Canceled.")
                        Me.txtQtySN.Focus()
                        Exit Sub
                    End If

                    'We will need to prompt the user to enter the qty of the lot we want to move.
                    Dim dValue As frmDynamicInput = New frmDynamicInput("Quantity", "Enter a Quantity", True, frmDynamicInput.InputMode.BuildKitLotQty, "1", Nothing)
                    Dim iQtyToMove As Double
                    Dim iQtyRequired As Double

                    ' The entered quantity is compared with the current row's QTYRequired; for
                    ' example with 5 required, 6 is refused and 5 is allowed.
                    dValue.ShowDialog()
                    iQtyToMove = dValue.DynamicInputValue
                    iQtyRequired = dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("QTYRequired")

                    If iQtyToMove > iQtyRequired Then
                        MsgBox("Entered Quantity is Higher than required. Action Canceled.")
                        Me.txtQtySN.Focus()
                        Exit Sub
                    End If

                    Dim oLotMoveInfo As New WELMETEC_Warehouse.LotMoveInformation
                    oLotMoveInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0)("username")
                    Dim oLotMoveResultInfo As New WELMETEC_Warehouse.LotMoveResult
                    Dim sLotMoveMessage As String = ""
                    Dim bLotMoveError As Boolean = False

                    Try
                        ' The lot path decides on a location-scoped move from this setting, not
                        ' from RequireLocationID.
                        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                            oLotMoveResultInfo = oWSWhs.MoveLot2AtLocation(txtPN.Text, txtBin.Text, sPickBinLocation, ClientLocationID _
                                                                    , txtQtySN.Text, iQtyToMove, oLotMoveInfo)
                        Else
                            ' Without a location the move is refused when the source bin name
                            ' exists more than once.
                            If oWHSSerc.duplicateWarehouseLocationsExist(txtBin.Text) Then
                                SetMessage("Duplicate bin names!", MessageColor.Bad_RED, True)
                                Me.txtQtySN.SelectAll()
                                Me.txtQtySN.Focus()
                                Exit Sub
                            End If
                            oLotMoveResultInfo = oWSWhs.MoveLot2(txtPN.Text, txtBin.Text, sPickBinLocation _
                                                            , txtQtySN.Text, iQtyToMove, oLotMoveInfo)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End Try

                    ' Errors are checked in a fixed order: part, lot, quantity, source bin,
                    ' destination bin, other. The first one found sets the status and focus on the
                    ' matching box, later ones only add to sLotMoveMessage, and OtherError always
                    ' overwrites the status.
                    If Not oLotMoveResultInfo.PartError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.PartError + vbCrLf
                        If Not bLotMoveError Then
                            SetMessage(oLotMoveResultInfo.PartError, MessageColor.Bad_RED, True)
                            Me.txtPN.Focus()
                            Me.txtPN.SelectAll()
                        End If
                        bLotMoveError = True
                    End If

                    If Not oLotMoveResultInfo.LotError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.LotError + vbCrLf
                        If Not bLotMoveError Then
                            SetMessage(oLotMoveResultInfo.LotError, MessageColor.Bad_RED, True)
                            Me.txtQtySN.Focus()
                            Me.txtQtySN.SelectAll()
                        End If
                        bLotMoveError = True
                    End If

                    If Not oLotMoveResultInfo.QTYError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.QTYError + vbCrLf
                        If Not bLotMoveError Then
                            SetMessage(oLotMoveResultInfo.QTYError, MessageColor.Bad_RED, True)
                            Me.txtQtySN.Focus()
                            Me.txtQtySN.SelectAll()
                        End If
                        bLotMoveError = True
                    End If

                    If Not oLotMoveResultInfo.BinFromError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.BinFromError + vbCrLf
                        If Not bLotMoveError Then
                            SetMessage(oLotMoveResultInfo.BinFromError, MessageColor.Bad_RED, True)
                            Me.txtBin.Focus()
                            Me.txtBin.SelectAll()
                        End If
                        bLotMoveError = True
                    End If

                    If Not oLotMoveResultInfo.BinToError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.BinToError + vbCrLf
                        If Not bLotMoveError Then
                            SetMessage(oLotMoveResultInfo.BinToError, MessageColor.Bad_RED, True)
                        End If
                        bLotMoveError = True
                    End If

                    If Not oLotMoveResultInfo.OtherError Is Nothing Then
                        sLotMoveMessage += oLotMoveResultInfo.OtherError + vbCrLf
                        SetMessage(oLotMoveResultInfo.OtherError, MessageColor.Bad_RED, True)
                        bLotMoveError = True
                    End If

                    ' Any reported error stops here, before the picked quantity is incremented and
                    ' before the list is reloaded.
                    If bLotMoveError Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        Cursor.Current = Cursors.Default
                        Exit Sub
                    End If

                    ' The line is incremented by the quantity entered in the dialog, not by the
                    ' lot text in the box.
                    Dim sReturn As String = oWSInt.IncrementDetailLineWavePickedQty(CType(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("DocumentDetailID").ToString, Integer), iQtyToMove)
                    If sReturn.Trim.Length > 0 Then
                        SetMessage("Part Moved, WavePick Qty Not Set.", MessageColor.Bad_RED)
                        MsgBox("Error: " & sReturn)
                    Else
                        SetMessage(oLotMoveResultInfo.Info, MessageColor.Good_GREEN)
                    End If

                    Me.txtPN.Text = ""
                    Me.txtQtySN.Text = ""


                Else
                    ' Quantity path: confirm the part, reject more than the current row still
                    ' needs, move that quantity from the source bin to the pick bin, then
                    ' increment the line by the same amount.
                    Dim bIsValid As Boolean = isValidPart()

                    If Not bIsValid Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        SystemUtil.PlaySound(BAD_SOUND)
                        Exit Sub
                    End If

                    If Not Me.lblQtySN.Text.ToLower = "qty:" Then
                        Me.txtQtySN.Focus()
                        Me.txtQtySN.SelectAll()
                        Exit Sub
                    End If
                    'Remove Qty Formatting
                    If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then Me.txtQtySN.Text = Me.txtQtySN.Text.Replace(Common.qtyCharsRemove, String.Empty)

                    Dim dblQtyToPick As Double = CType(Me.txtQtySN.Text, Double)
                    Dim dblQtyNeeded As Double = CType(Me.dsPickProducts.Tables(0).Rows(Me.dgPickList.CurrentRowIndex)("QTYRequired"), Double)

                    ' Example: with 4 required, entering 5 is refused and the box is selected for
                    ' a retry, while 4 goes ahead.
                    If dblQtyToPick > dblQtyNeeded Then
                        ' The tote is named in the message only when both the orders and the list
                        ' carry totes.
                        If (Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Columns.Contains("Tote")) And (dsPickProducts.Tables(0).Columns.Contains("Tote")) Then
                            MsgBox("You have picked too many. Only needed " & dblQtyNeeded & " for tote " & lblToteID.Text & ". Please Try Again.")
                        Else
                            MsgBox("You have picked too many. Only needed " & dblQtyNeeded & ". Please Try Again.")
                        End If
                        Me.txtQtySN.SelectAll()
                        Me.txtQtySN.Focus()
                        Exit Sub
                    End If

                    If IsNumeric(Me.txtQtySN.Text) Then
                        Dim isOk As Boolean = False

                        If RequireLocationID Then
                            isOk = oWSWhs.MovePartQTY2AtLocation(Me.txtPN.Text, Me.txtBin.Text, sPickBinLocation, ClientLocationID, Me.txtQtySN.Text, "wave pick")
                        Else
                            ' Without a location the move is refused when the source bin name
                            ' exists more than once.
                            If oWHSSerc.duplicateWarehouseLocationsExist(txtBin.Text) Then
                                SetMessage("Duplicate bin names!", MessageColor.Bad_RED, True)
                                Me.txtQtySN.SelectAll()
                                Me.txtQtySN.Focus()
                                Exit Sub
                            End If
                            isOk = oWSWhs.MovePartQTY2(Me.txtPN.Text, Me.txtBin.Text, sPickBinLocation, Me.txtQtySN.Text, "wave pick")
                        End If
                        ' The increment happens only after the warehouse move reports success.
                        If isOk Then
                            Dim sReturn As String = oWSInt.IncrementDetailLineWavePickedQty(CType(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("DocumentDetailID").ToString, Integer), Me.txtQtySN.Text)
                            If sReturn.Trim.Length > 0 Then
                                SetMessage("Part Moved, WavePick Qty Not Set.", MessageColor.Bad_RED)
                                MsgBox("Error: " & sReturn)
                            Else
                                SetMessage("Pick Successful.", MessageColor.Good_GREEN, True)
                            End If
                            Me.txtPN.Text = ""
                            Me.txtQtySN.Text = ""
                        Else
                            SetMessage("Pick Failed.", MessageColor.Bad_RED, True)
                        End If
                    Else
                        SetMessage("Qty Was Not Numeric.", MessageColor.Bad_RED, True)
                        MsgBox("Error: Qty field must be a number.")
                        e.Handled = True
                        Exit Sub
                    End If
                End If
                ' Reloading drops lines whose required quantity reached zero and refreshes the
                ' remaining quantities.
                e.Handled = True
                LoadPickList()
            End If
        Catch ex As Exception
            MsgBox(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Shows a green or red status; a sound plays only when asked for, matching the colour.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor, Optional ByVal bPlaySound As Boolean = False)
        Me.lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            Me.lblMessage.ForeColor = LabelColor.GREEN
            If bPlaySound Then SystemUtil.PlaySound(GOOD_SOUND)
        Else
            Me.lblMessage.ForeColor = LabelColor.RED
            If bPlaySound Then SystemUtil.PlaySound(BAD_SOUND)
        End If
    End Sub

    Private Sub txtQtySN_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtQtySN.GotFocus
        Me.txtQtySN.SelectAll()
    End Sub

    ''' <summary>
    ''' Only left clicks on a column header set buttonPress.
    ''' </summary>
    Private Sub dgPickList_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgPickList.MouseDown
        If e.Button = Windows.Forms.MouseButtons.Left Then
            dgPickList = CType(sender, DataGrid)
            Dim myHitTest As DataGrid.HitTestInfo = dgPickList.HitTest(e.X, e.Y)

            If myHitTest.Type = DataGrid.HitTestType.ColumnHeader Then
                buttonPress = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter on the button acts like a click.
    ''' </summary>
    Private Sub btnStartNewWave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnStartNewWave.KeyPress
        If e.KeyChar = ChrW(13) Then
            btnStartNewWave_Click(sender, e)
        End If
    End Sub

    ''' <summary>
    ''' Puts focus on the first box of the scan sequence: the bin in the alternate mode, the part
    ''' when picks are confirmed, otherwise the quantity.
    ''' </summary>
    Private Sub SetFocus()
        If bUseAltWPMode Then
            txtBin.Focus()
            txtBin.SelectAll()
        ElseIf Settings("WAVE_PICK_CONFIRM").ToLower = "true" Then
            Me.txtPN.Focus()
            Me.txtPN.SelectAll()
        Else
            Me.txtQtySN.Focus()
            Me.txtQtySN.SelectAll()
        End If
    End Sub

    ''' <summary>
    ''' Both flags are set in the constructor before InitializeComponent and never change
    ''' afterwards.
    ''' </summary>
    Dim bUseAltWPMode As Boolean
    Dim bFromBinScan As Boolean


    ''' <summary>
    ''' Only in bin-scan mode: Enter validates the bin and moves on to the part box, or plays the
    ''' error sound and returns focus through SetFocus.
    ''' </summary>
    Private Sub txtBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBin.KeyPress
        If bFromBinScan Then
            If e.KeyChar = ChrW(13) Then
                If Not isValidBin() Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetFocus()
                Else
                    SystemUtil.PlaySound(GOOD_SOUND)
                    Me.txtPN.Focus()
                    Me.txtPN.SelectAll()
                End If
                e.Handled = True
            End If
        End If
    End Sub

    ''' <summary>
    ''' Only when picks are confirmed: Enter validates the part and moves on to the quantity box, or
    ''' plays the error sound and returns focus.
    ''' </summary>
    Private Sub txtPN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtPN.KeyPress
        If Settings("WAVE_PICK_CONFIRM").ToLower = "true" Then
            If e.KeyChar = ChrW(13) Then
                If Not isValidPart() Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    SetFocus()
                Else
                    SystemUtil.PlaySound(GOOD_SOUND)
                    Me.txtQtySN.Focus()
                    Me.txtQtySN.SelectAll()
                End If
                e.Handled = True
            End If
        End If

    End Sub

    ''' <summary>
    ''' Finds the first row whose bin matches the typed bin, trimmed and case-insensitive, and jumps
    ''' the selection there unless the current row already has that bin. Example: with bins A1, B2,
    ''' B2 and row 0 current, scanning "b2" selects row 1.
    ''' </summary>
    Private Function isValidBin() As Boolean
        Dim bIsValid As Boolean
        Dim iIndex As Integer

        Me.txtBin.Text = Me.txtBin.Text.Trim
        iIndex = -1

        For i As Integer = 0 To dsPickProducts.Tables(0).Rows.Count - 1
            If dsPickProducts.Tables(0).Rows(i)("BIN").ToString.Trim.ToLower = Me.txtBin.Text.Trim.ToLower Then
                iIndex = i
                Exit For
            End If
        Next
        If iIndex < 0 Then
            'detail line does not need that bin
            SetMessage("Entered Bin not valid.", MessageColor.Bad_RED)
            bIsValid = False
        Else
            If Convert.ToString(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("Bin")).ToLower <> Me.txtBin.Text.Trim.ToLower Then
                Me.dgPickList.UnSelect(dgPickList.CurrentRowIndex)
                Me.dgPickList.Select(iIndex)
                dgPickList.CurrentRowIndex = iIndex

                If (Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Columns.Contains("Tote")) And (dsPickProducts.Tables(0).Columns.Contains("Tote")) Then
                    lblTote.Visible = True
                    lblToteID.Visible = True
                    lblToteID.Text = dsPickProducts.Tables(0).Rows(iIndex)("Tote").ToString
                ElseIf dsPickProducts.Tables(0).Columns.Contains("Tote") AndAlso Not String.IsNullOrEmpty(TaskGUID) Then
                    lblTote.Visible = True
                    lblToteID.Visible = True
                    lblToteID.Text = dsPickProducts.Tables(0).Rows(iIndex)("Tote").ToString
                End If

                ShowPartDesc()
                PickListSelectItemWithoutFocus(iIndex)
                ' Lets the grid repaint the new selection before focus moves on.
                Application.DoEvents()
            End If

            bIsValid = True
        End If

        Return bIsValid
    End Function

    ''' <summary>
    ''' Always True when picks are not confirmed by scan. Otherwise it looks for a row whose part
    ''' matches the typed text, or one of Custom2 to Custom4 when cross references are on, in which
    ''' case the box is rewritten to the real PartName. In bin-scan mode the row's bin must also
    ''' match the typed bin, and a match can move the selection to that row.
    ''' </summary>
    Private Function isValidPart() As Boolean
        Dim bIsValid As Boolean
        Dim iIndex As Integer

        bIsValid = True
        If Settings("WAVE_PICK_CONFIRM").ToLower = "true" Then
            Me.txtPN.Text = Me.txtPN.Text.Trim
            iIndex = -1

            For i As Integer = 0 To dsPickProducts.Tables(0).Rows.Count - 1
                Dim bMatch As Boolean = False
                If bFromBinScan Then
                    If Settings("LOAD_PART_XREF").ToLower = "true" AndAlso Not String.IsNullOrEmpty(txtPN.Text.Trim) Then
                        If (dsPickProducts.Tables(0).Rows(i)("PartName").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom2").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom3").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom4").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) Then
                            If (dsPickProducts.Tables(0).Rows(i)("BIN").ToString.Trim.ToLower = Me.txtBin.Text.Trim.ToLower) Then
                                Me.txtPN.Text = dsPickProducts.Tables(0).Rows(i)("PartName")
                                bMatch = True
                            End If
                        End If
                    Else
                        If (dsPickProducts.Tables(0).Rows(i)("PartName").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) AndAlso (dsPickProducts.Tables(0).Rows(i)("BIN").ToString.Trim.ToLower = Me.txtBin.Text.Trim.ToLower) Then
                            bMatch = True
                        End If
                    End If
                Else
                    If Settings("LOAD_PART_XREF").ToLower = "true" AndAlso Not String.IsNullOrEmpty(txtPN.Text.Trim) Then
                        If (dsPickProducts.Tables(0).Rows(i)("PartName").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom2").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom3").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) OrElse _
                        (dsPickProducts.Tables(0).Rows(i)("Custom4").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower) Then
                            Me.txtPN.Text = dsPickProducts.Tables(0).Rows(i)("PartName")
                            bMatch = True
                        End If

                    Else
                        If dsPickProducts.Tables(0).Rows(i)("PartName").ToString.Trim.ToLower = Me.txtPN.Text.Trim.ToLower Then
                            bMatch = True
                        End If
                    End If

                End If
                ' A later match replaces an earlier one unless the row's bin equals the typed bin
                ' exactly, case included. Example: part X at row 0 in bin A and row 2 in bin B
                ' gives row 0 when the bin box holds "A", and row 2 when it holds "C".
                If bMatch Then
                    iIndex = i
                    If dsPickProducts.Tables(0).Rows(i)("BIN").ToString.Trim = Me.txtBin.Text.Trim Then
                        Exit For
                    End If

                End If
            Next
            If iIndex < 0 Then
                'detail line does not need that part / bin
                If bFromBinScan Then
                    SetMessage("Entered PN not available in entered bin or not required.", MessageColor.Bad_RED)
                    MsgBox("The entered PN is not available in entered bin or not required for the selected orders.", MsgBoxStyle.Exclamation)
                Else
                    SetMessage("Entered PN Not Required.", MessageColor.Bad_RED)
                    MsgBox("The entered PN is not required for the selected orders.", MsgBoxStyle.Exclamation)
                End If
                bIsValid = False
            Else
                SetMessage("PN is Valid.", MessageColor.Good_GREEN)
                ' The selection jumps only when the current row holds a different part name.
                If Convert.ToString(dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("PartName")).ToLower <> Me.txtPN.Text.Trim.ToLower Then
                    Me.dgPickList.UnSelect(dgPickList.CurrentRowIndex)
                    Me.dgPickList.Select(iIndex)
                    dgPickList.CurrentRowIndex = iIndex

                    If (Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Columns.Contains("Tote")) And (dsPickProducts.Tables(0).Columns.Contains("Tote")) Then
                        lblTote.Visible = True
                        lblToteID.Visible = True
                        lblToteID.Text = dsPickProducts.Tables(0).Rows(iIndex)("Tote").ToString
                    ElseIf dsPickProducts.Tables(0).Columns.Contains("Tote") AndAlso Not String.IsNullOrEmpty(TaskGUID) Then
                        lblTote.Visible = True
                        lblToteID.Visible = True
                        lblToteID.Text = dsPickProducts.Tables(0).Rows(iIndex)("Tote").ToString
                    End If

                    ShowPartDesc()
                    PickListSelectItemWithoutFocus(iIndex)
                    Application.DoEvents()
                End If
            End If
        End If

        Return bIsValid
    End Function

#Region "  Unload Bin "

    ''' <summary>
    ''' Resets the parent order form when one was given.
    ''' </summary>
    Private Sub ClearParentForm()
        If Not frmWPParent Is Nothing Then frmWPParent.Reset()
    End Sub
#End Region

    ''' <summary>
    ''' Resetting the parent before closing lets it start a new wave; the Closing handler still runs
    ''' and may cancel.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        'clear form data
        ClearParentForm()
        Me.Close()
    End Sub

    Private Sub btnCreateShipments_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)
    End Sub

    ''' <summary>
    ''' Shown when the filtering setting is missing or "true". The cursor is cleared while the
    ''' dialog is open and set back to waiting afterwards, for the rest of Load.
    ''' </summary>
    Private Sub GetSelectedBinType()
        If String.IsNullOrEmpty(Settings("ENABLE_WAVE_PICK_BIN_TYPE_FILTERING")) OrElse Settings("ENABLE_WAVE_PICK_BIN_TYPE_FILTERING").ToLower = "true" Then
            Cursor.Current = Cursors.Default
            Dim binTypeDialog As frmDynamicInput = New frmDynamicInput("Select BinType", "Please select a BinType to wave pick from.", True, frmDynamicInput.InputMode.WPBinType, "", Nothing)
            binTypeDialog.ShowDialog()
            sSelectedBinTypeID = binTypeDialog.DynamicInputValue
            Cursor.Current = Cursors.WaitCursor
        End If
    End Sub

    ''' <summary>
    ''' Shows the current row's description only when the setting is "true"; the column can be
    ''' absent, for example when WAVE_PICK_COLUMNS_TO_HIDE removed it in LoadPickList.
    ''' </summary>
    Private Sub ShowPartDesc()
        If Not String.IsNullOrEmpty(Settings("SHOW_ORD_PICK_DESC")) AndAlso Settings("SHOW_ORD_PICK_DESC").ToLower = "true" Then
            Dim column As Integer = -1
            Dim i As Integer = 0
            For Each c As DataColumn In dsPickProducts.Tables(0).Columns
                If c.ColumnName = "PartDescription" Then
                    column = i
                    Exit For
                End If
                i += 1
            Next
            If column >= 0 Then
                lblDesc.Text = dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("PartDescription").ToString.Trim()
            Else
                lblDesc.Text = "Column PartDescription not found."
            End If
        End If
    End Sub

    ''' <summary>
    ''' In the alternate mode the picker only confirms, and No keeps the form open. Otherwise, when
    ''' mass move is enabled or unset, the picker may move everything in the pick bin to a staging
    ''' bin. The close is then never cancelled, even if that dialog is cancelled.
    ''' </summary>
    Private Sub frmWavePickProducts_Closing(sender As Object, e As System.ComponentModel.CancelEventArgs) Handles Me.Closing
        If bUseAltWPMode Then
            If MsgBox("Wave pick sessions is closing." + vbCrLf + "Are you sure?", MsgBoxStyle.YesNo) = vbNo Then
                e.Cancel = True
            End If
        Else
            If String.IsNullOrEmpty(Settings("ENABLE_WAVE_PICK_MASS_MOVE")) OrElse Settings("ENABLE_WAVE_PICK_MASS_MOVE").ToLower = "true" Then
                If MsgBox("Wave pick session is closing." + vbCrLf + "Would you like to move the picked items to a staging area?", MsgBoxStyle.YesNo) = vbNo Then
                    'do nothing
                Else
                    Dim dValue As New frmDynamicInput("Unload Wave Pick Bin", "Scan/Enter the bin that you wish to move all of the picked items to. Cancel will keep all items where they are.", False, frmDynamicInput.InputMode.WPMassMove, "", Nothing)
                    dValue.ShowDialog()
                    If dValue.DialogResult = Windows.Forms.DialogResult.OK Then
                        If RequireLocationID Then
                            ' With a location, the staging bin is passed as text and the
                            ' location as a number.
                            oWSInt.ItemMassBinMoveAtLocation(sPickBinLocation, dValue.DynamicInputValue, ClientLocationID)
                        Else
                            oWSInt.ItemMassBinMove(sPickBinLocation, dValue.DynamicInputValue)
                        End If

                        ' Only the order-driven detail lines are re-tagged with the staging bin,
                        ' and here the document numbers are sent untrimmed.
                        If Not dtSelectedOrders Is Nothing AndAlso dtSelectedOrders.Rows.Count > 0 Then
                            Dim arrDocNumbers(dtSelectedOrders.Rows.Count - 1) As String
                            Dim x As Integer
                            For x = 0 To dtSelectedOrders.Rows.Count - 1
                                arrDocNumbers(x) = CType(dtSelectedOrders.Rows(x)("DocNumber"), String)
                            Next
                            oWSInt.SetDetailLinePickBin(dValue.DynamicInputValue, arrDocNumbers)
                        End If
                    End If
                End If
            End If
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Form keypresses are forwarded to the shared key handling.
    ''' </summary>
    Protected Sub frm_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape either finishes the wave, resetting the parent, or just closes, depending on
    ''' DONE_ON_ESCAPE.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        If SystemUtil.DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            Me.Close()
        End If
    End Sub

    ''' <summary>
    ''' Prompts for a process bin for the current row's order and then reloads the list.
    ''' </summary>
    Private Sub btnAddBin_Click(sender As System.Object, e As System.EventArgs) Handles btnAddBin.Click
        Dim docNum = dsPickProducts.Tables(0).Rows(dgPickList.CurrentRowIndex)("DocNumber").ToString()
        PromptAddBin(docNum, True)
        LoadPickList()

    End Sub

    ''' <summary>
    ''' Repeats the process bin dialog until a bin is accepted; Cancel returns Nothing. A bin must
    ''' exist, checked within the location when ClientLocationID is above zero, and must not belong
    ''' to another order. A bin already on this same order is reserved again only if the picker
    ''' agrees. An optional label print is followed by the reservation, and the entered bin is
    ''' returned.
    ''' </summary>
    Private Function PromptAddBin(docNumber As String, AllowCancel As Boolean) As String
        Dim label As String = "Process Bin Label Required"
        Dim showDlg As frmDynamicInput = New frmDynamicInput(label, "Scan or Enter a Process Bin Label. For: " & docNumber, True, frmDynamicInput.InputMode.WPTote, "", Nothing)
        If showDlg IsNot Nothing Then
            showDlg.LocationID = CInt(ClientLocationID)
            showDlg.BlockPrinting = True
        End If
        Dim firstTry As Boolean = False
        Do Until firstTry
            showDlg.ShowDialog()
            If showDlg.DialogResult = Windows.Forms.DialogResult.Cancel Then
                Return Nothing
            End If

            'Check that bin exists and is proc bin
            If (ClientLocationID > 0) Then
                If (Not oWSWhs.ProcessWarehouseLocationInLocationExists(showDlg.DynamicInputValue, CInt(ClientLocationID))) Then
                    MsgBox("Process bin " + showDlg.DynamicInputValue + " does not exist!")
                    Continue Do
                End If
            Else
                If (Not oWSWhs.ProcessWarehouseLocationExists(showDlg.DynamicInputValue)) Then
                    MsgBox("Process bin " + showDlg.DynamicInputValue + " does not exist!")
                    Continue Do
                End If
            End If

            'Check bin is not in use by another order.
            Dim assignedOrder As String = oShip.ValidateOrderBin(showDlg.DynamicInputValue)
            ' Matching the order ignores case; when the picker agrees, clearing assignedOrder
            ' sends this bin through the print and reserve steps below like a free bin.
            If (Not String.IsNullOrEmpty(assignedOrder) AndAlso assignedOrder.ToLower() = docNumber.ToLower()) Then
                If (MsgBox("This bin is already assigned to this order!. Continue?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then
                    Continue Do
                End If
                assignedOrder = Nothing
            ElseIf (Not String.IsNullOrEmpty(assignedOrder)) Then
                MsgBox("This bin has already been assigned to order " & assignedOrder & ". Please select another bin.")
                Continue Do
            End If


            If (String.IsNullOrEmpty(assignedOrder)) Then
                If (showDlg.ckPrint.Checked) Then
                    ' The label count must parse as a whole number, or the prompt is shown again.
                    If (Not IsNumeric(showDlg.txtLabelQty.Text) OrElse Not Int32.TryParse(showDlg.txtLabelQty.Text, Nothing)) Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        MsgBox("Invalid label quantity!", MsgBoxStyle.Exclamation)
                        Continue Do
                    Else
                        Dim cPrinter As New cPrint(SystemConstants.PrinterIP)
                        Cursor.Current = Cursors.WaitCursor
                        ' The label is printed for the order's document ID, with the entered label
                        ' count.
                        Dim documentId = oTransaction.DocumentID(docNumber)
                        Dim paramTlpt As String
                        paramTlpt = cPrinter.GenericParameterTemplate("PickLabel", "DocumentID", documentId.ToString)
                        cPrinter.PrintLabel(cPrinter.PORT_PRINT_ADDRESS, _
                                            paramTlpt, _
                                            cPrint.PrinterType.PORTABLE, _
                                            True, _
                                            Convert.ToInt32(showDlg.txtLabelQty.Text), _
                                            "Label QTY")
                    End If
                End If
                'log our order/bin reservation
                firstTry = True
                Cursor.Current = Cursors.WaitCursor
                oShip.ReserveBinToOrder(docNumber, showDlg.DynamicInputValue)
                Cursor.Current = Cursors.Default
            End If


        Loop
        Return showDlg.DynamicInputValue
    End Function

End Class
