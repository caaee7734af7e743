Partial Public Class frmBinMove
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents btnNewBin As System.Windows.Forms.Button
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents lblPN As System.Windows.Forms.Label
    Friend WithEvents lblQtySN As System.Windows.Forms.Label
    Friend WithEvents txtQtySN As System.Windows.Forms.TextBox
    Friend WithEvents lblLotNumber As System.Windows.Forms.Label
    Friend WithEvents txtLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblFromBin As System.Windows.Forms.Label
    Friend WithEvents lblToBin As System.Windows.Forms.Label
    Friend WithEvents txtFromBin As System.Windows.Forms.TextBox
    Friend WithEvents txtToBin As System.Windows.Forms.TextBox
    Friend WithEvents txtPN As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblPN = New System.Windows.Forms.Label
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblStatus = New System.Windows.Forms.Label
        Me.lblQtySN = New System.Windows.Forms.Label
        Me.txtQtySN = New System.Windows.Forms.TextBox
        Me.lblLotNumber = New System.Windows.Forms.Label
        Me.txtLotNumber = New System.Windows.Forms.TextBox
        Me.lblFromBin = New System.Windows.Forms.Label
        Me.lblToBin = New System.Windows.Forms.Label
        Me.txtFromBin = New System.Windows.Forms.TextBox
        Me.txtToBin = New System.Windows.Forms.TextBox
        Me.btnUoM = New System.Windows.Forms.Button
        Me.btnNewBin = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblPN
        '
        Me.lblPN.Location = New System.Drawing.Point(4, 8)
        Me.lblPN.Name = "lblPN"
        Me.lblPN.Size = New System.Drawing.Size(36, 16)
        Me.lblPN.Text = "PN:"
        Me.lblPN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtPN
        '
        Me.txtPN.Location = New System.Drawing.Point(40, 4)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(164, 23)
        Me.txtPN.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(128, 264)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(108, 28)
        Me.btnSave.TabIndex = 9
        Me.btnSave.Text = "Move and Save"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(4, 204)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(232, 56)
        '
        'lblQtySN
        '
        Me.lblQtySN.Location = New System.Drawing.Point(4, 56)
        Me.lblQtySN.Name = "lblQtySN"
        Me.lblQtySN.Size = New System.Drawing.Size(36, 16)
        Me.lblQtySN.Text = "QTY:"
        Me.lblQtySN.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblQtySN.Visible = False
        '
        'txtQtySN
        '
        Me.txtQtySN.Location = New System.Drawing.Point(40, 52)
        Me.txtQtySN.Name = "txtQtySN"
        Me.txtQtySN.Size = New System.Drawing.Size(130, 23)
        Me.txtQtySN.TabIndex = 6
        Me.txtQtySN.Visible = False
        '
        'lblLotNumber
        '
        Me.lblLotNumber.Location = New System.Drawing.Point(4, 32)
        Me.lblLotNumber.Name = "lblLotNumber"
        Me.lblLotNumber.Size = New System.Drawing.Size(36, 16)
        Me.lblLotNumber.Text = "LOT:"
        Me.lblLotNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblLotNumber.Visible = False
        '
        'txtLotNumber
        '
        Me.txtLotNumber.Location = New System.Drawing.Point(40, 28)
        Me.txtLotNumber.Name = "txtLotNumber"
        Me.txtLotNumber.Size = New System.Drawing.Size(164, 23)
        Me.txtLotNumber.TabIndex = 4
        Me.txtLotNumber.Visible = False
        '
        'lblFromBin
        '
        Me.lblFromBin.Location = New System.Drawing.Point(0, 92)
        Me.lblFromBin.Name = "lblFromBin"
        Me.lblFromBin.Size = New System.Drawing.Size(72, 16)
        Me.lblFromBin.Text = "FROM BIN:"
        Me.lblFromBin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblFromBin.Visible = False
        '
        'lblToBin
        '
        Me.lblToBin.Location = New System.Drawing.Point(0, 116)
        Me.lblToBin.Name = "lblToBin"
        Me.lblToBin.Size = New System.Drawing.Size(72, 16)
        Me.lblToBin.Text = "TO BIN:"
        Me.lblToBin.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lblToBin.Visible = False
        '
        'txtFromBin
        '
        Me.txtFromBin.Location = New System.Drawing.Point(72, 88)
        Me.txtFromBin.Name = "txtFromBin"
        Me.txtFromBin.Size = New System.Drawing.Size(132, 23)
        Me.txtFromBin.TabIndex = 1
        Me.txtFromBin.Visible = False
        '
        'txtToBin
        '
        Me.txtToBin.Location = New System.Drawing.Point(72, 112)
        Me.txtToBin.Name = "txtToBin"
        Me.txtToBin.Size = New System.Drawing.Size(132, 23)
        Me.txtToBin.TabIndex = 0
        Me.txtToBin.Visible = False
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(167, 52)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 12
        Me.btnUoM.Text = "UoM"
        Me.btnUoM.Visible = False
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(132, 141)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(72, 20)
        Me.btnNewBin.TabIndex = 19
        Me.btnNewBin.TabStop = False
        Me.btnNewBin.Text = "New Bin"
        '
        'frmBinMove
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.Controls.Add(Me.btnNewBin)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.txtToBin)
        Me.Controls.Add(Me.txtFromBin)
        Me.Controls.Add(Me.lblToBin)
        Me.Controls.Add(Me.lblFromBin)
        Me.Controls.Add(Me.txtLotNumber)
        Me.Controls.Add(Me.lblLotNumber)
        Me.Controls.Add(Me.txtQtySN)
        Me.Controls.Add(Me.lblQtySN)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtPN)
        Me.Controls.Add(Me.lblPN)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmBinMove"
        Me.Text = "Lot Move"
        Me.ResumeLayout(False)

    End Sub

End Class
