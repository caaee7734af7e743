Partial Class frmInventory
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents lblLocation As System.Windows.Forms.Label
    Friend WithEvents btnNewBin As System.Windows.Forms.Button
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents lstWHOptions As System.Windows.Forms.ListBox
    Friend WithEvents lblDescription As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents cmbClient As System.Windows.Forms.SmartComboBox
    Friend WithEvents cmbLocation As System.Windows.Forms.SmartComboBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWHLoc As System.Windows.Forms.TextBox
    Friend WithEvents txtPO As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmbPartNumber As System.Windows.Forms.PartLookupBox
    Friend WithEvents picPartLookup As System.Windows.Forms.PictureBox
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox

    'Do Not Modify It In the Code Editor.  Use the Forms Designer.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.cmbClient = New System.Windows.Forms.SmartComboBox
        Me.cmbLocation = New System.Windows.Forms.SmartComboBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.txtWHLoc = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtPO = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.cmbPartNumber = New System.Windows.Forms.PartLookupBox
        Me.picPartLookup = New System.Windows.Forms.PictureBox
        Me.picLookup = New System.Windows.Forms.PictureBox
        Me.lblClient = New System.Windows.Forms.Label
        Me.lblLocation = New System.Windows.Forms.Label
        Me.btnNewBin = New System.Windows.Forms.Button
        Me.btnUoM = New System.Windows.Forms.Button
        Me.lstWHOptions = New System.Windows.Forms.ListBox
        Me.lblDescription = New System.Windows.Forms.Label
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.lblSN = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cmbClient
        '
        Me.cmbClient.isValid = True
        Me.cmbClient.Location = New System.Drawing.Point(0, 2)
        Me.cmbClient.Name = "cmbClient"
        Me.cmbClient.Size = New System.Drawing.Size(216, 23)
        Me.cmbClient.TabIndex = 15
        Me.cmbClient.UseXrefs = False
        '
        'cmbLocation
        '
        Me.cmbLocation.isValid = True
        Me.cmbLocation.Location = New System.Drawing.Point(0, 32)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(216, 23)
        Me.cmbLocation.TabIndex = 14
        Me.cmbLocation.UseXrefs = False
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(104, 270)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(112, 25)
        Me.btnSave.TabIndex = 12
        Me.btnSave.Text = "Save"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 80)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 16)
        Me.Label4.Text = "PN"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Location = New System.Drawing.Point(3, 241)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(228, 28)
        '
        'chkPrint
        '
        Me.chkPrint.Location = New System.Drawing.Point(8, 270)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(96, 24)
        Me.chkPrint.TabIndex = 7
        Me.chkPrint.Text = "Print Label"
        '
        'txtWHLoc
        '
        Me.txtWHLoc.Location = New System.Drawing.Point(124, 103)
        Me.txtWHLoc.MaxLength = 50
        Me.txtWHLoc.Name = "txtWHLoc"
        Me.txtWHLoc.Size = New System.Drawing.Size(86, 23)
        Me.txtWHLoc.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 103)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(32, 16)
        Me.Label3.Text = "BIN"
        '
        'txtPO
        '
        Me.txtPO.Location = New System.Drawing.Point(34, 56)
        Me.txtPO.MaxLength = 50
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(176, 23)
        Me.txtPO.TabIndex = 3
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(0, 56)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(32, 16)
        Me.Label5.Text = "PO"
        '
        'cmbPartNumber
        '
        Me.cmbPartNumber.Location = New System.Drawing.Point(34, 80)
        Me.cmbPartNumber.Name = "cmbPartNumber"
        Me.cmbPartNumber.NumResults = 10
        Me.cmbPartNumber.SelectedItem = Nothing
        Me.cmbPartNumber.SelectedValue = Nothing
        Me.cmbPartNumber.Size = New System.Drawing.Size(176, 22)
        Me.cmbPartNumber.TabIndex = 1
        '
        'picPartLookup
        '
        Me.picPartLookup.Location = New System.Drawing.Point(210, 80)
        Me.picPartLookup.Name = "picPartLookup"
        Me.picPartLookup.Size = New System.Drawing.Size(23, 23)
        Me.picPartLookup.Visible = False
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(210, 104)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(0, 2)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(216, 24)
        '
        'lblLocation
        '
        Me.lblLocation.Location = New System.Drawing.Point(0, 32)
        Me.lblLocation.Name = "lblLocation"
        Me.lblLocation.Size = New System.Drawing.Size(216, 23)
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(124, 135)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(86, 16)
        Me.btnNewBin.TabIndex = 17
        Me.btnNewBin.TabStop = False
        Me.btnNewBin.Text = "New Bin"
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(198, 157)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(35, 20)
        Me.btnUoM.TabIndex = 18
        Me.btnUoM.Text = "UoM"
        Me.btnUoM.Visible = False
        '
        'lstWHOptions
        '
        Me.lstWHOptions.Location = New System.Drawing.Point(34, 104)
        Me.lstWHOptions.Name = "lstWHOptions"
        Me.lstWHOptions.Size = New System.Drawing.Size(88, 50)
        Me.lstWHOptions.TabIndex = 30
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescription.Location = New System.Drawing.Point(3, 206)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(228, 28)
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(34, 156)
        Me.txtSerialNumber.MaxLength = 50
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(162, 23)
        Me.txtSerialNumber.TabIndex = 13
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(0, 156)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(32, 16)
        Me.lblSN.Text = "SN"
        '
        'frmInventory
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblDescription)
        Me.Controls.Add(Me.cmbPartNumber)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.lblLocation)
        Me.Controls.Add(Me.lblClient)
        Me.Controls.Add(Me.picLookup)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtPO)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWHLoc)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.lblSN)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.Controls.Add(Me.cmbLocation)
        Me.Controls.Add(Me.cmbClient)
        Me.Controls.Add(Me.picPartLookup)
        Me.Controls.Add(Me.btnNewBin)
        Me.Controls.Add(Me.lstWHOptions)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmInventory"
        Me.Text = "Add Inventory"
        Me.ResumeLayout(False)

    End Sub

End Class
