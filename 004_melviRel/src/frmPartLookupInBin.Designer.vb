<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPartLookupInBin
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Private components As System.ComponentModel.IContainer

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.pnCombo = New System.Windows.Forms.SmartComboBox()
        Me.pnLabel = New System.Windows.Forms.Label()
        Me.okButton = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'pnCombo
        '
        Me.pnCombo.isValid = True
        Me.pnCombo.Location = New System.Drawing.Point(46, 15)
        Me.pnCombo.Name = "pnCombo"
        Me.pnCombo.Size = New System.Drawing.Size(185, 23)
        Me.pnCombo.TabIndex = 0
        Me.pnCombo.UseXrefs = False
        '
        'pnLabel
        '
        Me.pnLabel.Location = New System.Drawing.Point(4, 18)
        Me.pnLabel.Name = "pnLabel"
        Me.pnLabel.Size = New System.Drawing.Size(36, 20)
        Me.pnLabel.Text = "Parts"
        '
        'okButton
        '
        Me.okButton.Location = New System.Drawing.Point(77, 44)
        Me.okButton.Name = "okButton"
        Me.okButton.Size = New System.Drawing.Size(72, 20)
        Me.okButton.TabIndex = 2
        Me.okButton.Text = "Ok"
        '
        'frmPartLookupInBin
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.okButton)
        Me.Controls.Add(Me.pnLabel)
        Me.Controls.Add(Me.pnCombo)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPartLookupInBin"
        Me.Text = "Part Lookup In Bin"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents pnCombo As _
        System.Windows.Forms.SmartComboBox
    Friend WithEvents pnLabel As System.Windows.Forms.Label
    Friend WithEvents okButton As System.Windows.Forms.Button
    Friend WithEvents menTop As TopMenu

End Class
