''' <summary>
''' Shows a DataTable in a grid as a lookup dialog, optionally with a search box, and can hand back
''' one column of the chosen row. The caller passes the table and grid settings to New, sets the
''' public input fields before the form loads, and after it closes reads DialogResult and
''' externalFormOutput_ReturnString or the filled ReturnControl. Load checks the table, resolves
''' labels, search fields and messages from Settings or defaults, and lays out the buttons. Pressing
''' Enter in the search box filters a copy of originalGridDT into externalFormInput_GridDT. Both the
''' grid and btnOpen_Click read that table, so a grid row index maps to the filtered rows.
''' </summary>
Public Class dynGridLookup
    Private externalFormInput_title As String
    Private externalFormInput_GridDT As DataTable
    Private externalFormInput_RequiredColumns As ArrayList
    Private externalFormInput_GridSettingName As String
    Private externalFormInput_DefaultGridSettingValue As String
    ''' <summary>
    ''' When True, Open copies the ReturnDataTableField value of the chosen row to the outputs. Load
    ''' clears it when the table has no rows, so an empty lookup only closes.
    ''' </summary>
    Private externalFormInput_bReturnValue As Boolean
    Private externalFormInput_bAllowSearching As Boolean
    Public externalFormInput_bHideCancelButton As Boolean = False
    Public externalFormInput_bHideOpenButton As Boolean = False
    ''' <summary>
    ''' Column whose value is returned. When a value is to be returned, Load refuses to run unless
    ''' the table contains this column.
    ''' </summary>
    Public externalFormInput_ReturnDataTableField As String
    Public externalFormInput_openButtonText As String
    Public externalFormInput_openButtonLocationOffsetX As Int32? = Nothing
    Public externalFormInput_openButtonWidth As Int32? = Nothing 'Optional
    Public externalFormInput_openButtonLocationOffsetY As Int32? = Nothing
    Public externalFormInput_cancelButtonText As String
    Public externalFormInput_cancelButtonLocationOffsetX As Int32? = Nothing
    Public externalFormInput_cancelButtonLocationOffsetY As Int32? = Nothing
    ''' <summary>
    ''' Name of a setting. When that setting reads "true" in any case, the grid is never bound; with
    ''' searching on, the grid and Open button are also hidden, so only a search can pick a row.
    ''' </summary>
    Public externalFormInput_HideGridSetting As String
    Public externalFormInput_searchLabelText As String
    Public externalFormInput_searchLabelTextSetting As String
    ''' <summary>
    ''' Columns the search compares against. A non-empty searchFieldsSetting replaces them at load,
    ''' and an empty list becomes every column of the table.
    ''' </summary>
    Public externalFormInput_searchFields As New ArrayList
    ' format is: fieldname, fieldname, fieldname ....
    Public externalFormInput_searchFieldsSetting As String
    Public externalFormInput_searchNoResult As String
    Public externalFormInput_searchNoResultSetting As String
    Public externalFormOutput_ReturnControl As Windows.Forms.Control
    Public externalFormOutput_ReturnString As String
    ''' <summary>
    ''' Keeps the unfiltered table given to New. Every search filters this table rather than the
    ''' previous result, and an empty search restores it.
    ''' </summary>
    Private originalGridDT As DataTable
    ''' <summary>
    ''' Read from DYN_GRID_USE_PARTIAL_SEARCH at load. True means substring LIKE matching; False
    ''' means exact equality.
    ''' </summary>
    Private bUsePartialSearch As Boolean
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close, TopMenu.Buttons.Done)
    ''' <summary>
    ''' Only stores inputs. Fields such as ReturnDataTableField and the button texts are read in
    ''' Load, so they must be set after New and before the form is shown.
    ''' </summary>
    Public Sub New(ByVal title As String, _
                   ByVal GridDT As DataTable, _
                   ByVal RequiredColumns As ArrayList, _
                   ByVal GridSettingName As String, _
                   ByVal DefaultGridSettingValue As String, _
                   ByVal bReturnValue As Boolean, _
                   ByVal bAllowSearching As Boolean)
        InitializeComponent()
        externalFormInput_title = title
        externalFormInput_GridDT = GridDT
        originalGridDT = externalFormInput_GridDT
        externalFormInput_RequiredColumns = RequiredColumns
        externalFormInput_GridSettingName = GridSettingName
        externalFormInput_DefaultGridSettingValue = DefaultGridSettingValue
        externalFormInput_bAllowSearching = bAllowSearching
        externalFormInput_bReturnValue = bReturnValue
        externalFormInput_searchLabelText = String.Empty
        ' The top menu is passed to PreFormatWindow only for browse-only use, when no value is
        ' returned.
        If Not bReturnValue Then
            SystemUtil.PreFormatWindow(Me, menTop)
        Else
            SystemUtil.PreFormatWindow(Me, Nothing)
        End If
    End Sub
    Private Sub dynGridLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Cursor.Current = Cursors.WaitCursor
            SystemUtil.FormatWindow(Me)
            Dim errorMsg As String = String.Empty
            ' A null table or one without columns is an error. When a value is to be returned, a
            ' missing return column is also an error.
            If externalFormInput_GridDT Is Nothing OrElse _
                externalFormInput_GridDT.Columns.Count = 0 Then
                errorMsg = "Error.  Missing information."
            Else
                If externalFormInput_bReturnValue AndAlso _
                   Not externalFormInput_GridDT.Columns.Contains(externalFormInput_ReturnDataTableField) Then
                    errorMsg = String.Format("Error.  Missing column ""{0}"".", _
                        externalFormInput_ReturnDataTableField)
                End If
            End If
            ' On any error, the bad sound plays, the message is shown and the form closes before
            ' any layout is done.
            If Not String.IsNullOrEmpty(errorMsg) Then
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox(errorMsg, MsgBoxStyle.Critical)
                Me.Close()
                Return
            End If
            If externalFormInput_GridDT.Rows.Count = 0 Then
                externalFormInput_bReturnValue = False
            End If
            If String.IsNullOrEmpty(externalFormInput_title) Then
                externalFormInput_title = "Lookup"
            End If
            Me.Text = externalFormInput_title
            Me.lblTitle.Text = externalFormInput_title
            ' The grid is formatted with DefaultWidth (75) and bound unless the hide-grid setting
            ' is "true".
            If String.IsNullOrEmpty(externalFormInput_HideGridSetting) OrElse _
               Settings(externalFormInput_HideGridSetting).ToLower <> "true" Then
                SystemUtil.FormatDatagrid2( _
                    externalFormInput_GridSettingName, _
                    externalFormInput_DefaultGridSettingValue, _
                    Me.dgLookup, _
                    externalFormInput_RequiredColumns, _
                    DefaultWidth, _
                    externalFormInput_GridDT.TableName, _
                    Nothing, _
                    Nothing)
                Me.dgLookup.DataSource = externalFormInput_GridDT
            End If
            ' Without caller text, the Open button reads "Open" when a value is returned and
            ' "Close" otherwise.
            If String.IsNullOrEmpty(externalFormInput_openButtonText) Then
                If externalFormInput_bReturnValue Then
                    externalFormInput_openButtonText = "Open"
                Else
                    externalFormInput_openButtonText = "Close"
                End If
            End If
            Me.btnOpen.Text = externalFormInput_openButtonText
            ' Cancel is shown only when a value is returned and the caller did not hide it.
            ' Otherwise the open button's X offset gets 100 added, starting from 0 when unset.
            If externalFormInput_bReturnValue AndAlso _
                Not externalFormInput_bHideCancelButton Then
                If String.IsNullOrEmpty(externalFormInput_cancelButtonText) Then
                    externalFormInput_cancelButtonText = "Cancel"
                End If
                Me.btnCancel.Text = externalFormInput_cancelButtonText
            Else
                Me.btnCancel.Visible = False
                If Not externalFormInput_openButtonLocationOffsetX.HasValue Then
                    externalFormInput_openButtonLocationOffsetX = 0
                End If
                externalFormInput_openButtonLocationOffsetX += 100
            End If
            If externalFormInput_openButtonLocationOffsetX.HasValue OrElse _
               externalFormInput_openButtonLocationOffsetY.HasValue Then
                Dim offsetX As Integer = 0
                If externalFormInput_openButtonLocationOffsetX.HasValue Then
                    offsetX = externalFormInput_openButtonLocationOffsetX.Value
                End If
                Dim offsetY As Integer = 0
                If externalFormInput_openButtonLocationOffsetY.HasValue Then
                    offsetY = externalFormInput_openButtonLocationOffsetY.Value
                End If
                btnOpen.Location.Offset(offsetX, offsetY)
            End If
            If externalFormInput_openButtonWidth.HasValue Then
                btnOpen.Size = New Size(externalFormInput_openButtonWidth.Value, btnOpen.Size.Height)
            End If
            If Me.btnCancel.Visible Then
                If externalFormInput_cancelButtonLocationOffsetX.HasValue OrElse _
                   externalFormInput_cancelButtonLocationOffsetY.HasValue Then
                    Dim offsetX As Integer = 0
                    If externalFormInput_cancelButtonLocationOffsetX.HasValue Then
                        offsetX = externalFormInput_cancelButtonLocationOffsetX.Value
                    End If
                    Dim offsetY As Integer = 0
                    If externalFormInput_cancelButtonLocationOffsetY.HasValue Then
                        offsetY = externalFormInput_cancelButtonLocationOffsetY.Value
                    End If
                    btnOpen.Location.Offset(offsetX, offsetY)
                End If
            End If
            If externalFormInput_bAllowSearching Then
                Me.lblSearch.Visible = True
                Me.txtSearch.Visible = True
                Me.lblSearch.Text = externalFormInput_searchLabelText
                bUsePartialSearch = Settings("DYN_GRID_USE_PARTIAL_SEARCH").ToLower = "true"
                'set label text
                Dim searchLabelName As String = String.Empty
                ' Label text priority: a non-empty value of the label setting, then the caller's
                ' text, then "Search".
                If externalFormInput_searchLabelTextSetting.Length > 0 Then
                    searchLabelName = Settings(externalFormInput_searchLabelTextSetting)
                End If
                If searchLabelName.Length > 0 Then
                    externalFormInput_searchLabelText = searchLabelName
                ElseIf externalFormInput_searchLabelText.Length = 0 Then
                    externalFormInput_searchLabelText = "Search"
                End If
                Me.lblSearch.Text = externalFormInput_searchLabelText
                'set search fields
                Dim searchFieldNames As String = String.Empty
                ' A setting value such as "Code,Name" replaces the caller's list with the two
                ' entries Code and Name.
                If externalFormInput_searchFieldsSetting.Length > 0 Then
                    searchFieldNames = Settings(externalFormInput_searchFieldsSetting)
                End If
                If searchFieldNames.Length > 0 Then
                    externalFormInput_searchFields.Clear()
                    For Each searchFieldName As String In searchFieldNames.Split(",".ToCharArray())
                        externalFormInput_searchFields.Add(searchFieldName)
                    Next
                End If
                ' When no fields are given, every column of the table is searched.
                If Not externalFormInput_searchFields Is Nothing AndAlso externalFormInput_searchFields.Count = 0 Then
                    For Each GridDC As DataColumn In externalFormInput_GridDT.Columns
                        externalFormInput_searchFields.Add(GridDC.ColumnName)
                    Next
                End If
                'set no result msg
                Dim noResult As String = String.Empty
                If externalFormInput_searchNoResultSetting.Length > 0 Then
                    noResult = Settings(externalFormInput_searchNoResultSetting)
                End If
                ' No-result text priority: a non-empty setting value, then the caller's text, then
                ' a default that differs by search mode.
                If noResult.Length > 0 Then
                    externalFormInput_searchNoResult = noResult
                ElseIf String.IsNullOrEmpty(externalFormInput_searchNoResult) Then
                    If bUsePartialSearch Then
                        externalFormInput_searchNoResult = "Invalid search. No Results found."
                    Else
                        externalFormInput_searchNoResult = "Invalid search. No Result found."
                    End If
                End If

                If Not String.IsNullOrEmpty(externalFormInput_HideGridSetting) AndAlso _
                   Settings(externalFormInput_HideGridSetting).ToLower = "true" Then
                    Me.dgLookup.Visible = False
                    Me.btnOpen.Visible = False
                End If
                If externalFormInput_bHideOpenButton Then
                    Me.btnOpen.Visible = False
                End If
                ' Focus starts in the search box, so the user can type and press Enter at once.
                Me.txtSearch.Focus()
            Else
                ' Without searching, the grid takes over the search row. For example, with the
                ' label at Y=40 and the grid at Y=70, boxHeight is 30, so the grid moves up to 40
                ' and becomes 30 taller.
                Me.lblSearch.Visible = False
                Me.txtSearch.Visible = False
                Dim boxHeight As Int32 = Me.dgLookup.Location.Y - Me.lblSearch.Location.Y
                Me.dgLookup.Size = New Size(Me.dgLookup.Size.Width, Me.dgLookup.Height + boxHeight)
                Me.dgLookup.Location = New Point(Me.dgLookup.Location.X, Me.dgLookup.Location.Y - boxHeight)
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            ' Any failure during setup is reported, and the form stays open.
            MsgBox("Error.  " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
    End Sub
    ''' <summary>
    ''' Also called directly by the search handler after filtering, with Nothing arguments.
    ''' </summary>
    Private Sub btnOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpen.Click
        Try
            Cursor.Current = Cursors.WaitCursor
            If externalFormInput_bReturnValue Then
                Dim RowIndex As Int32 = -1
                ' Row 0 is taken when the grid is hidden or exactly one row remains. Otherwise the
                ' current cell's row is used, with CurrentRowIndex as a fallback.
                If Not dgLookup.Visible OrElse _
                   externalFormInput_GridDT.Rows.Count = 1 Then
                    RowIndex = 0
                Else
                    RowIndex = dgLookup.CurrentCell.RowNumber
                    If RowIndex < 0 Then
                        RowIndex = dgLookup.CurrentRowIndex
                    End If
                    If RowIndex < 0 Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        MsgBox("Please select a row first!", MsgBoxStyle.Exclamation)
                        Return
                    End If
                End If

                ' The index refers to externalFormInput_GridDT, which is the filtered table after
                ' a search. Convert.ToString turns DBNull into an empty string.
                externalFormOutput_ReturnString = Convert.ToString(externalFormInput_GridDT.Rows(RowIndex)(externalFormInput_ReturnDataTableField))
                If Not externalFormOutput_ReturnControl Is Nothing Then
                    externalFormOutput_ReturnControl.Text = externalFormOutput_ReturnString
                End If
            End If
            Cursor.Current = Cursors.Default
        Catch ex As Exception
            MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
        ' OK and close are reached on every path except the "select a row" message, which returns
        ' early and keeps the dialog open.
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Column width passed to FormatDatagrid2 when the grid is formatted.
    ''' </summary>
    Public Shared ReadOnly Property DefaultWidth() As Int32
        Get
            Return 75
        End Get
    End Property
    ''' <summary>
    ''' Makes user text literal inside a LIKE pattern. For example, "50%" becomes "50[%]", "a[b"
    ''' becomes "a[[]b", and "O'Neil" becomes "O''Neil".
    ''' </summary>
    Private Shared Function EscapeLikeValue(ByVal value As String) As String
        Dim sb As New System.Text.StringBuilder
        For Each c As Char In value
            Select Case c
                Case "["c, "]"c, "%"c, "*"c
                    sb.Append("[").Append(c).Append("]")
                Case "'"c
                    sb.Append("''")
                Case Else
                    sb.Append(c)
            End Select
        Next
        Return sb.ToString()
    End Function
    ''' <summary>
    ''' Closes with Cancel and leaves the output fields untouched.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub
    ''' <summary>
    ''' Only Enter acts, and it is marked handled. Non-empty text filters the table; empty text
    ''' restores the full list.
    ''' </summary>
    Private Sub txtSearch_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSearch.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            e.Handled = True
            If Me.txtSearch.Text.Length > 0 Then
                Dim CriteriaList As New ArrayList
                For Each sSearchField As String In externalFormInput_searchFields
                    ' Listed fields that are not columns of the table are skipped.
                    If originalGridDT.Columns.Contains(sSearchField) Then
                        If bUsePartialSearch Then
                            ' "%", "*" and brackets are wrapped in brackets and quotes are doubled, e.g. 50% becomes
                            ' LIKE '%50[%]%'. Field names are wrapped in brackets.
                            CriteriaList.Add("[" & sSearchField & "] LIKE '%" & EscapeLikeValue(Me.txtSearch.Text) & "%'")
                        Else
                            ' Exact match doubles quotes only. For example, O'Neil on Name gives
                            ' [Name] = 'O''Neil'.
                            CriteriaList.Add("[" & sSearchField & "] = '" & Me.txtSearch.Text.Replace("'", "''") & "'")
                        End If
                    End If
                Next
                ' Criteria are ORed, so a row matches if any field matches. For example, "[Name]
                ' LIKE '%ab%' OR [Code] LIKE '%ab%'".
                Dim selectionCriteria As String = String.Join(" OR ", CType(CriteriaList.ToArray(GetType(String)), String()))
                'Return the results into a data table
                Dim FilteredRows() As DataRow = originalGridDT.Select(selectionCriteria)
                'Create a copy of the original table
                Dim filteredDT As DataTable = originalGridDT.Copy()
                'Clear the filterDT rows
                filteredDT.Rows.Clear()
                'Add the filtered rows
                For Each currentRow As DataRow In FilteredRows
                    ' Copy followed by Rows.Clear keeps the original columns, so each imported row
                    ' fits the new table.
                    filteredDT.ImportRow(currentRow)
                Next
                'Assign the filtered table to be passed to the Grid
                externalFormInput_GridDT = filteredDT
                ' A hidden grid with any match, or a single match, accepts straight away: row 0 is
                ' returned and the dialog closes with OK.
                If externalFormInput_GridDT.Rows.Count = 1 OrElse _
                   (Not Me.dgLookup.Visible AndAlso externalFormInput_GridDT.Rows.Count > 0) Then
                    ' Running the Open handler returns row 0 of the filtered table and closes the
                    ' dialog.
                    btnOpen_Click(Nothing, Nothing)
                Else
                    If Me.dgLookup.Visible Then
                        Me.dgLookup.DataSource = externalFormInput_GridDT
                    End If

                    ' No match plays the bad sound and shows the no-result text; any match clears
                    ' the message.
                    If externalFormInput_GridDT.Rows.Count = 0 Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        Me.lblSearchError.Text = externalFormInput_searchNoResult
                    Else
                        Me.lblSearchError.Text = String.Empty
                    End If
                    txtSearch.Focus()
                    ' Selecting the text lets the next typing replace the previous search.
                    txtSearch.SelectAll()
                End If
            Else
                'Reset the original datatable  so that the entire list is displayed.
                externalFormInput_GridDT = originalGridDT
                If Me.dgLookup.Visible Then
                    Me.dgLookup.DataSource = externalFormInput_GridDT
                End If
            End If

        End If
    End Sub
End Class
