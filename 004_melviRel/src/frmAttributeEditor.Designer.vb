<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeEditor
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
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblObjectName = New System.Windows.Forms.Label()
        Me.lblAttributeName = New System.Windows.Forms.Label()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cmdSaveValue = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ddAttribute = New System.Windows.Forms.ComboBox()
        Me.txtAttribute = New System.Windows.Forms.TextBox()
        Me.cbAttribute = New System.Windows.Forms.CheckBox()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.Label1.Location = New System.Drawing.Point(3, 9)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(118, 20)
        Me.Label1.Text = "Editing Attribute:"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Underline)
        Me.Label2.Location = New System.Drawing.Point(3, 59)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(118, 20)
        Me.Label2.Text = "On Object Named:"
        '
        'lblObjectName
        '
        Me.lblObjectName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblObjectName.Location = New System.Drawing.Point(21, 79)
        Me.lblObjectName.Name = "lblObjectName"
        Me.lblObjectName.Size = New System.Drawing.Size(210, 20)
        Me.lblObjectName.Text = "Scanned Name"
        '
        'lblAttributeName
        '
        Me.lblAttributeName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblAttributeName.Location = New System.Drawing.Point(21, 29)
        Me.lblAttributeName.Name = "lblAttributeName"
        Me.lblAttributeName.Size = New System.Drawing.Size(210, 20)
        Me.lblAttributeName.Text = "AttributeName"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(3, 187)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 30)
        Me.cmdCancel.TabIndex = 4
        Me.cmdCancel.Text = "Cancel"
        '
        'cmdSaveValue
        '
        Me.cmdSaveValue.Location = New System.Drawing.Point(81, 187)
        Me.cmdSaveValue.Name = "cmdSaveValue"
        Me.cmdSaveValue.Size = New System.Drawing.Size(150, 30)
        Me.cmdSaveValue.TabIndex = 5
        Me.cmdSaveValue.Text = "Save Value"
        '
        'Panel1
        '
        Me.Panel1.BackColor = System.Drawing.SystemColors.ControlDark
        Me.Panel1.Controls.Add(Me.Label3)
        Me.Panel1.Controls.Add(Me.ddAttribute)
        Me.Panel1.Controls.Add(Me.txtAttribute)
        Me.Panel1.Controls.Add(Me.cbAttribute)
        Me.Panel1.Location = New System.Drawing.Point(4, 103)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(227, 78)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(17, 11)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 14)
        Me.Label3.Text = "Value:"
        '
        'ddAttribute
        '
        Me.ddAttribute.Location = New System.Drawing.Point(17, 28)
        Me.ddAttribute.Name = "ddAttribute"
        Me.ddAttribute.Size = New System.Drawing.Size(193, 23)
        Me.ddAttribute.TabIndex = 2
        Me.ddAttribute.Visible = False
        '
        'txtAttribute
        '
        Me.txtAttribute.Location = New System.Drawing.Point(17, 28)
        Me.txtAttribute.Name = "txtAttribute"
        Me.txtAttribute.Size = New System.Drawing.Size(193, 23)
        Me.txtAttribute.TabIndex = 1
        Me.txtAttribute.Visible = False
        '
        'cbAttribute
        '
        Me.cbAttribute.Location = New System.Drawing.Point(17, 28)
        Me.cbAttribute.Name = "cbAttribute"
        Me.cbAttribute.Size = New System.Drawing.Size(207, 20)
        Me.cbAttribute.TabIndex = 0
        Me.cbAttribute.Text = "Attribute Name"
        Me.cbAttribute.Visible = False
        '
        'frmAttributeEditor
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.cmdSaveValue)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.lblAttributeName)
        Me.Controls.Add(Me.lblObjectName)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmAttributeEditor"
        Me.Text = "Attribute Editor"
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblObjectName As System.Windows.Forms.Label
    Friend WithEvents lblAttributeName As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cmdSaveValue As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents ddAttribute As System.Windows.Forms.ComboBox
    Friend WithEvents txtAttribute As System.Windows.Forms.TextBox
    Friend WithEvents cbAttribute As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
End Class
