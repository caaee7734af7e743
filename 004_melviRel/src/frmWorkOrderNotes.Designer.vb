Partial Class frmWorkOrderNotes
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.
    'Do not modify it using the code editor.
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveClose As System.Windows.Forms.Button
    Friend WithEvents btnExit As System.Windows.Forms.Button
    Friend WithEvents menTop As melviRel.TopMenu = New melviRel.TopMenu(New melviRel.TopMenu.Buttons() {melviRel.TopMenu.Buttons.Close, melviRel.TopMenu.Buttons.Done})
    Friend WithEvents btnClose As System.Windows.Forms.Button
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.btnSaveClose = New System.Windows.Forms.Button
        Me.btnExit = New System.Windows.Forms.Button
        Me.btnClose = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'txtNotes
        '
        Me.txtNotes.AcceptsReturn = True
        Me.txtNotes.Location = New System.Drawing.Point(0, 0)
        Me.txtNotes.Multiline = True
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtNotes.Size = New System.Drawing.Size(234, 256)
        Me.txtNotes.TabIndex = 3
        Me.txtNotes.Text = "Notes Here."
        '
        'btnSaveClose
        '
        Me.btnSaveClose.Location = New System.Drawing.Point(136, 264)
        Me.btnSaveClose.Name = "btnSaveClose"
        Me.btnSaveClose.Size = New System.Drawing.Size(96, 24)
        Me.btnSaveClose.TabIndex = 2
        Me.btnSaveClose.Text = "Save and Close"
        '
        'btnExit
        '
        Me.btnExit.Location = New System.Drawing.Point(0, 264)
        Me.btnExit.Name = "btnExit"
        Me.btnExit.Size = New System.Drawing.Size(96, 24)
        Me.btnExit.TabIndex = 1
        Me.btnExit.Text = "Exit and Undo"
        '
        'btnClose
        '
        Me.btnClose.Location = New System.Drawing.Point(136, 264)
        Me.btnClose.Name = "btnClose"
        Me.btnClose.Size = New System.Drawing.Size(96, 24)
        Me.btnClose.TabIndex = 0
        Me.btnClose.Text = "Close"
        Me.btnClose.Visible = False
        '
        'frmWorkOrderNotes
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.btnClose)
        Me.Controls.Add(Me.btnExit)
        Me.Controls.Add(Me.btnSaveClose)
        Me.Controls.Add(Me.txtNotes)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWorkOrderNotes"
        Me.Text = "Work Order Notes"
        Me.ResumeLayout(False)

    End Sub

#End Region

End Class
