Partial Class frmDynamicInput
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmDynamicInput))
        Me.lblPrompt = New System.Windows.Forms.Label
        Me.txtEntry = New System.Windows.Forms.TextBox
        Me.scanEntry = New System.Windows.Forms.TextBox
        Me.cmbEntry = New System.Windows.Forms.ComboBox
        Me.lblPrint = New System.Windows.Forms.Label
        Me.ckPrint = New System.Windows.Forms.CheckBox
        Me.btnOk = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblLabelQty = New System.Windows.Forms.Label
        Me.txtLabelQty = New System.Windows.Forms.TextBox
        Me.picORDLookup = New System.Windows.Forms.PictureBox
        Me.btnNextOrder = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPrompt
        '
        Me.lblPrompt.Location = New System.Drawing.Point(0, 0)
        Me.lblPrompt.Name = "lblPrompt"
        Me.lblPrompt.Size = New System.Drawing.Size(232, 32)
        Me.lblPrompt.Text = "Prompt"
        '
        'txtEntry
        '
        Me.txtEntry.Location = New System.Drawing.Point(0, 32)
        Me.txtEntry.Name = "txtEntry"
        Me.txtEntry.Size = New System.Drawing.Size(232, 23)
        Me.txtEntry.TabIndex = 3
        '
        'scanEntry
        '
        Me.scanEntry.Location = New System.Drawing.Point(0, 32)
        Me.scanEntry.Name = "scanEntry"
        Me.scanEntry.Size = New System.Drawing.Size(232, 23)
        Me.scanEntry.TabIndex = 3
        '
        'cmbEntry
        '
        Me.cmbEntry.Location = New System.Drawing.Point(0, 32)
        Me.cmbEntry.Name = "cmbEntry"
        Me.cmbEntry.Size = New System.Drawing.Size(232, 23)
        Me.cmbEntry.TabIndex = 2
        '
        'lblPrint
        '
        Me.lblPrint.Location = New System.Drawing.Point(1, 96)
        Me.lblPrint.Name = "lblPrint"
        Me.lblPrint.Size = New System.Drawing.Size(40, 20)
        Me.lblPrint.Text = "Print "
        Me.lblPrint.Visible = False
        '
        'ckPrint
        '
        Me.ckPrint.Location = New System.Drawing.Point(43, 96)
        Me.ckPrint.Name = "ckPrint"
        Me.ckPrint.Size = New System.Drawing.Size(40, 20)
        Me.ckPrint.TabIndex = 3
        Me.ckPrint.Visible = False
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(128, 64)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 24)
        Me.btnOk.TabIndex = 0
        Me.btnOk.Text = "Ok"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(24, 64)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(4, 119)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(227, 30)
        Me.lblMessage.Visible = False
        '
        'lblLabelQty
        '
        Me.lblLabelQty.Location = New System.Drawing.Point(64, 96)
        Me.lblLabelQty.Name = "lblLabelQty"
        Me.lblLabelQty.Size = New System.Drawing.Size(100, 20)
        Me.lblLabelQty.Text = "Label Qty"
        Me.lblLabelQty.Visible = False
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(128, 96)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(100, 23)
        Me.txtLabelQty.TabIndex = 7
        Me.txtLabelQty.Text = "1"
        Me.txtLabelQty.Visible = False
        '
        'picORDLookup
        '
        Me.picORDLookup.Location = New System.Drawing.Point(205, 3)
        Me.picORDLookup.Name = "picORDLookup"
        Me.picORDLookup.Size = New System.Drawing.Size(23, 23)
        Me.picORDLookup.Visible = False
        '
        'btnNextOrder
        '
        Me.btnNextOrder.Location = New System.Drawing.Point(123, 3)
        Me.btnNextOrder.Name = "btnNextOrder"
        Me.btnNextOrder.Size = New System.Drawing.Size(77, 24)
        Me.btnNextOrder.TabIndex = 12
        Me.btnNextOrder.Text = "Next Order"
        Me.btnNextOrder.Visible = False
        '
        'frmDynamicInput
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 155)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNextOrder)
        Me.Controls.Add(Me.picORDLookup)
        Me.Controls.Add(Me.txtLabelQty)
        Me.Controls.Add(Me.lblLabelQty)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.cmbEntry)
        Me.Controls.Add(Me.txtEntry)
        Me.Controls.Add(Me.scanEntry)
        Me.Controls.Add(Me.lblPrompt)
        Me.Controls.Add(Me.ckPrint)
        Me.Controls.Add(Me.lblPrint)
        Me.Icon = CType(resources.GetObject("$this.Icon"), System.Drawing.Icon)
        Me.Location = New System.Drawing.Point(2, 5)
        Me.Name = "frmDynamicInput"
        Me.Text = "Input"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblPrompt As System.Windows.Forms.Label
    Friend WithEvents txtEntry As System.Windows.Forms.TextBox
    Friend WithEvents scanEntry As System.Windows.Forms.TextBox
    Friend WithEvents cmbEntry As System.Windows.Forms.ComboBox
    Friend WithEvents lblPrint As System.Windows.Forms.Label
    Friend WithEvents ckPrint As System.Windows.Forms.CheckBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblLabelQty As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
    Friend WithEvents picORDLookup As System.Windows.Forms.PictureBox
    Friend WithEvents btnNextOrder As System.Windows.Forms.Button
End Class
