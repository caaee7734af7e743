Partial Class frmSplash
    Inherits System.Windows.Forms.Form

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmSplash))
        Me.lblVersionNumber = New System.Windows.Forms.Label
        Me.Panel2 = New System.Windows.Forms.Panel
        Me.btnConnect = New System.Windows.Forms.Button
        Me.picText = New System.Windows.Forms.PictureBox
        Me.picDog = New System.Windows.Forms.PictureBox
        Me.Panel3 = New System.Windows.Forms.Panel
        Me.Panel4 = New System.Windows.Forms.Panel
        Me.txtUserName = New System.Windows.Forms.TextBox
        Me.picLogin = New System.Windows.Forms.PictureBox
        Me.txtPassword = New System.Windows.Forms.TextBox
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblPW = New System.Windows.Forms.Label
        Me.lblUN = New System.Windows.Forms.Label
        Me.Panel2.SuspendLayout()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblVersionNumber
        '
        Me.lblVersionNumber.ForeColor = System.Drawing.Color.White
        Me.lblVersionNumber.Location = New System.Drawing.Point(72, 0)
        Me.lblVersionNumber.Name = "lblVersionNumber"
        Me.lblVersionNumber.Size = New System.Drawing.Size(160, 16)
        Me.lblVersionNumber.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(97, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.Panel2.Controls.Add(Me.btnConnect)
        Me.Panel2.Controls.Add(Me.picText)
        Me.Panel2.Controls.Add(Me.picDog)
        Me.Panel2.Controls.Add(Me.lblVersionNumber)
        Me.Panel2.Location = New System.Drawing.Point(0, 0)
        Me.Panel2.Name = "Panel2"
        Me.Panel2.Size = New System.Drawing.Size(260, 150)
        '
        'btnConnect
        '
        Me.btnConnect.Location = New System.Drawing.Point(16, 24)
        Me.btnConnect.Name = "btnConnect"
        Me.btnConnect.Size = New System.Drawing.Size(72, 20)
        Me.btnConnect.TabIndex = 0
        Me.btnConnect.Text = "Connect"
        Me.btnConnect.Visible = False
        '
        'picText
        '
        Me.picText.Image = CType(resources.GetObject("picText.Image"), System.Drawing.Image)
        Me.picText.Location = New System.Drawing.Point(24, 96)
        Me.picText.Name = "picText"
        Me.picText.Size = New System.Drawing.Size(180, 50)
        '
        'picDog
        '
        Me.picDog.Image = CType(resources.GetObject("picDog.Image"), System.Drawing.Image)
        Me.picDog.Location = New System.Drawing.Point(80, 16)
        Me.picDog.Name = "picDog"
        Me.picDog.Size = New System.Drawing.Size(75, 80)
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.White
        Me.Panel3.Location = New System.Drawing.Point(0, 151)
        Me.Panel3.Name = "Panel3"
        Me.Panel3.Size = New System.Drawing.Size(260, 3)
        '
        'Panel4
        '
        Me.Panel4.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Integer), CType(CType(51, Byte), Integer), CType(CType(50, Byte), Integer))
        Me.Panel4.Controls.Add(Me.txtUserName)
        Me.Panel4.Controls.Add(Me.picLogin)
        Me.Panel4.Controls.Add(Me.txtPassword)
        Me.Panel4.Controls.Add(Me.lblVersion)
        Me.Panel4.Controls.Add(Me.lblPW)
        Me.Panel4.Controls.Add(Me.lblUN)
        Me.Panel4.Location = New System.Drawing.Point(0, 154)
        Me.Panel4.Name = "Panel4"
        Me.Panel4.Size = New System.Drawing.Size(260, 165)
        '
        'txtUserName
        '
        Me.txtUserName.Location = New System.Drawing.Point(32, 14)
        Me.txtUserName.Name = "txtUserName"
        Me.txtUserName.Size = New System.Drawing.Size(177, 23)
        Me.txtUserName.TabIndex = 0
        Me.txtUserName.Visible = False
        '
        'picLogin
        '
        Me.picLogin.Image = CType(resources.GetObject("picLogin.Image"), System.Drawing.Image)
        Me.picLogin.Location = New System.Drawing.Point(119, 78)
        Me.picLogin.Name = "picLogin"
        Me.picLogin.Size = New System.Drawing.Size(90, 41)
        '
        'txtPassword
        '
        Me.txtPassword.Location = New System.Drawing.Point(32, 51)
        Me.txtPassword.Name = "txtPassword"
        Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
        Me.txtPassword.Size = New System.Drawing.Size(176, 23)
        Me.txtPassword.TabIndex = 2
        Me.txtPassword.Visible = False
        '
        'lblVersion
        '
        Me.lblVersion.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblVersion.ForeColor = System.Drawing.Color.White
        Me.lblVersion.Location = New System.Drawing.Point(0, 118)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(232, 32)
        '
        'lblPW
        '
        Me.lblPW.ForeColor = System.Drawing.Color.White
        Me.lblPW.Location = New System.Drawing.Point(32, 36)
        Me.lblPW.Name = "lblPW"
        Me.lblPW.Size = New System.Drawing.Size(72, 24)
        Me.lblPW.Text = "Password"
        Me.lblPW.Visible = False
        '
        'lblUN
        '
        Me.lblUN.ForeColor = System.Drawing.Color.White
        Me.lblUN.Location = New System.Drawing.Point(32, -1)
        Me.lblUN.Name = "lblUN"
        Me.lblUN.Size = New System.Drawing.Size(72, 24)
        Me.lblUN.Text = "User Name"
        Me.lblUN.Visible = False
        '
        'frmSplash
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Panel3)
        Me.MinimizeBox = False
        Me.Name = "frmSplash"
        Me.Text = "topShelf"
        Me.Panel2.ResumeLayout(False)
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblVersionNumber As System.Windows.Forms.Label
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents txtUserName As System.Windows.Forms.TextBox
    Friend WithEvents txtPassword As System.Windows.Forms.TextBox
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblPW As System.Windows.Forms.Label
    Friend WithEvents lblUN As System.Windows.Forms.Label
    Friend WithEvents picLogin As System.Windows.Forms.PictureBox
    Friend WithEvents btnConnect As System.Windows.Forms.Button
    Friend WithEvents picText As System.Windows.Forms.PictureBox
    Friend WithEvents picDog As System.Windows.Forms.PictureBox

End Class
