<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> Partial Class frmReasonCode
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblTitle = New System.Windows.Forms.Label
        Me.cmbReason = New System.Windows.Forms.ComboBox
        Me.lblReason = New System.Windows.Forms.Label
        Me.lblReasonNotes = New System.Windows.Forms.Label
        Me.txtReasonNotes = New System.Windows.Forms.TextBox
        Me.btnSave = New System.Windows.Forms.Button
        Me.lblError = New System.Windows.Forms.Label
        Me.btnCancel = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(3, 12)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(228, 20)
        Me.lblTitle.Text = "Please Select a Reason"
        Me.lblTitle.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cmbReason
        '
        Me.cmbReason.DisplayMember = "ReasonCode"
        Me.cmbReason.Location = New System.Drawing.Point(3, 69)
        Me.cmbReason.Name = "cmbReason"
        Me.cmbReason.Size = New System.Drawing.Size(228, 23)
        Me.cmbReason.TabIndex = 1
        Me.cmbReason.ValueMember = "ReasonCodeID"
        '
        'lblReason
        '
        Me.lblReason.Location = New System.Drawing.Point(3, 46)
        Me.lblReason.Name = "lblReason"
        Me.lblReason.Size = New System.Drawing.Size(100, 20)
        Me.lblReason.Text = "Reason"
        '
        'lblReasonNotes
        '
        Me.lblReasonNotes.Location = New System.Drawing.Point(3, 104)
        Me.lblReasonNotes.Name = "lblReasonNotes"
        Me.lblReasonNotes.Size = New System.Drawing.Size(100, 20)
        Me.lblReasonNotes.Text = "Reason Notes"
        '
        'txtReasonNotes
        '
        Me.txtReasonNotes.Location = New System.Drawing.Point(3, 127)
        Me.txtReasonNotes.Name = "txtReasonNotes"
        Me.txtReasonNotes.Size = New System.Drawing.Size(228, 23)
        Me.txtReasonNotes.TabIndex = 4
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(131, 156)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(72, 20)
        Me.btnSave.TabIndex = 5
        Me.btnSave.Text = "Save"
        '
        'lblError
        '
        Me.lblError.ForeColor = System.Drawing.Color.Red
        Me.lblError.Location = New System.Drawing.Point(3, 199)
        Me.lblError.Name = "lblError"
        Me.lblError.Size = New System.Drawing.Size(228, 60)
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(25, 156)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 20)
        Me.btnCancel.TabIndex = 9
        Me.btnCancel.Text = "Cancel"
        '
        'frmReasonCode
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.lblError)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.txtReasonNotes)
        Me.Controls.Add(Me.lblReasonNotes)
        Me.Controls.Add(Me.lblReason)
        Me.Controls.Add(Me.cmbReason)
        Me.Controls.Add(Me.lblTitle)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReasonCode"
        Me.Text = "Reason"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents cmbReason As System.Windows.Forms.ComboBox
    Friend WithEvents lblReason As System.Windows.Forms.Label
    Friend WithEvents lblReasonNotes As System.Windows.Forms.Label
    Friend WithEvents txtReasonNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents lblError As System.Windows.Forms.Label
    Friend WithEvents btnCancel As System.Windows.Forms.Button
End Class
