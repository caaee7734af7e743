Partial Class frmLookupTransaction
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Friend WithEvents dgTransactions As System.Windows.Forms.DataGrid
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents cmbPart As System.Windows.Forms.PartLookupBox
    Friend WithEvents cmbClient As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnPartLookup As System.Windows.Forms.Button
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents btnOpenTransaction As System.Windows.Forms.Button
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents tabClient As System.Windows.Forms.TabPage
    Friend WithEvents tabPart As System.Windows.Forms.TabPage
    Friend WithEvents tabVendor As System.Windows.Forms.TabPage
    Friend WithEvents lblVendor As System.Windows.Forms.Label
    Friend WithEvents cmbVendor As System.Windows.Forms.SmartComboBox
    Friend WithEvents btnClientLookup As System.Windows.Forms.Button
    Friend WithEvents btnVendorLookup As System.Windows.Forms.Button
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents tabOpenOrds As System.Windows.Forms.TabPage
    Friend WithEvents btnOpenLookup As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnLast1 As System.Windows.Forms.Button
    Friend WithEvents btnLast7 As System.Windows.Forms.Button
    Friend WithEvents btnLast30 As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.TextBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgTransactions = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabOpenOrds = New System.Windows.Forms.TabPage()
        Me.DateTimePicker1 = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnOpenLookup = New System.Windows.Forms.Button()
        Me.btnLast1 = New System.Windows.Forms.Button()
        Me.btnLast7 = New System.Windows.Forms.Button()
        Me.btnLast30 = New System.Windows.Forms.Button()
        Me.tabClient = New System.Windows.Forms.TabPage()
        Me.cmbClient = New System.Windows.Forms.SmartComboBox()
        Me.btnClientLookup = New System.Windows.Forms.Button()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.tabVendor = New System.Windows.Forms.TabPage()
        Me.btnVendorLookup = New System.Windows.Forms.Button()
        Me.cmbVendor = New System.Windows.Forms.SmartComboBox()
        Me.lblVendor = New System.Windows.Forms.Label()
        Me.tabPart = New System.Windows.Forms.TabPage()
        Me.cmbPart = New System.Windows.Forms.PartLookupBox()
        Me.btnPartLookup = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.btnOpenTransaction = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.TabControl1.SuspendLayout()
        Me.tabOpenOrds.SuspendLayout()
        Me.tabClient.SuspendLayout()
        Me.tabVendor.SuspendLayout()
        Me.tabPart.SuspendLayout()
        Me.Panel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'dgTransactions
        '
        Me.dgTransactions.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgTransactions.Location = New System.Drawing.Point(0, 128)
        Me.dgTransactions.Name = "dgTransactions"
        Me.dgTransactions.Size = New System.Drawing.Size(240, 128)
        Me.dgTransactions.TabIndex = 2
        Me.dgTransactions.TableStyles.Add(Me.DataGridTableStyle1)
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabOpenOrds)
        Me.TabControl1.Controls.Add(Me.tabClient)
        Me.TabControl1.Controls.Add(Me.tabVendor)
        Me.TabControl1.Controls.Add(Me.tabPart)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(234, 128)
        Me.TabControl1.TabIndex = 0
        '
        'tabOpenOrds
        '
        Me.tabOpenOrds.Controls.Add(Me.DateTimePicker1)
        Me.tabOpenOrds.Controls.Add(Me.Label1)
        Me.tabOpenOrds.Controls.Add(Me.btnOpenLookup)
        Me.tabOpenOrds.Controls.Add(Me.btnLast1)
        Me.tabOpenOrds.Controls.Add(Me.btnLast7)
        Me.tabOpenOrds.Controls.Add(Me.btnLast30)
        Me.tabOpenOrds.Location = New System.Drawing.Point(4, 25)
        Me.tabOpenOrds.Name = "tabOpenOrds"
        Me.tabOpenOrds.Size = New System.Drawing.Size(226, 99)
        Me.tabOpenOrds.Text = "Open"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(64, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(152, 23)
        Me.DateTimePicker1.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Text = "Start Date"
        '
        'btnOpenLookup
        '
        Me.btnOpenLookup.Location = New System.Drawing.Point(136, 72)
        Me.btnOpenLookup.Name = "btnOpenLookup"
        Me.btnOpenLookup.Size = New System.Drawing.Size(88, 24)
        Me.btnOpenLookup.TabIndex = 2
        Me.btnOpenLookup.Text = "Lookup"
        '
        'btnLast1
        '
        Me.btnLast1.Location = New System.Drawing.Point(0, 40)
        Me.btnLast1.Name = "btnLast1"
        Me.btnLast1.Size = New System.Drawing.Size(70, 20)
        Me.btnLast1.TabIndex = 3
        Me.btnLast1.Text = "Last 1"
        '
        'btnLast7
        '
        Me.btnLast7.Location = New System.Drawing.Point(77, 40)
        Me.btnLast7.Name = "btnLast7"
        Me.btnLast7.Size = New System.Drawing.Size(70, 20)
        Me.btnLast7.TabIndex = 4
        Me.btnLast7.Text = "Last 7"
        '
        'btnLast30
        '
        Me.btnLast30.Location = New System.Drawing.Point(154, 40)
        Me.btnLast30.Name = "btnLast30"
        Me.btnLast30.Size = New System.Drawing.Size(70, 20)
        Me.btnLast30.TabIndex = 5
        Me.btnLast30.Text = "Last 30"
        '
        'tabClient
        '
        Me.tabClient.Controls.Add(Me.cmbClient)
        Me.tabClient.Controls.Add(Me.btnClientLookup)
        Me.tabClient.Controls.Add(Me.lblClient)
        Me.tabClient.Location = New System.Drawing.Point(4, 25)
        Me.tabClient.Name = "tabClient"
        Me.tabClient.Size = New System.Drawing.Size(226, 99)
        Me.tabClient.Text = "By Client"
        '
        'cmbClient
        '
        Me.cmbClient.isValid = True
        Me.cmbClient.Location = New System.Drawing.Point(48, 0)
        Me.cmbClient.Name = "cmbClient"
        Me.cmbClient.Size = New System.Drawing.Size(176, 23)
        Me.cmbClient.TabIndex = 0
        Me.cmbClient.UseXrefs = False
        '
        'btnClientLookup
        '
        Me.btnClientLookup.Location = New System.Drawing.Point(136, 72)
        Me.btnClientLookup.Name = "btnClientLookup"
        Me.btnClientLookup.Size = New System.Drawing.Size(88, 24)
        Me.btnClientLookup.TabIndex = 1
        Me.btnClientLookup.Text = "Lookup"
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(0, 0)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(64, 16)
        Me.lblClient.Text = "Client"
        '
        'tabVendor
        '
        Me.tabVendor.Controls.Add(Me.btnVendorLookup)
        Me.tabVendor.Controls.Add(Me.cmbVendor)
        Me.tabVendor.Controls.Add(Me.lblVendor)
        Me.tabVendor.Location = New System.Drawing.Point(4, 25)
        Me.tabVendor.Name = "tabVendor"
        Me.tabVendor.Size = New System.Drawing.Size(226, 99)
        Me.tabVendor.Text = "By Vendor"
        '
        'btnVendorLookup
        '
        Me.btnVendorLookup.Location = New System.Drawing.Point(136, 72)
        Me.btnVendorLookup.Name = "btnVendorLookup"
        Me.btnVendorLookup.Size = New System.Drawing.Size(88, 24)
        Me.btnVendorLookup.TabIndex = 0
        Me.btnVendorLookup.Text = "Lookup"
        '
        'cmbVendor
        '
        Me.cmbVendor.isValid = True
        Me.cmbVendor.Location = New System.Drawing.Point(48, 0)
        Me.cmbVendor.Name = "cmbVendor"
        Me.cmbVendor.Size = New System.Drawing.Size(176, 23)
        Me.cmbVendor.TabIndex = 1
        Me.cmbVendor.UseXrefs = False
        '
        'lblVendor
        '
        Me.lblVendor.Location = New System.Drawing.Point(0, 0)
        Me.lblVendor.Name = "lblVendor"
        Me.lblVendor.Size = New System.Drawing.Size(64, 16)
        Me.lblVendor.Text = "Vendor"
        '
        'tabPart
        '
        Me.tabPart.Controls.Add(Me.cmbPart)
        Me.tabPart.Controls.Add(Me.btnPartLookup)
        Me.tabPart.Controls.Add(Me.Label3)
        Me.tabPart.Location = New System.Drawing.Point(4, 25)
        Me.tabPart.Name = "tabPart"
        Me.tabPart.Size = New System.Drawing.Size(226, 99)
        Me.tabPart.Text = "By Part"
        '
        'cmbPart
        '
        Me.cmbPart.Location = New System.Drawing.Point(30, 4)
        Me.cmbPart.Name = "cmbPart"
        Me.cmbPart.NumResults = 10
        Me.cmbPart.SelectedItem = Nothing
        Me.cmbPart.SelectedValue = Nothing
        Me.cmbPart.Size = New System.Drawing.Size(193, 99)
        Me.cmbPart.TabIndex = 3
        '
        'btnPartLookup
        '
        Me.btnPartLookup.Location = New System.Drawing.Point(3, 72)
        Me.btnPartLookup.Name = "btnPartLookup"
        Me.btnPartLookup.Size = New System.Drawing.Size(221, 24)
        Me.btnPartLookup.TabIndex = 1
        Me.btnPartLookup.Text = "Lookup"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 0)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(24, 16)
        Me.Label3.Text = "PN"
        '
        'btnOpenTransaction
        '
        Me.btnOpenTransaction.Enabled = False
        Me.btnOpenTransaction.Location = New System.Drawing.Point(152, 264)
        Me.btnOpenTransaction.Name = "btnOpenTransaction"
        Me.btnOpenTransaction.Size = New System.Drawing.Size(80, 24)
        Me.btnOpenTransaction.TabIndex = 1
        Me.btnOpenTransaction.Text = "Open"
        '
        'Panel1
        '
        Me.Panel1.Controls.Add(Me.TabControl1)
        Me.Panel1.Controls.Add(Me.btnOpenTransaction)
        Me.Panel1.Controls.Add(Me.dgTransactions)
        Me.Panel1.Location = New System.Drawing.Point(0, 0)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(240, 320)
        '
        'frmLookupTransaction
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.Panel1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLookupTransaction"
        Me.Text = "Lookup Transaction"
        Me.TabControl1.ResumeLayout(False)
        Me.tabOpenOrds.ResumeLayout(False)
        Me.tabClient.ResumeLayout(False)
        Me.tabVendor.ResumeLayout(False)
        Me.tabPart.ResumeLayout(False)
        Me.Panel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
