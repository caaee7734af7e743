' Runs a guided, step-by-step picking screen on the wave pick form. One row of the pick list in
' dsWavePick.Tables(0) is the expected pick, and its bin, part name and tote name are kept in form
' fields. The instruction labels, the expected-row lookups and the bin/part/tote filter fragments
' all read those fields. Each guided step resets the shared panel, moves one reused input control
' onto a placeholder's bounds and writes that step's instructions. The done-picking handlers move
' or clear the pick cart's totes, change warehouse, and turn the operator's yes/no answer into a
' FinishWave call chosen from DonePickingNextStep.
Imports CustomObjects.WarehouseOperations.TaskProcedures
Imports CustomObjects.WarehouseOperations.TaskFunctions
Imports CustomObjects.SystemFunctions
Imports CustomObjects.WarehouseOperations.PartSupportFunctions
Imports CustomObjects.WarehouseOperations.PartInventoryFunctions
Imports CustomObjects.WarehouseOperations.MiscFunctions
Imports CustomObjects.TaskProcedures.TaskTotes
Imports CustomObjects.WarehouseOperations
Imports CustomObjects.WarehouseOperations.WarehouseEvents2
Imports CustomObjects.WarehouseOperations.PartSupportProcedures
Imports CustomObjects.WarehouseOperations.PartProcedures
Imports CustomObjects.WarehouseOperations.TaskSupportFunctions
Imports CustomObjects.WarehouseOperations.PartLotSupportFunctions
Imports CustomObjects.WarehouseOperations.PartItemSupportFunctions
Imports CustomObjects.WarehouseOperations.PartAssetSupportFunctions
Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "New Prototype Guided Picking"
    ''' <summary>
    ''' Puts the guided panel back to a blank state. It clears all five instruction labels and
    ''' restores their default font, hides both dividers and every bin, part, tote and quantity
    ''' input with its buttons, and places the shared error label and Save/Done buttons at their
    ''' placeholder bounds. Every guided step runs this before showing anything, either directly or
    ''' through the two placeholder loaders, so a step shows just the controls it turns back on.
    ''' </summary>
    Public Sub WavePickGuided_PrepareLoadingFieldRequest()
        lblWavePickGuided_Instruction1.Text = String.Empty
        lblWavePickGuided_Instruction1.Font = LabelDefaultFont
        lblWavePickGuided_Instruction2.Text = String.Empty
        lblWavePickGuided_Instruction2.Font = LabelDefaultFont
        lblWavePickGuided_Instruction3.Text = String.Empty
        lblWavePickGuided_Instruction3.Font = LabelDefaultFont
        lblWavePickGuided_Instruction4.Text = String.Empty
        lblWavePickGuided_Instruction4.Font = LabelDefaultFont
        lblWavePickGuided_Instruction5.Text = String.Empty
        lblWavePickGuided_Instruction5.Font = LabelDefaultFont

        pnlWavePickGuided_Divider.Visible = False
        pnlWavePickGuided_Divider2.Visible = False

        txtWavePick_Bin.Visible = False
        btnWavePickGuided_BinButtons_Choose.Visible = False

        txtWavePick_Part.Visible = False
        btnWavePickGuided_PartButtons_Choose.Visible = False
        btnWavePickGuided_PartButtons_NoStock.Visible = False

        txtWavePick_Tote.Visible = False
        btnWavePickGuided_ToteButtons_Choose.Visible = False

        txtWavePick_Qty.Visible = False
        lblWavePickGuided_Placeholder2.Visible = False
        cbWavePick_UoM.Visible = False

        ' Adding the label to pnlWavePickGuided takes it out of its previous container, because a
        ' WinForms control has a single parent. Copying the placeholder's size and location lets
        ' the designer layout decide where it sits in the guided panel.
        pnlWavePickGuided.Controls.Add(lblWavePick_Error)
        lblWavePick_Error.Height = lblWavePickGuided_ErrorPlaceholder.Height
        lblWavePick_Error.Width = lblWavePickGuided_ErrorPlaceholder.Width
        lblWavePick_Error.Location = lblWavePickGuided_ErrorPlaceholder.Location

        pnlWavePickGuided.Controls.Add(btnWavePick_Save)
        btnWavePick_Save.Height = btnWavePickGuided_SavePlaceholder.Height
        btnWavePick_Save.Width = btnWavePickGuided_SavePlaceholder.Width
        btnWavePick_Save.Location = btnWavePickGuided_SavePlaceholder.Location

        pnlWavePickGuided.Controls.Add(btnWavePick_Done)
        btnWavePick_Done.Height = btnWavePickGuided_DonePickingPlaceholder.Height
        btnWavePick_Done.Width = btnWavePickGuided_DonePickingPlaceholder.Width
        btnWavePick_Done.Location = btnWavePickGuided_DonePickingPlaceholder.Location

    End Sub

    ''' <summary>
    ''' Resets the panel first and only then shows the given input, because the reset hides every
    ''' input, including this one. The control is stretched to the full-width placeholder, so one
    ''' text box serves whichever step is current.
    ''' </summary>
    Private Sub LoadControlToFitFullPlaceHolder(ByVal control As Control)
        WavePickGuided_PrepareLoadingFieldRequest()
        pnlWavePickGuided.Controls.Add(control)
        control.Visible = True
        control.Width = txtWavePickGuided_PlaceholderFull.Width
        control.Height = txtWavePickGuided_PlaceholderFull.Height
        control.Location = txtWavePickGuided_PlaceholderFull.Location
    End Sub

    ''' <summary>
    ''' Lays out a value and its unit on one row. The first control takes the narrower Placeholder2
    ''' width, an optional caption goes beside it, and control2 takes the UoM placeholder's size.
    ''' All three take the full placeholder's Y so they line up. The quantity step uses this for
    ''' item parts.
    ''' </summary>
    Public Sub LoadControlsToFitPlaceHolder2(ByVal control As Control, ByVal text As String, ByVal control2 As Control)
        WavePickGuided_PrepareLoadingFieldRequest()


        pnlWavePickGuided.Controls.Add(control)
        control.Visible = True
        control.Width = txtWavePickGuided_Placeholder2.Width
        control.Height = txtWavePickGuided_Placeholder2.Height
        control.Location = New Point(txtWavePickGuided_Placeholder2.Location.X, txtWavePickGuided_PlaceholderFull.Location.Y)

        ' An empty or Nothing caption leaves the label hidden, as the reset left it.
        If (Not String.IsNullOrEmpty(text)) Then
            lblWavePickGuided_Placeholder2.Visible = True
            lblWavePickGuided_Placeholder2.Text = text
            lblWavePickGuided_Placeholder2.Location = New Point(lblWavePickGuided_Placeholder2.Location.X, txtWavePickGuided_PlaceholderFull.Location.Y)

            ' The caption is sent behind the inputs so it can't cover them where they overlap.
            ' control2 is brought to the front below for the same reason.
            lblWavePickGuided_Placeholder2.SendToBack()
        End If


        pnlWavePickGuided.Controls.Add(control2)
        control2.Visible = True
        control2.Width = cbWavePickGuided_UoMPlaceholder.Width
        control2.Height = cbWavePickGuided_UoMPlaceholder.Height
        control2.Location = New Point(cbWavePickGuided_UoMPlaceholder.Location.X, txtWavePickGuided_PlaceholderFull.Location.Y)
        control2.BringToFront()


    End Sub

    ''' <summary>
    ''' The button sets build on each other: the bin step shows Choose, the part step adds No Stock,
    ''' and the tote and quantity steps show the part set.
    ''' </summary>
    Public Sub LoadBinButtons()
        btnWavePickGuided_BinButtons_Choose.Visible = True
    End Sub
    Public Sub LoadPartButtons()
        LoadBinButtons()

        btnWavePickGuided_PartButtons_NoStock.Visible = True

    End Sub
    Public Sub LoadToteButtons()
        LoadPartButtons()
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
        End If
    End Sub
    ''' <summary>
    ''' Lets the operator jump to another bin in the pick list. An empty clone of the pick list's
    ''' schema receives the first row seen for each bin, because the Select on the clone skips a bin
    ''' already imported. Example: rows with bins A1, A1, B2 give a two-row table A1, B2. Quotes are
    ''' doubled so a bin such as A'1 still forms a valid filter.
    ''' </summary>
    Private Sub btnWavePickGuided_BinButtons_Choose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickGuided_BinButtons_Choose.Click
        Dim dtChooseBin As DataTable = dsWavePick.Tables(0).Clone
        dtChooseBin.Clear()
        For Each row As DataRow In dsWavePick.Tables(0).Rows
            If dtChooseBin.Select(String.Format("Bin = '{0}'", Convert.ToString(row("Bin")).Replace("'", "''"))).Length = 0 Then
                dtChooseBin.ImportRow(row)
            End If
        Next
        Dim lFields As New ArrayList
        lFields.Add("Bin")
        Dim chooseBin As New dynGridLookup("Choose a different bin", dtChooseBin, lFields, "WavePickGuidedChooseDifferentBin", "Table|Bin:Bin:150", True, False)
        chooseBin.externalFormInput_bHideCancelButton = False
        chooseBin.externalFormInput_openButtonText = "Pick from this bin"
        chooseBin.externalFormInput_openButtonLocationOffsetX = 200
        chooseBin.externalFormInput_openButtonWidth = 115
        chooseBin.externalFormInput_cancelButtonLocationOffsetX = 50
        chooseBin.externalFormInput_ReturnDataTableField = "Bin"

        ' On OK the expected values are cleared first. That empties ExpectedBin, so
        ' WavePickGuided_LoadExpectedValues reloads bin, part and tote from the row whose Bin
        ' matches the chosen string, rather than keeping the old pick.
        If chooseBin.ShowDialog = DialogResult.OK Then
            WavePickGuided_ClearCurrentExpectedValues()
            For i As Integer = 0 To dsWavePick.Tables(0).Rows.Count
                Dim row As DataRow = dsWavePick.Tables(0).Rows(i)
                If Convert.ToString(row("Bin")) = chooseBin.externalFormOutput_ReturnString Then
                    WavePickGuided_ExpectedIndex = i
                    Exit For
                End If
            Next
            Me.WavePickGuided_LoadExpectedValues()
            LoadWavePick(False)
        End If
        chooseBin.Dispose()
    End Sub
    ''' <summary>
    ''' Reuses the main refresh handler, passing no sender or event args.
    ''' </summary>
    Private Sub pbWavePickGuided_BinButtons_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbWavePickGuided_BinButtons_Refresh.Click
        pbWavePick_Refresh_Click(Nothing, Nothing)
    End Sub
    Private Sub btnWavePickGuided_PartButtons_Choose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickGuided_PartButtons_Choose.Click
    End Sub
    ''' <summary>
    ''' Marks the expected part as not found in the expected bin, after a confirmation that defaults
    ''' to No (Button2). The part and location IDs come from the first expected row, so the expected
    ''' part and bin must still match a pick-list row. The inventory call depends on part type, lot
    ''' parts pass an empty lot number, and the not-found event is recorded for every type.
    ''' </summary>
    Private Sub btnWavePickGuided_PartButtons_NoStock_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickGuided_PartButtons_NoStock.Click
        Dim DR As DialogResult
        Dim warehouselocationid As Integer
        DR = MessageBox.Show("This will cause this part in this bin to be unpickable until reviewed with the 'Not Found Commit' feature", "Are you sure?", MessageBoxButtons.YesNo, MessageBoxIcon.Warning, MessageBoxDefaultButton.Button2)

        If DR <> Windows.Forms.DialogResult.Yes Then
            Exit Sub
        End If

        Dim partid As Integer = WavePickGuided_ExpectedPartID()
        warehouselocationid = WavePickGuided_ExpectedWarehouseLocationID()
        Dim lotnumber As String = String.Empty

        Select Case WavePickPartType()
            Case WELMETEC_Parts.PartType.Asset
                Call oWarehouse.AssetsNotFound(partid, warehouselocationid, UserName)
            Case WELMETEC_Parts.PartType.Lot
                Call oWarehouse.LotInventoryNotFound(partid, warehouselocationid, lotnumber, UserName)
            Case Else
                Call oWarehouse.PartInventoryNotFound(partid, warehouselocationid, UserName)
        End Select
        oWarehouse.NotFoundEvent(partid, warehouselocationid, UserName, lotnumber)

        ' Clears the entered part, tote and quantity before RetrieveWave runs.
        txtWavePick_Part.Text = String.Empty
        txtWavePick_Tote.Text = String.Empty
        txtWavePick_Qty.Text = String.Empty
        Call RetrieveWave(True, False, Nothing)
    End Sub
    Private Sub btnWavePickGuided_ToteButtons_Choose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickGuided_ToteButtons_Choose.Click
    End Sub
    Private Sub btnWavePickGuided_Info_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePickGuided_Info.Click
        LoadWaveInfo()
    End Sub

    ''' <summary>
    ''' Emptying ExpectedBin is what makes the next WavePickGuided_LoadExpectedValues call read a
    ''' fresh row. Without it the old bin would be kept.
    ''' </summary>
    Public Sub WavePickGuided_ClearCurrentExpectedValues()
        ' Back to the first row of the pick list: a row chosen before may be past its end now.
        WavePickGuided_ExpectedIndex = 0
        WavePickGuided_ExpectedBin = String.Empty
        WavePickGuided_ExpectedPartName = String.Empty
        WavePickGuided_ExpectedToteBinName = String.Empty
    End Sub

    ''' <summary>
    ''' Reads bin, part and tote from the row at WavePickGuided_ExpectedIndex only when guided and
    ''' either no bin is set yet or the current part/bin pair matches no pick-list row. Otherwise
    ''' the current expected pick is kept. An empty pick list leaves the old values as they are. The
    ''' wave number label is set in every case.
    ''' </summary>
    Public Sub WavePickGuided_LoadExpectedValues()
        If bWavePickGuided Then
            If String.IsNullOrEmpty(WavePickGuided_ExpectedBin) OrElse WavePickGuided_ExpectedRows().Length = 0 Then
                If dsWavePick.Tables(0).Rows.Count > 0 Then
                    ' WavePickGuided_ExpectedIndex must be within the pick list's rows here.
                    ' WavePickGuided_ClearCurrentExpectedValues resets it to 0.
                    WavePickGuided_ExpectedBin = Convert.ToString(dsWavePick.Tables(0).Rows(WavePickGuided_ExpectedIndex)("Bin"))
                    WavePickGuided_ExpectedPartName = Convert.ToString(dsWavePick.Tables(0).Rows(WavePickGuided_ExpectedIndex)("PartName"))
                    WavePickGuided_ExpectedToteBinName = Convert.ToString(dsWavePick.Tables(0).Rows(WavePickGuided_ExpectedIndex)("ToteBinName"))
                End If
            End If
        End If
        lblWavePickGuided_WavePickNumber.Text = "WP#: " & drTask_TaskName
    End Sub

    ''' <summary>
    ''' Returns all pick-list rows for the expected part in the expected bin, with quotes doubled
    ''' for DataTable filter syntax. The helpers below read element (0), so they need at least one
    ''' match.
    ''' </summary>
    Private Function WavePickGuided_ExpectedRows() As DataRow()
        WavePickGuided_ExpectedRows = dsWavePick.Tables(0).Select(String.Format("PartName = '{0}' AND Bin = '{1}'", WavePickGuided_ExpectedPartName.Replace("'", "''"), WavePickGuided_ExpectedBin.Replace("'", "''")))
    End Function
    Private Function WavePickGuided_ExpectedWarehouseLocationID() As Integer
        WavePickGuided_ExpectedWarehouseLocationID = Convert.ToInt32(WavePickGuided_ExpectedRows()(0)("WarehouseLocationID"))
    End Function
    Private Function WavePickGuided_ExpectedPartID() As Integer
        WavePickGuided_ExpectedPartID = Convert.ToInt32(WavePickGuided_ExpectedRows()(0)("PartID"))
    End Function
    Private Function WavePickGuided_ExpectedPartDescription() As String
        WavePickGuided_ExpectedPartDescription = Convert.ToString(WavePickGuided_ExpectedRows()(0)("PartDescription"))
    End Function
    ''' <summary>
    ''' The quantity the operator is asked for is the smaller of required and available on the first
    ''' matching row. Example: QTYRequired 10 with QTYAvailable 6 gives 6, and 4 with 6 gives 4.
    ''' </summary>
    Private Function WavePickGuided_ExpectedRequiredQty() As Decimal
        Dim qtyReq As Decimal = Convert.ToDecimal(WavePickGuided_ExpectedRows()(0)("QTYRequired"))
        Dim qtyAva As Decimal = Convert.ToDecimal(WavePickGuided_ExpectedRows()(0)("QTYAvailable"))

        Dim qty As Decimal = qtyReq
        If qtyAva < qty Then
            qty = qtyAva
        End If

        Return qty
    End Function

    ''' <summary>
    ''' The bin step. The panel is reset even when not guided or when no bin is expected, and in
    ''' that case nothing is shown.
    ''' </summary>
    Public Sub WavePickGuided_LoadFromBin_IfGuided()
        WavePickGuided_PrepareLoadingFieldRequest()
        If bWavePickGuided AndAlso Not String.IsNullOrEmpty(WavePickGuided_ExpectedBin) Then
            LoadControlToFitFullPlaceHolder(txtWavePick_Bin)

            lblWavePickGuided_Instruction1.Text = "Go to and scan the following bin:"
            lblWavePickGuided_Instruction2.Text = WavePickGuided_ExpectedBin
            lblWavePickGuided_Instruction2.Font = LabelBoldFont

            LoadBinButtons()
        End If
    End Sub

    ''' <summary>
    ''' The part step shows the part entry, the expected part name and description in bold, and the
    ''' total from TotalQty. With a tote split method ID above zero, the fourth and fifth labels
    ''' name the tote, both dividers show and the description moves to Y 157. Otherwise one divider
    ''' shows and the description sits at Y 112, brought to the front.
    ''' </summary>
    Public Sub WavePickGuided_LoadPart_IfGuided()
        If bWavePickGuided Then
            LoadControlToFitFullPlaceHolder(txtWavePick_Part)

            lblWavePickGuided_Instruction1.Text = String.Format("Scan part (total qty req {0}):", TotalQty())
            lblWavePickGuided_Instruction2.Text = WavePickGuided_ExpectedPartName
            lblWavePickGuided_Instruction2.Font = LabelBoldFont
            lblWavePickGuided_Instruction3.Text = "Desc: " & WavePickGuided_ExpectedPartDescription()
            lblWavePickGuided_Instruction3.Font = LabelBoldFont


            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
                lblWavePickGuided_Instruction4.Text = "Put in the following tote: "
                lblWavePickGuided_Instruction5.Text = WavePickGuided_ExpectedToteBinName
                lblWavePickGuided_Instruction5.Font = LabelBoldFont

                lblWavePickGuided_Instruction3.Location = New Drawing.Point(3, 157)

                pnlWavePickGuided_Divider.Visible = True
                pnlWavePickGuided_Divider2.Visible = True

            Else
                pnlWavePickGuided_Divider.Visible = True
                pnlWavePickGuided_Divider.BringToFront()

                lblWavePickGuided_Instruction3.Location = New Drawing.Point(3, 112)
                lblWavePickGuided_Instruction3.BringToFront()
            End If
            LoadPartButtons()
        End If
    End Sub

    ''' <summary>
    ''' The quantity step. The loader runs first because its reset clears the labels written below.
    ''' Item parts get the quantity box with the UoM combo on one row, while other types get the
    ''' full-width box. The prompt depends on part type and, for items, on
    ''' bPICK_ITEM_WITH_PART_SCAN. A part type outside the three cases leaves the first label empty
    ''' from the reset.
    ''' </summary>
    Public Sub WavePickGuided_LoadQty_IfGuided()
        If bWavePickGuided Then

            If WavePickPartType() = WELMETEC_Parts.PartType.Item Then
                LoadControlsToFitPlaceHolder2(txtWavePick_Qty, "UoM", cbWavePick_UoM)
            Else
                LoadControlToFitFullPlaceHolder(txtWavePick_Qty)
            End If

            Select Case WavePickPartType()
                Case WELMETEC_Parts.PartType.Item
                    If bPICK_ITEM_WITH_PART_SCAN Then
                        lblWavePickGuided_Instruction1.Text = String.Format("Scan part (qty req {0}):", WavePickGuided_ExpectedRequiredQty())
                    Else
                        lblWavePickGuided_Instruction1.Text = String.Format("Enter quantity (qty req {0}) of part:", WavePickGuided_ExpectedRequiredQty())
                    End If
                Case WELMETEC_Parts.PartType.Asset
                    ' An "s" is added to "SN" only when the required quantity is above 1, so 1
                    ' reads "SN" and 3 reads "SNs".
                    lblWavePickGuided_Instruction1.Text = String.Format("Scan {0} SN{1} of part:", WavePickGuided_ExpectedRequiredQty(), If(WavePickGuided_ExpectedRequiredQty() > 1, "s", ""))
                Case WELMETEC_Parts.PartType.Lot
                    lblWavePickGuided_Instruction1.Text = String.Format("Scan any lot number (qty req {0}):", WavePickGuided_ExpectedRequiredQty())
            End Select
            lblWavePickGuided_Instruction2.Text = WavePickGuided_ExpectedPartName
            lblWavePickGuided_Instruction2.Font = LabelBoldFont
            lblWavePickGuided_Instruction3.Text = "Desc: " & WavePickGuided_ExpectedPartDescription()
            lblWavePickGuided_Instruction3.Font = LabelBoldFont
            ' Uses the same split-method test and label layout as the part step, so both steps
            ' look alike.
            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then

                lblWavePickGuided_Instruction4.Text = "Put in the following tote: "
                lblWavePickGuided_Instruction5.Text = WavePickGuided_ExpectedToteBinName
                lblWavePickGuided_Instruction5.Font = LabelBoldFont

                lblWavePickGuided_Instruction3.Location = New Drawing.Point(3, 157)

                pnlWavePickGuided_Divider.Visible = True
                pnlWavePickGuided_Divider2.Visible = True
            Else
                pnlWavePickGuided_Divider.Visible = True
                lblWavePickGuided_Instruction3.Location = New Drawing.Point(3, 112)
                lblWavePickGuided_Instruction3.BringToFront()
            End If
            LoadToteButtons()
        End If
    End Sub
    ''' <summary>
    ''' The tote step runs only when guided, tote scanning is on and the task splits across totes.
    ''' Otherwise the panel the previous step left stays as it is.
    ''' </summary>
    Public Sub WavePickGuided_LoadTote_IfGuided()
        If bWavePickGuided AndAlso bWavePickScanTote AndAlso drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
            LoadControlToFitFullPlaceHolder(txtWavePick_Tote)

            lblWavePickGuided_Instruction1.Text = "Scan the following tote:"
            lblWavePickGuided_Instruction2.Text = WavePickGuided_ExpectedToteBinName
            lblWavePickGuided_Instruction2.Font = LabelBoldFont

            LoadToteButtons()
        End If
    End Sub
    ''' <summary>
    ''' The three functions below return filter fragments that, in guided mode, narrow other
    ''' pick-list filters to the expected bin, part or tote. Unguided they return an empty string.
    ''' Each begins with " AND ", so it must be appended after an existing condition.
    ''' </summary>
    Private Function WavePickGuided_BinFilter() As String
        Dim sReturn As String = String.Empty
        If bWavePickGuided Then
            sReturn = String.Format(" AND Bin = '{0}'", WavePickGuided_ExpectedBin.Replace("'", "''"))
        End If
        Return sReturn
    End Function

    Private Function WavePickGuided_PartFilter() As String
        Dim sReturn As String = String.Empty
        If bWavePickGuided Then
            ' A Nothing part name becomes an empty string before the quotes are doubled.
            sReturn = String.Format(" AND PartName = '{0}'", If(WavePickGuided_ExpectedPartName, String.Empty).Replace("'", "''"))
        End If
        Return sReturn
    End Function
    Private Function WavePickGuided_ToteFilter() As String
        Dim sReturn As String = String.Empty
        If bWavePickGuided Then
            sReturn = String.Format(" AND ToteBinName = '{0}'", If(WavePickGuided_ExpectedToteBinName, String.Empty).Replace("'", "''"))
        End If
        Return sReturn
    End Function

