Public Class frmCreateChildBin
    Implements frmBaseInterface

    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)
    Private oWH As WELMETEC_Warehouse.Warehouse = WS.Warehouse()
    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        ' Whitespace is trimmed first, so a child name of only spaces counts as empty and creates
        ' a pallet.
        txtParentBin.Text = txtParentBin.Text.Trim
        txtChildBin.Text = txtChildBin.Text.Trim

        'Check if the Parent Bin Exists.
        If (Not oWH.WarehouseLocationExists(txtParentBin.Text)) Then
            MsgBox("Parent Bin Does Not Exist. Create Child Bin Aborted.", MsgBoxStyle.Exclamation)
        Else
            'Validate The Label Qty Before Creating The Bin.
            Dim qty As String = txtLabelQty.Text
            If cbPrint.Checked Then

                'If the Label Qty Field is Visible, Need To Validate Present Quantity in field
                If txtLabelQty.Visible Then
                    Dim labelQty As Integer
                    ' IsNumeric alone would accept "2.5", and TryParse requires a whole Int32.
                    ' Zero and negative values still pass this check.
                    If Not (IsNumeric(qty) AndAlso Integer.TryParse(qty, labelQty)) Then
                        PlaySound(BAD_SOUND)
                        MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                        txtLabelQty.Focus()
                        txtLabelQty.SelectAll()
                        ' No bin has been created yet at this point, so leaving here keeps
                        ' the form open with nothing created and no label printed.
                        Exit Sub
                    End If
                End If
            End If

            Dim warehouselocation As DataSet

            'Create Either a Pallet or Child Bin
            If (txtChildBin.Text.Length = 0) Then
                warehouselocation = oWH.CreateWarehousePallet(txtParentBin.Text)
            Else
                warehouselocation = oWH.CreateChildWarehouseLocation(txtChildBin.Text, "", txtParentBin.Text)
            End If

            'Result Validation
            If Not warehouselocation Is Nothing AndAlso warehouselocation.Tables.Count > 0 AndAlso warehouselocation.Tables(0).Rows.Count > 0 Then
                Dim warehouseLocationName As String = warehouselocation.Tables(0).Rows(0).Item("WHName").ToString
                ' The label uses the name returned by the service in WHName, not the typed text.
                sNewChildBinName = warehouseLocationName
            Else
                MsgBox("Bin Creation Failed.", MsgBoxStyle.Exclamation)
                Exit Sub
            End If

            'Print The Bin Label If Checked.
            If cbPrint.Checked Then

                'Send The Print To Printer 
                Dim oPrint As New cPrint(PrinterIP)
                Dim s As String = oPrint.WHLabel(sNewChildBinName) 'Get Label Body

                'If the Label Qty Field is Visible, Includes Qty Parameter, Else Don't
                If txtLabelQty.Visible Then
                    ' Convert.ToInt32 cannot throw here only because the visible-field check above
                    ' has already parsed qty.
                    oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, s, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(qty), "Label QTY")
                Else
                    oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, s, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                End If
            End If
            Me.Close()
        End If
    End Sub

    Private Sub frmCreateChildBin_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)
        'Find out if the hide qty label setting has been set to true
        With txtLabelQty
            ' The setting is matched case-insensitively, and any value other than "true" shows the
            ' field.
            .Visible = (Settings("CREATECHILD_HIDE_QTY_LABELS_FIELD").ToLower <> "true")
            lblLabelQty.Visible = .Visible
        End With

    End Sub

    Public Sub New()
        InitializeComponent()
        PreFormatWindow(Me, menTop)
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        CallFormKeyDown(Me, e)
    End Sub


    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
