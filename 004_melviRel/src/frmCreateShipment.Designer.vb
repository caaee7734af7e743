<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateShipment
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.cmbShipper = New System.Windows.Forms.ComboBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblShipType = New System.Windows.Forms.Label
        Me.Label4 = New System.Windows.Forms.Label
        Me.cmbAccount = New System.Windows.Forms.ComboBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.txtClient = New System.Windows.Forms.TextBox
        Me.txtStreet1 = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.txtStreet2 = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.txtCity = New System.Windows.Forms.TextBox
        Me.Label8 = New System.Windows.Forms.Label
        Me.txtStateProvence = New System.Windows.Forms.TextBox
        Me.Label9 = New System.Windows.Forms.Label
        Me.txtZip = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.txtCountry = New System.Windows.Forms.TextBox
        Me.Label11 = New System.Windows.Forms.Label
        Me.txtAttn = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.cmbShipMethod = New System.Windows.Forms.ComboBox
        Me.Label12 = New System.Windows.Forms.Label
        Me.dtShipDate = New System.Windows.Forms.DateTimePicker
        Me.Label13 = New System.Windows.Forms.Label
        Me.cmbPackaging = New System.Windows.Forms.ComboBox
        Me.Label14 = New System.Windows.Forms.Label
        Me.txtPackageQunatity = New System.Windows.Forms.TextBox
        Me.Label15 = New System.Windows.Forms.Label
        Me.cmdCreate = New System.Windows.Forms.Button
        Me.cbCOD = New System.Windows.Forms.CheckBox
        Me.txtCodAmount = New System.Windows.Forms.TextBox
        Me.Label16 = New System.Windows.Forms.Label
        Me.cmdCancel = New System.Windows.Forms.Button
        Me.lblDocNumber = New System.Windows.Forms.Label
        Me.Label18 = New System.Windows.Forms.Label
        Me.txtPhone = New System.Windows.Forms.TextBox
        Me.Label17 = New System.Windows.Forms.Label
        Me.cmbLabelType = New System.Windows.Forms.ComboBox
        Me.Label19 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 38)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(59, 20)
        Me.Label1.Text = "Shipper:"
        '
        'cmbShipper
        '
        Me.cmbShipper.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.cmbShipper.Location = New System.Drawing.Point(55, 35)
        Me.cmbShipper.Name = "cmbShipper"
        Me.cmbShipper.Size = New System.Drawing.Size(162, 23)
        Me.cmbShipper.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 18)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(70, 20)
        Me.Label2.Text = "Ship Type:"
        '
        'lblShipType
        '
        Me.lblShipType.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblShipType.Location = New System.Drawing.Point(65, 18)
        Me.lblShipType.Name = "lblShipType"
        Me.lblShipType.Size = New System.Drawing.Size(152, 20)
        Me.lblShipType.Text = "None"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 62)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(70, 20)
        Me.Label4.Text = "Account:"
        '
        'cmbAccount
        '
        Me.cmbAccount.Enabled = False
        Me.cmbAccount.Location = New System.Drawing.Point(55, 59)
        Me.cmbAccount.Name = "cmbAccount"
        Me.cmbAccount.Size = New System.Drawing.Size(162, 23)
        Me.cmbAccount.TabIndex = 6
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 191)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Text = "Client:"
        '
        'txtClient
        '
        Me.txtClient.Enabled = False
        Me.txtClient.Location = New System.Drawing.Point(55, 188)
        Me.txtClient.Name = "txtClient"
        Me.txtClient.Size = New System.Drawing.Size(162, 23)
        Me.txtClient.TabIndex = 12
        '
        'txtStreet1
        '
        Me.txtStreet1.Enabled = False
        Me.txtStreet1.Location = New System.Drawing.Point(55, 257)
        Me.txtStreet1.Name = "txtStreet1"
        Me.txtStreet1.Size = New System.Drawing.Size(162, 23)
        Me.txtStreet1.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(0, 260)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(100, 20)
        Me.Label6.Text = "Street 1:"
        '
        'txtStreet2
        '
        Me.txtStreet2.Enabled = False
        Me.txtStreet2.Location = New System.Drawing.Point(55, 280)
        Me.txtStreet2.Name = "txtStreet2"
        Me.txtStreet2.Size = New System.Drawing.Size(162, 23)
        Me.txtStreet2.TabIndex = 17
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(0, 283)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(100, 20)
        Me.Label7.Text = "Street 2:"
        '
        'txtCity
        '
        Me.txtCity.Enabled = False
        Me.txtCity.Location = New System.Drawing.Point(55, 303)
        Me.txtCity.Name = "txtCity"
        Me.txtCity.Size = New System.Drawing.Size(162, 23)
        Me.txtCity.TabIndex = 20
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 306)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(100, 20)
        Me.Label8.Text = "City:"
        '
        'txtStateProvence
        '
        Me.txtStateProvence.Enabled = False
        Me.txtStateProvence.Location = New System.Drawing.Point(55, 326)
        Me.txtStateProvence.Name = "txtStateProvence"
        Me.txtStateProvence.Size = New System.Drawing.Size(162, 23)
        Me.txtStateProvence.TabIndex = 23
        '
        'Label9
        '
        Me.Label9.Location = New System.Drawing.Point(0, 329)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(100, 20)
        Me.Label9.Text = "St. Prov.:"
        '
        'txtZip
        '
        Me.txtZip.Enabled = False
        Me.txtZip.Location = New System.Drawing.Point(55, 349)
        Me.txtZip.Name = "txtZip"
        Me.txtZip.Size = New System.Drawing.Size(162, 23)
        Me.txtZip.TabIndex = 26
        '
        'Label10
        '
        Me.Label10.Location = New System.Drawing.Point(0, 352)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(100, 20)
        Me.Label10.Text = "Zip:"
        '
        'txtCountry
        '
        Me.txtCountry.Enabled = False
        Me.txtCountry.Location = New System.Drawing.Point(55, 372)
        Me.txtCountry.Name = "txtCountry"
        Me.txtCountry.Size = New System.Drawing.Size(162, 23)
        Me.txtCountry.TabIndex = 29
        '
        'Label11
        '
        Me.Label11.Location = New System.Drawing.Point(0, 375)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(100, 20)
        Me.Label11.Text = "Country:"
        '
        'txtAttn
        '
        Me.txtAttn.Enabled = False
        Me.txtAttn.Location = New System.Drawing.Point(55, 234)
        Me.txtAttn.Name = "txtAttn"
        Me.txtAttn.Size = New System.Drawing.Size(162, 23)
        Me.txtAttn.TabIndex = 42
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 237)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "ATTN:"
        '
        'cmbShipMethod
        '
        Me.cmbShipMethod.Enabled = False
        Me.cmbShipMethod.Location = New System.Drawing.Point(55, 82)
        Me.cmbShipMethod.Name = "cmbShipMethod"
        Me.cmbShipMethod.Size = New System.Drawing.Size(162, 23)
        Me.cmbShipMethod.TabIndex = 56
        '
        'Label12
        '
        Me.Label12.Location = New System.Drawing.Point(0, 85)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(70, 20)
        Me.Label12.Text = "Method:"
        '
        'dtShipDate
        '
        Me.dtShipDate.Enabled = False
        Me.dtShipDate.Format = System.Windows.Forms.DateTimePickerFormat.Short
        Me.dtShipDate.Location = New System.Drawing.Point(65, 131)
        Me.dtShipDate.Name = "dtShipDate"
        Me.dtShipDate.Size = New System.Drawing.Size(152, 24)
        Me.dtShipDate.TabIndex = 58
        '
        'Label13
        '
        Me.Label13.Location = New System.Drawing.Point(0, 135)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(70, 20)
        Me.Label13.Text = "ShipDate:"
        '
        'cmbPackaging
        '
        Me.cmbPackaging.Enabled = False
        Me.cmbPackaging.Location = New System.Drawing.Point(55, 105)
        Me.cmbPackaging.Name = "cmbPackaging"
        Me.cmbPackaging.Size = New System.Drawing.Size(162, 23)
        Me.cmbPackaging.TabIndex = 61
        '
        'Label14
        '
        Me.Label14.Location = New System.Drawing.Point(0, 108)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(70, 20)
        Me.Label14.Text = "Package:"
        '
        'txtPackageQunatity
        '
        Me.txtPackageQunatity.Enabled = False
        Me.txtPackageQunatity.Location = New System.Drawing.Point(130, 159)
        Me.txtPackageQunatity.Name = "txtPackageQunatity"
        Me.txtPackageQunatity.Size = New System.Drawing.Size(87, 23)
        Me.txtPackageQunatity.TabIndex = 64
        Me.txtPackageQunatity.Text = "1"
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 162)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(135, 20)
        Me.Label15.Text = "Number of Packages:"
        '
        'cmdCreate
        '
        Me.cmdCreate.Enabled = False
        Me.cmdCreate.Location = New System.Drawing.Point(3, 509)
        Me.cmdCreate.Name = "cmdCreate"
        Me.cmdCreate.Size = New System.Drawing.Size(214, 33)
        Me.cmdCreate.TabIndex = 66
        Me.cmdCreate.Text = "Create Shipment / Packages"
        '
        'cbCOD
        '
        Me.cbCOD.Location = New System.Drawing.Point(38, 405)
        Me.cbCOD.Name = "cbCOD"
        Me.cbCOD.Size = New System.Drawing.Size(162, 20)
        Me.cbCOD.TabIndex = 67
        Me.cbCOD.Text = "Is COD Shippment"
        '
        'txtCodAmount
        '
        Me.txtCodAmount.Enabled = False
        Me.txtCodAmount.Location = New System.Drawing.Point(162, 425)
        Me.txtCodAmount.Name = "txtCodAmount"
        Me.txtCodAmount.Size = New System.Drawing.Size(55, 23)
        Me.txtCodAmount.TabIndex = 69
        '
        'Label16
        '
        Me.Label16.Location = New System.Drawing.Point(38, 428)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(156, 20)
        Me.Label16.Text = "COD Amount (USD):"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(3, 548)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 20)
        Me.cmdCancel.TabIndex = 71
        Me.cmdCancel.Text = "Cancel"
        '
        'lblDocNumber
        '
        Me.lblDocNumber.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDocNumber.Location = New System.Drawing.Point(65, 0)
        Me.lblDocNumber.Name = "lblDocNumber"
        Me.lblDocNumber.Size = New System.Drawing.Size(152, 20)
        Me.lblDocNumber.Text = "None"
        '
        'Label18
        '
        Me.Label18.Location = New System.Drawing.Point(0, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(70, 20)
        Me.Label18.Text = "Doc#:"
        '
        'txtPhone
        '
        Me.txtPhone.Enabled = False
        Me.txtPhone.Location = New System.Drawing.Point(55, 211)
        Me.txtPhone.Name = "txtPhone"
        Me.txtPhone.Size = New System.Drawing.Size(162, 23)
        Me.txtPhone.TabIndex = 77
        '
        'Label17
        '
        Me.Label17.Location = New System.Drawing.Point(0, 214)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(100, 20)
        Me.Label17.Text = "Phone:"
        '
        'cmbLabelType
        '
        Me.cmbLabelType.Enabled = False
        Me.cmbLabelType.Items.Add("4X6.75 LEADING TAB")
        Me.cmbLabelType.Items.Add("4X6.75 TRAILING TAB")
        Me.cmbLabelType.Items.Add("STOCK 4X6")
        Me.cmbLabelType.Items.Add("4X9 LEADING TAB")
        Me.cmbLabelType.Items.Add("4X9 TRAILING TAB")
        Me.cmbLabelType.Items.Add("STOCK 4X8")
        Me.cmbLabelType.Location = New System.Drawing.Point(55, 454)
        Me.cmbLabelType.Name = "cmbLabelType"
        Me.cmbLabelType.Size = New System.Drawing.Size(162, 23)
        Me.cmbLabelType.TabIndex = 99
        '
        'Label19
        '
        Me.Label19.Location = New System.Drawing.Point(0, 457)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(70, 20)
        Me.Label19.Text = "Label:"
        '
        'frmCreateShipment
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(221, 598)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbLabelType)
        Me.Controls.Add(Me.Label19)
        Me.Controls.Add(Me.txtPhone)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.lblDocNumber)
        Me.Controls.Add(Me.Label18)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.txtCodAmount)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.cbCOD)
        Me.Controls.Add(Me.cmdCreate)
        Me.Controls.Add(Me.txtPackageQunatity)
        Me.Controls.Add(Me.Label15)
        Me.Controls.Add(Me.cmbPackaging)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.dtShipDate)
        Me.Controls.Add(Me.cmbShipMethod)
        Me.Controls.Add(Me.Label12)
        Me.Controls.Add(Me.txtAttn)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtCountry)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.txtZip)
        Me.Controls.Add(Me.Label10)
        Me.Controls.Add(Me.txtStateProvence)
        Me.Controls.Add(Me.Label9)
        Me.Controls.Add(Me.txtCity)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.txtStreet2)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.txtStreet1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.txtClient)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.cmbAccount)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.cmbShipper)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblShipType)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label13)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateShipment"
        Me.Text = "Create Shipment"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents cmbShipper As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblShipType As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents cmbAccount As System.Windows.Forms.ComboBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents txtClient As System.Windows.Forms.TextBox
    Friend WithEvents txtStreet1 As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents txtStreet2 As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents txtCity As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtStateProvence As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtZip As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents txtCountry As System.Windows.Forms.TextBox
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents txtAttn As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents cmbShipMethod As System.Windows.Forms.ComboBox
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents dtShipDate As System.Windows.Forms.DateTimePicker
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents cmbPackaging As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents txtPackageQunatity As System.Windows.Forms.TextBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents cmdCreate As System.Windows.Forms.Button
    Friend WithEvents cbCOD As System.Windows.Forms.CheckBox
    Friend WithEvents txtCodAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents lblDocNumber As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents txtPhone As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    Friend WithEvents cmbLabelType As System.Windows.Forms.ComboBox
    Friend WithEvents Label19 As System.Windows.Forms.Label
End Class
