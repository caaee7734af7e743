' Event handlers for part of the work order form: changing the status, capturing a verified
' signature, opening a map search for the location, scrolling the custom-fields panel and moving
' between custom fields with Enter. iCurrentWorkOrderStatusID holds the last saved status, with -1
' meaning none. The status button and the status dropdown handler both read it to restore the
' selection and to enable or disable the button. The custom info must save before any status
' update is sent. MoveOnFocus only changes ScrollInfo.Value, and the ValueChanged handler then
' moves pnlCustoms by the change, using iPreviousScrollValue.
Imports melviRel.modCommonVariables

Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    'save this so when we set the status only save the work order info if needed
    Private Sub btnSetStatus_Click(sender As Object, e As EventArgs) Handles btnSetStatus.Click
        ' The custom info is saved before the status changes, and a failed save stops the change.
        ' The dropdown then goes back to the stored status, or to no selection when the stored
        ' value is -1.
        If Not Me.SaveCustomInfo(False) Then
            MsgBox("This Work Order cannot be closed. Please provide the proper information on the Info tab.", MsgBoxStyle.Exclamation)
            If iCurrentWorkOrderStatusID = -1 Then
                ddStatus.SelectedItem = Nothing
            Else
                ddStatus.SelectedValue = iCurrentWorkOrderStatusID
            End If
            Exit Sub
        End If

        ' The close confirmation only runs when the chosen status counts as closed. An exception
        ' here is shown and then execution falls through to the status update below.
        Try
            'check if closing the Work Order
            If oWorkOrder.StatusIsClosed(ddStatus.SelectedValue) Then

                Dim answer = MsgBox("This will close the Work Order. Are You Sure?", MsgBoxStyle.OkCancel Or MsgBoxStyle.Question)
                ' Cancel puts the dropdown back the same way as a failed save, so nothing is sent.
                If answer = MsgBoxResult.Cancel Then
                    If iCurrentWorkOrderStatusID = -1 Then
                        ddStatus.SelectedItem = Nothing
                    Else
                        ddStatus.SelectedValue = iCurrentWorkOrderStatusID
                    End If
                    Exit Sub
                End If

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

        Try
            ' UpdateStatus reports failure through its returned text: Nothing or an empty string
            ' means success, anything else is shown to the user.
            Dim sError As String = oWorkOrder.UpdateStatus(WorkOrderID, ddStatus.SelectedValue)
            If Not sError Is Nothing AndAlso sError.Length > 0 Then
                MsgBox("Error Saving Process Notes. " & sError)
            Else
                ' Recording the new status here makes the dropdown handler treat it as current, so
                ' the button stays disabled until a different status is picked.
                iCurrentWorkOrderStatusID = ddStatus.SelectedValue
                btnSetStatus.Enabled = False
                SystemUtil.PlaySound(GOOD_SOUND)
                MsgBox("Status Updated.")

            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try

    End Sub

    Private Sub ddStatus_SelectedIndexChanged(sender As Object, e As EventArgs) Handles ddStatus.SelectedIndexChanged
        ' The button is enabled only while the selection differs from the last saved status.
        ' Picking the saved status again disables it.
        If ddStatus.SelectedValue IsNot Nothing AndAlso ddStatus.SelectedValue <> iCurrentWorkOrderStatusID Then
            btnSetStatus.Enabled = True
        ElseIf ddStatus.SelectedValue = iCurrentWorkOrderStatusID Then
            btnSetStatus.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Runs up to three verification attempts before capturing a signature. Each attempt can check
    ''' the client name, then the location name, then show the signature pad and a prompt for the
    ''' signer's name. Cancelling any prompt ends the loop without the failure message.
    ''' </summary>
    Private Sub btnSignature_Click(sender As Object, e As EventArgs) Handles btnSignature.Click
        'get the settings

        Dim bClientCheck As Boolean = Settings("WORK_ORDER_SIGNATURE_VERIFY_CLIENT").ToLower = "true"
        ' Both settings are lowercased and compared with "true", so any other value turns that
        ' check off.
        Dim bLocationCheck As Boolean = Settings("WORK_ORDER_SIGNATURE_VERIFY_LOCATION").ToLower = "true"
        'see if client verify is on
        Dim i As Integer = 1

        ' bDone ends the loop early. It is set when a verification prompt is cancelled or once the
        ' signature step has been reached.
        Dim bDone As Boolean = False
        ' i runs 1, 2, 3 inside the loop, which gives three attempts before i reaches 4.
        While i < 4 And Not bDone

            Dim bClientOK As Boolean = False
            Dim bLocationOK As Boolean = False

            If bClientCheck Then
                Dim frm As New frmDynamicInput("Verify Client", "Enter Client Name", True, frmDynamicInput.InputMode.GenericText, String.Empty, Nothing)
                If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                    Dim sVerifyClientName As String = frm.DynamicInputValue
                    'get the client name for this location
                    Dim DataSet As DataSet = oWorkOrder.RetrieveWorkOrderData(Me.WorkOrderName)
                    Dim oClient As WELMETEC_Client.client_location = WS.Client()
                    ' The expected client is looked up from the LocationID in the first row of the
                    ' first table of the work order data.
                    Dim sClientName As String = oClient.ClientName(oClient.GetClientIDByLocationID(Convert.ToInt32(DataSet.Tables(0).Rows(0)("LocationID"))))
                    ' The comparison ignores case, so "north yard" matches "NORTH YARD". A client
                    ' mismatch shows no message; the loop simply starts the next attempt.
                    If sVerifyClientName.ToLower = sClientName.ToLower Then
                        'can exit since ok
                        bClientOK = True
                    Else
                        bClientOK = False
                    End If
                    frm.Dispose()
                Else
                    bDone = True
                    frm.Dispose()
                End If
            Else
                ' With the client check off, every attempt passes straight on to the location
                ' step.
                bClientOK = True
            End If

            If bClientOK Then

                'verify the location, if the option is selected
                If bLocationCheck Then
                    Dim frm As New frmDynamicInput("Verify Location", "Enter Location Name", True, frmDynamicInput.InputMode.GenericText, String.Empty, Nothing)
                    If frm.ShowDialog() = Windows.Forms.DialogResult.OK Then
                        Dim sVerifyLocationName As String = frm.DynamicInputValue
                        'get the location name for this location
                        Dim DataSet As DataSet = oWorkOrder.RetrieveWorkOrderData(Me.WorkOrderName)
                        ' The expected location is the LocationName column of the same first row.
                        Dim sLocationName As String = Convert.ToString(DataSet.Tables(0).Rows(0)("LocationName"))
                        If sVerifyLocationName.ToLower = sLocationName.ToLower Then
                            'can exit since ok
                            bLocationOK = True
                        Else
                            bLocationOK = False
                        End If
                        frm.Dispose()
                    Else
                        bDone = True
                        frm.Dispose()
                    End If
                Else
                    ' With the location check off, a passed or skipped client step goes straight
                    ' to the signature.
                    bLocationOK = True
                End If

                'record the signature
                If bLocationOK Then

                    Dim frmSig As New frmWorkOrderConfirm

                    If frmSig.ShowDialog = Windows.Forms.DialogResult.OK Then
                        'get the bytes and save the record
                        Dim bytes As Byte() = frmSig.bytes
                        frmSig.Dispose()

                        Dim frmName As New frmDynamicInput("Signature Name", "Enter Name", False, frmDynamicInput.InputMode.GenericText, String.Empty, Nothing)
                        If frmName.ShowDialog = Windows.Forms.DialogResult.OK Then
                            Dim sName As String = frmName.DynamicInputValue
                            frmName.Dispose()
                            ' SetSignature2 returns False on failure, and only that case is
                            ' reported. The signature and name are saved only if both dialogs
                            ' return OK.
                            If Not oWorkOrder.SetSignature2(WorkOrderID, bytes, sName) Then
                                MsgBox("Error Saving Signature.")
                            End If
                        Else
                            frmName.Dispose()
                        End If
                    Else
                        frmSig.Dispose()
                    End If
                    ' Reaching the signature step always ends the loop, whether the signature was
                    ' saved, cancelled or failed.
                    bDone = True
                Else
                    MsgBox("Incorrect location!")
                End If
            End If


            ' Every attempt is counted here, including those that end with bDone set.
            i = i + 1
        End While

        ' i is 4 with bDone still False only when all three attempts failed verification. A
        ' signature reached on the third attempt also leaves i at 4, but bDone is True, so no
        ' message is shown. With both checks off, the first attempt always reaches the signature
        ' step.
        If i = 4 And Not bDone Then
            ' The message names whichever checks are enabled: both together, or each one
            ' separately.
            If bClientCheck AndAlso bLocationCheck = True Then
                MsgBox("You failed to provide a correct client or location too many times")
            Else
                If bClientCheck = True Then MsgBox("You failed to provide a correct client too many times")
                If bLocationCheck = True Then MsgBox("You failed to provide a correct location too many times")
            End If
        End If


    End Sub

    Private Sub btnPrint_Click(sender As Object, e As EventArgs) Handles btnPrint.Click
        MsgBox("Printed", MsgBoxStyle.Information)
    End Sub

    Private Sub Label5_Click(sender As Object, e As EventArgs) Handles lblLocationName.Click
        ' The label text is added to the map search address as it stands. Process.Start then hands
        ' the address to the shell, which opens it in the default browser.
        Dim sURL As String = "http://maps.google.com/maps?q="


        sURL = sURL & lblLocationName.Text
        Process.Start(sURL, String.Empty)
    End Sub

    Private Sub ScrollInfo_ValueChanged(sender As Object, e As EventArgs) Handles ScrollInfo.ValueChanged
        ' The panel moves opposite to the scroll change. For example, going from 0 to 40 raises
        ' pnlCustoms by 40, and going back to 10 lowers it by 30. iPreviousScrollValue must always
        ' hold the last value for this difference to be correct.
        Dim intDifference As Integer = ScrollInfo.Value - iPreviousScrollValue
        iPreviousScrollValue = ScrollInfo.Value
        With pnlCustoms
            .Top = .Top - intDifference
        End With
    End Sub

    Private Sub btnSaveInfo_Click(sender As Object, e As EventArgs) Handles btnSaveInfo.Click
        ' Unlike the status button, this passes True to SaveCustomInfo and ignores its result.
        Me.SaveCustomInfo(True)
    End Sub

    ''' <summary>
    ''' Scrolls just enough to show the span from top to bottom inside the visible height of
    ''' tpCustom. A span above the current offset scrolls up to its top. A span ending below the
    ''' view scrolls so its bottom lines up: with a height of 300, a value of 0 and a bottom of 450,
    ''' the value becomes 150. Setting Value raises ValueChanged, which moves the panel, and the
    ''' value must stay within the scroll bar's Minimum and Maximum.
    ''' </summary>
    Private Sub MoveOnFocus(top As Integer, bottom As Integer)
        If top < ScrollInfo.Value Then
            ScrollInfo.Value = top
        ElseIf bottom - tpCustom.Height > ScrollInfo.Value Then
            ScrollInfo.Value = bottom - tpCustom.Height
        End If
    End Sub


    Private Sub txtCustom1_GotFocus(sender As Object, e As EventArgs) Handles txtCustom1.GotFocus
        ' The label's Top is used so that the field's caption scrolls into view along with the
        ' box.
        MoveOnFocus(lblCustom1.Top, txtCustom1.Bottom)

    End Sub

    Private Sub txtCustom1_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCustom1.KeyPress
        ' Enter moves to the next field. Setting Handled stops the key from being processed any
        ' further by the text box.
        If e.KeyChar = Chr(Keys.Enter) Then
            advancefocus()
            e.Handled = True
        End If

    End Sub


    ''' <summary>
    ''' Focus goes to the first visible box after txtCustom1: txtCustom2 through txtCustom20 in
    ''' order, then txtCustomNumber1 through txtCustomNumber4. If none is visible, focus goes to the
    ''' save button. Hidden fields are skipped, and SelectAll lets typing replace the current value.
    ''' </summary>
    Private Sub advancefocus()
        If txtCustom2.Visible = True Then
            txtCustom2.Focus()
            txtCustom2.SelectAll()
        ElseIf txtCustom3.Visible = True Then
            txtCustom3.Focus()
            txtCustom3.SelectAll()
        ElseIf txtCustom4.Visible = True Then
            txtCustom4.Focus()
            txtCustom4.SelectAll()
        ElseIf txtCustom5.Visible = True Then
            txtCustom5.Focus()
            txtCustom5.SelectAll()
        ElseIf txtCustom6.Visible = True Then
            txtCustom6.Focus()
            txtCustom6.SelectAll()
        ElseIf txtCustom7.Visible = True Then
            txtCustom7.Focus()
            txtCustom7.SelectAll()
        ElseIf txtCustom8.Visible = True Then
            txtCustom8.Focus()
            txtCustom8.SelectAll()
        ElseIf txtCustom9.Visible = True Then
            txtCustom9.Focus()
            txtCustom9.SelectAll()
        ElseIf txtCustom10.Visible = True Then
            txtCustom10.Focus()
            txtCustom10.SelectAll()
        ElseIf txtCustom11.Visible = True Then
            txtCustom11.Focus()
            txtCustom11.SelectAll()
        ElseIf txtCustom12.Visible = True Then
            txtCustom12.Focus()
            txtCustom12.SelectAll()
        ElseIf txtCustom13.Visible = True Then
            txtCustom13.Focus()
            txtCustom13.SelectAll()
        ElseIf txtCustom14.Visible = True Then
            txtCustom14.Focus()
            txtCustom14.SelectAll()
        ElseIf txtCustom15.Visible = True Then
            txtCustom15.Focus()
            txtCustom15.SelectAll()
        ElseIf txtCustom16.Visible = True Then
            txtCustom16.Focus()
            txtCustom16.SelectAll()

        ElseIf txtCustom17.Visible = True Then
            txtCustom17.Focus()
            txtCustom17.SelectAll()
        ElseIf txtCustom18.Visible = True Then
            txtCustom18.Focus()
            txtCustom18.SelectAll()
        ElseIf txtCustom19.Visible = True Then
            txtCustom19.Focus()
            txtCustom19.SelectAll()
        ElseIf txtCustom20.Visible = True Then
            txtCustom20.Focus()
            txtCustom20.SelectAll()
        ElseIf txtCustomNumber1.Visible = True Then
            txtCustomNumber1.Focus()
            txtCustomNumber1.SelectAll()
        ElseIf txtCustomNumber2.Visible = True Then
            txtCustomNumber2.Focus()
            txtCustomNumber2.SelectAll()
        ElseIf txtCustomNumber3.Visible = True Then
            txtCustomNumber3.Focus()
            txtCustomNumber3.SelectAll()
        ElseIf txtCustomNumber4.Visible = True Then
            txtCustomNumber4.Focus()
            txtCustomNumber4.SelectAll()

        Else
            ' With no visible field left, Enter lands on the save button.
            btnSaveInfo.Focus()

        End If
    End Sub

    Private Sub txtCustom2_GotFocus(sender As Object, e As EventArgs) Handles txtCustom2.GotFocus
        MoveOnFocus(lblCustom2.Top, txtCustom2.Bottom)

    End Sub

    ''' <summary>
    ''' This is the same chain as advancefocus, started one field later at txtCustom3. An order
    ''' change has to be made in each copy.
    ''' </summary>
    Private Sub txtCustom2_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCustom2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtCustom3.Visible = True Then
                txtCustom3.Focus()
                txtCustom3.SelectAll()
            ElseIf txtCustom4.Visible = True Then
                txtCustom4.Focus()
                txtCustom4.SelectAll()
            ElseIf txtCustom5.Visible = True Then
                txtCustom5.Focus()
                txtCustom5.SelectAll()
            ElseIf txtCustom6.Visible = True Then
                txtCustom6.Focus()
                txtCustom6.SelectAll()
            ElseIf txtCustom7.Visible = True Then
                txtCustom7.Focus()
                txtCustom7.SelectAll()
            ElseIf txtCustom8.Visible = True Then
                txtCustom8.Focus()
                txtCustom8.SelectAll()
            ElseIf txtCustom9.Visible = True Then
                txtCustom9.Focus()
                txtCustom9.SelectAll()
            ElseIf txtCustom10.Visible = True Then
                txtCustom10.Focus()
                txtCustom10.SelectAll()
            ElseIf txtCustom11.Visible = True Then
                txtCustom11.Focus()
                txtCustom11.SelectAll()
            ElseIf txtCustom12.Visible = True Then
                txtCustom12.Focus()
                txtCustom12.SelectAll()
            ElseIf txtCustom13.Visible = True Then
                txtCustom13.Focus()
                txtCustom13.SelectAll()
            ElseIf txtCustom14.Visible = True Then
                txtCustom14.Focus()
                txtCustom14.SelectAll()
            ElseIf txtCustom15.Visible = True Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible = True Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()

            ElseIf txtCustom17.Visible = True Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible = True Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible = True Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible = True Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible = True Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible = True Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible = True Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible = True Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()

            Else
                btnSaveInfo.Focus()

            End If
            ' The key is marked handled whichever target receives focus.
            e.Handled = True
        End If


    End Sub

    Private Sub txtCustom3_GotFocus(sender As Object, e As EventArgs) Handles txtCustom3.GotFocus
        MoveOnFocus(lblCustom3.Top, txtCustom3.Bottom)
    End Sub

    ''' <summary>
    ''' The same chain again, starting at txtCustom4.
    ''' </summary>
    Private Sub txtCustom3_KeyPress(sender As Object, e As KeyPressEventArgs) Handles txtCustom3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            If txtCustom4.Visible = True Then
                txtCustom4.Focus()
                txtCustom4.SelectAll()
            ElseIf txtCustom5.Visible = True Then
                txtCustom5.Focus()
                txtCustom5.SelectAll()
            ElseIf txtCustom6.Visible = True Then
                txtCustom6.Focus()
                txtCustom6.SelectAll()
            ElseIf txtCustom7.Visible = True Then
                txtCustom7.Focus()
                txtCustom7.SelectAll()
            ElseIf txtCustom8.Visible = True Then
                txtCustom8.Focus()
                txtCustom8.SelectAll()
            ElseIf txtCustom9.Visible = True Then
                txtCustom9.Focus()
                txtCustom9.SelectAll()
            ElseIf txtCustom10.Visible = True Then
                txtCustom10.Focus()
                txtCustom10.SelectAll()
            ElseIf txtCustom11.Visible = True Then
                txtCustom11.Focus()
                txtCustom11.SelectAll()
            ElseIf txtCustom12.Visible = True Then
                txtCustom12.Focus()
                txtCustom12.SelectAll()
            ElseIf txtCustom13.Visible = True Then
                txtCustom13.Focus()
                txtCustom13.SelectAll()
            ElseIf txtCustom14.Visible = True Then
                txtCustom14.Focus()
                txtCustom14.SelectAll()
            ElseIf txtCustom15.Visible = True Then
                txtCustom15.Focus()
                txtCustom15.SelectAll()
            ElseIf txtCustom16.Visible = True Then
                txtCustom16.Focus()
                txtCustom16.SelectAll()

            ElseIf txtCustom17.Visible = True Then
                txtCustom17.Focus()
                txtCustom17.SelectAll()
            ElseIf txtCustom18.Visible = True Then
                txtCustom18.Focus()
                txtCustom18.SelectAll()
            ElseIf txtCustom19.Visible = True Then
                txtCustom19.Focus()
                txtCustom19.SelectAll()
            ElseIf txtCustom20.Visible = True Then
                txtCustom20.Focus()
                txtCustom20.SelectAll()
            ElseIf txtCustomNumber1.Visible = True Then
                txtCustomNumber1.Focus()
                txtCustomNumber1.SelectAll()
            ElseIf txtCustomNumber2.Visible = True Then
                txtCustomNumber2.Focus()
                txtCustomNumber2.SelectAll()
            ElseIf txtCustomNumber3.Visible = True Then
                txtCustomNumber3.Focus()
                txtCustomNumber3.SelectAll()
            ElseIf txtCustomNumber4.Visible = True Then
                txtCustomNumber4.Focus()
                txtCustomNumber4.SelectAll()

            Else
                btnSaveInfo.Focus()

            End If
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The same scroll-into-view rule applies to the fourth field, from its label's top to the
    ''' box's bottom.
    ''' </summary>
    Private Sub txtCustom4_GotFocus(sender As Object, e As EventArgs) Handles txtCustom4.GotFocus
        MoveOnFocus(lblCustom4.Top, txtCustom4.Bottom)
    End Sub

End Class
