Partial Public Class frmPrintLabel
    Inherits System.Windows.Forms.Form

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)

        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents btnPrintWHLocation As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage4 As System.Windows.Forms.TabPage
    Friend WithEvents txtOther As System.Windows.Forms.TextBox
    Friend WithEvents btnPrintOther As System.Windows.Forms.Button
    Friend WithEvents lblOther As System.Windows.Forms.Label
    Friend WithEvents txtLotNumber As System.Windows.Forms.TextBox
    Friend WithEvents LotLabel As System.Windows.Forms.Label
    Friend WithEvents PartLookupBox1 As System.Windows.Forms.PartLookupBox
    Friend WithEvents PartLookupBox2 As System.Windows.Forms.PartLookupBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty As System.Windows.Forms.TextBox
    Friend WithEvents lblLabelQty As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty2 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabelQty2 As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty3 As System.Windows.Forms.TextBox
    Friend WithEvents lblLabelQty3 As System.Windows.Forms.Label
    Friend WithEvents lblLabelQty4 As System.Windows.Forms.Label
    Friend WithEvents txtLabelQty4 As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumberQTY As System.Windows.Forms.TextBox
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents cmbWHLoc As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cmbLocation As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPO As System.Windows.Forms.TextBox
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents btnPrintPart As System.Windows.Forms.Button
    Friend WithEvents Label5 As System.Windows.Forms.Label

    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtLabelQty2 = New System.Windows.Forms.TextBox()
        Me.lblLabelQty2 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.btnPrintWHLocation = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.txtLabelQty = New System.Windows.Forms.TextBox()
        Me.lblLabelQty = New System.Windows.Forms.Label()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.txtLotNumber = New System.Windows.Forms.TextBox()
        Me.LotLabel = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtPO = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtSerialNumberQTY = New System.Windows.Forms.TextBox()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.txtLabelQty3 = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.btnPrintPart = New System.Windows.Forms.Button()
        Me.lblLabelQty3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.txtLabelQty4 = New System.Windows.Forms.TextBox()
        Me.lblLabelQty4 = New System.Windows.Forms.Label()
        Me.lblOther = New System.Windows.Forms.Label()
        Me.txtOther = New System.Windows.Forms.TextBox()
        Me.btnPrintOther = New System.Windows.Forms.Button()
        Me.PartLookupBox1 = New System.Windows.Forms.PartLookupBox(Settings("LOAD_PART_XREF").ToLower = "true")
        Me.cmbLocation = New System.Windows.Forms.SmartComboBox()
        Me.cmbWHLoc = New System.Windows.Forms.SmartComboBox()
        Me.PartLookupBox2 = New System.Windows.Forms.PartLookupBox(Settings("LOAD_PART_XREF").ToLower = "true")
        Me.TabPage2.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.Label2)
        Me.TabPage2.Controls.Add(Me.txtLabelQty2)
        Me.TabPage2.Controls.Add(Me.lblLabelQty2)
        Me.TabPage2.Controls.Add(Me.cmbLocation)
        Me.TabPage2.Controls.Add(Me.Label6)
        Me.TabPage2.Controls.Add(Me.btnPrintWHLocation)
        Me.TabPage2.Controls.Add(Me.cmbWHLoc)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(226, 267)
        Me.TabPage2.Text = "Bin"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 16)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(56, 16)
        Me.Label2.Text = "Location"
        '
        'txtLabelQty2
        '
        Me.txtLabelQty2.Location = New System.Drawing.Point(68, 65)
        Me.txtLabelQty2.Name = "txtLabelQty2"
        Me.txtLabelQty2.Size = New System.Drawing.Size(155, 23)
        Me.txtLabelQty2.TabIndex = 7
        Me.txtLabelQty2.Text = "1"
        '
        'lblLabelQty2
        '
        Me.lblLabelQty2.Location = New System.Drawing.Point(3, 65)
        Me.lblLabelQty2.Name = "lblLabelQty2"
        Me.lblLabelQty2.Size = New System.Drawing.Size(100, 20)
        Me.lblLabelQty2.Text = "Label QTY"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(4, 39)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(56, 16)
        Me.Label6.Text = "BIN"
        '
        'btnPrintWHLocation
        '
        Me.btnPrintWHLocation.Location = New System.Drawing.Point(4, 167)
        Me.btnPrintWHLocation.Name = "btnPrintWHLocation"
        Me.btnPrintWHLocation.Size = New System.Drawing.Size(219, 32)
        Me.btnPrintWHLocation.TabIndex = 2
        Me.btnPrintWHLocation.Text = "Print"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(234, 296)
        Me.TabControl1.TabIndex = 0
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.PartLookupBox1)
        Me.TabPage1.Controls.Add(Me.txtLabelQty)
        Me.TabPage1.Controls.Add(Me.lblLabelQty)
        Me.TabPage1.Controls.Add(Me.Label7)
        Me.TabPage1.Controls.Add(Me.txtLotNumber)
        Me.TabPage1.Controls.Add(Me.LotLabel)
        Me.TabPage1.Controls.Add(Me.Label4)
        Me.TabPage1.Controls.Add(Me.txtPO)
        Me.TabPage1.Controls.Add(Me.Label3)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Controls.Add(Me.txtSerialNumberQTY)
        Me.TabPage1.Controls.Add(Me.btnPrint)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(226, 267)
        Me.TabPage1.Text = "Asset/Item"
        '
        'txtLabelQty
        '
        Me.txtLabelQty.Location = New System.Drawing.Point(86, 139)
        Me.txtLabelQty.Name = "txtLabelQty"
        Me.txtLabelQty.Size = New System.Drawing.Size(137, 23)
        Me.txtLabelQty.TabIndex = 17
        Me.txtLabelQty.Text = "1"
        '
        'lblLabelQty
        '
        Me.lblLabelQty.Location = New System.Drawing.Point(5, 139)
        Me.lblLabelQty.Name = "lblLabelQty"
        Me.lblLabelQty.Size = New System.Drawing.Size(71, 20)
        Me.lblLabelQty.Text = "Label QTY"
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label7.Location = New System.Drawing.Point(47, 30)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(176, 15)
        Me.Label7.Text = "Press Enter After Selecting Part"
        '
        'txtLotNumber
        '
        Me.txtLotNumber.Location = New System.Drawing.Point(47, 74)
        Me.txtLotNumber.Name = "txtLotNumber"
        Me.txtLotNumber.Size = New System.Drawing.Size(176, 23)
        Me.txtLotNumber.TabIndex = 10
        Me.txtLotNumber.Visible = False
        '
        'LotLabel
        '
        Me.LotLabel.Location = New System.Drawing.Point(4, 74)
        Me.LotLabel.Name = "LotLabel"
        Me.LotLabel.Size = New System.Drawing.Size(37, 20)
        Me.LotLabel.Text = "Lot"
        Me.LotLabel.Visible = False
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 10)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(37, 17)
        Me.Label4.Text = "PO"
        '
        'txtPO
        '
        Me.txtPO.Location = New System.Drawing.Point(47, 10)
        Me.txtPO.Name = "txtPO"
        Me.txtPO.Size = New System.Drawing.Size(176, 23)
        Me.txtPO.TabIndex = 2
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(4, 45)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(37, 16)
        Me.Label3.Text = "PN"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 104)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(37, 17)
        Me.Label1.Text = "QTY"
        '
        'txtSerialNumberQTY
        '
        Me.txtSerialNumberQTY.Location = New System.Drawing.Point(47, 104)
        Me.txtSerialNumberQTY.Name = "txtSerialNumberQTY"
        Me.txtSerialNumberQTY.Size = New System.Drawing.Size(176, 23)
        Me.txtSerialNumberQTY.TabIndex = 7
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(4, 167)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(219, 32)
        Me.btnPrint.TabIndex = 8
        Me.btnPrint.Text = "Print"
        '
        'TabPage3
        '
        Me.TabPage3.Controls.Add(Me.PartLookupBox2)
        Me.TabPage3.Controls.Add(Me.txtLabelQty3)
        Me.TabPage3.Controls.Add(Me.Label8)
        Me.TabPage3.Controls.Add(Me.Label5)
        Me.TabPage3.Controls.Add(Me.btnPrintPart)
        Me.TabPage3.Controls.Add(Me.lblLabelQty3)
        Me.TabPage3.Location = New System.Drawing.Point(4, 25)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Size = New System.Drawing.Size(226, 267)
        Me.TabPage3.Text = "Part"
        '
        'txtLabelQty3
        '
        Me.txtLabelQty3.Location = New System.Drawing.Point(79, 42)
        Me.txtLabelQty3.Name = "txtLabelQty3"
        Me.txtLabelQty3.Size = New System.Drawing.Size(144, 23)
        Me.txtLabelQty3.TabIndex = 5
        Me.txtLabelQty3.Text = "1"
        '
        'Label8
        '
        Me.Label8.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label8.Location = New System.Drawing.Point(43, 0)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(176, 15)
        Me.Label8.Text = "Press Enter After Selecting Part"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(4, 16)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(33, 16)
        Me.Label5.Text = "Part"
        '
        'btnPrintPart
        '
        Me.btnPrintPart.Location = New System.Drawing.Point(4, 167)
        Me.btnPrintPart.Name = "btnPrintPart"
        Me.btnPrintPart.Size = New System.Drawing.Size(219, 32)
        Me.btnPrintPart.TabIndex = 1
        Me.btnPrintPart.Text = "Print"
        '
        'lblLabelQty3
        '
        Me.lblLabelQty3.Location = New System.Drawing.Point(4, 42)
        Me.lblLabelQty3.Name = "lblLabelQty3"
        Me.lblLabelQty3.Size = New System.Drawing.Size(96, 20)
        Me.lblLabelQty3.Text = "Label QTY"
        '
        'TabPage4
        '
        Me.TabPage4.Controls.Add(Me.txtLabelQty4)
        Me.TabPage4.Controls.Add(Me.lblLabelQty4)
        Me.TabPage4.Controls.Add(Me.lblOther)
        Me.TabPage4.Controls.Add(Me.txtOther)
        Me.TabPage4.Controls.Add(Me.btnPrintOther)
        Me.TabPage4.Location = New System.Drawing.Point(4, 25)
        Me.TabPage4.Name = "TabPage4"
        Me.TabPage4.Size = New System.Drawing.Size(226, 267)
        Me.TabPage4.Text = "Other"
        '
        'txtLabelQty4
        '
        Me.txtLabelQty4.Location = New System.Drawing.Point(68, 48)
        Me.txtLabelQty4.Name = "txtLabelQty4"
        Me.txtLabelQty4.Size = New System.Drawing.Size(155, 23)
        Me.txtLabelQty4.TabIndex = 3
        Me.txtLabelQty4.Text = "1"
        '
        'lblLabelQty4
        '
        Me.lblLabelQty4.Location = New System.Drawing.Point(4, 48)
        Me.lblLabelQty4.Name = "lblLabelQty4"
        Me.lblLabelQty4.Size = New System.Drawing.Size(100, 20)
        Me.lblLabelQty4.Text = "Label QTY"
        '
        'lblOther
        '
        Me.lblOther.Location = New System.Drawing.Point(4, 16)
        Me.lblOther.Name = "lblOther"
        Me.lblOther.Size = New System.Drawing.Size(41, 17)
        Me.lblOther.Text = "Other"
        '
        'txtOther
        '
        Me.txtOther.Location = New System.Drawing.Point(51, 16)
        Me.txtOther.Name = "txtOther"
        Me.txtOther.Size = New System.Drawing.Size(172, 23)
        Me.txtOther.TabIndex = 1
        '
        'btnPrintOther
        '
        Me.btnPrintOther.Location = New System.Drawing.Point(4, 167)
        Me.btnPrintOther.Name = "btnPrintOther"
        Me.btnPrintOther.Size = New System.Drawing.Size(219, 32)
        Me.btnPrintOther.TabIndex = 0
        Me.btnPrintOther.Text = "Print"
        '
        'PartLookupBox1
        '
        Me.PartLookupBox1.Location = New System.Drawing.Point(47, 45)
        Me.PartLookupBox1.Name = "PartLookupBox1"
        Me.PartLookupBox1.NumResults = 10
        Me.PartLookupBox1.SelectedItem = Nothing
        Me.PartLookupBox1.SelectedValue = Nothing
        Me.PartLookupBox1.Size = New System.Drawing.Size(176, 123)
        Me.PartLookupBox1.TabIndex = 11
        '
        'cmbLocation
        '
        Me.cmbLocation.isValid = True
        Me.cmbLocation.Location = New System.Drawing.Point(68, 16)
        Me.cmbLocation.Name = "cmbLocation"
        Me.cmbLocation.Size = New System.Drawing.Size(155, 23)
        Me.cmbLocation.TabIndex = 1
        Me.cmbLocation.UseXrefs = False
        '
        'cmbWHLoc
        '
        Me.cmbWHLoc.isValid = True
        Me.cmbWHLoc.Location = New System.Drawing.Point(68, 39)
        Me.cmbWHLoc.Name = "cmbWHLoc"
        Me.cmbWHLoc.Size = New System.Drawing.Size(155, 23)
        Me.cmbWHLoc.TabIndex = 4
        Me.cmbWHLoc.UseXrefs = False
        Me.cmbWHLoc.Visible = False
        '
        'PartLookupBox2
        '
        Me.PartLookupBox2.Location = New System.Drawing.Point(43, 16)
        Me.PartLookupBox2.Name = "PartLookupBox2"
        Me.PartLookupBox2.NumResults = 10
        Me.PartLookupBox2.SelectedItem = Nothing
        Me.PartLookupBox2.SelectedValue = Nothing
        Me.PartLookupBox2.Size = New System.Drawing.Size(180, 147)
        Me.PartLookupBox2.TabIndex = 2
        '
        'frmPrintLabel
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPrintLabel"
        Me.Text = "Print Labels"
        Me.TabPage2.ResumeLayout(False)
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
