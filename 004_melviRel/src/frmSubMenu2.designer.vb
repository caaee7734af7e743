Partial Class frmSubMenu2
    Inherits frmBaseClass

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lb As System.Windows.Forms.ListBoxEx
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListItem1 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem2 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem3 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem4 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem5 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem6 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem7 As System.Windows.Forms.ListItem

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSubMenu2))
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lb = New System.Windows.Forms.ListBoxEx
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ListItem1 = New System.Windows.Forms.ListItem
        Me.ListItem2 = New System.Windows.Forms.ListItem
        Me.ListItem3 = New System.Windows.Forms.ListItem
        Me.ListItem4 = New System.Windows.Forms.ListItem
        Me.ListItem5 = New System.Windows.Forms.ListItem
        Me.ListItem6 = New System.Windows.Forms.ListItem
        Me.ListItem7 = New System.Windows.Forms.ListItem
        '
        'lblSelect
        '
        Me.lblSelect.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblSelect.ForeColor = System.Drawing.Color.Black
        Me.lblSelect.BackColor = Color.White
        Me.lblSelect.Location = New System.Drawing.Point(0, 6)
        Me.lblSelect.Size = New System.Drawing.Size(232, 40)
        Me.lblSelect.Visible = False
        Me.lblSelect.Text = " "
        '
        'lb
        '
        Me.lb.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.lb.DataSource = Nothing
        Me.lb.DisplayMember = Nothing
        Me.lb.EvenItemColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb.ForeColor = System.Drawing.Color.White
        Me.lb.ImageList = Me.ImageList1
        Me.lb.ItemHeight = 40
        Me.lb.Items.Add(Me.ListItem1)
        Me.lb.Items.Add(Me.ListItem2)
        Me.lb.Items.Add(Me.ListItem3)
        Me.lb.Items.Add(Me.ListItem4)
        Me.lb.Items.Add(Me.ListItem5)
        Me.lb.Items.Add(Me.ListItem6)
        Me.lb.Items.Add(Me.ListItem7)
        Me.lb.LineColor = System.Drawing.Color.White
        Me.lb.Location = New System.Drawing.Point(8, 6)
        Me.lb.SelectedIndex = -1
        Me.lb.ShowLines = True
        Me.lb.ShowScrollbar = True
        Me.lb.Size = New System.Drawing.Size(216, 280)
        Me.lb.Text = "ListBoxEx1"
        Me.lb.TopIndex = 0
        Me.lb.WrapText = False
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource5"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        '
        'ListItem1
        '
        Me.ListItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem1.ForeColor = System.Drawing.Color.White
        Me.ListItem1.ImageIndex = 0
        Me.ListItem1.Text = "Return To Main Menu"
        '
        'ListItem2
        '
        Me.ListItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem2.ForeColor = System.Drawing.Color.White
        Me.ListItem2.ImageIndex = 1
        Me.ListItem2.Text = "Asset Move"
        '
        'ListItem3
        '
        Me.ListItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem3.ForeColor = System.Drawing.Color.White
        Me.ListItem3.ImageIndex = 3
        Me.ListItem3.Text = "Item Move"
        '
        'ListItem4
        '
        Me.ListItem4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem4.ForeColor = System.Drawing.Color.White
        Me.ListItem4.ImageIndex = 2
        Me.ListItem4.Text = "Lot Move"
        '
        'ListItem5
        '
        Me.ListItem5.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem5.ForeColor = System.Drawing.Color.White
        Me.ListItem5.ImageIndex = 4
        Me.ListItem5.Text = "Child Bin Move"
        '
        'ListItem6
        '
        Me.ListItem6.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem6.ForeColor = System.Drawing.Color.White
        Me.ListItem6.ImageIndex = 5
        Me.ListItem6.Text = "Mass Bin Move"
        '
        'ListItem7
        '
        Me.ListItem7.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem7.ForeColor = System.Drawing.Color.White
        Me.ListItem7.ImageIndex = 5
        Me.ListItem7.Text = "Replenishments"
        '
        'frmSubMenu2
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lb)
        Me.Controls.Add(Me.lblSelect)
        Me.MinimizeBox = False

    End Sub
End Class
