''' <summary>
''' Commodity details of an international shipment. OK leaves them in sShippingPackageDetails as
''' weight|description|qty|unit price|total value, the form frmCreateShipment.SetCommodityDetails reads.
''' </summary>
Public Class frmCreateShipmentDetailsINTL
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(TopMenu.Buttons.Close)
    Friend WithEvents txtWeight, txtDescription, txtQty, txtUnitPrice, txtTotalValue As TextBox
    Friend WithEvents cmdOK, cmdCancel As Button

    Public Sub New()
        MyBase.New()
        Me.Text = "Commodity Details"
        Me.ClientSize = New System.Drawing.Size(238, 295)
        ' Running top of the next row: AddField moves it down 35 per field, so after the five
        ' fields it is 10 + 5 × 35 = 185 and the buttons sit at 195.
        Dim y As Integer = 10
        txtWeight = AddField("Weight (Lbs):", "0.0", y)
        txtDescription = AddField("Description:", "", y)
        txtQty = AddField("Quantity:", "1", y)
        txtUnitPrice = AddField("Unit Price (USD):", "0.00", y)
        txtTotalValue = AddField("Total Value (USD):", "0.00", y)
        cmdOK = New Button With {.Text = "OK", .Location = New Point(3, y + 10), .Size = New Size(110, 30)}
        cmdCancel = New Button With {.Text = "Cancel", .Location = New Point(118, y + 10), .Size = New Size(110, 30)}
        Me.Controls.Add(cmdOK)
        Me.Controls.Add(cmdCancel)
        SystemUtil.PreFormatWindow(Me, Me.menTop)
        ' Cleared here, so closing the form any way but a valid OK leaves the string empty rather
        ' than holding details from an earlier shipment.
        modCommonVariables.sShippingPackageDetails = ""
    End Sub

    ''' <summary>
    ''' y is ByRef so each call both places its label and box at y and moves y down for the next
    ''' one.
    ''' </summary>
    Private Function AddField(ByVal Caption As String, ByVal Value As String, ByRef y As Integer) As TextBox
        Me.Controls.Add(New Label With {.Text = Caption, .Location = New Point(3, y + 3), .Size = New Size(110, 20)})
        Dim txt As New TextBox With {.Text = Value, .Location = New Point(118, y), .Size = New Size(110, 23)}
        Me.Controls.Add(txt)
        y += 35
        Return txt
    End Function

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        ' Only the four number fields are checked; the description may be empty.
        If Not (IsNumeric(txtWeight.Text) AndAlso IsNumeric(txtQty.Text) AndAlso IsNumeric(txtUnitPrice.Text) AndAlso IsNumeric(txtTotalValue.Text)) Then
            MsgBox("Error: Weight, quantity and values must be numbers.", MsgBoxStyle.Exclamation)
            Return
        ElseIf CDec(txtWeight.Text) <= 0D Then
            MsgBox("Error: Weight must be Greater Than Zero.", MsgBoxStyle.Exclamation)
            Return
        End If
        ' Fields are stored as typed, not reformatted: a weight entered as 2.50 stays "2.50".
        modCommonVariables.sShippingPackageDetails = String.Join("|", New String() {txtWeight.Text, txtDescription.Text, txtQty.Text, txtUnitPrice.Text, txtTotalValue.Text})
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub frmCreateShipmentDetailsINTL_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SystemUtil.FormatWindow(Me)
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape acts as Cancel: DialogResult Cancel and an empty sShippingPackageDetails.
        cmdCancel_Click(Nothing, Nothing)
    End Sub
End Class
