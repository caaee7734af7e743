Partial Class frmShipping
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtORD As System.Windows.Forms.TextBox
    Friend WithEvents cmdCreateShippment As System.Windows.Forms.Button
    Friend WithEvents btnGetSignature As System.Windows.Forms.Button
    Friend WithEvents cmdEditContainer As System.Windows.Forms.Button
    Friend WithEvents cmdDeleteAllChecked As System.Windows.Forms.Button
    Friend WithEvents btnDeliver As System.Windows.Forms.Button
    Friend WithEvents btnVerify As System.Windows.Forms.Button
    Friend WithEvents lblVerified As System.Windows.Forms.Label
    Friend WithEvents lblDelivery As System.Windows.Forms.Label
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents pnlCTLDetail As System.Windows.Forms.Panel
    Friend WithEvents btnNew As System.Windows.Forms.Button
    Friend WithEvents cmbShipType As System.Windows.Forms.SmartComboBox
    Friend WithEvents colBoxNum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colTrackingNum As System.Windows.Forms.ColumnHeader
    Friend WithEvents colPrint As System.Windows.Forms.ColumnHeader
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTrackingNumber As System.Windows.Forms.TextBox
    Friend WithEvents lblShippingType As System.Windows.Forms.Label
    Friend WithEvents pnlChangeShipMethod As System.Windows.Forms.Panel
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnChangeShipMethod As System.Windows.Forms.Button
    Friend WithEvents btnShowChangeShipMethod As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents btnAdd As System.Windows.Forms.Button
    Friend WithEvents lstTrNum As System.Windows.Forms.ListView
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnPrintAll As System.Windows.Forms.Button
    Friend WithEvents lblIncomplete As System.Windows.Forms.Label

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtORD = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.pnlCTLDetail = New System.Windows.Forms.Panel
        Me.cmdDeleteAllChecked = New System.Windows.Forms.Button
        Me.cmdEditContainer = New System.Windows.Forms.Button
        Me.btnGetSignature = New System.Windows.Forms.Button
        Me.cmdCreateShippment = New System.Windows.Forms.Button
        Me.btnPrintAll = New System.Windows.Forms.Button
        Me.btnShowChangeShipMethod = New System.Windows.Forms.Button
        Me.lblShippingType = New System.Windows.Forms.Label
        Me.btnPrint = New System.Windows.Forms.Button
        Me.txtTrackingNumber = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnAdd = New System.Windows.Forms.Button
        Me.lstTrNum = New System.Windows.Forms.ListView
        Me.colPrint = New System.Windows.Forms.ColumnHeader
        Me.colBoxNum = New System.Windows.Forms.ColumnHeader
        Me.colTrackingNum = New System.Windows.Forms.ColumnHeader
        Me.lblIncomplete = New System.Windows.Forms.Label
        Me.btnNew = New System.Windows.Forms.Button
        Me.cmbShipType = New System.Windows.Forms.SmartComboBox
        Me.pnlChangeShipMethod = New System.Windows.Forms.Panel
        Me.btnCancel = New System.Windows.Forms.Button
        Me.btnChangeShipMethod = New System.Windows.Forms.Button
        Me.Label3 = New System.Windows.Forms.Label
        Me.btnVerify = New System.Windows.Forms.Button
        Me.btnDeliver = New System.Windows.Forms.Button
        Me.lblVerified = New System.Windows.Forms.Label
        Me.lblDelivery = New System.Windows.Forms.Label
        Me.pnlCTLDetail.SuspendLayout()
        Me.pnlChangeShipMethod.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 8)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "Doc#"
        '
        'txtORD
        '
        Me.txtORD.Location = New System.Drawing.Point(40, 8)
        Me.txtORD.Name = "txtORD"
        Me.txtORD.Size = New System.Drawing.Size(152, 23)
        Me.txtORD.TabIndex = 2
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.ForeColor = System.Drawing.Color.Green
        Me.lblMessage.Location = New System.Drawing.Point(0, 240)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 40)
        '
        'pnlCTLDetail
        '
        Me.pnlCTLDetail.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(255, Byte), Integer))
        Me.pnlCTLDetail.Controls.Add(Me.lblDelivery)
        Me.pnlCTLDetail.Controls.Add(Me.lblVerified)
        Me.pnlCTLDetail.Controls.Add(Me.btnDeliver)
        Me.pnlCTLDetail.Controls.Add(Me.btnVerify)
        Me.pnlCTLDetail.Controls.Add(Me.cmdDeleteAllChecked)
        Me.pnlCTLDetail.Controls.Add(Me.cmdEditContainer)
        Me.pnlCTLDetail.Controls.Add(Me.btnGetSignature)
        Me.pnlCTLDetail.Controls.Add(Me.btnShowChangeShipMethod)
        Me.pnlCTLDetail.Controls.Add(Me.lblShippingType)
        Me.pnlCTLDetail.Controls.Add(Me.txtTrackingNumber)
        Me.pnlCTLDetail.Controls.Add(Me.Label2)
        Me.pnlCTLDetail.Controls.Add(Me.btnAdd)
        Me.pnlCTLDetail.Controls.Add(Me.lstTrNum)
        Me.pnlCTLDetail.Controls.Add(Me.lblMessage)
        Me.pnlCTLDetail.Controls.Add(Me.lblIncomplete)
        Me.pnlCTLDetail.Enabled = False
        Me.pnlCTLDetail.Location = New System.Drawing.Point(0, 32)
        Me.pnlCTLDetail.Name = "pnlCTLDetail"
        Me.pnlCTLDetail.Size = New System.Drawing.Size(240, 280)
        '
        'cmdDeleteAllChecked
        '
        Me.cmdDeleteAllChecked.Location = New System.Drawing.Point(0, 194)
        Me.cmdDeleteAllChecked.Name = "cmdDeleteAllChecked"
        Me.cmdDeleteAllChecked.Size = New System.Drawing.Size(120, 20)
        Me.cmdDeleteAllChecked.TabIndex = 25
        Me.cmdDeleteAllChecked.Text = "Delete All Checked"
        '
        'cmdEditContainer
        '
        Me.cmdEditContainer.Location = New System.Drawing.Point(120, 194)
        Me.cmdEditContainer.Name = "cmdEditContainer"
        Me.cmdEditContainer.Size = New System.Drawing.Size(120, 20)
        Me.cmdEditContainer.TabIndex = 20
        Me.cmdEditContainer.Text = "Edit Selected"
        '
        'btnGetSignature
        '
        Me.btnGetSignature.Location = New System.Drawing.Point(123, 64)
        Me.btnGetSignature.Name = "btnGetSignature"
        Me.btnGetSignature.Size = New System.Drawing.Size(72, 20)
        Me.btnGetSignature.TabIndex = 15
        Me.btnGetSignature.Text = "Signature"
        '
        'cmdCreateShippment
        '
        Me.cmdCreateShippment.Location = New System.Drawing.Point(251, 116)
        Me.cmdCreateShippment.Name = "cmdCreateShippment"
        Me.cmdCreateShippment.Size = New System.Drawing.Size(118, 20)
        Me.cmdCreateShippment.TabIndex = 10
        Me.cmdCreateShippment.Text = "Create Shipment"
        Me.cmdCreateShippment.Visible = False
        '
        'btnPrintAll
        '
        Me.btnPrintAll.Location = New System.Drawing.Point(283, 168)
        Me.btnPrintAll.Name = "btnPrintAll"
        Me.btnPrintAll.Size = New System.Drawing.Size(64, 20)
        Me.btnPrintAll.TabIndex = 0
        Me.btnPrintAll.Text = "Print All"
        Me.btnPrintAll.Visible = False
        '
        'btnShowChangeShipMethod
        '
        Me.btnShowChangeShipMethod.Location = New System.Drawing.Point(112, 16)
        Me.btnShowChangeShipMethod.Name = "btnShowChangeShipMethod"
        Me.btnShowChangeShipMethod.Size = New System.Drawing.Size(128, 22)
        Me.btnShowChangeShipMethod.TabIndex = 1
        Me.btnShowChangeShipMethod.Text = "Change Ship Method"
        Me.btnShowChangeShipMethod.Visible = False
        '
        'lblShippingType
        '
        Me.lblShippingType.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblShippingType.Location = New System.Drawing.Point(0, 0)
        Me.lblShippingType.Name = "lblShippingType"
        Me.lblShippingType.Size = New System.Drawing.Size(224, 16)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(251, 142)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(96, 20)
        Me.btnPrint.TabIndex = 3
        Me.btnPrint.Text = "Print Checked"
        Me.btnPrint.Visible = False
        '
        'txtTrackingNumber
        '
        Me.txtTrackingNumber.Location = New System.Drawing.Point(8, 40)
        Me.txtTrackingNumber.Name = "txtTrackingNumber"
        Me.txtTrackingNumber.Size = New System.Drawing.Size(192, 23)
        Me.txtTrackingNumber.TabIndex = 4
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 16)
        Me.Label2.Text = "Tracking Number"
        '
        'btnAdd
        '
        Me.btnAdd.Location = New System.Drawing.Point(200, 40)
        Me.btnAdd.Name = "btnAdd"
        Me.btnAdd.Size = New System.Drawing.Size(40, 22)
        Me.btnAdd.TabIndex = 6
        Me.btnAdd.Text = "Add"
        '
        'lstTrNum
        '
        Me.lstTrNum.CheckBoxes = True
        Me.lstTrNum.Columns.Add(Me.colPrint)
        Me.lstTrNum.Columns.Add(Me.colBoxNum)
        Me.lstTrNum.Columns.Add(Me.colTrackingNum)
        Me.lstTrNum.FullRowSelect = True
        Me.lstTrNum.Location = New System.Drawing.Point(0, 85)
        Me.lstTrNum.Name = "lstTrNum"
        Me.lstTrNum.Size = New System.Drawing.Size(240, 111)
        Me.lstTrNum.TabIndex = 7
        Me.lstTrNum.View = System.Windows.Forms.View.Details
        '
        'colPrint
        '
        Me.colPrint.Text = ""
        Me.colPrint.Width = 20
        '
        'colBoxNum
        '
        Me.colBoxNum.Text = "#"
        Me.colBoxNum.Width = 40
        '
        'colTrackingNum
        '
        Me.colTrackingNum.Text = "Tracking Number"
        Me.colTrackingNum.Width = 158
        '
        'lblIncomplete
        '
        Me.lblIncomplete.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblIncomplete.ForeColor = System.Drawing.Color.Red
        Me.lblIncomplete.Location = New System.Drawing.Point(28, 67)
        Me.lblIncomplete.Name = "lblIncomplete"
        Me.lblIncomplete.Size = New System.Drawing.Size(80, 20)
        Me.lblIncomplete.Text = "Incomplete"
        '
        'btnNew
        '
        Me.btnNew.Location = New System.Drawing.Point(192, 8)
        Me.btnNew.Name = "btnNew"
        Me.btnNew.Size = New System.Drawing.Size(48, 22)
        Me.btnNew.TabIndex = 0
        Me.btnNew.Text = "Open"
        '
        'cmbShipType
        '
        Me.cmbShipType.isValid = True
        Me.cmbShipType.Location = New System.Drawing.Point(8, 24)
        Me.cmbShipType.Name = "cmbShipType"
        Me.cmbShipType.Size = New System.Drawing.Size(208, 23)
        Me.cmbShipType.TabIndex = 3
        Me.cmbShipType.UseXrefs = False
        Me.cmbShipType.Visible = False
        '
        'pnlChangeShipMethod
        '
        Me.pnlChangeShipMethod.Controls.Add(Me.btnCancel)
        Me.pnlChangeShipMethod.Controls.Add(Me.btnChangeShipMethod)
        Me.pnlChangeShipMethod.Controls.Add(Me.Label3)
        Me.pnlChangeShipMethod.Controls.Add(Me.cmbShipType)
        Me.pnlChangeShipMethod.Location = New System.Drawing.Point(0, 64)
        Me.pnlChangeShipMethod.Name = "pnlChangeShipMethod"
        Me.pnlChangeShipMethod.Size = New System.Drawing.Size(240, 264)
        Me.pnlChangeShipMethod.Visible = False
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(120, 48)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 24)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel Change"
        '
        'btnChangeShipMethod
        '
        Me.btnChangeShipMethod.Location = New System.Drawing.Point(8, 48)
        Me.btnChangeShipMethod.Name = "btnChangeShipMethod"
        Me.btnChangeShipMethod.Size = New System.Drawing.Size(80, 24)
        Me.btnChangeShipMethod.TabIndex = 1
        Me.btnChangeShipMethod.Text = "Change"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(8, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 16)
        Me.Label3.Text = "Shipping Method"
        '
        'btnVerify
        '
        Me.btnVerify.Location = New System.Drawing.Point(126, 217)
        Me.btnVerify.Name = "btnVerify"
        Me.btnVerify.Size = New System.Drawing.Size(50, 20)
        Me.btnVerify.TabIndex = 30
        Me.btnVerify.Text = "Verify"
        '
        'btnDeliver
        '
        Me.btnDeliver.Location = New System.Drawing.Point(182, 217)
        Me.btnDeliver.Name = "btnDeliver"
        Me.btnDeliver.Size = New System.Drawing.Size(55, 20)
        Me.btnDeliver.TabIndex = 31
        Me.btnDeliver.Text = "Deliver"
        '
        'lblVerified
        '
        Me.lblVerified.Location = New System.Drawing.Point(6, 218)
        Me.lblVerified.Name = "lblVerified"
        Me.lblVerified.Size = New System.Drawing.Size(55, 20)
        Me.lblVerified.Text = "Verified"
        '
        'lblDelivery
        '
        Me.lblDelivery.Location = New System.Drawing.Point(62, 217)
        Me.lblDelivery.Name = "lblDelivery"
        Me.lblDelivery.Size = New System.Drawing.Size(62, 20)
        Me.lblDelivery.Text = "Delivered"
        '
        'frmShipping
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(400, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnNew)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtORD)
        Me.Controls.Add(Me.cmdCreateShippment)
        Me.Controls.Add(Me.pnlCTLDetail)
        Me.Controls.Add(Me.btnPrintAll)
        Me.Controls.Add(Me.pnlChangeShipMethod)
        Me.Controls.Add(Me.btnPrint)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShipping"
        Me.Text = "Confirm Shipment"
        Me.pnlCTLDetail.ResumeLayout(False)
        Me.pnlChangeShipMethod.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
