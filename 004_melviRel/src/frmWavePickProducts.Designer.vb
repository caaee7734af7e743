Partial Class frmWavePickProducts

    Protected Overrides Overloads Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnAddBin As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents dgPickList As System.Windows.Forms.DataGrid
    Friend WithEvents btnStartNewWave As System.Windows.Forms.Button
    Friend WithEvents lblQtySN As System.Windows.Forms.Label
    Friend WithEvents txtQtySN As System.Windows.Forms.TextBox
    Friend WithEvents lblTote As System.Windows.Forms.Label
    Friend WithEvents lblToteID As System.Windows.Forms.Label
    Friend WithEvents lblDesc As System.Windows.Forms.Label
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.dgPickList = New System.Windows.Forms.DataGrid()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtPN = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.txtBin = New System.Windows.Forms.TextBox()
        Me.lblQtySN = New System.Windows.Forms.Label()
        Me.txtQtySN = New System.Windows.Forms.TextBox()
        Me.btnStartNewWave = New System.Windows.Forms.Button()
        Me.lblTote = New System.Windows.Forms.Label()
        Me.lblToteID = New System.Windows.Forms.Label()
        Me.lblDesc = New System.Windows.Forms.Label()
        Me.btnAddBin = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'dgPickList
        '
        Me.dgPickList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgPickList.Location = New System.Drawing.Point(0, 1)
        Me.dgPickList.Name = "dgPickList"
        Me.dgPickList.ReadOnly = True
        Me.dgPickList.Size = New System.Drawing.Size(239, 176)
        Me.dgPickList.TabIndex = 11
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(0, 260)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 32)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 204)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(32, 20)
        Me.Label1.Text = "PN:"
        '
        'txtPN
        '
        Me.txtPN.Location = New System.Drawing.Point(30, 200)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.ReadOnly = True
        Me.txtPN.Size = New System.Drawing.Size(117, 23)
        Me.txtPN.TabIndex = 8
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 180)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(32, 20)
        Me.Label2.Text = "BIN:"
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(30, 176)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.ReadOnly = True
        Me.txtBin.Size = New System.Drawing.Size(117, 23)
        Me.txtBin.TabIndex = 6
        '
        'lblQtySN
        '
        Me.lblQtySN.Location = New System.Drawing.Point(0, 228)
        Me.lblQtySN.Name = "lblQtySN"
        Me.lblQtySN.Size = New System.Drawing.Size(32, 20)
        Me.lblQtySN.Text = "Qty:"
        '
        'txtQtySN
        '
        Me.txtQtySN.Location = New System.Drawing.Point(30, 224)
        Me.txtQtySN.Name = "txtQtySN"
        Me.txtQtySN.Size = New System.Drawing.Size(56, 23)
        Me.txtQtySN.TabIndex = 4
        Me.txtQtySN.Text = "0"
        '
        'btnStartNewWave
        '
        Me.btnStartNewWave.Location = New System.Drawing.Point(147, 176)
        Me.btnStartNewWave.Name = "btnStartNewWave"
        Me.btnStartNewWave.Size = New System.Drawing.Size(88, 24)
        Me.btnStartNewWave.TabIndex = 12
        Me.btnStartNewWave.Text = "New Wave"
        '
        'lblTote
        '
        Me.lblTote.Location = New System.Drawing.Point(144, 228)
        Me.lblTote.Name = "lblTote"
        Me.lblTote.Size = New System.Drawing.Size(40, 16)
        Me.lblTote.Text = "Tote:"
        Me.lblTote.Visible = False
        '
        'lblToteID
        '
        Me.lblToteID.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblToteID.Location = New System.Drawing.Point(180, 228)
        Me.lblToteID.Name = "lblToteID"
        Me.lblToteID.Size = New System.Drawing.Size(100, 20)
        Me.lblToteID.Visible = False
        '
        'lblDesc
        '
        Me.lblDesc.Font = New System.Drawing.Font("Arial", 8.25!, System.Drawing.FontStyle.Regular)
        Me.lblDesc.Location = New System.Drawing.Point(0, 248)
        Me.lblDesc.Name = "lblDesc"
        Me.lblDesc.Size = New System.Drawing.Size(232, 12)
        '
        'btnAddBin
        '
        Me.btnAddBin.Location = New System.Drawing.Point(147, 200)
        Me.btnAddBin.Name = "btnAddBin"
        Me.btnAddBin.Size = New System.Drawing.Size(88, 24)
        Me.btnAddBin.TabIndex = 13
        Me.btnAddBin.Text = "Add Bin"
        '
        'frmWavePickProducts
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnAddBin)
        Me.Controls.Add(Me.lblDesc)
        Me.Controls.Add(Me.lblToteID)
        Me.Controls.Add(Me.lblTote)
        Me.Controls.Add(Me.txtQtySN)
        Me.Controls.Add(Me.lblQtySN)
        Me.Controls.Add(Me.txtBin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPN)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.dgPickList)
        Me.Controls.Add(Me.btnStartNewWave)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWavePickProducts"
        Me.Text = "Wave Pick"
        Me.ResumeLayout(False)

    End Sub

End Class