#End Region

#Region " Load Wave Info "

    ''' <summary>
    ''' Closing wave info calls LoadWavePick(False), the same call the bin chooser makes after
    ''' switching rows.
    ''' </summary>
    Private Sub btnWaveInfo_Ok_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWaveInfo_Ok.Click
        LoadWavePick(False)
    End Sub
    ''' <summary>
    ''' Shows the wave info panel. The pick list goes to the first grid with a fixed column layout.
    ''' The second grid is bound to the third table only when that table exists and has rows, and
    ''' its layout is read from the GridFormat column of that table's first row. Otherwise the
    ''' second grid is unbound so earlier data is not left on screen.
    ''' </summary>
    Private Sub LoadWaveInfo()
        LoadPanel(frmWavePick2.Panels.waveInfo)

        WaveInfo_Tab1_Grid.DataSource = dsWavePick.Tables(0)

        SystemUtil.FormatDatagrid2("WavePick2_Info_Picklist", "Table|Bin:Bin:60,QTYRequired:Req:28,QTYAvailable:Ava:28,PartName:Part:60,PartDescription:Desc:45,LotNumber:Lot:45,ToteBinName:Tote:80", WaveInfo_Tab1_Grid, New ArrayList, -1, dsWavePick.Tables(0).TableName, Nothing, Nothing)

        If dsWavePick.Tables.Count >= 3 AndAlso dsWavePick.Tables(2).Rows.Count > 0 Then
            WaveInfo_Tab2_Grid.DataSource = dsWavePick.Tables(2)
            SystemUtil.FormatDatagrid2("WavePick2_Info_Picked", Convert.ToString(dsWavePick.Tables(2).Rows(0)("GridFormat")), WaveInfo_Tab2_Grid, New ArrayList, -1, dsWavePick.Tables(2).TableName, Nothing, Nothing)
        Else
            WaveInfo_Tab2_Grid.DataSource = Nothing
        End If

    End Sub
