''' <summary>
''' Lets the user give a reason and a quantity for each part whose expected and found counts differ,
''' then sends those rows to the transactions web service. LoadDocument must run before the form
''' loads. It builds one DiscrepancyRow per discrepant data row, places each row's controls in
''' pnlRows 49 pixels apart, and preselects any reason already stored for the document. Rows report
''' edits, focus and next-row moves back through events, which the form uses to set bChangeMade and
''' to scroll. Scrolling moves every row's controls by whole row heights according to
''' VScrollBar1.Value, and Save asks each row to submit itself.
''' </summary>
Public Class frmDiscrepancy2
    Implements frmBaseInterface

    ''' <summary>
    ''' The top menu offers only Close and Save-and-Close; their events are handled in the Form
    ''' Level Menu region.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.SaveAndClose})

    Private DocumentID As Integer
    Private createdBy As String
    ''' <summary>
    ''' Holds the DiscrepancyRow objects in screen order. Each row is built with the list count as
    ''' its index, so its place in the list matches the index that sets its y position and that
    ''' travels with its focus and next-row events.
    ''' </summary>
    Private alDiscrepancyRows As ArrayList
    ''' <summary>
    ''' Replaced by the support service's reason codes in LoadDocument; table 0 supplies the Reason
    ''' column that each row's combo lists.
    ''' </summary>
    Private dsCodes As New DataSet
    ''' <summary>
    ''' Set by any row's Changed event or by adding a part. It decides whether closing prompts and
    ''' whether Save-and-Close sends anything.
    ''' </summary>
    Private bChangeMade As Boolean = False
    ''' <summary>
    ''' When False, rows get an empty description, which hides their info button.
    ''' </summary>
    Private bShowDesc As Boolean = False

    'Define Objects For Web Service
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions()
    Private oSupport As WELMETEC_Support.support = WS.Support()

    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        PreFormatWindow(Me, menTop)
    End Sub

#Region "Properties"

#End Region

#Region "Form Level Functions"
    Private Sub frmDiscrepancy2_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Me.KeyPreview = True
        FormatWindow(Me)
        ' Relies on LoadDocument having returned True, which guarantees at least one row; without
        ' it there is no row 0.
        Dim dr As DiscrepancyRow = alDiscrepancyRows(0)
        dr.cmbReason.Focus()

        'If there are no parts left to add, hide this control
        If Me.cmbPart.Items.Count < 1 Then
            cmbPart.Visible = False
            btnAddPart.Visible = False
        End If
    End Sub

    Private Sub Save()
        ' Each row submits on its own. A row whose save fails shows a message, and the loop
        ' carries on with the next row.
        For Each dr As DiscrepancyRow In alDiscrepancyRows
            dr.SaveRow(oTransaction)
        Next
    End Sub
#End Region

#Region "AddDiscrepancyRow"
    Private Function AddDiscrepancyRow(ByVal DocumentID As Integer, ByVal PartID As Integer, ByVal PartName As String, ByVal PartDesc As String, ByVal Discrepancy As Integer, ByRef dtReasons As DataTable, ByVal Index As Integer, ByVal pnl As Control, ByVal dsCurrentDiscrepancies As DataSet) As DiscrepancyRow
        ' -1 marks a row with no document detail record, as for parts added through btnAddPart.
        Dim dr As New DiscrepancyRow(DocumentID, -1, createdBy, PartID, PartName, PartDesc, Discrepancy, dtReasons, Index, pnl, dsCurrentDiscrepancies)
        AddHandler dr.Changed, AddressOf DiscrepancyRow_Changed
        AddHandler dr.NextControl, AddressOf DiscrepancyRow_NextControl
        AddHandler dr.GotFocus, AddressOf DiscrepancyRow_GotFocus
        alDiscrepancyRows.Add(dr)

        ' Recomputes the scroll range for the new count and repositions all rows, which also
        ' resets the view to the top.
        ResizeScrollBar()
    End Function

    Private Function AddDiscrepancyRow(ByVal DocumentID As Integer, ByVal dr As DataRow, ByVal dcPart As DataColumn, ByVal dcExpected As DataColumn, ByVal dcFound As DataColumn, ByVal dcPartID As DataColumn, ByVal pnl As Control, ByVal index As Integer, ByVal dtReasons As DataTable) As DiscrepancyRow
        Dim dr2 As DiscrepancyRow
        Dim sDesc As String = ""
        ' PartDescription is read only when descriptions are enabled, so the column need exist
        ' only then.
        If bShowDesc Then
            sDesc = dr("PartDescription")
        End If
        ' Passing Nothing for the detail column gives the row a DocumentDetailID of -1, and with
        ' no existing discrepancies no reason is preselected.
        dr2 = New DiscrepancyRow(DocumentID, Nothing, createdBy, dr, dcPart, sDesc, dcExpected, dcFound, dcPartID, pnlRows, alDiscrepancyRows.Count, dsCodes.Tables(0), Nothing)
        AddHandler dr2.Changed, AddressOf DiscrepancyRow_Changed
        AddHandler dr2.NextControl, AddressOf DiscrepancyRow_NextControl
        AddHandler dr2.GotFocus, AddressOf DiscrepancyRow_GotFocus
        alDiscrepancyRows.Add(dr2)

        ResizeScrollBar()
    End Function
