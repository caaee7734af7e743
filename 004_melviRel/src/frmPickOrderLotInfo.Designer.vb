Option Strict Off

Partial Class frmPickOrderLotInfo
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents lblLotNumber As System.Windows.Forms.Label
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents lblQty As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblQtyAvailable As System.Windows.Forms.Label
    Friend WithEvents btnOk As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents dgBetterLots As System.Windows.Forms.DataGrid
    Friend WithEvents btnGetBetterLots As System.Windows.Forms.Button

    'Required by the Windows Form Designer
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblLotNumber = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtQty = New System.Windows.Forms.TextBox()
        Me.lblQty = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblQtyAvailable = New System.Windows.Forms.Label()
        Me.btnOk = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.lblStatus = New System.Windows.Forms.Label()
        Me.dgBetterLots = New System.Windows.Forms.DataGrid()
        Me.btnGetBetterLots = New System.Windows.Forms.Button()
        Me.btnUoM = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'lblLotNumber
        '
        Me.lblLotNumber.Location = New System.Drawing.Point(42, 0)
        Me.lblLotNumber.Name = "lblLotNumber"
        Me.lblLotNumber.Size = New System.Drawing.Size(192, 14)
        Me.lblLotNumber.Text = "####"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 14)
        Me.Label1.Text = "Lot#:"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(96, 16)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(92, 23)
        Me.txtQty.TabIndex = 6
        '
        'lblQty
        '
        Me.lblQty.Location = New System.Drawing.Point(0, 20)
        Me.lblQty.Name = "lblQty"
        Me.lblQty.Size = New System.Drawing.Size(92, 16)
        Me.lblQty.Text = "Qty:"
        Me.lblQty.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 44)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(92, 16)
        Me.Label2.Text = "Qty Available:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblQtyAvailable
        '
        Me.lblQtyAvailable.Location = New System.Drawing.Point(100, 44)
        Me.lblQtyAvailable.Name = "lblQtyAvailable"
        Me.lblQtyAvailable.Size = New System.Drawing.Size(132, 16)
        '
        'btnOk
        '
        Me.btnOk.Location = New System.Drawing.Point(162, 268)
        Me.btnOk.Name = "btnOk"
        Me.btnOk.Size = New System.Drawing.Size(72, 24)
        Me.btnOk.TabIndex = 3
        Me.btnOk.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(2, 268)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 24)
        Me.btnCancel.TabIndex = 2
        Me.btnCancel.Text = "Cancel"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(1, 212)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(232, 56)
        '
        'dgBetterLots
        '
        Me.dgBetterLots.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgBetterLots.Location = New System.Drawing.Point(0, 64)
        Me.dgBetterLots.Name = "dgBetterLots"
        Me.dgBetterLots.Size = New System.Drawing.Size(236, 144)
        Me.dgBetterLots.TabIndex = 1
        Me.dgBetterLots.Visible = False
        '
        'btnGetBetterLots
        '
        Me.btnGetBetterLots.Location = New System.Drawing.Point(40, 84)
        Me.btnGetBetterLots.Name = "btnGetBetterLots"
        Me.btnGetBetterLots.Size = New System.Drawing.Size(160, 44)
        Me.btnGetBetterLots.TabIndex = 0
        Me.btnGetBetterLots.Text = "Show a List of Better Lots"
        Me.btnGetBetterLots.Visible = False
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(191, 16)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 22)
        Me.btnUoM.TabIndex = 18
        Me.btnUoM.Text = "UoM"
        '
        'frmPickOrderLotInfo
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.btnGetBetterLots)
        Me.Controls.Add(Me.dgBetterLots)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOk)
        Me.Controls.Add(Me.lblQtyAvailable)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtQty)
        Me.Controls.Add(Me.lblQty)
        Me.Controls.Add(Me.lblLotNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.Name = "frmPickOrderLotInfo"
        Me.Text = "Lot Information"
        Me.ResumeLayout(False)

    End Sub
End Class
