<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmKitBreakDown
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.cboKitPart = New System.Windows.Forms.SmartComboBox
        Me.lblKitPart = New System.Windows.Forms.Label
        Me.txtSourceBin = New System.Windows.Forms.TextBox
        Me.lblSourceBin = New System.Windows.Forms.Label
        Me.chkBinMove = New System.Windows.Forms.CheckBox
        Me.txtDestBin = New System.Windows.Forms.TextBox
        Me.lblQty = New System.Windows.Forms.Label
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblSaveResultMsg = New System.Windows.Forms.Label
        Me.txtNumQty = New System.Windows.Forms.TextBox
        Me.lblLabelQty = New System.Windows.Forms.Label
        Me.txtLabelQty = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'cboKitPart
        '
        Me.cboKitPart.isValid = True
        Me.cboKitPart.Location = New System.Drawing.Point(12, 32)
        Me.cboKitPart.Name = "cboKitPart"
        Me.cboKitPart.Size = New System.Drawing.Size(204, 23)
        Me.cboKitPart.TabIndex = 0
        Me.cboKitPart.UseXrefs = False
        '
        'lblKitPart
        '
        Me.lblKitPart.Location = New System.Drawing.Point(12, 9)
        Me.lblKitPart.Name = "lblKitPart"
        Me.lblKitPart.Size = New System.Drawing.Size(204, 20)
        Me.lblKitPart.Text = "Select Part"
        '
        'txtSourceBin
        '
        Me.txtSourceBin.Location = New System.Drawing.Point(12, 81)
        Me.txtSourceBin.Name = "txtSourceBin"
        Me.txtSourceBin.Size = New System.Drawing.Size(204, 23)
        Me.txtSourceBin.TabIndex = 1
        '
        'lblSourceBin
        '
        Me.lblSourceBin.Location = New System.Drawing.Point(12, 58)
        Me.lblSourceBin.Name = "lblSourceBin"
        Me.lblSourceBin.Size = New System.Drawing.Size(204, 20)
        Me.lblSourceBin.Text = "Source Bin"
        '
        'chkBinMove
        '
        Me.chkBinMove.Location = New System.Drawing.Point(12, 110)
        Me.chkBinMove.Name = "chkBinMove"
        Me.chkBinMove.Size = New System.Drawing.Size(112, 20)
        Me.chkBinMove.TabIndex = 3
        Me.chkBinMove.Text = "Bin Move To"
        '
        'txtDestBin
        '
        Me.txtDestBin.Location = New System.Drawing.Point(123, 110)
        Me.txtDestBin.Name = "txtDestBin"
        Me.txtDestBin.Size = New System.Drawing.Size(93, 23)
        Me.txtDestBin.TabIndex = 4
        Me.txtDestBin.Visible = False
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(12, 141)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(100, 20)
        Me.lblQty.Text = "QTY"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(130, 195)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(86, 23)
        Me.btnSave.TabIndex = 7
        Me.btnSave.Text = "SAVE"
        '
        'lblSaveResultMsg
        '
        Me.lblSaveResultMsg.ForeColor = System.Drawing.Color.White
        Me.lblSaveResultMsg.Location = New System.Drawing.Point(8, 221)
        Me.lblSaveResultMsg.Name = "lblSaveResultMsg"
        Me.lblSaveResultMsg.Size = New System.Drawing.Size(220, 72)
        '
        'txtNumQty
        '
        Me.txtNumQty.Location = New System.Drawing.Point(123, 138)
        Me.txtNumQty.Name = "txtNumQty"
        Me.txtNumQty.Size = New System.Drawing.Size(93, 23)
        Me.txtNumQty.TabIndex = 16
        '
        'lblLabelQty
        '
        Me.lblLabelQty.Location = New System.Drawing.Point(12, 168)
        Me.lblLabelQty.Name = "lblLabelQty"
        Me.lblLabelQty.Size = New System.Drawing.Size(100, 20)
        Me.lblLabelQty.Text = "Label QTY"
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(123, 167)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(93, 23)
        Me.txtLabelQty.TabIndex = 22
        Me.txtLabelQty.Text = "1"
        '
        'frmKitBreakDown
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 302)
        Me.Controls.Add(Me.txtLabelQty)
        Me.Controls.Add(Me.lblLabelQty)
        Me.Controls.Add(Me.txtNumQty)
        Me.Controls.Add(Me.lblSaveResultMsg)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.txtDestBin)
        Me.Controls.Add(Me.chkBinMove)
        Me.Controls.Add(Me.lblSourceBin)
        Me.Controls.Add(Me.txtSourceBin)
        Me.Controls.Add(Me.lblKitPart)
        Me.Controls.Add(Me.cboKitPart)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmKitBreakDown"
        Me.Text = "Disassemble Kit"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cboKitPart As System.Windows.Forms.SmartComboBox
    Friend WithEvents lblKitPart As System.Windows.Forms.Label
    Friend WithEvents txtSourceBin As System.Windows.Forms.TextBox
    Friend WithEvents lblSourceBin As System.Windows.Forms.Label
    Friend WithEvents chkBinMove As System.Windows.Forms.CheckBox
    Friend WithEvents txtDestBin As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblSaveResultMsg As System.Windows.Forms.Label
    Friend WithEvents txtNumQty As System.Windows.Forms.TextBox
    Friend WithEvents lblLabelQty As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
End Class
