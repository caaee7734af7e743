<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDeviceUpdate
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
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.cbDownloads = New System.Windows.Forms.ComboBox
        Me.Label1 = New System.Windows.Forms.Label
        Me.btnDownload = New System.Windows.Forms.Button
        Me.Label2 = New System.Windows.Forms.Label
        Me.lblVersion = New System.Windows.Forms.Label
        Me.lblVersionMsg = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'cbDownloads
        '
        Me.cbDownloads.Location = New System.Drawing.Point(4, 27)
        Me.cbDownloads.Name = "cbDownloads"
        Me.cbDownloads.Size = New System.Drawing.Size(227, 23)
        Me.cbDownloads.TabIndex = 0
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(156, 20)
        Me.Label1.Text = "Device Update Versions"
        '
        'btnDownload
        '
        Me.btnDownload.Location = New System.Drawing.Point(11, 77)
        Me.btnDownload.Name = "btnDownload"
        Me.btnDownload.Size = New System.Drawing.Size(211, 37)
        Me.btnDownload.TabIndex = 2
        Me.btnDownload.Text = "Download Update"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(11, 139)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Current Version"
        '
        'lblVersion
        '
        Me.lblVersion.Location = New System.Drawing.Point(11, 163)
        Me.lblVersion.Name = "lblVersion"
        Me.lblVersion.Size = New System.Drawing.Size(211, 20)
        '
        'lblVersionMsg
        '
        Me.lblVersionMsg.Location = New System.Drawing.Point(11, 209)
        Me.lblVersionMsg.Name = "lblVersionMsg"
        Me.lblVersionMsg.Size = New System.Drawing.Size(211, 70)
        '
        'frmDeviceUpdate
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.lblVersionMsg)
        Me.Controls.Add(Me.lblVersion)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.btnDownload)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.cbDownloads)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDeviceUpdate"
        Me.Text = "Device Update"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cbDownloads As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents btnDownload As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents lblVersion As System.Windows.Forms.Label
    Friend WithEvents lblVersionMsg As System.Windows.Forms.Label
End Class
