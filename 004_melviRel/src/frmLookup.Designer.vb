Partial Public Class frmLookup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents cmbLookupType As System.Windows.Forms.ComboBox
    Friend WithEvents cmdAttributeViewer As System.Windows.Forms.Button
    Friend WithEvents lblPrompt1 As System.Windows.Forms.Label
    Friend WithEvents txtInput1 As System.Windows.Forms.TextBox
    Friend WithEvents txtInput2 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt2 As System.Windows.Forms.Label
    Friend WithEvents txtInput3 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt3 As System.Windows.Forms.Label
    Friend WithEvents txtInput4 As System.Windows.Forms.TextBox
    Friend WithEvents lblPrompt4 As System.Windows.Forms.Label
    Friend WithEvents btnLookup As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.cmbLookupType = New System.Windows.Forms.ComboBox
        Me.lblPrompt1 = New System.Windows.Forms.Label
        Me.txtInput1 = New System.Windows.Forms.TextBox
        Me.txtInput2 = New System.Windows.Forms.TextBox
        Me.lblPrompt2 = New System.Windows.Forms.Label
        Me.txtInput3 = New System.Windows.Forms.TextBox
        Me.lblPrompt3 = New System.Windows.Forms.Label
        Me.txtInput4 = New System.Windows.Forms.TextBox
        Me.lblPrompt4 = New System.Windows.Forms.Label
        Me.btnLookup = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.cmdAttributeViewer = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'cmbLookupType
        '
        Me.cmbLookupType.Location = New System.Drawing.Point(0, 0)
        Me.cmbLookupType.Name = "cmbLookupType"
        Me.cmbLookupType.Size = New System.Drawing.Size(224, 23)
        Me.cmbLookupType.TabIndex = 10
        '
        'lblPrompt1
        '
        Me.lblPrompt1.Location = New System.Drawing.Point(0, 24)
        Me.lblPrompt1.Name = "lblPrompt1"
        Me.lblPrompt1.Size = New System.Drawing.Size(216, 16)
        Me.lblPrompt1.Text = "Label1"
        '
        'txtInput1
        '
        Me.txtInput1.Location = New System.Drawing.Point(0, 40)
        Me.txtInput1.MaxLength = 50
        Me.txtInput1.Name = "txtInput1"
        Me.txtInput1.Size = New System.Drawing.Size(224, 23)
        Me.txtInput1.TabIndex = 8
        '
        'txtInput2
        '
        Me.txtInput2.Location = New System.Drawing.Point(0, 88)
        Me.txtInput2.MaxLength = 50
        Me.txtInput2.Name = "txtInput2"
        Me.txtInput2.Size = New System.Drawing.Size(224, 23)
        Me.txtInput2.TabIndex = 6
        '
        'lblPrompt2
        '
        Me.lblPrompt2.Location = New System.Drawing.Point(0, 72)
        Me.lblPrompt2.Name = "lblPrompt2"
        Me.lblPrompt2.Size = New System.Drawing.Size(216, 16)
        Me.lblPrompt2.Text = "Label2"
        '
        'txtInput3
        '
        Me.txtInput3.Location = New System.Drawing.Point(0, 136)
        Me.txtInput3.MaxLength = 50
        Me.txtInput3.Name = "txtInput3"
        Me.txtInput3.Size = New System.Drawing.Size(224, 23)
        Me.txtInput3.TabIndex = 4
        '
        'lblPrompt3
        '
        Me.lblPrompt3.Location = New System.Drawing.Point(0, 120)
        Me.lblPrompt3.Name = "lblPrompt3"
        Me.lblPrompt3.Size = New System.Drawing.Size(216, 16)
        Me.lblPrompt3.Text = "Label3"
        '
        'txtInput4
        '
        Me.txtInput4.Location = New System.Drawing.Point(0, 184)
        Me.txtInput4.MaxLength = 50
        Me.txtInput4.Name = "txtInput4"
        Me.txtInput4.Size = New System.Drawing.Size(224, 23)
        Me.txtInput4.TabIndex = 2
        '
        'lblPrompt4
        '
        Me.lblPrompt4.Location = New System.Drawing.Point(0, 168)
        Me.lblPrompt4.Name = "lblPrompt4"
        Me.lblPrompt4.Size = New System.Drawing.Size(216, 16)
        Me.lblPrompt4.Text = "Label4"
        '
        'btnLookup
        '
        Me.btnLookup.Location = New System.Drawing.Point(144, 240)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(80, 24)
        Me.btnLookup.TabIndex = 1
        Me.btnLookup.Text = "Lookup"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(0, 208)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(224, 32)
        '
        'cmdAttributeViewer
        '
        Me.cmdAttributeViewer.Location = New System.Drawing.Point(4, 240)
        Me.cmdAttributeViewer.Name = "cmdAttributeViewer"
        Me.cmdAttributeViewer.Size = New System.Drawing.Size(134, 24)
        Me.cmdAttributeViewer.TabIndex = 11
        Me.cmdAttributeViewer.Text = "Attribute Viewer"
        '
        'frmLookup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.cmdAttributeViewer)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.txtInput4)
        Me.Controls.Add(Me.lblPrompt4)
        Me.Controls.Add(Me.txtInput3)
        Me.Controls.Add(Me.lblPrompt3)
        Me.Controls.Add(Me.txtInput2)
        Me.Controls.Add(Me.lblPrompt2)
        Me.Controls.Add(Me.txtInput1)
        Me.Controls.Add(Me.lblPrompt1)
        Me.Controls.Add(Me.cmbLookupType)
        Me.KeyPreview = True
        Me.Name = "frmLookup"
        Me.Text = "Lookup"
        Me.ResumeLayout(False)

    End Sub

End Class
