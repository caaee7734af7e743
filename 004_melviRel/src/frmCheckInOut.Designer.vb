<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCheckInOut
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmCheckInOut))
        Me.Label1 = New System.Windows.Forms.Label
        Me.rbCheckIn = New System.Windows.Forms.RadioButton
        Me.rbCheckOut = New System.Windows.Forms.RadioButton
        Me.pnlCheckOut = New System.Windows.Forms.Panel
        Me.OutPartSmart = New System.Windows.Forms.SmartComboBox
        Me.OutLotQuantity = New System.Windows.Forms.TextBox
        Me.lblOutLotQuantity = New System.Windows.Forms.Label
        Me.OutStatus = New System.Windows.Forms.Label
        Me.OutCheckOutBtn = New System.Windows.Forms.Button
        Me.OutQtySnLot = New System.Windows.Forms.TextBox
        Me.OutInto = New System.Windows.Forms.ComboBox
        Me.OutIntoType = New System.Windows.Forms.ComboBox
        Me.OutFromBin = New System.Windows.Forms.ComboBox
        Me.lblOutQtySnLot = New System.Windows.Forms.Label
        Me.lblOutPart = New System.Windows.Forms.Label
        Me.lblOutInto = New System.Windows.Forms.Label
        Me.lblOutIntoType = New System.Windows.Forms.Label
        Me.lblOutFromBin = New System.Windows.Forms.Label
        Me.pnlCheckIn = New System.Windows.Forms.Panel
        Me.InLotQuantity = New System.Windows.Forms.TextBox
        Me.InPartSmart = New System.Windows.Forms.SmartComboBox
        Me.InStatus = New System.Windows.Forms.Label
        Me.InCheckInBtn = New System.Windows.Forms.Button
        Me.InQtySnLot = New System.Windows.Forms.TextBox
        Me.InIntoBin = New System.Windows.Forms.ComboBox
        Me.InFrom = New System.Windows.Forms.ComboBox
        Me.InFromType = New System.Windows.Forms.ComboBox
        Me.lblQtySn = New System.Windows.Forms.Label
        Me.lblInPart = New System.Windows.Forms.Label
        Me.lblInIntoBin = New System.Windows.Forms.Label
        Me.lblInFromBin = New System.Windows.Forms.Label
        Me.lblInFromType = New System.Windows.Forms.Label
        Me.lblInLotQuantity = New System.Windows.Forms.Label
        Me.LoadValidationIssue = New System.Windows.Forms.Label
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.pnlCheckOut.SuspendLayout()
        Me.pnlCheckIn.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(233, 20)
        Me.Label1.Text = "Select an Option to Check In or Out:"
        '
        'rbCheckIn
        '
        Me.rbCheckIn.Location = New System.Drawing.Point(4, 27)
        Me.rbCheckIn.Name = "rbCheckIn"
        Me.rbCheckIn.Size = New System.Drawing.Size(100, 20)
        Me.rbCheckIn.TabIndex = 1
        Me.rbCheckIn.Text = "Check In"
        '
        'rbCheckOut
        '
        Me.rbCheckOut.Location = New System.Drawing.Point(137, 27)
        Me.rbCheckOut.Name = "rbCheckOut"
        Me.rbCheckOut.Size = New System.Drawing.Size(100, 20)
        Me.rbCheckOut.TabIndex = 2
        Me.rbCheckOut.Text = "Check Out"
        '
        'pnlCheckOut
        '
        Me.pnlCheckOut.Controls.Add(Me.OutPartSmart)
        Me.pnlCheckOut.Controls.Add(Me.OutLotQuantity)
        Me.pnlCheckOut.Controls.Add(Me.lblOutLotQuantity)
        Me.pnlCheckOut.Controls.Add(Me.OutStatus)
        Me.pnlCheckOut.Controls.Add(Me.OutCheckOutBtn)
        Me.pnlCheckOut.Controls.Add(Me.OutQtySnLot)
        Me.pnlCheckOut.Controls.Add(Me.OutInto)
        Me.pnlCheckOut.Controls.Add(Me.OutIntoType)
        Me.pnlCheckOut.Controls.Add(Me.OutFromBin)
        Me.pnlCheckOut.Controls.Add(Me.lblOutQtySnLot)
        Me.pnlCheckOut.Controls.Add(Me.lblOutPart)
        Me.pnlCheckOut.Controls.Add(Me.lblOutInto)
        Me.pnlCheckOut.Controls.Add(Me.lblOutIntoType)
        Me.pnlCheckOut.Controls.Add(Me.lblOutFromBin)
        Me.pnlCheckOut.Location = New System.Drawing.Point(488, 53)
        Me.pnlCheckOut.Name = "pnlCheckOut"
        Me.pnlCheckOut.Size = New System.Drawing.Size(233, 220)
        '
        'OutPartSmart
        '
        Me.OutPartSmart.Enabled = False
        Me.OutPartSmart.isValid = True
        Me.OutPartSmart.Location = New System.Drawing.Point(77, 91)
        Me.OutPartSmart.Name = "OutPartSmart"
        Me.OutPartSmart.Size = New System.Drawing.Size(151, 23)
        Me.OutPartSmart.TabIndex = 42
        Me.OutPartSmart.UseXrefs = False
        '
        'OutLotQuantity
        '
        Me.OutLotQuantity.Location = New System.Drawing.Point(77, 146)
        Me.OutLotQuantity.Multiline = False
        Me.OutLotQuantity.Name = "OutLotQuantity"
        Me.OutLotQuantity.Size = New System.Drawing.Size(76, 23)
        Me.OutLotQuantity.TabIndex = 34
        Me.OutLotQuantity.Visible = False
        '
        'lblOutLotQuantity
        '
        Me.lblOutLotQuantity.Location = New System.Drawing.Point(3, 149)
        Me.lblOutLotQuantity.Name = "lblOutLotQuantity"
        Me.lblOutLotQuantity.Size = New System.Drawing.Size(100, 20)
        Me.lblOutLotQuantity.Text = "Quantity:"
        Me.lblOutLotQuantity.Visible = False
        '
        'OutStatus
        '
        Me.OutStatus.Location = New System.Drawing.Point(81, 182)
        Me.OutStatus.Name = "OutStatus"
        Me.OutStatus.Size = New System.Drawing.Size(147, 35)
        Me.OutStatus.Text = "Status: n/a"
        '
        'OutCheckOutBtn
        '
        Me.OutCheckOutBtn.Enabled = False
        Me.OutCheckOutBtn.Location = New System.Drawing.Point(3, 182)
        Me.OutCheckOutBtn.Name = "OutCheckOutBtn"
        Me.OutCheckOutBtn.Size = New System.Drawing.Size(72, 35)
        Me.OutCheckOutBtn.TabIndex = 27
        Me.OutCheckOutBtn.Text = "Check Out"
        '
        'OutQtySnLot
        '
        Me.OutQtySnLot.Location = New System.Drawing.Point(77, 120)
        Me.OutQtySnLot.Multiline = False
        Me.OutQtySnLot.Name = "OutQtySnLot"
        Me.OutQtySnLot.Size = New System.Drawing.Size(151, 23)
        Me.OutQtySnLot.TabIndex = 26
        '
        'OutInto
        '
        Me.OutInto.Enabled = False
        Me.OutInto.Location = New System.Drawing.Point(77, 62)
        Me.OutInto.Name = "OutInto"
        Me.OutInto.Size = New System.Drawing.Size(151, 23)
        Me.OutInto.TabIndex = 24
        '
        'OutIntoType
        '
        Me.OutIntoType.Enabled = False
        Me.OutIntoType.Items.Add("Me")
        Me.OutIntoType.Items.Add("Other User")
        Me.OutIntoType.Items.Add("Client")
        Me.OutIntoType.Items.Add("Process Bin")
        Me.OutIntoType.Location = New System.Drawing.Point(77, 33)
        Me.OutIntoType.Name = "OutIntoType"
        Me.OutIntoType.Size = New System.Drawing.Size(151, 23)
        Me.OutIntoType.TabIndex = 23
        '
        'OutFromBin
        '
        Me.OutFromBin.Location = New System.Drawing.Point(77, 4)
        Me.OutFromBin.Name = "OutFromBin"
        Me.OutFromBin.Size = New System.Drawing.Size(151, 23)
        Me.OutFromBin.TabIndex = 22
        '
        'lblOutQtySnLot
        '
        Me.lblOutQtySnLot.Location = New System.Drawing.Point(3, 123)
        Me.lblOutQtySnLot.Name = "lblOutQtySnLot"
        Me.lblOutQtySnLot.Size = New System.Drawing.Size(100, 20)
        Me.lblOutQtySnLot.Text = "Qty/SN/Lot:"
        '
        'lblOutPart
        '
        Me.lblOutPart.Location = New System.Drawing.Point(3, 94)
        Me.lblOutPart.Name = "lblOutPart"
        Me.lblOutPart.Size = New System.Drawing.Size(100, 20)
        Me.lblOutPart.Text = "Part:"
        '
        'lblOutInto
        '
        Me.lblOutInto.Location = New System.Drawing.Point(3, 65)
        Me.lblOutInto.Name = "lblOutInto"
        Me.lblOutInto.Size = New System.Drawing.Size(100, 20)
        Me.lblOutInto.Text = "Into:"
        '
        'lblOutIntoType
        '
        Me.lblOutIntoType.Location = New System.Drawing.Point(3, 36)
        Me.lblOutIntoType.Name = "lblOutIntoType"
        Me.lblOutIntoType.Size = New System.Drawing.Size(100, 20)
        Me.lblOutIntoType.Text = "Into Type:"
        '
        'lblOutFromBin
        '
        Me.lblOutFromBin.Location = New System.Drawing.Point(3, 7)
        Me.lblOutFromBin.Name = "lblOutFromBin"
        Me.lblOutFromBin.Size = New System.Drawing.Size(100, 20)
        Me.lblOutFromBin.Text = "From Bin:"
        '
        'pnlCheckIn
        '
        Me.pnlCheckIn.Controls.Add(Me.InLotQuantity)
        Me.pnlCheckIn.Controls.Add(Me.InPartSmart)
        Me.pnlCheckIn.Controls.Add(Me.InStatus)
        Me.pnlCheckIn.Controls.Add(Me.InCheckInBtn)
        Me.pnlCheckIn.Controls.Add(Me.InQtySnLot)
        Me.pnlCheckIn.Controls.Add(Me.InIntoBin)
        Me.pnlCheckIn.Controls.Add(Me.InFrom)
        Me.pnlCheckIn.Controls.Add(Me.InFromType)
        Me.pnlCheckIn.Controls.Add(Me.lblQtySn)
        Me.pnlCheckIn.Controls.Add(Me.lblInPart)
        Me.pnlCheckIn.Controls.Add(Me.lblInIntoBin)
        Me.pnlCheckIn.Controls.Add(Me.lblInFromBin)
        Me.pnlCheckIn.Controls.Add(Me.lblInFromType)
        Me.pnlCheckIn.Controls.Add(Me.lblInLotQuantity)
        Me.pnlCheckIn.Location = New System.Drawing.Point(249, 53)
        Me.pnlCheckIn.Name = "pnlCheckIn"
        Me.pnlCheckIn.Size = New System.Drawing.Size(233, 220)
        '
        'InLotQuantity
        '
        Me.InLotQuantity.Location = New System.Drawing.Point(77, 146)
        Me.InLotQuantity.Multiline = False
        Me.InLotQuantity.Name = "InLotQuantity"
        Me.InLotQuantity.Size = New System.Drawing.Size(76, 23)
        Me.InLotQuantity.TabIndex = 28
        Me.InLotQuantity.Visible = False
        '
        'InPartSmart
        '
        Me.InPartSmart.Enabled = False
        Me.InPartSmart.isValid = True
        Me.InPartSmart.Location = New System.Drawing.Point(77, 91)
        Me.InPartSmart.Name = "InPartSmart"
        Me.InPartSmart.Size = New System.Drawing.Size(151, 23)
        Me.InPartSmart.TabIndex = 21
        Me.InPartSmart.UseXrefs = False
        '
        'InStatus
        '
        Me.InStatus.Location = New System.Drawing.Point(81, 182)
        Me.InStatus.Name = "InStatus"
        Me.InStatus.Size = New System.Drawing.Size(147, 35)
        Me.InStatus.Text = "Status: n/a"
        '
        'InCheckInBtn
        '
        Me.InCheckInBtn.Enabled = False
        Me.InCheckInBtn.Location = New System.Drawing.Point(3, 182)
        Me.InCheckInBtn.Name = "InCheckInBtn"
        Me.InCheckInBtn.Size = New System.Drawing.Size(72, 35)
        Me.InCheckInBtn.TabIndex = 15
        Me.InCheckInBtn.Text = "Check In"
        '
        'InQtySnLot
        '
        Me.InQtySnLot.Location = New System.Drawing.Point(77, 120)
        Me.InQtySnLot.Multiline = False
        Me.InQtySnLot.Name = "InQtySnLot"
        Me.InQtySnLot.Size = New System.Drawing.Size(151, 23)
        Me.InQtySnLot.TabIndex = 9
        '
        'InIntoBin
        '
        Me.InIntoBin.Enabled = False
        Me.InIntoBin.Location = New System.Drawing.Point(77, 62)
        Me.InIntoBin.Name = "InIntoBin"
        Me.InIntoBin.Size = New System.Drawing.Size(151, 23)
        Me.InIntoBin.TabIndex = 5
        '
        'InFrom
        '
        Me.InFrom.Enabled = False
        Me.InFrom.Location = New System.Drawing.Point(77, 33)
        Me.InFrom.Name = "InFrom"
        Me.InFrom.Size = New System.Drawing.Size(151, 23)
        Me.InFrom.TabIndex = 3
        '
        'InFromType
        '
        Me.InFromType.Items.Add("Me")
        Me.InFromType.Items.Add("Other User")
        Me.InFromType.Items.Add("Client")
        Me.InFromType.Items.Add("Process Bin")
        Me.InFromType.Location = New System.Drawing.Point(77, 4)
        Me.InFromType.Name = "InFromType"
        Me.InFromType.Size = New System.Drawing.Size(151, 23)
        Me.InFromType.TabIndex = 1
        '
        'lblQtySn
        '
        Me.lblQtySn.Location = New System.Drawing.Point(3, 123)
        Me.lblQtySn.Name = "lblQtySn"
        Me.lblQtySn.Size = New System.Drawing.Size(100, 20)
        Me.lblQtySn.Text = "Qty/SN/Lot:"
        '
        'lblInPart
        '
        Me.lblInPart.Location = New System.Drawing.Point(3, 94)
        Me.lblInPart.Name = "lblInPart"
        Me.lblInPart.Size = New System.Drawing.Size(100, 20)
        Me.lblInPart.Text = "Part:"
        '
        'lblInIntoBin
        '
        Me.lblInIntoBin.Location = New System.Drawing.Point(3, 65)
        Me.lblInIntoBin.Name = "lblInIntoBin"
        Me.lblInIntoBin.Size = New System.Drawing.Size(100, 20)
        Me.lblInIntoBin.Text = "Into Bin:"
        '
        'lblInFromBin
        '
        Me.lblInFromBin.Location = New System.Drawing.Point(3, 36)
        Me.lblInFromBin.Name = "lblInFromBin"
        Me.lblInFromBin.Size = New System.Drawing.Size(100, 20)
        Me.lblInFromBin.Text = "From:"
        '
        'lblInFromType
        '
        Me.lblInFromType.Location = New System.Drawing.Point(3, 7)
        Me.lblInFromType.Name = "lblInFromType"
        Me.lblInFromType.Size = New System.Drawing.Size(100, 20)
        Me.lblInFromType.Text = "From Type:"
        '
        'lblInLotQuantity
        '
        Me.lblInLotQuantity.Location = New System.Drawing.Point(3, 149)
        Me.lblInLotQuantity.Name = "lblInLotQuantity"
        Me.lblInLotQuantity.Size = New System.Drawing.Size(100, 20)
        Me.lblInLotQuantity.Text = "Quantity:"
        Me.lblInLotQuantity.Visible = False
        '
        'LoadValidationIssue
        '
        Me.LoadValidationIssue.Location = New System.Drawing.Point(4, 53)
        Me.LoadValidationIssue.Name = "LoadValidationIssue"
        Me.LoadValidationIssue.Size = New System.Drawing.Size(216, 181)
        '
        'ImageList1
        '
        Me.ImageList1.Images.Clear()
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        '
        'frmCheckInOut
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(724, 295)
        Me.Controls.Add(Me.pnlCheckIn)
        Me.Controls.Add(Me.pnlCheckOut)
        Me.Controls.Add(Me.rbCheckOut)
        Me.Controls.Add(Me.rbCheckIn)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.LoadValidationIssue)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmCheckInOut"
        Me.Text = "Check In or Out"
        Me.pnlCheckOut.ResumeLayout(False)
        Me.pnlCheckIn.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents rbCheckIn As System.Windows.Forms.RadioButton
    Friend WithEvents rbCheckOut As System.Windows.Forms.RadioButton
    Friend WithEvents pnlCheckOut As System.Windows.Forms.Panel
    Friend WithEvents pnlCheckIn As System.Windows.Forms.Panel
    Friend WithEvents InFromType As System.Windows.Forms.ComboBox
    Friend WithEvents lblInFromType As System.Windows.Forms.Label
    Friend WithEvents InFrom As System.Windows.Forms.ComboBox
    Friend WithEvents lblInFromBin As System.Windows.Forms.Label
    Friend WithEvents InQtySnLot As System.Windows.Forms.TextBox
    Friend WithEvents lblQtySn As System.Windows.Forms.Label
    Friend WithEvents lblInPart As System.Windows.Forms.Label
    Friend WithEvents InIntoBin As System.Windows.Forms.ComboBox
    Friend WithEvents lblInIntoBin As System.Windows.Forms.Label
    Friend WithEvents InStatus As System.Windows.Forms.Label
    Friend WithEvents InCheckInBtn As System.Windows.Forms.Button
    Friend WithEvents OutStatus As System.Windows.Forms.Label
    Friend WithEvents OutCheckOutBtn As System.Windows.Forms.Button
    Friend WithEvents OutQtySnLot As System.Windows.Forms.TextBox
    Friend WithEvents OutInto As System.Windows.Forms.ComboBox
    Friend WithEvents OutIntoType As System.Windows.Forms.ComboBox
    Friend WithEvents OutFromBin As System.Windows.Forms.ComboBox
    Friend WithEvents lblOutQtySnLot As System.Windows.Forms.Label
    Friend WithEvents lblOutPart As System.Windows.Forms.Label
    Friend WithEvents lblOutInto As System.Windows.Forms.Label
    Friend WithEvents lblOutIntoType As System.Windows.Forms.Label
    Friend WithEvents lblOutFromBin As System.Windows.Forms.Label
    Friend WithEvents LoadValidationIssue As System.Windows.Forms.Label
    Friend WithEvents InPartSmart As System.Windows.Forms.SmartComboBox
    Friend WithEvents InLotQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblInLotQuantity As System.Windows.Forms.Label
    Friend WithEvents OutLotQuantity As System.Windows.Forms.TextBox
    Friend WithEvents lblOutLotQuantity As System.Windows.Forms.Label
    Friend WithEvents OutPartSmart As System.Windows.Forms.SmartComboBox
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList

End Class
