''' <summary>
''' Lets the active user mark a work order as verified through the service from WS.WorkOrder. A
''' caller may preset WorkOrderName or WorkOrderID, or the user scans or types the order into
''' txtWorkOrderName. On load a preset order is resolved, its name replaces the text box, and a
''' warning appears if someone already verified it. Submitting, by button or Enter, resolves the ID
''' again, may ask before overwriting an earlier verification, then calls VerifyWorkOrder and
''' reports in lblMessage.
''' </summary>
Public Class frmWorkOrderVerify
    Implements frmBaseInterface

    ''' <summary>
    ''' Optional inputs the caller sets before the form loads; when either is set,
    ''' WorkOrderExternallyProvided is True and the text box is hidden.
    ''' </summary>
    Public WorkOrderName As String
    Public WorkOrderID As Int32?
    Public Enum VerificationIndicator
        Verified
    End Enum

    Private indicator As frmWorkOrderVerify.VerificationIndicator
    ''' <summary>
    ''' Filled in Load from the MainUsername column of dsACTIVE_USER's first row; submit compares it
    ''' with verifiedBy and passes it to VerifyWorkOrder.
    ''' </summary>
    Private username As String

    Public Sub New(ByVal _indicator As VerificationIndicator)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        indicator = _indicator
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Private Sub txtWorkOrderName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWorkOrderName.KeyPress
        If e.KeyChar = vbCr Then
            SubmitWorkOrderVerify()

            ' Marks Enter as consumed so it goes no further; the text is then reselected so the
            ' next scan replaces it.
            e.Handled = True

            With Me.txtWorkOrderName
                .Focus()
                .SelectAll()
            End With

        End If
    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click
        SubmitWorkOrderVerify()
    End Sub

    Private Sub SubmitWorkOrderVerify()
        Dim WorkOrderID As Int32 = -1
        Dim WOIndicators As WELMETEC_WorkOrder.IndicatorInfo
        Dim strWarning As String = ""
        Dim WO_WS As WELMETEC_WorkOrder.work_orders = WS.WorkOrder
        Dim WOName As String

        ' The local WorkOrderID shadows the field: a preset ID is used as is, a preset name is
        ' looked up, otherwise the typed text is looked up.
        If Not String.IsNullOrEmpty(Me.WorkOrderName) OrElse Me.WorkOrderID.HasValue Then
            If Me.WorkOrderID.HasValue Then
                WorkOrderID = Me.WorkOrderID.Value
            Else
                WorkOrderID = WO_WS.WorkOrderID(WorkOrderName)
            End If
        Else
            WorkOrderID = WO_WS.WorkOrderID(Me.txtWorkOrderName.Text)
        End If

        ' Any ID of zero or less is rejected, e.g. an unknown name typed in, and the text is
        ' reselected for another try.
        If WorkOrderID <= 0 Then
            SetError("Invalid Work Order!")
            With txtWorkOrderName
                .Focus()
                .SelectAll()
            End With
            Return
        End If

        WOName = WO_WS.WorkOrderName(WorkOrderID)

        WOIndicators = WO_WS.GetWorkOrderIndicatorInfo(WorkOrderID)

        Dim strPrompt As String = ""
        Select Case indicator

            ' The overwrite prompt appears only when the indicator info has both a verifier and a
            ' date and the order was typed in; for a preset order the lblWarning text set at load
            ' is the only notice.
            Case VerificationIndicator.Verified
                'first make sure they haven't already been verified
                If Not WOIndicators Is Nothing AndAlso Not String.IsNullOrEmpty(WOIndicators.verifiedBy) _
                    AndAlso WOIndicators.verifiedOn.HasValue _
                    AndAlso Not Me.WorkOrderExternallyProvided() Then

                    ' The same user gets a first-person message; otherwise the verifier's display
                    ' name is shown, falling back to the verifiedBy login when that name is empty.
                    If WOIndicators.verifiedBy = username Then
                        strPrompt = "Warning: You have already verified the work order is correct on " & Convert.ToString(WOIndicators.verifiedOn) & ".  Clicking verified now will overwrite your previous verification of accuracy."
                    Else
                        strPrompt &= "Warning: "
                        If String.IsNullOrEmpty(WOIndicators.verifiedByName) Then
                            strPrompt &= WOIndicators.verifiedBy
                        Else
                            strPrompt &= WOIndicators.verifiedByName
                        End If
                        strPrompt &= " has already verified the work order is correct on " & Convert.ToString(WOIndicators.verifiedOn) & ".  Clicking verified now will overwrite his or her previous verification of accuracy."
                    End If

                    ' Any answer other than OK, including closing the box, returns before
                    ' VerifyWorkOrder is called.
                    If MsgBox(strPrompt, MsgBoxStyle.OkCancel) <> MsgBoxResult.Ok Then
                        SetMessage("User aborted action.")
                        Return
                    End If
                End If

                ' Verification is keyed by the name read back from the service, not by the ID.
                WO_WS.VerifyWorkOrder(WOName, username)

                SetSuccess("The work order has been marked as verified.")

        End Select
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    Private Sub fmWorkOrderVerify_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Load
        SystemUtil.FormatWindow(Me)

        Dim strWarning As String = ""
        Dim strTopMessage As String = "Please"
        ' The scan-or-enter instruction is added only when the caller preset neither value.
        If String.IsNullOrEmpty(Me.WorkOrderName) AndAlso Not Me.WorkOrderID.HasValue Then
            strTopMessage &= " scan or enter the WO# and"
        End If
        strTopMessage &= " click the button below to indicate"
        Dim WOIndicators As WELMETEC_WorkOrder.IndicatorInfo = Nothing
        Dim WO_WS As WELMETEC_WorkOrder.work_orders = WS.WorkOrder

        If Not String.IsNullOrEmpty(Me.WorkOrderName) OrElse Me.WorkOrderID.HasValue Then
            If Not Me.WorkOrderID.HasValue Then
                Me.WorkOrderID = WO_WS.WorkOrderID(WorkOrderName)
            End If

            If Me.WorkOrderID <= 0 Then
                MsgBox("Invalid Work Order!")
                Me.Close()
                Return
            End If

            WOIndicators = WO_WS.GetWorkOrderIndicatorInfo(Me.WorkOrderID)
            Dim WOName As String = WO_WS.WorkOrderName(Me.WorkOrderID)

            'update ui
            lblWorkOrderNameValue.Visible = True
            lblWorkOrderNameValue.Text = WOName
            txtWorkOrderName.Visible = False

        End If

        'alter form according to parameter and populate defaults
        username = dsACTIVE_USER.Tables(0).Rows(0).Item("MainUsername")

        Select Case indicator
            Case VerificationIndicator.Verified
                Me.Text = "Verify"
                strTopMessage &= " you have verified the work order is correct."

                ' Unlike the submit path, this warning is built whether or not the order was
                ' preset, and it leaves out the date.
                If Not WOIndicators Is Nothing AndAlso Not String.IsNullOrEmpty(WOIndicators.verifiedBy) _
                   AndAlso WOIndicators.verifiedOn.HasValue Then

                    If WOIndicators.verifiedBy = username Then
                        strWarning = "Warning: You have already verified the work order is correct"
                    Else
                        strWarning &= "Warning: "
                        If String.IsNullOrEmpty(WOIndicators.verifiedByName) Then
                            strWarning &= WOIndicators.verifiedBy
                        Else
                            strWarning &= WOIndicators.verifiedByName
                        End If
                        strWarning &= " has already verified the work order is correct"
                    End If
                End If

                btnSubmit.Text = "Verified"
        End Select

        lblWarning.Text = strWarning
        lblTopMessage.Text = strTopMessage

        ' Focus goes to the button for a preset order, since the text box is hidden then;
        ' otherwise to the text box with its text selected.
        If Me.WorkOrderExternallyProvided Then
            btnSubmit.Focus()
        Else
            txtWorkOrderName.Focus()
            txtWorkOrderName.SelectAll()
        End If
    End Sub

    Private Sub frmVerifyOrder_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Private Function WorkOrderExternallyProvided() As Boolean
        ' False only when the name is empty and no ID is set; e.g. WorkOrderID = 42 with no name
        ' gives True.
        Return Not (String.IsNullOrEmpty(Me.WorkOrderName) AndAlso Not Me.WorkOrderID.HasValue)
    End Function

    Public Sub SetMessage(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Black
    End Sub

    Public Sub SetError(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Red
    End Sub

    Public Sub SetSuccess(ByVal message As String)
        Me.lblMessage.Text = message
        Me.lblMessage.ForeColor = Color.Green
    End Sub

    Public Sub ClearMessage()
        Me.lblMessage.Text = String.Empty
    End Sub
End Class
