Partial Class frmPOReceive
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents txtPO As System.Windows.Forms.TextBox
    Friend WithEvents dgPODetail As System.Windows.Forms.DataGrid
    Friend WithEvents lblClientLoc As System.Windows.Forms.Label
    Friend WithEvents txtWHSLocation As System.Windows.Forms.TextBox
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents lstWHOptions As System.Windows.Forms.ListBox
    Friend WithEvents picRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents btnDetail As System.Windows.Forms.Button
    Friend WithEvents cmbPartNumber As System.Windows.Forms.SmartComboBox
    Friend WithEvents picPartLookup As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents picPOLookup As System.Windows.Forms.PictureBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents btnAddLine As System.Windows.Forms.Button
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents btnNewBin As System.Windows.Forms.Button
    Friend WithEvents cmdAddLot As System.Windows.Forms.Button
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtPO = New System.Windows.Forms.TextBox()
        Me.lblClientName = New System.Windows.Forms.Label()
        Me.lblClientLoc = New System.Windows.Forms.Label()
        Me.dgPODetail = New System.Windows.Forms.DataGrid()
        Me.txtWHSLocation = New System.Windows.Forms.TextBox()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lstWHOptions = New System.Windows.Forms.ListBox()
        Me.picRefresh = New System.Windows.Forms.PictureBox()
        Me.btnNew = New System.Windows.Forms.Button()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.cmbPartNumber = New System.Windows.Forms.SmartComboBox()
        Me.picPartLookup = New System.Windows.Forms.PictureBox()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.cmdAddLot = New System.Windows.Forms.Button()
        Me.btnNewBin = New System.Windows.Forms.Button()
        Me.btnUoM = New System.Windows.Forms.Button()
        Me.btnAddLine = New System.Windows.Forms.Button()
        Me.picLookup = New System.Windows.Forms.PictureBox()
        Me.picPOLookup = New System.Windows.Forms.PictureBox()
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPO
        '
        Me.txtPO.Location = New System.Drawing.Point(32, 8)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(136, 23)
        Me.txtPO.TabIndex = 0
        '
        'lblClientName
        '
        Me.lblClientName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblClientName.Location = New System.Drawing.Point(64, 0)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(144, 16)
        '
        'lblClientLoc
        '
        Me.lblClientLoc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblClientLoc.Location = New System.Drawing.Point(64, 16)
        Me.lblClientLoc.Name = "lblClientLoc"
        Me.lblClientLoc.Size = New System.Drawing.Size(144, 16)
        '
        'dgPODetail
        '
        Me.dgPODetail.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPODetail.Location = New System.Drawing.Point(0, 32)
        Me.dgPODetail.Name = "dgPODetail"
        Me.dgPODetail.Size = New System.Drawing.Size(240, 88)
        Me.dgPODetail.TabIndex = 13
        '
        'txtWHSLocation
        '
        Me.txtWHSLocation.Location = New System.Drawing.Point(120, 144)
        Me.txtWHSLocation.Name = "txtWHSLocation"
        Me.txtWHSLocation.Size = New System.Drawing.Size(88, 23)
        Me.txtWHSLocation.TabIndex = 1
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(32, 187)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(167, 23)
        Me.txtSerialNumber.TabIndex = 10
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(144, 211)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 20)
        Me.btnSave.TabIndex = 2
        Me.btnSave.Text = "Save"
        '
        'chkPrint
        '
        Me.chkPrint.Location = New System.Drawing.Point(3, 213)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(59, 16)
        Me.chkPrint.TabIndex = 3
        Me.chkPrint.Text = "Print"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "Doc#"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 0)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Client"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 16)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Location"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 146)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.Text = "BIN"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 124)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "PN"
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(0, 189)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(40, 16)
        Me.lblSN.Text = "SN"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Location = New System.Drawing.Point(2, 267)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 29)
        '
        'lstWHOptions
        '
        Me.lstWHOptions.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lstWHOptions.Location = New System.Drawing.Point(32, 144)
        Me.lstWHOptions.Name = "lstWHOptions"
        Me.lstWHOptions.Size = New System.Drawing.Size(88, 41)
        Me.lstWHOptions.TabIndex = 7
        '
        'picRefresh
        '
        Me.picRefresh.Location = New System.Drawing.Point(208, 8)
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Size = New System.Drawing.Size(23, 23)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(192, 8)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(48, 22)
        Me.btnNew.TabIndex = 3
        Me.btnNew.Text = "Open"
        '
        'btnDetail
        '
        Me.btnDetail.Location = New System.Drawing.Point(200, 120)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(40, 20)
        Me.btnDetail.TabIndex = 14
        Me.btnDetail.Text = "Det."
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.isValid = True
        Me.cmbPartNumber.Location = New System.Drawing.Point(32, 120)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.Size = New System.Drawing.Size(168, 23)
        Me.cmbPartNumber.TabIndex = 0
        Me.cmbPartNumber.UseXrefs = False
        '
        'picPartLookup
        '
        Me.picPartLookup.Location = New System.Drawing.Point(176, 120)
        Me.picPartLookup.Name = "picPartLookup"
        Me.picPartLookup.Size = New System.Drawing.Size(23, 23)
        Me.picPartLookup.Visible = False
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.cmdAddLot)
        Me.pnlDetail.Controls.Add(Me.btnNewBin)
        Me.pnlDetail.Controls.Add(Me.btnUoM)
        Me.pnlDetail.Controls.Add(Me.btnAddLine)
        Me.pnlDetail.Controls.Add(Me.cmbPartNumber)
        Me.pnlDetail.Controls.Add(Me.txtWHSLocation)
        Me.pnlDetail.Controls.Add(Me.btnSave)
        Me.pnlDetail.Controls.Add(Me.chkPrint)
        Me.pnlDetail.Controls.Add(Me.Label2)
        Me.pnlDetail.Controls.Add(Me.Label3)
        Me.pnlDetail.Controls.Add(Me.lstWHOptions)
        Me.pnlDetail.Controls.Add(Me.picPartLookup)
        Me.pnlDetail.Controls.Add(Me.picRefresh)
        Me.pnlDetail.Controls.Add(Me.txtSerialNumber)
        Me.pnlDetail.Controls.Add(Me.lblClientName)
        Me.pnlDetail.Controls.Add(Me.lblClientLoc)
        Me.pnlDetail.Controls.Add(Me.dgPODetail)
        Me.pnlDetail.Controls.Add(Me.btnDetail)
        Me.pnlDetail.Controls.Add(Me.Label5)
        Me.pnlDetail.Controls.Add(Me.Label4)
        Me.pnlDetail.Controls.Add(Me.picLookup)
        Me.pnlDetail.Controls.Add(Me.lblSN)
        Me.pnlDetail.Enabled = False
        Me.pnlDetail.Location = New System.Drawing.Point(0, 32)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(240, 232)
        '
        'cmdAddLot
        '
        Me.cmdAddLot.Location = New System.Drawing.Point(176, 187)
        Me.cmdAddLot.Name = "cmdAddLot"
        Me.cmdAddLot.Size = New System.Drawing.Size(22, 22)
        Me.cmdAddLot.TabIndex = 51
        Me.cmdAddLot.Text = "+"
        Me.cmdAddLot.Visible = False
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(121, 168)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(86, 16)
        Me.btnNewBin.TabIndex = 40
        Me.btnNewBin.Text = "New Bin"
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(200, 187)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 22)
        Me.btnUoM.TabIndex = 29
        Me.btnUoM.Text = "UoM"
        '
        'btnAddLine
        '
        Me.btnAddLine.Location = New System.Drawing.Point(74, 211)
        Me.btnAddLine.Name = "btnAddLine"
        Me.btnAddLine.Size = New System.Drawing.Size(46, 20)
        Me.btnAddLine.TabIndex = 18
        Me.btnAddLine.Text = "ADD"
        Me.btnAddLine.Visible = False
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(209, 144)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'picPOLookup
        '
        Me.picPOLookup.Location = New System.Drawing.Point(168, 8)
        Me.picPOLookup.Name = "picPOLookup"
        Me.picPOLookup.Size = New System.Drawing.Size(23, 23)
        '
        'frmPOReceive
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.Controls.Add(Me.txtPO)
        Me.Controls.Add(Me.picPOLookup)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPOReceive"
        Me.Text = "Receiving"
        Me.pnlDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
