Imports System.Windows.Forms

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmSubMenu5
    Inherits frmBaseClass

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblSign As System.Windows.Forms.Label
    Friend WithEvents menTop As melviRel.TopMenu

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSubMenu5))
        Me.Label1 = New System.Windows.Forms.Label
        Me.lblSign = New System.Windows.Forms.Label
        Me.lblSelect = New System.Windows.Forms.Label
        Me.lb = New System.Windows.Forms.ListBoxEx
        Me.ImageList1 = New System.Windows.Forms.ImageList
        Me.ListItem1 = New System.Windows.Forms.ListItem
        Me.ListItem2 = New System.Windows.Forms.ListItem
        Me.ListItem3 = New System.Windows.Forms.ListItem
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Size = New System.Drawing.Size(120, 20)
        Me.Label1.Location = New System.Drawing.Point(120, 0)
        Me.Label1.Text = "Order Pick Menu"
        Me.Label1.Visible = False
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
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
        Me.lb.BackColor = System.Drawing.Color.FromArgb(51, 51, 50)
        Me.lb.DataSource = Nothing
        Me.lb.DisplayMember = Nothing
        Me.lb.EvenItemColor = System.Drawing.Color.FromArgb(51, 51, 50)
        Me.lb.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lb.ForeColor = System.Drawing.Color.White
        Me.lb.ImageList = Me.ImageList1
        Me.lb.ItemHeight = 40
        Me.lb.Items.Add(Me.ListItem1)
        Me.lb.Items.Add(Me.ListItem2)
        Me.lb.Items.Add(Me.ListItem3)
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
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
        Me.ImageList1.Images.Add(CType(resources.GetObject("resource21"), System.Drawing.Image))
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
        Me.ListItem2.Text = "Order Pick"
        '
        'ListItem3
        '
        Me.ListItem3.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.ListItem3.ForeColor = System.Drawing.Color.White
        Me.ListItem3.ImageIndex = 2
        Me.ListItem3.Text = "Pick Pre Assets"
        '
        'frmSubMenu5
        '
        Me.BackColor = System.Drawing.Color.FromArgb(99, 100, 102)
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblSign)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lb)
        Me.Controls.Add(Me.lblSelect)
        Me.MinimizeBox = False
        Me.Text = "Order Pick Menu"

    End Sub

End Class
