<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUiTest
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmUiTest))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.uiTestPanel1 = New System.Windows.Forms.Panel
        Me.binImageList = New System.Windows.Forms.ImageList
        Me.ListBoxAdv1 = New System.Windows.Forms.ListBoxAdv
        Me.uiTestPanel1.SuspendLayout()
        Me.SuspendLayout()
        '
        'uiTestPanel1
        '
        Me.uiTestPanel1.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.uiTestPanel1.Controls.Add(Me.ListBoxAdv1)
        Me.uiTestPanel1.Location = New System.Drawing.Point(3, 3)
        Me.uiTestPanel1.Name = "uiTestPanel1"
        Me.uiTestPanel1.Size = New System.Drawing.Size(228, 289)
        '
        'binImageList
        '
        Me.binImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.binImageList.Images.Clear()
        Me.binImageList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.binImageList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'ListBoxAdv1
        '
        Me.ListBoxAdv1.BackgroundImage = Nothing
        Me.ListBoxAdv1.Location = New System.Drawing.Point(0, 0)
        Me.ListBoxAdv1.Name = "ListBoxAdv1"
        Me.ListBoxAdv1.Size = New System.Drawing.Size(228, 289)
        Me.ListBoxAdv1.TabIndex = 0
        Me.ListBoxAdv1.Text = "ListBoxAdv1"
        '
        'frmUiTest
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(275, 334)
        Me.Controls.Add(Me.uiTestPanel1)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmUiTest"
        Me.Text = "Guided Count"
        Me.uiTestPanel1.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Private mainMenu1 As System.Windows.Forms.MainMenu
    Friend WithEvents uiTestPanel1 As System.Windows.Forms.Panel
    Friend WithEvents binImageList As System.Windows.Forms.ImageList
    Friend WithEvents ListBoxAdv1 As System.Windows.Forms.ListBoxAdv

End Class
