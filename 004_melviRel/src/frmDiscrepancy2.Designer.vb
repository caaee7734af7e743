Partial Class frmDiscrepancy2
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents VScrollBar1 As System.Windows.Forms.VScrollBar
    Friend WithEvents lblDocument As System.Windows.Forms.Label
    Friend WithEvents btnAddPart As System.Windows.Forms.Button
    Friend WithEvents cmbPart As System.Windows.Forms.ComboBox
    Friend WithEvents pnlRows As System.Windows.Forms.Panel
    Friend WithEvents lblDocumentNumber As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.pnlRows = New System.Windows.Forms.Panel
        Me.VScrollBar1 = New System.Windows.Forms.VScrollBar
        Me.lblDocument = New System.Windows.Forms.Label
        Me.btnAddPart = New System.Windows.Forms.Button
        Me.cmbPart = New System.Windows.Forms.ComboBox
        Me.lblDocumentNumber = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'pnlRows
        '
        Me.pnlRows.Location = New System.Drawing.Point(0, 32)
        Me.pnlRows.Name = "pnlRows"
        Me.pnlRows.Size = New System.Drawing.Size(218, 232)
        '
        'VScrollBar1
        '
        Me.VScrollBar1.Location = New System.Drawing.Point(218, 32)
        Me.VScrollBar1.Maximum = 91
        Me.VScrollBar1.Name = "VScrollBar1"
        Me.VScrollBar1.Size = New System.Drawing.Size(13, 232)
        Me.VScrollBar1.TabIndex = 5
        Me.VScrollBar1.Visible = False
        '
        'lblDocument
        '
        Me.lblDocument.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblDocument.Location = New System.Drawing.Point(0, 0)
        Me.lblDocument.Name = "lblDocument"
        Me.lblDocument.Size = New System.Drawing.Size(216, 16)
        Me.lblDocument.Text = "Label1"
        '
        'btnAddPart
        '
        Me.btnAddPart.Location = New System.Drawing.Point(159, 264)
        Me.btnAddPart.Name = "btnAddPart"
        Me.btnAddPart.Size = New System.Drawing.Size(72, 20)
        Me.btnAddPart.TabIndex = 6
        Me.btnAddPart.Text = "Add Part"
        '
        'cmbPart
        '
        Me.cmbPart.Font = New System.Drawing.Font("Tahoma", 7.0!, System.Drawing.FontStyle.Regular)
        Me.cmbPart.Location = New System.Drawing.Point(0, 264)
        Me.cmbPart.Name = "cmbPart"
        Me.cmbPart.Size = New System.Drawing.Size(160, 18)
        Me.cmbPart.TabIndex = 2
        '
        'lblDocumentNumber
        '
        Me.lblDocumentNumber.Location = New System.Drawing.Point(168, 16)
        Me.lblDocumentNumber.Name = "lblDocumentNumber"
        Me.lblDocumentNumber.Size = New System.Drawing.Size(48, 16)
        Me.lblDocumentNumber.Text = "QTY"
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(0, 16)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(88, 16)
        Me.Label1.Text = "Part / Reason"
        '
        'frmDiscrepancy2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblDocumentNumber)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cmbPart)
        Me.Controls.Add(Me.lblDocument)
        Me.Controls.Add(Me.pnlRows)
        Me.Controls.Add(Me.VScrollBar1)
        Me.Controls.Add(Me.btnAddPart)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmDiscrepancy2"
        Me.Text = "Discrepancy"
        Me.ResumeLayout(False)

    End Sub
End Class
