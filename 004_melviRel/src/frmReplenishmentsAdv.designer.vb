Partial Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(frmReplenishmentsAdv))
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.openGuidedOrderPick = New System.Windows.Forms.Panel()
        Me.ListBoxMobile1 = New System.Windows.Forms.ListBoxMobile()
        Me.SButton1 = New CustomControls.SButton()
        Me.landingList = New System.Windows.Forms.Panel()
        Me.partListBox = New System.Windows.Forms.ListBoxMobile()
        Me.landingRefresh = New System.Windows.Forms.PictureBox()
        Me.startReplenishmentBtn = New CustomControls.SButton()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.PartInfoPanel = New System.Windows.Forms.Panel()
        Me.partInfoLabel = New System.Windows.Forms.Label()
        Me.closePartInfo = New CustomControls.SButton()
        Me.fromBinListPanel = New System.Windows.Forms.Panel()
        Me.fromBinListBox = New System.Windows.Forms.ListBoxMobile()
        Me.fromBinListTextBox = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.replenishPartList = New System.Windows.Forms.Panel()
        Me.TextBox2 = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.ListBoxMobile4 = New System.Windows.Forms.ListBoxMobile()
        Me.itemFieldsPanel = New System.Windows.Forms.Panel()
        Me.qtyInBinLabel1 = New System.Windows.Forms.Label()
        Me.itemQTYFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.fromBinTextBox = New System.Windows.Forms.TextBox()
        Me.scanFromBinLabel = New System.Windows.Forms.Label()
        Me.scanPartLabel = New System.Windows.Forms.Label()
        Me.partFieldsPlaceholder = New System.Windows.Forms.Panel()
        Me.guidedBinPanel = New System.Windows.Forms.Panel()
        Me.fromBinTags = New CustomControls.TagsView()
        Me.pickSaveReplenishBtn = New CustomControls.SegmentedButton()
        Me.cartPlaceholderPanel = New System.Windows.Forms.Panel()
        Me.qtyNeededLabel = New System.Windows.Forms.Label()
        Me.partNameFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.assetFieldsPanel = New System.Windows.Forms.Panel()
        Me.qtyInBinLabel2 = New System.Windows.Forms.Label()
        Me.assetFromTextBox = New System.Windows.Forms.TextBox()
        Me.label = New System.Windows.Forms.Label()
        Me.lotFieldsPanel = New System.Windows.Forms.Panel()
        Me.lotQTYFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.qtyInBinLabel3 = New System.Windows.Forms.Label()
        Me.lotNumberFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.emptyFieldsPanel = New System.Windows.Forms.Panel()
        Me.cartPanel = New System.Windows.Forms.Panel()
        Me.cartCancelContinueBtn = New CustomControls.SegmentedButton()
        Me.cartContent = New System.Windows.Forms.Panel()
        Me.cartYesNoBtn = New CustomControls.SegmentedButton()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.inProgressPanel = New System.Windows.Forms.Panel()
        Me.inProgressListBox = New System.Windows.Forms.ListBoxMobile()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.inProgressStartBtn = New CustomControls.SButton()
        Me.inProgressRefresh = New System.Windows.Forms.PictureBox()
        Me.noReplenishmentsPanel = New System.Windows.Forms.Panel()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.refreshEmptyBtn = New CustomControls.SButton()
        Me.PictureBox1 = New System.Windows.Forms.PictureBox()
        Me.usingCartPanel = New System.Windows.Forms.Panel()
        Me.cartScanMessage = New System.Windows.Forms.Label()
        Me.cartMessageLabel = New System.Windows.Forms.Label()
        Me.cartListBox = New System.Windows.Forms.ListBoxMobile()
        Me.showCartLookupBtn = New CustomControls.SButton()
        Me.cartTextBox = New System.Windows.Forms.TextBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.notUsingCartPanel = New System.Windows.Forms.Panel()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.cartLookupPanel = New System.Windows.Forms.Panel()
        Me.cartLookupList = New System.Windows.Forms.ListBoxMobile()
        Me.cartLookupCancelRefresh = New CustomControls.SegmentedButton()
        Me.landingMenu = New System.Windows.Forms.Panel()
        Me.replenishmentMenuBtn = New CustomControls.SegmentedButton()
        Me.cartScanPanel = New System.Windows.Forms.Panel()
        Me.cartFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.cartMessagePanel = New System.Windows.Forms.Panel()
        Me.cartFromLabel = New System.Windows.Forms.Label()
        Me.cartNoPanel = New System.Windows.Forms.Panel()
        Me.doneMenuPanel = New System.Windows.Forms.Panel()
        Me.doneMenu = New CustomControls.SegmentedButton()
        Me.putAwayPanel = New System.Windows.Forms.Panel()
        Me.scanCartMessage = New System.Windows.Forms.Label()
        Me.putAwayBinTextBox = New System.Windows.Forms.TextBox()
        Me.putAwaySegmentedBtn = New CustomControls.SegmentedButton()
        Me.putAwayPlaceholder = New System.Windows.Forms.Panel()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.putAwayCartFromTextBox = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.putAwayPartMessage = New System.Windows.Forms.Label()
        Me.putAwayPartNameTextBox = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.continuePanel = New System.Windows.Forms.Panel()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.continueMenu = New CustomControls.SegmentedButton()
        Me.PutAwayBinListPanel = New System.Windows.Forms.Panel()
        Me.toBinList = New System.Windows.Forms.ListBoxMobile()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.PutAwayItemPanel = New System.Windows.Forms.Panel()
        Me.putAwayItemQTYNeededLabel = New System.Windows.Forms.Label()
        Me.putAwayItemQTYAvailableLabel = New System.Windows.Forms.Label()
        Me.putAwayItemQTYTextBox = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.retrieveCompletePanel = New System.Windows.Forms.Panel()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.retrieveCompleteMenu = New CustomControls.SegmentedButton()
        Me.putAwayPartListPanel = New System.Windows.Forms.Panel()
        Me.TextBox10 = New System.Windows.Forms.TextBox()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.ListBoxMobile3 = New System.Windows.Forms.ListBoxMobile()
        Me.putAwayToBinListPanel = New System.Windows.Forms.Panel()
        Me.toBinListBox = New System.Windows.Forms.ListBoxMobile()
        Me.toBinListTextBox = New System.Windows.Forms.TextBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.FromCartListPanel = New System.Windows.Forms.Panel()
        Me.fromCartListBox = New System.Windows.Forms.ListBoxMobile()
        Me.fromCartListTextBox = New System.Windows.Forms.TextBox()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.replenishmentCompletePanel = New System.Windows.Forms.Panel()
        Me.okayDoneBtn = New CustomControls.SButton()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.ToBinMessagePanel = New System.Windows.Forms.Panel()
        Me.scanToBinMessage = New System.Windows.Forms.Label()
        Me.PutAwayAssetPanel = New System.Windows.Forms.Panel()
        Me.putAwayAssetQTYNeededLabel = New System.Windows.Forms.Label()
        Me.putAwayAssetQTYAvailableLabel = New System.Windows.Forms.Label()
        Me.putAwaySerialNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.PutAwayLotPanel = New System.Windows.Forms.Panel()
        Me.putAwayLotQTYNeededLabel = New System.Windows.Forms.Label()
        Me.putAwayLotQTYAvailableLabel = New System.Windows.Forms.Label()
        Me.putAwayLotQTYTextBox = New System.Windows.Forms.TextBox()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.putAwayLotNumberTextBox = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.noInventoryContinuePanel = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.noInventoryFromMenu = New CustomControls.SegmentedButton()
        Me.notAvailableReplenishmentPanel = New System.Windows.Forms.Panel()
        Me.notAvailableReplenishmentOkayBtn = New CustomControls.SButton()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.openGuidedOrderPick.SuspendLayout()
        Me.landingList.SuspendLayout()
        Me.PartInfoPanel.SuspendLayout()
        Me.fromBinListPanel.SuspendLayout()
        Me.replenishPartList.SuspendLayout()
        Me.itemFieldsPanel.SuspendLayout()
        Me.guidedBinPanel.SuspendLayout()
        Me.assetFieldsPanel.SuspendLayout()
        Me.lotFieldsPanel.SuspendLayout()
        Me.cartPanel.SuspendLayout()
        Me.inProgressPanel.SuspendLayout()
        Me.noReplenishmentsPanel.SuspendLayout()
        Me.usingCartPanel.SuspendLayout()
        Me.notUsingCartPanel.SuspendLayout()
        Me.cartLookupPanel.SuspendLayout()
        Me.landingMenu.SuspendLayout()
        Me.cartScanPanel.SuspendLayout()
        Me.cartMessagePanel.SuspendLayout()
        Me.doneMenuPanel.SuspendLayout()
        Me.putAwayPanel.SuspendLayout()
        Me.continuePanel.SuspendLayout()
        Me.PutAwayBinListPanel.SuspendLayout()
        Me.PutAwayItemPanel.SuspendLayout()
        Me.retrieveCompletePanel.SuspendLayout()
        Me.putAwayPartListPanel.SuspendLayout()
        Me.putAwayToBinListPanel.SuspendLayout()
        Me.FromCartListPanel.SuspendLayout()
        Me.replenishmentCompletePanel.SuspendLayout()
        Me.ToBinMessagePanel.SuspendLayout()
        Me.PutAwayAssetPanel.SuspendLayout()
        Me.PutAwayLotPanel.SuspendLayout()
        Me.noInventoryContinuePanel.SuspendLayout()
        Me.notAvailableReplenishmentPanel.SuspendLayout()
        Me.SuspendLayout()
        '
        'openGuidedOrderPick
        '
        Me.openGuidedOrderPick.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.openGuidedOrderPick.Controls.Add(Me.ListBoxMobile1)
        Me.openGuidedOrderPick.Controls.Add(Me.SButton1)
        Me.openGuidedOrderPick.Location = New System.Drawing.Point(0, 0)
        Me.openGuidedOrderPick.Name = "openGuidedOrderPick"
        Me.openGuidedOrderPick.Size = New System.Drawing.Size(228, 289)
        '
        'ListBoxMobile1
        '
        Me.ListBoxMobile1.BackgroundImage = Nothing
        Me.ListBoxMobile1.Location = New System.Drawing.Point(0, 46)
        Me.ListBoxMobile1.Name = "ListBoxMobile1"
        Me.ListBoxMobile1.Size = New System.Drawing.Size(228, 212)
        Me.ListBoxMobile1.TabIndex = 2
        Me.ListBoxMobile1.Text = "ListBoxMobile1"
        '
        'SButton1
        '
        Me.SButton1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.SButton1.Location = New System.Drawing.Point(3, 264)
        Me.SButton1.Name = "SButton1"
        Me.SButton1.Size = New System.Drawing.Size(222, 22)
        Me.SButton1.TabIndex = 0
        Me.SButton1.Text = "Start"
        '
        'landingList
        '
        Me.landingList.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.landingList.Controls.Add(Me.partListBox)
        Me.landingList.Controls.Add(Me.landingRefresh)
        Me.landingList.Controls.Add(Me.startReplenishmentBtn)
        Me.landingList.Controls.Add(Me.Label1)
        Me.landingList.Location = New System.Drawing.Point(249, 3)
        Me.landingList.Name = "landingList"
        Me.landingList.Size = New System.Drawing.Size(240, 290)
        '
        'partListBox
        '
        Me.partListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.partListBox.BackgroundImage = Nothing
        Me.partListBox.Location = New System.Drawing.Point(0, 18)
        Me.partListBox.Name = "partListBox"
        Me.partListBox.Size = New System.Drawing.Size(240, 241)
        Me.partListBox.TabIndex = 1
        Me.partListBox.Text = "ListBoxMobile2"
        '
        'landingRefresh
        '
        Me.landingRefresh.Image = CType(resources.GetObject("landingRefresh.Image"), System.Drawing.Image)
        Me.landingRefresh.Location = New System.Drawing.Point(220, 0)
        Me.landingRefresh.Name = "landingRefresh"
        Me.landingRefresh.Size = New System.Drawing.Size(20, 20)
        Me.landingRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'startReplenishmentBtn
        '
        Me.startReplenishmentBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.startReplenishmentBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.startReplenishmentBtn.Disabled = False
        Me.startReplenishmentBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.startReplenishmentBtn.Location = New System.Drawing.Point(3, 265)
        Me.startReplenishmentBtn.Name = "startReplenishmentBtn"
        Me.startReplenishmentBtn.Size = New System.Drawing.Size(234, 22)
        Me.startReplenishmentBtn.TabIndex = 0
        Me.startReplenishmentBtn.Text = "Start"
        '
        'Label1
        '
        Me.Label1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label1.Location = New System.Drawing.Point(0, 0)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(214, 20)
        Me.Label1.Text = "Select Parts To Replenish"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PartInfoPanel
        '
        Me.PartInfoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PartInfoPanel.Controls.Add(Me.partInfoLabel)
        Me.PartInfoPanel.Controls.Add(Me.closePartInfo)
        Me.PartInfoPanel.Location = New System.Drawing.Point(741, 299)
        Me.PartInfoPanel.Name = "PartInfoPanel"
        Me.PartInfoPanel.Size = New System.Drawing.Size(240, 290)
        '
        'partInfoLabel
        '
        Me.partInfoLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.partInfoLabel.Location = New System.Drawing.Point(3, 3)
        Me.partInfoLabel.Name = "partInfoLabel"
        Me.partInfoLabel.Size = New System.Drawing.Size(234, 20)
        Me.partInfoLabel.Text = "[PARTNAME PLACEHOLDER]"
        Me.partInfoLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'closePartInfo
        '
        Me.closePartInfo.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.closePartInfo.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.closePartInfo.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.closePartInfo.Location = New System.Drawing.Point(3, 265)
        Me.closePartInfo.Name = "closePartInfo"
        Me.closePartInfo.Size = New System.Drawing.Size(234, 22)
        Me.closePartInfo.TabIndex = 1
        Me.closePartInfo.Text = "Close"
        '
        'fromBinListPanel
        '
        Me.fromBinListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.fromBinListPanel.Controls.Add(Me.fromBinListBox)
        Me.fromBinListPanel.Controls.Add(Me.fromBinListTextBox)
        Me.fromBinListPanel.Controls.Add(Me.Label2)
        Me.fromBinListPanel.Location = New System.Drawing.Point(3, 592)
        Me.fromBinListPanel.Name = "fromBinListPanel"
        Me.fromBinListPanel.Size = New System.Drawing.Size(240, 290)
        '
        'fromBinListBox
        '
        Me.fromBinListBox.BackgroundImage = Nothing
        Me.fromBinListBox.Location = New System.Drawing.Point(0, 32)
        Me.fromBinListBox.Name = "fromBinListBox"
        Me.fromBinListBox.Size = New System.Drawing.Size(240, 258)
        Me.fromBinListBox.TabIndex = 3
        Me.fromBinListBox.Text = "ListBoxMobile3"
        '
        'fromBinListTextBox
        '
        Me.fromBinListTextBox.Location = New System.Drawing.Point(47, 3)
        Me.fromBinListTextBox.Name = "fromBinListTextBox"
        Me.fromBinListTextBox.Size = New System.Drawing.Size(190, 23)
        Me.fromBinListTextBox.TabIndex = 2
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(3, 5)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(38, 20)
        Me.Label2.Text = "Bin:"
        Me.Label2.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'replenishPartList
        '
        Me.replenishPartList.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.replenishPartList.Controls.Add(Me.TextBox2)
        Me.replenishPartList.Controls.Add(Me.Label3)
        Me.replenishPartList.Controls.Add(Me.ListBoxMobile4)
        Me.replenishPartList.Location = New System.Drawing.Point(249, 592)
        Me.replenishPartList.Name = "replenishPartList"
        Me.replenishPartList.Size = New System.Drawing.Size(240, 290)
        '
        'TextBox2
        '
        Me.TextBox2.Location = New System.Drawing.Point(47, 3)
        Me.TextBox2.Name = "TextBox2"
        Me.TextBox2.Size = New System.Drawing.Size(190, 23)
        Me.TextBox2.TabIndex = 6
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(3, 5)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(38, 20)
        Me.Label3.Text = "Part:"
        Me.Label3.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListBoxMobile4
        '
        Me.ListBoxMobile4.BackgroundImage = Nothing
        Me.ListBoxMobile4.Location = New System.Drawing.Point(0, 32)
        Me.ListBoxMobile4.Name = "ListBoxMobile4"
        Me.ListBoxMobile4.Size = New System.Drawing.Size(240, 258)
        Me.ListBoxMobile4.TabIndex = 4
        Me.ListBoxMobile4.Text = "ListBoxMobile4"
        '
        'itemFieldsPanel
        '
        Me.itemFieldsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.itemFieldsPanel.Controls.Add(Me.qtyInBinLabel1)
        Me.itemFieldsPanel.Controls.Add(Me.itemQTYFromTextBox)
        Me.itemFieldsPanel.Controls.Add(Me.Label9)
        Me.itemFieldsPanel.Location = New System.Drawing.Point(249, 296)
        Me.itemFieldsPanel.Name = "itemFieldsPanel"
        Me.itemFieldsPanel.Size = New System.Drawing.Size(240, 80)
        '
        'qtyInBinLabel1
        '
        Me.qtyInBinLabel1.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.qtyInBinLabel1.Location = New System.Drawing.Point(3, 29)
        Me.qtyInBinLabel1.Name = "qtyInBinLabel1"
        Me.qtyInBinLabel1.Size = New System.Drawing.Size(156, 20)
        Me.qtyInBinLabel1.Text = "QTY In Bin: [QTY]"
        '
        'itemQTYFromTextBox
        '
        Me.itemQTYFromTextBox.Location = New System.Drawing.Point(47, 3)
        Me.itemQTYFromTextBox.Name = "itemQTYFromTextBox"
        Me.itemQTYFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.itemQTYFromTextBox.TabIndex = 12
        '
        'Label9
        '
        Me.Label9.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label9.Location = New System.Drawing.Point(3, 5)
        Me.Label9.Name = "Label9"
        Me.Label9.Size = New System.Drawing.Size(38, 20)
        Me.Label9.Text = "QTY:"
        Me.Label9.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(3, 5)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(38, 20)
        Me.Label4.Text = "Bin:"
        Me.Label4.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'fromBinTextBox
        '
        Me.fromBinTextBox.Location = New System.Drawing.Point(47, 3)
        Me.fromBinTextBox.Name = "fromBinTextBox"
        Me.fromBinTextBox.Size = New System.Drawing.Size(190, 23)
        Me.fromBinTextBox.TabIndex = 4
        '
        'scanFromBinLabel
        '
        Me.scanFromBinLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.scanFromBinLabel.Location = New System.Drawing.Point(3, 29)
        Me.scanFromBinLabel.Name = "scanFromBinLabel"
        Me.scanFromBinLabel.Size = New System.Drawing.Size(234, 20)
        Me.scanFromBinLabel.Text = "Scan Bin: [BIN]"
        '
        'scanPartLabel
        '
        Me.scanPartLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.scanPartLabel.Location = New System.Drawing.Point(3, 101)
        Me.scanPartLabel.Name = "scanPartLabel"
        Me.scanPartLabel.Size = New System.Drawing.Size(234, 20)
        Me.scanPartLabel.Text = "Scan Part: [PART]"
        '
        'partFieldsPlaceholder
        '
        Me.partFieldsPlaceholder.BackColor = System.Drawing.Color.Lime
        Me.partFieldsPlaceholder.Location = New System.Drawing.Point(0, 124)
        Me.partFieldsPlaceholder.Name = "partFieldsPlaceholder"
        Me.partFieldsPlaceholder.Size = New System.Drawing.Size(240, 80)
        '
        'guidedBinPanel
        '
        Me.guidedBinPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.guidedBinPanel.Controls.Add(Me.fromBinTags)
        Me.guidedBinPanel.Controls.Add(Me.pickSaveReplenishBtn)
        Me.guidedBinPanel.Controls.Add(Me.cartPlaceholderPanel)
        Me.guidedBinPanel.Controls.Add(Me.qtyNeededLabel)
        Me.guidedBinPanel.Controls.Add(Me.partFieldsPlaceholder)
        Me.guidedBinPanel.Controls.Add(Me.scanPartLabel)
        Me.guidedBinPanel.Controls.Add(Me.partNameFromTextBox)
        Me.guidedBinPanel.Controls.Add(Me.Label7)
        Me.guidedBinPanel.Controls.Add(Me.scanFromBinLabel)
        Me.guidedBinPanel.Controls.Add(Me.fromBinTextBox)
        Me.guidedBinPanel.Controls.Add(Me.Label4)
        Me.guidedBinPanel.Location = New System.Drawing.Point(3, 296)
        Me.guidedBinPanel.Name = "guidedBinPanel"
        Me.guidedBinPanel.Size = New System.Drawing.Size(240, 290)
        '
        'fromBinTags
        '
        Me.fromBinTags.Location = New System.Drawing.Point(3, 52)
        Me.fromBinTags.Name = "fromBinTags"
        Me.fromBinTags.Size = New System.Drawing.Size(234, 20)
        Me.fromBinTags.TabIndex = 33
        Me.fromBinTags.Text = "TagsView1"
        '
        'pickSaveReplenishBtn
        '
        Me.pickSaveReplenishBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.pickSaveReplenishBtn.Location = New System.Drawing.Point(0, 265)
        Me.pickSaveReplenishBtn.Name = "pickSaveReplenishBtn"
        Me.pickSaveReplenishBtn.Size = New System.Drawing.Size(240, 25)
        Me.pickSaveReplenishBtn.TabIndex = 24
        Me.pickSaveReplenishBtn.Text = "SegmentedButton1"
        '
        'cartPlaceholderPanel
        '
        Me.cartPlaceholderPanel.BackColor = System.Drawing.Color.Lime
        Me.cartPlaceholderPanel.Location = New System.Drawing.Point(0, 227)
        Me.cartPlaceholderPanel.Name = "cartPlaceholderPanel"
        Me.cartPlaceholderPanel.Size = New System.Drawing.Size(240, 32)
        '
        'qtyNeededLabel
        '
        Me.qtyNeededLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.qtyNeededLabel.Location = New System.Drawing.Point(3, 207)
        Me.qtyNeededLabel.Name = "qtyNeededLabel"
        Me.qtyNeededLabel.Size = New System.Drawing.Size(234, 20)
        Me.qtyNeededLabel.Text = "QTY Needed: [QTY]"
        '
        'partNameFromTextBox
        '
        Me.partNameFromTextBox.Location = New System.Drawing.Point(47, 75)
        Me.partNameFromTextBox.Name = "partNameFromTextBox"
        Me.partNameFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.partNameFromTextBox.TabIndex = 10
        '
        'Label7
        '
        Me.Label7.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label7.Location = New System.Drawing.Point(3, 77)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(38, 20)
        Me.Label7.Text = "Part:"
        Me.Label7.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'assetFieldsPanel
        '
        Me.assetFieldsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.assetFieldsPanel.Controls.Add(Me.qtyInBinLabel2)
        Me.assetFieldsPanel.Controls.Add(Me.assetFromTextBox)
        Me.assetFieldsPanel.Controls.Add(Me.label)
        Me.assetFieldsPanel.Location = New System.Drawing.Point(249, 382)
        Me.assetFieldsPanel.Name = "assetFieldsPanel"
        Me.assetFieldsPanel.Size = New System.Drawing.Size(240, 80)
        '
        'qtyInBinLabel2
        '
        Me.qtyInBinLabel2.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.qtyInBinLabel2.Location = New System.Drawing.Point(3, 29)
        Me.qtyInBinLabel2.Name = "qtyInBinLabel2"
        Me.qtyInBinLabel2.Size = New System.Drawing.Size(156, 20)
        Me.qtyInBinLabel2.Text = "QTY In Bin: [QTY]"
        '
        'assetFromTextBox
        '
        Me.assetFromTextBox.Location = New System.Drawing.Point(47, 3)
        Me.assetFromTextBox.Name = "assetFromTextBox"
        Me.assetFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.assetFromTextBox.TabIndex = 12
        '
        'label
        '
        Me.label.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.label.Location = New System.Drawing.Point(3, 5)
        Me.label.Name = "label"
        Me.label.Size = New System.Drawing.Size(38, 20)
        Me.label.Text = "SN:"
        Me.label.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'lotFieldsPanel
        '
        Me.lotFieldsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.lotFieldsPanel.Controls.Add(Me.lotQTYFromTextBox)
        Me.lotFieldsPanel.Controls.Add(Me.Label14)
        Me.lotFieldsPanel.Controls.Add(Me.qtyInBinLabel3)
        Me.lotFieldsPanel.Controls.Add(Me.lotNumberFromTextBox)
        Me.lotFieldsPanel.Controls.Add(Me.Label13)
        Me.lotFieldsPanel.Location = New System.Drawing.Point(249, 468)
        Me.lotFieldsPanel.Name = "lotFieldsPanel"
        Me.lotFieldsPanel.Size = New System.Drawing.Size(240, 80)
        '
        'lotQTYFromTextBox
        '
        Me.lotQTYFromTextBox.Location = New System.Drawing.Point(47, 32)
        Me.lotQTYFromTextBox.Name = "lotQTYFromTextBox"
        Me.lotQTYFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.lotQTYFromTextBox.TabIndex = 15
        '
        'Label14
        '
        Me.Label14.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label14.Location = New System.Drawing.Point(3, 34)
        Me.Label14.Name = "Label14"
        Me.Label14.Size = New System.Drawing.Size(38, 20)
        Me.Label14.Text = "QTY:"
        Me.Label14.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'qtyInBinLabel3
        '
        Me.qtyInBinLabel3.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.qtyInBinLabel3.Location = New System.Drawing.Point(3, 58)
        Me.qtyInBinLabel3.Name = "qtyInBinLabel3"
        Me.qtyInBinLabel3.Size = New System.Drawing.Size(156, 20)
        Me.qtyInBinLabel3.Text = "QTY In Bin: [QTY]"
        '
        'lotNumberFromTextBox
        '
        Me.lotNumberFromTextBox.Location = New System.Drawing.Point(59, 3)
        Me.lotNumberFromTextBox.Name = "lotNumberFromTextBox"
        Me.lotNumberFromTextBox.Size = New System.Drawing.Size(178, 23)
        Me.lotNumberFromTextBox.TabIndex = 12
        '
        'Label13
        '
        Me.Label13.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label13.Location = New System.Drawing.Point(3, 6)
        Me.Label13.Name = "Label13"
        Me.Label13.Size = New System.Drawing.Size(50, 20)
        Me.Label13.Text = "Lot #:"
        Me.Label13.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'emptyFieldsPanel
        '
        Me.emptyFieldsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.emptyFieldsPanel.Location = New System.Drawing.Point(492, 468)
        Me.emptyFieldsPanel.Name = "emptyFieldsPanel"
        Me.emptyFieldsPanel.Size = New System.Drawing.Size(240, 80)
        '
        'cartPanel
        '
        Me.cartPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cartPanel.Controls.Add(Me.cartCancelContinueBtn)
        Me.cartPanel.Controls.Add(Me.cartContent)
        Me.cartPanel.Controls.Add(Me.cartYesNoBtn)
        Me.cartPanel.Controls.Add(Me.Label18)
        Me.cartPanel.Location = New System.Drawing.Point(741, 3)
        Me.cartPanel.Name = "cartPanel"
        Me.cartPanel.Size = New System.Drawing.Size(240, 290)
        '
        'cartCancelContinueBtn
        '
        Me.cartCancelContinueBtn.Location = New System.Drawing.Point(0, 265)
        Me.cartCancelContinueBtn.Name = "cartCancelContinueBtn"
        Me.cartCancelContinueBtn.Selectable = False
        Me.cartCancelContinueBtn.Size = New System.Drawing.Size(240, 25)
        Me.cartCancelContinueBtn.TabIndex = 3
        Me.cartCancelContinueBtn.Text = "SegmentedButton1"
        '
        'cartContent
        '
        Me.cartContent.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cartContent.BackColor = System.Drawing.Color.Lime
        Me.cartContent.Location = New System.Drawing.Point(0, 62)
        Me.cartContent.Name = "cartContent"
        Me.cartContent.Size = New System.Drawing.Size(240, 203)
        '
        'cartYesNoBtn
        '
        Me.cartYesNoBtn.Location = New System.Drawing.Point(0, 32)
        Me.cartYesNoBtn.Name = "cartYesNoBtn"
        Me.cartYesNoBtn.Selectable = True
        Me.cartYesNoBtn.Size = New System.Drawing.Size(240, 25)
        Me.cartYesNoBtn.TabIndex = 1
        Me.cartYesNoBtn.Text = "SegmentedButton1"
        '
        'Label18
        '
        Me.Label18.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label18.Location = New System.Drawing.Point(3, 0)
        Me.Label18.Name = "Label18"
        Me.Label18.Size = New System.Drawing.Size(234, 33)
        Me.Label18.Text = "Are you using a cart for this replenishment?"
        Me.Label18.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'inProgressPanel
        '
        Me.inProgressPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.inProgressPanel.Controls.Add(Me.inProgressListBox)
        Me.inProgressPanel.Controls.Add(Me.Label16)
        Me.inProgressPanel.Controls.Add(Me.inProgressStartBtn)
        Me.inProgressPanel.Controls.Add(Me.inProgressRefresh)
        Me.inProgressPanel.Location = New System.Drawing.Point(495, 3)
        Me.inProgressPanel.Name = "inProgressPanel"
        Me.inProgressPanel.Size = New System.Drawing.Size(240, 290)
        '
        'inProgressListBox
        '
        Me.inProgressListBox.BackgroundImage = Nothing
        Me.inProgressListBox.Location = New System.Drawing.Point(0, 18)
        Me.inProgressListBox.Name = "inProgressListBox"
        Me.inProgressListBox.Size = New System.Drawing.Size(240, 241)
        Me.inProgressListBox.TabIndex = 2
        Me.inProgressListBox.Text = "ListBoxMobile2"
        '
        'Label16
        '
        Me.Label16.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label16.Location = New System.Drawing.Point(3, 0)
        Me.Label16.Name = "Label16"
        Me.Label16.Size = New System.Drawing.Size(211, 20)
        Me.Label16.Text = "Resume Replenishment"
        Me.Label16.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'inProgressStartBtn
        '
        Me.inProgressStartBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.inProgressStartBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.inProgressStartBtn.Disabled = True
        Me.inProgressStartBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.inProgressStartBtn.Location = New System.Drawing.Point(3, 265)
        Me.inProgressStartBtn.Name = "inProgressStartBtn"
        Me.inProgressStartBtn.Size = New System.Drawing.Size(234, 22)
        Me.inProgressStartBtn.TabIndex = 1
        Me.inProgressStartBtn.Text = "Resume"
        '
        'inProgressRefresh
        '
        Me.inProgressRefresh.Image = CType(resources.GetObject("inProgressRefresh.Image"), System.Drawing.Image)
        Me.inProgressRefresh.Location = New System.Drawing.Point(220, 0)
        Me.inProgressRefresh.Name = "inProgressRefresh"
        Me.inProgressRefresh.Size = New System.Drawing.Size(20, 20)
        Me.inProgressRefresh.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'noReplenishmentsPanel
        '
        Me.noReplenishmentsPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.noReplenishmentsPanel.Controls.Add(Me.Label17)
        Me.noReplenishmentsPanel.Controls.Add(Me.refreshEmptyBtn)
        Me.noReplenishmentsPanel.Controls.Add(Me.PictureBox1)
        Me.noReplenishmentsPanel.Location = New System.Drawing.Point(495, 592)
        Me.noReplenishmentsPanel.Name = "noReplenishmentsPanel"
        Me.noReplenishmentsPanel.Size = New System.Drawing.Size(240, 290)
        '
        'Label17
        '
        Me.Label17.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label17.Location = New System.Drawing.Point(0, 181)
        Me.Label17.Name = "Label17"
        Me.Label17.Size = New System.Drawing.Size(240, 43)
        Me.Label17.Text = "There are no replenishments at this time..."
        Me.Label17.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'refreshEmptyBtn
        '
        Me.refreshEmptyBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.refreshEmptyBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.refreshEmptyBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.refreshEmptyBtn.Location = New System.Drawing.Point(3, 265)
        Me.refreshEmptyBtn.Name = "refreshEmptyBtn"
        Me.refreshEmptyBtn.Size = New System.Drawing.Size(234, 22)
        Me.refreshEmptyBtn.TabIndex = 1
        Me.refreshEmptyBtn.Text = "Refresh"
        '
        'PictureBox1
        '
        Me.PictureBox1.Image = CType(resources.GetObject("PictureBox1.Image"), System.Drawing.Image)
        Me.PictureBox1.Location = New System.Drawing.Point(0, 0)
        Me.PictureBox1.Name = "PictureBox1"
        Me.PictureBox1.Size = New System.Drawing.Size(240, 213)
        Me.PictureBox1.SizeMode = System.Windows.Forms.PictureBoxSizeMode.CenterImage
        '
        'usingCartPanel
        '
        Me.usingCartPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.usingCartPanel.Controls.Add(Me.cartScanMessage)
        Me.usingCartPanel.Controls.Add(Me.cartMessageLabel)
        Me.usingCartPanel.Controls.Add(Me.cartListBox)
        Me.usingCartPanel.Controls.Add(Me.showCartLookupBtn)
        Me.usingCartPanel.Controls.Add(Me.cartTextBox)
        Me.usingCartPanel.Controls.Add(Me.Label20)
        Me.usingCartPanel.Location = New System.Drawing.Point(987, 3)
        Me.usingCartPanel.Name = "usingCartPanel"
        Me.usingCartPanel.Size = New System.Drawing.Size(240, 179)
        '
        'cartScanMessage
        '
        Me.cartScanMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cartScanMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cartScanMessage.ForeColor = System.Drawing.Color.White
        Me.cartScanMessage.Location = New System.Drawing.Point(0, 26)
        Me.cartScanMessage.Name = "cartScanMessage"
        Me.cartScanMessage.Size = New System.Drawing.Size(240, 17)
        Me.cartScanMessage.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cartMessageLabel
        '
        Me.cartMessageLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cartMessageLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 8.0!, System.Drawing.FontStyle.Regular)
        Me.cartMessageLabel.Location = New System.Drawing.Point(0, 164)
        Me.cartMessageLabel.Name = "cartMessageLabel"
        Me.cartMessageLabel.Size = New System.Drawing.Size(240, 19)
        Me.cartMessageLabel.Text = "Please scan the carts you would like to use."
        Me.cartMessageLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cartListBox
        '
        Me.cartListBox.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cartListBox.BackgroundImage = Nothing
        Me.cartListBox.Location = New System.Drawing.Point(0, 46)
        Me.cartListBox.Name = "cartListBox"
        Me.cartListBox.Size = New System.Drawing.Size(240, 115)
        Me.cartListBox.TabIndex = 5
        Me.cartListBox.Text = "ListBoxMobile2"
        '
        'showCartLookupBtn
        '
        Me.showCartLookupBtn.Location = New System.Drawing.Point(177, 3)
        Me.showCartLookupBtn.Name = "showCartLookupBtn"
        Me.showCartLookupBtn.Size = New System.Drawing.Size(60, 22)
        Me.showCartLookupBtn.TabIndex = 3
        Me.showCartLookupBtn.Text = "Lookup"
        '
        'cartTextBox
        '
        Me.cartTextBox.Location = New System.Drawing.Point(49, 3)
        Me.cartTextBox.Name = "cartTextBox"
        Me.cartTextBox.Size = New System.Drawing.Size(122, 23)
        Me.cartTextBox.TabIndex = 1
        '
        'Label20
        '
        Me.Label20.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label20.Location = New System.Drawing.Point(0, 5)
        Me.Label20.Name = "Label20"
        Me.Label20.Size = New System.Drawing.Size(43, 20)
        Me.Label20.Text = "Cart:"
        Me.Label20.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'notUsingCartPanel
        '
        Me.notUsingCartPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.notUsingCartPanel.Controls.Add(Me.Label19)
        Me.notUsingCartPanel.Location = New System.Drawing.Point(987, 188)
        Me.notUsingCartPanel.Name = "notUsingCartPanel"
        Me.notUsingCartPanel.Size = New System.Drawing.Size(240, 179)
        '
        'Label19
        '
        Me.Label19.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label19.Location = New System.Drawing.Point(0, 66)
        Me.Label19.Name = "Label19"
        Me.Label19.Size = New System.Drawing.Size(240, 39)
        Me.Label19.Text = "Click continue or hit enter to start this replenishment."
        Me.Label19.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cartLookupPanel
        '
        Me.cartLookupPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cartLookupPanel.Controls.Add(Me.cartLookupList)
        Me.cartLookupPanel.Controls.Add(Me.cartLookupCancelRefresh)
        Me.cartLookupPanel.Location = New System.Drawing.Point(741, 592)
        Me.cartLookupPanel.Name = "cartLookupPanel"
        Me.cartLookupPanel.Size = New System.Drawing.Size(240, 290)
        '
        'cartLookupList
        '
        Me.cartLookupList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.cartLookupList.BackgroundImage = Nothing
        Me.cartLookupList.Location = New System.Drawing.Point(0, 0)
        Me.cartLookupList.Name = "cartLookupList"
        Me.cartLookupList.Size = New System.Drawing.Size(240, 256)
        Me.cartLookupList.TabIndex = 1
        Me.cartLookupList.Text = "ListBoxMobile2"
        '
        'cartLookupCancelRefresh
        '
        Me.cartLookupCancelRefresh.Location = New System.Drawing.Point(0, 262)
        Me.cartLookupCancelRefresh.Name = "cartLookupCancelRefresh"
        Me.cartLookupCancelRefresh.Size = New System.Drawing.Size(240, 25)
        Me.cartLookupCancelRefresh.TabIndex = 0
        Me.cartLookupCancelRefresh.Text = "SegmentedButton1"
        '
        'landingMenu
        '
        Me.landingMenu.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.landingMenu.Controls.Add(Me.replenishmentMenuBtn)
        Me.landingMenu.Location = New System.Drawing.Point(3, 3)
        Me.landingMenu.Name = "landingMenu"
        Me.landingMenu.Size = New System.Drawing.Size(240, 290)
        '
        'replenishmentMenuBtn
        '
        Me.replenishmentMenuBtn.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.replenishmentMenuBtn.Location = New System.Drawing.Point(3, 3)
        Me.replenishmentMenuBtn.Name = "replenishmentMenuBtn"
        Me.replenishmentMenuBtn.Size = New System.Drawing.Size(234, 284)
        Me.replenishmentMenuBtn.TabIndex = 0
        Me.replenishmentMenuBtn.Text = "replenishmentMenuBtn"
        '
        'cartScanPanel
        '
        Me.cartScanPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cartScanPanel.Controls.Add(Me.cartFromTextBox)
        Me.cartScanPanel.Controls.Add(Me.Label6)
        Me.cartScanPanel.Location = New System.Drawing.Point(495, 299)
        Me.cartScanPanel.Name = "cartScanPanel"
        Me.cartScanPanel.Size = New System.Drawing.Size(240, 32)
        '
        'cartFromTextBox
        '
        Me.cartFromTextBox.Location = New System.Drawing.Point(47, 3)
        Me.cartFromTextBox.Name = "cartFromTextBox"
        Me.cartFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.cartFromTextBox.TabIndex = 14
        '
        'Label6
        '
        Me.Label6.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label6.Location = New System.Drawing.Point(3, 5)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(38, 20)
        Me.Label6.Text = "Cart:"
        Me.Label6.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'cartMessagePanel
        '
        Me.cartMessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cartMessagePanel.Controls.Add(Me.cartFromLabel)
        Me.cartMessagePanel.Location = New System.Drawing.Point(495, 335)
        Me.cartMessagePanel.Name = "cartMessagePanel"
        Me.cartMessagePanel.Size = New System.Drawing.Size(240, 32)
        '
        'cartFromLabel
        '
        Me.cartFromLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.cartFromLabel.Location = New System.Drawing.Point(3, -1)
        Me.cartFromLabel.Name = "cartFromLabel"
        Me.cartFromLabel.Size = New System.Drawing.Size(234, 34)
        Me.cartFromLabel.Text = "This part will be put in cart: [CART]"
        Me.cartFromLabel.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'cartNoPanel
        '
        Me.cartNoPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.cartNoPanel.Location = New System.Drawing.Point(495, 371)
        Me.cartNoPanel.Name = "cartNoPanel"
        Me.cartNoPanel.Size = New System.Drawing.Size(240, 32)
        '
        'doneMenuPanel
        '
        Me.doneMenuPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.doneMenuPanel.Controls.Add(Me.doneMenu)
        Me.doneMenuPanel.Location = New System.Drawing.Point(987, 592)
        Me.doneMenuPanel.Name = "doneMenuPanel"
        Me.doneMenuPanel.Size = New System.Drawing.Size(240, 290)
        '
        'doneMenu
        '
        Me.doneMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.doneMenu.Location = New System.Drawing.Point(3, 3)
        Me.doneMenu.Name = "doneMenu"
        Me.doneMenu.Size = New System.Drawing.Size(234, 284)
        Me.doneMenu.TabIndex = 0
        Me.doneMenu.Text = "SegmentedButton1"
        '
        'putAwayPanel
        '
        Me.putAwayPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.putAwayPanel.Controls.Add(Me.scanCartMessage)
        Me.putAwayPanel.Controls.Add(Me.putAwayBinTextBox)
        Me.putAwayPanel.Controls.Add(Me.putAwaySegmentedBtn)
        Me.putAwayPanel.Controls.Add(Me.putAwayPlaceholder)
        Me.putAwayPanel.Controls.Add(Me.Label5)
        Me.putAwayPanel.Controls.Add(Me.putAwayCartFromTextBox)
        Me.putAwayPanel.Controls.Add(Me.Label10)
        Me.putAwayPanel.Controls.Add(Me.putAwayPartMessage)
        Me.putAwayPanel.Controls.Add(Me.putAwayPartNameTextBox)
        Me.putAwayPanel.Controls.Add(Me.Label12)
        Me.putAwayPanel.Location = New System.Drawing.Point(1233, 296)
        Me.putAwayPanel.Name = "putAwayPanel"
        Me.putAwayPanel.Size = New System.Drawing.Size(240, 290)
        '
        'scanCartMessage
        '
        Me.scanCartMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.scanCartMessage.Location = New System.Drawing.Point(3, 29)
        Me.scanCartMessage.Name = "scanCartMessage"
        Me.scanCartMessage.Size = New System.Drawing.Size(234, 20)
        Me.scanCartMessage.Text = "Scan Cart: [CART]"
        '
        'putAwayBinTextBox
        '
        Me.putAwayBinTextBox.Location = New System.Drawing.Point(47, 101)
        Me.putAwayBinTextBox.Name = "putAwayBinTextBox"
        Me.putAwayBinTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwayBinTextBox.TabIndex = 42
        '
        'putAwaySegmentedBtn
        '
        Me.putAwaySegmentedBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwaySegmentedBtn.Location = New System.Drawing.Point(0, 262)
        Me.putAwaySegmentedBtn.Name = "putAwaySegmentedBtn"
        Me.putAwaySegmentedBtn.Size = New System.Drawing.Size(240, 25)
        Me.putAwaySegmentedBtn.TabIndex = 45
        Me.putAwaySegmentedBtn.Text = "SegmentedButton1"
        '
        'putAwayPlaceholder
        '
        Me.putAwayPlaceholder.BackColor = System.Drawing.Color.Lime
        Me.putAwayPlaceholder.Location = New System.Drawing.Point(0, 126)
        Me.putAwayPlaceholder.Name = "putAwayPlaceholder"
        Me.putAwayPlaceholder.Size = New System.Drawing.Size(240, 133)
        '
        'Label5
        '
        Me.Label5.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label5.Location = New System.Drawing.Point(3, 103)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(38, 20)
        Me.Label5.Text = "Bin:"
        Me.Label5.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'putAwayCartFromTextBox
        '
        Me.putAwayCartFromTextBox.Location = New System.Drawing.Point(47, 3)
        Me.putAwayCartFromTextBox.Name = "putAwayCartFromTextBox"
        Me.putAwayCartFromTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwayCartFromTextBox.TabIndex = 10
        '
        'Label10
        '
        Me.Label10.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label10.Location = New System.Drawing.Point(3, 5)
        Me.Label10.Name = "Label10"
        Me.Label10.Size = New System.Drawing.Size(38, 20)
        Me.Label10.Text = "Cart:"
        Me.Label10.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'putAwayPartMessage
        '
        Me.putAwayPartMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayPartMessage.Location = New System.Drawing.Point(3, 78)
        Me.putAwayPartMessage.Name = "putAwayPartMessage"
        Me.putAwayPartMessage.Size = New System.Drawing.Size(234, 20)
        Me.putAwayPartMessage.Text = "Scan Part: [PART]"
        '
        'putAwayPartNameTextBox
        '
        Me.putAwayPartNameTextBox.Location = New System.Drawing.Point(47, 52)
        Me.putAwayPartNameTextBox.Name = "putAwayPartNameTextBox"
        Me.putAwayPartNameTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwayPartNameTextBox.TabIndex = 4
        '
        'Label12
        '
        Me.Label12.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label12.Location = New System.Drawing.Point(3, 54)
        Me.Label12.Name = "Label12"
        Me.Label12.Size = New System.Drawing.Size(38, 20)
        Me.Label12.Text = "Part:"
        Me.Label12.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'continuePanel
        '
        Me.continuePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.continuePanel.Controls.Add(Me.Label15)
        Me.continuePanel.Controls.Add(Me.Label8)
        Me.continuePanel.Controls.Add(Me.continueMenu)
        Me.continuePanel.Location = New System.Drawing.Point(1233, 3)
        Me.continuePanel.Name = "continuePanel"
        Me.continuePanel.Size = New System.Drawing.Size(240, 290)
        '
        'Label15
        '
        Me.Label15.Location = New System.Drawing.Point(0, 264)
        Me.Label15.Name = "Label15"
        Me.Label15.Size = New System.Drawing.Size(240, 20)
        Me.Label15.Text = "Do you wish to continue?"
        Me.Label15.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label8
        '
        Me.Label8.Location = New System.Drawing.Point(0, 7)
        Me.Label8.Name = "Label8"
        Me.Label8.Size = New System.Drawing.Size(240, 68)
        Me.Label8.Text = "By continuing with this replenishment you will start moving the parts that you ha" & _
            "ve grabbed to the bins that are below their desired QTY."
        Me.Label8.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'continueMenu
        '
        Me.continueMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.continueMenu.Location = New System.Drawing.Point(3, 3)
        Me.continueMenu.Name = "continueMenu"
        Me.continueMenu.Size = New System.Drawing.Size(234, 284)
        Me.continueMenu.TabIndex = 0
        Me.continueMenu.Text = "SegmentedButton1"
        '
        'PutAwayBinListPanel
        '
        Me.PutAwayBinListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PutAwayBinListPanel.Controls.Add(Me.toBinList)
        Me.PutAwayBinListPanel.Controls.Add(Me.Label26)
        Me.PutAwayBinListPanel.Location = New System.Drawing.Point(1476, 296)
        Me.PutAwayBinListPanel.Name = "PutAwayBinListPanel"
        Me.PutAwayBinListPanel.Size = New System.Drawing.Size(240, 129)
        '
        'toBinList
        '
        Me.toBinList.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.toBinList.BackgroundImage = Nothing
        Me.toBinList.Location = New System.Drawing.Point(3, 16)
        Me.toBinList.Name = "toBinList"
        Me.toBinList.Size = New System.Drawing.Size(234, 110)
        Me.toBinList.TabIndex = 0
        Me.toBinList.Text = "ListBoxMobile2"
        '
        'Label26
        '
        Me.Label26.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.Label26.Location = New System.Drawing.Point(3, 0)
        Me.Label26.Name = "Label26"
        Me.Label26.Size = New System.Drawing.Size(234, 20)
        Me.Label26.Text = "Please select a destination bin."
        Me.Label26.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'PutAwayItemPanel
        '
        Me.PutAwayItemPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PutAwayItemPanel.Controls.Add(Me.putAwayItemQTYNeededLabel)
        Me.PutAwayItemPanel.Controls.Add(Me.putAwayItemQTYAvailableLabel)
        Me.PutAwayItemPanel.Controls.Add(Me.putAwayItemQTYTextBox)
        Me.PutAwayItemPanel.Controls.Add(Me.Label22)
        Me.PutAwayItemPanel.Location = New System.Drawing.Point(1722, 296)
        Me.PutAwayItemPanel.Name = "PutAwayItemPanel"
        Me.PutAwayItemPanel.Size = New System.Drawing.Size(240, 80)
        '
        'putAwayItemQTYNeededLabel
        '
        Me.putAwayItemQTYNeededLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayItemQTYNeededLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayItemQTYNeededLabel.Location = New System.Drawing.Point(3, 51)
        Me.putAwayItemQTYNeededLabel.Name = "putAwayItemQTYNeededLabel"
        Me.putAwayItemQTYNeededLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayItemQTYNeededLabel.Text = "QTY Needed: [QTY]"
        '
        'putAwayItemQTYAvailableLabel
        '
        Me.putAwayItemQTYAvailableLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayItemQTYAvailableLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayItemQTYAvailableLabel.Location = New System.Drawing.Point(3, 29)
        Me.putAwayItemQTYAvailableLabel.Name = "putAwayItemQTYAvailableLabel"
        Me.putAwayItemQTYAvailableLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayItemQTYAvailableLabel.Text = "QTY: [QTY]"
        '
        'putAwayItemQTYTextBox
        '
        Me.putAwayItemQTYTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayItemQTYTextBox.Location = New System.Drawing.Point(47, 3)
        Me.putAwayItemQTYTextBox.Name = "putAwayItemQTYTextBox"
        Me.putAwayItemQTYTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwayItemQTYTextBox.TabIndex = 14
        '
        'Label22
        '
        Me.Label22.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label22.Location = New System.Drawing.Point(3, 5)
        Me.Label22.Name = "Label22"
        Me.Label22.Size = New System.Drawing.Size(38, 20)
        Me.Label22.Text = "QTY:"
        Me.Label22.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'retrieveCompletePanel
        '
        Me.retrieveCompletePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.retrieveCompletePanel.Controls.Add(Me.Label27)
        Me.retrieveCompletePanel.Controls.Add(Me.Label28)
        Me.retrieveCompletePanel.Controls.Add(Me.retrieveCompleteMenu)
        Me.retrieveCompletePanel.Location = New System.Drawing.Point(1476, 3)
        Me.retrieveCompletePanel.Name = "retrieveCompletePanel"
        Me.retrieveCompletePanel.Size = New System.Drawing.Size(240, 290)
        '
        'Label27
        '
        Me.Label27.Location = New System.Drawing.Point(0, 264)
        Me.Label27.Name = "Label27"
        Me.Label27.Size = New System.Drawing.Size(240, 20)
        Me.Label27.Text = "Do you wish to continue?"
        Me.Label27.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label28
        '
        Me.Label28.Location = New System.Drawing.Point(0, 2)
        Me.Label28.Name = "Label28"
        Me.Label28.Size = New System.Drawing.Size(240, 101)
        Me.Label28.Text = "All of the parts needed for this replenishment have been retrieved, do you wish to" & _
            " continue and move them to their destination? Or would you like to leave this re" & _
            "plenishment as in-progress?"
        Me.Label28.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'retrieveCompleteMenu
        '
        Me.retrieveCompleteMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.retrieveCompleteMenu.Location = New System.Drawing.Point(3, 62)
        Me.retrieveCompleteMenu.Name = "retrieveCompleteMenu"
        Me.retrieveCompleteMenu.Size = New System.Drawing.Size(234, 225)
        Me.retrieveCompleteMenu.TabIndex = 0
        Me.retrieveCompleteMenu.Text = "SegmentedButton1"
        '
        'putAwayPartListPanel
        '
        Me.putAwayPartListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.putAwayPartListPanel.Controls.Add(Me.TextBox10)
        Me.putAwayPartListPanel.Controls.Add(Me.Label29)
        Me.putAwayPartListPanel.Controls.Add(Me.ListBoxMobile3)
        Me.putAwayPartListPanel.Location = New System.Drawing.Point(1479, 592)
        Me.putAwayPartListPanel.Name = "putAwayPartListPanel"
        Me.putAwayPartListPanel.Size = New System.Drawing.Size(240, 290)
        '
        'TextBox10
        '
        Me.TextBox10.Location = New System.Drawing.Point(47, 3)
        Me.TextBox10.Name = "TextBox10"
        Me.TextBox10.Size = New System.Drawing.Size(190, 23)
        Me.TextBox10.TabIndex = 6
        '
        'Label29
        '
        Me.Label29.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label29.Location = New System.Drawing.Point(3, 5)
        Me.Label29.Name = "Label29"
        Me.Label29.Size = New System.Drawing.Size(38, 20)
        Me.Label29.Text = "Part:"
        Me.Label29.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'ListBoxMobile3
        '
        Me.ListBoxMobile3.BackgroundImage = Nothing
        Me.ListBoxMobile3.Location = New System.Drawing.Point(0, 32)
        Me.ListBoxMobile3.Name = "ListBoxMobile3"
        Me.ListBoxMobile3.Size = New System.Drawing.Size(240, 258)
        Me.ListBoxMobile3.TabIndex = 4
        Me.ListBoxMobile3.Text = "ListBoxMobile3"
        '
        'putAwayToBinListPanel
        '
        Me.putAwayToBinListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.putAwayToBinListPanel.Controls.Add(Me.toBinListBox)
        Me.putAwayToBinListPanel.Controls.Add(Me.toBinListTextBox)
        Me.putAwayToBinListPanel.Controls.Add(Me.Label30)
        Me.putAwayToBinListPanel.Location = New System.Drawing.Point(1233, 592)
        Me.putAwayToBinListPanel.Name = "putAwayToBinListPanel"
        Me.putAwayToBinListPanel.Size = New System.Drawing.Size(240, 290)
        '
        'toBinListBox
        '
        Me.toBinListBox.BackgroundImage = Nothing
        Me.toBinListBox.Location = New System.Drawing.Point(0, 32)
        Me.toBinListBox.Name = "toBinListBox"
        Me.toBinListBox.Size = New System.Drawing.Size(240, 258)
        Me.toBinListBox.TabIndex = 3
        Me.toBinListBox.Text = "ListBoxMobile3"
        '
        'toBinListTextBox
        '
        Me.toBinListTextBox.Location = New System.Drawing.Point(47, 3)
        Me.toBinListTextBox.Name = "toBinListTextBox"
        Me.toBinListTextBox.Size = New System.Drawing.Size(190, 23)
        Me.toBinListTextBox.TabIndex = 2
        '
        'Label30
        '
        Me.Label30.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label30.Location = New System.Drawing.Point(3, 5)
        Me.Label30.Name = "Label30"
        Me.Label30.Size = New System.Drawing.Size(38, 20)
        Me.Label30.Text = "Bin:"
        Me.Label30.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'FromCartListPanel
        '
        Me.FromCartListPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.FromCartListPanel.Controls.Add(Me.fromCartListBox)
        Me.FromCartListPanel.Controls.Add(Me.fromCartListTextBox)
        Me.FromCartListPanel.Controls.Add(Me.Label31)
        Me.FromCartListPanel.Location = New System.Drawing.Point(1725, 592)
        Me.FromCartListPanel.Name = "FromCartListPanel"
        Me.FromCartListPanel.Size = New System.Drawing.Size(240, 290)
        '
        'fromCartListBox
        '
        Me.fromCartListBox.BackgroundImage = Nothing
        Me.fromCartListBox.Location = New System.Drawing.Point(0, 32)
        Me.fromCartListBox.Name = "fromCartListBox"
        Me.fromCartListBox.Size = New System.Drawing.Size(240, 258)
        Me.fromCartListBox.TabIndex = 3
        Me.fromCartListBox.Text = "ListBoxMobile3"
        '
        'fromCartListTextBox
        '
        Me.fromCartListTextBox.Location = New System.Drawing.Point(47, 3)
        Me.fromCartListTextBox.Name = "fromCartListTextBox"
        Me.fromCartListTextBox.Size = New System.Drawing.Size(190, 23)
        Me.fromCartListTextBox.TabIndex = 2
        '
        'Label31
        '
        Me.Label31.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label31.Location = New System.Drawing.Point(3, 5)
        Me.Label31.Name = "Label31"
        Me.Label31.Size = New System.Drawing.Size(38, 20)
        Me.Label31.Text = "Cart:"
        Me.Label31.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'replenishmentCompletePanel
        '
        Me.replenishmentCompletePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.replenishmentCompletePanel.Controls.Add(Me.okayDoneBtn)
        Me.replenishmentCompletePanel.Controls.Add(Me.Label33)
        Me.replenishmentCompletePanel.Location = New System.Drawing.Point(1722, 3)
        Me.replenishmentCompletePanel.Name = "replenishmentCompletePanel"
        Me.replenishmentCompletePanel.Size = New System.Drawing.Size(240, 290)
        '
        'okayDoneBtn
        '
        Me.okayDoneBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.okayDoneBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.okayDoneBtn.Disabled = False
        Me.okayDoneBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.okayDoneBtn.Location = New System.Drawing.Point(3, 264)
        Me.okayDoneBtn.Name = "okayDoneBtn"
        Me.okayDoneBtn.Size = New System.Drawing.Size(234, 22)
        Me.okayDoneBtn.TabIndex = 2
        Me.okayDoneBtn.Text = "Okay"
        '
        'Label33
        '
        Me.Label33.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label33.Location = New System.Drawing.Point(0, 61)
        Me.Label33.Name = "Label33"
        Me.Label33.Size = New System.Drawing.Size(240, 83)
        Me.Label33.Text = "All of the parts for this replenishment that were grabbed have been moved to thei" & _
            "r needed destination."
        Me.Label33.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'ToBinMessagePanel
        '
        Me.ToBinMessagePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.ToBinMessagePanel.Controls.Add(Me.scanToBinMessage)
        Me.ToBinMessagePanel.Location = New System.Drawing.Point(1479, 428)
        Me.ToBinMessagePanel.Name = "ToBinMessagePanel"
        Me.ToBinMessagePanel.Size = New System.Drawing.Size(240, 34)
        '
        'scanToBinMessage
        '
        Me.scanToBinMessage.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.scanToBinMessage.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.scanToBinMessage.Location = New System.Drawing.Point(3, 5)
        Me.scanToBinMessage.Name = "scanToBinMessage"
        Me.scanToBinMessage.Size = New System.Drawing.Size(234, 20)
        Me.scanToBinMessage.Text = "Scan Bin: [BIN]"
        '
        'PutAwayAssetPanel
        '
        Me.PutAwayAssetPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PutAwayAssetPanel.Controls.Add(Me.putAwayAssetQTYNeededLabel)
        Me.PutAwayAssetPanel.Controls.Add(Me.putAwayAssetQTYAvailableLabel)
        Me.PutAwayAssetPanel.Controls.Add(Me.putAwaySerialNumberTextBox)
        Me.PutAwayAssetPanel.Controls.Add(Me.Label11)
        Me.PutAwayAssetPanel.Location = New System.Drawing.Point(1722, 382)
        Me.PutAwayAssetPanel.Name = "PutAwayAssetPanel"
        Me.PutAwayAssetPanel.Size = New System.Drawing.Size(240, 71)
        '
        'putAwayAssetQTYNeededLabel
        '
        Me.putAwayAssetQTYNeededLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayAssetQTYNeededLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayAssetQTYNeededLabel.Location = New System.Drawing.Point(3, 51)
        Me.putAwayAssetQTYNeededLabel.Name = "putAwayAssetQTYNeededLabel"
        Me.putAwayAssetQTYNeededLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayAssetQTYNeededLabel.Text = "QTY Needed: [QTY]"
        '
        'putAwayAssetQTYAvailableLabel
        '
        Me.putAwayAssetQTYAvailableLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayAssetQTYAvailableLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayAssetQTYAvailableLabel.Location = New System.Drawing.Point(3, 29)
        Me.putAwayAssetQTYAvailableLabel.Name = "putAwayAssetQTYAvailableLabel"
        Me.putAwayAssetQTYAvailableLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayAssetQTYAvailableLabel.Text = "QTY: [QTY]"
        '
        'putAwaySerialNumberTextBox
        '
        Me.putAwaySerialNumberTextBox.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwaySerialNumberTextBox.Location = New System.Drawing.Point(47, 3)
        Me.putAwaySerialNumberTextBox.Name = "putAwaySerialNumberTextBox"
        Me.putAwaySerialNumberTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwaySerialNumberTextBox.TabIndex = 16
        '
        'Label11
        '
        Me.Label11.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label11.Location = New System.Drawing.Point(3, 5)
        Me.Label11.Name = "Label11"
        Me.Label11.Size = New System.Drawing.Size(38, 20)
        Me.Label11.Text = "SN:"
        Me.Label11.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'PutAwayLotPanel
        '
        Me.PutAwayLotPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.PutAwayLotPanel.Controls.Add(Me.putAwayLotQTYNeededLabel)
        Me.PutAwayLotPanel.Controls.Add(Me.putAwayLotQTYAvailableLabel)
        Me.PutAwayLotPanel.Controls.Add(Me.putAwayLotQTYTextBox)
        Me.PutAwayLotPanel.Controls.Add(Me.Label34)
        Me.PutAwayLotPanel.Controls.Add(Me.putAwayLotNumberTextBox)
        Me.PutAwayLotPanel.Controls.Add(Me.Label35)
        Me.PutAwayLotPanel.Location = New System.Drawing.Point(1722, 459)
        Me.PutAwayLotPanel.Name = "PutAwayLotPanel"
        Me.PutAwayLotPanel.Size = New System.Drawing.Size(240, 99)
        '
        'putAwayLotQTYNeededLabel
        '
        Me.putAwayLotQTYNeededLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayLotQTYNeededLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayLotQTYNeededLabel.Location = New System.Drawing.Point(3, 80)
        Me.putAwayLotQTYNeededLabel.Name = "putAwayLotQTYNeededLabel"
        Me.putAwayLotQTYNeededLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayLotQTYNeededLabel.Text = "QTY Needed: [QTY]"
        '
        'putAwayLotQTYAvailableLabel
        '
        Me.putAwayLotQTYAvailableLabel.Anchor = CType(((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.putAwayLotQTYAvailableLabel.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.putAwayLotQTYAvailableLabel.Location = New System.Drawing.Point(3, 58)
        Me.putAwayLotQTYAvailableLabel.Name = "putAwayLotQTYAvailableLabel"
        Me.putAwayLotQTYAvailableLabel.Size = New System.Drawing.Size(234, 20)
        Me.putAwayLotQTYAvailableLabel.Text = "QTY: [QTY]"
        '
        'putAwayLotQTYTextBox
        '
        Me.putAwayLotQTYTextBox.Location = New System.Drawing.Point(47, 32)
        Me.putAwayLotQTYTextBox.Name = "putAwayLotQTYTextBox"
        Me.putAwayLotQTYTextBox.Size = New System.Drawing.Size(190, 23)
        Me.putAwayLotQTYTextBox.TabIndex = 23
        '
        'Label34
        '
        Me.Label34.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label34.Location = New System.Drawing.Point(3, 34)
        Me.Label34.Name = "Label34"
        Me.Label34.Size = New System.Drawing.Size(38, 20)
        Me.Label34.Text = "QTY:"
        Me.Label34.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'putAwayLotNumberTextBox
        '
        Me.putAwayLotNumberTextBox.Location = New System.Drawing.Point(59, 3)
        Me.putAwayLotNumberTextBox.Name = "putAwayLotNumberTextBox"
        Me.putAwayLotNumberTextBox.Size = New System.Drawing.Size(178, 23)
        Me.putAwayLotNumberTextBox.TabIndex = 22
        '
        'Label35
        '
        Me.Label35.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.Label35.Location = New System.Drawing.Point(3, 6)
        Me.Label35.Name = "Label35"
        Me.Label35.Size = New System.Drawing.Size(50, 20)
        Me.Label35.Text = "Lot #:"
        Me.Label35.TextAlign = System.Drawing.ContentAlignment.TopRight
        '
        'noInventoryContinuePanel
        '
        Me.noInventoryContinuePanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.noInventoryContinuePanel.Controls.Add(Me.Label21)
        Me.noInventoryContinuePanel.Controls.Add(Me.Label23)
        Me.noInventoryContinuePanel.Controls.Add(Me.noInventoryFromMenu)
        Me.noInventoryContinuePanel.Location = New System.Drawing.Point(1968, 3)
        Me.noInventoryContinuePanel.Name = "noInventoryContinuePanel"
        Me.noInventoryContinuePanel.Size = New System.Drawing.Size(240, 290)
        '
        'Label21
        '
        Me.Label21.Location = New System.Drawing.Point(0, 264)
        Me.Label21.Name = "Label21"
        Me.Label21.Size = New System.Drawing.Size(240, 20)
        Me.Label21.Text = "Do you wish to continue?"
        Me.Label21.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'Label23
        '
        Me.Label23.Location = New System.Drawing.Point(0, 2)
        Me.Label23.Name = "Label23"
        Me.Label23.Size = New System.Drawing.Size(240, 101)
        Me.Label23.Text = resources.GetString("Label23.Text")
        Me.Label23.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'noInventoryFromMenu
        '
        Me.noInventoryFromMenu.Anchor = CType((((System.Windows.Forms.AnchorStyles.Top Or System.Windows.Forms.AnchorStyles.Bottom) _
                    Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.noInventoryFromMenu.Location = New System.Drawing.Point(3, 62)
        Me.noInventoryFromMenu.Name = "noInventoryFromMenu"
        Me.noInventoryFromMenu.Size = New System.Drawing.Size(234, 225)
        Me.noInventoryFromMenu.TabIndex = 0
        Me.noInventoryFromMenu.Text = "SegmentedButton1"
        '
        'notAvailableReplenishmentPanel
        '
        Me.notAvailableReplenishmentPanel.BackColor = System.Drawing.Color.FromArgb(CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer), CType(CType(237, Byte), Integer))
        Me.notAvailableReplenishmentPanel.Controls.Add(Me.notAvailableReplenishmentOkayBtn)
        Me.notAvailableReplenishmentPanel.Controls.Add(Me.Label24)
        Me.notAvailableReplenishmentPanel.Location = New System.Drawing.Point(1968, 296)
        Me.notAvailableReplenishmentPanel.Name = "notAvailableReplenishmentPanel"
        Me.notAvailableReplenishmentPanel.Size = New System.Drawing.Size(240, 290)
        '
        'notAvailableReplenishmentOkayBtn
        '
        Me.notAvailableReplenishmentOkayBtn.Anchor = CType(((System.Windows.Forms.AnchorStyles.Bottom Or System.Windows.Forms.AnchorStyles.Left) _
                    Or System.Windows.Forms.AnchorStyles.Right), System.Windows.Forms.AnchorStyles)
        Me.notAvailableReplenishmentOkayBtn.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.notAvailableReplenishmentOkayBtn.Disabled = False
        Me.notAvailableReplenishmentOkayBtn.Font = New System.Drawing.Font("Microsoft Sans Serif", 10.0!, System.Drawing.FontStyle.Bold)
        Me.notAvailableReplenishmentOkayBtn.Location = New System.Drawing.Point(3, 264)
        Me.notAvailableReplenishmentOkayBtn.Name = "notAvailableReplenishmentOkayBtn"
        Me.notAvailableReplenishmentOkayBtn.Size = New System.Drawing.Size(234, 22)
        Me.notAvailableReplenishmentOkayBtn.TabIndex = 2
        Me.notAvailableReplenishmentOkayBtn.Text = "Okay"
        '
        'Label24
        '
        Me.Label24.Location = New System.Drawing.Point(0, 0)
        Me.Label24.Name = "Label24"
        Me.Label24.Size = New System.Drawing.Size(240, 97)
        Me.Label24.Text = "This replenishment does not have any parts that can be replenished at this time. A" & _
            "ll parts available on this replenishment have been replenished, and there is no " & _
            "inventory available to pull from."
        Me.Label24.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'frmReplenishmentsAdv
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.ClientSize = New System.Drawing.Size(1940, 893)
        Me.Controls.Add(Me.notAvailableReplenishmentPanel)
        Me.Controls.Add(Me.noInventoryContinuePanel)
        Me.Controls.Add(Me.PutAwayLotPanel)
        Me.Controls.Add(Me.PutAwayAssetPanel)
        Me.Controls.Add(Me.ToBinMessagePanel)
        Me.Controls.Add(Me.replenishmentCompletePanel)
        Me.Controls.Add(Me.FromCartListPanel)
        Me.Controls.Add(Me.putAwayPartListPanel)
        Me.Controls.Add(Me.putAwayToBinListPanel)
        Me.Controls.Add(Me.retrieveCompletePanel)
        Me.Controls.Add(Me.PutAwayItemPanel)
        Me.Controls.Add(Me.PutAwayBinListPanel)
        Me.Controls.Add(Me.continuePanel)
        Me.Controls.Add(Me.putAwayPanel)
        Me.Controls.Add(Me.doneMenuPanel)
        Me.Controls.Add(Me.cartNoPanel)
        Me.Controls.Add(Me.cartMessagePanel)
        Me.Controls.Add(Me.cartScanPanel)
        Me.Controls.Add(Me.landingMenu)
        Me.Controls.Add(Me.cartLookupPanel)
        Me.Controls.Add(Me.notUsingCartPanel)
        Me.Controls.Add(Me.usingCartPanel)
        Me.Controls.Add(Me.noReplenishmentsPanel)
        Me.Controls.Add(Me.inProgressPanel)
        Me.Controls.Add(Me.cartPanel)
        Me.Controls.Add(Me.emptyFieldsPanel)
        Me.Controls.Add(Me.lotFieldsPanel)
        Me.Controls.Add(Me.assetFieldsPanel)
        Me.Controls.Add(Me.itemFieldsPanel)
        Me.Controls.Add(Me.replenishPartList)
        Me.Controls.Add(Me.fromBinListPanel)
        Me.Controls.Add(Me.guidedBinPanel)
        Me.Controls.Add(Me.PartInfoPanel)
        Me.Controls.Add(Me.landingList)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmReplenishmentsAdv"
        Me.Text = "Replenishments"
        Me.openGuidedOrderPick.ResumeLayout(False)
        Me.landingList.ResumeLayout(False)
        Me.PartInfoPanel.ResumeLayout(False)
        Me.fromBinListPanel.ResumeLayout(False)
        Me.replenishPartList.ResumeLayout(False)
        Me.itemFieldsPanel.ResumeLayout(False)
        Me.guidedBinPanel.ResumeLayout(False)
        Me.assetFieldsPanel.ResumeLayout(False)
        Me.lotFieldsPanel.ResumeLayout(False)
        Me.cartPanel.ResumeLayout(False)
        Me.inProgressPanel.ResumeLayout(False)
        Me.noReplenishmentsPanel.ResumeLayout(False)
        Me.usingCartPanel.ResumeLayout(False)
        Me.notUsingCartPanel.ResumeLayout(False)
        Me.cartLookupPanel.ResumeLayout(False)
        Me.landingMenu.ResumeLayout(False)
        Me.cartScanPanel.ResumeLayout(False)
        Me.cartMessagePanel.ResumeLayout(False)
        Me.doneMenuPanel.ResumeLayout(False)
        Me.putAwayPanel.ResumeLayout(False)
        Me.continuePanel.ResumeLayout(False)
        Me.PutAwayBinListPanel.ResumeLayout(False)
        Me.PutAwayItemPanel.ResumeLayout(False)
        Me.retrieveCompletePanel.ResumeLayout(False)
        Me.putAwayPartListPanel.ResumeLayout(False)
        Me.putAwayToBinListPanel.ResumeLayout(False)
        Me.FromCartListPanel.ResumeLayout(False)
        Me.replenishmentCompletePanel.ResumeLayout(False)
        Me.ToBinMessagePanel.ResumeLayout(False)
        Me.PutAwayAssetPanel.ResumeLayout(False)
        Me.PutAwayLotPanel.ResumeLayout(False)
        Me.noInventoryContinuePanel.ResumeLayout(False)
        Me.notAvailableReplenishmentPanel.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
End Class
