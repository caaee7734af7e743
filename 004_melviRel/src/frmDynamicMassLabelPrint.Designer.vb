<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmDynamicMassLabelPrint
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.prgLabelsPrint = New System.Windows.Forms.ProgressBar()
        Me.lblErrorSuccess = New System.Windows.Forms.Label()
        Me.btnPrint = New System.Windows.Forms.Button()
        Me.lblPrintMessage = New System.Windows.Forms.Label()
        Me.txtCustom1 = New System.Windows.Forms.TextBox()
        Me.txtCustom2 = New System.Windows.Forms.TextBox()
        Me.lblCustom2 = New System.Windows.Forms.Label()
        Me.lblCustom1 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        '
        'prgLabelsPrint
        '
        Me.prgLabelsPrint.Location = New System.Drawing.Point(14, 14)
        Me.prgLabelsPrint.Name = "prgLabelsPrint"
        Me.prgLabelsPrint.Size = New System.Drawing.Size(205, 20)
        Me.prgLabelsPrint.Visible = False
        '
        'lblErrorSuccess
        '
        Me.lblErrorSuccess.Location = New System.Drawing.Point(14, 264)
        Me.lblErrorSuccess.Name = "lblErrorSuccess"
        Me.lblErrorSuccess.Size = New System.Drawing.Size(205, 20)
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(75, 227)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(72, 20)
        Me.btnPrint.TabIndex = 2
        Me.btnPrint.Text = "Print"
        '
        'lblPrintMessage
        '
        Me.lblPrintMessage.Location = New System.Drawing.Point(14, 47)
        Me.lblPrintMessage.Name = "lblPrintMessage"
        Me.lblPrintMessage.Size = New System.Drawing.Size(205, 61)
        '
        'txtCustom1
        '
        Me.txtCustom1.Location = New System.Drawing.Point(14, 146)
        Me.txtCustom1.Name = "txtCustom1"
        Me.txtCustom1.Size = New System.Drawing.Size(205, 23)
        Me.txtCustom1.TabIndex = 4
        Me.txtCustom1.Visible = False
        '
        'txtCustom2
        '
        Me.txtCustom2.Location = New System.Drawing.Point(14, 198)
        Me.txtCustom2.Name = "txtCustom2"
        Me.txtCustom2.Size = New System.Drawing.Size(205, 23)
        Me.txtCustom2.TabIndex = 5
        Me.txtCustom2.Visible = False
        '
        'lblCustom2
        '
        Me.lblCustom2.Location = New System.Drawing.Point(14, 172)
        Me.lblCustom2.Name = "lblCustom2"
        Me.lblCustom2.Size = New System.Drawing.Size(205, 20)
        Me.lblCustom2.Visible = False
        '
        'lblCustom1
        '
        Me.lblCustom1.Location = New System.Drawing.Point(14, 120)
        Me.lblCustom1.Name = "lblCustom1"
        Me.lblCustom1.Size = New System.Drawing.Size(205, 20)
        Me.lblCustom1.Visible = False
        '
        'frmDynamicMassLabelPrint
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblCustom1)
        Me.Controls.Add(Me.lblCustom2)
        Me.Controls.Add(Me.txtCustom2)
        Me.Controls.Add(Me.txtCustom1)
        Me.Controls.Add(Me.lblPrintMessage)
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.lblErrorSuccess)
        Me.Controls.Add(Me.prgLabelsPrint)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmDynamicMassLabelPrint"
        Me.Text = "Label Print"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents prgLabelsPrint As System.Windows.Forms.ProgressBar
    Friend WithEvents lblErrorSuccess As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents lblPrintMessage As System.Windows.Forms.Label
    Friend WithEvents txtCustom1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom2 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom2 As System.Windows.Forms.Label
    Friend WithEvents lblCustom1 As System.Windows.Forms.Label
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})
End Class
