Partial Class frmSetupHost
	Inherits System.Windows.Forms.Form

	'Form overrides dispose to clean up the component list.
	Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
		MyBase.Dispose(disposing)
	End Sub

	Friend WithEvents Label1 As System.Windows.Forms.Label
	Friend WithEvents txtHost As System.Windows.Forms.TextBox
	Friend WithEvents txtUsername As System.Windows.Forms.TextBox
	Friend WithEvents Label2 As System.Windows.Forms.Label
	Friend WithEvents txtPassword As System.Windows.Forms.TextBox
	Friend WithEvents Label3 As System.Windows.Forms.Label
	Friend WithEvents btnTest As System.Windows.Forms.Button
	Friend WithEvents btnSave As System.Windows.Forms.Button
	Friend WithEvents LinkLabel1 As System.Windows.Forms.LinkLabel
	Friend WithEvents btnCancel As System.Windows.Forms.Button
	Friend WithEvents Label4 As System.Windows.Forms.Label

	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.  
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
		Me.Label1 = New System.Windows.Forms.Label
		Me.txtHost = New System.Windows.Forms.TextBox
		Me.txtUsername = New System.Windows.Forms.TextBox
		Me.Label2 = New System.Windows.Forms.Label
		Me.txtPassword = New System.Windows.Forms.TextBox
		Me.Label3 = New System.Windows.Forms.Label
		Me.btnTest = New System.Windows.Forms.Button
		Me.btnSave = New System.Windows.Forms.Button
		Me.btnCancel = New System.Windows.Forms.Button
		Me.Label4 = New System.Windows.Forms.Label
		Me.LinkLabel1 = New System.Windows.Forms.LinkLabel
		Me.SuspendLayout()
		'
		'Label1
		'
		Me.Label1.Location = New System.Drawing.Point(0, 59)
		Me.Label1.Name = "Label1"
		Me.Label1.Size = New System.Drawing.Size(192, 16)
		Me.Label1.Text = "Web Host"
		'
		'txtHost
		'
		Me.txtHost.Location = New System.Drawing.Point(0, 77)
		Me.txtHost.Name = "txtHost"
		Me.txtHost.Size = New System.Drawing.Size(216, 23)
		Me.txtHost.TabIndex = 7
		'
		'txtUsername
		'
		Me.txtUsername.Location = New System.Drawing.Point(0, 131)
		Me.txtUsername.Name = "txtUsername"
		Me.txtUsername.Size = New System.Drawing.Size(216, 23)
		Me.txtUsername.TabIndex = 5
		'
		'Label2
		'
		Me.Label2.Location = New System.Drawing.Point(0, 113)
		Me.Label2.Name = "Label2"
		Me.Label2.Size = New System.Drawing.Size(192, 16)
		Me.Label2.Text = "Web Username"
		'
		'txtPassword
		'
		Me.txtPassword.Location = New System.Drawing.Point(0, 185)
		Me.txtPassword.Name = "txtPassword"
		Me.txtPassword.PasswordChar = Global.Microsoft.VisualBasic.ChrW(42)
		Me.txtPassword.Size = New System.Drawing.Size(216, 23)
		Me.txtPassword.TabIndex = 3
		'
		'Label3
		'
		Me.Label3.Location = New System.Drawing.Point(0, 167)
		Me.Label3.Name = "Label3"
		Me.Label3.Size = New System.Drawing.Size(192, 16)
		Me.Label3.Text = "Web Password"
		'
		'btnTest
		'
		Me.btnTest.Location = New System.Drawing.Point(0, 238)
		Me.btnTest.Name = "btnTest"
		Me.btnTest.Size = New System.Drawing.Size(72, 24)
		Me.btnTest.TabIndex = 9
		Me.btnTest.Text = "Test"
		Me.btnTest.Visible = False
		'
		'btnSave
		'
		Me.btnSave.Location = New System.Drawing.Point(120, 235)
		Me.btnSave.Name = "btnSave"
		Me.btnSave.Size = New System.Drawing.Size(96, 24)
		Me.btnSave.TabIndex = 2
		Me.btnSave.Text = "Test && Save"
		'
		'btnCancel
		'
		Me.btnCancel.Location = New System.Drawing.Point(144, 265)
		Me.btnCancel.Name = "btnCancel"
		Me.btnCancel.Size = New System.Drawing.Size(72, 24)
		Me.btnCancel.TabIndex = 1
		Me.btnCancel.Text = "Cancel"
		'
		'Label4
		'
		Me.Label4.Location = New System.Drawing.Point(0, 0)
		Me.Label4.Name = "Label4"
		Me.Label4.Size = New System.Drawing.Size(216, 56)
		Me.Label4.Text = "Welcome to Fabrikam topShelf!                    Please enter the information fro" & _
		   "m your introduction email."
		'
		'LinkLabel1
		'
		Me.LinkLabel1.Location = New System.Drawing.Point(3, 292)
		Me.LinkLabel1.Name = "LinkLabel1"
		Me.LinkLabel1.Size = New System.Drawing.Size(213, 57)
		Me.LinkLabel1.TabIndex = 15
		Me.LinkLabel1.Text = "Please visit www.fabrikam.example for more information if you do not have an account " & _
		   "with Fabrikam"
		'
		'frmSetupHost
		'
		Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
		Me.ClientSize = New System.Drawing.Size(234, 349)
		Me.ControlBox = False
		Me.Controls.Add(Me.LinkLabel1)
		Me.Controls.Add(Me.Label4)
		Me.Controls.Add(Me.btnCancel)
		Me.Controls.Add(Me.btnSave)
		Me.Controls.Add(Me.txtPassword)
		Me.Controls.Add(Me.Label3)
		Me.Controls.Add(Me.txtUsername)
		Me.Controls.Add(Me.Label2)
		Me.Controls.Add(Me.btnTest)
		Me.Controls.Add(Me.txtHost)
		Me.Controls.Add(Me.Label1)
		Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.FixedDialog
		Me.KeyPreview = True
		Me.MinimizeBox = False
		Me.Name = "frmSetupHost"
		Me.Text = "topShelf Setup"
		Me.ResumeLayout(False)

	End Sub
End Class
