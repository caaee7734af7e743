<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReceivePreReceivedAssets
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.txtPO = New System.Windows.Forms.TextBox
        Me.picPOLookup = New System.Windows.Forms.PictureBox
        Me.btnNew = New System.Windows.Forms.Button
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtWHSLocation = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.picLookup = New System.Windows.Forms.PictureBox
        Me.btnNewBin = New System.Windows.Forms.Button
        Me.lblSN = New System.Windows.Forms.Label
        Me.txtSerialNumber = New System.Windows.Forms.TextBox
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.pnlReceive = New System.Windows.Forms.Panel
        Me.lblClientName = New System.Windows.Forms.Label
        Me.lblClientLoc = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.pnlReceive.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtPO
        '
        Me.txtPO.Location = New System.Drawing.Point(31, 3)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(136, 23)
        Me.txtPO.TabIndex = 5
        '
        'picPOLookup
        '
        Me.picPOLookup.Location = New System.Drawing.Point(167, 3)
        Me.picPOLookup.Name = "picPOLookup"
        Me.picPOLookup.Size = New System.Drawing.Size(23, 23)
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(191, 3)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(48, 22)
        Me.btnNew.TabIndex = 7
        Me.btnNew.Text = "Open"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(-1, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "Doc#"
        '
        'txtWHSLocation
        '
        Me.txtWHSLocation.Location = New System.Drawing.Point(47, 60)
        Me.txtWHSLocation.Name = "txtWHSLocation"
        Me.txtWHSLocation.Size = New System.Drawing.Size(149, 23)
        Me.txtWHSLocation.TabIndex = 15
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(9, 60)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(32, 16)
        Me.Label4.Text = "BIN"
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(202, 60)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(110, 89)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(86, 16)
        Me.btnNewBin.TabIndex = 41
        Me.btnNewBin.Text = "New Bin"
        '
        'lblSN
        '
        Me.lblSN.Location = New System.Drawing.Point(9, 110)
        Me.lblSN.Name = "lblSN"
        Me.lblSN.Size = New System.Drawing.Size(40, 16)
        Me.lblSN.Text = "SN"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(37, 110)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(159, 23)
        Me.txtSerialNumber.TabIndex = 44
        '
        'chkPrint
        '
        Me.chkPrint.Location = New System.Drawing.Point(9, 139)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(59, 16)
        Me.chkPrint.TabIndex = 45
        Me.chkPrint.Text = "Print"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(100, 139)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(96, 20)
        Me.btnSave.TabIndex = 46
        Me.btnSave.Text = "Save"
        '
        'pnlReceive
        '
        Me.pnlReceive.Controls.Add(Me.lblClientName)
        Me.pnlReceive.Controls.Add(Me.lblClientLoc)
        Me.pnlReceive.Controls.Add(Me.Label2)
        Me.pnlReceive.Controls.Add(Me.Label3)
        Me.pnlReceive.Controls.Add(Me.btnSave)
        Me.pnlReceive.Controls.Add(Me.chkPrint)
        Me.pnlReceive.Controls.Add(Me.txtSerialNumber)
        Me.pnlReceive.Controls.Add(Me.lblSN)
        Me.pnlReceive.Controls.Add(Me.btnNewBin)
        Me.pnlReceive.Controls.Add(Me.picLookup)
        Me.pnlReceive.Controls.Add(Me.Label4)
        Me.pnlReceive.Controls.Add(Me.txtWHSLocation)
        Me.pnlReceive.Enabled = False
        Me.pnlReceive.Location = New System.Drawing.Point(3, 61)
        Me.pnlReceive.Name = "pnlReceive"
        Me.pnlReceive.Size = New System.Drawing.Size(233, 214)
        '
        'lblClientName
        '
        Me.lblClientName.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblClientName.Location = New System.Drawing.Point(54, 6)
        Me.lblClientName.Name = "lblClientName"
        Me.lblClientName.Size = New System.Drawing.Size(144, 16)
        '
        'lblClientLoc
        '
        Me.lblClientLoc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblClientLoc.Location = New System.Drawing.Point(54, 22)
        Me.lblClientLoc.Name = "lblClientLoc"
        Me.lblClientLoc.Size = New System.Drawing.Size(144, 16)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 6)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Client"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(2, 22)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(56, 16)
        Me.Label3.Text = "Location"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblMessage.Location = New System.Drawing.Point(3, 29)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 29)
        '
        'frmReceivePreReceivedAssets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pnlReceive)
        Me.Controls.Add(Me.txtPO)
        Me.Controls.Add(Me.picPOLookup)
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReceivePreReceivedAssets"
        Me.Text = "Receive Assets"
        Me.pnlReceive.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
	Friend WithEvents txtPO As System.Windows.Forms.TextBox
    Friend WithEvents picPOLookup As System.Windows.Forms.PictureBox
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtWHSLocation As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
	Friend WithEvents picLookup As System.Windows.Forms.PictureBox
	Friend WithEvents btnNewBin As System.Windows.Forms.Button
	Friend WithEvents lblSN As System.Windows.Forms.Label
	Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
	Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
	Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents pnlReceive As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents lblClientLoc As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private mainMenu1 As System.Windows.Forms.MainMenu
End Class
