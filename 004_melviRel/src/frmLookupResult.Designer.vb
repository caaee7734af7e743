Partial Class frmLookupResult
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents dgResult As System.Windows.Forms.DataGrid
    Friend WithEvents txtResult As System.Windows.Forms.TextBox
    Friend WithEvents vwImgButton As System.Windows.Forms.Button
    Friend WithEvents menTop As melviRel.TopMenu = New melviRel.TopMenu(New melviRel.TopMenu.Buttons() {melviRel.TopMenu.Buttons.Close})
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgResult = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.txtResult = New System.Windows.Forms.TextBox
        Me.vwImgButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgResult
        '
        Me.dgResult.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(CType(128, Byte), Integer), Byte), CType(CType(CType(128, Byte), Integer), Byte), CType(CType(CType(128, Byte), Integer), Byte))
        Me.dgResult.Location = New System.Drawing.Point(24, 69)
        Me.dgResult.Name = "dgResult"
        Me.dgResult.Size = New System.Drawing.Size(104, 72)
        Me.dgResult.TabIndex = 1
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.MappingName = "Result"
        '
        'txtResult
        '
        Me.txtResult.Font = New System.Drawing.Font("Courier New", 9.75!, System.Drawing.FontStyle.Regular)
        Me.txtResult.Location = New System.Drawing.Point(24, 173)
        Me.txtResult.Multiline = True
        Me.txtResult.Name = "txtResult"
        Me.txtResult.ScrollBars = System.Windows.Forms.ScrollBars.Both
        Me.txtResult.Size = New System.Drawing.Size(128, 88)
        Me.txtResult.TabIndex = 0
        Me.txtResult.Text = "TextBox1"
        Me.txtResult.WordWrap = False
        '
        'vwImgButton
        '
        Me.vwImgButton.Location = New System.Drawing.Point(24, 32)
        Me.vwImgButton.Name = "vwImgButton"
        Me.vwImgButton.Size = New System.Drawing.Size(79, 20)
        Me.vwImgButton.TabIndex = 2
        Me.vwImgButton.Text = "View Image"
        '
        'frmLookupResult
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.vwImgButton)
        Me.Controls.Add(Me.txtResult)
        Me.Controls.Add(Me.dgResult)
        Me.KeyPreview = True
        Me.Name = "frmLookupResult"
        Me.Text = "Lookup Result"
        Me.ResumeLayout(False)

    End Sub

End Class
