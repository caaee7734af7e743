<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmBarkContacts
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private mainMenu1 As System.Windows.Forms.MainMenu
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmBarkContacts))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.contactListView = New System.Windows.Forms.ListView
        Me.statusImageList = New System.Windows.Forms.ImageList
        Me.SuspendLayout()
        '
        'contactListView
        '
        Me.contactListView.Dock = System.Windows.Forms.DockStyle.Bottom
        Me.contactListView.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.None
        Me.contactListView.Location = New System.Drawing.Point(0, 6)
        Me.contactListView.Name = "contactListView"
        Me.contactListView.Size = New System.Drawing.Size(238, 296)
        Me.contactListView.SmallImageList = Me.statusImageList
        Me.contactListView.TabIndex = 1
        Me.contactListView.View = System.Windows.Forms.View.List
        '
        'statusImageList
        '
        Me.statusImageList.Images.Clear()
        Me.statusImageList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.statusImageList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'frmBarkContacts
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(238, 302)
        Me.Controls.Add(Me.contactListView)
        Me.ForeColor = System.Drawing.Color.White
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.Menu = Me.mainMenu1
        Me.MinimizeBox = False
        Me.Name = "frmBarkContacts"
        Me.Text = "Bark Contacts"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents contactListView As System.Windows.Forms.ListView
    Friend WithEvents statusImageList As System.Windows.Forms.ImageList
End Class
