<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAddQty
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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.txtPartName = New System.Windows.Forms.TextBox
        Me.txtLineQty = New System.Windows.Forms.TextBox
        Me.lblPart = New System.Windows.Forms.Label
        Me.lblQty = New System.Windows.Forms.Label
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtPartName
        '
        Me.txtPartName.Location = New System.Drawing.Point(21, 43)
        Me.txtPartName.Name = "txtPartName"
        Me.txtPartName.Size = New System.Drawing.Size(152, 23)
        Me.txtPartName.TabIndex = 0
        '
        'txtLineQty
        '
        Me.txtLineQty.Location = New System.Drawing.Point(21, 92)
        Me.txtLineQty.Name = "txtLineQty"
        Me.txtLineQty.Size = New System.Drawing.Size(100, 23)
        Me.txtLineQty.TabIndex = 1
        '
        'lblPart
        '
        Me.lblPart.Location = New System.Drawing.Point(24, 20)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(69, 20)
        Me.lblPart.Text = "Part Name"
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(24, 69)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(57, 20)
        Me.lblQty.Text = "Quantity"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(21, 121)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 26)
        Me.btnOk.TabIndex = 4
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(118, 121)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 26)
        Me.btnCancel.TabIndex = 5
        Me.btnCancel.Text = "Cancel"
        '
        'frmAddQty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(213, 164)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblPart)
        Me.Controls.Add(Me.txtLineQty)
        Me.Controls.Add(Me.txtPartName)
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmAddQty"
        Me.Text = "ADD"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtPartName As System.Windows.Forms.TextBox
    Friend WithEvents txtLineQty As System.Windows.Forms.TextBox
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
