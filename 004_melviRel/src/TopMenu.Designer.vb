Partial Class TopMenu
    Inherits System.Windows.Forms.Panel


    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    'NOTE: The following procedure is required by the windows application designer.
    'You can modify it using the vb.net IDE.  Do not modify it 
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.lblTitle = New System.Windows.Forms.Label
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.picClose = New System.Windows.Forms.PictureBox
        Me.picExit = New System.Windows.Forms.PictureBox
        Me.picLogout = New System.Windows.Forms.PictureBox
        Me.picSaveClose = New System.Windows.Forms.PictureBox
        Me.picDone = New System.Windows.Forms.PictureBox
        Me.picLeaveComplete = New System.Windows.Forms.PictureBox
        Me.picLeaveInprogress = New System.Windows.Forms.PictureBox
        '
        'lblTitle
        '
        Me.lblTitle.Font = New System.Drawing.Font("Arial", 12.0!, System.Drawing.FontStyle.Bold)
        Me.lblTitle.ForeColor = System.Drawing.Color.White
        Me.lblTitle.Location = New System.Drawing.Point(24, 0)
        Me.lblTitle.Size = New System.Drawing.Size(184, 20)
        '
        'PictureBox1
        '
        Me.PictureBox1.Size = New System.Drawing.Size(240, 20)
        '
        'picClose
        '
        Me.picClose.Location = New System.Drawing.Point(194, 0)
        Me.picClose.Size = New System.Drawing.Size(46, 20)
        Me.picClose.Visible = False
        '
        'picExit
        '
        Me.picExit.Location = New System.Drawing.Point(208, 0)
        Me.picExit.Size = New System.Drawing.Size(32, 20)
        Me.picExit.Visible = False
        '
        'picLogout
        '
        Me.picLogout.Location = New System.Drawing.Point(192, 0)
        Me.picLogout.Size = New System.Drawing.Size(48, 20)
        Me.picLogout.Visible = False
        '
        'picSaveClose
        '
        Me.picSaveClose.Location = New System.Drawing.Point(160, 0)
        Me.picSaveClose.Size = New System.Drawing.Size(80, 20)
        Me.picSaveClose.Visible = False
        '
        'picDone
        '
        Me.picDone.Location = New System.Drawing.Point(200, 0)
        Me.picDone.Size = New System.Drawing.Size(40, 20)
        Me.picDone.Visible = False
        '
        'picLeaveComplete
        '
        Me.picLeaveComplete.Location = New System.Drawing.Point(150, 0)
        Me.picLeaveComplete.Size = New System.Drawing.Size(90, 20)
        Me.picLeaveComplete.Visible = False
        '
        'picLeaveInprogress
        '
        Me.picLeaveInprogress.Location = New System.Drawing.Point(150, 0)
        Me.picLeaveInprogress.Size = New System.Drawing.Size(90, 20)
        Me.picLeaveInprogress.Visible = False
        '
        'TopMenu
        '
        Me.ClientSize = New System.Drawing.Size(240, 20)
        Me.Controls.Add(Me.picDone)
        Me.Controls.Add(Me.picSaveClose)
        Me.Controls.Add(Me.picLogout)
        Me.Controls.Add(Me.picExit)
        Me.Controls.Add(Me.picClose)
        Me.Controls.Add(Me.picLeaveInprogress)
        Me.Controls.Add(Me.picLeaveComplete)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.PictureBox1)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents picClose As System.Windows.Forms.PictureBox
    Friend WithEvents picExit As System.Windows.Forms.PictureBox
    Friend WithEvents picLogout As System.Windows.Forms.PictureBox
    Friend WithEvents picSaveClose As System.Windows.Forms.PictureBox
    Friend WithEvents picDone As System.Windows.Forms.PictureBox
    Friend WithEvents picLeaveComplete As System.Windows.Forms.PictureBox
    Friend WithEvents picLeaveInprogress As System.Windows.Forms.PictureBox
End Class
