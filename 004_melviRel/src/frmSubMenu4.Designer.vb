Partial Class frmSubMenu4
    Inherits frmBaseClass

#Region " Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
#End Region
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSign As System.Windows.Forms.Label
    Friend WithEvents lblSelect As System.Windows.Forms.Label
    Friend WithEvents lb As System.Windows.Forms.ListBoxEx
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents ListItem1 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem2 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem3 As System.Windows.Forms.ListItem
    Friend WithEvents ListItem4 As System.Windows.Forms.ListItem

    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSubMenu4))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSign = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lb = New System.Windows.Forms.ListBoxEx
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ListItem1 = New System.Windows.Forms.ListItem
        Me.ListItem2 = New System.Windows.Forms.ListItem
        Me.ListItem3 = New System.Windows.Forms.ListItem
        Me.ListItem4 = New System.Windows.Forms.ListItem
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 11.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Size = New System.Drawing.Size(240, 20)
        Me.Label1.Text = "Inventory/Cycle Count Menu"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'lblSign
        '
        Me.lblSign.ForeColor = System.Drawing.Color.White
        Me.lblSign.Location = New System.Drawing.Point(8, 208)
        Me.lblSign.Size = New System.Drawing.Size(240, 64)
        Me.lblSign.Text = "Note: Proceeding into the inventory screens results in capturing your user name p" & _
        "resence and also requires your signature in order to exit."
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
        Me.lb.LineColor = System.Drawing.Color.White
        Me.lb.Location = New System.Drawing.Point(8, 40)
        Me.lb.SelectedIndex = -1
        Me.lb.ShowLines = True
        Me.lb.ShowScrollbar = True
        Me.lb.Size = New System.Drawing.Size(216, 160)
        Me.lb.Text = "ListBoxEx1"
        Me.lb.TopIndex = 0
        Me.lb.WrapText = False
        '
        'ImageList1
        '
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
        Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
        '
        'ListItem1
        '
        Me.ListItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem1.ForeColor = System.Drawing.Color.White
        Me.ListItem1.ImageIndex = 0
        Me.ListItem1.Text = "Return To Last Menu"
        '
        'ListItem2
        '
        Me.ListItem2.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem2.ForeColor = System.Drawing.Color.White
        Me.ListItem2.ImageIndex = 1
        Me.ListItem2.Text = "Blind Count"
        '
        'ListItem3
        '
        Me.ListItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem3.ForeColor = System.Drawing.Color.White
        Me.ListItem3.ImageIndex = 2
        Me.ListItem3.Text = "Technical Count"
        '
        'ListItem4
        '
        Me.ListItem4.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem4.ForeColor = System.Drawing.Color.White
        Me.ListItem4.ImageIndex = 2
        Me.ListItem4.Text = "Guided Count"
        '
        'frmSubMenu4
        '
        Me.BackColor = System.Drawing.Color.FromArgb(CType(99, Byte), CType(100, Byte), CType(102, Byte))
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblSign)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lb)
        Me.Controls.Add(Me.lblSelect)
        Me.MinimizeBox = False
        Me.Text = "Count Menu"

    End Sub
End Class
