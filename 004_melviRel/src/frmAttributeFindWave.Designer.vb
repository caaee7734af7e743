<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmAttributeFindWave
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
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.btnSearch = New System.Windows.Forms.Button
        Me.dgSearch_Waves = New System.Windows.Forms.DataGrid
        Me.lblAttributeFindWave = New System.Windows.Forms.Label
        Me.btnAttributeFindWave_Cancel = New System.Windows.Forms.Button
        Me.btnAttributeFindWave_Select = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(6, 40)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(163, 23)
        Me.txtSearch.TabIndex = 1
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(175, 40)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(55, 23)
        Me.btnSearch.TabIndex = 2
        Me.btnSearch.Text = "Search"
        '
        'dgSearch_Waves
        '
        Me.dgSearch_Waves.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgSearch_Waves.Location = New System.Drawing.Point(6, 69)
        Me.dgSearch_Waves.Name = "dgSearch_Waves"
        Me.dgSearch_Waves.ReadOnly = True
        Me.dgSearch_Waves.Size = New System.Drawing.Size(224, 195)
        Me.dgSearch_Waves.TabIndex = 3
        '
        'lblAttributeFindWave
        '
        Me.lblAttributeFindWave.Location = New System.Drawing.Point(6, 3)
        Me.lblAttributeFindWave.Name = "lblAttributeFindWave"
        Me.lblAttributeFindWave.Size = New System.Drawing.Size(224, 34)
        Me.lblAttributeFindWave.Text = "Please enter a wave # or select a wave by tapping a cell or row:"
        '
        'btnAttributeFindWave_Cancel
        '
        Me.btnAttributeFindWave_Cancel.Location = New System.Drawing.Point(6, 270)
        Me.btnAttributeFindWave_Cancel.Name = "btnAttributeFindWave_Cancel"
        Me.btnAttributeFindWave_Cancel.Size = New System.Drawing.Size(72, 20)
        Me.btnAttributeFindWave_Cancel.TabIndex = 6
        Me.btnAttributeFindWave_Cancel.Text = "Cancel"
        '
        'btnAttributeFindWave_Select
        '
        Me.btnAttributeFindWave_Select.Location = New System.Drawing.Point(158, 270)
        Me.btnAttributeFindWave_Select.Name = "btnAttributeFindWave_Select"
        Me.btnAttributeFindWave_Select.Size = New System.Drawing.Size(72, 20)
        Me.btnAttributeFindWave_Select.TabIndex = 8
        Me.btnAttributeFindWave_Select.Text = "Select"
        '
        'frmAttributeFindWave
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnAttributeFindWave_Select)
        Me.Controls.Add(Me.btnAttributeFindWave_Cancel)
        Me.Controls.Add(Me.lblAttributeFindWave)
        Me.Controls.Add(Me.dgSearch_Waves)
        Me.Controls.Add(Me.btnSearch)
        Me.Controls.Add(Me.txtSearch)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmAttributeFindWave"
        Me.Text = "Find Wave"
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents dgSearch_Waves As System.Windows.Forms.DataGrid
    Friend WithEvents lblAttributeFindWave As System.Windows.Forms.Label
    Friend WithEvents btnAttributeFindWave_Cancel As System.Windows.Forms.Button
    Friend WithEvents btnAttributeFindWave_Select As System.Windows.Forms.Button
End Class