#End Region

#Region "Load Document - Loads Only Discrepant parts in datatable"
    Public Function LoadDocument(ByVal DocumentID As Integer, ByVal DocumentDetailID As DataColumn, ByVal CreatedBy As String, ByVal DocNumber As String, ByVal dt As DataTable, ByVal dcPart As DataColumn, ByVal dcExpected As DataColumn, ByVal dcFound As DataColumn, ByVal dcPartID As DataColumn, Optional ByVal bShowDesc As Boolean = False) As Boolean
        Me.bShowDesc = bShowDesc
        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.WaitCursor

        Dim iCurrentDiscrepancy As Double
        ' Set True as soon as any row is discrepant; it stays False only when every row balances.
        Dim bNothingToLoad As Boolean = False
        ' The initial capacity is 1.5 times the source row count, e.g. 4 rows give 6; the list
        ' still grows beyond it.
        alDiscrepancyRows = New ArrayList(dt.Rows.Count * 1.5)

        'Check to see if there are any discrepancies
        For Each dr As DataRow In dt.Rows
            ' The discrepancy is expected minus found, e.g. expected 10 and found 7 give 3.
            ' Fractions count, so 5 and 4.5 give 0.5 and the row is kept.
            iCurrentDiscrepancy = Double.Parse(dr(dcExpected.ColumnName)) - Double.Parse(dr(dcFound.ColumnName))
            If iCurrentDiscrepancy <> 0 Then
                bNothingToLoad = True
                Exit For
            End If
        Next

        'If no dicrepancy found, exit
        If bNothingToLoad = False Then
            ' With no discrepancy the form closes itself and returns False before any document
            ' field, reason code or row is set.
            Cursor.Current = Cursors.Default
            Me.Close()
            Return False
        End If

        'Set current document/transaction data
        Me.DocumentID = DocumentID
        Me.createdBy = CreatedBy
        Me.lblDocument.Text = DocNumber.ToUpper

        'Get Reason codes from database
        dsCodes = oSupport.ReasonCodes()

        ' Fetched once and shared by every row, so each row can preselect the reason already saved
        ' for its DocumentDetailID.
        Dim ds As DataSet = oTransaction.GetDiscrepancyByDocID(DocumentID)

        'Create and load a new row control for each discrepancy found in the array
        For Each dr As DataRow In dt.Rows
            ' Uses the same test as the first pass, so only discrepant rows get controls; rows
            ' that balance are skipped.
            iCurrentDiscrepancy = Double.Parse(dr(dcExpected.ColumnName)) - Double.Parse(dr(dcFound.ColumnName))
            If iCurrentDiscrepancy <> 0 Then
                Dim sDesc As String = ""
                If bShowDesc Then
                    sDesc = dr("PartDescription")
                End If
                Dim dr2 As DiscrepancyRow = New DiscrepancyRow(DocumentID, DocumentDetailID, CreatedBy, dr, dcPart, sDesc, dcExpected, dcFound, dcPartID, pnlRows, _
                                    alDiscrepancyRows.Count, dsCodes.Tables(0), ds)
                AddHandler dr2.Changed, AddressOf DiscrepancyRow_Changed
                AddHandler dr2.NextControl, AddressOf DiscrepancyRow_NextControl
                AddHandler dr2.GotFocus, AddressOf DiscrepancyRow_GotFocus
                alDiscrepancyRows.Add(dr2)
            End If
        Next

        ResizeScrollBar()

        System.Windows.Forms.Cursor.Current = System.Windows.Forms.Cursors.Default
        Return True

    End Function
#End Region

