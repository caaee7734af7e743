<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmNotFoundReview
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
    'It can be modified using the Windows Form Designer.  Do not modify it
    'using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblProgress = New System.Windows.Forms.Label
        Me.pnlBin = New System.Windows.Forms.Panel
        Me.txtScan = New System.Windows.Forms.TextBox
        Me.lblBin2 = New System.Windows.Forms.Label
        Me.lblBin1 = New System.Windows.Forms.Label
        Me.Panel1 = New System.Windows.Forms.Panel
        Me.pnlPart = New System.Windows.Forms.Panel
        Me.btnNo = New System.Windows.Forms.Button
        Me.btnYes = New System.Windows.Forms.Button
        Me.lblPart2 = New System.Windows.Forms.Label
        Me.lblPart1 = New System.Windows.Forms.Label
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblDescription = New System.Windows.Forms.Label
        Me.pnlBin.SuspendLayout()
        Me.pnlPart.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblProgress
        '
        Me.lblProgress.Location = New System.Drawing.Point(3, 277)
        Me.lblProgress.Name = "lblProgress"
        Me.lblProgress.Size = New System.Drawing.Size(235, 18)
        Me.lblProgress.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'pnlBin
        '
        Me.pnlBin.Controls.Add(Me.txtScan)
        Me.pnlBin.Controls.Add(Me.lblBin2)
        Me.pnlBin.Controls.Add(Me.lblBin1)
        Me.pnlBin.Controls.Add(Me.Panel1)
        Me.pnlBin.Location = New System.Drawing.Point(18, 3)
        Me.pnlBin.Name = "pnlBin"
        Me.pnlBin.Size = New System.Drawing.Size(203, 83)
        '
        'txtScan
        '
        Me.txtScan.Location = New System.Drawing.Point(6, 54)
        Me.txtScan.Name = "txtScan"
        Me.txtScan.Size = New System.Drawing.Size(191, 23)
        Me.txtScan.TabIndex = 5
        '
        'lblBin2
        '
        Me.lblBin2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblBin2.Location = New System.Drawing.Point(3, 21)
        Me.lblBin2.Name = "lblBin2"
        Me.lblBin2.Size = New System.Drawing.Size(197, 20)
        '
        'lblBin1
        '
        Me.lblBin1.Location = New System.Drawing.Point(3, 3)
        Me.lblBin1.Name = "lblBin1"
        Me.lblBin1.Size = New System.Drawing.Size(194, 20)
        Me.lblBin1.Text = "Go to and scan bin:"
        '
        'Panel1
        '
        Me.Panel1.Location = New System.Drawing.Point(0, 89)
        Me.Panel1.Name = "Panel1"
        Me.Panel1.Size = New System.Drawing.Size(203, 83)
        '
        'pnlPart
        '
        Me.pnlPart.Controls.Add(Me.lblDescription)
        Me.pnlPart.Controls.Add(Me.btnNo)
        Me.pnlPart.Controls.Add(Me.btnYes)
        Me.pnlPart.Controls.Add(Me.lblPart2)
        Me.pnlPart.Controls.Add(Me.lblPart1)
        Me.pnlPart.Location = New System.Drawing.Point(18, 93)
        Me.pnlPart.Name = "pnlPart"
        Me.pnlPart.Size = New System.Drawing.Size(203, 149)
        '
        'btnNo
        '
        Me.btnNo.Location = New System.Drawing.Point(110, 105)
        Me.btnNo.Name = "btnNo"
        Me.btnNo.Size = New System.Drawing.Size(90, 39)
        Me.btnNo.TabIndex = 10
        Me.btnNo.Text = "No"
        '
        'btnYes
        '
        Me.btnYes.Location = New System.Drawing.Point(5, 105)
        Me.btnYes.Name = "btnYes"
        Me.btnYes.Size = New System.Drawing.Size(90, 39)
        Me.btnYes.TabIndex = 9
        Me.btnYes.Text = "Yes"
        '
        'lblPart2
        '
        Me.lblPart2.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblPart2.Location = New System.Drawing.Point(3, 21)
        Me.lblPart2.Name = "lblPart2"
        Me.lblPart2.Size = New System.Drawing.Size(197, 22)
        '
        'lblPart1
        '
        Me.lblPart1.Location = New System.Drawing.Point(3, 3)
        Me.lblPart1.Name = "lblPart1"
        Me.lblPart1.Size = New System.Drawing.Size(194, 20)
        Me.lblPart1.Text = "Is there any stock of part:"
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblMessage.Location = New System.Drawing.Point(3, 245)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 50)
        '
        'lblDescription
        '
        Me.lblDescription.Font = New System.Drawing.Font("Tahoma", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lblDescription.Location = New System.Drawing.Point(3, 51)
        Me.lblDescription.Name = "lblDescription"
        Me.lblDescription.Size = New System.Drawing.Size(197, 51)
        '
        'frmNotFoundReview
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.pnlPart)
        Me.Controls.Add(Me.pnlBin)
        Me.Controls.Add(Me.lblProgress)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmNotFoundReview"
        Me.Text = "Not Found Review"
        Me.pnlBin.ResumeLayout(False)
        Me.pnlPart.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblProgress As System.Windows.Forms.Label
    Friend WithEvents pnlBin As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents lblBin2 As System.Windows.Forms.Label
    Friend WithEvents lblBin1 As System.Windows.Forms.Label
    Friend WithEvents pnlPart As System.Windows.Forms.Panel
    Friend WithEvents btnNo As System.Windows.Forms.Button
    Friend WithEvents btnYes As System.Windows.Forms.Button
    Friend WithEvents lblPart2 As System.Windows.Forms.Label
    Friend WithEvents lblPart1 As System.Windows.Forms.Label
    Friend WithEvents txtScan As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblDescription As System.Windows.Forms.Label
End Class
