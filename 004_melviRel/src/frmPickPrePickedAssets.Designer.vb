<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPickPrePickedAssets
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtORD = New System.Windows.Forms.TextBox
        Me.picORDLookup = New System.Windows.Forms.PictureBox
        Me.btnOpen = New System.Windows.Forms.Button
        Me.txtSN = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.cbToCarton = New System.Windows.Forms.CheckBox
        Me.cmbActiveCarton = New System.Windows.Forms.ComboBox
        Me.btnAddCarton = New System.Windows.Forms.Button
        Me.btnSave = New System.Windows.Forms.Button
        Me.picLookup = New System.Windows.Forms.PictureBox
        Me.pnlPick = New System.Windows.Forms.Panel
        Me.lblMessage = New System.Windows.Forms.Label
        Me.pnlPick.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 3)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(40, 16)
        Me.Label1.Text = "Doc#"
        '
        'txtORD
        '
        Me.txtORD.Location = New System.Drawing.Point(34, 3)
        Me.txtORD.Name = "txtORD"
        Me.txtORD.Size = New System.Drawing.Size(136, 23)
        Me.txtORD.TabIndex = 5
        '
        'picORDLookup
        '
        Me.picORDLookup.Location = New System.Drawing.Point(170, 3)
        Me.picORDLookup.Name = "picORDLookup"
        Me.picORDLookup.Size = New System.Drawing.Size(23, 23)
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(193, 3)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(47, 22)
        Me.btnOpen.TabIndex = 8
        Me.btnOpen.Text = "Open"
        '
        'txtSN
        '
        Me.txtSN.Location = New System.Drawing.Point(31, 32)
        Me.txtSN.Name = "txtSN"
        Me.txtSN.Size = New System.Drawing.Size(136, 23)
        Me.txtSN.TabIndex = 9
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(1, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(24, 20)
        Me.Label2.Text = "SN"
        '
        'cbToCarton
        '
        Me.cbToCarton.Location = New System.Drawing.Point(1, 3)
        Me.cbToCarton.Name = "cbToCarton"
        Me.cbToCarton.Size = New System.Drawing.Size(105, 20)
        Me.cbToCarton.TabIndex = 16
        Me.cbToCarton.Text = "To Carton:"
        '
        'cmbActiveCarton
        '
        Me.cmbActiveCarton.Enabled = False
        Me.cmbActiveCarton.Location = New System.Drawing.Point(92, 3)
        Me.cmbActiveCarton.Name = "cmbActiveCarton"
        Me.cmbActiveCarton.Size = New System.Drawing.Size(110, 23)
        Me.cmbActiveCarton.TabIndex = 17
        '
        'btnAddCarton
        '
        Me.btnAddCarton.Enabled = False
        Me.btnAddCarton.Location = New System.Drawing.Point(208, 3)
        Me.btnAddCarton.Name = "btnAddCarton"
        Me.btnAddCarton.Size = New System.Drawing.Size(23, 23)
        Me.btnAddCarton.TabIndex = 18
        Me.btnAddCarton.Text = "+"
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(66, 61)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 19
        Me.btnSave.Text = "Save"
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(179, 32)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'pnlPick
        '
        Me.pnlPick.Controls.Add(Me.picLookup)
        Me.pnlPick.Controls.Add(Me.btnSave)
        Me.pnlPick.Controls.Add(Me.btnAddCarton)
        Me.pnlPick.Controls.Add(Me.cmbActiveCarton)
        Me.pnlPick.Controls.Add(Me.cbToCarton)
        Me.pnlPick.Controls.Add(Me.Label2)
        Me.pnlPick.Controls.Add(Me.txtSN)
        Me.pnlPick.Enabled = False
        Me.pnlPick.Location = New System.Drawing.Point(3, 72)
        Me.pnlPick.Name = "pnlPick"
        Me.pnlPick.Size = New System.Drawing.Size(234, 174)
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(3, 29)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(231, 40)
        '
        'frmPickPrePickedAssets
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pnlPick)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.picORDLookup)
        Me.Controls.Add(Me.txtORD)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPickPrePickedAssets"
        Me.Text = "Pick Assets"
        Me.pnlPick.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtORD As System.Windows.Forms.TextBox
    Friend WithEvents picORDLookup As System.Windows.Forms.PictureBox
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents txtSN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents cbToCarton As System.Windows.Forms.CheckBox
    Friend WithEvents cmbActiveCarton As System.Windows.Forms.ComboBox
    Friend WithEvents btnAddCarton As System.Windows.Forms.Button
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox
    Friend WithEvents pnlPick As System.Windows.Forms.Panel
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
End Class
