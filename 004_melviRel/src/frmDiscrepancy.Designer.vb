Option Explicit On 


Partial Class frmDiscrepancy
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblDocumentNumber As System.Windows.Forms.Label
    Friend WithEvents cmbPart0 As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtQTY0 As System.Windows.Forms.TextBox
    Friend WithEvents cmbReason0 As System.Windows.Forms.SmartComboBox
    Friend WithEvents cmbReason1 As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtQTY1 As System.Windows.Forms.TextBox
    Friend WithEvents cmbPart1 As System.Windows.Forms.SmartComboBox
    Friend WithEvents cmbReason2 As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtQTY2 As System.Windows.Forms.TextBox
    Friend WithEvents cmbPart2 As System.Windows.Forms.SmartComboBox
    Friend WithEvents cmbReason3 As System.Windows.Forms.SmartComboBox
    Friend WithEvents txtQTY3 As System.Windows.Forms.TextBox
    Friend WithEvents cmbPart3 As System.Windows.Forms.SmartComboBox
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblDocumentNumber = New System.Windows.Forms.Label()
        Me.cmbPart0 = New System.Windows.Forms.SmartComboBox()
        Me.txtQTY0 = New System.Windows.Forms.TextBox()
        Me.cmbReason0 = New System.Windows.Forms.SmartComboBox()
        Me.cmbReason1 = New System.Windows.Forms.SmartComboBox()
        Me.txtQTY1 = New System.Windows.Forms.TextBox()
        Me.cmbPart1 = New System.Windows.Forms.SmartComboBox()
        Me.cmbReason2 = New System.Windows.Forms.SmartComboBox()
        Me.txtQTY2 = New System.Windows.Forms.TextBox()
        Me.cmbPart2 = New System.Windows.Forms.SmartComboBox()
        Me.cmbReason3 = New System.Windows.Forms.SmartComboBox()
        Me.txtQTY3 = New System.Windows.Forms.TextBox()
        Me.cmbPart3 = New System.Windows.Forms.SmartComboBox()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.Text = "PN / Reason"
        '
        'lblDocumentNumber
        '
        Me.lblDocumentNumber.Location = New System.Drawing.Point(168, 16)
        Me.lblDocumentNumber.Name = "lblDocumentNumber"
        Me.lblDocumentNumber.Size = New System.Drawing.Size(56, 16)
        Me.lblDocumentNumber.Text = "QTY"
        '
        'cmbPart0
        '
        Me.cmbPart0.isValid = True
        Me.cmbPart0.Location = New System.Drawing.Point(8, 40)
        Me.cmbPart0.Name = "cmbPart0"
        Me.cmbPart0.Size = New System.Drawing.Size(104, 23)
        Me.cmbPart0.TabIndex = 11
        Me.cmbPart0.UseXrefs = False
        '
        'txtQTY0
        '
        Me.txtQTY0.Location = New System.Drawing.Point(168, 40)
        Me.txtQTY0.Name = "txtQTY0"
        Me.txtQTY0.Size = New System.Drawing.Size(48, 23)
        Me.txtQTY0.TabIndex = 10
        '
        'cmbReason0
        '
        Me.cmbReason0.isValid = True
        Me.cmbReason0.Location = New System.Drawing.Point(8, 64)
        Me.cmbReason0.Name = "cmbReason0"
        Me.cmbReason0.Size = New System.Drawing.Size(208, 23)
        Me.cmbReason0.TabIndex = 9
        Me.cmbReason0.UseXrefs = False
        '
        'cmbReason1
        '
        Me.cmbReason1.isValid = True
        Me.cmbReason1.Location = New System.Drawing.Point(8, 120)
        Me.cmbReason1.Name = "cmbReason1"
        Me.cmbReason1.Size = New System.Drawing.Size(208, 23)
        Me.cmbReason1.TabIndex = 6
        Me.cmbReason1.UseXrefs = False
        '
        'txtQTY1
        '
        Me.txtQTY1.Location = New System.Drawing.Point(168, 96)
        Me.txtQTY1.Name = "txtQTY1"
        Me.txtQTY1.Size = New System.Drawing.Size(48, 23)
        Me.txtQTY1.TabIndex = 7
        '
        'cmbPart1
        '
        Me.cmbPart1.isValid = True
        Me.cmbPart1.Location = New System.Drawing.Point(8, 96)
        Me.cmbPart1.Name = "cmbPart1"
        Me.cmbPart1.Size = New System.Drawing.Size(104, 23)
        Me.cmbPart1.TabIndex = 8
        Me.cmbPart1.UseXrefs = False
        '
        'cmbReason2
        '
        Me.cmbReason2.isValid = True
        Me.cmbReason2.Location = New System.Drawing.Point(8, 176)
        Me.cmbReason2.Name = "cmbReason2"
        Me.cmbReason2.Size = New System.Drawing.Size(208, 23)
        Me.cmbReason2.TabIndex = 3
        Me.cmbReason2.UseXrefs = False
        '
        'txtQTY2
        '
        Me.txtQTY2.Location = New System.Drawing.Point(168, 152)
        Me.txtQTY2.Name = "txtQTY2"
        Me.txtQTY2.Size = New System.Drawing.Size(48, 23)
        Me.txtQTY2.TabIndex = 4
        '
        'cmbPart2
        '
        Me.cmbPart2.isValid = True
        Me.cmbPart2.Location = New System.Drawing.Point(8, 152)
        Me.cmbPart2.Name = "cmbPart2"
        Me.cmbPart2.Size = New System.Drawing.Size(104, 23)
        Me.cmbPart2.TabIndex = 5
        Me.cmbPart2.UseXrefs = False
        '
        'cmbReason3
        '
        Me.cmbReason3.isValid = True
        Me.cmbReason3.Location = New System.Drawing.Point(8, 232)
        Me.cmbReason3.Name = "cmbReason3"
        Me.cmbReason3.Size = New System.Drawing.Size(208, 23)
        Me.cmbReason3.TabIndex = 0
        Me.cmbReason3.UseXrefs = False
        '
        'txtQTY3
        '
        Me.txtQTY3.Location = New System.Drawing.Point(168, 208)
        Me.txtQTY3.Name = "txtQTY3"
        Me.txtQTY3.Size = New System.Drawing.Size(48, 23)
        Me.txtQTY3.TabIndex = 1
        '
        'cmbPart3
        '
        Me.cmbPart3.isValid = True
        Me.cmbPart3.Location = New System.Drawing.Point(8, 208)
        Me.cmbPart3.Name = "cmbPart3"
        Me.cmbPart3.Size = New System.Drawing.Size(104, 23)
        Me.cmbPart3.TabIndex = 2
        Me.cmbPart3.UseXrefs = False
        '
        'frmDiscrepancy
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.cmbReason3)
        Me.Controls.Add(Me.txtQTY3)
        Me.Controls.Add(Me.cmbPart3)
        Me.Controls.Add(Me.cmbReason2)
        Me.Controls.Add(Me.txtQTY2)
        Me.Controls.Add(Me.cmbPart2)
        Me.Controls.Add(Me.cmbReason1)
        Me.Controls.Add(Me.txtQTY1)
        Me.Controls.Add(Me.cmbPart1)
        Me.Controls.Add(Me.cmbReason0)
        Me.Controls.Add(Me.txtQTY0)
        Me.Controls.Add(Me.cmbPart0)
        Me.Controls.Add(Me.lblDocumentNumber)
        Me.Controls.Add(Me.Label1)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmDiscrepancy"
        Me.Text = "Discrepancy"
        Me.ResumeLayout(False)

    End Sub

End Class
