''' <summary>
''' A form that asks the integration service to move the contents of one warehouse bin to another,
''' given both bin names. When the INVENTORY_REQUIRE_LOCATION setting is "true", loading the form
''' fixes ClientLocationID. It comes from the active user's row, or from a client dialog followed by
''' a location dialog. Save later uses that ID both for the bin checks and for the move. Pressing
''' Enter in the source box moves focus to the destination box, and pressing Enter there or clicking
''' Save runs Save. Save reports failures in red on lblStatus and clears both boxes after a success.
''' </summary>
Public Class frmMassBinMove : Implements frmBaseInterface

    'Declarations 
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)
    Private oWH As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private oIntegation As WELMETEC_Integration.integration = WS.Integration
    ''' <summary>
    ''' Stays 0 unless a location is read or chosen on load, so cancelling either dialog leaves 0
    ''' for Save to use.
    ''' </summary>
    Private ClientLocationID As Int32

    'Initialization and Load
    Public Sub New()
        MyBase.New()
        Me.InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub
    Private Sub frmMassBinMove_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            ' The DBNull check comes before Convert, which would fail on a null. A stored value of
            ' 0 or less still leads to the prompt below.
            If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is System.DBNull.Value Then ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            If ClientLocationID <= 0 Then
                Dim FormValue As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                FormValue.ShowDialog()
                If FormValue.DialogResult = Windows.Forms.DialogResult.OK Then
                    Dim FormValueLocation As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    ' The location dialog is limited to the client just chosen, and it only opens
                    ' when the client dialog returned OK.
                    FormValueLocation.ClientID = Convert.ToInt32(FormValue.DynamicInputValue)
                    FormValueLocation.ShowDialog()
                    If FormValueLocation.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(FormValueLocation.DynamicInputValue)
                    End If
                    FormValueLocation.Dispose()
                End If
                FormValue.Dispose()
            End If
        End If
        ' Compared case-insensitively, so "True" also keeps the button visible, and any other
        ' value hides it.
        If Settings("ALLOW_CHILD_BIN_CREATE").ToLower <> "true" Then btnNewBin.Visible = False
    End Sub

    Private Sub txtFromBinName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFromBinName.KeyPress
        ' Chr(13) is Enter. Marking it handled stops the character being processed as text input.
        If e.KeyChar = Chr(13) Then
            Me.txtToBinName.Focus()
            e.Handled = True
        Else
            e.Handled = False
        End If
    End Sub

    Private Sub txtToBinName_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtToBinName.KeyPress
        If e.KeyChar = Chr(13) Then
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
        ' The trimmed names are written back, so the checks, the move call and the success message
        ' all use the same strings.
        txtToBinName.Text = txtToBinName.Text.Trim
        txtFromBinName.Text = txtFromBinName.Text.Trim
        If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            ' The source is checked before the destination. On failure, focus and selection return
            ' to the failing box so the next entry replaces it.
            If Not oWH.WarehouseLocationInLocationExists(txtFromBinName.Text, ClientLocationID) Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "From Bin Not found."
                PlaySound(BAD_SOUND)
                txtFromBinName.Focus()
                txtFromBinName.SelectAll()
                Exit Sub
            End If
            If Not oWH.WarehouseLocationInLocationExists(txtToBinName.Text, ClientLocationID) Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "To Bin Not found."
                PlaySound(BAD_SOUND)
                txtToBinName.Focus()
                txtToBinName.SelectAll()
                Exit Sub
            End If
        Else
            If Not oWH.WarehouseLocationExists(txtFromBinName.Text) Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "From Bin Not found."
                PlaySound(BAD_SOUND)
                txtFromBinName.Focus()
                txtFromBinName.SelectAll()
                Exit Sub
            End If
            If Not oWH.WarehouseLocationExists(txtToBinName.Text) Then
                lblStatus.ForeColor = LabelColor.RED
                lblStatus.Text = "To Bin Not found."
                PlaySound(BAD_SOUND)
                txtToBinName.Focus()
                txtToBinName.SelectAll()
                Exit Sub
            End If
        End If
        ' The name from the active user's first row is sent with the move.
        Dim sUserName As String = dsACTIVE_USER.Tables(0).Rows(0)("username")
        Try
            Dim sErrMsg As String = ""
            If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                sErrMsg = oIntegation.ItemMassBinMoveAtLocation2(txtFromBinName.Text, txtToBinName.Text, ClientLocationID, sUserName)
            Else
                sErrMsg = oIntegation.ItemMassBinMove2(txtFromBinName.Text, txtToBinName.Text, sUserName)
            End If

            ' An empty or Nothing result means success, and any other text is shown as the error.
            If Not String.IsNullOrEmpty(sErrMsg) Then
                lblStatus.Text = sErrMsg
                lblStatus.ForeColor = LabelColor.RED
                MsgBox("Error: " & sErrMsg, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
            Else
                lblStatus.Text = "Parts From " & txtFromBinName.Text & " Moved To " & txtToBinName.Text
                lblStatus.ForeColor = LabelColor.GREEN
                PlaySound(GOOD_SOUND)
                ' Clearing both boxes and refocusing the source readies the form for the next
                ' pair.
                txtFromBinName.Text = ""
                txtToBinName.Text = ""
                txtFromBinName.Focus()
            End If
        Catch ex As Exception
            ' Exceptions are reported like returned errors, and the entered names are left in
            ' place for a retry.
            lblStatus.Text = ex.Message
            lblStatus.ForeColor = LabelColor.RED
            MsgBox("Error: " & ex.Message, MsgBoxStyle.OkOnly + MsgBoxStyle.Exclamation)
        End Try
    End Sub

    Private Sub btnNewBin_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNewBin.Click
        'Add a new child bin to the corresponding parent bin.
        Dim FormValueLocation As New frmCreateChildBin
        FormValueLocation.ShowDialog()
        FormValueLocation.Dispose()
        ' The child-bin dialog hands back its result through the shared sNewChildBinName.
        ' Resetting it stops a later cancelled dialog from reusing an old name.
        If sNewChildBinName.Length > 0 Then
            txtToBinName.Text = sNewChildBinName
            sNewChildBinName = ""
        End If
    End Sub
    
    'Form Navigation 
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form-level key presses go to the shared CallFormKeyDown handler.
        CallFormKeyDown(Me, e)
    End Sub
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

End Class