#Region "Add Part to Document"
    Private Sub btnAddPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddPart.Click
        Dim Desc As String = ""
        ' A hand-added part starts with quantity 1 and no description, so its info button is
        ' hidden. Its index is the current count, which places it below the last row.
        AddDiscrepancyRow(DocumentID, cmbPart.SelectedValue, cmbPart.Text, Desc, 1, dsCodes.Tables(0), alDiscrepancyRows.Count, pnlRows, Nothing)
        bChangeMade = True
    End Sub
#End Region

#Region "UpdateRowPositions"
    Private Sub ResizeScrollBar()

        'Check to see if we have too many rows, then resize the scroll bar
        If alDiscrepancyRows.Count * 49 > pnlRows.Height Then
            Me.VScrollBar1.Visible = True
            VScrollBar1.Minimum = 0

            'I dislike small change, but when i set it to 1 its the most natural feel
            Dim iMax As Integer = (alDiscrepancyRows.Count * 49) - IIf(alDiscrepancyRows.Count > 5, 98, 0)
            iMax = iMax / 49
            iMax += 1
            VScrollBar1.SmallChange = 1
            ' LargeChange is the number of whole rows the panel shows, capped at iMax. A 200-pixel
            ' panel gives 200 / 49 ≈ 4.08, stored as 4, which is below 6.
            If pnlRows.Height / 49 > iMax Then
                VScrollBar1.LargeChange = iMax
            Else
                VScrollBar1.LargeChange = pnlRows.Height / 49
            End If

            ' In the 7-row example Maximum becomes 7, so DiscrepancyRow_GotFocus can set Value up
            ' to 6.
            VScrollBar1.Maximum = iMax + 1
            VScrollBar1.Value = 0
        Else
            Me.VScrollBar1.Visible = False
        End If

        UpdateRowPositions()
    End Sub
    Private Sub UpdateRowPositions()
        'Update all rows location on the document screen.  This will make the scroll effect
        Cursor.Current = Cursors.WaitCursor
        ' The offset is in rows, not pixels, and stays 0 while the bar is hidden.
        Dim offset As Integer = 0
        If VScrollBar1.Visible AndAlso VScrollBar1.Value <> 0 Then
            offset = VScrollBar1.Value
        End If

        ' Hiding the panel while every row moves, then showing it again, draws the result once
        ' instead of after each control change.
        pnlRows.Visible = False
        For Each dr As DiscrepancyRow In alDiscrepancyRows
            ' A negative offset pulls rows up. With Value 2, row 3 moves to 3*49 - 2*49 = 49, the
            ' second slot.
            dr.VerticalMove(-offset)
        Next
        pnlRows.Visible = True
        Cursor.Current = Cursors.Default
    End Sub

#End Region

#Region "Discrepancy Row Events"
    Private Sub DiscrepancyRow_Changed()
        bChangeMade = True
    End Sub

    Private Sub DiscrepancyRow_NextControl(ByVal index As Integer)
        ' An index past the last row, as raised from the last row's combo, is ignored.
        If index > alDiscrepancyRows.Count - 1 Then
            Return
        End If

        Dim dr As DiscrepancyRow = alDiscrepancyRows(index)
        ' The row's Focus raises GotFocus first, so the panel scrolls to that row before its
        ' quantity box takes focus.
        dr.Focus()
    End Sub

    Private Sub DiscrepancyRow_GotFocus(ByVal index As Integer)
        If VScrollBar1.Visible Then
            ' Scrolls so the focused row sits at the top, clamped to Maximum - 1. With Maximum 7,
            ' row 3 gives Value 3 and row 9 gives 6, while row 6 leaves the value unchanged. A
            ' changed Value repositions the rows through VScrollBar1_ValueChanged.
            If index > (VScrollBar1.Maximum - 1) Then
                VScrollBar1.Value = (VScrollBar1.Maximum - 1)
            ElseIf index < (VScrollBar1.Maximum - 1) Then
                VScrollBar1.Value = index
            End If
        End If
    End Sub
#End Region

