' Shows a lookup dialog that lists the warehouse bins holding one part, with quantities, and can
' pass the chosen bin name back to the caller. The caller sets partID or partName, and optionally
' ClientLocationID, ctlReturnFocus and bShowPutAwayBins, before the form loads. Load resolves the
' part, picks lot-level or part-level bin data, builds a column spec and binds the first table of
' the returned DataSet to the grid. OK copies the current row's WHName into ctlReturnFocus only
' when the form was built with bReturnValue True, then gives that control focus.
Imports System.Text.RegularExpressions

Public Class frmLookupItem
    Implements frmBaseInterface

    Public partID As String = Nothing
    Public partName As String = Nothing
    Public ClientLocationID As Integer
    Public ctlReturnFocus As Control
    Private dsWHLocs As DataSet
    Private bReturnValue As Boolean
    Public bShowPutAwayBins As Boolean
    ''' <summary>
    ''' Parts service object used by every lookup in Load; it is created together with the form.
    ''' </summary>
    Private oParts As WELMETEC_Parts.parts = WS.Parts()

    ''' <summary>
    ''' bReturnValue decides whether OK writes the selected bin name into ctlReturnFocus.
    ''' </summary>
    Public Sub New(Optional ByVal bReturnValue As Boolean = False)
        Me.bReturnValue = bReturnValue

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, Nothing)

    End Sub

    Private Sub frmLookupItem_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        SystemUtil.FormatWindow(Me)

        If partID Is Nothing Then
            If partName Is Nothing OrElse partName = "" Then
                MsgBox("Invalid Part")
                Me.Close()
                Exit Sub
            Else
                ' The service answers "-1" for a name it cannot resolve, which closes the form
                ' before any grid setup.
                partID = oParts.PartID(partName)
                If partID = "-1" Then
                    MsgBox("Invalid part '" & partName & "'")
                    Me.Close()
                    Exit Sub
                End If
            End If
        End If

        partName = oParts.PartName(partID)

        ' Sort datagrid
        Dim sSortCriteria As String = ""

        Dim arrHiddenCols As New ArrayList
        ' In return-value mode WHName goes into the hidden-column list handed to FormatDatagrid2.
        If bReturnValue Then
            arrHiddenCols.Add("WHName")
        End If

        ' Each spec entry is colon-separated: field, header, width and an optional fourth value,
        ' as in "QTY::35:0.0" with an empty header.
        Dim arrCols As New ArrayList(New String() {"WHName:Bin:60"})

        lblHeader.Text = "Lookup Bin"
        ' Lot rows are shown only when the setting reads "true" in any letter case and the part is
        ' lot-tracked; lot queries are keyed by part name, part queries by ID.
        If Settings("BIN_LOOKUP_LOTS_DETAIL").ToLower() = "true" AndAlso oParts.PartRequires(Convert.ToInt32(partID)) = WELMETEC_Parts.PartType.Lot Then
            sSortCriteria = "LOT_FRMLOOKUPITEM"
            ' get a listing of warehouse locations for a lot
            If ClientLocationID > 0 Then
                dsWHLocs = oParts.LotWarehouseLocationsByLocation(partName, ClientLocationID)
            Else
                dsWHLocs = oParts.LotWarehouseLocations(partName)
            End If

            ' add lot specific columns
            arrCols.Add("LotNumber:Lot:60")
            arrCols.Add("QTY::35:0.0")
            ' A created-date column is added for FIFO or LIFO parts, and an expiry column only for
            ' perishable ones.
            If oParts.PartIsFIFO(Convert.ToInt32(partID)) OrElse oParts.PartIsLIFO(Convert.ToInt32(partID)) Then
                arrCols.Add("dtCreated:Created:50")
            End If
            If oParts.PartIsPerishable(Convert.ToInt32(partID)) Then
                arrCols.Add("dtExpires:Expires:50")
            End If

        Else
            sSortCriteria = "PART_FRMLOOKUPITEM"
            ' get a listing of warehouse locations for a part
            If ClientLocationID > 0 Then
                dsWHLocs = oParts.PartWarehouseLocationsByLocation(partID, ClientLocationID)
            Else
                dsWHLocs = oParts.PartWarehouseLocations(partID)
            End If

            arrCols.Add("QTY::35:0.0")
        End If

        If bShowPutAwayBins Then
            arrCols.Add("IsPutAwayBin:PutAway:35:False")
        End If

        ' For a non-lot part with put-away bins shown, the spec becomes
        ' "Table|WHName:Bin:60,QTY::35:0.0,IsPutAwayBin:PutAway:35:False".
        SystemUtil.FormatDatagrid2(sSortCriteria, "Table|" & String.Join(",", DirectCast(arrCols.ToArray(GetType(String)), String())), dgWHLocs, arrHiddenCols, 50, dsWHLocs.Tables(0).TableName, Nothing, Nothing)
        dgWHLocs.DataSource = dsWHLocs.Tables.Item(0)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        ' The DataSource is the DataTable bound in Load.
        Dim dtLocs As DataTable = dgWHLocs.DataSource
        If Me.ctlReturnFocus IsNot Nothing Then
            If bReturnValue Then
                ' The WHName column is looked up through the grid's first table style, so a
                ' missing style yields -1 and no value is copied.
                Dim colIndex As Integer = dgWHLocs.TableStyles(0).GridColumnStyles.IndexOf(dgWHLocs.TableStyles(0).GridColumnStyles("WHName"))
                If colIndex >= 0 AndAlso dtLocs.Rows.Count > 0 Then
                    If dgWHLocs.CurrentCell.RowNumber >= 0 Then
                        ctlReturnFocus.Text = Convert.ToString(dgWHLocs(dgWHLocs.CurrentCell.RowNumber, colIndex))
                    End If
                End If
            End If
            ' Focus returns to the caller's control even when nothing was written into it.
            ctlReturnFocus.Focus()
            If TypeOf ctlReturnFocus Is TextBox Then
                Dim txtBox As TextBox = ctlReturnFocus
                txtBox.SelectAll()
            End If
        End If
        Me.Close()
    End Sub

    Private Sub dgWHLocs_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgWHLocs.CurrentCellChanged
        ' Selecting the whole current row keeps the highlight on the row, and focus moves to OK.
        dgWHLocs.Select(dgWHLocs.CurrentCell.RowNumber)
        btnOK.Focus()
    End Sub

    Private Sub dgWHLocs_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles dgWHLocs.MouseDown
        If dgWHLocs.VisibleRowCount < 1 Then
            btnOK.Focus()
        Else
            Dim dgHit As DataGrid.HitTestInfo = dgWHLocs.HitTest(e.X, e.Y)
            ' A click below the last row hits no row, so the current row's highlight is cleared.
            If dgHit.Row = DataGrid.HitTestInfo.Nowhere.Row Then
                If dgWHLocs.IsSelected(dgWHLocs.CurrentCell.RowNumber) Then
                    dgWHLocs.UnSelect(dgWHLocs.CurrentCell.RowNumber)
                End If
                ' clicked the white space in the datagrid
                btnOK.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Returns dtSource's column names minus any that match a regex in RegExpColFilters or appear
    ''' exactly in MatchColFilters. With ShowIDs False, columns PartID, WHName and QTY give WHName
    ''' and QTY; a null table gives an empty list.
    ''' </summary>
    Private Function GetValidColumns(ByVal dtSource As DataTable, ByVal ShowIDs As Boolean, ByVal ShowEmptyCells As Boolean, ByVal MatchColFilters As List(Of String), ByVal RegExpColFilters As List(Of String)) As List(Of String)
        Dim lstValidColumns As List(Of String)

        If dtSource IsNot Nothing Then
            If RegExpColFilters Is Nothing Then
                RegExpColFilters = New List(Of String)
            End If

            If Not ShowIDs Then
                ' The "ends in ID" pattern is added to the caller's own list when one is passed.
                RegExpColFilters.Add("(?i)ID$")
            End If

            lstValidColumns = New List(Of String)
            For Each colDataColumn As DataColumn In dtSource.Columns
                Dim bMatches As Boolean = False
                For Each STR_RegExp As String In RegExpColFilters
                    Dim reg As New Regex(STR_RegExp)

                    If reg.IsMatch(colDataColumn.ColumnName) Then
                        bMatches = True
                    End If
                Next

                If MatchColFilters Is Nothing OrElse Not MatchColFilters.Contains(colDataColumn.ColumnName) Then
                    If Not bMatches Then
                        lstValidColumns.Add(colDataColumn.ColumnName)
                    End If
                End If
            Next
        Else
            lstValidColumns = New List(Of String)
        End If
        Return lstValidColumns

    End Function

#Region " frmBaseInterface implementation "

    ''' <summary>
    ''' Key presses go to the shared form key handler in SystemUtil.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape handling through the base interface simply closes the dialog.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

#End Region


End Class
