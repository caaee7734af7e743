<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkOrderSearch
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})
    Private WithEvents glkClient As PartLookUpBox.GenericLookupBox
    Public frmCaller As frmWorkOrder = Nothing
    Friend WithEvents printWorkOrderLookupBtn As System.Windows.Forms.Button
    Friend WithEvents printWorkOrderClientBtn As System.Windows.Forms.Button
    Friend WithEvents printWorkOrderSearchBtn As System.Windows.Forms.Button
    Dim oWorkOrder As WELMETEC_WorkOrder.work_orders = WS.WorkOrder()
    Public Sub New()

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
        'Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents dgWorkOrders As System.Windows.Forms.DataGrid
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents btnLast1 As System.Windows.Forms.Button
    Friend WithEvents btnLast7 As System.Windows.Forms.Button
    Friend WithEvents btnLast30 As System.Windows.Forms.Button
    Friend WithEvents tabClient As System.Windows.Forms.TabPage
    Friend WithEvents lblClient As System.Windows.Forms.Label
    Friend WithEvents cmbClientPlaceHolder As System.Windows.Forms.ComboBox
    Friend WithEvents tabWONumber As System.Windows.Forms.TabPage
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents cbShowOnlyOpenByClient As System.Windows.Forms.CheckBox
    Friend WithEvents btnLookupByClient As System.Windows.Forms.Button
    Friend WithEvents btnLookupByWorkOrderName As System.Windows.Forms.Button
    Friend WithEvents txtWorkOrderName As System.Windows.Forms.TextBox
    Friend WithEvents btnLookupByDate As System.Windows.Forms.Button
    Friend WithEvents DateTimePicker1 As System.Windows.Forms.TextBox
    Friend WithEvents tabDate As System.Windows.Forms.TabPage
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.txtWorkOrderName = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.btnLookupByWorkOrderName = New System.Windows.Forms.Button()
        Me.btnOpen = New System.Windows.Forms.Button()
        Me.dgWorkOrders = New System.Windows.Forms.DataGrid()
        Me.DataGridTableStyle1 = New System.Windows.Forms.DataGridTableStyle()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabDate = New System.Windows.Forms.TabPage()
        Me.printWorkOrderSearchBtn = New System.Windows.Forms.Button()
        Me.DateTimePicker1 = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.btnLookupByDate = New System.Windows.Forms.Button()
        Me.btnLast1 = New System.Windows.Forms.Button()
        Me.btnLast7 = New System.Windows.Forms.Button()
        Me.btnLast30 = New System.Windows.Forms.Button()
        Me.tabClient = New System.Windows.Forms.TabPage()
        Me.printWorkOrderClientBtn = New System.Windows.Forms.Button()
        Me.cbShowOnlyOpenByClient = New System.Windows.Forms.CheckBox()
        Me.cmbClientPlaceHolder = New System.Windows.Forms.ComboBox()
        Me.btnLookupByClient = New System.Windows.Forms.Button()
        Me.lblClient = New System.Windows.Forms.Label()
        Me.tabWONumber = New System.Windows.Forms.TabPage()
        Me.printWorkOrderLookupBtn = New System.Windows.Forms.Button()
        Me.btnCancel = New System.Windows.Forms.Button()
        Me.TabControl1.SuspendLayout()
        Me.tabDate.SuspendLayout()
        Me.tabClient.SuspendLayout()
        Me.tabWONumber.SuspendLayout()
        Me.SuspendLayout()
        '
        'txtWorkOrderName
        '
        Me.txtWorkOrderName.Location = New System.Drawing.Point(40, 0)
        Me.txtWorkOrderName.Name = "txtWorkOrderName"
        Me.txtWorkOrderName.Size = New System.Drawing.Size(184, 23)
        Me.txtWorkOrderName.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "WO#:"
        '
        'btnLookupByWorkOrderName
        '
        Me.btnLookupByWorkOrderName.Location = New System.Drawing.Point(136, 48)
        Me.btnLookupByWorkOrderName.Name = "btnLookupByWorkOrderName"
        Me.btnLookupByWorkOrderName.Size = New System.Drawing.Size(88, 24)
        Me.btnLookupByWorkOrderName.TabIndex = 2
        Me.btnLookupByWorkOrderName.Text = "Lookup"
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(112, 264)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(120, 22)
        Me.btnOpen.TabIndex = 3
        Me.btnOpen.Text = "Open Selected WO"
        '
        'dgWorkOrders
        '
        Me.dgWorkOrders.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgWorkOrders.Location = New System.Drawing.Point(0, 104)
        Me.dgWorkOrders.Name = "dgWorkOrders"
        Me.dgWorkOrders.Size = New System.Drawing.Size(240, 152)
        Me.dgWorkOrders.TabIndex = 2
        '
        'DataGridTableStyle1
        '
        Me.DataGridTableStyle1.MappingName = "Table"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabDate)
        Me.TabControl1.Controls.Add(Me.tabClient)
        Me.TabControl1.Controls.Add(Me.tabWONumber)
        Me.TabControl1.Location = New System.Drawing.Point(0, 0)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(240, 104)
        Me.TabControl1.TabIndex = 1
        '
        'tabDate
        '
        Me.tabDate.Controls.Add(Me.printWorkOrderSearchBtn)
        Me.tabDate.Controls.Add(Me.DateTimePicker1)
        Me.tabDate.Controls.Add(Me.Label4)
        Me.tabDate.Controls.Add(Me.btnLookupByDate)
        Me.tabDate.Controls.Add(Me.btnLast1)
        Me.tabDate.Controls.Add(Me.btnLast7)
        Me.tabDate.Controls.Add(Me.btnLast30)
        Me.tabDate.Location = New System.Drawing.Point(4, 25)
        Me.tabDate.Name = "tabDate"
        Me.tabDate.Size = New System.Drawing.Size(232, 75)
        Me.tabDate.Text = "Open"
        '
        'printWorkOrderSearchBtn
        '
        Me.printWorkOrderSearchBtn.Location = New System.Drawing.Point(3, 48)
        Me.printWorkOrderSearchBtn.Name = "printWorkOrderSearchBtn"
        Me.printWorkOrderSearchBtn.Size = New System.Drawing.Size(88, 24)
        Me.printWorkOrderSearchBtn.TabIndex = 6
        Me.printWorkOrderSearchBtn.Text = "Print"
        '
        'DateTimePicker1
        '
        Me.DateTimePicker1.Location = New System.Drawing.Point(96, 0)
        Me.DateTimePicker1.Name = "DateTimePicker1"
        Me.DateTimePicker1.Size = New System.Drawing.Size(128, 23)
        Me.DateTimePicker1.TabIndex = 0
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(0, 0)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(96, 16)
        Me.Label4.Text = "Scheduled Date"
        '
        'btnLookupByDate
        '
        Me.btnLookupByDate.Location = New System.Drawing.Point(136, 48)
        Me.btnLookupByDate.Name = "btnLookupByDate"
        Me.btnLookupByDate.Size = New System.Drawing.Size(88, 24)
        Me.btnLookupByDate.TabIndex = 2
        Me.btnLookupByDate.Text = "Lookup"
        '
        'btnLast1
        '
        Me.btnLast1.Location = New System.Drawing.Point(0, 24)
        Me.btnLast1.Name = "btnLast1"
        Me.btnLast1.Size = New System.Drawing.Size(70, 20)
        Me.btnLast1.TabIndex = 3
        Me.btnLast1.Text = "Last 1"
        '
        'btnLast7
        '
        Me.btnLast7.Location = New System.Drawing.Point(77, 24)
        Me.btnLast7.Name = "btnLast7"
        Me.btnLast7.Size = New System.Drawing.Size(70, 20)
        Me.btnLast7.TabIndex = 4
        Me.btnLast7.Text = "Last 7"
        '
        'btnLast30
        '
        Me.btnLast30.Location = New System.Drawing.Point(154, 24)
        Me.btnLast30.Name = "btnLast30"
        Me.btnLast30.Size = New System.Drawing.Size(70, 20)
        Me.btnLast30.TabIndex = 5
        Me.btnLast30.Text = "Last 30"
        '
        'tabClient
        '
        Me.tabClient.Controls.Add(Me.printWorkOrderClientBtn)
        Me.tabClient.Controls.Add(Me.cbShowOnlyOpenByClient)
        Me.tabClient.Controls.Add(Me.cmbClientPlaceHolder)
        Me.tabClient.Controls.Add(Me.btnLookupByClient)
        Me.tabClient.Controls.Add(Me.lblClient)
        Me.tabClient.Location = New System.Drawing.Point(4, 25)
        Me.tabClient.Name = "tabClient"
        Me.tabClient.Size = New System.Drawing.Size(232, 75)
        Me.tabClient.Text = "By Client"
        '
        'printWorkOrderClientBtn
        '
        Me.printWorkOrderClientBtn.Location = New System.Drawing.Point(0, 48)
        Me.printWorkOrderClientBtn.Name = "printWorkOrderClientBtn"
        Me.printWorkOrderClientBtn.Size = New System.Drawing.Size(88, 24)
        Me.printWorkOrderClientBtn.TabIndex = 4
        Me.printWorkOrderClientBtn.Text = "Print"
        '
        'cbShowOnlyOpenByClient
        '
        Me.cbShowOnlyOpenByClient.Checked = True
        Me.cbShowOnlyOpenByClient.CheckState = System.Windows.Forms.CheckState.Checked
        Me.cbShowOnlyOpenByClient.Location = New System.Drawing.Point(40, 24)
        Me.cbShowOnlyOpenByClient.Name = "cbShowOnlyOpenByClient"
        Me.cbShowOnlyOpenByClient.Size = New System.Drawing.Size(192, 20)
        Me.cbShowOnlyOpenByClient.TabIndex = 0
        Me.cbShowOnlyOpenByClient.Text = "Show Only Open Work Orders"
        '
        'cmbClientPlaceHolder
        '
        Me.cmbClientPlaceHolder.Location = New System.Drawing.Point(40, 0)
        Me.cmbClientPlaceHolder.Name = "cmbClientPlaceHolder"
        Me.cmbClientPlaceHolder.Size = New System.Drawing.Size(184, 23)
        Me.cmbClientPlaceHolder.TabIndex = 1
        '
        'btnLookupByClient
        '
        Me.btnLookupByClient.Location = New System.Drawing.Point(136, 48)
        Me.btnLookupByClient.Name = "btnLookupByClient"
        Me.btnLookupByClient.Size = New System.Drawing.Size(88, 24)
        Me.btnLookupByClient.TabIndex = 2
        Me.btnLookupByClient.Text = "Lookup"
        '
        'lblClient
        '
        Me.lblClient.Location = New System.Drawing.Point(0, 0)
        Me.lblClient.Name = "lblClient"
        Me.lblClient.Size = New System.Drawing.Size(64, 16)
        Me.lblClient.Text = "Client"
        '
        'tabWONumber
        '
        Me.tabWONumber.Controls.Add(Me.printWorkOrderLookupBtn)
        Me.tabWONumber.Controls.Add(Me.txtWorkOrderName)
        Me.tabWONumber.Controls.Add(Me.Label1)
        Me.tabWONumber.Controls.Add(Me.btnLookupByWorkOrderName)
        Me.tabWONumber.Location = New System.Drawing.Point(4, 25)
        Me.tabWONumber.Name = "tabWONumber"
        Me.tabWONumber.Size = New System.Drawing.Size(232, 75)
        Me.tabWONumber.Text = "Work Order"
        '
        'printWorkOrderLookupBtn
        '
        Me.printWorkOrderLookupBtn.Location = New System.Drawing.Point(0, 48)
        Me.printWorkOrderLookupBtn.Name = "printWorkOrderLookupBtn"
        Me.printWorkOrderLookupBtn.Size = New System.Drawing.Size(88, 24)
        Me.printWorkOrderLookupBtn.TabIndex = 3
        Me.printWorkOrderLookupBtn.Text = "Print"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(0, 264)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(96, 22)
        Me.btnCancel.TabIndex = 0
        Me.btnCancel.Text = "Cancel"
        '
        'frmWorkOrderSearch
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.dgWorkOrders)
        Me.Controls.Add(Me.btnOpen)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWorkOrderSearch"
        Me.Text = "Work Order Search"
        Me.TabControl1.ResumeLayout(False)
        Me.tabDate.ResumeLayout(False)
        Me.tabClient.ResumeLayout(False)
        Me.tabWONumber.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
