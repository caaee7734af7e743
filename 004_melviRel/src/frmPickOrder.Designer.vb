Partial Class frmPickOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnAddLine As System.Windows.Forms.Button
    Friend WithEvents cbToCarton As System.Windows.Forms.CheckBox
    Friend WithEvents btnAddCarton As System.Windows.Forms.Button
    Friend WithEvents cmbActiveCarton As System.Windows.Forms.ComboBox
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents dgSalesDetail As System.Windows.Forms.DataGrid
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents dgBins As System.Windows.Forms.DataGrid
    Friend WithEvents pnlBins As System.Windows.Forms.Panel
    Friend WithEvents btnBinsClose As System.Windows.Forms.Button
    Friend WithEvents btnPrintCarton As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblClientLoc As System.Windows.Forms.Label
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents txtORD As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtWHSLocation As System.Windows.Forms.TextBox
    Friend WithEvents cmbPartNumber As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtSerialNumber As TextBoxWithPrompt
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents picRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents DataGridTextBoxColumnPart As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnQTYShipped As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnIcon As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents pnlLineControls As System.Windows.Forms.Panel
    Friend WithEvents btnDetail As System.Windows.Forms.Button
    Friend WithEvents txtLot As System.Windows.Forms.TextBox
    Friend WithEvents picORDLookup As System.Windows.Forms.PictureBox
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblClientLoc = New System.Windows.Forms.Label
        Me.lblClientName = New System.Windows.Forms.Label
        Me.txtORD = New System.Windows.Forms.TextBox
        Me.lblSN = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtWHSLocation = New System.Windows.Forms.TextBox
        Me.cmbPartNumber = New System.Windows.Forms.SmartComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.dgSalesDetail = New System.Windows.Forms.DataGrid
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle
        Me.DataGridTextBoxColumnIcon = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumnPart = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumnQTY = New System.Windows.Forms.DataGridTextBoxColumn
        Me.DataGridTextBoxColumnQTYShipped = New System.Windows.Forms.DataGridTextBoxColumn
        Me.picRefresh = New System.Windows.Forms.PictureBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.picLookup = New System.Windows.Forms.PictureBox
        Me.txtLot = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.pnlLineControls = New System.Windows.Forms.Panel
        Me.btnPrintCarton = New System.Windows.Forms.Button
        Me.btnUoM = New System.Windows.Forms.Button
        Me.btnAddCarton = New System.Windows.Forms.Button
        Me.cmbActiveCarton = New System.Windows.Forms.ComboBox
        Me.cbToCarton = New System.Windows.Forms.CheckBox
        Me.btnAddLine = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtSerialNumber = New TextBoxWithPrompt
        Me.btnDetail = New System.Windows.Forms.Button
        Me.picORDLookup = New System.Windows.Forms.PictureBox
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.dgBins = New System.Windows.Forms.DataGrid
        Me.pnlBins = New System.Windows.Forms.Panel
        Me.btnBinsClose = New System.Windows.Forms.Button
        Me.pnlLineControls.SuspendLayout()
        Me.pnlDetail.SuspendLayout()
        Me.pnlBins.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblMessage.Location = New System.Drawing.Point(0, 267)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 29)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 2)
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
        'lblClientLoc
        '
        Me.lblClientLoc.Location = New System.Drawing.Point(56, 16)
        Me.lblClientLoc.Name = "lblClientLoc"
        Me.lblClientLoc.Size = New System.Drawing.Size(144, 16)
        '
        'lblClientName
        '
        Me.lblClientName.Location = New System.Drawing.Point(56, 0)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(144, 16)
        '
        'txtORD
        '
        Me.txtORD.Location = New System.Drawing.Point(32, 2)
        Me.txtORD.Name = "txtORD"
        Me.txtORD.Size = New System.Drawing.Size(136, 23)
        Me.txtORD.TabIndex = 4
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(0, 48)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(40, 16)
        Me.lblSN.Text = "SN"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 110)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(40, 16)
        Me.Label5.Text = "PN"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.Text = "BIN"
        '
        'txtWHSLocation
        '
        Me.txtWHSLocation.Location = New System.Drawing.Point(40, 0)
        Me.txtWHSLocation.Name = "txtWHSLocation"
        Me.txtWHSLocation.Size = New System.Drawing.Size(176, 23)
        Me.txtWHSLocation.TabIndex = 4
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.isValid = True
        Me.cmbPartNumber.Location = New System.Drawing.Point(40, 110)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.Size = New System.Drawing.Size(160, 23)
        Me.cmbPartNumber.TabIndex = 9
        Me.cmbPartNumber.UseXrefs = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(144, 72)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 24)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'dgSalesDetail
        '
        Me.dgSalesDetail.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgSalesDetail.Location = New System.Drawing.Point(0, 32)
        Me.dgSalesDetail.Name = "dgSalesDetail"
        Me.dgSalesDetail.Size = New System.Drawing.Size(240, 76)
        Me.dgSalesDetail.TabIndex = 8
        Me.dgSalesDetail.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnIcon)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnPart)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnQTY)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnQTYShipped)
        Me.DataGridTableStyle1.MappingName = "Result"
        '
        'DataGridTextBoxColumnIcon
        '
        Me.DataGridTextBoxColumnIcon.Format = ""
        Me.DataGridTextBoxColumnIcon.FormatInfo = Nothing
        Me.DataGridTextBoxColumnIcon.MappingName = "Code"
        Me.DataGridTextBoxColumnIcon.NullText = ""
        Me.DataGridTextBoxColumnIcon.Width = 15
        '
        'DataGridTextBoxColumnPart
        '
        Me.DataGridTextBoxColumnPart.Format = ""
        Me.DataGridTextBoxColumnPart.FormatInfo = Nothing
        Me.DataGridTextBoxColumnPart.HeaderText = "Part"
        Me.DataGridTextBoxColumnPart.MappingName = "PartName"
        Me.DataGridTextBoxColumnPart.Width = 75
        '
        'DataGridTextBoxColumnQTY
        '
        Me.DataGridTextBoxColumnQTY.Format = ""
        Me.DataGridTextBoxColumnQTY.FormatInfo = Nothing
        Me.DataGridTextBoxColumnQTY.HeaderText = "QTY"
        Me.DataGridTextBoxColumnQTY.MappingName = "QTY"
        Me.DataGridTextBoxColumnQTY.Width = 45
        '
        'DataGridTextBoxColumnQTYShipped
        '
        Me.DataGridTextBoxColumnQTYShipped.Format = ""
        Me.DataGridTextBoxColumnQTYShipped.FormatInfo = Nothing
        Me.DataGridTextBoxColumnQTYShipped.HeaderText = "Picked"
        Me.DataGridTextBoxColumnQTYShipped.MappingName = "QTYShipped"
        Me.DataGridTextBoxColumnQTYShipped.Width = 45
        '
        'picRefresh
        '
        Me.picRefresh.Location = New System.Drawing.Point(214, 9)
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Size = New System.Drawing.Size(23, 23)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(192, 2)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(47, 22)
        Me.btnNew.TabIndex = 2
        Me.btnNew.Text = "Open"
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(216, 0)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'txtLot
        '
        Me.txtLot.Location = New System.Drawing.Point(112, 48)
        Me.txtLot.Name = "txtLot"
        Me.txtLot.Size = New System.Drawing.Size(88, 23)
        Me.txtLot.TabIndex = 7
        Me.txtLot.Visible = False
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(96, 24)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(23, 16)
        Me.Label6.Text = "PO"
        Me.Label6.Visible = False
        '
        'pnlLineControls
        '
        Me.pnlLineControls.Controls.Add(Me.btnPrintCarton)
        Me.pnlLineControls.Controls.Add(Me.btnUoM)
        Me.pnlLineControls.Controls.Add(Me.btnAddCarton)
        Me.pnlLineControls.Controls.Add(Me.cmbActiveCarton)
        Me.pnlLineControls.Controls.Add(Me.cbToCarton)
        Me.pnlLineControls.Controls.Add(Me.btnAddLine)
        Me.pnlLineControls.Controls.Add(Me.btnPrint)
        Me.pnlLineControls.Controls.Add(Me.Label4)
        Me.pnlLineControls.Controls.Add(Me.picLookup)
        Me.pnlLineControls.Controls.Add(Me.lblSN)
        Me.pnlLineControls.Controls.Add(Me.txtSerialNumber)
        Me.pnlLineControls.Controls.Add(Me.btnSave)
        Me.pnlLineControls.Controls.Add(Me.txtLot)
        Me.pnlLineControls.Controls.Add(Me.Label6)
        Me.pnlLineControls.Controls.Add(Me.txtWHSLocation)
        Me.pnlLineControls.Location = New System.Drawing.Point(0, 134)
        Me.pnlLineControls.Name = "pnlLineControls"
        Me.pnlLineControls.Size = New System.Drawing.Size(240, 96)
        '
        'btnPrintCarton
        '
        Me.btnPrintCarton.Location = New System.Drawing.Point(203, 24)
        Me.btnPrintCarton.Name = "btnPrintCarton"
        Me.btnPrintCarton.Size = New System.Drawing.Size(35, 23)
        Me.btnPrintCarton.TabIndex = 27
        Me.btnPrintCarton.Text = "Print"
        '
        'btnUoM
        '
        Me.btnUoM.Enabled = False
        Me.btnUoM.Location = New System.Drawing.Point(202, 48)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 22
        Me.btnUoM.Text = "UoM"
        '
        'btnAddCarton
        '
        Me.btnAddCarton.Enabled = False
        Me.btnAddCarton.Location = New System.Drawing.Point(180, 24)
        Me.btnAddCarton.Name = "btnAddCarton"
        Me.btnAddCarton.Size = New System.Drawing.Size(23, 23)
        Me.btnAddCarton.TabIndex = 17
        Me.btnAddCarton.Text = "+"
        '
        'cmbActiveCarton
        '
        Me.cmbActiveCarton.Enabled = False
        Me.cmbActiveCarton.Location = New System.Drawing.Point(92, 24)
        Me.cmbActiveCarton.Name = "cmbActiveCarton"
        Me.cmbActiveCarton.Size = New System.Drawing.Size(87, 23)
        Me.cmbActiveCarton.TabIndex = 16
        '
        'cbToCarton
        '
        Me.cbToCarton.Location = New System.Drawing.Point(0, 25)
        Me.cbToCarton.Name = "cbToCarton"
        Me.cbToCarton.Size = New System.Drawing.Size(105, 20)
        Me.cbToCarton.TabIndex = 15
        Me.cbToCarton.Text = "To Carton:"
        '
        'btnAddLine
        '
        Me.btnAddLine.Location = New System.Drawing.Point(87, 72)
        Me.btnAddLine.Name = "btnAddLine"
        Me.btnAddLine.Size = New System.Drawing.Size(51, 20)
        Me.btnAddLine.TabIndex = 9
        Me.btnAddLine.Text = "ADD"
        Me.btnAddLine.Visible = False
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(9, 72)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 20)
        Me.btnPrint.TabIndex = 0
        Me.btnPrint.Text = "Print Doc#"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(40, 48)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(160, 23)
        Me.txtSerialNumber.TabIndex = 5
        '
        'btnDetail
        '
        Me.btnDetail.Location = New System.Drawing.Point(200, 110)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(40, 20)
        Me.btnDetail.TabIndex = 7
        Me.btnDetail.Text = "Det."
        '
        'picORDLookup
        '
        Me.picORDLookup.Location = New System.Drawing.Point(168, 2)
        Me.picORDLookup.Name = "picORDLookup"
        Me.picORDLookup.Size = New System.Drawing.Size(23, 23)
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.Label5)
        Me.pnlDetail.Controls.Add(Me.lblClientName)
        Me.pnlDetail.Controls.Add(Me.lblClientLoc)
        Me.pnlDetail.Controls.Add(Me.Label3)
        Me.pnlDetail.Controls.Add(Me.picRefresh)
        Me.pnlDetail.Controls.Add(Me.Label2)
        Me.pnlDetail.Controls.Add(Me.pnlLineControls)
        Me.pnlDetail.Controls.Add(Me.btnDetail)
        Me.pnlDetail.Controls.Add(Me.dgSalesDetail)
        Me.pnlDetail.Controls.Add(Me.cmbPartNumber)
        Me.pnlDetail.Enabled = False
        Me.pnlDetail.Location = New System.Drawing.Point(0, 26)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(240, 230)
        '
        'dgBins
        '
        Me.dgBins.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.dgBins.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgBins.Location = New System.Drawing.Point(4, 4)
        Me.dgBins.Name = "dgBins"
        Me.dgBins.SelectionBackColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.dgBins.SelectionForeColor = System.Drawing.SystemColors.ControlText
        Me.dgBins.Size = New System.Drawing.Size(195, 102)
        Me.dgBins.TabIndex = 27
        Me.dgBins.TabStop = False
        '
        'pnlBins
        '
        Me.pnlBins.Controls.Add(Me.btnBinsClose)
        Me.pnlBins.Controls.Add(Me.dgBins)
        Me.pnlBins.Location = New System.Drawing.Point(7, 185)
        Me.pnlBins.Name = "pnlBins"
        Me.pnlBins.Size = New System.Drawing.Size(222, 109)
        Me.pnlBins.Visible = False
        '
        'btnBinsClose
        '
        Me.btnBinsClose.Location = New System.Drawing.Point(201, 4)
        Me.btnBinsClose.Name = "btnBinsClose"
        Me.btnBinsClose.Size = New System.Drawing.Size(18, 18)
        Me.btnBinsClose.TabIndex = 28
        Me.btnBinsClose.Text = "X"
        '
        'frmPickOrder
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.pnlBins)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.picORDLookup)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.txtORD)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPickOrder"
        Me.Text = "Order Pick"
        Me.pnlLineControls.ResumeLayout(False)
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlBins.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
