Partial Class frmTechCount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents partName As System.Windows.Forms.TextBox
    Friend WithEvents partLookup As System.Windows.Forms.PictureBox
    Friend WithEvents ckContinue As System.Windows.Forms.CheckBox
    Friend WithEvents picRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents lblLoading As System.Windows.Forms.Label
    Friend WithEvents btnAddLotNumber As System.Windows.Forms.Button
    Private WithEvents txtLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblLotNumber As System.Windows.Forms.Label
    Friend WithEvents pnlPNCtrls As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtActQty As System.Windows.Forms.TextBox
    Friend WithEvents txtExpQty As System.Windows.Forms.TextBox
    Friend WithEvents pnlSerCtrls As System.Windows.Forms.Panel
    Friend WithEvents txtSNScan As System.Windows.Forms.TextBox
    Friend WithEvents lvScanned As System.Windows.Forms.ListView
    Friend WithEvents lvScanNeeded As System.Windows.Forms.ListView
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents btnNext1 As System.Windows.Forms.Button
    Friend WithEvents btnNext2 As System.Windows.Forms.Button
    Friend WithEvents btnSaveItem As System.Windows.Forms.Button
    Friend WithEvents timPNChanged As System.Windows.Forms.Timer
    Friend WithEvents lblLotSN As System.Windows.Forms.Label
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtLotQty As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmTechCount))
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBin = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.pnlPNCtrls = New System.Windows.Forms.Panel()
        Me.btnNext1 = New System.Windows.Forms.Button()
        Me.txtExpQty = New System.Windows.Forms.TextBox()
        Me.txtActQty = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.partName = New System.Windows.Forms.TextBox()
        Me.partLookup = New System.Windows.Forms.PictureBox()
        Me.pnlSerCtrls = New System.Windows.Forms.Panel()
        Me.txtLotNumber = New System.Windows.Forms.TextBox()
        Me.lblLotNumber = New System.Windows.Forms.Label()
        Me.btnAddLotNumber = New System.Windows.Forms.Button()
        Me.txtSNScan = New System.Windows.Forms.TextBox()
        Me.lvScanned = New System.Windows.Forms.ListView()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.lblLotSN = New System.Windows.Forms.Label()
        Me.txtLotQty = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.lvScanNeeded = New System.Windows.Forms.ListView()
        Me.btnNext2 = New System.Windows.Forms.Button()
        Me.btnSaveItem = New System.Windows.Forms.Button()
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.picRefresh = New System.Windows.Forms.PictureBox()
        Me.timPNChanged = New System.Windows.Forms.Timer()
        Me.ckContinue = New System.Windows.Forms.CheckBox()
        Me.lblLoading = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.pnlPNCtrls.SuspendLayout()
        Me.pnlSerCtrls.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(0, 23)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Bin :"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(40, 23)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.Size = New System.Drawing.Size(191, 23)
        Me.txtBin.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 7)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.Text = "PN :"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlPNCtrls
        '
        Me.pnlPNCtrls.Controls.Add(Me.btnNext1)
        Me.pnlPNCtrls.Controls.Add(Me.txtExpQty)
        Me.pnlPNCtrls.Controls.Add(Me.txtActQty)
        Me.pnlPNCtrls.Controls.Add(Me.Label4)
        Me.pnlPNCtrls.Controls.Add(Me.Label5)
        Me.pnlPNCtrls.Location = New System.Drawing.Point(-1, 26)
        Me.pnlPNCtrls.Name = "pnlPNCtrls"
        Me.pnlPNCtrls.Size = New System.Drawing.Size(234, 182)
        '
        'btnNext1
        '
        Me.btnNext1.Location = New System.Drawing.Point(24, 68)
        Me.btnNext1.Name = "btnNext1"
        Me.btnNext1.Size = New System.Drawing.Size(184, 17)
        Me.btnNext1.TabIndex = 0
        Me.btnNext1.Text = "Save"
        '
        'txtExpQty
        '
        Me.txtExpQty.Location = New System.Drawing.Point(112, 16)
        Me.txtExpQty.Name = "txtExpQty"
        Me.txtExpQty.ReadOnly = True
        Me.txtExpQty.Size = New System.Drawing.Size(100, 23)
        Me.txtExpQty.TabIndex = 1
        '
        'txtActQty
        '
        Me.txtActQty.Location = New System.Drawing.Point(112, 40)
        Me.txtActQty.Name = "txtActQty"
        Me.txtActQty.Size = New System.Drawing.Size(100, 23)
        Me.txtActQty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(8, 40)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.Text = "Actual Qty:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 16)
        Me.Label5.Text = "Expected Qty:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'partName
        '
        Me.partName.Location = New System.Drawing.Point(40, 3)
        Me.partName.Name = "partName"
        Me.partName.Size = New System.Drawing.Size(120, 23)
        Me.partName.TabIndex = 5
        '
        'partLookup
        '
        Me.partLookup.Location = New System.Drawing.Point(165, 2)
        Me.partLookup.Name = "partLookup"
        Me.partLookup.Size = New System.Drawing.Size(23, 23)
        '
        'pnlSerCtrls
        '
        Me.pnlSerCtrls.Controls.Add(Me.btnSave)
        Me.pnlSerCtrls.Controls.Add(Me.txtLotNumber)
        Me.pnlSerCtrls.Controls.Add(Me.lblLotNumber)
        Me.pnlSerCtrls.Controls.Add(Me.btnAddLotNumber)
        Me.pnlSerCtrls.Controls.Add(Me.txtSNScan)
        Me.pnlSerCtrls.Controls.Add(Me.lvScanned)
        Me.pnlSerCtrls.Controls.Add(Me.PictureBox1)
        Me.pnlSerCtrls.Controls.Add(Me.lblLotSN)
        Me.pnlSerCtrls.Controls.Add(Me.txtLotQty)
        Me.pnlSerCtrls.Controls.Add(Me.Label6)
        Me.pnlSerCtrls.Controls.Add(Me.lvScanNeeded)
        Me.pnlSerCtrls.Location = New System.Drawing.Point(-1, 26)
        Me.pnlSerCtrls.Name = "pnlSerCtrls"
        Me.pnlSerCtrls.Size = New System.Drawing.Size(234, 200)
        '
        'txtLotNumber
        '
        Me.txtLotNumber.Location = New System.Drawing.Point(40, 26)
        Me.txtLotNumber.Name = "txtLotNumber"
        Me.txtLotNumber.Size = New System.Drawing.Size(120, 23)
        Me.txtLotNumber.TabIndex = 13
        '
        'lblLotNumber
        '
        Me.lblLotNumber.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblLotNumber.Location = New System.Drawing.Point(9, 26)
        Me.lblLotNumber.Name = "lblLotNumber"
        Me.lblLotNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblLotNumber.Text = "LN :"
        '
        'btnAddLotNumber
        '
        Me.btnAddLotNumber.Location = New System.Drawing.Point(161, 4)
        Me.btnAddLotNumber.Name = "btnAddLotNumber"
        Me.btnAddLotNumber.Size = New System.Drawing.Size(72, 20)
        Me.btnAddLotNumber.TabIndex = 8
        Me.btnAddLotNumber.Text = "Add Lot#"
        Me.btnAddLotNumber.Visible = False
        '
        'txtSNScan
        '
        Me.txtSNScan.Location = New System.Drawing.Point(40, 2)
        Me.txtSNScan.Name = "txtSNScan"
        Me.txtSNScan.Size = New System.Drawing.Size(120, 23)
        Me.txtSNScan.TabIndex = 5
        '
        'lvScanned
        '
        Me.lvScanned.Location = New System.Drawing.Point(20, 130)
        Me.lvScanned.Name = "lvScanned"
        Me.lvScanned.Size = New System.Drawing.Size(214, 75)
        Me.lvScanned.TabIndex = 1
        Me.lvScanned.View = System.Windows.Forms.View.List
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 51)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(20, 152)
        '
        'lblLotSN
        '
        Me.lblLotSN.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblLotSN.Location = New System.Drawing.Point(8, 3)
        Me.lblLotSN.Name = "lblLotSN"
        Me.lblLotSN.Size = New System.Drawing.Size(32, 20)
        Me.lblLotSN.Text = "SN :"
        Me.lblLotSN.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'txtLotQty
        '
        Me.txtLotQty.Location = New System.Drawing.Point(194, 2)
        Me.txtLotQty.Name = "txtLotQty"
        Me.txtLotQty.Size = New System.Drawing.Size(40, 23)
        Me.txtLotQty.TabIndex = 6
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(160, 3)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 20)
        Me.Label6.Text = "Qty:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lvScanNeeded
        '
        Me.lvScanNeeded.Location = New System.Drawing.Point(20, 51)
        Me.lvScanNeeded.Name = "lvScanNeeded"
        Me.lvScanNeeded.Size = New System.Drawing.Size(214, 75)
        Me.lvScanNeeded.TabIndex = 0
        Me.lvScanNeeded.View = System.Windows.Forms.View.List
        '
        'btnNext2
        '
        Me.btnNext2.Location = New System.Drawing.Point(26, 228)
        Me.btnNext2.Name = "btnNext2"
        Me.btnNext2.Size = New System.Drawing.Size(184, 17)
        Me.btnNext2.TabIndex = 4
        Me.btnNext2.Text = "Finished Counting Bin"
        '
        'btnSaveItem
        '
        Me.btnSaveItem.Location = New System.Drawing.Point(0, 0)
        Me.btnSaveItem.Name = "btnSaveItem"
        Me.btnSaveItem.Size = New System.Drawing.Size(72, 20)
        Me.btnSaveItem.TabIndex = 0
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.pnlSerCtrls)
        Me.pnlDetail.Controls.Add(Me.picRefresh)
        Me.pnlDetail.Controls.Add(Me.partLookup)
        Me.pnlDetail.Controls.Add(Me.partName)
        Me.pnlDetail.Controls.Add(Me.Label3)
        Me.pnlDetail.Controls.Add(Me.btnNext2)
        Me.pnlDetail.Controls.Add(Me.pnlPNCtrls)
        Me.pnlDetail.Location = New System.Drawing.Point(0, 47)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(240, 248)
        '
        'picRefresh
        '
        Me.picRefresh.Location = New System.Drawing.Point(209, 2)
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Size = New System.Drawing.Size(23, 23)
        '
        'timPNChanged
        '
        Me.timPNChanged.Interval = 500
        '
        'ckContinue
        '
        Me.ckContinue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ckContinue.Location = New System.Drawing.Point(80, 3)
        Me.ckContinue.Name = "ckContinue"
        Me.ckContinue.Size = New System.Drawing.Size(150, 20)
        Me.ckContinue.TabIndex = 4
        Me.ckContinue.Text = "Continue Last Count"
        '
        'lblLoading
        '
        Me.lblLoading.Location = New System.Drawing.Point(8, 3)
        Me.lblLoading.Name = "lblLoading"
        Me.lblLoading.Size = New System.Drawing.Size(68, 20)
        Me.lblLoading.Visible = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(161, 26)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(70, 23)
        Me.btnSave.TabIndex = 18
        Me.btnSave.Text = "Save"
        '
        'frmTechCount
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblLoading)
        Me.Controls.Add(Me.ckContinue)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtBin)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmTechCount"
        Me.Text = "Technical Count"
        Me.pnlPNCtrls.ResumeLayout(False)
        Me.pnlSerCtrls.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
