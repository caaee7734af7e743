<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmGuidedCount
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmGuidedCount))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.openGuidedOrderPick = New System.Windows.Forms.Panel()
        Me.lb = New System.Windows.Forms.ListBoxEx()
        Me.countNumberText = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.cycleCountBinView = New System.Windows.Forms.Panel()
        Me.refreshBtn = New CustomControls.XButon()
        Me.openBinCountBtn = New CustomControls.XButon()
        Me.binTextBox = New System.Windows.Forms.TextBox()
        Me.lblSelectWave = New System.Windows.Forms.Label()
        Me.binList = New System.Windows.Forms.ListBoxEx()
        Me.countNumberLabel = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.searchCounts = New System.Windows.Forms.Panel()
        Me.lbSearch = New System.Windows.Forms.ListBoxEx()
        Me.cancelSearchBtn = New CustomControls.XButon()
        Me.openSelectedCycleCountTaskBtn = New CustomControls.XButon()
        Me.binImageList = New System.Windows.Forms.ImageList()
        Me.openGuidedOrderPick.SuspendLayout()
        Me.cycleCountBinView.SuspendLayout()
        Me.searchCounts.SuspendLayout()
        Me.SuspendLayout()
        '
        'openGuidedOrderPick
        '
        Me.openGuidedOrderPick.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.openGuidedOrderPick.Controls.Add(Me.lb)
        Me.openGuidedOrderPick.Controls.Add(Me.countNumberText)
        Me.openGuidedOrderPick.Controls.Add(Me.Label1)
        Me.openGuidedOrderPick.Location = New System.Drawing.Point(3, 3)
        Me.openGuidedOrderPick.Name = "openGuidedOrderPick"
        Me.openGuidedOrderPick.Size = New System.Drawing.Size(228, 289)
        '
        'lb
        '
        Me.lb.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lb.BackgroundImage = Nothing
        Me.lb.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lb.Location = New System.Drawing.Point(0, 32)
        Me.lb.Name = "lb"
        Me.lb.Size = New System.Drawing.Size(228, 257)
        Me.lb.TabIndex = 6
        '
        'countNumberText
        '
        Me.countNumberText.Location = New System.Drawing.Point(60, 3)
        Me.countNumberText.Name = "countNumberText"
        Me.countNumberText.Size = New System.Drawing.Size(165, 23)
        Me.countNumberText.TabIndex = 1
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(72, 20)
        Me.Label1.Text = "Count #:"
        '
        'cycleCountBinView
        '
        Me.cycleCountBinView.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.cycleCountBinView.Controls.Add(Me.refreshBtn)
        Me.cycleCountBinView.Controls.Add(Me.openBinCountBtn)
        Me.cycleCountBinView.Controls.Add(Me.binTextBox)
        Me.cycleCountBinView.Controls.Add(Me.lblSelectWave)
        Me.cycleCountBinView.Controls.Add(Me.binList)
        Me.cycleCountBinView.Controls.Add(Me.countNumberLabel)
        Me.cycleCountBinView.Controls.Add(Me.Label2)
        Me.cycleCountBinView.Location = New System.Drawing.Point(3, 593)
        Me.cycleCountBinView.Name = "cycleCountBinView"
        Me.cycleCountBinView.Size = New System.Drawing.Size(228, 289)
        '
        'refreshBtn
        '
        Me.refreshBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.refreshBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.refreshBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.refreshBtn.Location = New System.Drawing.Point(3, 263)
        Me.refreshBtn.Name = "refreshBtn"
        Me.refreshBtn.Size = New System.Drawing.Size(69, 22)
        Me.refreshBtn.TabIndex = 16
        Me.refreshBtn.Text = "Refresh"
        '
        'openBinCountBtn
        '
        Me.openBinCountBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.openBinCountBtn.Enabled = False
        Me.openBinCountBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.openBinCountBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.openBinCountBtn.Location = New System.Drawing.Point(112, 263)
        Me.openBinCountBtn.Name = "openBinCountBtn"
        Me.openBinCountBtn.Size = New System.Drawing.Size(113, 22)
        Me.openBinCountBtn.TabIndex = 12
        Me.openBinCountBtn.Text = "Cycle Count Bin"
        '
        'binTextBox
        '
        Me.binTextBox.Location = New System.Drawing.Point(30, 39)
        Me.binTextBox.Name = "binTextBox"
        Me.binTextBox.Size = New System.Drawing.Size(195, 23)
        Me.binTextBox.TabIndex = 11
        '
        'lblSelectWave
        '
        Me.lblSelectWave.Font = New System.Drawing.Font("Microsoft Sans Serif", 7.0!, System.Drawing.FontStyle.Bold)
        Me.lblSelectWave.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lblSelectWave.Location = New System.Drawing.Point(3, 20)
        Me.lblSelectWave.Name = "lblSelectWave"
        Me.lblSelectWave.Size = New System.Drawing.Size(222, 16)
        Me.lblSelectWave.Text = "Scan or select a bin to cycle count."
        '
        'binList
        '
        Me.binList.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.binList.BackgroundImage = Nothing
        Me.binList.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.binList.Location = New System.Drawing.Point(0, 68)
        Me.binList.Name = "binList"
        Me.binList.ShowScrollbar = True
        Me.binList.Size = New System.Drawing.Size(228, 192)
        Me.binList.TabIndex = 8
        '
        'countNumberLabel
        '
        Me.countNumberLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.countNumberLabel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.countNumberLabel.Location = New System.Drawing.Point(3, 3)
        Me.countNumberLabel.Name = "countNumberLabel"
        Me.countNumberLabel.Size = New System.Drawing.Size(222, 20)
        Me.countNumberLabel.Text = "Count #: 12345678"
        '
        'Label2
        '
        Me.Label2.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label2.Location = New System.Drawing.Point(3, 41)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(31, 20)
        Me.Label2.Text = "Bin:"
        '
        'searchCounts
        '
        Me.searchCounts.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Integer), CType(CType(100, Byte), Integer), CType(CType(102, Byte), Integer))
        Me.searchCounts.Controls.Add(Me.lbSearch)
        Me.searchCounts.Controls.Add(Me.cancelSearchBtn)
        Me.searchCounts.Controls.Add(Me.openSelectedCycleCountTaskBtn)
        Me.searchCounts.Location = New System.Drawing.Point(3, 298)
        Me.searchCounts.Name = "searchCounts"
        Me.searchCounts.Size = New System.Drawing.Size(228, 289)
        '
        'lbSearch
        '
        Me.lbSearch.BackColor = System.Drawing.SystemColors.ActiveBorder
        Me.lbSearch.BackgroundImage = Nothing
        Me.lbSearch.Font = New System.Drawing.Font("Tahoma", 14.0!, System.Drawing.FontStyle.Bold)
        Me.lbSearch.Location = New System.Drawing.Point(0, 0)
        Me.lbSearch.Name = "lbSearch"
        Me.lbSearch.ShowScrollbar = True
        Me.lbSearch.Size = New System.Drawing.Size(228, 260)
        Me.lbSearch.TabIndex = 7
        '
        'cancelSearchBtn
        '
        Me.cancelSearchBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cancelSearchBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cancelSearchBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cancelSearchBtn.Location = New System.Drawing.Point(3, 263)
        Me.cancelSearchBtn.Name = "cancelSearchBtn"
        Me.cancelSearchBtn.Size = New System.Drawing.Size(78, 22)
        Me.cancelSearchBtn.TabIndex = 6
        Me.cancelSearchBtn.Text = "Cancel"
        '
        'openSelectedCycleCountTaskBtn
        '
        Me.openSelectedCycleCountTaskBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.openSelectedCycleCountTaskBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.openSelectedCycleCountTaskBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.openSelectedCycleCountTaskBtn.Location = New System.Drawing.Point(87, 263)
        Me.openSelectedCycleCountTaskBtn.Name = "openSelectedCycleCountTaskBtn"
        Me.openSelectedCycleCountTaskBtn.Size = New System.Drawing.Size(138, 22)
        Me.openSelectedCycleCountTaskBtn.TabIndex = 4
        Me.openSelectedCycleCountTaskBtn.Text = "Open Cycle Count"
        '
        'binImageList
        '
        Me.binImageList.ImageSize = New System.Drawing.Size(32, 32)
        Me.binImageList.Images.Clear()
        Me.binImageList.Images.Add(CType(resources.GetObject("resource"), System.Drawing.Image))
        Me.binImageList.Images.Add(CType(resources.GetObject("resource1"), System.Drawing.Image))
        '
        'frmGuidedCount
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.SystemColors.ControlLight
        Me.ClientSize = New System.Drawing.Size(237, 888)
        Me.Controls.Add(Me.searchCounts)
        Me.Controls.Add(Me.cycleCountBinView)
        Me.Controls.Add(Me.openGuidedOrderPick)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmGuidedCount"
        Me.Text = "Guided Count"
        Me.openGuidedOrderPick.ResumeLayout(False)
        Me.cycleCountBinView.ResumeLayout(False)
        Me.searchCounts.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents openGuidedOrderPick As System.Windows.Forms.Panel
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents countNumberText As System.Windows.Forms.TextBox
    Friend WithEvents cycleCountBinView As System.Windows.Forms.Panel
    Friend WithEvents lblSelectWave As System.Windows.Forms.Label
    Friend WithEvents searchCounts As System.Windows.Forms.Panel
    Friend WithEvents cancelSearchBtn As CustomControls.XButon
    Friend WithEvents openSelectedCycleCountTaskBtn As CustomControls.XButon
    Friend WithEvents lb As System.Windows.Forms.ListBoxEx
    Friend WithEvents lbSearch As System.Windows.Forms.ListBoxEx
    Friend WithEvents binList As System.Windows.Forms.ListBoxEx
    Friend WithEvents countNumberLabel As System.Windows.Forms.Label
    Friend WithEvents binImageList As System.Windows.Forms.ImageList
    Friend WithEvents binTextBox As System.Windows.Forms.TextBox
    Friend WithEvents openBinCountBtn As CustomControls.XButon
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents refreshBtn As CustomControls.XButon
End Class
