''' <summary>
''' Lets the user find a kit request either by part or by start date, lists the matches in one of
''' two grids, and hands the chosen request back to the form that opened it. Both searches get a
''' DataSet from the transactions object in WS, set up the grid's columns from its first table and
''' then bind that table. On load the part combo is filled from the parts-with-kits list and can
''' also get cross-reference entries. Opening a request copies the current row's first two cells
''' into the parent's request-number and kit-part labels, calls its LoadRequest(True) and then
''' closes this form.
''' </summary>
Public Class frmLookupKitRequests
    Implements frmBaseInterface


    ''' <summary>
    ''' The opener from the constructor; the open handlers check that its type name ends in
    ''' frmBuildKits before casting it, so any other opener only sees this form close.
    ''' </summary>
    Private fParent As Form

#Region "Custom Code"
    Public Sub New(ByRef frmParent As Form)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Runs after InitializeComponent so that the controls and the menTop menu exist before
        ' they are formatted.
        SystemUtil.PreFormatWindow(Me, menTop)


        'Add any initialization after the InitializeComponent() call
        fParent = frmParent

    End Sub
#End Region

    Private Sub cmbPN_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPN.KeyPress
        ' ChrW(13) is Enter, so pressing Enter in the part combo runs the same search as the
        ' button.
        If e.KeyChar = ChrW(13) Then
            LoadDataGrid()
        End If
    End Sub

    Private Sub btnSearch_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch.Click
        LoadDataGrid()
    End Sub

    Private Sub LoadDataGrid()
        Cursor.Current = Cursors.WaitCursor

        Dim ds As DataSet
        Dim Transactions As WELMETEC_Transactions.transactions = WS.Transactions
        ' CInt on SelectedValue gives the PartID, because the combo's ValueMember is PartID.
        ds = Transactions.KitRequestLookup(CInt(cmbPN.SelectedValue))
        ' The columns are set up from the table before the table is bound as the grid's data
        ' source.
        SystemUtil.AutoDataGridColumns(Me.dgRequests, ds.Tables(0))
        dgRequests.DataSource = ds.Tables(0)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub txtOpen_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles txtOpen.Click

        ' An empty grid has no current row to read, so the user hears a sound and sees a message,
        ' and the form stays open.
        If dgRequests.VisibleRowCount = 0 Then
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            MsgBox("Nothing Selected")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        If fParent.GetType().ToString.EndsWith("frmBuildKits") Then
            With CType(fParent, frmBuildKits)
                ' Column 0 is taken as the request number and column 1 as the kit part number;
                ' LoadRequest runs only after both labels are set.
                .lblReqNum.Text = CStr(dgRequests.Item(dgRequests.CurrentRowIndex, 0))
                .lblKitPN.Text = CStr(dgRequests.Item(dgRequests.CurrentRowIndex, 1))
                .LoadRequest(True)
            End With
        End If

        Cursor.Current = Cursors.Default

        ' The form closes whether or not the parent was a frmBuildKits.
        Me.Close()
    End Sub

    Private Sub frmLookupKitRequests_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor

        SystemUtil.FormatWindow(Me)

        Dim Parts As WELMETEC_Parts.parts = WS.Parts
        Dim ds As DataSet = Parts.PartsWithKitsList
        cmbPN.DisplayMember = "PartName"
        cmbPN.ValueMember = "PartID"
        cmbPN.DataSource = ds.Tables(0)

        ' Cross-references are added only if the setting reads "true" in any case and the table
        ' has all three XRef columns; otherwise the combo lists part names only.
        If Settings.Item("LOAD_PART_XREF").ToLower = "true" Then
            If ds.Tables(0).Columns.Contains("XRef1") AndAlso ds.Tables(0).Columns.Contains("XRef2") AndAlso ds.Tables(0).Columns.Contains("XRef3") Then
                cmbPN.UseXrefs = True

                'Put the xref for every part into the combo.
                For Each row As DataRow In ds.Tables(0).Rows
                    For i As Integer = 1 To (row.Table.Columns.Count - 1)

                        ' Null and empty cells are skipped, and each non-empty cross-reference is
                        ' added under the row's PartName.
                        If Not row("XRef1") Is System.DBNull.Value AndAlso row("XRef1").ToString <> "" Then
                            cmbPN.AddXref(row("PartName"), row("XRef1"))
                        End If

                        If Not row("XRef2") Is System.DBNull.Value AndAlso row("XRef2").ToString <> "" Then
                            cmbPN.AddXref(row("PartName"), row("XRef2"))
                        End If

                        If Not row("XRef3") Is System.DBNull.Value AndAlso row("XRef3").ToString <> "" Then
                            cmbPN.AddXref(row("PartName"), row("XRef3"))
                        End If
                    Next
                Next
            End If
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape closes the form without changing the parent.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    Private Sub btnSearch2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSearch2.Click
        LoadDateDataGrid()
    End Sub

    Private Sub btnLast1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast1.Click
        ' These buttons only move the start date, and the search still waits for btnSearch2 or
        ' Enter; Today has no time part, so Last 7 sets midnight seven days back.
        dtpStartDate.Value = Today.AddDays(-1)
    End Sub

    Private Sub btnLast7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast7.Click
        dtpStartDate.Value = Today.AddDays(-7)
    End Sub

    Private Sub btnLast30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast30.Click
        dtpStartDate.Value = Today.AddDays(-30)
    End Sub

    Public Sub LoadDateDataGrid()
        Cursor.Current = Cursors.WaitCursor

        Dim ds As DataSet
        Dim Transactions As WELMETEC_Transactions.transactions = WS.Transactions
        ' The picker's full value, including any time of day, is passed to KitRequestByDate.
        ds = Transactions.KitRequestByDate(dtpStartDate.Value)
        SystemUtil.AutoDataGridColumns(Me.dgByDate, ds.Tables(0))
        dgByDate.DataSource = ds.Tables(0)

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub dtpStartDate_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles dtpStartDate.KeyPress
        If e.KeyChar = ChrW(13) Then
            LoadDateDataGrid()
        End If
    End Sub

    Private Sub btnOpenRequest2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenRequest2.Click
        ' Same open path as the part tab, but it reads from the date grid.
        If dgByDate.VisibleRowCount = 0 Then
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            MsgBox("Nothing Selected")
            Exit Sub
        End If

        Cursor.Current = Cursors.WaitCursor

        If fParent.GetType().ToString.EndsWith("frmBuildKits") Then
            With CType(fParent, frmBuildKits)
                .lblReqNum.Text = CStr(dgByDate.Item(dgByDate.CurrentRowIndex, 0))
                .lblKitPN.Text = CStr(dgByDate.Item(dgByDate.CurrentRowIndex, 1))
                .LoadRequest(True)
            End With
        End If

        Cursor.Current = Cursors.Default

        Me.Close()
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        If sender.GetType() Is GetType(TabControl) Then
            Dim tc As TabControl = CType(sender, TabControl)
            ' When the tab at index 1 is selected, focus moves to the part combo so the user can
            ' start typing right away.
            If tc.SelectedIndex = 1 Then
                cmbPN.Focus()
            End If
        End If
    End Sub
End Class
