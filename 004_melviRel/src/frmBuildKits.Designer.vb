Partial Public Class frmBuildKits
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents btnSetDynQtys As System.Windows.Forms.Button
    Friend WithEvents txtReqNumScan As System.Windows.Forms.TextBox
    Friend WithEvents btnOpenKR As System.Windows.Forms.Button
    Friend WithEvents btnUoMBuild As System.Windows.Forms.Button
    Friend WithEvents chkBuildToChild As System.Windows.Forms.CheckBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWHSLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPartNumber As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtBuildQty As System.Windows.Forms.TextBox
    Friend WithEvents btnUp As System.Windows.Forms.Button
    Friend WithEvents btnDown As System.Windows.Forms.Button
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnBuild As System.Windows.Forms.Button
    Friend WithEvents btnNav As System.Windows.Forms.Button
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents pnlBuildKits As System.Windows.Forms.Panel
    Friend WithEvents pnlGetMaterials As System.Windows.Forms.Panel
    Friend WithEvents lblTotalReq As System.Windows.Forms.Label
    Friend WithEvents lblKitPN As System.Windows.Forms.Label
    Friend WithEvents lblTotalBuilt As System.Windows.Forms.Label
    Friend WithEvents lblTotalLeft As System.Windows.Forms.Label
    Friend WithEvents lblTotalCanBuild As System.Windows.Forms.Label
    Friend WithEvents picBinLookup As System.Windows.Forms.PictureBox
    Friend WithEvents lblReqNum As System.Windows.Forms.Label
    Friend WithEvents picReqLookup As System.Windows.Forms.PictureBox
    Friend WithEvents cmbWipLoc As System.Windows.Forms.SmartComboBox
    Friend WithEvents dgRequests As System.Windows.Forms.DataGrid
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.dgRequests = New System.Windows.Forms.DataGrid()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lblTotalReq = New System.Windows.Forms.Label()
        Me.btnBuild = New System.Windows.Forms.Button()
        Me.btnDown = New System.Windows.Forms.Button()
        Me.btnUp = New System.Windows.Forms.Button()
        Me.txtBuildQty = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.lblKitPN = New System.Windows.Forms.Label()
        Me.lblTotalBuilt = New System.Windows.Forms.Label()
        Me.lblTotalLeft = New System.Windows.Forms.Label()
        Me.lblTotalCanBuild = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtWHSLocation = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmbPartNumber = New System.Windows.Forms.SmartComboBox()
        Me.picBinLookup = New System.Windows.Forms.PictureBox()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.btnNav = New System.Windows.Forms.Button()
        Me.lblReqNum = New System.Windows.Forms.Label()
        Me.pnlGetMaterials = New System.Windows.Forms.Panel()
        Me.btnUoM = New System.Windows.Forms.Button()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.pnlBuildKits = New System.Windows.Forms.Panel()
        Me.chkBuildToChild = New System.Windows.Forms.CheckBox()
        Me.btnUoMBuild = New System.Windows.Forms.Button()
        Me.btnSetDynQtys = New System.Windows.Forms.Button()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.chkPrint = New System.Windows.Forms.CheckBox()
        Me.cmbWipLoc = New System.Windows.Forms.SmartComboBox()
        Me.picReqLookup = New System.Windows.Forms.PictureBox()
        Me.txtReqNumScan = New System.Windows.Forms.TextBox()
        Me.btnOpenKR = New System.Windows.Forms.Button()
        Me.pnlGetMaterials.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.pnlBuildKits.SuspendLayout()
        Me.Panel2.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 16)
        Me.Label1.Text = "Request #:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 20)
        Me.Label2.Text = "WIP Loc:"
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(0, 40)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(40, 16)
        Me.lblSN.Text = "SN"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(44, 136)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(146, 23)
        Me.txtSerialNumber.TabIndex = 1
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(44, 160)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 20)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        '
        'dgRequests
        '
        Me.dgRequests.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgRequests.Location = New System.Drawing.Point(0, 12)
        Me.dgRequests.Name = "dgRequests"
        Me.dgRequests.Size = New System.Drawing.Size(238, 84)
        Me.dgRequests.TabIndex = 4
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(0, 256)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(238, 24)
        '
        'lblTotalReq
        '
        Me.lblTotalReq.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalReq.Location = New System.Drawing.Point(176, 0)
        Me.lblTotalReq.Name = "lblTotalReq"
        Me.lblTotalReq.Size = New System.Drawing.Size(48, 20)
        Me.lblTotalReq.Text = "0"
        '
        'btnBuild
        '
        Me.btnBuild.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular)
        Me.btnBuild.Location = New System.Drawing.Point(64, 150)
        Me.btnBuild.Name = "btnBuild"
        Me.btnBuild.Size = New System.Drawing.Size(170, 30)
        Me.btnBuild.TabIndex = 1
        Me.btnBuild.Text = "Verify and Build"
        '
        'btnDown
        '
        Me.btnDown.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular)
        Me.btnDown.Location = New System.Drawing.Point(60, 95)
        Me.btnDown.Name = "btnDown"
        Me.btnDown.Size = New System.Drawing.Size(30, 30)
        Me.btnDown.TabIndex = 8
        Me.btnDown.Text = "-"
        '
        'btnUp
        '
        Me.btnUp.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Bold)
        Me.btnUp.Location = New System.Drawing.Point(145, 95)
        Me.btnUp.Name = "btnUp"
        Me.btnUp.Size = New System.Drawing.Size(30, 30)
        Me.btnUp.TabIndex = 9
        Me.btnUp.Text = "+"
        '
        'txtBuildQty
        '
        Me.txtBuildQty.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular)
        Me.txtBuildQty.Location = New System.Drawing.Point(89, 95)
        Me.txtBuildQty.Name = "txtBuildQty"
        Me.txtBuildQty.Size = New System.Drawing.Size(56, 29)
        Me.txtBuildQty.TabIndex = 10
        Me.txtBuildQty.Text = "0"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular)
        Me.Label9.Location = New System.Drawing.Point(12, 96)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(56, 24)
        Me.Label9.Text = "Build"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(175, 16)
        Me.Label3.Text = "Total Number of Kits Requested:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label6.Location = New System.Drawing.Point(0, 64)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(175, 16)
        Me.Label6.Text = "Using WIP Materials, Can Build:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(0, 44)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(175, 16)
        Me.Label7.Text = "Total Number of Kits Remaining:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(0, 24)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(175, 16)
        Me.Label8.Text = "Total Number of Kits Built:"
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 14.25!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(176, 96)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(40, 24)
        Me.Label10.Text = "Kits"
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 14)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(48, 12)
        Me.Label11.Text = "Kit PN:"
        '
        'lblKitPN
        '
        Me.lblKitPN.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.lblKitPN.Location = New System.Drawing.Point(40, 14)
        Me.lblKitPN.Name = "lblKitPN"
        Me.lblKitPN.Size = New System.Drawing.Size(176, 12)
        '
        'lblTotalBuilt
        '
        Me.lblTotalBuilt.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalBuilt.Location = New System.Drawing.Point(176, 24)
        Me.lblTotalBuilt.Name = "lblTotalBuilt"
        Me.lblTotalBuilt.Size = New System.Drawing.Size(48, 20)
        Me.lblTotalBuilt.Text = "0"
        '
        'lblTotalLeft
        '
        Me.lblTotalLeft.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalLeft.Location = New System.Drawing.Point(176, 44)
        Me.lblTotalLeft.Name = "lblTotalLeft"
        Me.lblTotalLeft.Size = New System.Drawing.Size(48, 20)
        Me.lblTotalLeft.Text = "0"
        '
        'lblTotalCanBuild
        '
        Me.lblTotalCanBuild.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblTotalCanBuild.Location = New System.Drawing.Point(176, 64)
        Me.lblTotalCanBuild.Name = "lblTotalCanBuild"
        Me.lblTotalCanBuild.Size = New System.Drawing.Size(48, 20)
        Me.lblTotalCanBuild.Text = "0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 20)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.Text = "BIN"
        '
        'txtWHSLocation
        '
        Me.txtWHSLocation.Location = New System.Drawing.Point(44, 116)
        Me.txtWHSLocation.Name = "txtWHSLocation"
        Me.txtWHSLocation.Size = New System.Drawing.Size(160, 23)
        Me.txtWHSLocation.TabIndex = 2
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 0)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "PN"
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.isValid = True
        Me.cmbPartNumber.Location = New System.Drawing.Point(44, 96)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.Size = New System.Drawing.Size(160, 23)
        Me.cmbPartNumber.TabIndex = 3
        Me.cmbPartNumber.UseXrefs = False
        '
        'picBinLookup
        '
        Me.picBinLookup.Location = New System.Drawing.Point(204, 116)
        Me.picBinLookup.Name = "picBinLookup"
        Me.picBinLookup.Size = New System.Drawing.Size(23, 23)
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.Label18.Location = New System.Drawing.Point(0, 76)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(240, 16)
        Me.Label18.Text = "____________________________________________"
        '
        'btnNav
        '
        Me.btnNav.Enabled = False
        Me.btnNav.Location = New System.Drawing.Point(166, 232)
        Me.btnNav.Name = "btnNav"
        Me.btnNav.Size = New System.Drawing.Size(72, 24)
        Me.btnNav.TabIndex = 7
        Me.btnNav.Text = "Next >>"
        '
        'lblReqNum
        '
        Me.lblReqNum.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblReqNum.Location = New System.Drawing.Point(64, 0)
        Me.lblReqNum.Name = "lblReqNum"
        Me.lblReqNum.Size = New System.Drawing.Size(56, 16)
        '
        'pnlGetMaterials
        '
        Me.pnlGetMaterials.BackColor = System.Drawing.Color.Silver
        Me.pnlGetMaterials.Controls.Add(Me.btnUoM)
        Me.pnlGetMaterials.Controls.Add(Me.Label13)
        Me.pnlGetMaterials.Controls.Add(Me.txtSerialNumber)
        Me.pnlGetMaterials.Controls.Add(Me.txtWHSLocation)
        Me.pnlGetMaterials.Controls.Add(Me.cmbPartNumber)
        Me.pnlGetMaterials.Controls.Add(Me.dgRequests)
        Me.pnlGetMaterials.Controls.Add(Me.btnSave)
        Me.pnlGetMaterials.Controls.Add(Me.picBinLookup)
        Me.pnlGetMaterials.Controls.Add(Me.Panel1)
        Me.pnlGetMaterials.Enabled = False
        Me.pnlGetMaterials.Location = New System.Drawing.Point(0, 48)
        Me.pnlGetMaterials.Name = "pnlGetMaterials"
        Me.pnlGetMaterials.Size = New System.Drawing.Size(238, 184)
        '
        'btnUoM
        '
        Me.btnUoM.Enabled = False
        Me.btnUoM.Location = New System.Drawing.Point(190, 136)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 8
        Me.btnUoM.Text = "UoM"
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(8, 0)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(168, 12)
        Me.Label13.Text = "Step 1: Get Materials"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.lblSN)
        Me.Panel1.Controls.Add(Me.Label4)
        Me.Panel1.Controls.Add(Me.Label5)
        Me.Panel1.Location = New System.Drawing.Point(8, 100)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(40, 64)
        '
        'pnlBuildKits
        '
        Me.pnlBuildKits.Controls.Add(Me.chkBuildToChild)
        Me.pnlBuildKits.Controls.Add(Me.btnUoMBuild)
        Me.pnlBuildKits.Controls.Add(Me.btnSetDynQtys)
        Me.pnlBuildKits.Controls.Add(Me.Label12)
        Me.pnlBuildKits.Controls.Add(Me.btnBuild)
        Me.pnlBuildKits.Controls.Add(Me.Panel2)
        Me.pnlBuildKits.Controls.Add(Me.chkPrint)
        Me.pnlBuildKits.Location = New System.Drawing.Point(240, 48)
        Me.pnlBuildKits.Name = "pnlBuildKits"
        Me.pnlBuildKits.Size = New System.Drawing.Size(238, 244)
        '
        'chkBuildToChild
        '
        Me.chkBuildToChild.Location = New System.Drawing.Point(4, 214)
        Me.chkBuildToChild.Name = "chkBuildToChild"
        Me.chkBuildToChild.Size = New System.Drawing.Size(158, 20)
        Me.chkBuildToChild.TabIndex = 15
        Me.chkBuildToChild.Text = "Build to new child bin"
        '
        'btnUoMBuild
        '
        Me.btnUoMBuild.Location = New System.Drawing.Point(16, 182)
        Me.btnUoMBuild.Name = "btnUoMBuild"
        Me.btnUoMBuild.Size = New System.Drawing.Size(37, 23)
        Me.btnUoMBuild.TabIndex = 12
        Me.btnUoMBuild.Text = "UoM"
        '
        'btnSetDynQtys
        '
        Me.btnSetDynQtys.Location = New System.Drawing.Point(93, 186)
        Me.btnSetDynQtys.Name = "btnSetDynQtys"
        Me.btnSetDynQtys.Size = New System.Drawing.Size(121, 22)
        Me.btnSetDynQtys.TabIndex = 11
        Me.btnSetDynQtys.Text = "Set Dynamic Qtys"
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(8, 0)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(168, 12)
        Me.Label12.Text = "Step 2: Build Kit Parts"
        '
        'Panel2
        '
        Me.Panel2.Controls.Add(Me.lblTotalReq)
        Me.Panel2.Controls.Add(Me.Label3)
        Me.Panel2.Controls.Add(Me.Label6)
        Me.Panel2.Controls.Add(Me.Label7)
        Me.Panel2.Controls.Add(Me.Label8)
        Me.Panel2.Controls.Add(Me.lblTotalBuilt)
        Me.Panel2.Controls.Add(Me.lblTotalLeft)
        Me.Panel2.Controls.Add(Me.lblTotalCanBuild)
        Me.Panel2.Controls.Add(Me.btnDown)
        Me.Panel2.Controls.Add(Me.btnUp)
        Me.Panel2.Controls.Add(Me.txtBuildQty)
        Me.Panel2.Controls.Add(Me.Label9)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Location = New System.Drawing.Point(4, 16)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(230, 128)
        '
        'chkPrint
        '
        Me.chkPrint.Location = New System.Drawing.Point(4, 150)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(100, 20)
        Me.chkPrint.TabIndex = 3
        Me.chkPrint.Text = "Print"
        '
        'cmbWipLoc
        '
        Me.cmbWipLoc.Enabled = False
        Me.cmbWipLoc.isValid = True
        Me.cmbWipLoc.Location = New System.Drawing.Point(56, 28)
        Me.cmbWipLoc.Name = "cmbWipLoc"
        Me.cmbWipLoc.Size = New System.Drawing.Size(184, 23)
        Me.cmbWipLoc.TabIndex = 2
        Me.cmbWipLoc.UseXrefs = False
        '
        'picReqLookup
        '
        Me.picReqLookup.Location = New System.Drawing.Point(215, 4)
        Me.picReqLookup.Name = "picReqLookup"
        Me.picReqLookup.Size = New System.Drawing.Size(23, 23)
        '
        'txtReqNumScan
        '
        Me.txtReqNumScan.Location = New System.Drawing.Point(108, 4)
        Me.txtReqNumScan.Name = "txtReqNumScan"
        Me.txtReqNumScan.Size = New System.Drawing.Size(64, 23)
        Me.txtReqNumScan.TabIndex = 12
        '
        'btnOpenKR
        '
        Me.btnOpenKR.Location = New System.Drawing.Point(173, 4)
        Me.btnOpenKR.Name = "btnOpenKR"
        Me.btnOpenKR.Size = New System.Drawing.Size(40, 23)
        Me.btnOpenKR.TabIndex = 12
        Me.btnOpenKR.Text = "Open"
        '
        'frmBuildKits
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(482, 295)
        Me.Controls.Add(Me.btnOpenKR)
        Me.Controls.Add(Me.txtReqNumScan)
        Me.Controls.Add(Me.picReqLookup)
        Me.Controls.Add(Me.lblKitPN)
        Me.Controls.Add(Me.cmbWipLoc)
        Me.Controls.Add(Me.pnlBuildKits)
        Me.Controls.Add(Me.pnlGetMaterials)
        Me.Controls.Add(Me.lblReqNum)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.btnNav)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.Label2)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmBuildKits"
        Me.Text = "Build Kits"
        Me.pnlGetMaterials.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.pnlBuildKits.ResumeLayout(False)
        Me.Panel2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
