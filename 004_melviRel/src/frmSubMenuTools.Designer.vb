<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmSubMenuTools
  Inherits frmBaseClass

  'Required by the Windows Form Designer
  Private components As System.ComponentModel.IContainer

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerNonUserCode()> _
  Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
    If disposing Then
      If Not (components Is Nothing) Then
        components.Dispose()
      End If
    End If
    MyBase.Dispose(disposing)
  End Sub

  'NOTE: The following procedure is required by the Windows Form Designer
  'It can be modified using the Windows Form Designer.  
  'Do not modify it using the code editor.
  <System.Diagnostics.DebuggerStepThrough()> _
  Private Sub InitializeComponent()
    Dim resources As System.Resources.ResourceManager = New System.Resources.ResourceManager(GetType(frmSubMenuTools))
    Me.listBoxMenu = New System.Windows.Forms.ListBoxEx
    Me.ImageList1 = New System.Windows.Forms.ImageList
    Me.listItemLblPrnt = New System.Windows.Forms.ListItem
    Me.listItemMassBinLblPrnt = New System.Windows.Forms.ListItem
    Me.listItemLkUp = New System.Windows.Forms.ListItem
    Me.listItemSettings = New System.Windows.Forms.ListItem
    Me.listItemDeviceUpdate = New System.Windows.Forms.ListItem
    Me.ListItem1 = New System.Windows.Forms.ListItem
    Me.lblSelect = New System.Windows.Forms.Label
    Me.SuspendLayout()
    '
    'listBoxMenu
    '
    Me.listBoxMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(50, Byte), Integer))
    Me.listBoxMenu.DataSource = Nothing
    Me.listBoxMenu.DisplayMember = Nothing
    Me.listBoxMenu.EvenItemColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(50, Byte), Integer))
    Me.listBoxMenu.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listBoxMenu.ForeColor = System.Drawing.Color.White
    Me.listBoxMenu.ImageList = Me.ImageList1
    Me.listBoxMenu.ItemHeight = 40
    Me.listBoxMenu.Location = New System.Drawing.Point(8, 40)
    Me.listBoxMenu.Name = "listBoxMenu"
    Me.listBoxMenu.Size = New System.Drawing.Size(216, 240)
    Me.listBoxMenu.TabIndex = 0
    Me.listBoxMenu.Items.Add(Me.ListItem1)
    Me.listBoxMenu.Items.Add(Me.listItemLblPrnt)
    Me.listBoxMenu.Items.Add(Me.listItemMassBinLblPrnt)
    Me.listBoxMenu.Items.Add(Me.listItemLkUp)
    Me.listBoxMenu.Items.Add(Me.listItemSettings)
    Me.listBoxMenu.Items.Add(Me.listItemDeviceUpdate)
    Me.listBoxMenu.LineColor = System.Drawing.Color.White
    Me.listBoxMenu.ShowLines = True
    Me.listBoxMenu.WrapText = False
    Me.listBoxMenu.TopIndex = 0
    Me.listBoxMenu.SelectedIndex = -1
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
    'ImageList1
    '
    Me.ImageList1.ImageSize = New System.Drawing.Size(32, 32)
    Me.ImageList1.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
    Me.ImageList1.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
    Me.ImageList1.Images.Add(CType(resources.GetObject("resource2"), System.Drawing.Image))
    Me.ImageList1.Images.Add(CType(resources.GetObject("resource3"), System.Drawing.Image))
    Me.ImageList1.Images.Add(CType(resources.GetObject("resource4"), System.Drawing.Image))
    '
    'listItemLblPrnt
    '
    Me.listItemLblPrnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listItemLblPrnt.ForeColor = System.Drawing.Color.White
    Me.listItemLblPrnt.ImageIndex = 0
    Me.listItemLblPrnt.Text = "Label Printing"
    '
    'listItemMassBinLblPrnt
    '
    Me.listItemMassBinLblPrnt.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listItemMassBinLblPrnt.ForeColor = System.Drawing.Color.White
    Me.listItemMassBinLblPrnt.ImageIndex = 0
    Me.listItemMassBinLblPrnt.Text = "Mass Label Printing"
    '
    'listItemLkUp
    '
    Me.listItemLkUp.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listItemLkUp.ForeColor = System.Drawing.Color.White
    Me.listItemLkUp.ImageIndex = 1
    Me.listItemLkUp.Text = "Lookup"
    '
    'listItemSettings
    '
    Me.listItemSettings.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listItemSettings.ForeColor = System.Drawing.Color.White
    Me.listItemSettings.ImageIndex = 2
    Me.listItemSettings.Text = "Settings"
    '
    'listItemDeviceUpdate
    '
    Me.listItemDeviceUpdate.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.listItemDeviceUpdate.ForeColor = System.Drawing.Color.White
    Me.listItemDeviceUpdate.ImageIndex = 3
    Me.listItemDeviceUpdate.Text = "Device Update"
    '
    'ListItem1
    '
    Me.ListItem1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
    Me.ListItem1.ForeColor = System.Drawing.Color.White
    Me.ListItem1.ImageIndex = 4
    Me.ListItem1.Text = "Return To Last Menu"
    '
    'frmSubMenuTools
    '
    Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
    Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
    Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
    Me.ClientSize = New System.Drawing.Size(238, 302)
    Me.Controls.Add(Me.listBoxMenu)
    Me.Controls.Add(Me.lblSelect)
    Me.ForeColor = System.Drawing.Color.White
    Me.MaximizeBox = False
    Me.MinimizeBox = False
    Me.Name = "frmSubMenuTools"
    Me.Text = "Tools"
    Me.ResumeLayout(False)

  End Sub

  Friend WithEvents lblSelect As System.Windows.Forms.Label
  Friend WithEvents listBoxMenu As System.Windows.Forms.ListBoxEx
  Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
  Friend WithEvents listItemLblPrnt As System.Windows.Forms.ListItem
  Friend WithEvents listItemLkUp As System.Windows.Forms.ListItem
  Friend WithEvents listItemSettings As System.Windows.Forms.ListItem
  Friend WithEvents listItemDeviceUpdate As System.Windows.Forms.ListItem
  Friend WithEvents ListItem1 As System.Windows.Forms.ListItem
  Friend WithEvents listItemMassBinLblPrnt As System.Windows.Forms.ListItem

End Class