#Region "Form Level Menu"
    Private Sub menTop_Close() Handles menTop.CloseOnly
        ' Prompts only when something changed, and a No answer drops the edits. This routine does
        ' not close the form itself; FormEscape closes it after this returns.
        If bChangeMade Then
            If MsgBox(" Changes have been made." & ControlChars.CrLf & "Do you wish to save?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
                Save()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Saves without asking. Nothing is sent when nothing was changed.
    ''' </summary>
    Private Sub menTop_SaveAndClose() Handles menTop.SaveAndClose
        If bChangeMade Then
            Save()
        End If
        Me.Close()
    End Sub

    Private Sub VScrollBar1_ValueChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles VScrollBar1.ValueChanged
        ' Every change of Value, including those set by DiscrepancyRow_GotFocus and
        ' ResizeScrollBar, re-places all rows.
        UpdateRowPositions()
    End Sub
    Private Sub pnlRows_Paint(ByVal sender As Object, ByVal e As System.Windows.Forms.PaintEventArgs) Handles pnlRows.Paint
        Using pen As New Pen(Color.Black)
        ' Draws a two-pixel line just above each row boundary after the first, at y 46-47, 95-96
        ' and so on. The positions are fixed because scrolling shifts rows by whole 49-pixel
        ' steps, so the boundaries keep the same y.
        For i As Integer = 1 To alDiscrepancyRows.Count - 1
            e.Graphics.DrawLine(pen, 0, 49 * i - 3, Me.pnlRows.Width, 49 * i - 3)
            e.Graphics.DrawLine(pen, 0, 49 * i - 2, Me.pnlRows.Width, 49 * i - 2)
        Next
        End Using
    End Sub

#End Region

    ''' <summary>
    ''' Builds and places the five controls for one part inside a panel passed in by the form, and
    ''' reports edits, focus and next-row moves through events carrying its index. The index fixes
    ''' the row's base y as index * 49.
    ''' </summary>
    Public Class DiscrepancyRow
        ''' <summary>
        ''' Also the pitch the form uses for scrolling and separator lines.
        ''' </summary>
        Public Const Height As Integer = 49
        Public Const Width As Integer = 208
        Const _InfoOffsetX As Integer = 0
        Const _InfoOffsetY As Integer = 0
        Const _PartOffsetX As Integer = 10
        Const _PartOffsetY As Integer = 0
        Const _DescOffsetX As Integer = 10
        ''' <summary>
        ''' The description label starts one pixel higher and is 26 tall, so when shown it reaches y
        ''' 25, past the reason combo's 24. btnInfo_Click moves the combo down 2 pixels while the
        ''' description shows.
        ''' </summary>
        Const _DescOffsetY As Integer = -1
        Const _QTYOffsetX As Integer = 160
        Const _QTYOffsetY As Integer = 0
        Const _ReasonOffsetX As Integer = 0
        Const _ReasonOffsetY As Integer = 24
        Const _InfoWidth As Integer = 10
        Const _InfoHeight As Integer = 22
        Const _PartWidth As Integer = 150
        Const _PartHeight As Integer = 22
        Const _DescWidth As Integer = 150
        Const _DescHeight As Integer = 26
        Const _QTYWidth As Integer = 48
        Const _QTYHeight As Integer = 22
        Const _ReasonWidth As Integer = 208
        Const _ReasonHeight As Integer = 22

        Private DocumentID, DocumentDetailID As Integer
        Private createdBy As String
        Private PartID As Integer

        Public WithEvents nudQty As New TextBox
        Public WithEvents btnInfo As New Button
        Public WithEvents lblPart As New Label
        Public WithEvents lblDesc As New Label
        Public WithEvents cmbReason As New ComboBox
        ''' <summary>
        ''' Assigned only in the constructor; every later position and event uses this value.
        ''' </summary>
        Dim iIndex As Integer
        Public Event Changed()
        Public Event NextControl(ByVal Index As Integer)
        Public Event GotFocus(ByVal Index As Integer)

        Public Sub New(ByVal DocumentID As Integer, ByVal dcDocumentDetailID As DataColumn, ByVal createdBy As String, ByVal dr As DataRow, ByVal dcPart As DataColumn, ByVal sDesc As String, ByVal dcExpected As DataColumn, ByVal dcFound As DataColumn, ByVal dcPartID As DataColumn, ByVal pnl As Control, ByVal index As Integer, ByRef dtReasons As DataTable, ByVal dsCurrentDiscrepancies As DataSet)
            ' Pulls values from the data row: the detail ID from its column, or -1 when no column
            ' is given, and the discrepancy as expected minus found.
            Me.New(DocumentID, If(dcDocumentDetailID IsNot Nothing, dr(dcDocumentDetailID.ColumnName), -1), _
                   createdBy, dr(dcPartID.ColumnName), CStr(dr(dcPart.ColumnName)), sDesc, _
                   Double.Parse(dr(dcExpected.ColumnName)) - Double.Parse(dr(dcFound.ColumnName)), dtReasons, index, pnl, dsCurrentDiscrepancies)
        End Sub

        Public Sub New(ByVal DocumentID As Integer, ByVal DocumentDetailID As Integer, ByVal createdBy As String, ByVal PartID As Integer, ByVal PartName As String, ByVal PartDesc As String, ByVal Discrepancy As Double, ByRef dtReasons As DataTable, ByVal Index As Integer, ByVal pnl As Control, ByVal dsCurrentDiscrepancies As DataSet)
            iIndex = Index
            Me.DocumentID = DocumentID
            Me.PartID = PartID
            Me.DocumentDetailID = DocumentDetailID
            Me.createdBy = createdBy

            lblDesc.Font = New System.Drawing.Font("Tahoma", 8, FontStyle.Regular)

            ' An empty description shows placeholder text and hides and disables the info button.
            If PartDesc.Length = 0 Then
                lblDesc.Text = "<description not availible>"
                btnInfo.Visible = False
                btnInfo.Enabled = False
            Else
                lblDesc.Text = PartDesc
            End If

            lblPart.Text = PartName

            btnInfo.Text = "i"

            'Load Reason Codes Into Combo Box
            For Each drReason As DataRow In dtReasons.Rows
                ' Reason items come from the Reason column in table order; SaveRow gives index 0 a
                ' special meaning.
                cmbReason.Items.Add(drReason("Reason"))
            Next

            'Set default selected value
            cmbReason.SelectedIndex = 0

            'Search If there IS A existing REASON
            If Not dsCurrentDiscrepancies Is Nothing AndAlso dsCurrentDiscrepancies.Tables.Count > 0 Then
                'Sample Rows
                Dim drs() As DataRow = dsCurrentDiscrepancies.Tables(0).Select("DocumentDetailID=" & DocumentDetailID)
                ' Only the first match is used. Its Description is looked up among the combo items
                ' by exact text, and IndexOf gives -1 when that text is not a loaded reason.
                If drs.Length > 0 Then
                    Dim sReason As String = CStr(drs(0)("Description"))
                    cmbReason.Text = sReason.ToString
                    cmbReason.SelectedIndex = cmbReason.Items.IndexOf(sReason)

                End If
            End If
            ' For example, expected 10 and found 7 show "3".
            nudQty.Text = Discrepancy.ToString

            'Set control size
            btnInfo.Size = New Size(_InfoWidth, _InfoHeight)
            ' Each control's y is Index * 49 plus its offset: row 2 puts btnInfo at 98 and
            ' cmbReason at 122.
            btnInfo.Location = New System.Drawing.Point(_InfoOffsetX, (Index * DiscrepancyRow.Height) + _InfoOffsetY)

            lblPart.Size = New Size(_PartWidth, _PartHeight)
            lblPart.Location = New System.Drawing.Point(_PartOffsetX, (Index * DiscrepancyRow.Height) + _PartOffsetY)

            lblDesc.Size = New Size(_DescWidth, _DescHeight)
            lblDesc.Location = New System.Drawing.Point(_DescOffsetX, (Index * DiscrepancyRow.Height) + _DescOffsetY)

            nudQty.Size = New Size(_QTYWidth, 22)
            nudQty.Location = New System.Drawing.Point(_QTYOffsetX, (Index * DiscrepancyRow.Height) + _QTYOffsetY)

            cmbReason.Size = New Size(208, 22)
            cmbReason.Location = New System.Drawing.Point(_ReasonOffsetX, (Index * DiscrepancyRow.Height) + _ReasonOffsetY)

            'Add Row To Screen
            pnl.Controls.Add(btnInfo)
            pnl.Controls.Add(lblPart)
            pnl.Controls.Add(lblDesc)
            pnl.Controls.Add(nudQty)
            pnl.Controls.Add(cmbReason)

            ' The description starts hidden behind the part name; btnInfo_Click swaps the two.
            lblDesc.Visible = False
            lblDesc.SendToBack()
        End Sub

        Public Sub SaveRow(ByVal oTransaction As WELMETEC_Transactions.transactions)

            'Get Reason Code
            Dim Reason As String
            Reason = cmbReason.Text

            ' When the first reason is selected and the USE_FIRST_DISCREPANCY setting is not
            ' "true" (in any case), the reason is sent empty, so the first code stands for no
            ' reason.
            If cmbReason.SelectedIndex = 0 AndAlso Settings("USE_FIRST_DISCREPANCY").ToLower <> "true" Then
                Reason = ""
            End If

            'Submit data to the web service
            Try
                ' The quantity text is parsed here. Non-numeric text throws, the catch shows a
                ' message, and this row is not saved.
                oTransaction.SaveDiscrepancy2(DocumentID, PartID, Convert.ToDouble(nudQty.Text), Reason, createdBy, DocumentDetailID)
            Catch ex As Exception
                MsgBox("Could Not Save Discrepancy" & ControlChars.CrLf & Err.Number & "=" & Err.Description)
            End Try

        End Sub

        Public Sub VerticalMove(ByVal offset As Integer)
            ' Must run before btnInfo moves. It keeps the combo's current distance below btnInfo
            ' (24, or 26 while the description shows) and re-bases it on the new btnInfo top. For
            ' example, index 1 with offset -1 puts btnInfo at 0 and the combo at 24.
            cmbReason.Top = cmbReason.Top - btnInfo.Top + ((iIndex * DiscrepancyRow.Height) + _InfoOffsetY) + (offset * DiscrepancyRow.Height)
            btnInfo.Top = ((iIndex * DiscrepancyRow.Height) + _InfoOffsetY) + (offset * DiscrepancyRow.Height)
            nudQty.Top = ((iIndex * DiscrepancyRow.Height) + _QTYOffsetY) + (offset * DiscrepancyRow.Height)
            lblPart.Top = ((iIndex * DiscrepancyRow.Height) + _PartOffsetY) + (offset * DiscrepancyRow.Height)
            lblDesc.Top = ((iIndex * DiscrepancyRow.Height) + _DescOffsetY) + (offset * DiscrepancyRow.Height)
        End Sub

#Region "Combo Box Controls"
        Private Sub cmbReason_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReason.SelectedValueChanged
            ' A reason or quantity change marks the form changed. The selection made in New
            ' happens before the form attaches its handler.
            RaiseEvent Changed()
        End Sub

        Private Sub nudQty_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQty.TextChanged
            RaiseEvent Changed()
        End Sub
#End Region

#Region "Scroll Event When Down Arrow Is Pushed"
        Public Function Focus() As Boolean
            ' The form's handler scrolls this row into view before the quantity box takes focus.
            RaiseEvent GotFocus(iIndex)
            Return nudQty.Focus
        End Function
        Private Sub cmbReason_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbReason.GotFocus
            RaiseEvent GotFocus(iIndex)
        End Sub

        Private Sub nudQty_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles nudQty.GotFocus
            RaiseEvent GotFocus(iIndex)
        End Sub
#End Region

#Region "Key Movement For Selection"
        Private Sub nudQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles nudQty.KeyPress
            ' Enter (character 13) in the quantity box moves focus to this row's reason combo.
            If e.KeyChar = Chr(13) Then
                cmbReason.Focus()
            End If
        End Sub
        Private Sub cmbReason_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason.KeyPress
            ' Every key press in the combo, not only Enter, asks the form to focus the next row's
            ' quantity box; on the last row the form ignores it.
            RaiseEvent NextControl(iIndex + 1)
        End Sub
#End Region

#Region "ToolTip control on button click"
        Private Sub btnInfo_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnInfo.Click
            If lblPart.Visible Then
                lblPart.Visible = False
                lblPart.SendToBack()
                lblDesc.Visible = True
                lblDesc.BringToFront()
                ' Moves the combo 2 pixels down, clear of the taller description label; the other
                ' branch moves it back.
                cmbReason.Top = cmbReason.Top + 2

                If lblDesc.Text = "<description not availible>" Then
                    System.Threading.Thread.Sleep(2000)
                    lblDesc.Visible = False
                    lblDesc.SendToBack()
                    lblPart.Visible = True
                    lblPart.BringToFront()
                    cmbReason.Top = cmbReason.Top - 2
                End If

            Else
                lblDesc.Visible = False
                lblDesc.SendToBack()
                lblPart.Visible = True
                lblPart.BringToFront()
                cmbReason.Top = cmbReason.Top - 2
            End If
        End Sub
#End Region

    End Class

#Region "Key Up Event"
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level key presses arrive here before the focused control handles them, because Load
        ' sets KeyPreview.
        CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Offers to save pending changes before the form closes.
        menTop_Close()
        Me.Close()
    End Sub
#End Region

End Class
