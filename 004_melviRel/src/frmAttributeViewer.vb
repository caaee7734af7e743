''' <summary>
''' Shows the attributes of an asset, part or wave in a grid and opens an editor for whichever row
''' the user moves to. The object type comes from the constructor, from the type drop-down, or from
''' WavePick_Load_Values, which fixes it to Wave and hides the lookup controls. cmdLoad_Click turns
''' the typed value into myRecordID and, for assets and waves, myDetailRecordID, then fetches the
''' attribute set into dsAttributes and binds its first table. dgAttributes_CurrentCellChanged reads
''' those same fields to build the editor and reloads the grid after the editor closes, so a load
''' must have filled them before a cell change opens an editor.
''' </summary>
Public Class frmAttributeViewer
    Implements frmBaseInterface

    ''' <summary>
    ''' Close-only menu; its CloseOnly event is handled by menTop_CloseOnly.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Private mySelectedObjectType As AttributeReference.ObjectType
    Private myRecordID As String
    ''' <summary>
    ''' Second key beside myRecordID: the asset ID for assets and the task GUID text for waves.
    ''' While it is empty, loads call GetAttributes2 and the editor gets its shortest constructor.
    ''' </summary>
    Private myDetailRecordID As String = String.Empty
    ''' <summary>
    ''' Task name, set by WavePick_Set_Values and passed to the editor only for waves.
    ''' </summary>
    Private myAlternativeName As String
    Private oPart As WELMETEC_Parts.parts = WS.Parts
    Private oSupport As WELMETEC_Support.support = WS.Support
    ''' <summary>
    ''' Result of the last load; the grid binds to its first table, and the cell-change handler
    ''' reads AttributeID from that same table.
    ''' </summary>
    Private dsAttributes As DataSet

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Default to Asset
        mySelectedObjectType = AttributeReference.ObjectType.Asset

        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub
    Public Sub New(ByVal myObjectType As AttributeReference.ObjectType)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        mySelectedObjectType = myObjectType

        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmAttributeViewer_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        ' Asset mode starts with the type chooser active and the lookup box disabled until a type
        ' is picked; any other type is fixed, so the chooser just displays it and input goes
        ' straight to the text box.
        If mySelectedObjectType = AttributeReference.ObjectType.Asset Then
            ddDataType.Enabled = True
            txtWhat.Enabled = False
        Else
            ddDataType.Text = mySelectedObjectType.ToString
            ddDataType.Enabled = False
            txtWhat.Enabled = True
        End If
    End Sub

    Private Sub cmdLoad_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdLoad.Click
        Cursor.Current = Cursors.WaitCursor

        Try
            ' Waves skip the text lookup because WavePick_Set_Values has already stored the task
            ' GUID in myDetailRecordID.
            If mySelectedObjectType <> AttributeReference.ObjectType.Wave Then

                If txtWhat.Text.Trim.Length = 0 Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    modCommonVariables.MsgBox("Missing value to lookup in the text box. Please enter a value.")
                    Exit Sub
                End If

                Try
                    Select Case mySelectedObjectType
                        Case AttributeReference.ObjectType.Part
                            ' A part lookup sets only myRecordID and leaves myDetailRecordID as it
                            ' was.
                            myRecordID = oPart.PartID(txtWhat.Text).ToString
                        Case AttributeReference.ObjectType.Asset
                            ' An asset lookup takes two steps: serial number to asset ID, then
                            ' asset ID to its part ID, so both keys end up set.
                            myDetailRecordID = oSupport.GetAssetIDBySerialNumber(txtWhat.Text).ToString
                            myRecordID = oPart.PartIDFromAssetID(CInt(myDetailRecordID)).ToString
                        Case Else
                            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                            modCommonVariables.MsgBox(mySelectedObjectType.ToString & " is not supported by the cmdLoad Function.")
                            Exit Sub
                    End Select
                Catch ex As Exception
                    ' Any lookup exception, including CInt failing on the asset ID text, ends the
                    ' load and shows the service's message.
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    modCommonVariables.MsgBox(mySelectedObjectType.ToString & " was not found. Error: " & ex.Message)
                    Exit Sub
                End Try

                ' An empty ID here means the lookup returned nothing usable.
                If String.IsNullOrEmpty(myRecordID) Then
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    modCommonVariables.MsgBox(mySelectedObjectType.ToString & " was not found.")
                    Exit Sub
                End If

                ' Which attribute call runs depends only on whether a detail key is present.
                If String.IsNullOrEmpty(myDetailRecordID) Then
                    dsAttributes = oSupport.GetAttributes2(mySelectedObjectType.ToString, myRecordID)
                Else
                    dsAttributes = oSupport.GetAttributes3(mySelectedObjectType.ToString, myRecordID, myDetailRecordID)
                End If

            End If

            If mySelectedObjectType = AttributeReference.ObjectType.Wave Then
                ' For waves only the task GUID is sent; the record ID goes as an empty string.
                dsAttributes = oSupport.GetAttributes3(mySelectedObjectType.ToString, String.Empty, myDetailRecordID)
            End If

            dgAttributes.DataSource = dsAttributes.Tables(0)

            'In the case of Task, we need to add the name to the attributes because there usually are none.
            If mySelectedObjectType = AttributeReference.ObjectType.Wave Then

                ' The Guid constructor throws if myDetailRecordID is not GUID text; this inner
                ' catch only reports it, so the grid is still styled below.
                Try

                    'Set the primary key on the "Attb Name" column for the next set of looks.
                    Dim TestGuid As New Guid(myDetailRecordID)
                    ' Keying the table on Attb Name lets Rows.Contains test for a named attribute
                    ' before Select fetches that row.
                    Dim myColumn(0) As DataColumn
                    myColumn(0) = dsAttributes.Tables(0).Columns("Attb Name")
                    dsAttributes.Tables(0).PrimaryKey = myColumn

                    If dsAttributes.Tables(0).Rows.Contains("Wave Name") Then
                        Dim myRow() As DataRow = dsAttributes.Tables(0).Select("[Attb Name] = 'Wave Name'")
                        ' These two values come from separate service calls keyed by the task GUID
                        ' and are written into the bound rows, so the grid shows them.
                        myRow(0)("Attb Value") = oSupport.GetTaskNameByGUID(TestGuid)
                    End If

                    If dsAttributes.Tables(0).Rows.Contains("Orders Left In Wave") Then
                        Dim myRow() As DataRow = dsAttributes.Tables(0).Select("[Attb Name] = 'Orders Left In Wave'")
                        myRow(0)("Attb Value") = oSupport.WavePick_GetOrderCount(TestGuid)
                    End If

                Catch ex As Exception
                    modCommonVariables.MsgBox("Issue Grabbing Wave Attributes: " & ex.Message)
                End Try

            End If

            ' A fresh style mapped to the table name replaces earlier styles, and the loop below
            ' sizes the column styles it holds.
            Dim myTableStyle As New DataGridTableStyle
            myTableStyle.MappingName = dsAttributes.Tables(0).TableName
            dgAttributes.TableStyles.Clear() 'remove any old styles
            dgAttributes.TableStyles.Add(myTableStyle)

            For Each c As DataGridColumnStyle In dgAttributes.TableStyles(0).GridColumnStyles
                If c.HeaderText = "Attb Name" Then
                    c.Width = 100
                    c.NullText = ""
                ElseIf c.HeaderText = "Attb Value" Then
                    c.Width = 100
                    c.NullText = ""
                Else
                    ' Width 0 hides every column except name and value, including AttributeID,
                    ' which is still read from the table.
                    c.Width = 0
                End If
            Next
            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
        Catch ex As Exception
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            modCommonVariables.MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub

    Private Sub txtWhat_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWhat.KeyPress
        ' Enter in the lookup box acts as the Load button; Handled keeps the key from reaching the
        ' box.
        If e.KeyChar = ChrW(Keys.Return) Then
            cmdLoad_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    Private Sub ddDataType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles ddDataType.SelectedIndexChanged
        ' Any text other than these two leaves the type unchanged, but the chooser is still
        ' locked, so a type is picked once per form instance.
        Select Case ddDataType.Text.ToLower
            Case "asset"
                mySelectedObjectType = AttributeReference.ObjectType.Asset
                lblWhat.Text = "Scan or Enter SN:"
            Case "part"
                mySelectedObjectType = AttributeReference.ObjectType.Part
                lblWhat.Text = "Scan or Enter PartName:"
        End Select
        ddDataType.Enabled = False
        txtWhat.Enabled = True
    End Sub

    Private Sub dgAttributes_CurrentCellChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles dgAttributes.CurrentCellChanged
        ' The attribute key comes from the hidden AttributeID column of the row at the grid's
        ' current row index.
        Dim myAttributeID As Integer = CType(dsAttributes.Tables(0).Rows(dgAttributes.CurrentRowIndex).Item("AttributeID"), Integer)
        ' The editor constructor depends on which keys are set: the record ID alone, both IDs, or
        ' for waves both IDs plus the task name.
        If String.IsNullOrEmpty(myDetailRecordID) Then
            Dim frmTest As New frmAttributeEditor(txtWhat.Text, mySelectedObjectType, myAttributeID, myRecordID)
            frmTest.ShowDialog()
            frmTest.Dispose()
        Else
            If mySelectedObjectType = AttributeReference.ObjectType.Wave Then
                Dim frmTest As New frmAttributeEditor(txtWhat.Text, mySelectedObjectType, myAttributeID, myRecordID, myDetailRecordID, myAlternativeName)
                frmTest.ShowDialog()
                frmTest.Dispose()
            Else
                Dim frmTest As New frmAttributeEditor(txtWhat.Text, mySelectedObjectType, myAttributeID, myRecordID, myDetailRecordID)
                frmTest.ShowDialog()
                frmTest.Dispose()
            End If
        End If
        ' The handler is detached during the reload because rebinding the grid can move the
        ' current cell, which would otherwise reopen the editor from inside this handler.
        RemoveHandler dgAttributes.CurrentCellChanged, AddressOf dgAttributes_CurrentCellChanged
        cmdLoad_Click(Nothing, Nothing)
        AddHandler dgAttributes.CurrentCellChanged, AddressOf dgAttributes_CurrentCellChanged
    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.Close()
    End Sub

    Private Sub ClearForm()
        ' Both keys are reset so the next load starts only from the text box.
        myRecordID = String.Empty
        myDetailRecordID = String.Empty
        dsAttributes = Nothing
        dgAttributes.DataSource = Nothing
        dgAttributes.TableStyles.Clear()
        txtWhat.Text = ""
        txtWhat.Focus()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' When the shared flag is set, Escape clears the lookup state before closing; otherwise it
        ' acts like the Close button.
        If SystemUtil.DONE_ON_ESCAPE = True Then
            ClearForm()
            Me.Close()
        Else
            menTop_CloseOnly()
        End If
    End Sub

    ''' <summary>
    ''' State must be set before the load runs, since cmdLoad_Click reads the wave type and
    ''' myDetailRecordID rather than the text box.
    ''' </summary>
    Public Sub WavePick_Load_Values(ByVal TaskGuid As Guid, ByVal TaskName As String)

        WavePick_Set_Values(TaskGuid, TaskName)
        WavePick_Adjust_Interface()
        cmdLoad_Click(Nothing, Nothing)

    End Sub
    Private Sub WavePick_Adjust_Interface()

        ' The lookup controls are hidden and the grid moved up and enlarged into the space they
        ' used.
        cmdLoad.Hide()
        txtWhat.Hide()
        lblWhat.Hide()
        ddDataType.Hide()
        Label2.Hide()

        Dim myPoint As New Point
        myPoint.X = 6
        myPoint.Y = 26
        dgAttributes.Location = myPoint
        dgAttributes.Height = 269

    End Sub
    Private Sub WavePick_Set_Values(ByVal TaskGuid As Guid, ByVal TaskName As String)

        ddDataType.Items.Clear()
        ' Wave becomes the only entry in the chooser, and the GUID text in txtWhat is what the
        ' editor later receives as its first argument.
        ddDataType.Items.Add(AttributeReference.ObjectType.Wave)
        mySelectedObjectType = AttributeReference.ObjectType.Wave
        txtWhat.Text = TaskGuid.ToString
        myDetailRecordID = TaskGuid.ToString
        myAlternativeName = TaskName

    End Sub

End Class
