Partial Class frmLookupKitRequests
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents dgRequests As System.Windows.Forms.DataGrid
    Friend WithEvents txtOpen As System.Windows.Forms.Button
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage2 As System.Windows.Forms.TabPage
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents btnSearch2 As System.Windows.Forms.Button
    Friend WithEvents dgByDate As System.Windows.Forms.DataGrid
    Friend WithEvents btnOpenRequest2 As System.Windows.Forms.Button
    Friend WithEvents btnLast1 As System.Windows.Forms.Button
    Friend WithEvents btnLast7 As System.Windows.Forms.Button
    Friend WithEvents btnLast30 As System.Windows.Forms.Button
    Friend WithEvents dtpStartDate As System.Windows.Forms.DateTimePicker

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.btnSearch = New System.Windows.Forms.Button()
        Me.dgRequests = New System.Windows.Forms.DataGrid()
        Me.txtOpen = New System.Windows.Forms.Button()
        Me.cmbPN = New System.Windows.Forms.SmartComboBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.dtpStartDate = New System.Windows.Forms.DateTimePicker()
        Me.btnLast30 = New System.Windows.Forms.Button()
        Me.btnLast7 = New System.Windows.Forms.Button()
        Me.btnLast1 = New System.Windows.Forms.Button()
        Me.btnOpenRequest2 = New System.Windows.Forms.Button()
        Me.dgByDate = New System.Windows.Forms.DataGrid()
        Me.btnSearch2 = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.TabControl1.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(192, 20)
        Me.Label1.Text = "Search By Kit Part Number."
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(2, 25)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.Text = "PN:"
        '
        'btnSearch
        '
        Me.btnSearch.Location = New System.Drawing.Point(178, 21)
        Me.btnSearch.Name = "btnSearch"
        Me.btnSearch.Size = New System.Drawing.Size(52, 22)
        Me.btnSearch.TabIndex = 3
        Me.btnSearch.Text = "Search"
        '
        'dgRequests
        '
        Me.dgRequests.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgRequests.Location = New System.Drawing.Point(3, 45)
        Me.dgRequests.Name = "dgRequests"
        Me.dgRequests.Size = New System.Drawing.Size(225, 190)
        Me.dgRequests.TabIndex = 2
        '
        'txtOpen
        '
        Me.txtOpen.Location = New System.Drawing.Point(3, 240)
        Me.txtOpen.Name = "txtOpen"
        Me.txtOpen.Size = New System.Drawing.Size(96, 24)
        Me.txtOpen.TabIndex = 1
        Me.txtOpen.Text = "Open Request"
        '
        'cmbPN
        '
        Me.cmbPN.isValid = True
        Me.cmbPN.Location = New System.Drawing.Point(22, 21)
        Me.cmbPN.Name = "cmbPN"
        Me.cmbPN.Size = New System.Drawing.Size(152, 23)
        Me.cmbPN.TabIndex = 0
        Me.cmbPN.UseXrefs = False
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(242, 326)
        Me.TabControl1.TabIndex = 6
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.dtpStartDate)
        Me.TabPage2.Controls.Add(Me.btnLast30)
        Me.TabPage2.Controls.Add(Me.btnLast7)
        Me.TabPage2.Controls.Add(Me.btnLast1)
        Me.TabPage2.Controls.Add(Me.btnOpenRequest2)
        Me.TabPage2.Controls.Add(Me.dgByDate)
        Me.TabPage2.Controls.Add(Me.btnSearch2)
        Me.TabPage2.Controls.Add(Me.Label3)
        Me.TabPage2.Location = New System.Drawing.Point(4, 25)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Size = New System.Drawing.Size(234, 297)
        Me.TabPage2.Text = "Open"
        '
        'dtpStartDate
        '
        Me.dtpStartDate.Format = System.Windows.Forms.DateTimePickerFormat.[Short]
        Me.dtpStartDate.Location = New System.Drawing.Point(79, 3)
        Me.dtpStartDate.Name = "dtpStartDate"
        Me.dtpStartDate.Size = New System.Drawing.Size(149, 24)
        Me.dtpStartDate.TabIndex = 7
        '
        'btnLast30
        '
        Me.btnLast30.Location = New System.Drawing.Point(158, 33)
        Me.btnLast30.Name = "btnLast30"
        Me.btnLast30.Size = New System.Drawing.Size(70, 20)
        Me.btnLast30.TabIndex = 6
        Me.btnLast30.Text = "Last 30"
        '
        'btnLast7
        '
        Me.btnLast7.Location = New System.Drawing.Point(79, 33)
        Me.btnLast7.Name = "btnLast7"
        Me.btnLast7.Size = New System.Drawing.Size(70, 20)
        Me.btnLast7.TabIndex = 5
        Me.btnLast7.Text = "Last 7"
        '
        'btnLast1
        '
        Me.btnLast1.Location = New System.Drawing.Point(3, 33)
        Me.btnLast1.Name = "btnLast1"
        Me.btnLast1.Size = New System.Drawing.Size(70, 20)
        Me.btnLast1.TabIndex = 4
        Me.btnLast1.Text = "Last 1"
        '
        'btnOpenRequest2
        '
        Me.btnOpenRequest2.Location = New System.Drawing.Point(63, 246)
        Me.btnOpenRequest2.Name = "btnOpenRequest2"
        Me.btnOpenRequest2.Size = New System.Drawing.Size(96, 20)
        Me.btnOpenRequest2.TabIndex = 3
        Me.btnOpenRequest2.Text = "Open Request"
        '
        'dgByDate
        '
        Me.dgByDate.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgByDate.Location = New System.Drawing.Point(3, 80)
        Me.dgByDate.Name = "dgByDate"
        Me.dgByDate.Size = New System.Drawing.Size(225, 160)
        Me.dgByDate.TabIndex = 2
        '
        'btnSearch2
        '
        Me.btnSearch2.Location = New System.Drawing.Point(158, 59)
        Me.btnSearch2.Name = "btnSearch2"
        Me.btnSearch2.Size = New System.Drawing.Size(70, 20)
        Me.btnSearch2.TabIndex = 1
        Me.btnSearch2.Text = "Search"
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(6, 8)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(70, 20)
        Me.Label3.Text = "Start Date"
        '
        'TabPage1
        '
        Me.TabPage1.Controls.Add(Me.cmbPN)
        Me.TabPage1.Controls.Add(Me.Label2)
        Me.TabPage1.Controls.Add(Me.txtOpen)
        Me.TabPage1.Controls.Add(Me.btnSearch)
        Me.TabPage1.Controls.Add(Me.dgRequests)
        Me.TabPage1.Controls.Add(Me.Label1)
        Me.TabPage1.Location = New System.Drawing.Point(4, 25)
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Size = New System.Drawing.Size(234, 297)
        Me.TabPage1.Text = "By Part"
        '
        'frmLookupKitRequests
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.Controls.Add(Me.TabControl1)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmLookupKitRequests"
        Me.Text = "Lookup Kit Requests"
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents btnSearch As System.Windows.Forms.Button
    Friend WithEvents cmbPN As System.Windows.Forms.SmartComboBox
End Class
