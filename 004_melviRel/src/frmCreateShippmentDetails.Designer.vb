<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmCreateShippmentDetails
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
        Me.lblHeader = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtWeight = New System.Windows.Forms.TextBox()
        Me.txtLength = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.txtWidth = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtHeight = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.cmdAddPackage = New System.Windows.Forms.Button()
        Me.cmdCancel = New System.Windows.Forms.Button()
        Me.cbIncludeDims = New System.Windows.Forms.CheckBox()
        Me.lblDangerous = New System.Windows.Forms.Label()
        Me.cmbDangerous = New System.Windows.Forms.ComboBox()
        Me.SuspendLayout()
        '
        'lblHeader
        '
        Me.lblHeader.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblHeader.Location = New System.Drawing.Point(3, 0)
        Me.lblHeader.Name = "lblHeader"
        Me.lblHeader.Size = New System.Drawing.Size(222, 36)
        Me.lblHeader.Text = "Enter the shipping details for Package # XXXX below."
        Me.lblHeader.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 42)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Weight (Lbs):"
        '
        'txtWeight
        '
        Me.txtWeight.Location = New System.Drawing.Point(109, 39)
        Me.txtWeight.Name = "txtWeight"
        Me.txtWeight.Size = New System.Drawing.Size(116, 23)
        Me.txtWeight.TabIndex = 2
        Me.txtWeight.Text = "0.0"
        '
        'txtLength
        '
        Me.txtLength.Enabled = False
        Me.txtLength.Location = New System.Drawing.Point(109, 83)
        Me.txtLength.Name = "txtLength"
        Me.txtLength.Size = New System.Drawing.Size(116, 23)
        Me.txtLength.TabIndex = 6
        Me.txtLength.Text = "0.0"
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Length (In):"
        '
        'txtWidth
        '
        Me.txtWidth.Enabled = False
        Me.txtWidth.Location = New System.Drawing.Point(109, 112)
        Me.txtWidth.Name = "txtWidth"
        Me.txtWidth.Size = New System.Drawing.Size(116, 23)
        Me.txtWidth.TabIndex = 9
        Me.txtWidth.Text = "0.0"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 115)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Text = "Width (In):"
        '
        'txtHeight
        '
        Me.txtHeight.Enabled = False
        Me.txtHeight.Location = New System.Drawing.Point(109, 141)
        Me.txtHeight.Name = "txtHeight"
        Me.txtHeight.Size = New System.Drawing.Size(116, 23)
        Me.txtHeight.TabIndex = 12
        Me.txtHeight.Text = "0.0"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 144)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Text = "Height (In):"
        '
        'cmdAddPackage
        '
        Me.cmdAddPackage.Location = New System.Drawing.Point(3, 203)
        Me.cmdAddPackage.Name = "cmdAddPackage"
        Me.cmdAddPackage.Size = New System.Drawing.Size(222, 42)
        Me.cmdAddPackage.TabIndex = 14
        Me.cmdAddPackage.Text = "Add This Package"
        '
        'cmdCancel
        '
        Me.cmdCancel.Location = New System.Drawing.Point(4, 251)
        Me.cmdCancel.Name = "cmdCancel"
        Me.cmdCancel.Size = New System.Drawing.Size(72, 20)
        Me.cmdCancel.TabIndex = 15
        Me.cmdCancel.Text = "Cancel"
        '
        'cbIncludeDims
        '
        Me.cbIncludeDims.Location = New System.Drawing.Point(4, 66)
        Me.cbIncludeDims.Name = "cbIncludeDims"
        Me.cbIncludeDims.Size = New System.Drawing.Size(221, 20)
        Me.cbIncludeDims.TabIndex = 21
        Me.cbIncludeDims.Text = "Include Dimentions:"
        '
        'lblDangerous
        '
        Me.lblDangerous.Location = New System.Drawing.Point(4, 174)
        Me.lblDangerous.Name = "lblDangerous"
        Me.lblDangerous.Size = New System.Drawing.Size(100, 20)
        Me.lblDangerous.Text = "Dangerous:"
        '
        'cmbDangerous
        '
        Me.cmbDangerous.Items.Add("NONE")
        Me.cmbDangerous.Items.Add("ACCESSIBLE")
        Me.cmbDangerous.Items.Add("INACCESSIBLE")
        Me.cmbDangerous.Location = New System.Drawing.Point(80, 171)
        Me.cmbDangerous.Name = "cmbDangerous"
        Me.cmbDangerous.Size = New System.Drawing.Size(145, 23)
        Me.cmbDangerous.TabIndex = 28
        '
        'frmCreateShippmentDetails
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(238, 287)
        Me.ControlBox = False
        Me.Controls.Add(Me.cmbDangerous)
        Me.Controls.Add(Me.lblDangerous)
        Me.Controls.Add(Me.cmdCancel)
        Me.Controls.Add(Me.cmdAddPackage)
        Me.Controls.Add(Me.txtHeight)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.txtWidth)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtLength)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtWeight)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblHeader)
        Me.Controls.Add(Me.cbIncludeDims)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmCreateShippmentDetails"
        Me.Text = "Package Details"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblHeader As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtWeight As System.Windows.Forms.TextBox
    Friend WithEvents txtLength As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtWidth As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtHeight As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents cmdAddPackage As System.Windows.Forms.Button
    Friend WithEvents cmdCancel As System.Windows.Forms.Button
    Friend WithEvents cbIncludeDims As System.Windows.Forms.CheckBox
    Friend WithEvents lblDangerous As System.Windows.Forms.Label
    Friend WithEvents cmbDangerous As System.Windows.Forms.ComboBox
End Class