#End Region

#Region " Done Picking "

    ''' <summary>
    ''' Asks for a bin to move the pick cart's totes to. Trace: OK with an empty value three times
    ''' makes errorCount 1, 2, then 3, so the loop ends and "Error moving totes" shows without any
    ''' move. Cancel on any pass ends the loop, and the cancelled message takes priority over the
    ''' error count.
    ''' </summary>
    Private Sub btnDonePicking_MoveTotes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDonePicking_MoveTotes.Click

        Dim GettingInput As Boolean = True
        Dim CanceledInput As Boolean = False
        Dim errorCount As Integer = 0
        Dim binTo As String = String.Empty
        ' The loop repeats until a bin is given or the dialog is cancelled. An OK with an empty
        ' value prompts again, and an exception is logged and prompts again. errorCount rises on
        ' every pass that gives no bin, and the loop stops once it reaches 3.
        While GettingInput AndAlso Not CanceledInput

            Try

                Dim FinputDialog As New frmDynamicInput("Bin To", "Bin to move the totes to?", True, frmDynamicInput.InputMode.BinSelect, "", Nothing)
                FinputDialog.LocationID = LocationID
                Select Case FinputDialog.ShowDialog
                    Case DialogResult.OK
                        If Not String.IsNullOrEmpty(FinputDialog.DynamicInputValue) Then
                            binTo = FinputDialog.DynamicInputValue
                            GettingInput = False

                        Else
                            MsgBox("A bin to move the totes to is required. Please provide one.")
                            GettingInput = True
                        End If
                    Case DialogResult.Cancel
                        CanceledInput = True

                End Select
                FinputDialog.Dispose()
            Catch ex As Exception
                LogError(ex, True, False, "Error selecting bin to move totes to: ")
                GettingInput = True
            End Try
            If GettingInput Then errorCount += 1
            If errorCount = 3 Then
                GettingInput = False
            End If
        End While

        ' With a bin given, the location-aware move is used when bRequireLocationID is set and is
        ' passed the form's LocationID. Success shows green and runs
        ' DonePicking_AfterPickCartChanges. A failure is logged and shown in red, and the
        ' after-change step is skipped.
        If Not CanceledInput Then
            If errorCount < 3 Then
                Try


                    If bRequireLocationID Then
                        oSupport.WavePick_MoveTotesAtLocation(PickCartWarehouseLocationID, binTo, LocationID)
                    Else
                        oSupport.WavePick_MoveTotes(PickCartWarehouseLocationID, binTo)
                    End If

                    lblDonePicking_PickCartTotesMessage.ForeColor = Color.Green
                    lblDonePicking_PickCartTotesMessage.Text = "Totes moved"
                    DonePicking_AfterPickCartChanges()
                Catch ex As Exception
                    LogError(ex, True, False, "Error moving totes: ")
                    lblDonePicking_PickCartTotesMessage.ForeColor = Color.Red
                    lblDonePicking_PickCartTotesMessage.Text = "Error moving totes"
                End Try

            Else
                lblDonePicking_PickCartTotesMessage.ForeColor = Color.Red
                lblDonePicking_PickCartTotesMessage.Text = "Error moving totes"
            End If
        Else
            lblDonePicking_PickCartTotesMessage.ForeColor = Color.Black
            lblDonePicking_PickCartTotesMessage.Text = "Canceled moving totes"
        End If

    End Sub

    ''' <summary>
    ''' Sets PickCartWarehouseLocationID to -1 without moving any totes, then runs the same
    ''' after-change step as a successful move.
    ''' </summary>
    Private Sub btnDonePicking_ClearPickCart_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDonePicking_ClearPickCart.Click
        PickCartWarehouseLocationID = -1

        lblDonePicking_PickCartTotesMessage.ForeColor = Color.Green
        lblDonePicking_PickCartTotesMessage.Text = "Pick cart finished"
        DonePicking_AfterPickCartChanges()
    End Sub
    ''' <summary>
    ''' The success message is set only when RequestLocation returns without throwing. On an
    ''' exception the error is logged and the message label keeps its old text.
    ''' </summary>
    Private Sub btnDonePicking_ChangeWarehouse_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDonePicking_ChangeWarehouse.Click
        Try
            RequestLocation()
            lblDonePicking_ChangeWarehouseMessage.ForeColor = Color.Green
            lblDonePicking_ChangeWarehouseMessage.Text = "Warehouse changed"
        Catch ex As Exception
            LogError(ex, True, False, "Error changing warehouses: ")
        End Try

    End Sub

    ''' <summary>
    ''' Yes maps the pending step to a FinishWave next step. NextForCurrentWave continues with
    ''' NextForCurrentWave, while LoadNewWave and ClosedWithoutFinishing both go to Load_LoadWave.
    ''' Any other value does nothing.
    ''' </summary>
    Private Sub btnDonePicking_NextYes_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDonePicking_NextYes.Click
        Select Case DonePickingNextStep
            Case DonePickingNextStepTypes.NextForCurrentWave
                'load next wave object
                FinishWave(False, FinishWaveNextStepType.NextForCurrentWave, False)
            Case DonePickingNextStepTypes.LoadNewWave
                'load object from load wave
                FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
            Case DonePickingNextStepTypes.ClosedWithoutFinishing
                'load object from load wave
                FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
        End Select

    End Sub
    ''' <summary>
    ''' No maps differently from Yes. NextForCurrentWave goes to Load_LoadWave, while LoadNewWave
    ''' and ClosedWithoutFinishing both close. Any other value does nothing.
    ''' </summary>
    Private Sub btnDonePicking_NextNo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnDonePicking_NextNo.Click
        Select Case DonePickingNextStep
            Case DonePickingNextStepTypes.NextForCurrentWave
                'load from load wave object
                FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
            Case DonePickingNextStepTypes.LoadNewWave
                'close wave
                FinishWave(False, FinishWaveNextStepType.Close, False)
            Case DonePickingNextStepTypes.ClosedWithoutFinishing
                'close wave
                FinishWave(False, FinishWaveNextStepType.Close, False)
        End Select
    End Sub


#End Region

End Class
