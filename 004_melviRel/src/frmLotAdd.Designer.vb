Partial Class frmLotAdd
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtCust4 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust4 As System.Windows.Forms.Label
    Friend WithEvents txtCust3 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust3 As System.Windows.Forms.Label
    Friend WithEvents txtCust2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust2 As System.Windows.Forms.Label
    Friend WithEvents txtCust1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCust1 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblLotNumber As System.Windows.Forms.Label
    Friend WithEvents lblExp As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblQty As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblLotNumber = New System.Windows.Forms.Label()
        Me.txtCust4 = New System.Windows.Forms.TextBox()
        Me.lblCust4 = New System.Windows.Forms.Label()
        Me.txtCust3 = New System.Windows.Forms.TextBox()
        Me.lblCust3 = New System.Windows.Forms.Label()
        Me.txtCust2 = New System.Windows.Forms.TextBox()
        Me.lblCust2 = New System.Windows.Forms.Label()
        Me.txtCust1 = New System.Windows.Forms.TextBox()
        Me.lblCust1 = New System.Windows.Forms.Label()
        Me.lblExp = New System.Windows.Forms.Label()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.btnUoM = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.Text = "Lot#:"
        '
        'lblLotNumber
        '
        Me.lblLotNumber.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblLotNumber.Location = New System.Drawing.Point(42, 0)
        Me.lblLotNumber.Name = "lblLotNumber"
        Me.lblLotNumber.Size = New System.Drawing.Size(192, 14)
        Me.lblLotNumber.Text = "####"
        '
        'txtCust4
        '
        Me.txtCust4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust4.Location = New System.Drawing.Point(2, 188)
        Me.txtCust4.Name = "txtCust4"
        Me.txtCust4.Size = New System.Drawing.Size(232, 19)
        Me.txtCust4.TabIndex = 13
        '
        'lblCust4
        '
        Me.lblCust4.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust4.Location = New System.Drawing.Point(2, 174)
        Me.lblCust4.Name = "lblCust4"
        Me.lblCust4.Size = New System.Drawing.Size(232, 14)
        Me.lblCust4.Text = "Custom4"
        '
        'txtCust3
        '
        Me.txtCust3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust3.Location = New System.Drawing.Point(2, 153)
        Me.txtCust3.Name = "txtCust3"
        Me.txtCust3.Size = New System.Drawing.Size(232, 19)
        Me.txtCust3.TabIndex = 11
        '
        'lblCust3
        '
        Me.lblCust3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust3.Location = New System.Drawing.Point(2, 139)
        Me.lblCust3.Name = "lblCust3"
        Me.lblCust3.Size = New System.Drawing.Size(232, 14)
        Me.lblCust3.Text = "Custom3"
        '
        'txtCust2
        '
        Me.txtCust2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust2.Location = New System.Drawing.Point(2, 118)
        Me.txtCust2.Name = "txtCust2"
        Me.txtCust2.Size = New System.Drawing.Size(232, 19)
        Me.txtCust2.TabIndex = 9
        '
        'lblCust2
        '
        Me.lblCust2.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust2.Location = New System.Drawing.Point(2, 104)
        Me.lblCust2.Name = "lblCust2"
        Me.lblCust2.Size = New System.Drawing.Size(232, 14)
        Me.lblCust2.Text = "Custom2"
        '
        'txtCust1
        '
        Me.txtCust1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.txtCust1.Location = New System.Drawing.Point(2, 83)
        Me.txtCust1.Name = "txtCust1"
        Me.txtCust1.Size = New System.Drawing.Size(232, 19)
        Me.txtCust1.TabIndex = 8
        '
        'lblCust1
        '
        Me.lblCust1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lblCust1.Location = New System.Drawing.Point(2, 69)
        Me.lblCust1.Name = "lblCust1"
        Me.lblCust1.Size = New System.Drawing.Size(232, 14)
        Me.lblCust1.Text = "Custom1"
        '
        'lblExp
        '
        Me.lblExp.Location = New System.Drawing.Point(2, 44)
        Me.lblExp.Name = "lblExp"
        Me.lblExp.Size = New System.Drawing.Size(92, 16)
        Me.lblExp.Text = "Expiration Date:"
        Me.lblExp.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(66, 20)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(28, 16)
        Me.lblQty.Text = "Qty:"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(98, 16)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(93, 23)
        Me.txtQty.TabIndex = 4
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(2, 212)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(232, 56)
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(162, 268)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 24)
        Me.btnOk.TabIndex = 2
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(2, 268)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(197, 16)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 22)
        Me.btnUoM.TabIndex = 17
        Me.btnUoM.Text = "UoM"
        '
        'frmLotAdd
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.lblCust1)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblExp)
        Me.Controls.Add(Me.txtCust1)
        Me.Controls.Add(Me.txtCust2)
        Me.Controls.Add(Me.lblCust2)
        Me.Controls.Add(Me.txtCust3)
        Me.Controls.Add(Me.lblCust3)
        Me.Controls.Add(Me.txtCust4)
        Me.Controls.Add(Me.lblLotNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblCust4)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLotAdd"
        Me.Text = "Enter Lot Info"
        Me.ResumeLayout(False)

    End Sub
End Class
