Partial Class Test
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents Button1 As System.Windows.Forms.Button
    Friend WithEvents Button2 As System.Windows.Forms.Button
    Friend WithEvents ComboBox1 As System.Windows.Forms.ComboBox
    Friend WithEvents lblGet As System.Windows.Forms.Label
    Friend WithEvents lblAll As System.Windows.Forms.Label
    Friend WithEvents NumericUpDown1 As System.Windows.Forms.NumericUpDown
    Friend WithEvents btnClear As System.Windows.Forms.Button
    Friend WithEvents btnSignTest As System.Windows.Forms.Button
    Friend WithEvents btnSplash As System.Windows.Forms.Button
    Friend WithEvents Button3 As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Button1 = New System.Windows.Forms.Button()
        Me.Button2 = New System.Windows.Forms.Button()
        Me.ComboBox1 = New System.Windows.Forms.ComboBox()
        Me.lblGet = New System.Windows.Forms.Label()
        Me.lblAll = New System.Windows.Forms.Label()
        Me.NumericUpDown1 = New System.Windows.Forms.NumericUpDown()
        Me.btnClear = New System.Windows.Forms.Button()
        Me.btnSignTest = New System.Windows.Forms.Button()
        Me.btnSplash = New System.Windows.Forms.Button()
        Me.Button3 = New System.Windows.Forms.Button()
        '
        'Button1
        '
        Me.Button1.Size = New System.Drawing.Size(64, 24)
        Me.Button1.Text = "Fast"
        '
        'Button2
        '
        Me.Button2.Location = New System.Drawing.Point(160, 0)
        Me.Button2.Size = New System.Drawing.Size(72, 24)
        Me.Button2.Text = "Slow"
        '
        'ComboBox1
        '
        Me.ComboBox1.Location = New System.Drawing.Point(16, 160)
        Me.ComboBox1.Size = New System.Drawing.Size(176, 22)
        '
        'lblGet
        '
        Me.lblGet.Location = New System.Drawing.Point(16, 192)
        Me.lblGet.Size = New System.Drawing.Size(152, 20)
        Me.lblGet.Text = "Label1"
        '
        'lblAll
        '
        Me.lblAll.Location = New System.Drawing.Point(16, 216)
        Me.lblAll.Size = New System.Drawing.Size(152, 20)
        Me.lblAll.Text = "Label2"
        '
        'NumericUpDown1
        '
        Me.NumericUpDown1.Increment = New Decimal(New Integer() {100, 0, 0, 0})
        Me.NumericUpDown1.Location = New System.Drawing.Point(64, 0)
        Me.NumericUpDown1.Maximum = New Decimal(New Integer() {50000, 0, 0, 0})
        Me.NumericUpDown1.Minimum = New Decimal(New Integer() {10, 0, 0, 0})
        Me.NumericUpDown1.Size = New System.Drawing.Size(88, 20)
        Me.NumericUpDown1.Value = New Decimal(New Integer() {100, 0, 0, 0})
        '
        'btnClear
        '
        Me.btnClear.Location = New System.Drawing.Point(160, 240)
        Me.btnClear.Size = New System.Drawing.Size(72, 24)
        Me.btnClear.Text = "Clear"
        '
        'btnSignTest
        '
        Me.btnSignTest.Location = New System.Drawing.Point(88, 240)
        Me.btnSignTest.Text = "Sign Test"
        '
        'btnSplash
        '
        Me.btnSplash.Location = New System.Drawing.Point(80, 32)
        Me.btnSplash.Text = "Splash"
        '
        'Button3
        '
        Me.Button3.Location = New System.Drawing.Point(8, 48)
        Me.Button3.Text = "Readd"
        '
        'Test
        '
        Me.BackColor = System.Drawing.Color.White
        Me.ClientSize = New System.Drawing.Size(234, 272)
        Me.Controls.Add(Me.Button3)
        Me.Controls.Add(Me.btnSplash)
        Me.Controls.Add(Me.btnSignTest)
        Me.Controls.Add(Me.btnClear)
        Me.Controls.Add(Me.NumericUpDown1)
        Me.Controls.Add(Me.lblAll)
        Me.Controls.Add(Me.lblGet)
        Me.Controls.Add(Me.ComboBox1)
        Me.Controls.Add(Me.Button2)
        Me.Controls.Add(Me.Button1)
        Me.Text = "Test"

    End Sub

End Class
