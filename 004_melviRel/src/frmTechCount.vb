' Runs a handheld bin cycle count. A scanned bin either resumes an existing count or creates a new
' one through the cycle web service, and the DataSet that comes back is unpacked into per-detail
' expected collections. Each part name entered is resolved, added as an unexpected detail if
' needed, and switches the panels to serial, lot or plain quantity entry. Every accepted scan or
' quantity is posted to the service at once. The CYCLE_COUNT_SCREEN_TYPE setting picks one of
' three entry styles, which change both the layout and how lot and item quantities are computed.
' The count ends through the next-bin button, the top menu or form closing, with qtyDirty letting
' each exit offer to save unposted input first.
Imports melviRel.WELMETEC_PType.GoodPartForm
Imports melviRel.WELMETEC_Printer
Imports OpenNETCF.Windows.Forms
Imports System.ComponentModel

Public Class frmTechCount
    Implements frmBaseInterface

    ''' <summary>
    ''' Both top menus are built here, but the constructor applies only one of them: Close for
    ''' standalone use, LeaveInprogress for guided use. Both are WithEvents, so the Handles clauses
    ''' below bind to whichever one raises.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu({TopMenu.Buttons.Close})
    Friend WithEvents menTopGuided As TopMenu = New TopMenu({TopMenu.Buttons.LeaveInprogress})

    ''' <summary>
    ''' Starts as Nothing and is created by handlePartNameChosen for the QtyAdd item layout. Because
    ''' the field is WithEvents, assigning the new TextBox to it is what attaches
    ''' txtAddQty_KeyPress.
    ''' </summary>
    Friend WithEvents txtAddQty As System.Windows.Forms.TextBox
    ''' <summary>
    ''' These labels and boxes are also created on demand by handlePartNameChosen: the add-quantity
    ''' label for QtyAdd items, and the expected and found boxes for QtyScanIncrement lots. They
    ''' stay Nothing until then, which is why SetupListViews checks lblLotExp before hiding them.
    ''' </summary>
    Friend lblAddQty As System.Windows.Forms.Label
    Friend lblLotExp As System.Windows.Forms.Label
    Friend txtLotExp As System.Windows.Forms.TextBox
    Friend lblLotScanned As System.Windows.Forms.Label
    Friend txtLotScanned As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Per-lot tallies used only by QtyScanIncrement, looked up by lot number. The list lives as
    ''' long as the form and is not cleared when the part changes.
    ''' </summary>
    Dim pickedLots As New List(Of PickedPartEntity)
    ''' <summary>
    ''' Holds the expected quantity captured at the first scan of a lot and a found count raised by
    ''' one on each later scan. HandleLot shows both values in the read-only expected and found
    ''' boxes.
    ''' </summary>
    Private Class PickedPartEntity
        Public FoundQuantity As Double
        Public ExpectedQuantity As Double
        Public SerialOrLotNumber As String

        Public Sub New()

        End Sub

        Public Sub New(SerialOrLotNumber As String, PickedQuantity As Double, ExpectedQuantity As Double)
            Me.FoundQuantity = PickedQuantity
            Me.ExpectedQuantity = ExpectedQuantity
            Me.SerialOrLotNumber = SerialOrLotNumber
        End Sub

        ''' <summary>
        ''' Linear search that returns the first entity whose lot number equals the argument under
        ''' VB string comparison, or Nothing. HandleLot treats Nothing as the signal to start a new
        ''' tally.
        ''' </summary>
        Public Shared Function GetEntity(collection As IEnumerable(Of PickedPartEntity), SerialOrLotNumber As String) As PickedPartEntity
            For Each entity In collection
                If entity.SerialOrLotNumber = SerialOrLotNumber Then
                    Return entity
                End If
            Next

            Return Nothing
        End Function

    End Class
    ''' <summary>
    ''' The values match the integer stored in CYCLE_COUNT_SCREEN_TYPE, which Load parses straight
    ''' into this enum. QtySet means an absolute found quantity is typed, QtyAdd means an amount is
    ''' added to what was found so far, and QtyScanIncrement means each scan or selection counts
    ''' one.
    ''' </summary>
    Private Enum ScreenTypes
        QtySet = 0
        QtyAdd = 1
        QtyScanIncrement = 2
    End Enum

    ''' <summary>
    ''' True from opening the part lookup until the next part is handled. It stops QtyScanIncrement
    ''' from counting one extra unit for a part that was only picked through the lookup form.
    ''' </summary>
    Dim bIsLookup As Boolean = False
    Dim partType As WELMETEC_Parts.PartType
    ''' <summary>
    ''' Set by any keystroke in an entry box and cleared once a save passes input validation.
    ''' btnNext2_Click and FormEscape check it to offer saving before the count ends.
    ''' </summary>
    Dim qtyDirty As Boolean = False

    Public Sub New(Optional ByVal Guided As Boolean = False)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        UserBinFilter.ConvertTextFieldToBinTextField(txtBin)

        ' VB runs field initializers right after MyBase.New, so the False initializer on IsGuided
        ' has already run and this assignment is the value that sticks.
        IsGuided = Guided
        If Guided = False Then
            SystemUtil.PreFormatWindow(Me, menTop)
        Else
            SystemUtil.PreFormatWindow(Me, menTopGuided)
        End If

    End Sub

    ''' <summary>
    ''' Fetched once per form instance and used for every post; some methods fetch WS.Cycle again
    ''' into a local instead.
    ''' </summary>
    Protected oCycle As WELMETEC_Cycle.cycle = WS.Cycle
    ''' <summary>
    ''' DataSet of the count being worked. Table 1 holds one row per detail (part) and is extended
    ''' by partNameKeyPress with rows for parts accepted as unexpected.
    ''' </summary>
    Private dsInfo As DataSet
    Public IsGuided As Boolean = False
    ''' <summary>
    ''' SimpleResult and gBinName are set by a guided caller before the form loads; Load hands them
    ''' to LoadFromSimpleResult.
    ''' </summary>
    Public SimpleResult As WELMETEC_Cycle.SimpleResult = Nothing
    Public gBinName As String = Nothing
    Public gPartName As String = Nothing
    ''' <summary>
    ''' Stays zero unless INVENTORY_REQUIRE_LOCATION is true. It then comes from the active user's
    ''' row or the two selection dialogs in Load, and is passed to the location variants of the
    ''' count lookups.
    ''' </summary>
    Private ClientLocationID As Integer

    Protected CycleCountID As Integer
    ''' <summary>
    ''' Keyed by detail ID. It holds an ArrayList of expected serials for serial parts, an ArrayList
    ''' of lot numbers for lot parts, and the expected quantity itself for other parts. The lists
    ''' are the same objects later assigned to alCurrentSerialsExpected, so removals made while
    ''' scanning persist when the user switches parts and comes back.
    ''' </summary>
    Protected htExpected As Hashtable
    ''' <summary>
    ''' Lot parts only: expected quantities as strings, index-aligned with the lot numbers stored
    ''' for the same detail in htExpected.
    ''' </summary>
    Protected htQtyLotExpected As Hashtable
    Protected htFound As Hashtable
    Protected htQtyLotFound As Hashtable
    ''' <summary>
    ''' Working lists for the selected part. SerialsExpected with LotQtysExpected, and SerialsFound
    ''' with LotQtysFound, are parallel pairs. For lots, the found order also matches the rows of
    ''' lvScanned, which HandleLot relies on when it rewrites a row by index.
    ''' </summary>
    Protected alCurrentSerialsExpected As ArrayList
    Protected alCurrentLotQtysExpected As ArrayList
    Protected alCurrentSerialsFound As ArrayList
    Protected alCurrentLotQtysFound As ArrayList
    Protected expectedParts As DataView
    ''' <summary>
    ''' Maps part name to detail ID for every part with a detail in this count. Every post looks up
    ''' the detail ID here from partName.Text.
    ''' </summary>
    Protected expectedPartsTable As Hashtable
    ''' <summary>
    ''' True while the current part was itself accepted as unexpected. Every serial or lot scanned
    ''' for such a part is also unexpected, so the per-scan confirmation prompts are skipped.
    ''' </summary>
    Protected partNameUnexpectedContinue As Boolean

    Dim ScreenType As ScreenTypes

    Private Sub guidedDone() Handles menTopGuided.Done
    End Sub

    Private Sub guidedClose() Handles menTopGuided.CloseOnly
    End Sub

    Private Sub frmTechCount_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' A missing setting defaults to QtySet; a non-numeric value makes Integer.Parse throw
        ' here.
        ScreenType = If(String.IsNullOrEmpty(Settings("CYCLE_COUNT_SCREEN_TYPE")), ScreenTypes.QtySet, Integer.Parse(Settings("CYCLE_COUNT_SCREEN_TYPE")))

        partLookup.Image = DrawLookup()
        picRefresh.Image = DrawRefresh()

        SystemUtil.FormatWindow(Me)
        pnlPNCtrls.Visible = False
        pnlSerCtrls.Visible = False
        ' The detail panel stays disabled until a count is loaded, and frmTechCount_Closing reads
        ' its Enabled state as meaning a count is open.
        pnlDetail.Enabled = False
        txtBin.Focus()

        'Get Client/Location
        Try
            ' The user's own LocationID is used when set. Otherwise a client is chosen and then a
            ' location for it. Cancelling either dialog leaves ClientLocationID at 0, so the bin
            ' filter stays off. Any exception is shown and loading continues.
            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value Then
                    ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                End If
                If ClientLocationID <= 0 Then
                    Dim input As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                    input.ShowDialog()
                    If input.DialogResult = DialogResult.OK Then
                        Dim locInput As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                        locInput.ClientID = Convert.ToInt32(input.DynamicInputValue)
                        locInput.ShowDialog()
                        If locInput.DialogResult = DialogResult.OK Then
                            ClientLocationID = Convert.ToInt32(locInput.DynamicInputValue)
                        End If
                        locInput.Dispose()
                    End If
                    input.Dispose()
                End If
                If ClientLocationID > 0 Then
                    UserBinFilter.Enable(ClientLocationID)
                End If
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        ' A guided caller has already opened the count and passes it in, so bin entry is skipped.
        If IsGuided Then
            LoadFromSimpleResult(Me.SimpleResult, Me.gBinName, Me.gPartName)
        End If
    End Sub

    Private Sub cmbPN_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs)
        timPNChanged.Enabled = False
        pnlPNCtrls.Visible = False
        pnlSerCtrls.Visible = False
        timPNChanged.Enabled = True
    End Sub

    Private Sub timPNChanged_Tick(ByVal sender As Object, ByVal e As System.EventArgs) Handles timPNChanged.Tick
    End Sub

    ''' <summary>
    ''' Rearranges the shared scan panel for lots (bForLot True) or serials. The lot branch only
    ''' adds columns, so handlePartNameChosen clears them before calling. In QtySet the needed list
    ''' becomes one wide list with Qty, Lot Numbers and Found columns, and the scanned list is
    ''' hidden. The scan box, relabelled "Qty", becomes the quantity input and stays read-only until
    ''' a row is selected. The lblLotSN text set here is what the key handlers later read as the
    ''' current mode.
    ''' </summary>
    Private Sub SetupListViews(ByVal bForLot As Boolean)
        If bForLot Then
            lvScanNeeded.Columns.Add("Qty", 40, HorizontalAlignment.Right)
            lvScanNeeded.Columns.Add("Lot Numbers", 130, HorizontalAlignment.Left)
            lvScanNeeded.View = View.Details
            lvScanNeeded.HeaderStyle = ColumnHeaderStyle.Nonclickable
            lvScanNeeded.FullRowSelect = True
            btnAddLotNumber.Visible = True
            If Me.ScreenType = ScreenTypes.QtySet Then
                lvScanNeeded.Columns.Add("Found", 50, HorizontalAlignment.Right)
                PictureBox1.Visible = False
                lvScanNeeded.Location = New Point(5, lvScanNeeded.Location.Y)
                lvScanNeeded.Size = New Size(234, 150)
                lvScanned.Visible = False
                Label6.Visible = False
                txtLotQty.Visible = False
                lblLotSN.Text = "Qty"
                txtSNScan.ReadOnly = True
                lblLotNumber.Location = New Point(14, 3)
                txtLotNumber.Location = New Point(40, 3)
                lblLotSN.Location = New Point(7, 26)
                txtSNScan.Location = New Point(40, 26)
            Else
                lvScanned.Columns.Add("Qty", 40, HorizontalAlignment.Right)
                lvScanned.Columns.Add("Lot Numbers", 150, HorizontalAlignment.Left)
                lvScanned.View = View.Details
                lvScanned.HeaderStyle = ColumnHeaderStyle.Nonclickable
                lvScanned.FullRowSelect = True
                txtSNScan.Width = 120
                lblLotSN.Text = "Lot:"
                lblLotSN.Location = New Point(9, 3)
                txtSNScan.Location = New Point(40, 3)
                Label6.Location = New Point(7, 26)
                txtLotQty.Location = New Point(40, 26)
                txtLotQty.Size = New Size(120, 23)
            End If
            If Me.ScreenType = ScreenTypes.QtyScanIncrement Then
                If Me.txtActQty.Visible Then
                    btnSave.Location = New Point(100, 85)
                Else
                    btnSave.Location = New Point(100, 28)
                End If

            Else
                btnSave.Location = New Point(161, 26)
            End If
        Else
            txtSNScan.ReadOnly = False
            btnAddLotNumber.Visible = False
            txtLotQty.Visible = False
            Label6.Visible = False
            lvScanNeeded.Columns.Clear()
            lvScanNeeded.Columns.Add("Serial Numbers", 190, HorizontalAlignment.Left)
            lvScanNeeded.View = View.Details
            lvScanNeeded.HeaderStyle = ColumnHeaderStyle.None
            lvScanNeeded.FullRowSelect = True
            lvScanned.Columns.Clear()
            lvScanned.Columns.Add("Serial Numbers", 190, HorizontalAlignment.Left)
            lvScanned.View = View.Details
            lvScanned.HeaderStyle = ColumnHeaderStyle.None
            lvScanned.FullRowSelect = True
            lvScanNeeded.Size = New Size(214, 75)
            lvScanNeeded.Location = New Point(20, 51)
            lvScanned.Size = New Size(214, 75)
            lvScanned.Location = New Point(20, 130)
            PictureBox1.Visible = True
            lvScanned.Visible = True
            lvScanNeeded.Visible = True
            txtSNScan.Width = 194
            lblLotSN.Text = "SN:"
            If Not lblLotExp Is Nothing Then
                lblLotExp.Visible = False
                lblLotScanned.Visible = False
                txtLotExp.Visible = False
                txtLotScanned.Visible = False
            End If
            lblLotSN.Location = New Point(10, 3)
            txtSNScan.Location = New Point(40, 3)
            btnSave.Location = New Point(100, 26)
        End If
    End Sub

    ''' <summary>
    ''' Simulates Enter in the entry handler for the current screen type. In QtyScanIncrement this
    ''' re-runs part selection, which for a plain part counts one more unit.
    ''' </summary>
    Private Sub btnNext1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext1.Click
        Dim keyArgs As New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Return))
        Select Case Me.ScreenType
            Case ScreenTypes.QtySet
                txtActQty_KeyPress(sender, keyArgs)
            Case ScreenTypes.QtyScanIncrement
                partName_KeyPress(Nothing, keyArgs)
            Case ScreenTypes.QtyAdd
                txtAddQty_KeyPress(Nothing, keyArgs)
        End Select
    End Sub

    Private Sub btnNext2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext2.Click
        ' Yes saves pending input through the handler the user would have triggered, and a failed
        ' save keeps the form on this bin. Cancel returns to the part name, and No discards the
        ' input.
        If qtyDirty Then
            Dim msgResponse As MsgBoxResult = MsgBox("Save current input before closing current bin count?", MsgBoxStyle.YesNoCancel)
            If msgResponse = MsgBoxResult.Yes Then
                If txtActQty.Visible Then
                    If lblLotSN.Text = "Lot:" Then
                        txtSNScan_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Return)))
                    Else
                        txtActQty_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Return)))
                        ' On success txtActQty_KeyPress moves focus to the part name; on invalid
                        ' or rejected input it keeps focus in the quantity box, so focus is the
                        ' failure test here.
                        If txtActQty.Focused Then
                            Exit Sub
                        End If
                    End If
                ElseIf lblLotSN.Text = "SN:" Then
                    If Not HandleSN() Then
                        Exit Sub
                    End If
                ElseIf lblLotSN.Text = "Qty" OrElse (lblLotSN.Text = "Lot:" AndAlso Not txtLotQty.Visible) Then
                    If txtSNScan.Text.Length > 0 Then
                        If lblLotSN.Text = "SN:" Then
                            If Not HandleSN() Then
                                Exit Sub
                            End If
                        Else
                            If Not HandleLot() Then
                                Exit Sub
                            End If
                        End If
                    End If
                End If
            ElseIf msgResponse = MsgBoxResult.Cancel Then
                partName.Focus()
                partName.SelectAll()
                Exit Sub
            End If
        End If

        ' Guided use marks the bin done and returns OK to the caller without the confirmation
        ' form. Standalone use closes the count only if the confirmation form returns OK, passing
        ' it that form's bytes, and then resets the screen for the next bin.
        Dim ccForm As New frmCntConfirm()
        If IsGuided = True Then
            pnlDetail.Enabled = False
            oCycle.DoneCountingBin(CycleCountID)
            Me.DialogResult = Windows.Forms.DialogResult.OK
            Me.Close()
        Else
            If ccForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                oCycle.CloseCycleCount(Me.CycleCountID, ccForm.bytes)
            Else
                Exit Sub
            End If
            ' Reset for the next bin: the detail panel is locked, bin entry is reopened, and both
            ' lists and entry boxes are cleared.
            pnlDetail.Enabled = False
            txtBin.Enabled = True
            ckContinue.Enabled = True
            lvScanned.Items.Clear()
            lvScanNeeded.Items.Clear()
            partName.Text = String.Empty
            txtLotNumber.Text = String.Empty
            txtSNScan.Text = String.Empty
            txtBin.Text = String.Empty
            pnlPNCtrls.Visible = False
            pnlSerCtrls.Visible = False

            txtBin.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Arrow keys step the found quantity by one, and non-numeric text counts as 0. Down below zero
    ''' clamps back to 0 and leaves the event unhandled; for example "0" becomes -1, which is reset
    ''' to "0".
    ''' </summary>
    Private Sub txtActQty_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtActQty.KeyDown
        Select Case e.KeyCode
            Case Keys.Up
                If Not IsNumeric(txtActQty.Text) Then
                    txtActQty.Text = 0.ToString
                End If
                txtActQty.Text = (Double.Parse(txtActQty.Text) + 1).ToString
                e.Handled = True
            Case Keys.Down
                If Not IsNumeric(txtActQty.Text) Then
                    txtActQty.Text = 0.ToString
                End If
                txtActQty.Text = (Double.Parse(txtActQty.Text) - 1).ToString
                If Double.Parse(txtActQty.Text) < 0 Then
                    txtActQty.Text = 0.ToString
                    e.Handled = False
                Else
                    e.Handled = True
                End If
        End Select
    End Sub

    ''' <summary>
    ''' Closing from the top menu goes through the same end-of-count path as closing the form.
    ''' </summary>
    Private Sub menTop_Done() Handles menTop.Done
        FormEscape()
    End Sub

    ''' <summary>
    ''' While a count is open, the close is cancelled and FormEscape runs, and the close is allowed
    ''' only if FormEscape ended the count by disabling the panel. FormEscape's own Me.Close comes
    ''' back through here with the panel already disabled and goes through.
    ''' </summary>
    Private Sub frmTechCount_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        If pnlDetail.Enabled Then
            e.Cancel = True
            FormEscape()
            If Not pnlDetail.Enabled Then
                e.Cancel = False
            End If
        Else
            e.Cancel = False
        End If
    End Sub

    ''' <summary>
    ''' Unpacks a count result. Table 1 holds details, Table 2 holds expected serials per detail,
    ''' and Table 3 holds expected lots per detail with quantities. The form then moves to part
    ''' entry, with bin entry and the continue checkbox locked.
    ''' </summary>
    Public Function LoadFromSimpleResult(ByVal sr As WELMETEC_Cycle.SimpleResult, Optional ByVal TxtBinName As String = Nothing, Optional ByVal TxtPartName As String = Nothing) As Boolean
        If TxtBinName <> Nothing Then
            txtBin.Text = TxtBinName
        End If

        dsInfo = sr.ds
        CycleCountID = sr.Identity
        pnlDetail.Enabled = True
        txtBin.Enabled = False
        ckContinue.Enabled = False
        partName.Focus()

        htExpected = New Hashtable(dsInfo.Tables(1).Rows.Count)
        htFound = New Hashtable(dsInfo.Tables(1).Rows.Count)
        htQtyLotExpected = New Hashtable(dsInfo.Tables(1).Rows.Count)
        htQtyLotFound = New Hashtable(dsInfo.Tables(1).Rows.Count)
        expectedPartsTable = New Hashtable(dsInfo.Tables(1).Rows.Count)
        Dim i As Integer
        Dim detailRow, subRow As DataRow
        Dim subSerRows() As DataRow
        Dim serNo As String
        Dim AlSerial As ArrayList
        Dim AlLot As ArrayList
        Dim foundArrayList As ArrayList
        Dim foundArrayListQty As ArrayList
        Dim subLotRows() As DataRow
        Dim lotRow As DataRow
        Dim lotNumb As String
        Dim lotQty As String
        For Each detailRow In dsInfo.Tables(1).Rows
            i = CInt(detailRow("CycleCountDetailID"))
            ' A detail flagged for serials is treated as serialized even if its lot flag is also
            ' set. Serials are trimmed and sorted case-insensitively.
            If CBool(detailRow("RequiresSerialNumber")) = True Then
                subSerRows = dsInfo.Tables(2).Select("CycleCountDetailID=" & i)
                AlSerial = New ArrayList(subSerRows.Length)
                foundArrayList = New ArrayList(subSerRows.Length)
                For Each subRow In subSerRows
                    serNo = subRow("SerialNumber").ToString
                    AlSerial.Add(serNo.Trim)
                Next
                AlSerial.Sort(System.Collections.CaseInsensitiveComparer.Default)
                htExpected.Add(i, AlSerial)
                htFound.Add(i, foundArrayList)
            ElseIf CBool(detailRow("RequiresLot")) = True Then
                ' Lots come back sorted by LotNumber through the Select sort argument. Their
                ' expected quantities are kept as strings in a parallel list.
                subLotRows = dsInfo.Tables(3).Select("CycleCountDetailID=" & i, "LotNumber")
                AlSerial = New ArrayList(subLotRows.Length)
                AlLot = New ArrayList(subLotRows.Length)
                foundArrayList = New ArrayList(subLotRows.Length)
                foundArrayListQty = New ArrayList(subLotRows.Length)
                For Each lotRow In subLotRows
                    lotNumb = lotRow("LotNumber").ToString
                    AlSerial.Add(lotNumb.Trim)
                    lotQty = lotRow("QTYExpected").ToString
                    AlLot.Add(lotQty)

                Next
                htExpected.Add(i, AlSerial)
                htQtyLotExpected.Add(i, AlLot)
                htFound.Add(i, foundArrayList)
                htQtyLotFound.Add(i, foundArrayListQty)
            Else
                ' Plain parts store the expected quantity value directly in htExpected.
                htExpected.Add(i, detailRow("QTYExpected"))
                htFound.Add(i, Nothing)
            End If
            ' Part names must be unique among the detail rows, since Hashtable.Add throws on a
            ' repeated key.
            expectedPartsTable.Add(detailRow("PartName"), detailRow("CycleCountDetailID"))
        Next
    End Function

    ''' <summary>
    ''' Enter in the bin box validates the bin, then resumes or creates a count and loads it. Any
    ''' exception is shown in a message box.
    ''' </summary>
    Private Sub txtBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBin.KeyPress
        Dim countResult As WELMETEC_Cycle.SimpleResult = Nothing
        If e.KeyChar = Chr(Keys.Return) Then
            Try
                System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                If BinTextBox.PreValidateBin(txtBin) = False Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("Error - Check Bin", MsgBoxStyle.Critical)
                    txtBin.Focus()
                    txtBin.SelectAll()
                    Exit Sub
                End If
                Dim bContinuePreviousCount As Boolean = False
                ' With the continue checkbox clear, the last count for the bin is looked up and
                ' the user is offered to resume it. The prompt shows its creation time, fetched by
                ' a second GetCycleCount call and formatted as month/day/year with 12-hour time,
                ' AM/PM and zone.
                If ckContinue.Checked = False Then
                    Dim cy As WELMETEC_Cycle.cycle = WS.Cycle
                    Dim sr As WELMETEC_Cycle.SimpleResult
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        sr = cy.GetLastCycleCountAtLocation(txtBin.Text, ClientLocationID, False)
                    Else
                        sr = cy.GetLastCycleCount(txtBin.Text, False)
                    End If

                    If sr.bSuccess Then

                        Dim idCycleCount As Integer = sr.Identity
                        Dim dtNewCCDate As String = String.Format("{0:MM/dd/yyyy hh:mm tt K}", Convert.ToDateTime(cy.GetCycleCount(idCycleCount).ds.Tables(0).Rows(0).Item("dtCreated")))
                        System.Windows.Forms.Cursor.Current = Cursors.Default

                        Dim msgResponse As MsgBoxResult = MsgBox("Would you like to continue the previous cycle count started on " & dtNewCCDate & "?", MsgBoxStyle.YesNo)
                        If msgResponse = MsgBoxResult.Yes Then
                            bContinuePreviousCount = True
                            countResult = sr
                        End If
                    End If
                    System.Windows.Forms.Cursor.Current = Cursors.WaitCursor
                End If
                ' When not resuming, a checked continue box fetches the last count for the bin
                ' without asking. Otherwise a new count is created under the active user's
                ' username, using the location variant when a location is required.
                If bContinuePreviousCount = False Then
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then

                        If ckContinue.Checked Then
                            countResult = oCycle.GetLastCycleCountAtLocation(txtBin.Text, ClientLocationID, False)
                        Else
                            countResult = oCycle.CreateCycleCountAtLocation(txtBin.Text, ClientLocationID, dsACTIVE_USER.Tables(0).Rows(0)("username"), False)
                        End If
                    Else

                        If ckContinue.Checked Then
                            countResult = oCycle.GetLastCycleCount(txtBin.Text, False)
                        Else
                            countResult = oCycle.CreateCycleCount(txtBin.Text, dsACTIVE_USER.Tables(0).Rows(0)("username").ToString, False)
                        End If
                    End If
                End If
                If countResult.bSuccess Then
                    LoadFromSimpleResult(countResult, Nothing, Nothing)
                Else
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox(countResult.Message, MsgBoxStyle.Critical)
                    txtBin.Focus()
                    txtBin.SelectAll()
                End If

                e.Handled = True
            Catch ex As Exception
                MsgBox(ex.Message)
            End Try
        End If
        System.Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Any key marks input dirty. Enter is routed by the mode text that SetupListViews put in
    ''' lblLotSN.
    ''' </summary>
    Private Sub txtSNScan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSNScan.KeyPress
        qtyDirty = True
        If e.KeyChar = Char.ConvertFromUtf32(13) Then
            If lblLotSN.Text = "SN:" Then
                HandleSN()
                ' With CYCLE_COUNT_TECH_FOCUS_PN_POSTCOUNT on, a successful save has emptied the
                ' scan box, so focus returns to the part name for the next part.
                If Settings("CYCLE_COUNT_TECH_FOCUS_PN_POSTCOUNT").ToLower = "true" Then
                    If txtSNScan.Text.Length = 0 Then
                        partName.Text = ""
                        partName.Focus()
                    End If
                End If

            ElseIf lblLotSN.Text = "Qty" OrElse (lblLotSN.Text = "Lot:" AndAlso Not txtLotQty.Visible) Then
                If txtSNScan.Text.Length > 0 Then
                    If lblLotSN.Text = "SN:" Then
                        HandleSN()
                    Else
                        HandleLot()
                    End If
                End If
                If Settings("CYCLE_COUNT_TECH_FOCUS_PN_POSTCOUNT").ToLower = "true" Then
                    If txtSNScan.Text.Length = 0 Then
                        partName.Text = ""
                        partName.Focus()
                    End If
                End If

                ' In QtySet the lot number box is cleared and focused so the next lot can be
                ' picked.
                If lblLotNumber.Visible Then
                    Me.txtLotNumber.Text = String.Empty
                    txtLotNumber.Focus()
                End If
            Else
                ' The lot number is entered but its quantity is still needed; HandleLot then runs
                ' from txtLotQty_KeyPress.
                txtLotQty.Focus()
                txtLotQty.SelectAll()
            End If

            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' QtyAdd for plain parts: the typed amount is added to the current found quantity and the
    ''' total is posted. For example, found 5 with 3 typed posts 8, shows 8 as found and clears the
    ''' add box.
    ''' </summary>
    Private Sub txtAddQty_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtAddQty.KeyPress
        qtyDirty = True
        If e.KeyChar = ChrW(Keys.Enter) Then
            If Not String.IsNullOrEmpty(qtyCharsRemove) Then
                txtAddQty.Text = txtAddQty.Text.Replace(qtyCharsRemove, String.Empty)
            End If
            If Not IsNumeric(txtAddQty.Text) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Qty", MsgBoxStyle.Critical)
                txtAddQty.Focus()
                txtAddQty.SelectAll()
            Else
                Dim totalQty As Double = (If(String.IsNullOrEmpty(txtActQty.Text), 0, Double.Parse(txtActQty.Text))) + Double.Parse(txtAddQty.Text)
                qtyDirty = False
                Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail2(Integer.Parse(expectedPartsTable(partName.Text).ToString), totalQty, "", False)
                If sr.bSuccess Then
                    txtActQty.ReadOnly = True
                    txtActQty.Text = totalQty.ToString
                    PlaySound(GOOD_SOUND)
                    txtAddQty.Text = ""
                    txtAddQty.Focus()
                Else
                    PlaySound(BAD_SOUND)
                    MsgBox(sr.Message, MsgBoxStyle.Critical)
                    txtAddQty.SelectAll()
                    txtAddQty.Focus()
                End If


            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Returns True when the serial is already found (nothing posted) or has been saved. It returns
    ''' False when the user declines an unexpected serial or the service rejects it, and callers use
    ''' False to stay on the bin.
    ''' </summary>
    Private Function HandleSN() As Boolean
        qtyDirty = False

        'Need to run sp. This will record the Serial #.
        'If error returned, finish code & alert user.
        Dim sn As String = txtSNScan.Text.Trim
        Dim bUnexpected = False
        Dim iExpected As Integer
        Dim iFound = CaseInsensitiveIndexOf(alCurrentSerialsFound, sn)
        If iFound > -1 Then
            txtSNScan.Focus()
            txtSNScan.SelectAll()
            Return True
        Else
            iExpected = CaseInsensitiveIndexOf(alCurrentSerialsExpected, sn)

            If iExpected < 0 Then
                bUnexpected = True
                ' The prompt is skipped when the part itself was accepted as unexpected.
                If Not partNameUnexpectedContinue Then  'Need to not ask for each SN.
                    SystemUtil.PlaySound(BAD_SOUND)
                    Dim msgResults As MsgBoxResult = MsgBox("SN '" & sn & "' Unexpected in this bin." & vbNewLine & "Save record to this bin?", MsgBoxStyle.YesNo)
                    If msgResults <> MsgBoxResult.Yes Then
                        txtSNScan.Focus()
                        txtSNScan.SelectAll()
                        Return False
                    End If
                End If
            End If

            ' Posts quantity 1 with the raw scan text. On success the service's returned message
            ' becomes the serial recorded and matched in the lists.
            Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail(Integer.Parse(expectedPartsTable(partName.Text).ToString), 1, txtSNScan.Text, True)
            If sr.bSuccess Then
                lvScanned.BeginUpdate()
                lvScanNeeded.BeginUpdate()
                sn = sr.Message

                If bUnexpected Then
                    ' iFound is -1 on this path, and Not(-1) is 0, so the serial is inserted at
                    ' the front of the found list.
                    alCurrentSerialsFound.Insert(Not (iFound), sn)
                    lvScanned.Items.Add(New ListViewItem(sn))
                Else
                    alCurrentSerialsFound.Insert(Not (iFound), sn)
                    ' This list is the one held in htExpected, so the removal lasts for the rest
                    ' of the session.
                    alCurrentSerialsExpected.RemoveAt(iExpected)

                    ' The needed row matching the returned serial, compared case-insensitively,
                    ' moves to the scanned list.
                    For Each item As ListViewItem In lvScanNeeded.Items
                        If CaseInsensitiveComparer.Default.Compare(sn, item.Text) = 0 Then
                            lvScanNeeded.Items.Remove(item)
                            lvScanned.Items.Add(item)
                            Exit For
                        End If
                    Next
                End If
                lvScanned.EndUpdate()
                lvScanNeeded.EndUpdate()

                txtSNScan.Text = ""
                txtSNScan.Focus()
                Return True
            Else
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox(sr.Message, MsgBoxStyle.Critical)
                txtSNScan.Focus()
                txtSNScan.SelectAll()
                Return False
            End If
        End If
    End Function


    ''' <summary>
    ''' Posts one lot quantity and updates the working lists and views; where the quantity and lot
    ''' number come from depends on the screen type. Returns False on non-numeric quantity, a
    ''' declined unexpected lot or a service rejection.
    ''' </summary>
    Private Function HandleLot() As Boolean
        qtyDirty = False
        Dim bLNExpected As Integer
        Dim bLNFound As Integer
        Dim qty As Double = 0
        Dim ln As String

        ' QtyAdd reads the quantity from the lot quantity box and the others from the scan box.
        ' QtyScanIncrement skips the numeric check because its scan box holds the lot number.
        Dim qtyTxt As TextBox
        If Me.ScreenType = ScreenTypes.QtyAdd Then
            qtyTxt = txtLotQty
        Else
            qtyTxt = txtSNScan
        End If
        If Not String.IsNullOrEmpty(qtyCharsRemove) Then
            qtyTxt.Text = qtyTxt.Text.Replace(qtyCharsRemove, String.Empty)
        End If
        If Not IsNumeric(qtyTxt.Text) AndAlso Me.ScreenType <> ScreenTypes.QtyScanIncrement Then
            MsgBox("Quantity must be a number.")
            qtyTxt.Focus()
            qtyTxt.SelectAll()
            Return False
        End If

        ' QtyAdd posts the typed amount. QtySet posts the typed absolute value minus the Found
        ' column of the focused row: Found 3 with 5 typed posts 2, and 1 typed posts -2.
        ' QtyScanIncrement always posts 1 and shows its expected and found boxes. The
        ' text-to-Double steps rely on VB implicit conversion.
        Select Case Me.ScreenType
            Case ScreenTypes.QtyAdd
                qty = qtyTxt.Text
            Case ScreenTypes.QtySet
                qty = qtyTxt.Text - lvScanNeeded.FocusedItem.SubItems(2).Text
            Case ScreenTypes.QtyScanIncrement
                lblLotExp.Visible = True
                lblLotScanned.Visible = True
                txtLotExp.Visible = True
                txtLotScanned.Visible = True
                btnSave.Location = New Point(100, 85)
                qty = 1
        End Select


        ' In QtySet the scan box holds the quantity, so the lot comes from the selected needed
        ' row.
        If Me.ScreenType = ScreenTypes.QtySet Then
            ln = lvScanNeeded.FocusedItem.SubItems(1).Text
        Else
            ln = txtSNScan.Text.Trim
        End If

        Dim bLNUnexpected = False
        bLNFound = -1
        If Not alCurrentSerialsFound Is Nothing AndAlso alCurrentSerialsFound.Count > 0 Then
            bLNFound = CaseInsensitiveIndexOf(alCurrentSerialsFound, ln)
        End If
        bLNExpected = -1
        If Not alCurrentSerialsExpected Is Nothing AndAlso alCurrentSerialsExpected.Count > 0 Then
            bLNExpected = CaseInsensitiveIndexOf(alCurrentSerialsExpected, ln)
        End If
        ' The message tells a brand-new lot apart from one already in the found list; in QtyAdd a
        ' fully satisfied lot leaves the expected list but stays in the found list. The sound
        ' plays even when the prompt is skipped.
        If bLNExpected < 0 Then
            bLNUnexpected = True
            Dim message As String = ""
            If bLNFound < 0 Then
                message = "LotNumber '" & ln & "' Unexpected in this bin." & vbNewLine & "Save record to this bin?"
            Else
                message = "LotNumber '" & ln & "' seems to have been fully found already.  Do you wish to continue?"
            End If
            PlaySound(BAD_SOUND)
            If (Not partNameUnexpectedContinue) Then  'Need to not ask for each SN.
                If MsgBox(message, MsgBoxStyle.YesNo) <> MsgBoxResult.Yes Then
                    txtSNScan.Focus()
                    txtSNScan.SelectAll()
                    Return False
                End If
            End If
        End If

        ' On success the service's returned message replaces the lot number used for all
        ' bookkeeping below.
        Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail2(Integer.Parse(expectedPartsTable(partName.Text).ToString), qty, ln, True)
        If sr.bSuccess Then
            lvScanned.BeginUpdate()
            lvScanNeeded.BeginUpdate()
            ln = sr.Message
            ' An unexpected lot found before gets its quantity added, and the scanned row at the
            ' same index is rewritten. A new lot is appended to both found lists and the scanned
            ' view, and in QtyScanIncrement it is also registered as expected with 0 so later
            ' scans of it are treated as expected.
            If bLNUnexpected Then
                If bLNFound > -1 Then
                    alCurrentLotQtysFound(bLNFound) = CDbl(alCurrentLotQtysFound(bLNFound)) + qty
                    lvScanned.Items(bLNFound) = New ListViewItem({alCurrentLotQtysFound(bLNFound).ToString, ln})
                Else
                    If Me.ScreenType = ScreenTypes.QtyScanIncrement Then
                        alCurrentSerialsExpected.Add(ln)
                        alCurrentLotQtysExpected.Add(0)
                    End If
                    ' The lot and its quantity are appended to the found lists, in step with the
                    ' list view row appended below.
                    alCurrentSerialsFound.Add(ln)
                    alCurrentLotQtysFound.Add(qty)
                    lvScanned.Items.Add(New ListViewItem({qty.ToString, ln}))
                End If

            End If

            ' Runs for expected lots in every mode, and for every QtyScanIncrement scan.
            If (Not bLNUnexpected OrElse Me.ScreenType = ScreenTypes.QtyScanIncrement) Then
                If ScreenType = ScreenTypes.QtyAdd Then

                    If bLNFound > -1 Then
                        alCurrentLotQtysFound(bLNFound) = CDbl(alCurrentLotQtysFound(bLNFound)) + qty
                        lvScanned.Items(bLNFound) = New ListViewItem({alCurrentLotQtysFound(bLNFound).ToString, ln})
                    Else
                        ' As above, the lot and its quantity are both appended to the found
                        ' lists, in step with the list view row.
                        alCurrentSerialsFound.Add(ln)
                        alCurrentLotQtysFound.Add(qty)
                        lvScanned.Items.Add(New ListViewItem({qty.ToString, ln}))
                    End If
                    ' When the amount covers what remains expected, the lot leaves both expected
                    ' lists and the needed list; otherwise the remainder shrinks in both. For
                    ' example, expected 10: adding 4 leaves the row at 6, then adding 6 removes it
                    ' because 6 >= 6.
                    If qty >= CDbl(alCurrentLotQtysExpected(bLNExpected)) Then
                        alCurrentSerialsExpected.RemoveAt(bLNExpected)
                        alCurrentLotQtysExpected.RemoveAt(bLNExpected)
                        For Each item As ListViewItem In lvScanNeeded.Items
                            If CaseInsensitiveComparer.Default.Compare(ln, item.SubItems(1).Text) = 0 Then
                                lvScanNeeded.Items.Remove(item)
                                Exit For
                            End If
                        Next
                    Else
                        alCurrentLotQtysExpected(bLNExpected) = CDbl(alCurrentLotQtysExpected(bLNExpected)) - (qty)
                        For Each item As ListViewItem In lvScanNeeded.Items
                            If CaseInsensitiveComparer.Default.Compare(ln, item.SubItems(1).Text) = 0 Then
                                item.SubItems(0).Text = (CDbl(item.SubItems(0).Text) - (qty)).ToString
                                Exit For
                            End If
                        Next
                    End If
                    ' A second pass drops a matching needed row whose remaining quantity has
                    ' reached zero or below.
                    Dim removeList = New List(Of ListViewItem)
                    For Each item As ListViewItem In lvScanNeeded.Items
                        If CaseInsensitiveComparer.Default.Compare(ln, item.SubItems(1).Text) = 0 AndAlso CDbl(item.SubItems(0).Text) <= 0 Then
                            removeList.Add(item)
                            Exit For
                        End If
                    Next
                    For Each item In removeList
                        lvScanNeeded.Items.Remove(item)
                    Next
                ElseIf ScreenType = ScreenTypes.QtySet Then

                    ' The found total accumulates the delta, while the Found column takes the
                    ' typed absolute value. A new lot goes to the front of both found lists, since
                    ' Not(-1) is 0.
                    If bLNFound > -1 Then
                        alCurrentLotQtysFound(bLNFound) = CDbl(alCurrentLotQtysFound(bLNFound)) + qty
                    Else
                        alCurrentSerialsFound.Insert(Not (bLNFound), ln)
                        alCurrentLotQtysFound.Insert(Not (bLNFound), qty)
                    End If
                    lvScanNeeded.FocusedItem.SubItems(2).Text = qtyTxt.Text
                Else
                    ' The first scan of a lot creates a tally with found 1 and the expected
                    ' quantity still remaining (0 for an unexpected lot), and later scans add 1.
                    Dim pickedLot = PickedPartEntity.GetEntity(pickedLots, ln)
                    If pickedLot Is Nothing Then
                        pickedLot = New PickedPartEntity(ln, 1, If(bLNExpected > -1, CDbl(alCurrentLotQtysExpected(bLNExpected)), 0))
                        pickedLots.Add(pickedLot)
                    Else
                        pickedLot.FoundQuantity += 1
                    End If
                    txtLotExp.Text = pickedLot.ExpectedQuantity.ToString
                    txtLotScanned.Text = pickedLot.FoundQuantity.ToString
                End If
            End If
            lvScanned.EndUpdate()
            lvScanNeeded.EndUpdate()
            lvScanned.Refresh()
            lvScanNeeded.Refresh()
            txtSNScan.Text = ""
            txtSNScan.Focus()
            SystemUtil.PlaySound(GOOD_SOUND)
        Else
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(sr.Message, MsgBoxStyle.Critical)
            txtSNScan.Focus()
            txtSNScan.SelectAll()
            Return False
        End If

        Return True

    End Function

    ''' <summary>
    ''' Posts the typed value as the absolute found quantity of a plain part, with an empty lot.
    ''' Success locks the box and returns to the part name. QtyScanIncrement also drives this after
    ''' raising the value by one.
    ''' </summary>
    Private Sub txtActQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtActQty.KeyPress
        qtyDirty = True
        If e.KeyChar = Chr(Keys.Return) Then
            If Not String.IsNullOrEmpty(qtyCharsRemove) Then
                txtActQty.Text = txtActQty.Text.Replace(qtyCharsRemove, String.Empty)
            End If
            If Not IsNumeric(txtActQty.Text) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Qty", MsgBoxStyle.Critical)
                txtActQty.Focus()
                txtActQty.SelectAll()
            Else
                qtyDirty = False
                Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail2(Integer.Parse(expectedPartsTable(partName.Text).ToString), Double.Parse(txtActQty.Text), "", False)
                If sr.bSuccess Then
                    txtActQty.ReadOnly = True
                    PlaySound(GOOD_SOUND)
                    partName.SelectAll()
                    partName.Focus()
                Else
                    PlaySound(BAD_SOUND)
                    MsgBox(sr.Message, MsgBoxStyle.Critical)
                    txtActQty.SelectAll()
                    txtActQty.Focus()
                End If


            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' QtyAdd lots: the quantity box is cleared after HandleLot whether or not the post succeeded.
    ''' </summary>
    Private Sub txtLotQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLotQty.KeyPress
        If e.KeyChar = Chr(Keys.Return) Then
            HandleLot()
            txtLotQty.Text = ""
            If Settings("CYCLE_COUNT_TECH_FOCUS_PN_POSTCOUNT").ToLower = "true" Then

                If txtSNScan.Text.Length = 0 Then
                    partName.Text = ""
                    partName.Focus()
                End If
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The lookup form receives the detail table and writes its choice into partName. It then
    ''' raises partName_KeyPress through the supplied handler, and bIsLookup marks that selection.
    ''' </summary>
    Private Sub partLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles partLookup.Click
        bIsLookup = True
        Dim f As New frmPartLookupInBin()
        f.parts = dsInfo.Tables(1)
        f.returnControl = partName
        f.keyPressEvent = New KeyPressEventHandler(AddressOf partName_KeyPress)
        f.Show()
    End Sub

    Private Sub partName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles partName.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            partNameKeyPress()
        End If
    End Sub

    ''' <summary>
    ''' PartID above 0 means the typed text was recognised, and the name returned for that ID
    ''' replaces what was typed.
    ''' </summary>
    Private Sub partNameKeyPress()
        Dim pn As String = partName.Text
        Dim prts As WELMETEC_Parts.parts = WS.Parts
        Dim pnid As Double = prts.PartID(pn)

        If pnid > 0 Then
            Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
            pn = prts.PartName(pnid)
            partName.Text = pn

            If Not expectedPartsTable.Contains(pn) Then
                PlaySound(BAD_SOUND)
                Cursor.Current = System.Windows.Forms.Cursors.Default
                Dim result As MsgBoxResult = MsgBox(pn & " is unexpected in this bin.  Would you like to continue?", MsgBoxStyle.YesNo)
                If result = MsgBoxResult.Yes Then
                    Cursor.Current = System.Windows.Forms.Cursors.WaitCursor
                    partNameUnexpectedContinue = True

                    'Add CycleCountDetail record so that we can track found (Technical part) and add Serial.
                    Dim cy As WELMETEC_Cycle.cycle = WS.Cycle
                    ' An existing detail for the part is reused (-1 means none). Otherwise one is
                    ' created with expected 0, and its ID is read from column1 of the first
                    ' returned row.
                    Dim nID As Integer = cy.GetCycleCountDetailID(CycleCountID, pn)

                    If nID = -1 Then
                        Dim sr As WELMETEC_Cycle.SimpleResult = cy.AddDetailForTechnical(CycleCountID, pn, 0)
                        Dim ds As DataSet = sr.ds
                        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 AndAlso ds.Tables(0).Rows.Count > 0 AndAlso ds.Tables(0).Columns.Contains("column1") Then
                            nID = Integer.Parse(ds.Tables(0).Rows(0).Item("column1").ToString)
                        End If
                    End If

                    ' The new detail is registered in expectedPartsTable and as a Table 1 row
                    ' because handlePartNameChosen looks up both. Its type flags come from
                    ' PartRequires. It gets no htExpected entry, so the working lists start as
                    ' Nothing.
                    If nID > 0 Then
                        expectedPartsTable.Add(pn, nID)
                        Dim drNewRow As DataRow = dsInfo.Tables(1).NewRow()
                        drNewRow.Item("CycleCountDetailID") = nID
                        drNewRow.Item("PartName") = pn
                        drNewRow.Item("QTYExpected") = 0
                        drNewRow.Item("RequiresSerialNumber") = (prts.PartRequires(pnid) = WELMETEC_Parts.PartType.Asset)
                        drNewRow.Item("RequiresLot") = (prts.PartRequires(pnid) = WELMETEC_Parts.PartType.Lot)
                        dsInfo.Tables(1).Rows.Add(drNewRow)


                        handlePartNameChosen()
                    Else
                        PlaySound(BAD_SOUND)
                        Cursor.Current = Cursors.Default
                        MsgBox("An error occured and this part was not able to be added.", MsgBoxStyle.Critical)
                        partName.Focus()
                        partName.SelectAll()
                    End If

                Else
                    ' Declining clears the flag and leaves the user on the part name.
                    partNameUnexpectedContinue = False
                    partName.Focus()
                    partName.SelectAll()
                End If
            Else
                partNameUnexpectedContinue = False
                handlePartNameChosen()
            End If
        Else
            PlaySound(BAD_SOUND)
            Cursor.Current = Cursors.Default
            MsgBox("Invalid PartName Given!", MsgBoxStyle.Critical)
            partName.Focus()
            partName.SelectAll()
        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Configures the entry panel for the part in partName. What has already been found is reloaded
    ''' from the service each time, so returning to a part resumes its count.
    ''' </summary>
    Private Sub handlePartNameChosen()
        timPNChanged.Enabled = False

        Dim cy As WELMETEC_Cycle.cycle = WS.Cycle
        If htExpected.Count < 1 AndAlso expectedPartsTable.Count < 1 Then
            Return
        End If

        Dim nID As Integer = CInt(expectedPartsTable(partName.Text))
        Dim dr As DataRow
        Try
            ' Select(...)(0) throws when no row has this ID, which is reported as a critical
            ' error.
            dr = dsInfo.Tables(1).Select("CycleCountDetailID=" & nID)(0) 'Technically should EXIST.
        Catch ex As Exception
            PlaySound(BAD_SOUND)
            Cursor.Current = Cursors.Default
            MsgBox("Critical Error In Technical Count. Missing Rows. Please Contact Tech Support.")
            Return
        End Try
        pnlPNCtrls.Visible = False
        pnlSerCtrls.Visible = False
        lblLotNumber.Visible = False
        txtLotNumber.Visible = False
        btnNext1.Visible = True
        btnNext2.Visible = True
        '---------SERIALIZED PARTNAME?
        If CBool(dr("RequiresSerialNumber")) = True Then
            partType = WELMETEC_Parts.PartType.Asset
            lvScanned.BeginUpdate()
            lvScanNeeded.BeginUpdate()

            txtSNScan.Text = ""
            lvScanNeeded.Items.Clear()
            lvScanned.Items.Clear()
            alCurrentSerialsExpected = htExpected(nID)
            alCurrentSerialsFound = New ArrayList()

            Dim sSNs() As String = cy.GetSNsLotsFound(Convert.ToInt32(dr("CycleCountDetailID")))
            Dim sn As String
            Dim snI As Integer
            If Not sSNs Is Nothing AndAlso sSNs.Length > 0 Then
                For Each sn In sSNs
                    snI = CaseInsensitiveIndexOf(alCurrentSerialsExpected, sn)
                    If snI >= 0 Then
                        alCurrentSerialsExpected.RemoveAt(snI)
                    End If
                    alCurrentSerialsFound.Add(sn)
                    lvScanned.Items.Add(New ListViewItem(sn))
                Next
            End If

            SetupListViews(False)
            If Not alCurrentSerialsExpected Is Nothing AndAlso alCurrentSerialsExpected.Count > 0 Then
                For Each sn In alCurrentSerialsExpected
                    If sSNs IsNot Nothing AndAlso Array.IndexOf(sSNs, sn) >= 0 Then
                    Else
                        lvScanNeeded.Items.Add(New ListViewItem(sn))
                    End If
                Next
            End If

            lvScanNeeded.EndUpdate()
            lvScanned.EndUpdate()

            pnlDetail.Enabled = True

            pnlPNCtrls.Visible = False

            lblLotNumber.Visible = False
            txtLotNumber.Visible = False
            btnNext2.Visible = True
            pnlSerCtrls.Visible = True
            txtSNScan.Focus()

            '---------LOT CONTROLLED PARTNAME?
        ElseIf CBool(dr("RequiresLot")) = True Then
            partType = WELMETEC_Parts.PartType.Lot
            txtSNScan.Text = ""
            lvScanNeeded.Items.Clear()
            lvScanned.Items.Clear()
            alCurrentSerialsExpected = htExpected(nID)
            alCurrentLotQtysExpected = htQtyLotExpected(nID)
            alCurrentLotQtysFound = New ArrayList()
            alCurrentSerialsFound = New ArrayList()
            Dim sSNs() As String = cy.GetSNsLotsFound(Convert.ToInt32(dr("CycleCountDetailID")))
            Dim sQtysFound() As String = cy.GetQtysFound(Convert.ToInt32(dr("CycleCountDetailID")))
            Dim ln As String, qtyF As String, lotI As Integer, qtyI As Double, qtyFound As Double
            If Not sSNs Is Nothing AndAlso sSNs.Length > 0 Then
                For c As Integer = 0 To sSNs.Length - 1
                    ln = sSNs(c)
                    qtyF = ""
                    If c < sQtysFound.Length Then
                        qtyF = sQtysFound(c)
                    Else
                        qtyF = "0.0"
                    End If
                    lotI = CaseInsensitiveIndexOf(alCurrentSerialsExpected, ln)
                    alCurrentSerialsFound.Add(ln)
                    alCurrentLotQtysFound.Add(qtyF)
                    lvScanned.Items.Add(New ListViewItem({qtyF, ln}))
                Next
            End If

            ' Cleared here because SetupListViews(True) only adds columns.
            lvScanNeeded.Columns.Clear()
            lvScanned.Columns.Clear()
            If Not alCurrentLotQtysExpected Is Nothing AndAlso alCurrentLotQtysExpected.Count > 0 AndAlso
                    Not alCurrentSerialsExpected Is Nothing AndAlso alCurrentSerialsExpected.Count > 0 Then
                ' One needed row per expected lot. In QtySet a third column shows the quantity the
                ' service already holds for that lot, or 0 if none.
                For c As Integer = 0 To alCurrentLotQtysExpected.Count - 1
                    lotI = CaseInsensitiveIndexOf(alCurrentSerialsFound, alCurrentSerialsExpected.Item(c))
                    qtyI = Convert.ToDouble(alCurrentLotQtysExpected.Item(c))
                    qtyFound = -1
                    If lotI >= 0 Then
                        qtyFound = Convert.ToDouble(alCurrentLotQtysFound.Item(lotI))
                    End If
                    Dim lvi As ListViewItem
                    Select Case Me.ScreenType
                        Case ScreenTypes.QtySet
                            Dim savei As Integer = If(sSNs Is Nothing, -1, CaseInsensitiveIndexOf(New ArrayList(sSNs), alCurrentSerialsExpected(c).ToString))
                            Dim existingQty As Double = 0
                            If savei > -1 Then existingQty = Double.Parse(sQtysFound(savei))
                            lvi = New ListViewItem({"" & alCurrentLotQtysExpected.Item(c).ToString & "", "" & alCurrentSerialsExpected.Item(c).ToString & "", "" & existingQty})
                        Case ScreenTypes.QtyAdd, ScreenTypes.QtyScanIncrement
                            lvi = New ListViewItem({"" & alCurrentLotQtysExpected.Item(c).ToString & "", "" & alCurrentSerialsExpected.Item(c).ToString & ""})
                    End Select
                    lvScanNeeded.Items.Add(lvi)
                Next
            End If
            If Me.ScreenType = ScreenTypes.QtySet Then
                Me.lblLotNumber.Visible = True
                Me.txtLotNumber.Visible = True
                Me.txtLotNumber.Focus()
                Me.txtLotNumber.SelectAll()
            ElseIf Me.ScreenType = ScreenTypes.QtyScanIncrement Then
                lvScanned.Visible = False
                lvScanNeeded.Visible = False
                PictureBox1.Visible = False
                Label6.Visible = False
                txtLotQty.Text = "1"
                txtLotQty.Visible = False
                If lblLotExp Is Nothing Then
                    lblLotExp = New Label()
                    Me.pnlSerCtrls.Controls.Add(lblLotExp)
                    lblLotExp.Location = New Point(8, 36)
                    lblLotExp.TextAlign = ContentAlignment.TopRight
                    lblLotExp.Text = "Expected Qty"
                    lblLotScanned = New Label()
                    Me.pnlSerCtrls.Controls.Add(lblLotScanned)
                    lblLotScanned.Location = New Point(8, 60)
                    lblLotScanned.TextAlign = ContentAlignment.TopRight
                    lblLotScanned.Text = "Found Qty"
                    txtLotExp = New TextBox()
                    Me.pnlSerCtrls.Controls.Add(txtLotExp)
                    txtLotExp.Location = New Point(112, 36)
                    txtLotExp.Size = New Size(100, 23)
                    txtLotExp.ReadOnly = True
                    txtLotScanned = New TextBox()
                    Me.pnlSerCtrls.Controls.Add(txtLotScanned)
                    txtLotScanned.Location = New Point(112, 60)
                    txtLotScanned.Size = New Size(100, 23)
                    txtLotScanned.ReadOnly = True
                End If

                lblLotExp.Visible = False
                lblLotScanned.Visible = False
                txtLotExp.Visible = False
                txtLotScanned.Visible = False
                Me.txtSNScan.Focus()
                Me.txtSNScan.SelectAll()
            Else
                Me.txtSNScan.Focus()
                Me.txtSNScan.SelectAll()
            End If


            SetupListViews(True)
            btnNext2.Visible = True

            lvScanNeeded.EndUpdate()
            lvScanned.EndUpdate()

            pnlDetail.Enabled = True

            pnlPNCtrls.Visible = False
            pnlSerCtrls.Visible = True

            '---------REGULAR ITEM PARTNAME?
        Else
            ' Expected quantity comes from htExpected, where CDbl(Nothing) gives 0 for a part
            ' added as unexpected. The found quantity is the first value from GetQtysFound, or
            ' blank if there is none.
            partType = WELMETEC_Parts.PartType.Item
            Dim expQty As Double = CDbl(htExpected(nID))
            Dim sQtysFound() As String = cy.GetQtysFound(Convert.ToInt32(dr("CycleCountDetailID")))
            Dim qtyF As String = ""
            If Not sQtysFound Is Nothing AndAlso sQtysFound.Length > 0 Then
                qtyF = Convert.ToString(sQtysFound(0))
            End If
            txtActQty.Text = qtyF
            txtExpQty.Text = expQty.ToString

            pnlDetail.Enabled = True
            pnlPNCtrls.Visible = True
            pnlSerCtrls.Visible = False
            lblLotNumber.Visible = False
            txtLotNumber.Visible = False
            btnNext2.Visible = True

            Select Case Me.ScreenType
                Case ScreenTypes.QtySet
                    txtActQty.Focus()
                    txtActQty.SelectAll()
                    txtActQty.ReadOnly = False
                ' The add row is created the first time only. Because the lblAddQty check guards
                ' it, btnNext1 moves down 24 pixels just once.
                Case ScreenTypes.QtyAdd
                    If txtAddQty Is Nothing Then
                        txtAddQty = New TextBox()
                        pnlPNCtrls.Controls.Add(txtAddQty)
                        txtAddQty.Location = New Point(txtActQty.Location.X, txtActQty.Location.Y + 24)
                    End If
                    If lblAddQty Is Nothing Then
                        lblAddQty = New Label
                        pnlPNCtrls.Controls.Add(lblAddQty)
                        lblAddQty.TextAlign = ContentAlignment.TopRight
                        lblAddQty.Location = New Point(Label4.Location.X, Label4.Location.Y + 24)
                        Label4.Text = "Found Qty"
                        lblAddQty.Text = "Add Qty"
                        btnNext1.Location = New Point(btnNext1.Location.X, btnNext1.Location.Y + 24)
                    End If

                    txtActQty.ReadOnly = True
                    txtAddQty.ReadOnly = False
                    txtAddQty.Text = ""

                    txtAddQty.Focus()
                ' Each selection counts one: blank becomes 0, then the value is raised by one and
                ' posted, so found 4 posts 5. A selection made through the lookup is skipped once.
                Case ScreenTypes.QtyScanIncrement
                    txtActQty.ReadOnly = True
                    txtActQty.Text = If(String.IsNullOrEmpty(txtActQty.Text), 0, CDbl(txtActQty.Text)).ToString

                    If Not bIsLookup Then
                        txtActQty.Text = (CDbl(txtActQty.Text) + 1).ToString
                        txtActQty_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Return)))
                    End If
                    bIsLookup = False

                    partName.Focus()
                    partName.SelectAll()
            End Select
        End If

        ' Parts added as unexpected have no htExpected entries, so their lists arrive as Nothing.
        ' They are replaced with empty lists so the handlers can Add and search without null
        ' checks.
        If alCurrentSerialsExpected Is Nothing Then
            alCurrentSerialsExpected = New ArrayList()
        End If
        If alCurrentLotQtysExpected Is Nothing Then
            alCurrentLotQtysExpected = New ArrayList()
        End If
        If alCurrentSerialsFound Is Nothing Then
            alCurrentSerialsFound = New ArrayList()
        End If
        If alCurrentLotQtysFound Is Nothing Then
            alCurrentLotQtysFound = New ArrayList()
        End If
    End Sub

    ''' <summary>
    ''' Returns the index of the last case-insensitive match, because the loop never stops early, or
    ''' -1 for Nothing, empty or no match. For example, {"ab","AB"} searched for "Ab" gives 1.
    ''' </summary>
    Private Function CaseInsensitiveIndexOf(ByVal arrayList As ArrayList, ByVal search As String) As Integer
        Dim I As Integer = -1
        If Not arrayList Is Nothing AndAlso arrayList.Count > 0 Then
            Dim s As String
            For c As Integer = 0 To arrayList.Count - 1
                s = Convert.ToString(arrayList.Item(c))
                If CaseInsensitiveComparer.Default.Compare(search, s) = 0 Then
                    I = c
                End If

            Next
        End If
        Return I
    End Function

    ''' <summary>
    ''' Re-runs part handling, which reloads found data from the service; for a plain part in
    ''' QtyScanIncrement it also counts one more.
    ''' </summary>
    Private Sub picRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRefresh.Click
        partNameKeyPress()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' DialogResult Yes, rather than OK, tells the guided caller the bin was left unfinished. The
    ''' panel is disabled first so frmTechCount_Closing lets the form close without FormEscape.
    ''' </summary>
    Public Sub leaveInProgress() Handles menTopGuided.LeaveInprogress
        pnlDetail.Enabled = False

        Me.DialogResult = Windows.Forms.DialogResult.Yes

        Me.Close()
    End Sub

    ''' <summary>
    ''' Offers to save dirty input, then ends the count the way btnNext2_Click does but without a
    ''' Cancel choice. In standalone use the form closes only when the confirmation returns OK, and
    ''' with CYCLE_COUNT_NO_SIGN on a fresh standalone form opens afterwards.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        If qtyDirty Then
            Dim msgResult As MsgBoxResult = MsgBox("Save current input before closing?", MsgBoxStyle.YesNo)
            If msgResult = MsgBoxResult.Yes Then
                ' Plain parts save through btnNext1_Click's screen-type dispatch, and serial and
                ' lot parts through the scan-box handler.
                If Me.partType = WELMETEC_Parts.PartType.Item Then
                    btnNext1_Click(Nothing, Nothing)
                Else
                    txtSNScan_KeyPress(Nothing, New KeyPressEventArgs(Char.ConvertFromUtf32(13)))
                End If

            End If
        End If
        Dim ccForm As New frmCntConfirm()
        If IsGuided = True Then

            pnlDetail.Enabled = False

            oCycle.DoneCountingBin(CycleCountID)

            Me.DialogResult = Windows.Forms.DialogResult.OK

            Me.Close()
        Else
            If ccForm.ShowDialog = Windows.Forms.DialogResult.OK Then
                oCycle.CloseCycleCount(Me.CycleCountID, ccForm.bytes)
                pnlDetail.Enabled = False
                Me.Close()
                If Settings("CYCLE_COUNT_NO_SIGN").ToLower = "true" Then
                    Dim tech As New frmTechCount(False)
                    tech.Show()
                End If
            End If
        End If
    End Sub


    ''' <summary>
    ''' In QtySet the quantity box is editable only while a row is selected, because HandleLot reads
    ''' the focused row.
    ''' </summary>
    Private Sub lvScanNeeded_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles lvScanNeeded.SelectedIndexChanged
        If Me.ScreenType = ScreenTypes.QtySet Then
            txtSNScan.ReadOnly = If(lvScanNeeded.SelectedIndices.Count >= 1, False, True)
        End If
    End Sub

    ''' <summary>
    ''' Records a zero-quantity detail for a new lot and adds a needed row with expected and found
    ''' set to "0". The lot is also appended to all four working lists so their indexes stay
    ''' aligned.
    ''' </summary>
    Private Sub btnAddLotNumber_Click(sender As System.Object, e As System.EventArgs) Handles btnAddLotNumber.Click
        Dim getLot As New frmDynamicInput("New Lot#", "Enter Lot Number", True, frmDynamicInput.InputMode.GenericText, Nothing, Nothing)
        getLot.ShowDialog()
        Dim lot As String = getLot.DynamicInputValue
        If getLot.DialogResult = Windows.Forms.DialogResult.Cancel Then
            Exit Sub
        End If


        Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail2(Integer.Parse(expectedPartsTable(partName.Text).ToString), 0, lot, True)
        If sr.bSuccess Then
            Dim itms As String() = {"0", lot, "0"}
            lvScanNeeded.Items.Add(New ListViewItem(itms))
            alCurrentSerialsExpected.Add(lot)
            alCurrentSerialsFound.Add(lot)
            alCurrentLotQtysExpected.Add(0)
            alCurrentLotQtysFound.Add(0)
            PlaySound(GOOD_SOUND)
        Else
            PlaySound(BAD_SOUND)
            MsgBox(sr.Message, MsgBoxStyle.Critical)

        End If
    End Sub

    ''' <summary>
    ''' QtySet lot entry; Contains here is an exact, case-sensitive match. An unexpected lot is
    ''' registered the same way as in btnAddLotNumber_Click. The matching row is then selected and
    ''' focused so the quantity typed next applies to it.
    ''' </summary>
    Private Sub txtLotNumber_KeyPress(sender As Object, e As System.Windows.Forms.KeyPressEventArgs) Handles txtLotNumber.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            Dim lot As String = txtLotNumber.Text
            If alCurrentSerialsExpected.Contains(lot) = False Then
                Dim msgResponse As MsgBoxResult = MsgBox("LN '" & lot & "' Unexpected in this bin." & vbNewLine & "Save record to this bin?", MsgBoxStyle.YesNo)
                If Not msgResponse = MsgBoxResult.Yes Then
                    txtLotNumber.Focus()
                    txtLotNumber.SelectAll()
                    Exit Sub
                End If
                Dim sr As WELMETEC_Cycle.SimpleResult = oCycle.AddTechnicalDetail2(Integer.Parse(expectedPartsTable(partName.Text).ToString), 0, lot, True)
                If sr.bSuccess Then
                    Dim itms As String() = {"0", lot, "0"}
                    lvScanNeeded.Items.Add(New ListViewItem(itms))
                    alCurrentSerialsExpected.Add(lot)
                    alCurrentSerialsFound.Add(lot)
                    alCurrentLotQtysExpected.Add(0)
                    alCurrentLotQtysFound.Add(0)
                    PlaySound(GOOD_SOUND)
                Else
                    PlaySound(BAD_SOUND)
                    MsgBox(sr.Message, MsgBoxStyle.Critical)
                End If

            End If
            For Each lvItem As ListViewItem In lvScanNeeded.Items
                If lvItem.SubItems(1).Text = lot Then
                    lvItem.Selected = True
                    lvItem.Focused = True
                    txtSNScan.Focus()
                    Return
                End If
            Next
        End If

    End Sub

    ''' <summary>
    ''' Uses the same mode test as txtSNScan_KeyPress to decide whether the scan box or the lot
    ''' quantity box holds the value to save.
    ''' </summary>
    Private Sub btnSave_Click(sender As System.Object, e As System.EventArgs) Handles btnSave.Click
        Dim args As New System.Windows.Forms.KeyPressEventArgs(Chr(Keys.Return))
        If lblLotSN.Text = "SN:" OrElse lblLotSN.Text = "Qty" OrElse (lblLotSN.Text = "Lot:" AndAlso Not txtLotQty.Visible) Then
            Me.txtSNScan_KeyPress(Nothing, args)
        Else
            txtLotQty_KeyPress(Nothing, args)
        End If
    End Sub


End Class
