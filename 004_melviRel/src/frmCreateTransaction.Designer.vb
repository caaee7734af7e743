Partial Class frmCreateTransaction
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents btnBack As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnl2 As System.Windows.Forms.Panel
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtCustomerPO As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents cmbFROMLocation As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtFROMClient As System.Windows.Forms.TextBox
    Friend WithEvents pnl3 As System.Windows.Forms.Panel
    Friend WithEvents cmbPartNumber As System.Windows.Forms.SmartComboBox
    Friend WithEvents PN As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents cmbDocType As System.Windows.Forms.SmartComboBox
    Friend WithEvents numQTY As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnAddDetail As System.Windows.Forms.Button
    Friend WithEvents dgPartList As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn2 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents cmbTOLocation As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtTOClient As System.Windows.Forms.TextBox
    Friend WithEvents picFromFilter As System.Windows.Forms.PictureBox
    Friend WithEvents picToFilter As System.Windows.Forms.PictureBox
    Friend WithEvents btnRemoveDetail As System.Windows.Forms.Button
    Friend WithEvents radClient As System.Windows.Forms.RadioButton
    Friend WithEvents radVendor As System.Windows.Forms.RadioButton
    Protected WithEvents pnl1 As System.Windows.Forms.Panel
    Friend WithEvents lblFromLocation As System.Windows.Forms.Label
    Friend WithEvents lblFromClient As System.Windows.Forms.Label
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents pnlVendor As System.Windows.Forms.Panel
    Friend WithEvents pnlClient As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.btnNext = New System.Windows.Forms.Button
        Me.btnBack = New System.Windows.Forms.Button
        Me.pnl1 = New System.Windows.Forms.Panel
        Me.pnlClient = New System.Windows.Forms.Panel
        Me.lblFromClient = New System.Windows.Forms.Label
        Me.lblFromLocation = New System.Windows.Forms.Label
        Me.txtFROMClient = New System.Windows.Forms.TextBox
        Me.picFromFilter = New System.Windows.Forms.PictureBox
        Me.radClient = New System.Windows.Forms.RadioButton
        Me.radVendor = New System.Windows.Forms.RadioButton
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlVendor = New System.Windows.Forms.Panel
        Me.lblVendor = New System.Windows.Forms.Label
        Me.pnl2 = New System.Windows.Forms.Panel
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.picToFilter = New System.Windows.Forms.PictureBox
        Me.txtTOClient = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtCustomerPO = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.pnl3 = New System.Windows.Forms.Panel
        Me.btnRemoveDetail = New System.Windows.Forms.Button
        Me.btnAddDetail = New System.Windows.Forms.Button
        Me.Label7 = New System.Windows.Forms.Label
        Me.numQTY = New System.Windows.Forms.NumericUpDown
        Me.PN = New System.Windows.Forms.Label
        Me.pnl1.SuspendLayout()
        Me.pnlClient.SuspendLayout()
        Me.pnlVendor.SuspendLayout()
        Me.pnl2.SuspendLayout()
        Me.pnl3.SuspendLayout()
        Me.SuspendLayout()
        '
        'btnNext
        '
        Me.btnNext.Location = New System.Drawing.Point(160, 256)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 32)
        Me.btnNext.TabIndex = 3
        Me.btnNext.Text = "Next >"
        '
        'btnBack
        '
        Me.btnBack.Location = New System.Drawing.Point(8, 256)
        Me.btnBack.Name = "btnBack"
        Me.btnBack.Size = New System.Drawing.Size(72, 32)
        Me.btnBack.TabIndex = 2
        Me.btnBack.Text = "< Back"
        '
        'pnl1
        '
        Me.pnl1.Controls.Add(Me.pnlClient)
        Me.pnl1.Controls.Add(Me.radClient)
        Me.pnl1.Controls.Add(Me.radVendor)
        Me.pnl1.Controls.Add(Me.Label3)
        Me.pnl1.Controls.Add(Me.Label2)
        Me.pnl1.Controls.Add(Me.pnlVendor)
        Me.pnl1.Location = New System.Drawing.Point(8, 8)
        Me.pnl1.Name = "pnl1"
        Me.pnl1.Size = New System.Drawing.Size(224, 232)
        '
        'pnlClient
        '
        Me.pnlClient.Controls.Add(Me.lblFromClient)
        Me.pnlClient.Controls.Add(Me.lblFromLocation)
        Me.pnlClient.Controls.Add(Me.txtFROMClient)
        Me.pnlClient.Controls.Add(Me.picFromFilter)
        Me.pnlClient.Location = New System.Drawing.Point(0, 88)
        Me.pnlClient.Name = "pnlClient"
        Me.pnlClient.Size = New System.Drawing.Size(224, 88)
        '
        'lblFromClient
        '
        Me.lblFromClient.Location = New System.Drawing.Point(8, 0)
        Me.lblFromClient.Name = "lblFromClient"
        Me.lblFromClient.Size = New System.Drawing.Size(144, 16)
        Me.lblFromClient.Text = "CLIENT"
        '
        'lblFromLocation
        '
        Me.lblFromLocation.Location = New System.Drawing.Point(8, 40)
        Me.lblFromLocation.Name = "lblFromLocation"
        Me.lblFromLocation.Size = New System.Drawing.Size(144, 16)
        Me.lblFromLocation.Text = "LOCATION"
        '
        'txtFROMClient
        '
        Me.txtFROMClient.Location = New System.Drawing.Point(8, 16)
        Me.txtFROMClient.Name = "txtFROMClient"
        Me.txtFROMClient.Size = New System.Drawing.Size(184, 23)
        Me.txtFROMClient.TabIndex = 2
        '
        'picFromFilter
        '
        Me.picFromFilter.Location = New System.Drawing.Point(193, 16)
        Me.picFromFilter.Name = "picFromFilter"
        Me.picFromFilter.Size = New System.Drawing.Size(23, 23)
        '
        'radClient
        '
        Me.radClient.Location = New System.Drawing.Point(104, 72)
        Me.radClient.Name = "radClient"
        Me.radClient.Size = New System.Drawing.Size(104, 16)
        Me.radClient.TabIndex = 1
        Me.radClient.Text = "Client"
        '
        'radVendor
        '
        Me.radVendor.Checked = True
        Me.radVendor.Location = New System.Drawing.Point(16, 72)
        Me.radVendor.Name = "radVendor"
        Me.radVendor.Size = New System.Drawing.Size(88, 16)
        Me.radVendor.TabIndex = 2
        Me.radVendor.Text = "Vendor"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 56)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(192, 16)
        Me.Label3.Text = "FROM"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 8)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 24)
        Me.Label2.Text = "TYPE"
        '
        'pnlVendor
        '
        Me.pnlVendor.Controls.Add(Me.lblVendor)
        Me.pnlVendor.Location = New System.Drawing.Point(0, 176)
        Me.pnlVendor.Name = "pnlVendor"
        Me.pnlVendor.Size = New System.Drawing.Size(224, 56)
        '
        'lblVendor
        '
        Me.lblVendor.Location = New System.Drawing.Point(8, 8)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(176, 16)
        Me.lblVendor.Text = "VENDOR"
        '
        'pnl2
        '
        Me.pnl2.Controls.Add(Me.Label4)
        Me.pnl2.Controls.Add(Me.Label1)
        Me.pnl2.Controls.Add(Me.picToFilter)
        Me.pnl2.Controls.Add(Me.txtTOClient)
        Me.pnl2.Controls.Add(Me.Label6)
        Me.pnl2.Controls.Add(Me.txtCustomerPO)
        Me.pnl2.Controls.Add(Me.Label5)
        Me.pnl2.Location = New System.Drawing.Point(-500, 8)
        Me.pnl2.Name = "pnl2"
        Me.pnl2.Size = New System.Drawing.Size(224, 232)
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 128)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(144, 16)
        Me.Label4.Text = "LOCATION"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 88)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(144, 16)
        Me.Label1.Text = "CLIENT"
        '
        'picToFilter
        '
        Me.picToFilter.Location = New System.Drawing.Point(193, 104)
        Me.picToFilter.Name = "picToFilter"
        Me.picToFilter.Size = New System.Drawing.Size(23, 23)
        '
        'txtTOClient
        '
        Me.txtTOClient.Location = New System.Drawing.Point(8, 104)
        Me.txtTOClient.Name = "txtTOClient"
        Me.txtTOClient.Size = New System.Drawing.Size(184, 23)
        Me.txtTOClient.TabIndex = 3
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(8, 184)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(144, 16)
        Me.Label6.Text = "Customer PO"
        '
        'txtCustomerPO
        '
        Me.txtCustomerPO.Location = New System.Drawing.Point(8, 200)
        Me.txtCustomerPO.Name = "txtCustomerPO"
        Me.txtCustomerPO.Size = New System.Drawing.Size(208, 23)
        Me.txtCustomerPO.TabIndex = 5
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(8, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(192, 16)
        Me.Label5.Text = "TO"
        '
        'pnl3
        '
        Me.pnl3.Controls.Add(Me.btnRemoveDetail)
        Me.pnl3.Controls.Add(Me.btnAddDetail)
        Me.pnl3.Controls.Add(Me.Label7)
        Me.pnl3.Controls.Add(Me.numQTY)
        Me.pnl3.Controls.Add(Me.PN)
        Me.pnl3.Location = New System.Drawing.Point(-500, 8)
        Me.pnl3.Name = "pnl3"
        Me.pnl3.Size = New System.Drawing.Size(224, 232)
        '
        'btnRemoveDetail
        '
        Me.btnRemoveDetail.Location = New System.Drawing.Point(40, 72)
        Me.btnRemoveDetail.Name = "btnRemoveDetail"
        Me.btnRemoveDetail.Size = New System.Drawing.Size(80, 32)
        Me.btnRemoveDetail.TabIndex = 0
        Me.btnRemoveDetail.Text = "Remove"
        '
        'btnAddDetail
        '
        Me.btnAddDetail.Location = New System.Drawing.Point(144, 72)
        Me.btnAddDetail.Name = "btnAddDetail"
        Me.btnAddDetail.Size = New System.Drawing.Size(80, 32)
        Me.btnAddDetail.TabIndex = 1
        Me.btnAddDetail.Text = "Add"
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(8, 40)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(32, 24)
        Me.Label7.Text = "QTY"
        '
        'numQTY
        '
        Me.numQTY.Location = New System.Drawing.Point(56, 40)
        Me.numQTY.Name = "numQTY"
        Me.numQTY.Size = New System.Drawing.Size(168, 24)
        Me.numQTY.TabIndex = 3
        Me.numQTY.Value = New Decimal(New Integer() {1, 0, 0, 0})
        '
        'PN
        '
        Me.PN.Location = New System.Drawing.Point(8, 8)
        Me.PN.Name = "PN"
        Me.PN.Size = New System.Drawing.Size(32, 24)
        Me.PN.Text = "PN"
        '
        'frmCreateTransaction
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.pnl3)
        Me.Controls.Add(Me.pnl2)
        Me.Controls.Add(Me.btnBack)
        Me.Controls.Add(Me.btnNext)
        Me.Controls.Add(Me.pnl1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmCreateTransaction"
        Me.Text = "Create Transaction"
        Me.pnl1.ResumeLayout(False)
        Me.pnlClient.ResumeLayout(False)
        Me.pnlVendor.ResumeLayout(False)
        Me.pnl2.ResumeLayout(False)
        Me.pnl3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
