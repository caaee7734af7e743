<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmMassBinMove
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
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFromBinName = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.txtToBinName = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnNewBin = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 69)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "From Bin:"
        '
        'txtFromBinName
        '
        Me.txtFromBinName.Location = New System.Drawing.Point(86, 66)
        Me.txtFromBinName.Name = "txtFromBinName"
        Me.txtFromBinName.Size = New System.Drawing.Size(150, 23)
        Me.txtFromBinName.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(6, 146)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(231, 24)
        Me.btnSave.TabIndex = 4
        Me.btnSave.Text = "Save"
        '
        'txtToBinName
        '
        Me.txtToBinName.Location = New System.Drawing.Point(87, 95)
        Me.txtToBinName.Name = "txtToBinName"
        Me.txtToBinName.Size = New System.Drawing.Size(150, 23)
        Me.txtToBinName.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 98)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Move To Bin:"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(6, 186)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(231, 99)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(233, 46)
        Me.Label2.Text = "Caution: This tool moves all parts and child bins from one bin to another bin."
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(164, 122)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(72, 20)
        Me.btnNewBin.TabIndex = 8
        Me.btnNewBin.TabStop = False
        Me.btnNewBin.Text = "New Bin"
        '
        'frmMassBinMove
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.Controls.Add(Me.btnNewBin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtToBinName)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtFromBinName)
        Me.Controls.Add(Me.Label1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmMassBinMove"
        Me.Text = "Mass Bin Move"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFromBinName As System.Windows.Forms.TextBox
    Friend WithEvents txtToBinName As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnNewBin As System.Windows.Forms.Button

End Class
