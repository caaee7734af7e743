Imports System.Data.SqlClient
Imports melviRel.WELMETEC_Support
Imports melviRel.WELMETEC_DC
Imports melviRel.WELMETEC_Parts
Imports melviRel.WELMETEC_Orders
Imports System.Web.Services.Protocols
Imports melviRel.WELMETEC_SOs
Imports melviRel.WELMETEC_Locations

Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Keeps zones already picked out of the available zone list.
    ''' </summary>
    Public Sub Zones_FilterComboBox()
        Dim filterExpression As String = String.Empty
        For Each lvZone As ListViewItem In lvZones_SelectedZones.Items
            If Not String.IsNullOrEmpty(filterExpression) Then filterExpression &= " AND "
            ' Each selected zone is removed from the available list. Quotes are doubled for the
            ' RowFilter syntax, so zones A and B's give "Name <> 'A' AND Name <> 'B''s'". With no
            ' selected zones the filter is empty and every zone shows.
            filterExpression &= String.Format("Name <> '{0}'", lvZone.Text.Replace("'", "''"))
        Next
        dtZonesAvailable.DefaultView.RowFilter = filterExpression
    End Sub

    Public Sub ZonesNext()

        'Since there is no other option than to pick from zones, go ahead and look for a wave if one exists.........since there aren't any other options...........
        RetrieveWave(False, True, Nothing)

    End Sub

#Region " Select Pick Cart "

    ''' <summary>
    ''' Starting point of cart selection. A cart preset in device properties is selected without a
    ''' scan.
    ''' </summary>
    Public Sub LoadPickCarts()

        'headers
        LoadPanel(Panels.selectPickCart)

        'panel visibility
        pnlSelectPickCart_pnlTotes.Visible = False

        'control values
        txtSelectPickCart_PickCart.Text = String.Empty

        'load pick carts
        Dim oResult As WELMETEC_Support.DataResult = Nothing

        ' A non-error message is shown but leaves the cart list unloaded.
        Try

            'get data
            If bRequireLocationID Then
                ' The location-scoped call is used when the device requires a location ID.
                oResult = oSupport.WavePick_Carts2(LocationID)
            Else
                oResult = oSupport.WavePick_Carts()
            End If

            'check for error messages
            If Not String.IsNullOrEmpty(oResult.message) Then

                'play sound
                If oResult.bIsError Then PlayBadSound()

                'show message
                MsgBox(oResult.message)

                'if error message, go back to loading wave
                If oResult.bIsError Then FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)

            Else

                'load fields and show form
                dtPickCarts = oResult.ds.Tables(0)

                'if picking cart is already specified in device extension properties, select it
                If PickCartWarehouseLocationID > 0 Then

                    'select cart
                    Dim drPickCarts() As DataRow = dtPickCarts.Select(String.Format("WarehouseLocationID = {0}", PickCartWarehouseLocationID))
                    ' If the preset cart is not in the list, the text stays empty, and
                    ' SelectPickCart then reports the cart as unavailable.
                    If (drPickCarts.Length > 0) Then
                        txtSelectPickCart_PickCart.Text = Convert.ToString(drPickCarts(0).Item("WHName"))
                    End If
                    SelectPickCart()

                Else

                    'otherwise, focus text field so they can scan it
                    txtSelectPickCart_PickCart.Focus()

                End If

            End If

        Catch ex As Exception

            LogError(ex, True, True, "Error loading pick carts: ")

        End Try

    End Sub

    Private Sub btnSelectPickCart_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_Save.Click

        SetWaitCursor()

        'select cart
        SelectPickCart()

        SetDefaultCursor()

    End Sub

    Private Sub txtSelectPickCart_PickCart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSelectPickCart_PickCart.KeyPress

        ' Scanners end a scan with Enter. Marking it handled stops the textbox from processing it
        ' further.
        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()

            'select cart
            SelectPickCart()

            SetDefaultCursor()
        End If

    End Sub

    Private Sub btnSelectPickCart_TotesCountQuestionYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_TotesCountQuestionYes.Click

        SetWaitCursor()
        SelectPickCartNext()
        SetDefaultCursor()

    End Sub

    Private Sub btnSelectPickCart_TotesCountQuestionNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_TotesCountQuestionNo.Click

        SetWaitCursor()
        LoadPickCartTotes()
        SetDefaultCursor()

    End Sub

    Private Sub btnSelectPickCart_TotesClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_TotesClear.Click

        SetWaitCursor()
        ClearPickCartTotes()
        SetDefaultCursor()

    End Sub

    Private Sub txtSelectPickCart_Tote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSelectPickCart_Tote.KeyPress

        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()
            AddTote()
            SetDefaultCursor()
        End If

    End Sub

    Private Sub btnSelectPickCart_ToteAdd_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_ToteAdd.Click

        SetWaitCursor()
        AddTote()
        SetDefaultCursor()

    End Sub

    Private Sub btnSelectPickCart_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSelectPickCart_Done.Click

        SetWaitCursor()
        SelectPickCart()
        SetDefaultCursor()

    End Sub

    ''' <summary>
    ''' Validates the entered cart, stores its location ID, then either asks about totes or moves
    ''' on.
    ''' </summary>
    Private Sub SelectPickCart()

        'make sure pick cart exists
        Dim drAcrossTotePickCart() As DataRow = dtPickCarts.Select(String.Format("WHName = '{0}'", txtSelectPickCart_PickCart.Text.Replace("'", "''")))
        ' Carts are matched by scanned name against the list loaded in LoadPickCarts. The first
        ' match gives the warehouse location ID.
        If drAcrossTotePickCart.Length = 0 Then

            'play sound
            PlayBadSound()

            'error message
            MsgBox("Pick cart does not exist or is not available.")
            txtSelectPickCart_PickCart.Focus()
            txtSelectPickCart_PickCart.SelectAll()
            Exit Sub

        Else

            'actual selection
            PickCartWarehouseLocationID = Convert.ToInt32(drAcrossTotePickCart(0).Item("WarehouseLocationID"))

        End If

        'will now load cart totes, but they are not part of the actual pick cart selection, 
        'they are to let WELMETEC Sync know to load a wave
        'only need to load totes if we are picking across totes
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then

            ' The tote panel shows, but the selection area stays hidden until the count question
            ' is answered or no totes are found.
            pnlSelectPickCart_pnlTotes.Visible = True
            pnlSelectPickCart_pnlTotes_pnlSelect.Visible = False

            Try

                'find out how many totes are on the cart right now
                Dim intTotesCount As Integer = oSupport.WavePick_TotesCount(PickCartWarehouseLocationID)

                'if no totes on cart, prompt for totes and force totes to be loaded
                If intTotesCount = 0 Then
                    ' With no totes on the cart the yes, no and clear choices are hidden, so the
                    ' only way on is to load totes.
                    lblSelectPickCart_TotesCountQuestion.Text = "No totes found. Please add one or more totes."
                    btnSelectPickCart_TotesCountQuestionNo.Visible = False
                    btnSelectPickCart_TotesCountQuestionYes.Visible = False
                    btnSelectPickCart_TotesClear.Visible = False

                    'load totes
                    LoadPickCartTotes()
                Else

                    'otherwise, also provide option to not load totes if none are shown that need to be
                    lblSelectPickCart_TotesCountQuestion.Text = String.Format(OriginalText_lblSelectPickCart_TotesCountQuestion, intTotesCount)
                    ' The original label text holds a format placeholder that receives the current
                    ' tote count.
                    btnSelectPickCart_TotesCountQuestionNo.Visible = True
                    btnSelectPickCart_TotesCountQuestionYes.Visible = True
                    btnSelectPickCart_TotesClear.Visible = True

                End If

            Catch ex As Exception

                LogError(ex, True, True, "Error selecting pick cart: ")

            End Try

        Else

            'Picking across users or zones, continue along 
            SelectPickCartNext()

        End If

    End Sub

    Private Sub ClearPickCartTotes()

        Try

            'perform procedure to clear pick cart totes
            Dim oResult As WELMETEC_Support.DataResult = oSupport.WavePick_PickCartClearTotes(PickCartWarehouseLocationID)
            If Not String.IsNullOrEmpty(oResult.message) Then
                If oResult.bIsError Then PlayBadSound()
                MsgBox(oResult.message)
                ' An error result also ends the wave and returns to wave loading.
                If oResult.bIsError Then
                    FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
                    Exit Sub
                End If
            End If

            'reload tote list
            LoadPickCartTotes()

        Catch ex As Exception

            LogError(ex, True, True, "Error clearing pick totes: ")

        End Try

    End Sub

    ''' <summary>
    ''' Loads the totes that AddTote accepts and opens the tote scan area.
    ''' </summary>
    Private Sub LoadPickCartTotes()

        'headers
        pnlSelectPickCart_pnlTotes_pnlSelect.Visible = True

        Try

            'get data
            Dim oResult As WELMETEC_Support.DataResult = Nothing
            If bRequireLocationID Then
                ' Tote lists follow the same location scoping as pick carts.
                oResult = oSupport.WavePick_Totes2(LocationID)
            Else
                oResult = oSupport.WavePick_Totes()
            End If

            'check for error messages
            If Not String.IsNullOrEmpty(oResult.message) Then

                'play sound
                If oResult.bIsError Then PlayBadSound()

                'show message
                MsgBox(oResult.message)

                'if error message, force getting new wave
                If oResult.bIsError Then
                    ' Exit here because an error result is not read for data. A non-error message
                    ' still falls through and loads the tote table.
                    FinishWave(False, FinishWaveNextStepType.Load_LoadWave, False)
                    Exit Sub
                End If

            End If

            'show form
            dtPickTotes = oResult.ds.Tables(0)

            'focus textbox
            txtSelectPickCart_Tote.Focus()

        Catch ex As Exception

            LogError(ex, True, True, "Error loading totes: ")

        End Try

    End Sub

    Private Sub AddTote()

        Try

            'make sure tote exists
            Dim drAcrossTote() As DataRow = dtPickTotes.Select(String.Format("WHName = '{0}'", txtSelectPickCart_Tote.Text.Replace("'", "''")))
            ' Only totes in the list from LoadPickCartTotes are accepted. The first row with the
            ' scanned name is used.
            If drAcrossTote.Length = 0 Then

                'play sound
                PlayBadSound()

                'error message
                MsgBox("Tote does not exist or is not available.")
                txtSelectPickCart_Tote.Focus()
                txtSelectPickCart_Tote.SelectAll()
                Exit Sub

            End If

            'add tote
            Dim oResult As WELMETEC_Support.DataResult = oSupport.WavePick_PickCartAddTote(PickCartWarehouseLocationID, Convert.ToInt32(drAcrossTote(0).Item("WarehouseLocationID")))

            'clear control
            txtSelectPickCart_Tote.Text = String.Empty

            'check for error messages
            If Not String.IsNullOrEmpty(oResult.message) Then
                If oResult.bIsError Then PlayBadSound()
                MsgBox(oResult.message)
                If oResult.bIsError Then
                    SetToteResultMessage_Error()
                    ' An error result leaves the label on "Error" and skips the success path.
                    Exit Sub
                End If
            End If

            'point of success
            SetToteResultMessage_Success()
            ' Focus returns to the tote field so the next tote can be scanned at once.
            txtSelectPickCart_Tote.Focus()
            txtSelectPickCart_Tote.SelectAll()


        Catch ex As Exception

            LogError(ex, True, False, "Error adding tote: ")

            SetToteResultMessage_Error()

        End Try

    End Sub

    Private Sub SetToteResultMessage_Success()

        lblSelectPickCart_ToteResultMessage.ForeColor = Color.Green
        lblSelectPickCart_ToteResultMessage.Text = "Added"

    End Sub

    Private Sub SetToteResultMessage_Error()

        lblSelectPickCart_ToteResultMessage.ForeColor = Color.Red
        lblSelectPickCart_ToteResultMessage.Text = "Error"

    End Sub

    Private Sub SelectPickCartNext()

        'find out if we're picking across users and splitting by zones, if we are, we need to select a bin zone
        If drTask_AcrossUsers_WavePickingSplitMethodName = "ByZones" AndAlso String.IsNullOrEmpty(BinZoneIds) Then

            'load zones so the user / application can select one
            LoadZones()

        Else

            'Picking across users or zones
            'try to load a wave 
            RetrieveWave(Not drCurrentWavePick Is Nothing, True, Nothing)  'do a wavepickAfterPick if there is already an active wave... 

        End If

    End Sub

