<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateChildBin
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCreateChildBin))
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.lblParent = New System.Windows.Forms.Label
        Me.txtParentBin = New System.Windows.Forms.TextBox
        Me.lblChildBinName = New System.Windows.Forms.Label
        Me.txtChildBin = New System.Windows.Forms.TextBox
        Me.cbPrint = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblLabelQty = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtLabelQty = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(3, 0)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(235, 117)
        Me.lblPrompt.Text = resources.GetString("lblPrompt.Text")
        '
        'lblParent
        '
        Me.lblParent.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblParent.Location = New System.Drawing.Point(3, 117)
        Me.lblParent.Name = "lblParent"
        Me.lblParent.Size = New System.Drawing.Size(232, 20)
        Me.lblParent.Text = "Scan/Type Parent Bin Name:"
        '
        'txtParentBin
        '
        Me.txtParentBin.Location = New System.Drawing.Point(3, 135)
        Me.txtParentBin.Name = "txtParentBin"
        Me.txtParentBin.Size = New System.Drawing.Size(232, 23)
        Me.txtParentBin.TabIndex = 2
        '
        'lblChildBinName
        '
        Me.lblChildBinName.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblChildBinName.Location = New System.Drawing.Point(4, 165)
        Me.lblChildBinName.Name = "lblChildBinName"
        Me.lblChildBinName.Size = New System.Drawing.Size(231, 20)
        Me.lblChildBinName.Text = "Optional - Child Bin Name:"
        '
        'txtChildBin
        '
        Me.txtChildBin.Location = New System.Drawing.Point(4, 183)
        Me.txtChildBin.Name = "txtChildBin"
        Me.txtChildBin.Size = New System.Drawing.Size(231, 23)
        Me.txtChildBin.TabIndex = 4
        '
        'cbPrint
        '
        Me.cbPrint.Location = New System.Drawing.Point(76, 211)
        Me.cbPrint.Name = "cbPrint"
        Me.cbPrint.Size = New System.Drawing.Size(29, 20)
        Me.cbPrint.TabIndex = 5
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(55, 268)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(125, 20)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Create Child Bin"
        '
        'lblLabelQty
        '
        Me.lblLabelQty.Location = New System.Drawing.Point(4, 237)
        Me.lblLabelQty.Name = "lblLabelQty"
        Me.lblLabelQty.Size = New System.Drawing.Size(100, 20)
        Me.lblLabelQty.Text = "Label QTY"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 213)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Print Label"
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(75, 237)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(160, 23)
        Me.txtLabelQty.TabIndex = 12
        Me.txtLabelQty.Text = "1"
        '
        'frmCreateChildBin
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.txtLabelQty)
        Me.Controls.Add(Me.lblLabelQty)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.cbPrint)
        Me.Controls.Add(Me.txtChildBin)
        Me.Controls.Add(Me.lblChildBinName)
        Me.Controls.Add(Me.txtParentBin)
        Me.Controls.Add(Me.lblParent)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmCreateChildBin"
        Me.Text = "Create Child Bin"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents lblParent As System.Windows.Forms.Label
    Friend WithEvents txtParentBin As System.Windows.Forms.TextBox
    Friend WithEvents lblChildBinName As System.Windows.Forms.Label
    Friend WithEvents txtChildBin As System.Windows.Forms.TextBox
    Friend WithEvents cbPrint As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblLabelQty As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
End Class
