''' <summary>
''' Form for moving a child bin under a different parent bin. On load it settles which location to
''' work in: the active user's LocationID is used first, and if that is missing the user picks a
''' client and then a location. This only happens when INVENTORY_REQUIRE_LOCATION is "true". Enter
''' in the child field moves to the parent field, and Enter in the parent field runs Save, the same
''' as the button. Save checks both bins through oWH and then moves the child, using location-scoped
''' or unscoped calls to match the same setting. The result is shown in lblStatus and played as a
''' sound.
''' </summary>
Public Class frmChildBinMove
    Implements melviRel.frmBaseInterface
    ''' <summary>
    ''' Created once per form instance from WS.Warehouse(). Every lookup and move in Save goes
    ''' through this one object.
    ''' </summary>
    Dim oWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()
	''' <summary>
	''' Stays 0 unless Load sets it, so a cancelled selection leaves 0. That 0 is still passed to
	''' the location-scoped calls in Save.
	''' </summary>
	Dim ClientLocationID As Integer
    Public Sub New()
        MyBase.New()
        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub
    Private Sub frmChildBinMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        ' Compared in lower case, so "True" and "TRUE" also turn on location mode. Any other value
        ' skips location handling entirely.
        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
			'Location
			If modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value Then
				ClientLocationID = Convert.ToInt32(modCommonVariables.dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
			End If
			' A null LocationID leaves the field at 0, which falls into this prompt along with any
			' non-positive value.
			If ClientLocationID <= 0 Then
				' Two chained dialogs: the chosen client's ID is handed to the location dialog as
				' ClientID. This limits the locations offered to that client. If either dialog is
				' cancelled, the form still opens with ClientLocationID at 0.
				Dim frmClient As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
				frmClient.ShowDialog()
				If frmClient.DialogResult = Windows.Forms.DialogResult.OK Then
					Dim frmDepot As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
					frmDepot.ClientID = Convert.ToInt32(frmClient.DynamicInputValue)
					frmDepot.ShowDialog()
					If frmDepot.DialogResult = Windows.Forms.DialogResult.OK Then
						ClientLocationID = Convert.ToInt32(frmDepot.DynamicInputValue)
					End If
					frmDepot.Dispose()
				End If
				frmClient.Dispose()
			End If
        End If
        ' Runs whether or not a location was chosen.
        SystemUtil.FormatWindow(Me)
    End Sub
    Private Sub txtChildBinName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtChildBinName.KeyPress
        ' Enter is consumed here, so it only advances focus and is not passed on as a keystroke.
        If e.KeyChar = ChrW(Keys.Enter) Then
            txtNewParentBin.Focus()
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub txtNewParentBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtNewParentBin.KeyPress
        ' Enter in the parent field submits, so the two fields can be filled and saved without the
        ' mouse.
        If e.KeyChar = ChrW(Keys.Enter) Then
            Save()
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        Save()
    End Sub
    Private Sub Save()
        Dim strOldParent As String = ""
        Try
        ' The trimmed text is written back to the box. This way the lookup, the move call and the
        ' success message all use the same value.
        txtChildBinName.Text = txtChildBinName.Text.Trim
        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            strOldParent = oWH.GetChildWarehouseLocationParentBinAtLocation(txtChildBinName.Text, ClientLocationID)
        Else
            strOldParent = oWH.GetChildWarehouseLocationParentBin(txtChildBinName.Text)
        End If
        ' "-1" is the not-found answer from the parent-bin lookup. Any other string means the
        ' child exists and currently has a parent. strOldParent is used only for this check.
        If strOldParent = "-1" Then
            lblStatus.ForeColor = LabelColor.RED
            lblStatus.Text = "Child Bin Not found."
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            txtChildBinName.Focus()
            txtChildBinName.SelectAll()
            Exit Sub
        End If
        txtNewParentBin.Text = txtNewParentBin.Text.Trim
        If modCommonVariables.Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            ' The new parent must exist at ClientLocationID, not merely somewhere in the
            ' warehouse.
            If oWH.WarehouseLocationInLocationExists(txtNewParentBin.Text, ClientLocationID) = False Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "Parent Bin Not found."
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                txtNewParentBin.Focus()
                txtNewParentBin.SelectAll()
            Else
                ' A bin that already has a parent cannot become a parent. This keeps nesting to a
                ' single level: anything but "-1" rejects the move.
                If oWH.GetChildWarehouseLocationParentBinAtLocation(txtNewParentBin.Text, ClientLocationID) <> "-1" Then
                    'Then it is a child bin already
                    lblStatus.ForeColor = LabelColor.RED
                    lblStatus.Text = "Parent Bin is a Child Bin."
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    txtNewParentBin.Focus()
                    txtNewParentBin.SelectAll()
                Else
                    Dim oDataSet As DataSet
                    Try
                        oDataSet = oWH.MoveChildWarehouseLocationAtLocation(txtChildBinName.Text, txtNewParentBin.Text, ClientLocationID)
                        ' Success needs at least one row in the first table. Nothing, no tables or
                        ' an empty table all fall to the "may have failed" branch.
                        If oDataSet IsNot Nothing AndAlso oDataSet.Tables.Count > 0 AndAlso oDataSet.Tables(0).Rows.Count > 0 Then
                            lblStatus.Text = txtChildBinName.Text & " Moved To " & txtNewParentBin.Text
                            lblStatus.ForeColor = LabelColor.GREEN
                            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
                            ' Both fields are cleared only on success, ready for the next move. On
                            ' any failure they keep their text so the user can correct it and
                            ' retry.
                            txtChildBinName.Text = ""
                            txtNewParentBin.Text = ""
                            txtChildBinName.Focus()
                        Else
                            lblStatus.ForeColor = LabelColor.RED
                            lblStatus.Text = "Move may have failed."
                            modCommonVariables.MsgBox("The move may have failed for reasons unknown. Please Verify Move and report this issue.")
                        End If
                    Catch ex As Exception
                        lblStatus.ForeColor = LabelColor.RED
                        lblStatus.Text = ex.Message
                        modCommonVariables.MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End If
        Else
            ' Unscoped branch. It runs the same checks in the same order as the location branch,
            ' but without ClientLocationID.
            If oWH.WarehouseLocationExists(txtNewParentBin.Text) = False Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "Parent Bin Not found."
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                txtNewParentBin.Focus()
                txtNewParentBin.SelectAll()
            Else
                If oWH.GetChildWarehouseLocationParentBin(txtNewParentBin.Text) <> "-1" Then
                    'Then it is a child bin already
                    lblStatus.ForeColor = LabelColor.RED
                    lblStatus.Text = "Parent Bin is a Child Bin."
                    SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                    txtNewParentBin.Focus()
                    txtNewParentBin.SelectAll()
                Else
                    Dim oDataSet As DataSet
                    Try
                        oDataSet = oWH.MoveChildWarehouseLocation(txtChildBinName.Text, txtNewParentBin.Text)
                        If oDataSet IsNot Nothing AndAlso oDataSet.Tables.Count > 0 AndAlso oDataSet.Tables(0).Rows.Count > 0 Then
                            lblStatus.Text = txtChildBinName.Text & " Moved To " & txtNewParentBin.Text
                            lblStatus.ForeColor = LabelColor.GREEN
                            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
                            txtChildBinName.Text = ""
                            txtNewParentBin.Text = ""
                            txtChildBinName.Focus()
                        Else
                            lblStatus.ForeColor = LabelColor.RED
                            lblStatus.Text = "Move may have failed."
                            modCommonVariables.MsgBox("The move may have failed for reasons unknown. Please Verify Move and report this issue.")
                        End If
                    Catch ex As Exception
                        lblStatus.ForeColor = LabelColor.RED
                        lblStatus.Text = ex.Message
                        modCommonVariables.MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation)
                    End Try
                End If
            End If
        End If
        Catch ex As Exception
            ' Catches failures from the Settings lookup, the child lookup or the parent checks.
            ' The status label and a message box then show the exception text.
            lblStatus.ForeColor = LabelColor.RED
            lblStatus.Text = ex.Message
            modCommonVariables.MsgBox("Error: " & ex.Message, MsgBoxStyle.Exclamation)
        End Try
	End Sub
    Protected Sub frm_KeyPress( _
            ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles Me.KeyPress
        ' Every key press on the form is forwarded to the shared key handler.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    ''' <summary>
    ''' Implements the base interface's escape action by closing the form.
    ''' </summary>
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
