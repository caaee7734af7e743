''' <summary>
''' A form that shows pre-chosen items for a document in an upper grid and, for the selected row,
''' the warehouse bins for that item in a lower grid. Load reads the caller-set IDs, asks the
''' transactions service for either one line's items or a whole document's assets, and treats an
''' empty sales-order result as receiving and any rows as picking. Each selection or click reruns
''' the bin lookup, which picks a part, lot or asset location query from that mode, the settings and
''' ClientLocationID. OK copies column 0 of the current bin row into ctlReturnFocus when
''' bReturnValue is set, focuses that control and closes. Callers must set the public fields before
''' the form loads, because Load reads them.
''' </summary>
Public Class frmPreList : Implements frmBaseInterface

    'Object which the user can send in for processing
    Public DocumentID As Integer
    ''' <summary>
    ''' Zero or negative means unknown; the bin lookup then resolves it from the selected row's
    ''' PartName and stores it back here.
    ''' </summary>
    Public PartID As Integer
    ''' <summary>
    ''' When positive and PartID is positive, Load lists this line's items; otherwise a positive
    ''' DocumentID lists the whole document's pre-chosen assets.
    ''' </summary>
    Public DocumentDetailID As Integer
    ''' <summary>
    ''' Used only for the SalesOrderDocument query, whose row count decides receiving versus
    ''' picking.
    ''' </summary>
    Public DocumentNumber As String

    ''' <summary>
    ''' Narrows bin queries only when it is positive and INVENTORY_REQUIRE_LOCATION is true.
    ''' </summary>
    Public ClientLocationID As Integer

    ' Properties saved on behalf of the calling form
    Public ctlReturnFocus As Control
    Public bReturnValue As Boolean  ' If true, return the value.  If false, ignore.

    ''' <summary>
    ''' Overwritten by Load from the sales-order result, so a value set by the caller does not
    ''' survive loading.
    ''' </summary>
    Public bIsReceiving As Boolean
    ''' <summary>
    ''' When true, the IsPutAwayBin column stays visible and the part's location bins that are
    ''' missing from the stock result are appended as rows.
    ''' </summary>
    Public bShowPutAway As Boolean = False

    ' DataGridTableStyles -- Global so we can update the styles during execution, if needed
    Public DataGridTableStyle1 As New DataGridTableStyle
    ''' <summary>
    ''' Reused on every selection; its column styles are cleared before each rebuild so columns do
    ''' not pile up.
    ''' </summary>
    Public DataGridTableStyle2 As New DataGridTableStyle

#Region " Custom Sizing Close Button "

    Public Sub New()
        MyBase.New()

        ' Create the close button and remove the minimize button.
        Me.menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

        InitializeComponent()

        ' Runs after InitializeComponent, so the controls and menu already exist when the window
        ' is formatted.
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

    Private Sub frmPreList_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Nothing is loaded unless one of the two IDs is positive, and then both grids stay empty.
        If Me.DocumentID > 0 OrElse Me.DocumentDetailID > 0 Then
            Cursor.Current = Cursors.WaitCursor

            Dim scTrans As WELMETEC_Transactions.transactions = WS.Transactions()
            Dim ds As DataSet = scTrans.SalesOrderDocument(Me.DocumentNumber)

            Dim scParts As WELMETEC_Parts.parts = WS.Parts()

            ' Create a list of columns to filter from the main part
            Dim PartsFilters As New List(Of String)(New String() {"InventoryIsDeviceHidden", "lastupdby", "RequiresLot", "RequiresSerialNumber", "dtUpdated"})
            ' Location, client and warehouse columns are hidden unless the setting is "true",
            ' compared without regard to case.
            If modCommonVariables.Settings("ALLOW_PRE_LINE_LOCATION_BIN").ToLower <> "true" Then
                PartsFilters.Add("LocationName")
                PartsFilters.Add("ClientName")
                PartsFilters.Add("WHName")
            End If

            Dim ds2 As DataSet = Nothing

            Dim sType As String = ""

            ' The part's tracking type sets the title and hides the column that does not apply: a
            ' lot part hides SerialNumber, and an item part hides both LotNumber and SerialNumber.
            If Me.DocumentDetailID > 0 AndAlso Me.PartID > 0 Then
                PartsFilters.Add("PartName")
                PartsFilters.Add("PartDescription")

                Dim pType As WELMETEC_Parts.PartType = scParts.PartRequires(Me.PartID)
                If pType = WELMETEC_Parts.PartType.Asset Then
                    sType = "Assets List"
                    PartsFilters.Add("LotNumber")
                End If
                If pType = WELMETEC_Parts.PartType.Lot Then
                    sType = "Lotted Parts List"
                    PartsFilters.Add("SerialNumber")
                End If
                If pType = WELMETEC_Parts.PartType.Item Then
                    sType = "Items List"
                    PartsFilters.Add("LotNumber")
                    PartsFilters.Add("SerialNumber")
                End If


                ds2 = scTrans.GetPreDocumentLineItems(Me.DocumentDetailID)
            ElseIf Me.DocumentID > 0 Then
                sType = "Assets List"
                PartsFilters.Add("LotNumber")

                ds2 = scTrans.GetPreChosenAssets(Me.DocumentID)
            Else
                ' Reached when DocumentDetailID is positive but PartID is not, and DocumentID is
                ' not positive.
                modCommonVariables.MsgBox("Invalid Document", MsgBoxStyle.Critical)
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            ' No rows for the document number means the document is being received, and any rows
            ' mean it is being picked.
            If ds.Tables(0).Rows.Count = 0 Then
                Me.Text = "PreReceived " & sType
                Me.bIsReceiving = True
            Else
                Me.Text = "PrePicked " & sType
                Me.bIsReceiving = False
            End If

            PreListDataGrid.TableStyles.Clear()

            ' The style is applied only when its MappingName equals the bound table's name.
            DataGridTableStyle1.MappingName = ds2.Tables(0).TableName

            Dim colText As DataGridTextBoxColumn
            ' ShowIDs is False, so any column ending in "ID" in any case is also hidden, in
            ' addition to the names in PartsFilters.
            For Each colTitle As String In GetValidColumns(ds2.Tables(0), False, False, PartsFilters, Nothing)
                colText = New DataGridTextBoxColumn
                colText.HeaderText = colTitle
                colText.MappingName = colTitle
                colText.NullText = "(null)"
                DataGridTableStyle1.GridColumnStyles.Add(colText)
            Next


            PreListDataGrid.TableStyles.Add(DataGridTableStyle1)
            PreListDataGrid.DataSource = ds2.Tables(0)

            ' Called directly so the bins grid is filled for the first row without waiting for the
            ' user to select one.
            PreListDataGrid_CurrentCellChanged(Nothing, Nothing)

            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub PreListDataGrid_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreListDataGrid.CurrentCellChanged
        Cursor.Current = Cursors.WaitCursor

        Dim ibi As Integer
        Dim dt As DataTable

        PreListDataGrid.Select(PreListDataGrid.CurrentCell.RowNumber)

        ibi = PreListDataGrid.CurrentRowIndex
        dt = CType(PreListDataGrid.DataSource, DataTable)

        Dim ds As DataSet = Nothing


        ' Skips an unbound or empty table and a current row index past the last row.
        If Not dt Is Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Rows.Count > ibi Then
            Dim row As System.Data.DataRow = dt.Rows.Item(ibi)

            Dim PartName As String = Convert.ToString(row("PartName"))

            Dim scPart As WELMETEC_Parts.parts = WS.Parts
            ' PartID is resolved from the part name while it is zero or negative, and on every
            ' selection when the list holds a whole document, whose rows may be of other parts.
            If Me.PartID = 0 OrElse Me.PartID < 0 OrElse Me.DocumentDetailID <= 0 Then
                Me.PartID = CInt(scPart.PartID(PartName))
            End If
            If bIsReceiving Then
                ' In receiving mode, lot and asset bin queries run only when the matching
                ' BIN_LOOKUP_*_DETAIL setting is on and the part is of that type, and the generic
                ' part query runs otherwise. For example, an asset part with
                ' BIN_LOOKUP_ASSETS_DETAIL false falls through to the part query.
                If (modCommonVariables.Settings("BIN_LOOKUP_ASSETS_DETAIL").ToLower = "true" AndAlso scPart.PartRequires(Convert.ToInt32(Me.PartID)) = WELMETEC_Parts.PartType.Asset) OrElse _
                   (modCommonVariables.Settings("BIN_LOOKUP_LOTS_DETAIL").ToLower = "true" AndAlso scPart.PartRequires(Convert.ToInt32(Me.PartID)) = WELMETEC_Parts.PartType.Lot) Then
                    If scPart.PartRequires(Convert.ToInt32(Me.PartID)) = WELMETEC_Parts.PartType.Lot Then

                        ' Each lookup uses its ByLocation variant only when
                        ' INVENTORY_REQUIRE_LOCATION is true and ClientLocationID is positive.
                        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.ClientLocationID > 0 Then
                            ds = scPart.LotWarehouseLocationsByLocation(PartName, Me.ClientLocationID)
                        Else
                            ds = scPart.LotWarehouseLocations(PartName)
                        End If
                    End If
                    If scPart.PartRequires(Convert.ToInt32(Me.PartID)) = WELMETEC_Parts.PartType.Asset Then

                        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.ClientLocationID > 0 Then
                            ds = scPart.AssetWarehouseLocationsByLocation(PartName, Me.ClientLocationID)
                        Else
                            ds = scPart.AssetWarehouseLocations(PartName)
                        End If

                    End If
                Else
                    If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.ClientLocationID > 0 Then
                        ds = scPart.PartWarehouseLocationsByLocation(Me.PartID, Me.ClientLocationID)
                    Else
                        ds = scPart.PartWarehouseLocations(Me.PartID)
                    End If
                End If
            Else
                ' In picking mode, the row's own flags choose the query: a lot row looks up by its
                ' LotNumber, else a serial row by its SerialNumber, else by the row's PartID.
                If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Me.ClientLocationID > 0 Then
                    If Convert.ToBoolean(row("RequiresLot")) Then
                        Dim LotNumber As String = Convert.ToString(row("LotNumber"))
                        ds = scPart.LotWarehouseLocationsByLocation2(PartName, LotNumber, Me.ClientLocationID)
                    ElseIf Convert.ToBoolean(row("RequiresSerialNumber")) Then
                        Dim SerialNumber As String = Convert.ToString(row("SerialNumber"))
                        ds = scPart.AssetWarehouseLocationByLocation(SerialNumber, Me.ClientLocationID)
                    Else
                        ' This local PartID shadows the field and holds the row's value as a
                        ' string, not Me.PartID.
                        Dim PartID As String = Convert.ToString(row("PartID"))
                        ds = scPart.PartWarehouseLocationsByLocation(PartID, Me.ClientLocationID)
                    End If
                Else
                    If Convert.ToBoolean(row("RequiresLot")) Then
                        Dim LotNumber As String = Convert.ToString(row("LotNumber"))
                        ds = scPart.LotWarehouseLocations2(PartName, LotNumber)
                    ElseIf Convert.ToBoolean(row("RequiresSerialNumber")) Then
                        Dim SerialNumber As String = Convert.ToString(row("SerialNumber"))
                        ds = scPart.AssetWarehouseLocation(SerialNumber)
                    Else
                        Dim PartID As String = Convert.ToString(row("PartID"))
                        ds = scPart.PartWarehouseLocations(PartID)
                    End If
                End If
            End If
            BinsDataGrid.TableStyles.Clear()
            Me.DataGridTableStyle2.GridColumnStyles.Clear()
            Me.DataGridTableStyle2.MappingName = ds.Tables(0).TableName

            ' PartName and PartDescription are hidden because they repeat the part already
            ' selected in the upper grid.
            Dim PartsFilters As New List(Of String)(New String() {"PartName", "PartDescription", "InventoryIsDeviceHidden"})
            If Not bShowPutAway Then
                PartsFilters.Add("IsPutAwayBin")
            End If
            Dim MatchColFilters As List(Of String) = GetValidColumns(ds.Tables(0), False, False, PartsFilters, Nothing)
            Dim colText As New DataGridTextBoxColumn
            For Each colTitle As String In MatchColFilters

                colText = New DataGridTextBoxColumn
                ' WHName is shown under the header "Bin", while the mapping keeps the real column
                ' name.
                If colTitle = "WHName" Then
                    colText.HeaderText = "Bin"
                Else
                    colText.HeaderText = colTitle
                End If

                colText.MappingName = colTitle
                colText.NullText = "(null)"
                DataGridTableStyle2.GridColumnStyles.Add(colText)
            Next

            BinsDataGrid.TableStyles.Add(DataGridTableStyle2)

            'add valid but unused bins to list
            If bShowPutAway Then


                Dim scSupport As WELMETEC_Support.support = WS.Support()
                Dim ds2 As DataSet = scSupport.GetPartLocationsByPartID(Me.PartID)
                ' Passes the candidate bins through UserBinFilter, keyed on WHName, before they
                ' are merged.
                UserBinFilter.FilterDataTable(ds2.Tables(0), "WHName")
                For Each r As DataRow In ds2.Tables(0).Rows
                    ' Single quotes are doubled so the name can sit inside the Select expression;
                    ' for example A'1 becomes A''1.
                    Dim WHName As String = Convert.ToString(r.Item("WHName")).Replace("'", "''")

                    Dim rows() As System.Data.DataRow = ds.Tables(0).Select("WHName = '" & WHName & "'")
                    ' A bin is added only when the stock result has no row with that WHName, so
                    ' existing bins are not duplicated, and each added row is flagged IsPutAwayBin
                    ' = 1.
                    If rows Is Nothing OrElse rows.Length = 0 Then
                        Dim useRow As System.Data.DataRow = ds.Tables(0).NewRow()
                        useRow("WHName") = Convert.ToString(r.Item("WHName"))
                        useRow("IsPutAwayBin") = Convert.ToString(1)
                        ds.Tables(0).Rows.Add(useRow)
                    End If
                Next
            End If

            ' Bound after the merge so that the appended put-away bins appear in the grid.
            BinsDataGrid.DataSource = ds.Tables(0)

        End If
        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Returns column names in table order, leaving out names listed in MatchColFilters (exact,
    ''' case-sensitive match) and names matching any pattern in RegExpColFilters. A Nothing table
    ''' gives an empty list. When ShowIDs is False, the ID pattern is appended to the caller's own
    ''' list if one is passed in.
    ''' </summary>
    Private Function GetValidColumns(ByVal dataTable As DataTable, ByVal ShowIDs As Boolean, ByVal ShowEmptyCells As Boolean, _
        ByVal MatchColFilters As List(Of String), ByVal RegExpColFilters As List(Of String)) As List(Of String)

        If Not dataTable Is Nothing Then

            If RegExpColFilters Is Nothing Then
                RegExpColFilters = New List(Of String)
            End If
            ' Exclude ID Fields by default
            If Not ShowIDs Then
                ' Matches names such as PartID or Documentid, but not IDNumber.
                RegExpColFilters.Add("(?i)ID$")
            End If

            Dim colList As New List(Of String)
            For Each dc As DataColumn In dataTable.Columns
                Dim bMatchesFilter As Boolean = False
                For Each FilterText As String In RegExpColFilters
                    Dim r As New System.Text.RegularExpressions.Regex(FilterText)
                    If r.IsMatch(dc.ColumnName) Then
                        bMatchesFilter = True
                    End If
                Next

                If MatchColFilters Is Nothing OrElse Not MatchColFilters.Contains(dc.ColumnName) Then    ' Only show columns not explicitly excluded
                    If Not bMatchesFilter Then

                        colList.Add(dc.ColumnName)
                    End If
                End If

            Next

            Return colList
        Else
            Return New List(Of String)
        End If
    End Function

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click

        Dim dt As DataTable = CType(Me.BinsDataGrid.DataSource, DataTable)

        If bReturnValue AndAlso dt IsNot Nothing AndAlso dt.Rows.Count > 0 AndAlso dt.Columns.Count > 0 Then
            ' Guards against a current cell outside the table, for example when the selection
            ' falls beyond the last bin row.
            If Me.BinsDataGrid.CurrentCell.RowNumber < dt.Rows.Count AndAlso Me.BinsDataGrid.CurrentCell.ColumnNumber < dt.Columns.Count Then
                ' The value in column 0 of the current row is what gets returned to the caller's
                ' control.
                If Not Me.BinsDataGrid(Me.BinsDataGrid.CurrentCell.RowNumber, 0) Is Nothing Then
                    If Not Me.ctlReturnFocus Is Nothing Then
                        ctlReturnFocus.Text = Me.BinsDataGrid(Me.BinsDataGrid.CurrentCell.RowNumber, 0).ToString
                    End If
                End If
            End If
        End If

        ' Focus is returned even when nothing was copied, for example when bReturnValue is false
        ' or no bins were found.
        If Not Me.ctlReturnFocus Is Nothing Then
            ctlReturnFocus.Focus()
        End If

        ' Selecting all the text lets the user type over the returned bin straight away.
        If TypeOf ctlReturnFocus Is TextBox Then
            Dim txtBox As TextBox = CType(ctlReturnFocus, TextBox)


            txtBox.SelectAll()
        End If

        Me.Close()
    End Sub

#End Region ' Custom Sizing Close Button

#Region " btn Key Press "

    ''' <summary>
    ''' A click reruns the bin lookup even when the current cell did not change.
    ''' </summary>
    Private Sub PreListDataGrid_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles PreListDataGrid.Click
        PreListDataGrid_CurrentCellChanged(Nothing, Nothing)
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    ''' <summary>
    ''' Closes without writing to ctlReturnFocus or moving focus back to it, unlike OK.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region
End Class
