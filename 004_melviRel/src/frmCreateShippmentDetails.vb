''' <summary>
''' Collects a package's weight, optional length, width and height, and a dangerous-goods value,
''' then returns them through DialogResult and the shared string
''' modCommonVariables.sShippingPackageDetails. The constructor clears that string, so after a
''' cancel the caller reads it as empty. On Load, the dimensions box is locked on when dimensions
''' are required, and the dangerous-goods field is hidden and fixed to "NONE".
''' </summary>
Public Class frmCreateShippmentDetails
    Implements frmBaseInterface


    ''' <summary>
    ''' Set by the constructor and applied only in Load.
    ''' </summary>
    Private bRequiresDims As Boolean
    Friend WithEvents menTop As TopMenu = New TopMenu(TopMenu.Buttons.Close)

    Public Sub New(ByVal iPackageNumber As Integer, ByVal bRequiresDimentions As Boolean)
        MyBase.New()

        Call InitializeComponent()
        Call SystemUtil.PreFormatWindow(Me, Me.menTop)

        ' For package 3, "XXXX" in the header becomes "3".
        Me.lblHeader.Text = Me.lblHeader.Text.Replace("XXXX", iPackageNumber.ToString())
        modCommonVariables.sShippingPackageDetails = ""
        Me.bRequiresDims = bRequiresDimentions
    End Sub


    Private Sub cmdAddPackage_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAddPackage.Click
        'Always make sure it's numeric.
        If Not (IsNumeric(Me.txtWeight.Text) AndAlso IsNumeric(Me.txtLength.Text) AndAlso IsNumeric(Me.txtWidth.Text) AndAlso IsNumeric(Me.txtHeight.Text)) Then
            Call MsgBox("Error: All inputs must be numbers.", MsgBoxStyle.Exclamation)
            Return
        ElseIf Decimal.Compare(Me.txtWeight.Text, 0D) <= 0 Then
            Call MsgBox("Error: Weight must be Greater Than Zero.", MsgBoxStyle.Exclamation)
            Return
        ElseIf Me.cbIncludeDims.Checked AndAlso (Decimal.Compare(Me.txtLength.Text, 0D) <= 0 OrElse Decimal.Compare(Me.txtWidth.Text, 0D) <= 0 OrElse Decimal.Compare(Me.txtHeight.Text, 0D) <= 0) Then
            Call MsgBox("Error: All dimentions must be Greater Than Zero.", MsgBoxStyle.Exclamation)
            Return
        End If

        Me.DialogResult = Windows.Forms.DialogResult.OK
        If Me.cbIncludeDims.Checked Then
            ' For example, "5|10|8|4|NONE" with dimensions, or "5|NONE" from the Else branch.
            modCommonVariables.sShippingPackageDetails = Me.txtWeight.Text & "|" & Me.txtLength.Text & "|" & Me.txtWidth.Text & "|" & Me.txtHeight.Text & "|" & Me.cmbDangerous.Text
        Else
            modCommonVariables.sShippingPackageDetails = (Me.txtWeight.Text & "|" & Me.cmbDangerous.Text)
        End If
        Call Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        ' DialogResult Cancel leaves the shared string empty.
        Call MsgBox("Addition of this package has been skipped.", MsgBoxStyle.Information)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Call Me.Close()
    End Sub

    Private Sub cbIncludeDims_CheckStateChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cbIncludeDims.CheckStateChanged
        If Me.cbIncludeDims.Checked Then
            Me.txtHeight.Enabled = True
            Me.txtWidth.Enabled = True
            Me.txtLength.Enabled = True
        Else
            Me.txtHeight.Enabled = False
            Me.txtWidth.Enabled = False
            Me.txtLength.Enabled = False
        End If
    End Sub

    Private Sub frmCreateShippmentDetails_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Call SystemUtil.FormatWindow(Me)
        If Me.bRequiresDims Then
            Me.cbIncludeDims.Checked = True
            Me.cbIncludeDims.Enabled = False
        End If

        ' Because this is fixed, the last pipe-separated field is always "NONE" unless other code
        ' changes it.
        Me.cmbDangerous.Text = "NONE"
        Me.cmbDangerous.Visible = False
        Me.lblDangerous.Visible = False

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles MyBase.KeyPress
        Call SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape takes the Cancel path and shows the same skip message.
        cmdCancel_Click(Nothing, Nothing)
    End Sub


End Class
