<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUpdate
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub
    Friend WithEvents CancelButton As System.Windows.Forms.Button
    Private WithEvents pbFileProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents pbTotalProgress As System.Windows.Forms.ProgressBar
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Private lblStatus As System.Windows.Forms.Label

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    Private Sub InitializeComponent()
        Me.pbFileProgress = New System.Windows.Forms.ProgressBar
        Me.lblStatus = New System.Windows.Forms.Label
        Me.pbTotalProgress = New System.Windows.Forms.ProgressBar
        Me.Label1 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.CancelButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'pbFileProgress
        '
        Me.pbFileProgress.Location = New System.Drawing.Point(16, 55)
        Me.pbFileProgress.Name = "pbFileProgress"
        Me.pbFileProgress.Size = New System.Drawing.Size(184, 20)
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(16, 101)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(184, 20)
        '
        'pbTotalProgress
        '
        Me.pbTotalProgress.Location = New System.Drawing.Point(17, 16)
        Me.pbTotalProgress.Name = "pbTotalProgress"
        Me.pbTotalProgress.Size = New System.Drawing.Size(184, 20)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(16, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(128, 16)
        Me.Label1.Text = "Total Progress"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.Label2.Location = New System.Drawing.Point(16, 38)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(128, 16)
        Me.Label2.Text = "File Progress"
        '
        'CancelButton
        '
        Me.CancelButton.Location = New System.Drawing.Point(49, 79)
        Me.CancelButton.Name = "CancelButton"
        Me.CancelButton.Size = New System.Drawing.Size(108, 20)
        Me.CancelButton.TabIndex = 5
        Me.CancelButton.Text = "Cancel"
        '
        'frmUpdate
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(218, 135)
        Me.ControlBox = False
        Me.Controls.Add(Me.CancelButton)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pbTotalProgress)
        Me.Controls.Add(Me.lblStatus)
        Me.Controls.Add(Me.pbFileProgress)
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmUpdate"
        Me.Text = "Application Updater"
        Me.ResumeLayout(False)

    End Sub
#End Region

End Class
