<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeViewer
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblWhat = New System.Windows.Forms.Label
        Me.txtWhat = New System.Windows.Forms.TextBox
        Me.cmdLoad = New System.Windows.Forms.Button
        Me.dgAttributes = New System.Windows.Forms.DataGrid
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.ddDataType = New System.Windows.Forms.ComboBox
        Me.SuspendLayout()
        '
        'lblWhat
        '
        Me.lblWhat.Location = New System.Drawing.Point(3, 27)
        Me.lblWhat.Name = "lblWhat"
        Me.lblWhat.Size = New System.Drawing.Size(228, 16)
        Me.lblWhat.Text = "Scan or Enter ????:"
        '
        'txtWhat
        '
        Me.txtWhat.Location = New System.Drawing.Point(3, 46)
        Me.txtWhat.Name = "txtWhat"
        Me.txtWhat.Size = New System.Drawing.Size(189, 23)
        Me.txtWhat.TabIndex = 1
        '
        'cmdLoad
        '
        Me.cmdLoad.Location = New System.Drawing.Point(198, 46)
        Me.cmdLoad.Name = "cmdLoad"
        Me.cmdLoad.Size = New System.Drawing.Size(33, 23)
        Me.cmdLoad.TabIndex = 2
        Me.cmdLoad.Text = "Go"
        '
        'dgAttributes
        '
        Me.dgAttributes.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgAttributes.Location = New System.Drawing.Point(3, 75)
        Me.dgAttributes.Name = "dgAttributes"
        Me.dgAttributes.ReadOnly = True
        Me.dgAttributes.Size = New System.Drawing.Size(228, 197)
        Me.dgAttributes.TabIndex = 3
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 275)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 20)
        Me.Label1.Text = "Tap an Attribute above to Edit."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Data Type:"
        '
        'ddDataType
        '
        Me.ddDataType.Items.Add("Asset")
        Me.ddDataType.Location = New System.Drawing.Point(76, 1)
        Me.ddDataType.Name = "ddDataType"
        Me.ddDataType.Size = New System.Drawing.Size(155, 23)
        Me.ddDataType.TabIndex = 6
        '
        'frmAttributeViewer
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.ddDataType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.dgAttributes)
        Me.Controls.Add(Me.cmdLoad)
        Me.Controls.Add(Me.txtWhat)
        Me.Controls.Add(Me.lblWhat)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmAttributeViewer"
        Me.Text = "Attribute Viewer"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblWhat As System.Windows.Forms.Label
    Friend WithEvents txtWhat As System.Windows.Forms.TextBox
    Friend WithEvents cmdLoad As System.Windows.Forms.Button
    Friend WithEvents dgAttributes As System.Windows.Forms.DataGrid
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents ddDataType As System.Windows.Forms.ComboBox
End Class
