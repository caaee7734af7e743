Partial Class frmPartMove
    Inherits System.Windows.Forms.Form

    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtFrom As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTO As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtQTY As System.Windows.Forms.TextBox
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents btnNewBin As System.Windows.Forms.Button
    Friend WithEvents cmbPN As System.Windows.Forms.PartLookupBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lstWHOptions As System.Windows.Forms.ListBox
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox
    Friend WithEvents picPartLookup As System.Windows.Forms.PictureBox

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.btnSave = New System.Windows.Forms.Button
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtFrom = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTO = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtQTY = New System.Windows.Forms.TextBox
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lstWHOptions = New System.Windows.Forms.ListBox
        Me.picLookup = New System.Windows.Forms.PictureBox
        Me.picPartLookup = New System.Windows.Forms.PictureBox
        Me.btnUoM = New System.Windows.Forms.Button
        Me.btnNewBin = New System.Windows.Forms.Button
        Me.cmbPN = New System.Windows.Forms.PartLookupBox
        Me.SuspendLayout()
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(128, 160)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(104, 32)
        Me.btnSave.TabIndex = 11
        Me.btnSave.Text = "Save"
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(1, 24)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.Text = "PN"
        '
        'txtPN
        '
        Me.txtPN.Location = New System.Drawing.Point(47, 24)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(183, 23)
        Me.txtPN.TabIndex = 10
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 56)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Text = "FROM BIN"
        '
        'txtFrom
        '
        Me.txtFrom.Location = New System.Drawing.Point(128, 56)
        Me.txtFrom.Name = "txtFrom"
        Me.txtFrom.Size = New System.Drawing.Size(88, 23)
        Me.txtFrom.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.Text = "TO BIN"
        '
        'txtTO
        '
        Me.txtTO.Location = New System.Drawing.Point(144, 82)
        Me.txtTO.Name = "txtTO"
        Me.txtTO.Size = New System.Drawing.Size(88, 23)
        Me.txtTO.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(0, 128)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.Text = "QTY"
        '
        'txtQTY
        '
        Me.txtQTY.Location = New System.Drawing.Point(46, 128)
        Me.txtQTY.Name = "txtQTY"
        Me.txtQTY.Size = New System.Drawing.Size(147, 23)
        Me.txtQTY.TabIndex = 4
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.ForeColor = System.Drawing.Color.Green
        Me.lblMessage.Location = New System.Drawing.Point(0, 208)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 72)
        '
        'lstWHOptions
        '
        Me.lstWHOptions.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.lstWHOptions.Location = New System.Drawing.Point(46, 80)
        Me.lstWHOptions.Name = "lstWHOptions"
        Me.lstWHOptions.Size = New System.Drawing.Size(96, 41)
        Me.lstWHOptions.TabIndex = 1
        Me.lstWHOptions.Visible = False
        '
        'picLookup
        '
        Me.picLookup.Location = New System.Drawing.Point(216, 56)
        Me.picLookup.Name = "picLookup"
        Me.picLookup.Size = New System.Drawing.Size(23, 23)
        '
        'picPartLookup
        '
        Me.picPartLookup.Location = New System.Drawing.Point(208, 24)
        Me.picPartLookup.Name = "picPartLookup"
        Me.picPartLookup.Size = New System.Drawing.Size(23, 23)
        Me.picPartLookup.Visible = False
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(194, 128)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 13
        Me.btnUoM.Text = "UoM"
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(151, 106)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(72, 20)
        Me.btnNewBin.TabIndex = 21
        Me.btnNewBin.TabStop = False
        Me.btnNewBin.Text = "New Bin"
        '
        'cmbPN
        '
        Me.cmbPN.Location = New System.Drawing.Point(47, 24)
        Me.cmbPN.Name = "cmbPN"
        Me.cmbPN.NumResults = 10
        Me.cmbPN.SelectedItem = Nothing
        Me.cmbPN.SelectedValue = Nothing
        Me.cmbPN.Size = New System.Drawing.Size(183, 23)
        Me.cmbPN.TabIndex = 29
        '
        'frmPartMove
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.cmbPN)
        Me.Controls.Add(Me.btnNewBin)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.picLookup)
        Me.Controls.Add(Me.lstWHOptions)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtQTY)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtTO)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.txtFrom)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtPN)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.picPartLookup)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPartMove"
        Me.Text = "Item Move"
        Me.ResumeLayout(False)

    End Sub

End Class
