<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmReplenishment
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
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReplenishment))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.landingPanel = New System.Windows.Forms.Panel
        Me.refreshToBinBtn = New CustomControls.XButon
        Me.startReplenishmentBtn = New CustomControls.XButon
        Me.listTransferBinsLanding = New System.Windows.Forms.ListBoxAdv
        Me.landingMessage = New System.Windows.Forms.Label
        Me.landingPanelInProgress = New System.Windows.Forms.Panel
        Me.startReplenishmentInProgressBtn = New CustomControls.XButon
        Me.transferTabControl = New System.Windows.Forms.TabControl
        Me.inProgressTab = New System.Windows.Forms.TabPage
        Me.listTransferBinsInProgress = New System.Windows.Forms.ListBoxAdv
        Me.pendingTab = New System.Windows.Forms.TabPage
        Me.listTransferBinsNotStarted = New System.Windows.Forms.ListBoxAdv
        Me.refreshToBinInProgressBtn = New CustomControls.XButon
        Me.inProgressLandingMessage = New System.Windows.Forms.Label
        Me.warehouseTransferFromPanel = New System.Windows.Forms.Panel
        Me.inReplenishmentStatus = New System.Windows.Forms.Label
        Me.inReplenishmentMessage = New System.Windows.Forms.Label
        Me.fromBinTextBox = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.fromBinList = New System.Windows.Forms.ListBoxAdv
        Me.transferPartPanel = New System.Windows.Forms.Panel
        Me.progressPlaceholder = New System.Windows.Forms.Label
        Me.partNamePlaceholder = New System.Windows.Forms.Label
        Me.destinationPlaceholder = New System.Windows.Forms.Label
        Me.transferMessagePlaceholder = New System.Windows.Forms.Label
        Me.cancelReplenishBtn = New CustomControls.XButon
        Me.saveTransferBtn = New CustomControls.XButon
        Me.toBinTextBox = New System.Windows.Forms.TextBox
        Me.toBinLabel = New System.Windows.Forms.Label
        Me.partSpecificPlaceholder = New System.Windows.Forms.Panel
        Me.Label9 = New System.Windows.Forms.Label
        Me.partNameTextBox = New System.Windows.Forms.TextBox
        Me.Label5 = New System.Windows.Forms.Label
        Me.fromBinSelectedTextBox = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.itemPlaceholderPanel = New System.Windows.Forms.Panel
        Me.itemQTYMessageLabel = New System.Windows.Forms.Label
        Me.itemQTYTextBox = New System.Windows.Forms.TextBox
        Me.Label6 = New System.Windows.Forms.Label
        Me.lotPlaceholderPanel = New System.Windows.Forms.Panel
        Me.lotQTYMessageLabel = New System.Windows.Forms.Label
        Me.lotQTYTextBox = New System.Windows.Forms.TextBox
        Me.lotNumberQTYLabel = New System.Windows.Forms.Label
        Me.lotNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label7 = New System.Windows.Forms.Label
        Me.assetPlaceholderPanel = New System.Windows.Forms.Panel
        Me.serialNumberTextBox = New System.Windows.Forms.TextBox
        Me.Label10 = New System.Windows.Forms.Label
        Me.replenishmentsMenu = New System.Windows.Forms.Panel
        Me.menuList = New System.Windows.Forms.ListBoxEx
        Me.blankPlaceholderPanel = New System.Windows.Forms.Panel
        Me.PictureBox1 = New System.Windows.Forms.PictureBox
        Me.nothingPanel = New System.Windows.Forms.Panel
        Me.refreshNoItems = New CustomControls.XButon
        Me.Label2 = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.landingPanel.SuspendLayout()
        Me.landingPanelInProgress.SuspendLayout()
        Me.transferTabControl.SuspendLayout()
        Me.inProgressTab.SuspendLayout()
        Me.pendingTab.SuspendLayout()
        Me.warehouseTransferFromPanel.SuspendLayout()
        Me.transferPartPanel.SuspendLayout()
        Me.partSpecificPlaceholder.SuspendLayout()
        Me.itemPlaceholderPanel.SuspendLayout()
        Me.lotPlaceholderPanel.SuspendLayout()
        Me.assetPlaceholderPanel.SuspendLayout()
        Me.replenishmentsMenu.SuspendLayout()
        Me.nothingPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'landingPanel
        '
        Me.landingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.landingPanel.Controls.Add(Me.refreshToBinBtn)
        Me.landingPanel.Controls.Add(Me.startReplenishmentBtn)
        Me.landingPanel.Controls.Add(Me.listTransferBinsLanding)
        Me.landingPanel.Controls.Add(Me.landingMessage)
        Me.landingPanel.Location = New System.Drawing.Point(3, 3)
        Me.landingPanel.Name = "landingPanel"
        Me.landingPanel.Size = New System.Drawing.Size(228, 289)
        '
        'refreshToBinBtn
        '
        Me.refreshToBinBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.refreshToBinBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.refreshToBinBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.refreshToBinBtn.Location = New System.Drawing.Point(158, 0)
        Me.refreshToBinBtn.Name = "refreshToBinBtn"
        Me.refreshToBinBtn.Size = New System.Drawing.Size(67, 22)
        Me.refreshToBinBtn.TabIndex = 8
        Me.refreshToBinBtn.Text = "Refresh"
        '
        'startReplenishmentBtn
        '
        Me.startReplenishmentBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.startReplenishmentBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.startReplenishmentBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.startReplenishmentBtn.Location = New System.Drawing.Point(3, 263)
        Me.startReplenishmentBtn.Name = "startReplenishmentBtn"
        Me.startReplenishmentBtn.Size = New System.Drawing.Size(222, 23)
        Me.startReplenishmentBtn.TabIndex = 7
        Me.startReplenishmentBtn.Text = "Start Replenishment"
        '
        'listTransferBinsLanding
        '
        Me.listTransferBinsLanding.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Int32), CType(CType(51, Byte), Int32), CType(CType(50, Byte), Int32))
        Me.listTransferBinsLanding.BackgroundImage = Nothing
        Me.listTransferBinsLanding.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.listTransferBinsLanding.Location = New System.Drawing.Point(0, 26)
        Me.listTransferBinsLanding.Name = "listTransferBinsLanding"
        Me.listTransferBinsLanding.Size = New System.Drawing.Size(228, 231)
        Me.listTransferBinsLanding.TabIndex = 1
        Me.listTransferBinsLanding.Text = "ListBoxAdv1"
        '
        'landingMessage
        '
        Me.landingMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.landingMessage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.landingMessage.Location = New System.Drawing.Point(4, 3)
        Me.landingMessage.Name = "landingMessage"
        Me.landingMessage.Size = New System.Drawing.Size(148, 20)
        Me.landingMessage.Text = "[PLACEHOLDER]"
        Me.landingMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'landingPanelInProgress
        '
        Me.landingPanelInProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.landingPanelInProgress.Controls.Add(Me.startReplenishmentInProgressBtn)
        Me.landingPanelInProgress.Controls.Add(Me.transferTabControl)
        Me.landingPanelInProgress.Controls.Add(Me.refreshToBinInProgressBtn)
        Me.landingPanelInProgress.Controls.Add(Me.inProgressLandingMessage)
        Me.landingPanelInProgress.Location = New System.Drawing.Point(237, 3)
        Me.landingPanelInProgress.Name = "landingPanelInProgress"
        Me.landingPanelInProgress.Size = New System.Drawing.Size(228, 289)
        '
        'startReplenishmentInProgressBtn
        '
        Me.startReplenishmentInProgressBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.startReplenishmentInProgressBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.startReplenishmentInProgressBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.startReplenishmentInProgressBtn.Location = New System.Drawing.Point(3, 262)
        Me.startReplenishmentInProgressBtn.Name = "startReplenishmentInProgressBtn"
        Me.startReplenishmentInProgressBtn.Size = New System.Drawing.Size(222, 23)
        Me.startReplenishmentInProgressBtn.TabIndex = 12
        Me.startReplenishmentInProgressBtn.Text = "Start Replenishment"
        '
        'transferTabControl
        '
        Me.transferTabControl.Controls.Add(Me.inProgressTab)
        Me.transferTabControl.Controls.Add(Me.pendingTab)
        Me.transferTabControl.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.transferTabControl.Location = New System.Drawing.Point(0, 26)
        Me.transferTabControl.Name = "transferTabControl"
        Me.transferTabControl.SelectedIndex = 0
        Me.transferTabControl.Size = New System.Drawing.Size(228, 231)
        Me.transferTabControl.TabIndex = 10
        '
        'inProgressTab
        '
        Me.inProgressTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.inProgressTab.Controls.Add(Me.listTransferBinsInProgress)
        Me.inProgressTab.Location = New System.Drawing.Point(4, 25)
        Me.inProgressTab.Name = "inProgressTab"
        Me.inProgressTab.Size = New System.Drawing.Size(220, 202)
        Me.inProgressTab.Text = "Incomplete"
        '
        'listTransferBinsInProgress
        '
        Me.listTransferBinsInProgress.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Int32), CType(CType(51, Byte), Int32), CType(CType(50, Byte), Int32))
        Me.listTransferBinsInProgress.BackgroundImage = Nothing
        Me.listTransferBinsInProgress.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.listTransferBinsInProgress.Location = New System.Drawing.Point(-1, 0)
        Me.listTransferBinsInProgress.Name = "listTransferBinsInProgress"
        Me.listTransferBinsInProgress.Size = New System.Drawing.Size(225, 206)
        Me.listTransferBinsInProgress.TabIndex = 0
        Me.listTransferBinsInProgress.Text = "ListBoxAdv2"
        '
        'pendingTab
        '
        Me.pendingTab.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.pendingTab.Controls.Add(Me.listTransferBinsNotStarted)
        Me.pendingTab.Location = New System.Drawing.Point(4, 25)
        Me.pendingTab.Name = "pendingTab"
        Me.pendingTab.Size = New System.Drawing.Size(220, 202)
        Me.pendingTab.Text = "Not Started"
        '
        'listTransferBinsNotStarted
        '
        Me.listTransferBinsNotStarted.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Int32), CType(CType(51, Byte), Int32), CType(CType(50, Byte), Int32))
        Me.listTransferBinsNotStarted.BackgroundImage = Nothing
        Me.listTransferBinsNotStarted.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.listTransferBinsNotStarted.Location = New System.Drawing.Point(-1, 0)
        Me.listTransferBinsNotStarted.Name = "listTransferBinsNotStarted"
        Me.listTransferBinsNotStarted.Size = New System.Drawing.Size(225, 206)
        Me.listTransferBinsNotStarted.TabIndex = 9
        Me.listTransferBinsNotStarted.Text = "ListBoxAdv3"
        '
        'refreshToBinInProgressBtn
        '
        Me.refreshToBinInProgressBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.refreshToBinInProgressBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.refreshToBinInProgressBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.refreshToBinInProgressBtn.Location = New System.Drawing.Point(158, 0)
        Me.refreshToBinInProgressBtn.Name = "refreshToBinInProgressBtn"
        Me.refreshToBinInProgressBtn.Size = New System.Drawing.Size(67, 22)
        Me.refreshToBinInProgressBtn.TabIndex = 8
        Me.refreshToBinInProgressBtn.Text = "Refresh"
        '
        'inProgressLandingMessage
        '
        Me.inProgressLandingMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.inProgressLandingMessage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inProgressLandingMessage.Location = New System.Drawing.Point(4, 3)
        Me.inProgressLandingMessage.Name = "inProgressLandingMessage"
        Me.inProgressLandingMessage.Size = New System.Drawing.Size(148, 20)
        Me.inProgressLandingMessage.Text = "[PLACEHOLDER]"
        Me.inProgressLandingMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'warehouseTransferFromPanel
        '
        Me.warehouseTransferFromPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.warehouseTransferFromPanel.Controls.Add(Me.inReplenishmentStatus)
        Me.warehouseTransferFromPanel.Controls.Add(Me.inReplenishmentMessage)
        Me.warehouseTransferFromPanel.Controls.Add(Me.fromBinTextBox)
        Me.warehouseTransferFromPanel.Controls.Add(Me.Label3)
        Me.warehouseTransferFromPanel.Controls.Add(Me.fromBinList)
        Me.warehouseTransferFromPanel.Location = New System.Drawing.Point(3, 298)
        Me.warehouseTransferFromPanel.Name = "warehouseTransferFromPanel"
        Me.warehouseTransferFromPanel.Size = New System.Drawing.Size(228, 289)
        '
        'inReplenishmentStatus
        '
        Me.inReplenishmentStatus.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Bold)
        Me.inReplenishmentStatus.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inReplenishmentStatus.Location = New System.Drawing.Point(3, 45)
        Me.inReplenishmentStatus.Name = "inReplenishmentStatus"
        Me.inReplenishmentStatus.Size = New System.Drawing.Size(221, 30)
        Me.inReplenishmentStatus.Text = "[MESSAGE PLACEHOLDER]"
        Me.inReplenishmentStatus.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'inReplenishmentMessage
        '
        Me.inReplenishmentMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.inReplenishmentMessage.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.inReplenishmentMessage.Location = New System.Drawing.Point(4, 25)
        Me.inReplenishmentMessage.Name = "inReplenishmentMessage"
        Me.inReplenishmentMessage.Size = New System.Drawing.Size(221, 20)
        Me.inReplenishmentMessage.Text = "[MESSAGE PLACEHOLDER]"
        Me.inReplenishmentMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'fromBinTextBox
        '
        Me.fromBinTextBox.Location = New System.Drawing.Point(70, 3)
        Me.fromBinTextBox.Name = "fromBinTextBox"
        Me.fromBinTextBox.Size = New System.Drawing.Size(155, 23)
        Me.fromBinTextBox.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label3.Location = New System.Drawing.Point(3, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(67, 20)
        Me.Label3.Text = "From Bin:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fromBinList
        '
        Me.fromBinList.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Int32), CType(CType(51, Byte), Int32), CType(CType(50, Byte), Int32))
        Me.fromBinList.BackgroundImage = Nothing
        Me.fromBinList.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.fromBinList.Location = New System.Drawing.Point(0, 77)
        Me.fromBinList.Name = "fromBinList"
        Me.fromBinList.Size = New System.Drawing.Size(228, 212)
        Me.fromBinList.TabIndex = 2
        Me.fromBinList.Text = "ListBoxAdv4"
        '
        'transferPartPanel
        '
        Me.transferPartPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.transferPartPanel.Controls.Add(Me.progressPlaceholder)
        Me.transferPartPanel.Controls.Add(Me.partNamePlaceholder)
        Me.transferPartPanel.Controls.Add(Me.destinationPlaceholder)
        Me.transferPartPanel.Controls.Add(Me.transferMessagePlaceholder)
        Me.transferPartPanel.Controls.Add(Me.cancelReplenishBtn)
        Me.transferPartPanel.Controls.Add(Me.saveTransferBtn)
        Me.transferPartPanel.Controls.Add(Me.toBinTextBox)
        Me.transferPartPanel.Controls.Add(Me.toBinLabel)
        Me.transferPartPanel.Controls.Add(Me.partSpecificPlaceholder)
        Me.transferPartPanel.Controls.Add(Me.partNameTextBox)
        Me.transferPartPanel.Controls.Add(Me.Label5)
        Me.transferPartPanel.Controls.Add(Me.fromBinSelectedTextBox)
        Me.transferPartPanel.Controls.Add(Me.Label4)
        Me.transferPartPanel.Location = New System.Drawing.Point(237, 298)
        Me.transferPartPanel.Name = "transferPartPanel"
        Me.transferPartPanel.Size = New System.Drawing.Size(228, 289)
        '
        'progressPlaceholder
        '
        Me.progressPlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.progressPlaceholder.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.progressPlaceholder.Location = New System.Drawing.Point(2, 243)
        Me.progressPlaceholder.Name = "progressPlaceholder"
        Me.progressPlaceholder.Size = New System.Drawing.Size(222, 18)
        Me.progressPlaceholder.Text = "[PROGRESS PLACEHOLDER]"
        Me.progressPlaceholder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'partNamePlaceholder
        '
        Me.partNamePlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.partNamePlaceholder.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.partNamePlaceholder.Location = New System.Drawing.Point(3, 29)
        Me.partNamePlaceholder.Name = "partNamePlaceholder"
        Me.partNamePlaceholder.Size = New System.Drawing.Size(222, 20)
        Me.partNamePlaceholder.Text = "[PARTNAME PLACEHOLDER]"
        Me.partNamePlaceholder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'destinationPlaceholder
        '
        Me.destinationPlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.destinationPlaceholder.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.destinationPlaceholder.Location = New System.Drawing.Point(3, 164)
        Me.destinationPlaceholder.Name = "destinationPlaceholder"
        Me.destinationPlaceholder.Size = New System.Drawing.Size(222, 20)
        Me.destinationPlaceholder.Text = "[DESTINATION PLACEHOLDER]"
        Me.destinationPlaceholder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'transferMessagePlaceholder
        '
        Me.transferMessagePlaceholder.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.transferMessagePlaceholder.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.transferMessagePlaceholder.Location = New System.Drawing.Point(2, 213)
        Me.transferMessagePlaceholder.Name = "transferMessagePlaceholder"
        Me.transferMessagePlaceholder.Size = New System.Drawing.Size(222, 18)
        Me.transferMessagePlaceholder.Text = "[MESSAGE PLACEHOLDER]"
        Me.transferMessagePlaceholder.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cancelReplenishBtn
        '
        Me.cancelReplenishBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.cancelReplenishBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.cancelReplenishBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.cancelReplenishBtn.Location = New System.Drawing.Point(3, 264)
        Me.cancelReplenishBtn.Name = "cancelReplenishBtn"
        Me.cancelReplenishBtn.Size = New System.Drawing.Size(105, 22)
        Me.cancelReplenishBtn.TabIndex = 18
        Me.cancelReplenishBtn.Text = "Cancel"
        '
        'saveTransferBtn
        '
        Me.saveTransferBtn.BackColor = System.Drawing.SystemColors.ControlDark
        Me.saveTransferBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.saveTransferBtn.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.saveTransferBtn.Location = New System.Drawing.Point(120, 264)
        Me.saveTransferBtn.Name = "saveTransferBtn"
        Me.saveTransferBtn.Size = New System.Drawing.Size(105, 22)
        Me.saveTransferBtn.TabIndex = 17
        Me.saveTransferBtn.Text = "Save"
        '
        'toBinTextBox
        '
        Me.toBinTextBox.Location = New System.Drawing.Point(69, 187)
        Me.toBinTextBox.Name = "toBinTextBox"
        Me.toBinTextBox.Size = New System.Drawing.Size(155, 23)
        Me.toBinTextBox.TabIndex = 15
        '
        'toBinLabel
        '
        Me.toBinLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.toBinLabel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.toBinLabel.Location = New System.Drawing.Point(2, 189)
        Me.toBinLabel.Name = "toBinLabel"
        Me.toBinLabel.Size = New System.Drawing.Size(68, 20)
        Me.toBinLabel.Text = "To Bin:"
        Me.toBinLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'partSpecificPlaceholder
        '
        Me.partSpecificPlaceholder.BackColor = System.Drawing.Color.Lime
        Me.partSpecificPlaceholder.Controls.Add(Me.Label9)
        Me.partSpecificPlaceholder.Location = New System.Drawing.Point(0, 77)
        Me.partSpecificPlaceholder.Name = "partSpecificPlaceholder"
        Me.partSpecificPlaceholder.Size = New System.Drawing.Size(228, 84)
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 12.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(0, 25)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(228, 24)
        Me.Label9.Text = "[PLACEHOLDER]"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'partNameTextBox
        '
        Me.partNameTextBox.Location = New System.Drawing.Point(70, 52)
        Me.partNameTextBox.Name = "partNameTextBox"
        Me.partNameTextBox.Size = New System.Drawing.Size(155, 23)
        Me.partNameTextBox.TabIndex = 7
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label5.Location = New System.Drawing.Point(3, 54)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(68, 20)
        Me.Label5.Text = "Part:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fromBinSelectedTextBox
        '
        Me.fromBinSelectedTextBox.Enabled = False
        Me.fromBinSelectedTextBox.Location = New System.Drawing.Point(70, 3)
        Me.fromBinSelectedTextBox.Name = "fromBinSelectedTextBox"
        Me.fromBinSelectedTextBox.Size = New System.Drawing.Size(155, 23)
        Me.fromBinSelectedTextBox.TabIndex = 4
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(67, 20)
        Me.Label4.Text = "From Bin:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'itemPlaceholderPanel
        '
        Me.itemPlaceholderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.itemPlaceholderPanel.Controls.Add(Me.itemQTYMessageLabel)
        Me.itemPlaceholderPanel.Controls.Add(Me.itemQTYTextBox)
        Me.itemPlaceholderPanel.Controls.Add(Me.Label6)
        Me.itemPlaceholderPanel.Location = New System.Drawing.Point(468, 298)
        Me.itemPlaceholderPanel.Name = "itemPlaceholderPanel"
        Me.itemPlaceholderPanel.Size = New System.Drawing.Size(228, 60)
        '
        'itemQTYMessageLabel
        '
        Me.itemQTYMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.itemQTYMessageLabel.ForeColor = System.Drawing.Color.White
        Me.itemQTYMessageLabel.Location = New System.Drawing.Point(0, 29)
        Me.itemQTYMessageLabel.Name = "itemQTYMessageLabel"
        Me.itemQTYMessageLabel.Size = New System.Drawing.Size(228, 20)
        Me.itemQTYMessageLabel.Text = "[QTY MESSAGE PLACEHOLDER]"
        '
        'itemQTYTextBox
        '
        Me.itemQTYTextBox.Location = New System.Drawing.Point(70, 3)
        Me.itemQTYTextBox.Name = "itemQTYTextBox"
        Me.itemQTYTextBox.Size = New System.Drawing.Size(155, 23)
        Me.itemQTYTextBox.TabIndex = 9
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(68, 20)
        Me.Label6.Text = "QTY:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lotPlaceholderPanel
        '
        Me.lotPlaceholderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.lotPlaceholderPanel.Controls.Add(Me.lotQTYMessageLabel)
        Me.lotPlaceholderPanel.Controls.Add(Me.lotQTYTextBox)
        Me.lotPlaceholderPanel.Controls.Add(Me.lotNumberQTYLabel)
        Me.lotPlaceholderPanel.Controls.Add(Me.lotNumberTextBox)
        Me.lotPlaceholderPanel.Controls.Add(Me.Label7)
        Me.lotPlaceholderPanel.Location = New System.Drawing.Point(468, 364)
        Me.lotPlaceholderPanel.Name = "lotPlaceholderPanel"
        Me.lotPlaceholderPanel.Size = New System.Drawing.Size(228, 84)
        '
        'lotQTYMessageLabel
        '
        Me.lotQTYMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lotQTYMessageLabel.ForeColor = System.Drawing.Color.White
        Me.lotQTYMessageLabel.Location = New System.Drawing.Point(0, 58)
        Me.lotQTYMessageLabel.Name = "lotQTYMessageLabel"
        Me.lotQTYMessageLabel.Size = New System.Drawing.Size(228, 20)
        Me.lotQTYMessageLabel.Text = "[QTY MESSAGE PLACEHOLDER]"
        Me.lotQTYMessageLabel.Visible = False
        '
        'lotQTYTextBox
        '
        Me.lotQTYTextBox.Location = New System.Drawing.Point(70, 32)
        Me.lotQTYTextBox.Name = "lotQTYTextBox"
        Me.lotQTYTextBox.Size = New System.Drawing.Size(155, 23)
        Me.lotQTYTextBox.TabIndex = 12
        Me.lotQTYTextBox.Visible = False
        '
        'lotNumberQTYLabel
        '
        Me.lotNumberQTYLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.lotNumberQTYLabel.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.lotNumberQTYLabel.Location = New System.Drawing.Point(3, 34)
        Me.lotNumberQTYLabel.Name = "lotNumberQTYLabel"
        Me.lotNumberQTYLabel.Size = New System.Drawing.Size(68, 20)
        Me.lotNumberQTYLabel.Text = "QTY:"
        Me.lotNumberQTYLabel.TextAlign = System.Drawing.ContentAlignment.TopRight
        Me.lotNumberQTYLabel.Visible = False
        '
        'lotNumberTextBox
        '
        Me.lotNumberTextBox.Location = New System.Drawing.Point(70, 3)
        Me.lotNumberTextBox.Name = "lotNumberTextBox"
        Me.lotNumberTextBox.Size = New System.Drawing.Size(155, 23)
        Me.lotNumberTextBox.TabIndex = 9
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label7.Location = New System.Drawing.Point(3, 5)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(68, 20)
        Me.Label7.Text = "LOT #:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'assetPlaceholderPanel
        '
        Me.assetPlaceholderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.assetPlaceholderPanel.Controls.Add(Me.serialNumberTextBox)
        Me.assetPlaceholderPanel.Controls.Add(Me.Label10)
        Me.assetPlaceholderPanel.Location = New System.Drawing.Point(468, 454)
        Me.assetPlaceholderPanel.Name = "assetPlaceholderPanel"
        Me.assetPlaceholderPanel.Size = New System.Drawing.Size(228, 60)
        '
        'serialNumberTextBox
        '
        Me.serialNumberTextBox.Location = New System.Drawing.Point(70, 3)
        Me.serialNumberTextBox.Name = "serialNumberTextBox"
        Me.serialNumberTextBox.Size = New System.Drawing.Size(155, 23)
        Me.serialNumberTextBox.TabIndex = 9
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.Label10.Location = New System.Drawing.Point(3, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(68, 20)
        Me.Label10.Text = "Serial #:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'replenishmentsMenu
        '
        Me.replenishmentsMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.replenishmentsMenu.Controls.Add(Me.menuList)
        Me.replenishmentsMenu.Location = New System.Drawing.Point(468, 3)
        Me.replenishmentsMenu.Name = "replenishmentsMenu"
        Me.replenishmentsMenu.Size = New System.Drawing.Size(228, 289)
        '
        'menuList
        '
        Me.menuList.BackColor = System.Drawing.Color.FromArgb(CType(CType(51, Byte), Int32), CType(CType(51, Byte), Int32), CType(CType(50, Byte), Int32))
        Me.menuList.BackgroundImage = Nothing
        Me.menuList.ForeColor = System.Drawing.SystemColors.ActiveCaptionText
        Me.menuList.Location = New System.Drawing.Point(0, 26)
        Me.menuList.Name = "menuList"
        Me.menuList.Size = New System.Drawing.Size(228, 97)
        Me.menuList.TabIndex = 0
        Me.menuList.Text = "ListBoxEx1"
        '
        'blankPlaceholderPanel
        '
        Me.blankPlaceholderPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.blankPlaceholderPanel.Location = New System.Drawing.Point(468, 520)
        Me.blankPlaceholderPanel.Name = "blankPlaceholderPanel"
        Me.blankPlaceholderPanel.Size = New System.Drawing.Size(228, 60)
        '
        'PictureBox1
        '
        Me.PictureBox1.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 26)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(228, 263)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'nothingPanel
        '
        Me.nothingPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.nothingPanel.Controls.Add(Me.refreshNoItems)
        Me.nothingPanel.Controls.Add(Me.Label2)
        Me.nothingPanel.Controls.Add(Me.Label1)
        Me.nothingPanel.Controls.Add(Me.PictureBox1)
        Me.nothingPanel.Location = New System.Drawing.Point(702, 3)
        Me.nothingPanel.Name = "nothingPanel"
        Me.nothingPanel.Size = New System.Drawing.Size(228, 289)
        '
        'refreshNoItems
        '
        Me.refreshNoItems.BackColor = System.Drawing.Color.FromArgb(CType(CType(99, Byte), Int32), CType(CType(100, Byte), Int32), CType(CType(102, Byte), Int32))
        Me.refreshNoItems.Font = New System.Drawing.Font("Microsoft Sans Serif", 9.0!, System.Drawing.FontStyle.Bold)
        Me.refreshNoItems.ForeColor = System.Drawing.Color.White
        Me.refreshNoItems.Location = New System.Drawing.Point(3, 3)
        Me.refreshNoItems.Name = "refreshNoItems"
        Me.refreshNoItems.Size = New System.Drawing.Size(222, 22)
        Me.refreshNoItems.TabIndex = 17
        Me.refreshNoItems.Text = "Refresh"
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.ForeColor = System.Drawing.Color.Gray
        Me.Label2.Location = New System.Drawing.Point(0, 63)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(228, 19)
        Me.Label2.Text = "Nothing To See Here..."
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.ForeColor = System.Drawing.Color.White
        Me.Label1.Location = New System.Drawing.Point(0, 220)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(228, 56)
        Me.Label1.Text = "There  Are  Not Any Bins Or Parts To Replenish At This Time"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmReplenishment
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(936, 594)
        Me.Controls.Add(Me.nothingPanel)
        Me.Controls.Add(Me.blankPlaceholderPanel)
        Me.Controls.Add(Me.replenishmentsMenu)
        Me.Controls.Add(Me.transferPartPanel)
        Me.Controls.Add(Me.warehouseTransferFromPanel)
        Me.Controls.Add(Me.assetPlaceholderPanel)
        Me.Controls.Add(Me.landingPanelInProgress)
        Me.Controls.Add(Me.landingPanel)
        Me.Controls.Add(Me.lotPlaceholderPanel)
        Me.Controls.Add(Me.itemPlaceholderPanel)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReplenishment"
        Me.Text = "Replenishment"
        Me.landingPanel.ResumeLayout(False)
        Me.landingPanelInProgress.ResumeLayout(False)
        Me.transferTabControl.ResumeLayout(False)
        Me.inProgressTab.ResumeLayout(False)
        Me.pendingTab.ResumeLayout(False)
        Me.warehouseTransferFromPanel.ResumeLayout(False)
        Me.transferPartPanel.ResumeLayout(False)
        Me.partSpecificPlaceholder.ResumeLayout(False)
        Me.itemPlaceholderPanel.ResumeLayout(False)
        Me.lotPlaceholderPanel.ResumeLayout(False)
        Me.assetPlaceholderPanel.ResumeLayout(False)
        Me.replenishmentsMenu.ResumeLayout(False)
        Me.nothingPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents landingPanel As System.Windows.Forms.Panel
    Friend WithEvents listTransferBinsLanding As System.Windows.Forms.ListBoxAdv
    Friend WithEvents landingMessage As System.Windows.Forms.Label
    Friend WithEvents refreshToBinBtn As CustomControls.XButon
    Friend WithEvents startReplenishmentBtn As CustomControls.XButon
    Friend WithEvents landingPanelInProgress As System.Windows.Forms.Panel
    Friend WithEvents transferTabControl As System.Windows.Forms.TabControl
    Friend WithEvents inProgressTab As System.Windows.Forms.TabPage
    Friend WithEvents pendingTab As System.Windows.Forms.TabPage
    Friend WithEvents refreshToBinInProgressBtn As CustomControls.XButon
    Friend WithEvents inProgressLandingMessage As System.Windows.Forms.Label
    Friend WithEvents listTransferBinsInProgress As System.Windows.Forms.ListBoxAdv
    Friend WithEvents listTransferBinsNotStarted As System.Windows.Forms.ListBoxAdv
    Friend WithEvents warehouseTransferFromPanel As System.Windows.Forms.Panel
    Friend WithEvents fromBinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents fromBinList As System.Windows.Forms.ListBoxAdv
    Friend WithEvents transferPartPanel As System.Windows.Forms.Panel
    Friend WithEvents partNameTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents fromBinSelectedTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents itemPlaceholderPanel As System.Windows.Forms.Panel
    Friend WithEvents partSpecificPlaceholder As System.Windows.Forms.Panel
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents itemQTYTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lotPlaceholderPanel As System.Windows.Forms.Panel
    Friend WithEvents lotQTYTextBox As System.Windows.Forms.TextBox
    Friend WithEvents lotNumberQTYLabel As System.Windows.Forms.Label
    Friend WithEvents lotNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents assetPlaceholderPanel As System.Windows.Forms.Panel
    Friend WithEvents serialNumberTextBox As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents cancelReplenishBtn As CustomControls.XButon
    Friend WithEvents saveTransferBtn As CustomControls.XButon
    Friend WithEvents toBinTextBox As System.Windows.Forms.TextBox
    Friend WithEvents toBinLabel As System.Windows.Forms.Label
    Friend WithEvents transferMessagePlaceholder As System.Windows.Forms.Label
    Friend WithEvents destinationPlaceholder As System.Windows.Forms.Label
    Friend WithEvents replenishmentsMenu As System.Windows.Forms.Panel
    Friend WithEvents menuList As System.Windows.Forms.ListBoxEx
    Friend WithEvents partNamePlaceholder As System.Windows.Forms.Label
    Friend WithEvents startReplenishmentInProgressBtn As CustomControls.XButon
    Friend WithEvents inReplenishmentMessage As System.Windows.Forms.Label
    Friend WithEvents blankPlaceholderPanel As System.Windows.Forms.Panel
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents nothingPanel As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents itemQTYMessageLabel As System.Windows.Forms.Label
    Friend WithEvents lotQTYMessageLabel As System.Windows.Forms.Label
    Friend WithEvents refreshNoItems As CustomControls.XButon
    Friend WithEvents inReplenishmentStatus As System.Windows.Forms.Label
    Friend WithEvents progressPlaceholder As System.Windows.Forms.Label
End Class
