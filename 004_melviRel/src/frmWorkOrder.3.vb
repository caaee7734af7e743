#Region " Imports "

Imports CustomObjects
Imports CustomObjects.dataAccess
Imports PartLookUpBox
Imports CustomObjects.returnObject
Imports CodeBetter.Json

#End Region

Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form

#Region " Methods "

#Region "Windows Code"

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.tpMain = New System.Windows.Forms.TabPage()
        Me.btnBuildGood = New System.Windows.Forms.Button()
        Me.btnVerifyWO = New System.Windows.Forms.Button()
        Me.picRefreshAll = New System.Windows.Forms.PictureBox()
        Me.btnSetStatus = New System.Windows.Forms.Button()
        Me.lblWONumber = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.btnSignature = New System.Windows.Forms.Button()
        Me.lblDueDate = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.btnViewAllTaskNotes = New System.Windows.Forms.Button()
        Me.lblTaskNotes = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.ddStatus = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.tpClient = New System.Windows.Forms.TabPage()
        Me.pbMapPlaceholder = New System.Windows.Forms.PictureBox()
        Me.lblLocationName = New System.Windows.Forms.Label()
        Me.lblClientName = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.tpMaterials = New System.Windows.Forms.TabPage()
        Me.btnUoM = New System.Windows.Forms.Button()
        Me.btnAddDetail = New System.Windows.Forms.Button()
        Me.picRefresh = New System.Windows.Forms.PictureBox()
        Me.txtLot = New System.Windows.Forms.TextBox()
        Me.btnSaveItemsToWO = New System.Windows.Forms.Button()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.picLookup = New System.Windows.Forms.PictureBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.cmbPartNumber = New System.Windows.Forms.SmartComboBox()
        Me.txtQtySN = New System.Windows.Forms.TextBox()
        Me.lblSN = New System.Windows.Forms.Label()
        Me.txtBin = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.dgWorkOrderLines = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumn1 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn3 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumn4 = New System.Windows.Forms.DataGridTextBoxColumn
        Me.tpCustom = New System.Windows.Forms.TabPage
        Me.pnlCustoms = New System.Windows.Forms.Panel
        Me.lblCustom20 = New System.Windows.Forms.Label
        Me.txtCustom20 = New System.Windows.Forms.TextBox
        Me.lblCustom19 = New System.Windows.Forms.Label
        Me.txtCustom19 = New System.Windows.Forms.TextBox
        Me.lblCustom18 = New System.Windows.Forms.Label
        Me.txtCustom18 = New System.Windows.Forms.TextBox
        Me.lblCustom17 = New System.Windows.Forms.Label
        Me.txtCustom17 = New System.Windows.Forms.TextBox
        Me.lblCustom16 = New System.Windows.Forms.Label
        Me.txtCustom16 = New System.Windows.Forms.TextBox
        Me.lblCustom15 = New System.Windows.Forms.Label
        Me.txtCustom15 = New System.Windows.Forms.TextBox
        Me.lblCustom14 = New System.Windows.Forms.Label
        Me.txtCustom14 = New System.Windows.Forms.TextBox
        Me.lblCustom13 = New System.Windows.Forms.Label
        Me.txtCustom13 = New System.Windows.Forms.TextBox
        Me.lblCustom12 = New System.Windows.Forms.Label
        Me.txtCustom12 = New System.Windows.Forms.TextBox
        Me.lblCustom11 = New System.Windows.Forms.Label
        Me.txtCustom11 = New System.Windows.Forms.TextBox
        Me.lblCustom10 = New System.Windows.Forms.Label
        Me.txtCustom10 = New System.Windows.Forms.TextBox
        Me.btnSaveInfo = New System.Windows.Forms.Button
        Me.lblCustomNumber4 = New System.Windows.Forms.Label
        Me.lblCustomNumber3 = New System.Windows.Forms.Label
        Me.lblCustomNumber1 = New System.Windows.Forms.Label
        Me.lblCustomNumber2 = New System.Windows.Forms.Label
        Me.txtCustomNumber4 = New System.Windows.Forms.TextBox
        Me.txtCustomNumber1 = New System.Windows.Forms.TextBox
        Me.txtCustomNumber2 = New System.Windows.Forms.TextBox
        Me.txtCustomNumber3 = New System.Windows.Forms.TextBox
        Me.lblCustom9 = New System.Windows.Forms.Label
        Me.lblCustom8 = New System.Windows.Forms.Label
        Me.lblCustom4 = New System.Windows.Forms.Label
        Me.lblCustom5 = New System.Windows.Forms.Label
        Me.lblCustom6 = New System.Windows.Forms.Label
        Me.lblCustom3 = New System.Windows.Forms.Label
        Me.lblCustom7 = New System.Windows.Forms.Label
        Me.lblCustom1 = New System.Windows.Forms.Label
        Me.lblCustom2 = New System.Windows.Forms.Label
        Me.txtCustom7 = New System.Windows.Forms.TextBox
        Me.txtCustom6 = New System.Windows.Forms.TextBox
        Me.txtCustom5 = New System.Windows.Forms.TextBox
        Me.txtCustom4 = New System.Windows.Forms.TextBox
        Me.txtCustom1 = New System.Windows.Forms.TextBox
        Me.txtCustom2 = New System.Windows.Forms.TextBox
        Me.txtCustom3 = New System.Windows.Forms.TextBox
        Me.txtCustom8 = New System.Windows.Forms.TextBox
        Me.txtCustom9 = New System.Windows.Forms.TextBox
        Me.ScrollInfo = New System.Windows.Forms.VScrollBar
        Me.tpLabor = New System.Windows.Forms.TabPage()
        Me.lblInProcessNotes = New System.Windows.Forms.Label()
        Me.btnAddProcessNotes = New System.Windows.Forms.Button()
        Me.lblHours = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.btnAddLabor = New System.Windows.Forms.Button()
        Me.btnHoursMinus = New System.Windows.Forms.Button()
        Me.btnHoursPlus = New System.Windows.Forms.Button()
        Me.txtHours = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.btnLoadWO = New System.Windows.Forms.Button
        Me.printWorkOrder = New System.Windows.Forms.Button
        Me.TabControl1.SuspendLayout()
        Me.tpMain.SuspendLayout()
        Me.tpClient.SuspendLayout()
        Me.tpMaterials.SuspendLayout()
        Me.tpCustom.SuspendLayout()
        Me.pnlCustoms.SuspendLayout()
        Me.tpLabor.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tpMain)
        Me.TabControl1.Controls.Add(Me.tpClient)
        Me.TabControl1.Controls.Add(Me.tpMaterials)
        Me.TabControl1.Controls.Add(Me.tpCustom)
        Me.TabControl1.Controls.Add(Me.tpLabor)
        Me.TabControl1.Enabled = False
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 296)
        Me.TabControl1.TabIndex = 1
        '
        'tpMain
        '
        Me.tpMain.Controls.Add(Me.printWorkOrder)
        Me.tpMain.Controls.Add(Me.btnBuildGood)
        Me.tpMain.Controls.Add(Me.btnVerifyWO)
        Me.tpMain.Controls.Add(Me.picRefreshAll)
        Me.tpMain.Controls.Add(Me.btnSetStatus)
        Me.tpMain.Controls.Add(Me.lblWONumber)
        Me.tpMain.Controls.Add(Me.Label15)
        Me.tpMain.Controls.Add(Me.btnSignature)
        Me.tpMain.Controls.Add(Me.lblDueDate)
        Me.tpMain.Controls.Add(Me.Label12)
        Me.tpMain.Controls.Add(Me.btnViewAllTaskNotes)
        Me.tpMain.Controls.Add(Me.lblTaskNotes)
        Me.tpMain.Controls.Add(Me.Label2)
        Me.tpMain.Controls.Add(Me.ddStatus)
        Me.tpMain.Controls.Add(Me.Label1)
        Me.tpMain.Controls.Add(Me.btnPrint)
        Me.tpMain.Location = New System.Drawing.Point(4, 25)
        Me.tpMain.Name = "tpMain"
        Me.tpMain.Size = New System.Drawing.Size(232, 267)
        Me.tpMain.Text = "Main"
        '
        'btnBuildGood
        '
        Me.btnBuildGood.Location = New System.Drawing.Point(1, 215)
        Me.btnBuildGood.Name = "btnBuildGood"
        Me.btnBuildGood.Size = New System.Drawing.Size(149, 24)
        Me.btnBuildGood.TabIndex = 22
        Me.btnBuildGood.Text = "Build Finished Good"
        Me.btnBuildGood.Visible = False
        '
        'btnVerifyWO
        '
        Me.btnVerifyWO.Location = New System.Drawing.Point(156, 240)
        Me.btnVerifyWO.Name = "btnVerifyWO"
        Me.btnVerifyWO.Size = New System.Drawing.Size(72, 24)
        Me.btnVerifyWO.TabIndex = 13
        Me.btnVerifyWO.Text = "Verify WO"
        '
        'picRefreshAll
        '
        Me.picRefreshAll.Location = New System.Drawing.Point(200, 88)
        Me.picRefreshAll.Name = "picRefreshAll"
        Me.picRefreshAll.Size = New System.Drawing.Size(23, 23)
        '
        'btnSetStatus
        '
        Me.btnSetStatus.Enabled = False
        Me.btnSetStatus.Location = New System.Drawing.Point(152, 40)
        Me.btnSetStatus.Name = "btnSetStatus"
        Me.btnSetStatus.Size = New System.Drawing.Size(72, 26)
        Me.btnSetStatus.TabIndex = 1
        Me.btnSetStatus.Text = "Set Status"
        '
        'lblWONumber
        '
        Me.lblWONumber.Location = New System.Drawing.Point(96, 8)
        Me.lblWONumber.Name = "lblWONumber"
        Me.lblWONumber.Size = New System.Drawing.Size(120, 16)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 8)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(96, 16)
        Me.Label15.Text = "Work Order #:"
        '
        'btnSignature
        '
        Me.btnSignature.Location = New System.Drawing.Point(83, 240)
        Me.btnSignature.Name = "btnSignature"
        Me.btnSignature.Size = New System.Drawing.Size(72, 24)
        Me.btnSignature.TabIndex = 4
        Me.btnSignature.Text = "Signature"
        '
        'lblDueDate
        '
        Me.lblDueDate.Location = New System.Drawing.Point(96, 72)
        Me.lblDueDate.Name = "lblDueDate"
        Me.lblDueDate.Size = New System.Drawing.Size(120, 16)
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 72)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(96, 16)
        Me.Label12.Text = "Scheduled Date:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'btnViewAllTaskNotes
        '
        Me.btnViewAllTaskNotes.Font = New System.Drawing.Font("Tahoma", 8.25!, System.Drawing.FontStyle.Regular)
        Me.btnViewAllTaskNotes.Location = New System.Drawing.Point(80, 96)
        Me.btnViewAllTaskNotes.Name = "btnViewAllTaskNotes"
        Me.btnViewAllTaskNotes.Size = New System.Drawing.Size(104, 16)
        Me.btnViewAllTaskNotes.TabIndex = 7
        Me.btnViewAllTaskNotes.Text = "View All Notes"
        '
        'lblTaskNotes
        '
        Me.lblTaskNotes.Location = New System.Drawing.Point(0, 120)
        Me.lblTaskNotes.Name = "lblTaskNotes"
        Me.lblTaskNotes.Size = New System.Drawing.Size(224, 91)
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label2.Location = New System.Drawing.Point(0, 96)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Task Notes:"
        '
        'ddStatus
        '
        Me.ddStatus.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Regular)
        Me.ddStatus.Location = New System.Drawing.Point(0, 40)
        Me.ddStatus.Name = "ddStatus"
        Me.ddStatus.Size = New System.Drawing.Size(152, 26)
        Me.ddStatus.TabIndex = 11
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 24)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "Status:"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(28, 176)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 24)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "Print WO#"
        Me.btnPrint.Visible = False
        '
        'tpClient
        '
        Me.tpClient.Controls.Add(Me.pbMapPlaceholder)
        Me.tpClient.Controls.Add(Me.lblLocationName)
        Me.tpClient.Controls.Add(Me.lblClientName)
        Me.tpClient.Controls.Add(Me.Label3)
        Me.tpClient.Controls.Add(Me.Label4)
        Me.tpClient.Location = New System.Drawing.Point(4, 25)
        Me.tpClient.Name = "tpClient"
        Me.tpClient.Size = New System.Drawing.Size(232, 267)
        Me.tpClient.Text = "Client"
        '
        'pbMapPlaceholder
        '
        Me.pbMapPlaceholder.Location = New System.Drawing.Point(0, 168)
        Me.pbMapPlaceholder.Name = "pbMapPlaceholder"
        Me.pbMapPlaceholder.Size = New System.Drawing.Size(224, 104)
        Me.pbMapPlaceholder.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        Me.pbMapPlaceholder.Visible = False
        '
        'lblLocationName
        '
        Me.lblLocationName.ForeColor = System.Drawing.SystemColors.HotTrack
        Me.lblLocationName.Location = New System.Drawing.Point(0, 64)
        Me.lblLocationName.Name = "lblLocationName"
        Me.lblLocationName.Size = New System.Drawing.Size(224, 96)
        Me.lblLocationName.Text = "No Address Loaded"
        '
        'lblClientName
        '
        Me.lblClientName.Location = New System.Drawing.Point(0, 24)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(224, 16)
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label3.Location = New System.Drawing.Point(0, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Client:"
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label4.Location = New System.Drawing.Point(0, 48)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 16)
        Me.Label4.Text = "Location:"
        '
        'tpMaterials
        '
        Me.tpMaterials.Controls.Add(Me.btnUoM)
        Me.tpMaterials.Controls.Add(Me.btnAddDetail)
        Me.tpMaterials.Controls.Add(Me.picRefresh)
        Me.tpMaterials.Controls.Add(Me.txtLot)
        Me.tpMaterials.Controls.Add(Me.btnSaveItemsToWO)
        Me.tpMaterials.Controls.Add(Me.lblMessage)
        Me.tpMaterials.Controls.Add(Me.picLookup)
        Me.tpMaterials.Controls.Add(Me.Label8)
        Me.tpMaterials.Controls.Add(Me.cmbPartNumber)
        Me.tpMaterials.Controls.Add(Me.txtQtySN)
        Me.tpMaterials.Controls.Add(Me.lblSN)
        Me.tpMaterials.Controls.Add(Me.txtBin)
        Me.tpMaterials.Controls.Add(Me.Label6)
        Me.tpMaterials.Controls.Add(Me.dgWorkOrderLines)
        Me.tpMaterials.Location = New System.Drawing.Point(4, 25)
        Me.tpMaterials.Name = "tpMaterials"
        Me.tpMaterials.Size = New System.Drawing.Size(232, 267)
        Me.tpMaterials.Text = "Material"
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(193, 56)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 19
        Me.btnUoM.Text = "UoM"
        '
        'btnAddDetail
        '
        Me.btnAddDetail.Location = New System.Drawing.Point(41, 85)
        Me.btnAddDetail.Name = "btnAddDetail"
        Me.btnAddDetail.Size = New System.Drawing.Size(38, 25)
        Me.btnAddDetail.TabIndex = 12
        Me.btnAddDetail.Text = "ADD"
        Me.btnAddDetail.Visible = False
        '
        'picRefresh
        '
        Me.picRefresh.Location = New System.Drawing.Point(0, 88)
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Size = New System.Drawing.Size(23, 23)
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(104, 56)
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(92, 23)
        Me.txtLot.TabIndex = 1
        Me.txtLot.Visible = False
        '
        'btnSaveItemsToWO
        '
        Me.btnSaveItemsToWO.Location = New System.Drawing.Point(128, 80)
        Me.btnSaveItemsToWO.Name = "btnSaveItemsToWO"
        Me.btnSaveItemsToWO.Size = New System.Drawing.Size(88, 24)
        Me.btnSaveItemsToWO.TabIndex = 2
        Me.btnSaveItemsToWO.Text = "Save to WO"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(0, 240)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(224, 30)
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(192, 32)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 8)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(32, 16)
        Me.Label8.Text = "PN:"
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.isValid = True
        Me.cmbPartNumber.Location = New System.Drawing.Point(32, 8)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.Size = New System.Drawing.Size(184, 23)
        Me.cmbPartNumber.TabIndex = 6
        Me.cmbPartNumber.UseXrefs = False
        '
        'txtQtySN
        '
        Me.txtQtySN.Location = New System.Drawing.Point(32, 56)
        Me.txtQtySN.Name = "txtQtySN"
        Me.txtQtySN.Size = New System.Drawing.Size(164, 23)
        Me.txtQtySN.TabIndex = 7
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(0, 56)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(32, 16)
        Me.lblSN.Text = "QTY:"
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(32, 32)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.Size = New System.Drawing.Size(152, 23)
        Me.txtBin.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 32)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(32, 16)
        Me.Label6.Text = "Bin:"
        '
        'dgWorkOrderLines
        '
        Me.dgWorkOrderLines.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgWorkOrderLines.Location = New System.Drawing.Point(0, 112)
        Me.dgWorkOrderLines.Name = "dgWorkOrderLines"
        Me.dgWorkOrderLines.ReadOnly = True
        Me.dgWorkOrderLines.Size = New System.Drawing.Size(240, 120)
        Me.dgWorkOrderLines.TabIndex = 11
        Me.dgWorkOrderLines.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn1)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn3)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumn4)
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'DataGridTextBoxColumn1
        '
        Me.DataGridTextBoxColumn1.Format = ""
        Me.DataGridTextBoxColumn1.FormatInfo = Nothing
        Me.DataGridTextBoxColumn1.HeaderText = "Part"
        Me.DataGridTextBoxColumn1.MappingName = "PartName"
        '
        'DataGridTextBoxColumn3
        '
        Me.DataGridTextBoxColumn3.Format = ""
        Me.DataGridTextBoxColumn3.FormatInfo = Nothing
        Me.DataGridTextBoxColumn3.HeaderText = "QTY"
        Me.DataGridTextBoxColumn3.MappingName = "QTY"
        '
        'DataGridTextBoxColumn4
        '
        Me.DataGridTextBoxColumn4.Format = ""
        Me.DataGridTextBoxColumn4.FormatInfo = Nothing
        Me.DataGridTextBoxColumn4.HeaderText = "Picked"
        Me.DataGridTextBoxColumn4.MappingName = "QTYPicked"
        '
        'tpCustom
        '
        Me.tpCustom.Controls.Add(Me.pnlCustoms)
        Me.tpCustom.Controls.Add(Me.ScrollInfo)
        Me.tpCustom.Location = New System.Drawing.Point(4, 25)
        Me.tpCustom.Name = "tpCustom"
        Me.tpCustom.Size = New System.Drawing.Size(232, 267)
        Me.tpCustom.Text = "Info"
        '
        'pnlCustoms
        '
        Me.pnlCustoms.Controls.Add(Me.lblCustom20)
        Me.pnlCustoms.Controls.Add(Me.txtCustom20)
        Me.pnlCustoms.Controls.Add(Me.lblCustom19)
        Me.pnlCustoms.Controls.Add(Me.txtCustom19)
        Me.pnlCustoms.Controls.Add(Me.lblCustom18)
        Me.pnlCustoms.Controls.Add(Me.txtCustom18)
        Me.pnlCustoms.Controls.Add(Me.lblCustom17)
        Me.pnlCustoms.Controls.Add(Me.txtCustom17)
        Me.pnlCustoms.Controls.Add(Me.lblCustom16)
        Me.pnlCustoms.Controls.Add(Me.txtCustom16)
        Me.pnlCustoms.Controls.Add(Me.lblCustom15)
        Me.pnlCustoms.Controls.Add(Me.txtCustom15)
        Me.pnlCustoms.Controls.Add(Me.lblCustom14)
        Me.pnlCustoms.Controls.Add(Me.txtCustom14)
        Me.pnlCustoms.Controls.Add(Me.lblCustom13)
        Me.pnlCustoms.Controls.Add(Me.txtCustom13)
        Me.pnlCustoms.Controls.Add(Me.lblCustom12)
        Me.pnlCustoms.Controls.Add(Me.txtCustom12)
        Me.pnlCustoms.Controls.Add(Me.lblCustom11)
        Me.pnlCustoms.Controls.Add(Me.txtCustom11)
        Me.pnlCustoms.Controls.Add(Me.lblCustom10)
        Me.pnlCustoms.Controls.Add(Me.txtCustom10)
        Me.pnlCustoms.Controls.Add(Me.btnSaveInfo)
        Me.pnlCustoms.Controls.Add(Me.lblCustomNumber4)
        Me.pnlCustoms.Controls.Add(Me.lblCustomNumber3)
        Me.pnlCustoms.Controls.Add(Me.lblCustomNumber1)
        Me.pnlCustoms.Controls.Add(Me.lblCustomNumber2)
        Me.pnlCustoms.Controls.Add(Me.txtCustomNumber4)
        Me.pnlCustoms.Controls.Add(Me.txtCustomNumber1)
        Me.pnlCustoms.Controls.Add(Me.txtCustomNumber2)
        Me.pnlCustoms.Controls.Add(Me.txtCustomNumber3)
        Me.pnlCustoms.Controls.Add(Me.lblCustom9)
        Me.pnlCustoms.Controls.Add(Me.lblCustom8)
        Me.pnlCustoms.Controls.Add(Me.lblCustom4)
        Me.pnlCustoms.Controls.Add(Me.lblCustom5)
        Me.pnlCustoms.Controls.Add(Me.lblCustom6)
        Me.pnlCustoms.Controls.Add(Me.lblCustom3)
        Me.pnlCustoms.Controls.Add(Me.lblCustom7)
        Me.pnlCustoms.Controls.Add(Me.lblCustom1)
        Me.pnlCustoms.Controls.Add(Me.lblCustom2)
        Me.pnlCustoms.Controls.Add(Me.txtCustom7)
        Me.pnlCustoms.Controls.Add(Me.txtCustom6)
        Me.pnlCustoms.Controls.Add(Me.txtCustom5)
        Me.pnlCustoms.Controls.Add(Me.txtCustom4)
        Me.pnlCustoms.Controls.Add(Me.txtCustom1)
        Me.pnlCustoms.Controls.Add(Me.txtCustom2)
        Me.pnlCustoms.Controls.Add(Me.txtCustom3)
        Me.pnlCustoms.Controls.Add(Me.txtCustom8)
        Me.pnlCustoms.Controls.Add(Me.txtCustom9)
        Me.pnlCustoms.Location = New System.Drawing.Point(0, 0)
        Me.pnlCustoms.Name = "pnlCustoms"
        Me.pnlCustoms.Size = New System.Drawing.Size(216, 1200)
        '
        'lblCustom20
        '
        Me.lblCustom20.Location = New System.Drawing.Point(0, 478)
        Me.lblCustom20.Name = "lblCustom20"
        Me.lblCustom20.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom20.Text = "Custom20"
        '
        'txtCustom20
        '
        Me.txtCustom20.Location = New System.Drawing.Point(0, 478)
        Me.txtCustom20.Name = "txtCustom20"
        Me.txtCustom20.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom20.TabIndex = 58
        '
        'lblCustom19
        '
        Me.lblCustom19.Location = New System.Drawing.Point(0, 452)
        Me.lblCustom19.Name = "lblCustom19"
        Me.lblCustom19.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom19.Text = "Custom19"
        '
        'txtCustom19
        '
        Me.txtCustom19.Location = New System.Drawing.Point(0, 452)
        Me.txtCustom19.Name = "txtCustom19"
        Me.txtCustom19.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom19.TabIndex = 55
        '
        'lblCustom18
        '
        Me.lblCustom18.Location = New System.Drawing.Point(0, 426)
        Me.lblCustom18.Name = "lblCustom18"
        Me.lblCustom18.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom18.Text = "Custom18"
        '
        'txtCustom18
        '
        Me.txtCustom18.Location = New System.Drawing.Point(0, 426)
        Me.txtCustom18.Name = "txtCustom18"
        Me.txtCustom18.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom18.TabIndex = 52
        '
        'lblCustom17
        '
        Me.lblCustom17.Location = New System.Drawing.Point(0, 400)
        Me.lblCustom17.Name = "lblCustom17"
        Me.lblCustom17.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom17.Text = "Custom17"
        '
        'txtCustom17
        '
        Me.txtCustom17.Location = New System.Drawing.Point(0, 400)
        Me.txtCustom17.Name = "txtCustom17"
        Me.txtCustom17.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom17.TabIndex = 49
        '
        'lblCustom16
        '
        Me.lblCustom16.Location = New System.Drawing.Point(0, 374)
        Me.lblCustom16.Name = "lblCustom16"
        Me.lblCustom16.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom16.Text = "Custom16"
        '
        'txtCustom16
        '
        Me.txtCustom16.Location = New System.Drawing.Point(0, 374)
        Me.txtCustom16.Name = "txtCustom16"
        Me.txtCustom16.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom16.TabIndex = 46
        '
        'lblCustom15
        '
        Me.lblCustom15.Location = New System.Drawing.Point(0, 348)
        Me.lblCustom15.Name = "lblCustom15"
        Me.lblCustom15.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom15.Text = "Custom15"
        '
        'txtCustom15
        '
        Me.txtCustom15.Location = New System.Drawing.Point(0, 348)
        Me.txtCustom15.Name = "txtCustom15"
        Me.txtCustom15.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom15.TabIndex = 43
        '
        'lblCustom14
        '
        Me.lblCustom14.Location = New System.Drawing.Point(0, 322)
        Me.lblCustom14.Name = "lblCustom14"
        Me.lblCustom14.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom14.Text = "Custom14"
        '
        'txtCustom14
        '
        Me.txtCustom14.Location = New System.Drawing.Point(0, 322)
        Me.txtCustom14.Name = "txtCustom14"
        Me.txtCustom14.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom14.TabIndex = 40
        '
        'lblCustom13
        '
        Me.lblCustom13.Location = New System.Drawing.Point(0, 296)
        Me.lblCustom13.Name = "lblCustom13"
        Me.lblCustom13.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom13.Text = "Custom13"
        '
        'txtCustom13
        '
        Me.txtCustom13.Location = New System.Drawing.Point(0, 296)
        Me.txtCustom13.Name = "txtCustom13"
        Me.txtCustom13.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom13.TabIndex = 37
        '
        'lblCustom12
        '
        Me.lblCustom12.Location = New System.Drawing.Point(0, 270)
        Me.lblCustom12.Name = "lblCustom12"
        Me.lblCustom12.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom12.Text = "Custom12"
        '
        'txtCustom12
        '
        Me.txtCustom12.Location = New System.Drawing.Point(0, 270)
        Me.txtCustom12.Name = "txtCustom12"
        Me.txtCustom12.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom12.TabIndex = 34
        '
        'lblCustom11
        '
        Me.lblCustom11.Location = New System.Drawing.Point(0, 244)
        Me.lblCustom11.Name = "lblCustom11"
        Me.lblCustom11.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom11.Text = "Custom11"
        '
        'txtCustom11
        '
        Me.txtCustom11.Location = New System.Drawing.Point(0, 244)
        Me.txtCustom11.Name = "txtCustom11"
        Me.txtCustom11.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom11.TabIndex = 31
        '
        'lblCustom10
        '
        Me.lblCustom10.Location = New System.Drawing.Point(0, 218)
        Me.lblCustom10.Name = "lblCustom10"
        Me.lblCustom10.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom10.Text = "Custom10"
        '
        'txtCustom10
        '
        Me.txtCustom10.Location = New System.Drawing.Point(0, 218)
        Me.txtCustom10.Name = "txtCustom10"
        Me.txtCustom10.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom10.TabIndex = 28
        '
        'btnSaveInfo
        '
        Me.btnSaveInfo.Location = New System.Drawing.Point(128, 24)
        Me.btnSaveInfo.Name = "btnSaveInfo"
        Me.btnSaveInfo.Size = New System.Drawing.Size(72, 20)
        Me.btnSaveInfo.TabIndex = 0
        Me.btnSaveInfo.Text = "Save Info"
        '
        'lblCustomNumber4
        '
        Me.lblCustomNumber4.Location = New System.Drawing.Point(0, 576)
        Me.lblCustomNumber4.Name = "lblCustomNumber4"
        Me.lblCustomNumber4.Size = New System.Drawing.Size(200, 16)
        Me.lblCustomNumber4.Text = "CustomNumber4"
        '
        'lblCustomNumber3
        '
        Me.lblCustomNumber3.Location = New System.Drawing.Point(0, 552)
        Me.lblCustomNumber3.Name = "lblCustomNumber3"
        Me.lblCustomNumber3.Size = New System.Drawing.Size(200, 16)
        Me.lblCustomNumber3.Text = "CustomNumber3"
        '
        'lblCustomNumber1
        '
        Me.lblCustomNumber1.Location = New System.Drawing.Point(0, 504)
        Me.lblCustomNumber1.Name = "lblCustomNumber1"
        Me.lblCustomNumber1.Size = New System.Drawing.Size(200, 16)
        Me.lblCustomNumber1.Text = "CustomNumber1"
        '
        'lblCustomNumber2
        '
        Me.lblCustomNumber2.Location = New System.Drawing.Point(0, 528)
        Me.lblCustomNumber2.Name = "lblCustomNumber2"
        Me.lblCustomNumber2.Size = New System.Drawing.Size(200, 16)
        Me.lblCustomNumber2.Text = "CustomNumber2"
        '
        'txtCustomNumber4
        '
        Me.txtCustomNumber4.Location = New System.Drawing.Point(0, 576)
        Me.txtCustomNumber4.Name = "txtCustomNumber4"
        Me.txtCustomNumber4.Size = New System.Drawing.Size(200, 23)
        Me.txtCustomNumber4.TabIndex = 5
        '
        'txtCustomNumber1
        '
        Me.txtCustomNumber1.Location = New System.Drawing.Point(0, 504)
        Me.txtCustomNumber1.Name = "txtCustomNumber1"
        Me.txtCustomNumber1.Size = New System.Drawing.Size(200, 23)
        Me.txtCustomNumber1.TabIndex = 6
        '
        'txtCustomNumber2
        '
        Me.txtCustomNumber2.Location = New System.Drawing.Point(0, 528)
        Me.txtCustomNumber2.Name = "txtCustomNumber2"
        Me.txtCustomNumber2.Size = New System.Drawing.Size(200, 23)
        Me.txtCustomNumber2.TabIndex = 7
        '
        'txtCustomNumber3
        '
        Me.txtCustomNumber3.Location = New System.Drawing.Point(0, 552)
        Me.txtCustomNumber3.Name = "txtCustomNumber3"
        Me.txtCustomNumber3.Size = New System.Drawing.Size(200, 23)
        Me.txtCustomNumber3.TabIndex = 8
        '
        'lblCustom9
        '
        Me.lblCustom9.Location = New System.Drawing.Point(0, 192)
        Me.lblCustom9.Name = "lblCustom9"
        Me.lblCustom9.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom9.Text = "Custom9"
        '
        'lblCustom8
        '
        Me.lblCustom8.Location = New System.Drawing.Point(0, 168)
        Me.lblCustom8.Name = "lblCustom8"
        Me.lblCustom8.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom8.Text = "Custom8"
        '
        'lblCustom4
        '
        Me.lblCustom4.Location = New System.Drawing.Point(0, 72)
        Me.lblCustom4.Name = "lblCustom4"
        Me.lblCustom4.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom4.Text = "Custom4"
        '
        'lblCustom5
        '
        Me.lblCustom5.Location = New System.Drawing.Point(0, 96)
        Me.lblCustom5.Name = "lblCustom5"
        Me.lblCustom5.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom5.Text = "Custom5"
        '
        'lblCustom6
        '
        Me.lblCustom6.Location = New System.Drawing.Point(0, 120)
        Me.lblCustom6.Name = "lblCustom6"
        Me.lblCustom6.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom6.Text = "Custom6"
        '
        'lblCustom3
        '
        Me.lblCustom3.Location = New System.Drawing.Point(0, 48)
        Me.lblCustom3.Name = "lblCustom3"
        Me.lblCustom3.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom3.Text = "Custom3"
        '
        'lblCustom7
        '
        Me.lblCustom7.Location = New System.Drawing.Point(0, 144)
        Me.lblCustom7.Name = "lblCustom7"
        Me.lblCustom7.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom7.Text = "Custom7"
        '
        'lblCustom1
        '
        Me.lblCustom1.Location = New System.Drawing.Point(0, 0)
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom1.Text = "Custom1"
        '
        'lblCustom2
        '
        Me.lblCustom2.Location = New System.Drawing.Point(0, 24)
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Size = New System.Drawing.Size(200, 16)
        Me.lblCustom2.Text = "Custom2"
        '
        'txtCustom7
        '
        Me.txtCustom7.Location = New System.Drawing.Point(0, 144)
        Me.txtCustom7.Name = "txtCustom7"
        Me.txtCustom7.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom7.TabIndex = 18
        '
        'txtCustom6
        '
        Me.txtCustom6.Location = New System.Drawing.Point(0, 120)
        Me.txtCustom6.Name = "txtCustom6"
        Me.txtCustom6.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom6.TabIndex = 19
        '
        'txtCustom5
        '
        Me.txtCustom5.Location = New System.Drawing.Point(0, 96)
        Me.txtCustom5.Name = "txtCustom5"
        Me.txtCustom5.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom5.TabIndex = 20
        '
        'txtCustom4
        '
        Me.txtCustom4.Location = New System.Drawing.Point(0, 72)
        Me.txtCustom4.Name = "txtCustom4"
        Me.txtCustom4.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom4.TabIndex = 21
        '
        'txtCustom1
        '
        Me.txtCustom1.Location = New System.Drawing.Point(0, 0)
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom1.TabIndex = 22
        '
        'txtCustom2
        '
        Me.txtCustom2.Location = New System.Drawing.Point(0, 24)
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom2.TabIndex = 23
        '
        'txtCustom3
        '
        Me.txtCustom3.Location = New System.Drawing.Point(0, 48)
        Me.txtCustom3.Name = "txtCustom3"
        Me.txtCustom3.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom3.TabIndex = 24
        '
        'txtCustom8
        '
        Me.txtCustom8.Location = New System.Drawing.Point(0, 168)
        Me.txtCustom8.Name = "txtCustom8"
        Me.txtCustom8.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom8.TabIndex = 25
        '
        'txtCustom9
        '
        Me.txtCustom9.Location = New System.Drawing.Point(0, 192)
        Me.txtCustom9.Name = "txtCustom9"
        Me.txtCustom9.Size = New System.Drawing.Size(200, 23)
        Me.txtCustom9.TabIndex = 26
        '
        'ScrollInfo
        '
        Me.ScrollInfo.Location = New System.Drawing.Point(218, 8)
        Me.ScrollInfo.Maximum = 750
        Me.ScrollInfo.Name = "ScrollInfo"
        Me.ScrollInfo.Size = New System.Drawing.Size(13, 256)
        Me.ScrollInfo.SmallChange = 5
        Me.ScrollInfo.TabIndex = 1
        '
        'tpLabor
        '
        Me.tpLabor.Controls.Add(Me.lblInProcessNotes)
        Me.tpLabor.Controls.Add(Me.btnAddProcessNotes)
        Me.tpLabor.Controls.Add(Me.lblHours)
        Me.tpLabor.Controls.Add(Me.Label11)
        Me.tpLabor.Controls.Add(Me.btnAddLabor)
        Me.tpLabor.Controls.Add(Me.btnHoursMinus)
        Me.tpLabor.Controls.Add(Me.btnHoursPlus)
        Me.tpLabor.Controls.Add(Me.txtHours)
        Me.tpLabor.Controls.Add(Me.Label10)
        Me.tpLabor.Controls.Add(Me.Label9)
        Me.tpLabor.Location = New System.Drawing.Point(4, 25)
        Me.tpLabor.Name = "tpLabor"
        Me.tpLabor.Size = New System.Drawing.Size(232, 267)
        Me.tpLabor.Text = "Labor"
        '
        'lblInProcessNotes
        '
        Me.lblInProcessNotes.Location = New System.Drawing.Point(8, 128)
        Me.lblInProcessNotes.Name = "lblInProcessNotes"
        Me.lblInProcessNotes.Size = New System.Drawing.Size(208, 136)
        Me.lblInProcessNotes.Text = "In process notes go here..."
        '
        'btnAddProcessNotes
        '
        Me.btnAddProcessNotes.Location = New System.Drawing.Point(8, 104)
        Me.btnAddProcessNotes.Name = "btnAddProcessNotes"
        Me.btnAddProcessNotes.Size = New System.Drawing.Size(208, 24)
        Me.btnAddProcessNotes.TabIndex = 1
        Me.btnAddProcessNotes.Text = "Edit In Process Notes"
        '
        'lblHours
        '
        Me.lblHours.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
        Me.lblHours.Location = New System.Drawing.Point(136, 32)
        Me.lblHours.Name = "lblHours"
        Me.lblHours.Size = New System.Drawing.Size(80, 20)
        Me.lblHours.Text = "0.00"
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
        Me.Label11.Location = New System.Drawing.Point(0, 32)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(136, 20)
        Me.Label11.Text = "Total Labor Hours:"
        '
        'btnAddLabor
        '
        Me.btnAddLabor.Location = New System.Drawing.Point(152, 64)
        Me.btnAddLabor.Name = "btnAddLabor"
        Me.btnAddLabor.Size = New System.Drawing.Size(72, 26)
        Me.btnAddLabor.TabIndex = 4
        Me.btnAddLabor.Text = "Add Labor"
        '
        'btnHoursMinus
        '
        Me.btnHoursMinus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.btnHoursMinus.Location = New System.Drawing.Point(128, 64)
        Me.btnHoursMinus.Name = "btnHoursMinus"
        Me.btnHoursMinus.Size = New System.Drawing.Size(24, 26)
        Me.btnHoursMinus.TabIndex = 5
        Me.btnHoursMinus.Text = "-"
        '
        'btnHoursPlus
        '
        Me.btnHoursPlus.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Bold)
        Me.btnHoursPlus.Location = New System.Drawing.Point(104, 64)
        Me.btnHoursPlus.Name = "btnHoursPlus"
        Me.btnHoursPlus.Size = New System.Drawing.Size(24, 26)
        Me.btnHoursPlus.TabIndex = 6
        Me.btnHoursPlus.Text = "+"
        '
        'txtHours
        '
        Me.txtHours.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
        Me.txtHours.Location = New System.Drawing.Point(48, 64)
        Me.txtHours.Name = "txtHours"
        Me.txtHours.Size = New System.Drawing.Size(56, 25)
        Me.txtHours.TabIndex = 7
        Me.txtHours.Text = "0.00"
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Tahoma", 11.25!, System.Drawing.FontStyle.Regular)
        Me.Label10.Location = New System.Drawing.Point(0, 66)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Text = "Hours:"
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Underline)
        Me.Label9.Location = New System.Drawing.Point(16, 8)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(192, 16)
        Me.Label9.Text = "Add Hours of Labor to WO below."
        '
        'btnLoadWO
        '
        Me.btnLoadWO.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.btnLoadWO.Location = New System.Drawing.Point(6, 265)
        Me.btnLoadWO.Name = "btnLoadWO"
        Me.btnLoadWO.Size = New System.Drawing.Size(80, 24)
        Me.btnLoadWO.TabIndex = 0
        Me.btnLoadWO.Text = "Open WO"
        '
        'printWorkOrder
        '
        Me.printWorkOrder.Location = New System.Drawing.Point(152, 215)
        Me.printWorkOrder.Name = "printWorkOrder"
        Me.printWorkOrder.Size = New System.Drawing.Size(78, 24)
        Me.printWorkOrder.TabIndex = 31
        Me.printWorkOrder.Text = "Print"
        '
        'frmWorkOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnLoadWO)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWorkOrder"
        Me.Text = "Work Order"
        Me.TabControl1.ResumeLayout(False)
        Me.tpMain.ResumeLayout(False)
        Me.tpClient.ResumeLayout(False)
        Me.tpMaterials.ResumeLayout(False)
        Me.tpCustom.ResumeLayout(False)
        Me.pnlCustoms.ResumeLayout(False)
        Me.tpLabor.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

#End Region

End Class
