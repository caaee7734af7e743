<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDynByCustomer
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
        Me.lblInput1 = New System.Windows.Forms.Label
        Me.txtInput1 = New System.Windows.Forms.TextBox
        Me.lblInput2 = New System.Windows.Forms.Label
        Me.txtInput2 = New System.Windows.Forms.TextBox
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.lblError = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblInput1
        '
        Me.lblInput1.Location = New System.Drawing.Point(3, 5)
        Me.lblInput1.Name = "lblInput1"
        Me.lblInput1.Size = New System.Drawing.Size(232, 20)
        Me.lblInput1.Visible = False
        '
        'txtInput1
        '
        Me.txtInput1.Location = New System.Drawing.Point(3, 30)
        Me.txtInput1.Name = "txtInput1"
        Me.txtInput1.Size = New System.Drawing.Size(232, 23)
        Me.txtInput1.TabIndex = 1
        Me.txtInput1.Visible = False
        '
        'lblInput2
        '
        Me.lblInput2.Location = New System.Drawing.Point(3, 56)
        Me.lblInput2.Name = "lblInput2"
        Me.lblInput2.Size = New System.Drawing.Size(232, 20)
        Me.lblInput2.Visible = False
        '
        'txtInput2
        '
        Me.txtInput2.Location = New System.Drawing.Point(3, 79)
        Me.txtInput2.Name = "txtInput2"
        Me.txtInput2.Size = New System.Drawing.Size(232, 23)
        Me.txtInput2.TabIndex = 3
        Me.txtInput2.Visible = False
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(79, 108)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(72, 20)
        Me.btnSubmit.TabIndex = 4
        Me.btnSubmit.Text = "Submit"
        '
        'lblError
        '
        Me.lblError.Location = New System.Drawing.Point(3, 131)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(232, 48)
        '
        'frmDynByCustomer
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.txtInput2)
        Me.Controls.Add(Me.lblInput2)
        Me.Controls.Add(Me.txtInput1)
        Me.Controls.Add(Me.lblInput1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDynByCustomer"
        Me.Text = "frmDynByCustomer"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents lblInput1 As System.Windows.Forms.Label
    Friend WithEvents txtInput1 As System.Windows.Forms.TextBox
    Friend WithEvents lblInput2 As System.Windows.Forms.Label
    Friend WithEvents txtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
End Class
