Partial Public Class frmMenu
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblCurrentUser As System.Windows.Forms.Label
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ListItem1 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem2 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem3 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem4 As System.Windows.Forms.ListItem
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents lb As System.Windows.Forms.ListBoxEx
    Friend WithEvents listItemCheck As System.Windows.Forms.ListItem
    Friend WithEvents listItemTasks As System.Windows.Forms.ListItem
    Friend WithEvents listItemBark As System.Windows.Forms.ListItem
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmMenu))
        Me.lblCurrentUser = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.lb = New System.Windows.Forms.ListBoxEx
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ListItem1 = New System.Windows.Forms.ListItem
        Me.ListItem2 = New System.Windows.Forms.ListItem
        Me.ListItem3 = New System.Windows.Forms.ListItem
        Me.ListItem4 = New System.Windows.Forms.ListItem
        Me.listItemCheck = New System.Windows.Forms.ListItem
        Me.listItemTasks = New System.Windows.Forms.ListItem
        Me.listItemBark = New System.Windows.Forms.ListItem
        '
        'lblCurrentUser
        '
        Me.lblCurrentUser.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblCurrentUser.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(194, Byte), CType(14, Byte))
        Me.lblCurrentUser.Location = New System.Drawing.Point(0, 16)
        Me.lblCurrentUser.Size = New System.Drawing.Size(216, 16)
        Me.lblCurrentUser.Text = "CURRENT USER"
        Me.lblCurrentUser.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lblSelect
        '
        Me.lblSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSelect.ForeColor = System.Drawing.Color.Black
        Me.lblSelect.BackColor = System.Drawing.Color.White
        Me.lblSelect.Location = New System.Drawing.Point(0, 60)
        Me.lblSelect.Size = New System.Drawing.Size(232, 40)
        Me.lblSelect.Visible = False
        Me.lblSelect.Text = " "
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.FromArgb(CType(255, Byte), CType(194, Byte), CType(14, Byte))
        Me.Label1.Size = New System.Drawing.Size(216, 16)
        Me.Label1.Text = "WELMETEC topShelf"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lb
        '
        Me.lb.BackColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(50, Byte))
        Me.lb.DataSource = Nothing
        Me.lb.DisplayMember = Nothing
        Me.lb.EvenItemColor = System.Drawing.Color.FromArgb(CType(51, Byte), CType(51, Byte), CType(50, Byte))
        Me.lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb.ForeColor = System.Drawing.Color.White
        Me.lb.ImageList = Me.ImageList1
        Me.lb.ItemHeight = 40
        Me.lb.Items.Add(Me.ListItem1)
        Me.lb.Items.Add(Me.ListItem2)
        Me.lb.Items.Add(Me.ListItem3)
        Me.lb.Items.Add(Me.ListItem4)
        Me.lb.Items.Add(Me.listItemCheck)
        Me.lb.Items.Add(Me.listItemTasks)
        Me.lb.Items.Add(Me.listItemBark)
        Me.lb.LineColor = System.Drawing.Color.White
        Me.lb.Location = New System.Drawing.Point(8, 40)
        Me.lb.SelectedIndex = -1
        Me.lb.ShowLines = True
        Me.lb.ShowScrollbar = True
        Me.lb.Size = New System.Drawing.Size(216, 240)
        Me.lb.Text = "lb"
        Me.lb.TopIndex = 0
        Me.lb.WrapText = False
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource6"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("CheckInOutImage"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource7"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        '
        'ListItem1
        '
        Me.ListItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem1.ForeColor = System.Drawing.Color.White
        Me.ListItem1.ImageIndex = 0
        Me.ListItem1.Text = "Shipping / Receiving"
        '
        'ListItem2
        '
        Me.ListItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem2.ForeColor = System.Drawing.Color.White
        Me.ListItem2.ImageIndex = 1
        Me.ListItem2.Text = "Bin Move / Put Away"
        '
        'ListItem3
        '
        Me.ListItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem3.ForeColor = System.Drawing.Color.White
        Me.ListItem3.ImageIndex = 2
        Me.ListItem3.Text = "Inventory"
        '
        'ListItem4
        '
        Me.ListItem4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem4.ForeColor = System.Drawing.Color.White
        Me.ListItem4.ImageIndex = 3
        Me.ListItem4.Text = "Tools"
        '
        'listItemCheck
        '
        Me.listItemCheck.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.listItemCheck.ForeColor = System.Drawing.Color.White
        Me.listItemCheck.ImageIndex = 4
        Me.listItemCheck.Text = "Check In / Out"
        '
        'listItemTasks
        '
        Me.listItemTasks.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.listItemTasks.ForeColor = System.Drawing.Color.White
        Me.listItemTasks.ImageIndex = 5
        Me.listItemTasks.Text = "My Tasks"
        '
        'listItemBark
        '
        Me.listItemBark.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.listItemBark.ForeColor = System.Drawing.Color.White
        Me.listItemBark.Text = "Bark"
        '
        'frmMenu
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(99, Byte), CType(100, Byte), CType(102, Byte))
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lb)
        Me.Controls.Add(Me.lblCurrentUser)
        Me.Controls.Add(Me.lblSelect)
        Me.Controls.Add(Me.Label1)
        Me.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.25!, System.Drawing.FontStyle.Bold)
        Me.MinimizeBox = False
        Me.Text = "Main Menu"

    End Sub

End Class
