Partial Class frmWavePickOrders
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents pnlLineControls As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents dgSalesDetail As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents DataGridTextBoxColumnIcon As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnPart As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnQTY As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumnQTYShipped As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents picORDLookup As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtORD As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents picTaskLookup As System.Windows.Forms.PictureBox
    Friend WithEvents taskNameLbl As System.Windows.Forms.Label
    Friend WithEvents btnNext As System.Windows.Forms.Button
    Friend WithEvents pbRemoveOrder As System.Windows.Forms.PictureBox
    Friend WithEvents cmbWHSLocation As System.Windows.Forms.ComboBox

    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmWavePickOrders))
        Me.pnlDetail = New System.Windows.Forms.Panel()
        Me.pbRemoveOrder = New System.Windows.Forms.PictureBox()
        Me.pnlLineControls = New System.Windows.Forms.Panel()
        Me.cmbWHSLocation = New System.Windows.Forms.ComboBox()
        Me.btnNext = New System.Windows.Forms.Button()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.dgSalesDetail = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.DataGridTextBoxColumnIcon = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumnPart = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumnQTY = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.DataGridTextBoxColumnQTYShipped = New System.Windows.Forms.DataGridTextBoxColumn()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.picTaskLookup = New System.Windows.Forms.PictureBox()
        Me.picORDLookup = New System.Windows.Forms.PictureBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtORD = New System.Windows.Forms.TextBox()
        Me.taskNameLbl = New System.Windows.Forms.Label()
        Me.pnlDetail.SuspendLayout()
        Me.pnlLineControls.SuspendLayout()
        Me.SuspendLayout()
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.pbRemoveOrder)
        Me.pnlDetail.Controls.Add(Me.pnlLineControls)
        Me.pnlDetail.Controls.Add(Me.dgSalesDetail)
        Me.pnlDetail.Enabled = False
        Me.pnlDetail.Location = New System.Drawing.Point(0, 58)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(240, 201)
        '
        'pbRemoveOrder
        '
        Me.pbRemoveOrder.Image = CType(resources.GetObject("pbRemoveOrder.Image"), System.Drawing.Image)
        Me.pbRemoveOrder.Location = New System.Drawing.Point(3, 3)
        Me.pbRemoveOrder.Name = "pbRemoveOrder"
        Me.pbRemoveOrder.Size = New System.Drawing.Size(21, 19)
        '
        'pnlLineControls
        '
        Me.pnlLineControls.Controls.Add(Me.cmbWHSLocation)
        Me.pnlLineControls.Controls.Add(Me.btnNext)
        Me.pnlLineControls.Controls.Add(Me.Label4)
        Me.pnlLineControls.Location = New System.Drawing.Point(0, 147)
        Me.pnlLineControls.Name = "pnlLineControls"
        Me.pnlLineControls.Size = New System.Drawing.Size(240, 56)
        '
        'cmbWHSLocation
        '
        Me.cmbWHSLocation.Location = New System.Drawing.Point(72, 4)
        Me.cmbWHSLocation.Name = "cmbWHSLocation"
        Me.cmbWHSLocation.Size = New System.Drawing.Size(160, 23)
        Me.cmbWHSLocation.TabIndex = 0
        '
        'btnNext
        '
        Me.btnNext.Enabled = False
        Me.btnNext.Location = New System.Drawing.Point(160, 32)
        Me.btnNext.Name = "btnNext"
        Me.btnNext.Size = New System.Drawing.Size(72, 20)
        Me.btnNext.TabIndex = 1
        Me.btnNext.Text = "Next"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(4, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(64, 16)
        Me.Label4.Text = "PICK BIN:"
        '
        'dgSalesDetail
        '
        Me.dgSalesDetail.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgSalesDetail.Location = New System.Drawing.Point(0, 28)
        Me.dgSalesDetail.Name = "dgSalesDetail"
        Me.dgSalesDetail.Size = New System.Drawing.Size(240, 113)
        Me.dgSalesDetail.TabIndex = 2
        Me.dgSalesDetail.ReadOnly = True
        Me.dgSalesDetail.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnIcon)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnPart)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnQTY)
        Me.DataGridTableStyle1.GridColumnStyles.Add(Me.DataGridTextBoxColumnQTYShipped)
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
        '
        'DataGridTextBoxColumnQTYShipped
        '
        Me.DataGridTextBoxColumnQTYShipped.Format = ""
        Me.DataGridTextBoxColumnQTYShipped.FormatInfo = Nothing
        Me.DataGridTextBoxColumnQTYShipped.HeaderText = "Shipped"
        Me.DataGridTextBoxColumnQTYShipped.MappingName = "QTYShipped"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 31)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(36, 18)
        Me.Label2.Text = "Task"
        '
        'picTaskLookup
        '
        Me.picTaskLookup.Location = New System.Drawing.Point(32, 31)
        Me.picTaskLookup.Name = "picTaskLookup"
        Me.picTaskLookup.Size = New System.Drawing.Size(25, 24)
        '
        'picORDLookup
        '
        Me.picORDLookup.Location = New System.Drawing.Point(184, 8)
        Me.picORDLookup.Name = "picORDLookup"
        Me.picORDLookup.Size = New System.Drawing.Size(23, 23)
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(0, 256)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 39)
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
        Me.txtORD.Location = New System.Drawing.Point(32, 8)
        Me.txtORD.Name = "txtORD"
        Me.txtORD.Size = New System.Drawing.Size(144, 23)
        Me.txtORD.TabIndex = 0
        '
        'taskNameLbl
        '
        Me.taskNameLbl.Location = New System.Drawing.Point(63, 34)
        Me.taskNameLbl.Name = "taskNameLbl"
        Me.taskNameLbl.Size = New System.Drawing.Size(168, 18)
        '
        'frmWavePickOrders
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.taskNameLbl)
        Me.Controls.Add(Me.picTaskLookup)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtORD)
        Me.Controls.Add(Me.pnlDetail)
        Me.Controls.Add(Me.picORDLookup)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWavePickOrders"
        Me.Text = "Wave Pick"
        Me.pnlDetail.ResumeLayout(False)
        Me.pnlLineControls.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