#End Region

#Region " Wave Pick "

    ''' <summary>
    ''' Returning to the bin field undoes any bin or part filtering on the grid.
    ''' </summary>
    Private Sub txtWavePick_Bin_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Bin.GotFocus

        'headers
        btnWavePick_SelectBin.Visible = True
        txtWavePick_Part.Visible = False

        'show full grid
        WavePickFilterFormatGrid(gridFilterFormatType.None)

    End Sub

    Private Sub txtWavePick_Bin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWavePick_Bin.KeyPress

        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()
            WavePickFromBin(True)
            SetDefaultCursor()
        End If

    End Sub

    Private Sub txtWavePick_Bin_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Bin.LostFocus

    End Sub

    Private Sub btnWavePick_SelectBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePick_SelectBin.Click

        WavePickFromBin(True)

    End Sub

    Private Sub pbWavePick_Refresh_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pbWavePick_Refresh.Click

        'refresh wave
        SetWaitCursor()
        RetrieveWave(True, False, Nothing)
        SetDefaultCursor()

    End Sub

    Private Sub txtWavePick_Part_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Part.GotFocus

        ' While a part is entered, the grid is narrowed to the scanned bin.
        WavePickFilterFormatGrid(gridFilterFormatType.Bin)

    End Sub

    Private Sub txtWavePick_Part_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWavePick_Part.KeyPress

        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()
            WavePickFromPart(True, True)
            SetDefaultCursor()
        End If

    End Sub

    Private Sub txtWavePick_Part_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Part.LostFocus

        SetWaitCursor()
        ' Leaving the field validates without moving focus, so the focus the user chose is kept.
        WavePickFromPart(False, True)
        SetDefaultCursor()

    End Sub

    Private Sub txtWavePick_Tote_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Tote.GotFocus

        ' From the tote step on, the grid is narrowed to the bin and part.
        WavePickFilterFormatGrid(gridFilterFormatType.BinAndPart)

    End Sub

    Private Sub txtWavePick_Tote_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWavePick_Tote.KeyPress

        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()
            WavePickFromTote(True)
            SetDefaultCursor()
        End If

    End Sub

    Private Sub txtWavePick_Tote_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Tote.LostFocus

        SetWaitCursor()
        ' Same as the part field: validate on leaving without taking focus back.
        WavePickFromTote(False)
        SetDefaultCursor()

    End Sub

    Private Sub txtWavePick_Qty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWavePick_Qty.GotFocus

        WavePickFilterFormatGrid(gridFilterFormatType.BinAndPart)

    End Sub

    Private Sub txtWavePick_Qty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWavePick_Qty.KeyPress

        If e.KeyChar = Chr(CByte(Keys.Enter)) Then
            e.Handled = True
            SetWaitCursor()
            WavePickFromQty(True)
            SetDefaultCursor()
        End If

    End Sub

    Private Sub btnWavePick_UoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

        'based on part currently being picked, open UoM calc form
        Dim drFoundPart As DataRow = WavePickFindFirstMatch(PartFilter)
        Dim oPartUoMCalc As New frmUoMCalc(CInt(drFoundPart("PartID")))
        oPartUoMCalc.ShowDialog()
        If dUOM_Qty > 0 Then
            txtWavePick_Qty.Text = dUOM_Qty.ToString
        End If

        ' Reset after each use, so a dialog closed without a quantity does not reuse the last
        ' value.
        dUOM_Qty = -1
        txtWavePick_Qty.Focus()

    End Sub

    Private Sub btnWavePick_Save_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePick_Save.Click

        SetWaitCursor()
        WavePickSave()
        SetDefaultCursor()

    End Sub

    Private Sub btnWavePick_Done_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnWavePick_Done.Click

        'is user sure?
        SetWaitCursor()
        ' The default cursor shows while the modal question is open, and the wait cursor returns
        ' for the finish step.
        SetDefaultCursor()
        Dim oResponse As MsgBoxResult = MsgBox("Are you sure you are done picking?", MsgBoxStyle.YesNo)
        SetWaitCursor()

        'finish wave only when confirmed
        If oResponse = MsgBoxResult.Yes Then
            FinishWave(True, FinishWaveNextStepType.DonePicking, False)
        End If
        SetDefaultCursor()

    End Sub

    Private Sub LoadWavePick(ByVal bInitialLoad As Boolean)

        'headers
        If bWavePickGuided Then
            LoadPanel(Panels.wavePickGuided)
        Else
            LoadPanel(Panels.wavePick)
        End If

        'tote visibility
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then

            'show tote
            lblWavePick_Tote.Visible = True

            'do we scan the tote or is it chosen automatically?
            If bWavePickScanTote Then
                lblWavePick_ToteValue.Visible = False
                txtWavePick_Tote.Visible = True
            Else
                lblWavePick_ToteValue.Visible = True
                txtWavePick_Tote.Visible = False
            End If

        Else
            lblWavePick_Tote.Visible = False
            lblWavePick_ToteValue.Visible = False
            txtWavePick_Tote.Visible = False
        End If

        'already have a bin and part in device mode?
        If PartIsValid(False) AndAlso (Not bPICK_ITEM_WITH_PART_SCAN OrElse bPickItemWithPartScanUoM) Then

            'user has a bin and part scanned already from part number scan
            WavePickFromPart(True, True)

        ElseIf BinIsValid(False) Then

            'user has bin scanned in already
            txtWavePick_Part.Text = String.Empty
            WavePickFromBin(True)

        Else

            'hide qty textbox
            txtWavePick_Part.Text = String.Empty
            ' Later fields stay hidden until the bin is valid, so the steps can only be taken in
            ' order.
            txtWavePick_Part.Visible = False
            txtWavePick_Tote.Visible = False
            lblWavePick_ToteValue.Visible = False
            txtWavePick_Qty.Visible = False

            WavePickGuided_LoadFromBin_IfGuided()

            'bin is not set, force user to enter it, and clear cursor within a picklist
            txtWavePick_Bin.Text = String.Empty
            txtWavePick_Bin.Focus()

        End If

        'clear out the message field
        ClearWavePickMessage(True)

        'prompt user to print wave label
        If bInitialLoad AndAlso bWavePickPromptToPrintLabelAtStart Then
            ' Only on the first load of a wave, never on reloads.
            If MsgBox("Would you like to print the wave label?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                PrintWaveLabel(Convert.ToString(drTask_TaskGUID))
            End If
        End If

    End Sub

    ''' <summary>
    ''' Filters and lays out the pick grid for the current scan stage, adding bin, part and lot
    ''' columns as the stage allows.
    ''' </summary>
    Public Sub WavePickFilterFormatGrid(ByVal gridFilterFormat As gridFilterFormatType)

        'if we are filtering by the bin as well as item, then filter by padded part as well
        Dim oDefaultView As DataView = dsWavePick.Tables(0).DefaultView

        'determine extra column to display due to property information
        Dim alColumnsToInclude As New List(Of String)
        Dim strPropertyColumnNames As String = String.Empty
        Select Case gridFilterFormat
            Case gridFilterFormatType.Bin
                oDefaultView.RowFilter = BinFilter()
                alColumnsToInclude.Add("Bin")
                'column(s) hidden by bin
                If Not String.IsNullOrEmpty(WavePickBinFieldsToHide) Then
                    ' Extra column names are separated by "|" and added to the columns shown for
                    ' this filter stage.
                    alColumnsToInclude.AddRange(WavePickBinFieldsToHide.Split("|".ToCharArray))
                End If
            Case gridFilterFormatType.BinAndPart
                oDefaultView.RowFilter = PartFilter()
                alColumnsToInclude.Add("Bin")
                'column(s) hidden by bin
                If Not String.IsNullOrEmpty(WavePickBinFieldsToHide) Then
                    alColumnsToInclude.AddRange(WavePickBinFieldsToHide.Split("|".ToCharArray))
                End If
                'part fields
                alColumnsToInclude.Add("PartName")
                alColumnsToInclude.Add("PartDescription")
                'column(s) hidden by part
                If Not String.IsNullOrEmpty(WavePickPartFieldsToHide) Then
                    alColumnsToInclude.AddRange(WavePickPartFieldsToHide.Split("|".ToCharArray))
                End If
                'lot?
                If WavePickPartType() = PartType.Lot Then
                    ' Column specs read name:header:width. The lot column goes after the
                    ' description and, in the tote layout, before the tote column.
                    strPropertyColumnNames &= ",LotNumber:Lot:45"
                End If
            Case Else
                ' An empty RowFilter shows every pick row.
                oDefaultView.RowFilter = String.Empty
        End Select

        'bin width
        Dim intBinColumnWidth As Integer
        If dgWavePick.TableStyles.Count > 0 AndAlso Not dgWavePick.TableStyles(0).GridColumnStyles.Item("Bin") Is Nothing Then
            intBinColumnWidth = dgWavePick.TableStyles(0).GridColumnStyles.Item("Bin").Width
        End If

        'format grid
        If drTask_AcrossTotes_WavePickingSplitMethodID > 0 Then
            SystemUtil.FormatDatagrid2("WavePick2_Totes", "Table|Bin:Bin:40,QTYRequired:Req:28,QTYAvailable:Ava:28,PartName:Part:45,PartDescription:Desc:45" & strPropertyColumnNames & ",ToteBinName:Tote:38", dgWavePick, New ArrayList(), -1, dsWavePick.Tables(0).TableName, alColumnsToInclude, WavePick_KeptColumnWidthsTote)
        Else
            SystemUtil.FormatDatagrid2("WavePick2", "Table|Bin:Bin:40,QTYRequired:Req:28,QTYAvailable:Ava:28,PartName:Part:45,PartDescription:Desc:45" & strPropertyColumnNames, dgWavePick, New ArrayList(), -1, dsWavePick.Tables(0).TableName, alColumnsToInclude, WavePick_KeptColumnWidths)
        End If
        ' Records the current stage so other code can tell how the grid is filtered.
        currentGridFilterFormat = gridFilterFormat

    End Sub

    ''' <summary>
    ''' Bin step: a valid bin filters the grid and moves on to the part, or skips it when part
    ''' scanning is turned off.
    ''' </summary>
    Public Sub WavePickFromBin(ByVal placeFocus As Boolean)

        'is bin valid?
        If BinIsValid(placeFocus) Then

            'clear message
            ClearWavePickMessage(True)

            'show grid based on bin number
            WavePickFilterFormatGrid(gridFilterFormatType.Bin)

            'if skipping the part scan automatically, bypass
            If bSkipPartScan Then

                'passes in the known expected part number and skip right to qty
                txtWavePick_Part.Text = WavePickGuided_ExpectedPartName
                WavePickFromPart(placeFocus, True)

            Else

                'load up parts available in bin
                LoadPartList()
                WavePickGuided_LoadPart_IfGuided()

                'otherwise, set ui to scan item or qty
                txtWavePick_Part.Visible = True
                btnWavePick_SelectBin.Visible = False
                If placeFocus Then
                    txtWavePick_Part.Focus()
                    txtWavePick_Part.SelectAll()
                End If
            End If

        Else

            'force user to retry
            If placeFocus Then
                txtWavePick_Bin.Focus()
                txtWavePick_Bin.SelectAll()
            End If
            PlayBadSound()
            SetWavePickMessage_Error("Invalid bin!")
            ' Hiding the part field after a bad bin keeps later steps out of reach until a valid
            ' bin is scanned.
            txtWavePick_Part.Visible = False

        End If

    End Sub

    Private Sub LoadPartList()

        Dim dvWavePick As DataView = dsWavePick.Tables(0).DefaultView

    End Sub

    ''' <summary>
    ''' Part step: a valid part sets up the quantity, lot or serial entry and, for automatic totes,
    ''' shows the tote.
    ''' </summary>
    Public Sub WavePickFromPart(ByVal placeFocus As Boolean, ByVal performFilter As Boolean)

        'is part valid?
        If PartIsValid(placeFocus) Then

            'clear message
            ClearWavePickMessage(True)

            'load part ID, part type, and required UoM label
            LoadPartRelatedInformation()

            'should we show the tote already?
            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 AndAlso Not bWavePickScanTote Then
                lblWavePick_ToteValue.Visible = True
                ' When the tote is not scanned, it is taken from the first pick row matching the
                ' bin and part.
                Dim drPicklist As DataRow = WavePickFindFirstMatch(PartFilter)
                lblWavePick_ToteValue.Text = Convert.ToString(drPicklist("ToteBinName"))
            End If

            'scanned a part number? then set qty label, and skip the qty textbox
            If bPICK_ITEM_WITH_PART_SCAN AndAlso Not bPickItemWithPartScanUoM AndAlso WavePickPartType() = PartType.Item Then
                ' In part-scan mode for items, the quantity field takes the scanned part text,
                ' matching the "Part" label set in LoadPartRelatedInformation. The multiplier-1
                ' entry is then chosen.
                txtWavePick_Qty.Text = txtWavePick_Part.Text
                cbWavePick_UoM.SelectedValue = "1"

                'if pick cart not scanned, just set focus to the tote and add the last qty
                If drTask_AcrossTotes_WavePickingSplitMethodID > 0 AndAlso bWavePickScanTote Then

                    'focus on tote scan field
                    WavePickFromQty(placeFocus)

                Else

                    'else we do NOT have a pick cart or totes, so set the focus to save to save
                    btnWavePick_Save.Visible = True
                    ' Only an Enter-driven call (placeFocus True) saves straight away. A
                    ' lost-focus call only reveals the Save button.
                    If placeFocus Then WavePickSave()

                End If


            Else

                'otherwise, if not already set, auto set the required number of items to be picked
                WavePickGuided_LoadQty_IfGuided()

                'otherwise open QTY textbox and normal skip logic
                txtWavePick_Qty.Visible = True
                If placeFocus Then
                    txtWavePick_Qty.Focus()
                    txtWavePick_Qty.SelectAll()
                End If

            End If

        Else

            'force user to retry 
            If placeFocus Then
                txtWavePick_Part.Focus()
                txtWavePick_Part.SelectAll()
            End If
            PlayBadSound()
            SetWavePickMessage_Error("Invalid part!")
            txtWavePick_Qty.Visible = False
            ' The automatic tote label is hidden while the part is invalid.
            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 AndAlso Not bWavePickScanTote Then
                lblWavePick_ToteValue.Visible = False
            End If

        End If

    End Sub

    Public Function WavePickPartType() As WELMETEC_Parts.PartType

        'start off thinking it's an item
        Dim oPartType As WELMETEC_Parts.PartType = WELMETEC_Parts.PartType.Item
        Dim drPartInBin As DataRow = WavePickFindFirstMatch(PartFilter)

        'try to find part to see if it's an item, asset, or lot
        If Not drPartInBin Is Nothing Then

            ' A serial-number requirement wins over a lot requirement. With no matching row the
            ' part counts as an Item.
            If Convert.ToBoolean(drPartInBin("RequiresSerialNumber")) = True Then
                oPartType = WELMETEC_Parts.PartType.Asset
            ElseIf Convert.ToBoolean(drPartInBin("RequiresLot")) = True Then
                oPartType = WELMETEC_Parts.PartType.Lot
            End If
        End If

        'end part type
        Return oPartType

    End Function

    Public Sub LoadPartRelatedInformation()

        'look for tags to figure out if it's an item, asset, or lot
        Select Case WavePickPartType()
            Case WELMETEC_Parts.PartType.Asset
                lblWavePick_Qty.Text = "SN"
                cbWavePick_UoM.Visible = False
            Case WELMETEC_Parts.PartType.Item
                If bPICK_ITEM_WITH_PART_SCAN Then
                    lblWavePick_Qty.Text = "Part"
                Else
                    lblWavePick_Qty.Text = "QTY"
                End If
                cbWavePick_UoM.Visible = True
                LoadPartUoMs()
            Case WELMETEC_Parts.PartType.Lot
                lblWavePick_Qty.Text = "Lot"
                cbWavePick_UoM.Visible = False
        End Select

    End Sub

    ''' <summary>
    ''' Fills the UoM combo for the part in the current bin and part filter. Nothing changes when no
    ''' pick row matches.
    ''' </summary>
    Public Sub LoadPartUoMs()

        'get part info
        Dim sp As WELMETEC_Parts.parts = WS.Parts()
        Dim drPart As DataRow = WavePickFindFirstMatch(PartFilter)
        If drPart IsNot Nothing Then

            'get part ID
            Dim intPartID As Integer = Convert.ToInt32(drPart.Item("PartID"))

            'get UoM data
            Dim dsUoM As DataSet = sp.GetPartUnitOfMeasuresWithDefault2(intPartID, WELMETEC_Parts.UoMActions.OrderPick, Nothing)

            'load combo box
            dsUoM.Tables(0).Rows.Add("-1", intPartID, "", "1")
            cbWavePick_UoM.DisplayMember = "UnitOfMeasure"
            ' The value member is UnitMultiplier, so SelectedValue = "1" elsewhere selects the
            ' first row whose multiplier is 1, not a named unit.
            cbWavePick_UoM.ValueMember = "UnitMultiplier"
            cbWavePick_UoM.DataSource = dsUoM.Tables(0)

            'select in combo box if we found it in the bin data, otherwise, don't change the selection
            Dim strSelectedUoM As String
            ' A second table with at least one row carries the UoM recorded for this part in the
            ' bin. A name with no matching combo entry leaves the selection unchanged.
            If dsUoM.Tables.Count >= 2 AndAlso dsUoM.Tables(1).Rows.Count >= 1 Then
                strSelectedUoM = Convert.ToString(dsUoM.Tables(1).Rows(0).Item("UnitOfMeasure"))
                For Each oItem As DataRowView In cbWavePick_UoM.Items
                    If Convert.ToString(oItem.Item("UnitOfMeasure")) = strSelectedUoM Then
                        cbWavePick_UoM.SelectedItem = oItem
                        Exit For
                    End If
                Next
            Else

                'default to EA if no record was found (Item - Non-Unique) for the selected bin
                For Each oItem As Data.DataRowView In cbWavePick_UoM.Items
                    If Convert.ToString(oItem.Item("UnitOfMeasure")) = String.Empty Then
                        cbWavePick_UoM.SelectedItem = oItem
                        Exit For
                    End If
                Next

            End If
        End If

    End Sub

    ''' <summary>
    ''' Quantity step: a valid quantity leads to the tote scan when totes are scanned, otherwise to
    ''' saving.
    ''' </summary>
    Public Sub WavePickFromQty(ByVal placeFocus As Boolean)

        'is qty valid?
        If QtyIsValid(placeFocus) Then

            'clear message
            ClearWavePickMessage(True)

            'if we should scan a tote, open tote and prompt to scan it
            If drTask_AcrossTotes_WavePickingSplitMethodID > 0 AndAlso bWavePickScanTote Then

                'scan tote
                WavePickGuided_LoadTote_IfGuided()
                txtWavePick_Tote.Visible = True
                If placeFocus Then
                    txtWavePick_Tote.Focus()
                    txtWavePick_Tote.SelectAll()
                End If

            Else
                btnWavePick_Save.Visible = True
                ' An Enter-driven call saves at once. Otherwise only the Save button appears.
                If placeFocus Then WavePickSave()
            End If

        Else

            'force user to retry
            If placeFocus Then
                txtWavePick_Qty.Focus()
                txtWavePick_Qty.SelectAll()
            End If
            PlayBadSound()
            ' For lot parts the quantity field holds the lot, so the error names the lot.
            If WavePickPartType() = PartType.Lot Then
                SetWavePickMessage_Error("Invalid lot!")
            Else
                SetWavePickMessage_Error("Invalid QTY!")
            End If
            ' Save is hidden until the quantity or lot is valid again.
            btnWavePick_Save.Visible = False

        End If

    End Sub

#End Region

End Class
