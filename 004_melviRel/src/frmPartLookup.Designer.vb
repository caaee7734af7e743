Partial Class frmPartLookup
    Inherits System.Windows.Forms.Form

    Friend WithEvents txtRef As System.Windows.Forms.TextBox

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents lblRef As System.Windows.Forms.Label
    Friend WithEvents txtPartName As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnOK As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents btnLookup As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtRef = New System.Windows.Forms.TextBox
        Me.btnLookup = New System.Windows.Forms.Button
        Me.lblRef = New System.Windows.Forms.Label
        Me.txtPartName = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnOK = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'txtRef
        '
        Me.txtRef.Location = New System.Drawing.Point(32, 8)
        Me.txtRef.Name = "txtRef"
        Me.txtRef.Size = New System.Drawing.Size(128, 23)
        Me.txtRef.TabIndex = 7
        '
        'btnLookup
        '
        Me.btnLookup.Location = New System.Drawing.Point(160, 8)
        Me.btnLookup.Name = "btnLookup"
        Me.btnLookup.Size = New System.Drawing.Size(64, 24)
        Me.btnLookup.TabIndex = 6
        Me.btnLookup.Text = "Lookup"
        '
        'lblRef
        '
        Me.lblRef.Location = New System.Drawing.Point(0, 8)
        Me.lblRef.Name = "lblRef"
        Me.lblRef.Size = New System.Drawing.Size(32, 16)
        Me.lblRef.Text = "Ref"
        '
        'txtPartName
        '
        Me.txtPartName.Location = New System.Drawing.Point(40, 40)
        Me.txtPartName.Name = "txtPartName"
        Me.txtPartName.Size = New System.Drawing.Size(160, 20)
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(0, 40)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 20)
        Me.Label2.Text = "Part:"
        '
        'btnOK
        '
        Me.btnOK.Location = New System.Drawing.Point(16, 72)
        Me.btnOK.Name = "btnOK"
        Me.btnOK.Size = New System.Drawing.Size(88, 32)
        Me.btnOK.TabIndex = 2
        Me.btnOK.Text = "OK"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(104, 72)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(80, 32)
        Me.btnCancel.TabIndex = 1
        Me.btnCancel.Text = "Cancel"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(8, 104)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(224, 32)
        '
        'frmPartLookup
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 151)
        Me.ControlBox = False
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOK)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtPartName)
        Me.Controls.Add(Me.lblRef)
        Me.Controls.Add(Me.btnLookup)
        Me.Controls.Add(Me.txtRef)
        Me.KeyPreview = True
        Me.Name = "frmPartLookup"
        Me.Text = "Part Lookup"
        Me.ResumeLayout(False)

    End Sub

End Class
