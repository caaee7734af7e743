<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPrinterSettings
    Inherits System.Windows.Forms.Form

    '\Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents OkButton As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents CBPrinters As System.Windows.Forms.ComboBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TestButton As System.Windows.Forms.Button
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Friend WithEvents txtIP As System.Windows.Forms.TextBox
    '\NOTE: The following procedure is required by the Windows Form Designer
    '\It can be modified using the Windows Form Designer.  
    '\Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtIP = New System.Windows.Forms.TextBox
        Me.OkButton = New System.Windows.Forms.Button
        Me.CancelButton = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.CBPrinters = New System.Windows.Forms.ComboBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.TestButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 86)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(123, 16)
        Me.Label1.Text = "Printer IP and Port"
        '
        'txtIP
        '
        Me.txtIP.Location = New System.Drawing.Point(4, 105)
        Me.txtIP.Name = "txtIP"
        Me.txtIP.Size = New System.Drawing.Size(227, 23)
        Me.txtIP.TabIndex = 4
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(11, 224)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(80, 40)
        Me.OkButton.TabIndex = 3
        Me.OkButton.Text = "Ok"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(144, 224)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(80, 40)
        Me.CancelButton.TabIndex = 2
        Me.CancelButton.Text = "Cancel"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(4, 4)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(227, 36)
        Me.Label2.Text = "Select a Printer or Enter Printer IP and Port Below"
        '
        'CBPrinters
        '
        Me.CBPrinters.Location = New System.Drawing.Point(3, 43)
        Me.CBPrinters.Name = "CBPrinters"
        Me.CBPrinters.Size = New System.Drawing.Size(228, 23)
        Me.CBPrinters.TabIndex = 7
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 8.0!, System.Drawing.FontStyle.Regular)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ControlDark
        Me.Label3.Location = New System.Drawing.Point(123, 86)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(110, 16)
        Me.Label3.Text = "ex. 203.0.113.63:9100"
        '
        'TestButton
        '
        Me.TestButton.Location = New System.Drawing.Point(11, 160)
        Me.TestButton.Name = "TestButton"
        Me.TestButton.Size = New System.Drawing.Size(213, 40)
        Me.TestButton.TabIndex = 9
        Me.TestButton.Text = "Validate and Print Test Label"
        '
        'frmPrinterSettings
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.TestButton)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.CBPrinters)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.txtIP)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.Name = "frmPrinterSettings"
        Me.Text = "Settings"
        Me.ResumeLayout(False)

    End Sub

End Class
