<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAssetAdd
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
        Me.lblCust1 = New System.Windows.Forms.Label
        Me.txtCust1 = New System.Windows.Forms.TextBox
        Me.txtCust2 = New System.Windows.Forms.TextBox
        Me.lblCust2 = New System.Windows.Forms.Label
        Me.txtCust3 = New System.Windows.Forms.TextBox
        Me.lblCust3 = New System.Windows.Forms.Label
        Me.txtCust4 = New System.Windows.Forms.TextBox
        Me.lblSN = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblCust4 = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnOk = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblCust1
        '
        Me.lblCust1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust1.Location = New System.Drawing.Point(2, 26)
        Me.lblCust1.Name = "lblCust1"
        Me.lblCust1.Size = New System.Drawing.Size(216, 14)
        Me.lblCust1.Text = "Custom1"
        '
        'txtCust1
        '
        Me.txtCust1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust1.Location = New System.Drawing.Point(1, 40)
        Me.txtCust1.Name = "txtCust1"
        Me.txtCust1.Size = New System.Drawing.Size(217, 19)
        Me.txtCust1.TabIndex = 18
        '
        'txtCust2
        '
        Me.txtCust2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust2.Location = New System.Drawing.Point(1, 75)
        Me.txtCust2.Name = "txtCust2"
        Me.txtCust2.Size = New System.Drawing.Size(217, 19)
        Me.txtCust2.TabIndex = 19
        '
        'lblCust2
        '
        Me.lblCust2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust2.Location = New System.Drawing.Point(2, 61)
        Me.lblCust2.Name = "lblCust2"
        Me.lblCust2.Size = New System.Drawing.Size(216, 14)
        Me.lblCust2.Text = "Custom2"
        '
        'txtCust3
        '
        Me.txtCust3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust3.Location = New System.Drawing.Point(1, 110)
        Me.txtCust3.Name = "txtCust3"
        Me.txtCust3.Size = New System.Drawing.Size(217, 19)
        Me.txtCust3.TabIndex = 21
        '
        'lblCust3
        '
        Me.lblCust3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust3.Location = New System.Drawing.Point(2, 96)
        Me.lblCust3.Name = "lblCust3"
        Me.lblCust3.Size = New System.Drawing.Size(216, 14)
        Me.lblCust3.Text = "Custom3"
        '
        'txtCust4
        '
        Me.txtCust4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust4.Location = New System.Drawing.Point(1, 145)
        Me.txtCust4.Name = "txtCust4"
        Me.txtCust4.Size = New System.Drawing.Size(217, 19)
        Me.txtCust4.TabIndex = 23
        '
        'lblSN
        '
        Me.lblSN.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblSN.Location = New System.Drawing.Point(41, 0)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(192, 14)
        Me.lblSN.Text = "####"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(1, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.Text = "SN:"
        '
        'lblCust4
        '
        Me.lblCust4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust4.Location = New System.Drawing.Point(2, 131)
        Me.lblCust4.Name = "lblCust4"
        Me.lblCust4.Size = New System.Drawing.Size(216, 14)
        Me.lblCust4.Text = "Custom4"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(2, 242)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 27
        Me.btnCancel.Text = "Cancel"
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(146, 242)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 24)
        Me.btnOk.TabIndex = 28
        Me.btnOk.Text = "OK"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(5, 184)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(225, 53)
        '
        'frmAssetAdd
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblCust1)
        Me.Controls.Add(Me.txtCust1)
        Me.Controls.Add(Me.txtCust2)
        Me.Controls.Add(Me.lblCust2)
        Me.Controls.Add(Me.txtCust3)
        Me.Controls.Add(Me.lblCust3)
        Me.Controls.Add(Me.txtCust4)
        Me.Controls.Add(Me.lblSN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCust4)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmAssetAdd"
        Me.Text = "Enter Asset Info"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblCust1 As System.Windows.Forms.Label
    Friend WithEvents txtCust1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCust2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust2 As System.Windows.Forms.Label
    Friend WithEvents txtCust3 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust3 As System.Windows.Forms.Label
    Friend WithEvents txtCust4 As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblCust4 As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label

End Class
