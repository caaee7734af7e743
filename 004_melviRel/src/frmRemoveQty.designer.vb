<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmRemoveQty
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
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblClient = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.lblPart = New System.Windows.Forms.Label
        Me.lblBin = New System.Windows.Forms.Label
        Me.txtBin = New System.Windows.Forms.TextBox
        Me.lblQtySerialNumber = New System.Windows.Forms.Label
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.btnRemove = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.picBinLookup = New System.Windows.Forms.PictureBox
        Me.cmbClient = New System.Windows.Forms.SmartComboBox
        Me.cmbLocation = New System.Windows.Forms.SmartComboBox
        Me.tmrVerifyContinueToRemove = New System.Windows.Forms.Timer
        Me.TabControl1 = New System.Windows.Forms.TabControl
        Me.TabPage1 = New System.Windows.Forms.TabPage
        Me.lblLocationValue = New System.Windows.Forms.Label
        Me.lblClientValue = New System.Windows.Forms.Label
        Me.cmbPartNumber = New System.Windows.Forms.PartLookupBox
        Me.btnUoM = New System.Windows.Forms.Button
        Me.TabPage2 = New System.Windows.Forms.TabPage
        Me.lblMessage2 = New System.Windows.Forms.Label
        Me.btnRemove2 = New System.Windows.Forms.Button
        Me.lblSN = New System.Windows.Forms.Label
        Me.txtSN = New System.Windows.Forms.TextBox
        Me.TabPage3 = New System.Windows.Forms.TabPage
        Me.cmbPartNumberLots = New System.Windows.Forms.PartLookupBox
        Me.btnRemove3 = New System.Windows.Forms.Button
        Me.lblMessageLots = New System.Windows.Forms.Label
        Me.txtQtyLots = New System.Windows.Forms.TextBox
        Me.lblLotNumber = New System.Windows.Forms.Label
        Me.txtLotNumber = New System.Windows.Forms.TextBox
        Me.picBinLookupLots = New System.Windows.Forms.PictureBox
        Me.lblBinLots = New System.Windows.Forms.Label
        Me.txtBinLots = New System.Windows.Forms.TextBox
        Me.lblPartLots = New System.Windows.Forms.Label
        Me.lblClientValueLots = New System.Windows.Forms.Label
        Me.lblLocationValueLots = New System.Windows.Forms.Label
        Me.lblLocationLots = New System.Windows.Forms.Label
        Me.lblClientLots = New System.Windows.Forms.Label
        Me.lblQtyLots = New System.Windows.Forms.Label
        Me.cmbClientLots = New System.Windows.Forms.SmartComboBox
        Me.cmbLocationLots = New System.Windows.Forms.SmartComboBox
        Me.btnUoMLots = New System.Windows.Forms.Button
        Me.lblDescription = New System.Windows.Forms.Label
        Me.lblDescriptionLots = New System.Windows.Forms.Label
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(3, 0)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(100, 20)
        Me.lblClient.Text = "Client"
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(4, 43)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(100, 20)
        Me.lblLocation.Text = "Location"
        '
        'lblPart
        '
        Me.lblPart.Location = New System.Drawing.Point(3, 91)
        Me.lblPart.Name = "lblPart"
        Me.lblPart.Size = New System.Drawing.Size(32, 20)
        Me.lblPart.Text = "Part"
        '
        'lblBin
        '
        Me.lblBin.Location = New System.Drawing.Point(3, 115)
        Me.lblBin.Name = "lblBin"
        Me.lblBin.Size = New System.Drawing.Size(32, 20)
        Me.lblBin.Text = "Bin"
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(30, 115)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.Size = New System.Drawing.Size(164, 23)
        Me.txtBin.TabIndex = 7
        '
        'lblQtySerialNumber
        '
        Me.lblQtySerialNumber.Location = New System.Drawing.Point(4, 139)
        Me.lblQtySerialNumber.Name = "lblQtySerialNumber"
        Me.lblQtySerialNumber.Size = New System.Drawing.Size(31, 20)
        Me.lblQtySerialNumber.Text = "QTY"
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(30, 139)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(153, 23)
        Me.txtQty.TabIndex = 9
        '
        'btnRemove
        '
        Me.btnRemove.Location = New System.Drawing.Point(71, 165)
        Me.btnRemove.Name = "btnRemove"
        Me.btnRemove.Size = New System.Drawing.Size(72, 20)
        Me.btnRemove.TabIndex = 10
        Me.btnRemove.Text = "Remove"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblMessage.Location = New System.Drawing.Point(-4, 226)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(228, 37)
        '
        'picBinLookup
        '
        Me.picBinLookup.Location = New System.Drawing.Point(198, 115)
        Me.picBinLookup.Name = "picBinLookup"
        Me.picBinLookup.Size = New System.Drawing.Size(23, 23)
        '
        'cmbClient
        '
        Me.cmbClient.isValid = True
        Me.cmbClient.Location = New System.Drawing.Point(3, 17)
        Me.cmbClient.Name = "cmbClient"
        Me.cmbClient.Size = New System.Drawing.Size(200, 23)
        Me.cmbClient.TabIndex = 19
        Me.cmbClient.UseXrefs = False
        '
        'cmbLocation
        '
        Me.cmbLocation.isValid = True
        Me.cmbLocation.Location = New System.Drawing.Point(4, 60)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(199, 23)
        Me.cmbLocation.TabIndex = 20
        Me.cmbLocation.UseXrefs = False
        '
        'tmrVerifyContinueToRemove
        '
        Me.tmrVerifyContinueToRemove.Enabled = True
        Me.tmrVerifyContinueToRemove.Interval = 1500
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(232, 288)
        Me.TabControl1.TabIndex = 36
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.lblDescription)
        Me.TabPage1.Controls.Add(Me.lblLocationValue)
        Me.TabPage1.Controls.Add(Me.lblClientValue)
        Me.TabPage1.Controls.Add(Me.lblClient)
        Me.TabPage1.Controls.Add(Me.cmbPartNumber)
        Me.TabPage1.Controls.Add(Me.lblLocation)
        Me.TabPage1.Controls.Add(Me.cmbLocation)
        Me.TabPage1.Controls.Add(Me.lblPart)
        Me.TabPage1.Controls.Add(Me.cmbClient)
        Me.TabPage1.Controls.Add(Me.picBinLookup)
        Me.TabPage1.Controls.Add(Me.txtBin)
        Me.TabPage1.Controls.Add(Me.lblMessage)
        Me.TabPage1.Controls.Add(Me.btnRemove)
        Me.TabPage1.Controls.Add(Me.txtQty)
        Me.TabPage1.Controls.Add(Me.lblBin)
        Me.TabPage1.Controls.Add(Me.lblQtySerialNumber)
        Me.TabPage1.Controls.Add(Me.btnUoM)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(224, 259)
        Me.TabPage1.Text = "Items"
        '
        'lblLocationValue
        '
        Me.lblLocationValue.Location = New System.Drawing.Point(4, 60)
        Me.lblLocationValue.Name = "lblLocationValue"
        Me.lblLocationValue.Size = New System.Drawing.Size(199, 27)
        '
        'lblClientValue
        '
        Me.lblClientValue.Location = New System.Drawing.Point(3, 17)
        Me.lblClientValue.Name = "lblClientValue"
        Me.lblClientValue.Size = New System.Drawing.Size(200, 26)
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.Location = New System.Drawing.Point(30, 91)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.NumResults = 10
        Me.cmbPartNumber.SelectedItem = Nothing
        Me.cmbPartNumber.SelectedValue = Nothing
        Me.cmbPartNumber.Size = New System.Drawing.Size(163, 24)
        Me.cmbPartNumber.TabIndex = 28
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(186, 142)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(35, 20)
        Me.btnUoM.TabIndex = 35
        Me.btnUoM.Text = "UoM"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.lblMessage2)
        Me.TabPage2.Controls.Add(Me.btnRemove2)
        Me.TabPage2.Controls.Add(Me.lblSN)
        Me.TabPage2.Controls.Add(Me.txtSN)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(224, 259)
        Me.TabPage2.Text = "Assets"
        '
        'lblMessage2
        '
        Me.lblMessage2.Location = New System.Drawing.Point(4, 74)
        Me.lblMessage2.Name = "lblMessage2"
        Me.lblMessage2.Size = New System.Drawing.Size(217, 34)
        '
        'btnRemove2
        '
        Me.btnRemove2.Location = New System.Drawing.Point(70, 51)
        Me.btnRemove2.Name = "btnRemove2"
        Me.btnRemove2.Size = New System.Drawing.Size(72, 20)
        Me.btnRemove2.TabIndex = 2
        Me.btnRemove2.Text = "Remove"
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(4, 25)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(30, 20)
        Me.lblSN.Text = "SN"
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(40, 22)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Size = New System.Drawing.Size(181, 23)
        Me.txtSN.TabIndex = 0
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.lblDescriptionLots)
        Me.TabPage3.Controls.Add(Me.cmbPartNumberLots)
        Me.TabPage3.Controls.Add(Me.btnRemove3)
        Me.TabPage3.Controls.Add(Me.lblMessageLots)
        Me.TabPage3.Controls.Add(Me.txtQtyLots)
        Me.TabPage3.Controls.Add(Me.lblLotNumber)
        Me.TabPage3.Controls.Add(Me.txtLotNumber)
        Me.TabPage3.Controls.Add(Me.picBinLookupLots)
        Me.TabPage3.Controls.Add(Me.lblBinLots)
        Me.TabPage3.Controls.Add(Me.txtBinLots)
        Me.TabPage3.Controls.Add(Me.lblPartLots)
        Me.TabPage3.Controls.Add(Me.lblClientValueLots)
        Me.TabPage3.Controls.Add(Me.lblLocationValueLots)
        Me.TabPage3.Controls.Add(Me.lblLocationLots)
        Me.TabPage3.Controls.Add(Me.lblClientLots)
        Me.TabPage3.Controls.Add(Me.lblQtyLots)
        Me.TabPage3.Controls.Add(Me.cmbClientLots)
        Me.TabPage3.Controls.Add(Me.cmbLocationLots)
        Me.TabPage3.Controls.Add(Me.btnUoMLots)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(224, 259)
        Me.TabPage3.Text = "Lots"
        '
        'cmbPartNumberLots
        '
        Me.cmbPartNumberLots.Location = New System.Drawing.Point(30, 70)
        Me.cmbPartNumberLots.Name = "cmbPartNumberLots"
        Me.cmbPartNumberLots.NumResults = 10
        Me.cmbPartNumberLots.SelectedItem = Nothing
        Me.cmbPartNumberLots.SelectedValue = Nothing
        Me.cmbPartNumberLots.Size = New System.Drawing.Size(163, 23)
        Me.cmbPartNumberLots.TabIndex = 4
        '
        'btnRemove3
        '
        Me.btnRemove3.Location = New System.Drawing.Point(71, 166)
        Me.btnRemove3.Name = "btnRemove3"
        Me.btnRemove3.Size = New System.Drawing.Size(72, 20)
        Me.btnRemove3.TabIndex = 14
        Me.btnRemove3.Text = "Remove"
        '
        'lblMessageLots
        '
        Me.lblMessageLots.Location = New System.Drawing.Point(4, 226)
        Me.lblMessageLots.Name = "lblMessageLots"
        Me.lblMessageLots.Size = New System.Drawing.Size(215, 28)
        '
        'txtQtyLots
        '
        Me.txtQtyLots.Location = New System.Drawing.Point(30, 142)
        Me.txtQtyLots.Name = "txtQtyLots"
        Me.txtQtyLots.Size = New System.Drawing.Size(150, 23)
        Me.txtQtyLots.TabIndex = 11
        '
        'lblLotNumber
        '
        Me.lblLotNumber.Location = New System.Drawing.Point(4, 118)
        Me.lblLotNumber.Name = "lblLotNumber"
        Me.lblLotNumber.Size = New System.Drawing.Size(25, 20)
        Me.lblLotNumber.Text = "Lot"
        '
        'txtLotNumber
        '
        Me.txtLotNumber.Location = New System.Drawing.Point(30, 118)
        Me.txtLotNumber.Name = "txtLotNumber"
        Me.txtLotNumber.Size = New System.Drawing.Size(163, 23)
        Me.txtLotNumber.TabIndex = 9
        '
        'picBinLookupLots
        '
        Me.picBinLookupLots.Location = New System.Drawing.Point(196, 94)
        Me.picBinLookupLots.Name = "picBinLookupLots"
        Me.picBinLookupLots.Size = New System.Drawing.Size(23, 23)
        '
        'lblBinLots
        '
        Me.lblBinLots.Location = New System.Drawing.Point(4, 94)
        Me.lblBinLots.Name = "lblBinLots"
        Me.lblBinLots.Size = New System.Drawing.Size(25, 20)
        Me.lblBinLots.Text = "Bin"
        '
        'txtBinLots
        '
        Me.txtBinLots.Location = New System.Drawing.Point(30, 94)
        Me.txtBinLots.Name = "txtBinLots"
        Me.txtBinLots.Size = New System.Drawing.Size(163, 23)
        Me.txtBinLots.TabIndex = 6
        '
        'lblPartLots
        '
        Me.lblPartLots.Location = New System.Drawing.Point(4, 70)
        Me.lblPartLots.Name = "lblPartLots"
        Me.lblPartLots.Size = New System.Drawing.Size(22, 20)
        Me.lblPartLots.Text = "PN"
        '
        'lblClientValueLots
        '
        Me.lblClientValueLots.Location = New System.Drawing.Point(4, 13)
        Me.lblClientValueLots.Name = "lblClientValueLots"
        Me.lblClientValueLots.Size = New System.Drawing.Size(217, 23)
        '
        'lblLocationValueLots
        '
        Me.lblLocationValueLots.Location = New System.Drawing.Point(4, 49)
        Me.lblLocationValueLots.Name = "lblLocationValueLots"
        Me.lblLocationValueLots.Size = New System.Drawing.Size(217, 20)
        '
        'lblLocationLots
        '
        Me.lblLocationLots.Location = New System.Drawing.Point(4, 33)
        Me.lblLocationLots.Name = "lblLocationLots"
        Me.lblLocationLots.Size = New System.Drawing.Size(217, 20)
        Me.lblLocationLots.Text = "Location"
        '
        'lblClientLots
        '
        Me.lblClientLots.Location = New System.Drawing.Point(4, -1)
        Me.lblClientLots.Name = "lblClientLots"
        Me.lblClientLots.Size = New System.Drawing.Size(87, 20)
        Me.lblClientLots.Text = "Client"
        '
        'lblQtyLots
        '
        Me.lblQtyLots.Location = New System.Drawing.Point(1, 143)
        Me.lblQtyLots.Name = "lblQtyLots"
        Me.lblQtyLots.Size = New System.Drawing.Size(32, 20)
        Me.lblQtyLots.Text = "QTY"
        '
        'cmbClientLots
        '
        Me.cmbClientLots.isValid = True
        Me.cmbClientLots.Location = New System.Drawing.Point(4, 13)
        Me.cmbClientLots.Name = "cmbClientLots"
        Me.cmbClientLots.Size = New System.Drawing.Size(215, 23)
        Me.cmbClientLots.TabIndex = 25
        Me.cmbClientLots.UseXrefs = False
        '
        'cmbLocationLots
        '
        Me.cmbLocationLots.isValid = True
        Me.cmbLocationLots.Location = New System.Drawing.Point(4, 46)
        Me.cmbLocationLots.Name = "cmbLocationLots"
        Me.cmbLocationLots.Size = New System.Drawing.Size(215, 23)
        Me.cmbLocationLots.TabIndex = 26
        Me.cmbLocationLots.UseXrefs = False
        '
        'btnUoMLots
        '
        Me.btnUoMLots.Location = New System.Drawing.Point(186, 146)
        Me.btnUoMLots.Name = "btnUoMLots"
        Me.btnUoMLots.Size = New System.Drawing.Size(35, 20)
        Me.btnUoMLots.TabIndex = 27
        Me.btnUoMLots.Text = "UoM"
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDescription.Location = New System.Drawing.Point(0, 188)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(228, 38)
        '
        'lblDescriptionLots
        '
        Me.lblDescriptionLots.Location = New System.Drawing.Point(6, 189)
        Me.lblDescriptionLots.Name = "lblDescriptionLots"
        Me.lblDescriptionLots.Size = New System.Drawing.Size(215, 28)
        '
        'frmRemoveQty
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Name = "frmRemoveQty"
        Me.Text = "Remove Inventory"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents lblPart As System.Windows.Forms.Label
    Friend WithEvents lblBin As System.Windows.Forms.Label
    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents lblQtySerialNumber As System.Windows.Forms.Label
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents picBinLookup As System.Windows.Forms.PictureBox
    Friend WithEvents cmbClient As SmartComboBox
    Friend WithEvents cmbLocation As SmartComboBox
    Friend WithEvents cmbPartNumber As System.Windows.Forms.PartLookupBox
    Friend WithEvents tmrVerifyContinueToRemove As System.Windows.Forms.Timer
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents btnRemove2 As System.Windows.Forms.Button
    Friend WithEvents lblMessage2 As System.Windows.Forms.Label
    Friend WithEvents lblClientValue As System.Windows.Forms.Label
    Friend WithEvents lblLocationValue As System.Windows.Forms.Label
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents lblClientLots As System.Windows.Forms.Label
    Friend WithEvents lblClientValueLots As System.Windows.Forms.Label
    Friend WithEvents lblLocationLots As System.Windows.Forms.Label
    Friend WithEvents lblLocationValueLots As System.Windows.Forms.Label
    Friend WithEvents cmbPartNumberLots As System.Windows.Forms.PartLookupBox
    Friend WithEvents lblPartLots As System.Windows.Forms.Label
    Friend WithEvents txtBinLots As System.Windows.Forms.TextBox
    Friend WithEvents lblBinLots As System.Windows.Forms.Label
    Friend WithEvents picBinLookupLots As System.Windows.Forms.PictureBox
    Friend WithEvents txtLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblLotNumber As System.Windows.Forms.Label
    Friend WithEvents txtQtyLots As System.Windows.Forms.TextBox
    Friend WithEvents lblQtyLots As System.Windows.Forms.Label
    Friend WithEvents lblMessageLots As System.Windows.Forms.Label
    Friend WithEvents btnRemove3 As System.Windows.Forms.Button
    Friend WithEvents cmbClientLots As SmartComboBox
    Friend WithEvents cmbLocationLots As SmartComboBox
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents btnUoMLots As System.Windows.Forms.Button
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents lblDescriptionLots As System.Windows.Forms.Label
End Class
