Partial Class frmWavePick2
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblLoadWave_WaveNumber = New System.Windows.Forms.Label
        Me.txtLoadWave_WaveNumber = New System.Windows.Forms.TextBox
        Me.pnlSelectWave = New System.Windows.Forms.Panel
        Me.btnSelectWave_Print = New System.Windows.Forms.Button
        Me.btnSelectWave_Cancel = New System.Windows.Forms.Button
        Me.btnSelectWave_Open = New System.Windows.Forms.Button
        Me.dgSelectWave_Waves = New System.Windows.Forms.DataGrid
        Me.lblSelectWave = New System.Windows.Forms.Label
        Me.pnlZones = New System.Windows.Forms.Panel
        Me.lvZones_SelectedZones = New System.Windows.Forms.ListView
        Me.btnZones_DoneSelecting = New System.Windows.Forms.Button
        Me.btnZones_RemoveZone = New System.Windows.Forms.Button
        Me.cbZones_AddZone = New System.Windows.Forms.Button
        Me.cbZones_Zone = New System.Windows.Forms.ComboBox
        Me.lblZones_Zone = New System.Windows.Forms.Label
        Me.lblZones = New System.Windows.Forms.Label
        Me.pnlLoadWave = New System.Windows.Forms.Panel
        Me.btnAttributeViewer_Find = New System.Windows.Forms.Button
        Me.btnLoadWave_CompletedWaves = New System.Windows.Forms.Button
        Me.btnLoadWave_Find = New System.Windows.Forms.Button
        Me.btnLoadWave_Next = New System.Windows.Forms.Button
        Me.btnLoadWave_Open = New System.Windows.Forms.Button
        Me.pnlSelectPickCart = New System.Windows.Forms.Panel
        Me.txtSelectPickCart_PickCart = New System.Windows.Forms.TextBox
        Me.btnSelectPickCart_Save = New System.Windows.Forms.Button
        Me.pnlSelectPickCart_pnlTotes = New System.Windows.Forms.Panel
        Me.lblSelectPickCart_TotesCountQuestion = New System.Windows.Forms.Label
        Me.lblSelectPickCart_Directive = New System.Windows.Forms.Label
        Me.pnlSelectPickCart_pnlTotes_pnlSelect = New System.Windows.Forms.Panel
        Me.txtSelectPickCart_Tote = New System.Windows.Forms.TextBox
        Me.lblSelectPickCart_ToteResultMessage = New System.Windows.Forms.Label
        Me.btnSelectPickCart_TotesClear = New System.Windows.Forms.Button
        Me.btnSelectPickCart_Done = New System.Windows.Forms.Button
        Me.btnSelectPickCart_ToteAdd = New System.Windows.Forms.Button
        Me.lblSelectPickCart_ToteAdd = New System.Windows.Forms.Label
        Me.btnSelectPickCart_TotesCountQuestionNo = New System.Windows.Forms.Button
        Me.btnSelectPickCart_TotesCountQuestionYes = New System.Windows.Forms.Button
        Me.lblSelectPickCart = New System.Windows.Forms.Label
        Me.pnlWavePick = New System.Windows.Forms.Panel
        Me.cbWavePick_UoM = New System.Windows.Forms.ComboBox
        Me.txtWavePick_Part = New System.Windows.Forms.TextBox
        Me.pbWavePick_Refresh = New System.Windows.Forms.PictureBox
        Me.lblWavePick_ToteValue = New System.Windows.Forms.Label
        Me.lblWavePick_Error = New System.Windows.Forms.Label
        Me.btnWavePick_Done = New System.Windows.Forms.Button
        Me.btnWavePick_Save = New System.Windows.Forms.Button
        Me.txtWavePick_Qty = New System.Windows.Forms.TextBox
        Me.lblWavePick_Qty = New System.Windows.Forms.Label
        Me.txtWavePick_Bin = New System.Windows.Forms.TextBox
        Me.lblWavePick_Bin = New System.Windows.Forms.Label
        Me.dgWavePick = New System.Windows.Forms.DataGrid
        Me.txtWavePick_Tote = New System.Windows.Forms.TextBox
        Me.lblWavePick_Part = New System.Windows.Forms.Label
        Me.lblWavePick_Tote = New System.Windows.Forms.Label
        Me.btnWavePick_SelectBin = New System.Windows.Forms.Button
        Me.pnlDonePicking = New System.Windows.Forms.Panel
        Me.pnlDonePicking_PickCart = New System.Windows.Forms.Panel
        Me.lblDonePicking_PickCartMessage = New System.Windows.Forms.Label
        Me.lblDonePicking_PickCartTotesMessage = New System.Windows.Forms.Label
        Me.btnDonePicking_MoveTotes = New System.Windows.Forms.Button
        Me.btnDonePicking_ClearPickCart = New System.Windows.Forms.Button
        Me.pnlDonePicking_pnlChangeWarehouses = New System.Windows.Forms.Panel
        Me.lblDonePicking_ChangeWarehouseMessage = New System.Windows.Forms.Label
        Me.btnDonePicking_ChangeWarehouse = New System.Windows.Forms.Button
        Me.lblDonePicking_ChangeWarehouseOptional = New System.Windows.Forms.Label
        Me.pnlDonePicking_pnlNext = New System.Windows.Forms.Panel
        Me.btnDonePicking_NextNo = New System.Windows.Forms.Button
        Me.btnDonePicking_NextYes = New System.Windows.Forms.Button
        Me.lblDonePicking_NextQuestion = New System.Windows.Forms.Label
        Me.pnlWavePickGuided = New System.Windows.Forms.Panel
        Me.btnWavePickGuided_Info = New System.Windows.Forms.Button
        Me.pnlWavePickGuided_Divider2 = New System.Windows.Forms.Panel
        Me.pnlWavePickGuided_Divider = New System.Windows.Forms.Panel
        Me.lblWavePickGuided_Instruction5 = New System.Windows.Forms.Label
        Me.lblWavePickGuided_Instruction4 = New System.Windows.Forms.Label
        Me.lblWavePickGuided_WavePickNumber = New System.Windows.Forms.Label
        Me.pbWavePickGuided_BinButtons_Refresh = New System.Windows.Forms.PictureBox
        Me.btnWavePickGuided_PartButtons_NoStock = New System.Windows.Forms.Button
        Me.btnWavePickGuided_ToteButtons_Choose = New System.Windows.Forms.Button
        Me.cbWavePickGuided_UoMPlaceholder = New System.Windows.Forms.ComboBox
        Me.btnWavePickGuided_PartButtons_Choose = New System.Windows.Forms.Button
        Me.btnWavePickGuided_BinButtons_Choose = New System.Windows.Forms.Button
        Me.lblWavePickGuided_ErrorPlaceholder = New System.Windows.Forms.Label
        Me.btnWavePickGuided_DonePickingPlaceholder = New System.Windows.Forms.Button
        Me.btnWavePickGuided_SavePlaceholder = New System.Windows.Forms.Button
        Me.txtWavePickGuided_Placeholder2 = New System.Windows.Forms.TextBox
        Me.lblWavePickGuided_Instruction3 = New System.Windows.Forms.Label
        Me.txtWavePickGuided_PlaceholderFull = New System.Windows.Forms.TextBox
        Me.lblWavePickGuided_Instruction2 = New System.Windows.Forms.Label
        Me.lblWavePickGuided_Instruction1 = New System.Windows.Forms.Label
        Me.lblWavePickGuided_Placeholder2 = New System.Windows.Forms.Label
        Me.pnlWaveInfo = New System.Windows.Forms.Panel
        Me.btnWavePickAttribute_Viewer = New System.Windows.Forms.Button
        Me.btnWaveInfo_Ok = New System.Windows.Forms.Button
        Me.WaveInfo_Tabs = New System.Windows.Forms.TabControl
        Me.WaveInfo_Tab1 = New System.Windows.Forms.TabPage
        Me.WaveInfo_Tab1_Grid = New System.Windows.Forms.DataGrid
        Me.WaveInfo_Tab2 = New System.Windows.Forms.TabPage
        Me.WaveInfo_Tab2_Grid = New System.Windows.Forms.DataGrid
        Me.pnlSelectWave.SuspendLayout()
        Me.pnlZones.SuspendLayout()
        Me.pnlLoadWave.SuspendLayout()
        Me.pnlSelectPickCart.SuspendLayout()
        Me.pnlSelectPickCart_pnlTotes.SuspendLayout()
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.SuspendLayout()
        Me.pnlWavePick.SuspendLayout()
        Me.pnlDonePicking.SuspendLayout()
        Me.pnlDonePicking_PickCart.SuspendLayout()
        Me.pnlDonePicking_pnlChangeWarehouses.SuspendLayout()
        Me.pnlDonePicking_pnlNext.SuspendLayout()
        Me.pnlWavePickGuided.SuspendLayout()
        Me.pnlWaveInfo.SuspendLayout()
        Me.WaveInfo_Tabs.SuspendLayout()
        Me.WaveInfo_Tab1.SuspendLayout()
        Me.WaveInfo_Tab2.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblLoadWave_WaveNumber
        '
        Me.lblLoadWave_WaveNumber.Location = New System.Drawing.Point(3, 3)
        Me.lblLoadWave_WaveNumber.Name = "lblLoadWave_WaveNumber"
        Me.lblLoadWave_WaveNumber.Size = New System.Drawing.Size(100, 20)
        Me.lblLoadWave_WaveNumber.Text = "Wave #"
        '
        'txtLoadWave_WaveNumber
        '
        Me.txtLoadWave_WaveNumber.Location = New System.Drawing.Point(55, 3)
        Me.txtLoadWave_WaveNumber.Name = "txtLoadWave_WaveNumber"
        Me.txtLoadWave_WaveNumber.Size = New System.Drawing.Size(170, 23)
        Me.txtLoadWave_WaveNumber.TabIndex = 1
        '
        'pnlSelectWave
        '
        Me.pnlSelectWave.Controls.Add(Me.btnSelectWave_Print)
        Me.pnlSelectWave.Controls.Add(Me.btnSelectWave_Cancel)
        Me.pnlSelectWave.Controls.Add(Me.btnSelectWave_Open)
        Me.pnlSelectWave.Controls.Add(Me.dgSelectWave_Waves)
        Me.pnlSelectWave.Controls.Add(Me.lblSelectWave)
        Me.pnlSelectWave.Location = New System.Drawing.Point(253, 3)
        Me.pnlSelectWave.Name = "pnlSelectWave"
        Me.pnlSelectWave.Size = New System.Drawing.Size(228, 289)
        '
        'btnSelectWave_Print
        '
        Me.btnSelectWave_Print.Location = New System.Drawing.Point(78, 265)
        Me.btnSelectWave_Print.Name = "btnSelectWave_Print"
        Me.btnSelectWave_Print.Size = New System.Drawing.Size(72, 20)
        Me.btnSelectWave_Print.TabIndex = 6
        Me.btnSelectWave_Print.Text = "Print"
        '
        'btnSelectWave_Cancel
        '
        Me.btnSelectWave_Cancel.Location = New System.Drawing.Point(3, 265)
        Me.btnSelectWave_Cancel.Name = "btnSelectWave_Cancel"
        Me.btnSelectWave_Cancel.Size = New System.Drawing.Size(72, 20)
        Me.btnSelectWave_Cancel.TabIndex = 4
        Me.btnSelectWave_Cancel.Text = "Cancel"
        '
        'btnSelectWave_Open
        '
        Me.btnSelectWave_Open.Location = New System.Drawing.Point(153, 265)
        Me.btnSelectWave_Open.Name = "btnSelectWave_Open"
        Me.btnSelectWave_Open.Size = New System.Drawing.Size(72, 20)
        Me.btnSelectWave_Open.TabIndex = 2
        Me.btnSelectWave_Open.Text = "Open"
        '
        'dgSelectWave_Waves
        '
        Me.dgSelectWave_Waves.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgSelectWave_Waves.Location = New System.Drawing.Point(3, 38)
        Me.dgSelectWave_Waves.Name = "dgSelectWave_Waves"
        Me.dgSelectWave_Waves.ReadOnly = True
        Me.dgSelectWave_Waves.Size = New System.Drawing.Size(222, 222)
        Me.dgSelectWave_Waves.TabIndex = 1
        '
        'lblSelectWave
        '
        Me.lblSelectWave.Location = New System.Drawing.Point(3, 0)
        Me.lblSelectWave.Name = "lblSelectWave"
        Me.lblSelectWave.Size = New System.Drawing.Size(222, 38)
        Me.lblSelectWave.Text = "Please select a wave by tapping on a cell or row:"
        '
        'pnlZones
        '
        Me.pnlZones.Controls.Add(Me.lvZones_SelectedZones)
        Me.pnlZones.Controls.Add(Me.btnZones_DoneSelecting)
        Me.pnlZones.Controls.Add(Me.btnZones_RemoveZone)
        Me.pnlZones.Controls.Add(Me.cbZones_AddZone)
        Me.pnlZones.Controls.Add(Me.cbZones_Zone)
        Me.pnlZones.Controls.Add(Me.lblZones_Zone)
        Me.pnlZones.Controls.Add(Me.lblZones)
        Me.pnlZones.Location = New System.Drawing.Point(487, 3)
        Me.pnlZones.Name = "pnlZones"
        Me.pnlZones.Size = New System.Drawing.Size(228, 289)
        '
        'lvZones_SelectedZones
        '
        Me.lvZones_SelectedZones.Location = New System.Drawing.Point(76, 84)
        Me.lvZones_SelectedZones.Name = "lvZones_SelectedZones"
        Me.lvZones_SelectedZones.Size = New System.Drawing.Size(149, 176)
        Me.lvZones_SelectedZones.TabIndex = 7
        Me.lvZones_SelectedZones.View = System.Windows.Forms.View.List
        '
        'btnZones_DoneSelecting
        '
        Me.btnZones_DoneSelecting.Location = New System.Drawing.Point(39, 266)
        Me.btnZones_DoneSelecting.Name = "btnZones_DoneSelecting"
        Me.btnZones_DoneSelecting.Size = New System.Drawing.Size(150, 20)
        Me.btnZones_DoneSelecting.TabIndex = 6
        Me.btnZones_DoneSelecting.Text = "Done Selecting Zones"
        '
        'btnZones_RemoveZone
        '
        Me.btnZones_RemoveZone.Enabled = False
        Me.btnZones_RemoveZone.Location = New System.Drawing.Point(3, 152)
        Me.btnZones_RemoveZone.Name = "btnZones_RemoveZone"
        Me.btnZones_RemoveZone.Size = New System.Drawing.Size(67, 52)
        Me.btnZones_RemoveZone.TabIndex = 5
        Me.btnZones_RemoveZone.Text = "Remove" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Selected" & Global.Microsoft.VisualBasic.ChrW(13) & Global.Microsoft.VisualBasic.ChrW(10) & "Zone"
        '
        'cbZones_AddZone
        '
        Me.cbZones_AddZone.Location = New System.Drawing.Point(153, 58)
        Me.cbZones_AddZone.Name = "cbZones_AddZone"
        Me.cbZones_AddZone.Size = New System.Drawing.Size(72, 20)
        Me.cbZones_AddZone.TabIndex = 3
        Me.cbZones_AddZone.Text = "Add"
        '
        'cbZones_Zone
        '
        Me.cbZones_Zone.Location = New System.Drawing.Point(39, 29)
        Me.cbZones_Zone.Name = "cbZones_Zone"
        Me.cbZones_Zone.Size = New System.Drawing.Size(186, 23)
        Me.cbZones_Zone.TabIndex = 1
        '
        'lblZones_Zone
        '
        Me.lblZones_Zone.Location = New System.Drawing.Point(3, 29)
        Me.lblZones_Zone.Name = "lblZones_Zone"
        Me.lblZones_Zone.Size = New System.Drawing.Size(100, 20)
        Me.lblZones_Zone.Text = "Zone"
        '
        'lblZones
        '
        Me.lblZones.Location = New System.Drawing.Point(3, 6)
        Me.lblZones.Name = "lblZones"
        Me.lblZones.Size = New System.Drawing.Size(222, 20)
        Me.lblZones.Text = "Please select one or more zones"
        '
        'pnlLoadWave
        '
        Me.pnlLoadWave.Controls.Add(Me.btnAttributeViewer_Find)
        Me.pnlLoadWave.Controls.Add(Me.btnLoadWave_CompletedWaves)
        Me.pnlLoadWave.Controls.Add(Me.btnLoadWave_Find)
        Me.pnlLoadWave.Controls.Add(Me.btnLoadWave_Next)
        Me.pnlLoadWave.Controls.Add(Me.btnLoadWave_Open)
        Me.pnlLoadWave.Controls.Add(Me.txtLoadWave_WaveNumber)
        Me.pnlLoadWave.Controls.Add(Me.lblLoadWave_WaveNumber)
        Me.pnlLoadWave.Location = New System.Drawing.Point(4, 3)
        Me.pnlLoadWave.Name = "pnlLoadWave"
        Me.pnlLoadWave.Size = New System.Drawing.Size(228, 289)
        '
        'btnAttributeViewer_Find
        '
        Me.btnAttributeViewer_Find.Location = New System.Drawing.Point(42, 176)
        Me.btnAttributeViewer_Find.Name = "btnAttributeViewer_Find"
        Me.btnAttributeViewer_Find.Size = New System.Drawing.Size(140, 20)
        Me.btnAttributeViewer_Find.TabIndex = 8
        Me.btnAttributeViewer_Find.Text = "View Wave Attributes"
        '
        'btnLoadWave_CompletedWaves
        '
        Me.btnLoadWave_CompletedWaves.Location = New System.Drawing.Point(42, 140)
        Me.btnLoadWave_CompletedWaves.Name = "btnLoadWave_CompletedWaves"
        Me.btnLoadWave_CompletedWaves.Size = New System.Drawing.Size(140, 20)
        Me.btnLoadWave_CompletedWaves.TabIndex = 6
        Me.btnLoadWave_CompletedWaves.Text = "My Completed Waves"
        '
        'btnLoadWave_Find
        '
        Me.btnLoadWave_Find.Location = New System.Drawing.Point(71, 104)
        Me.btnLoadWave_Find.Name = "btnLoadWave_Find"
        Me.btnLoadWave_Find.Size = New System.Drawing.Size(85, 20)
        Me.btnLoadWave_Find.TabIndex = 4
        Me.btnLoadWave_Find.Text = "Find a Wave"
        '
        'btnLoadWave_Next
        '
        Me.btnLoadWave_Next.Location = New System.Drawing.Point(52, 68)
        Me.btnLoadWave_Next.Name = "btnLoadWave_Next"
        Me.btnLoadWave_Next.Size = New System.Drawing.Size(123, 20)
        Me.btnLoadWave_Next.TabIndex = 3
        Me.btnLoadWave_Next.Text = "Open Next Wave"
        '
        'btnLoadWave_Open
        '
        Me.btnLoadWave_Open.Location = New System.Drawing.Point(78, 32)
        Me.btnLoadWave_Open.Name = "btnLoadWave_Open"
        Me.btnLoadWave_Open.Size = New System.Drawing.Size(72, 20)
        Me.btnLoadWave_Open.TabIndex = 2
        Me.btnLoadWave_Open.Text = "Open"
        '
        'pnlSelectPickCart
        '
        Me.pnlSelectPickCart.Controls.Add(Me.txtSelectPickCart_PickCart)
        Me.pnlSelectPickCart.Controls.Add(Me.btnSelectPickCart_Save)
        Me.pnlSelectPickCart.Controls.Add(Me.pnlSelectPickCart_pnlTotes)
        Me.pnlSelectPickCart.Controls.Add(Me.lblSelectPickCart)
        Me.pnlSelectPickCart.Location = New System.Drawing.Point(724, 3)
        Me.pnlSelectPickCart.Name = "pnlSelectPickCart"
        Me.pnlSelectPickCart.Size = New System.Drawing.Size(228, 289)
        '
        'txtSelectPickCart_PickCart
        '
        Me.txtSelectPickCart_PickCart.Location = New System.Drawing.Point(9, 23)
        Me.txtSelectPickCart_PickCart.Name = "txtSelectPickCart_PickCart"
        Me.txtSelectPickCart_PickCart.Size = New System.Drawing.Size(154, 23)
        Me.txtSelectPickCart_PickCart.TabIndex = 13
        '
        'btnSelectPickCart_Save
        '
        Me.btnSelectPickCart_Save.Location = New System.Drawing.Point(169, 26)
        Me.btnSelectPickCart_Save.Name = "btnSelectPickCart_Save"
        Me.btnSelectPickCart_Save.Size = New System.Drawing.Size(55, 20)
        Me.btnSelectPickCart_Save.TabIndex = 4
        Me.btnSelectPickCart_Save.Text = "Save"
        '
        'pnlSelectPickCart_pnlTotes
        '
        Me.pnlSelectPickCart_pnlTotes.Controls.Add(Me.lblSelectPickCart_TotesCountQuestion)
        Me.pnlSelectPickCart_pnlTotes.Controls.Add(Me.lblSelectPickCart_Directive)
        Me.pnlSelectPickCart_pnlTotes.Controls.Add(Me.pnlSelectPickCart_pnlTotes_pnlSelect)
        Me.pnlSelectPickCart_pnlTotes.Controls.Add(Me.btnSelectPickCart_TotesCountQuestionNo)
        Me.pnlSelectPickCart_pnlTotes.Controls.Add(Me.btnSelectPickCart_TotesCountQuestionYes)
        Me.pnlSelectPickCart_pnlTotes.Location = New System.Drawing.Point(9, 55)
        Me.pnlSelectPickCart_pnlTotes.Name = "pnlSelectPickCart_pnlTotes"
        Me.pnlSelectPickCart_pnlTotes.Size = New System.Drawing.Size(215, 230)
        Me.pnlSelectPickCart_pnlTotes.Visible = False
        '
        'lblSelectPickCart_TotesCountQuestion
        '
        Me.lblSelectPickCart_TotesCountQuestion.Location = New System.Drawing.Point(3, 44)
        Me.lblSelectPickCart_TotesCountQuestion.Name = "lblSelectPickCart_TotesCountQuestion"
        Me.lblSelectPickCart_TotesCountQuestion.Size = New System.Drawing.Size(209, 38)
        Me.lblSelectPickCart_TotesCountQuestion.Text = "The pick cart currently has {0} totes on it. Is this correct?"
        '
        'lblSelectPickCart_Directive
        '
        Me.lblSelectPickCart_Directive.Location = New System.Drawing.Point(4, 5)
        Me.lblSelectPickCart_Directive.Name = "lblSelectPickCart_Directive"
        Me.lblSelectPickCart_Directive.Size = New System.Drawing.Size(208, 43)
        Me.lblSelectPickCart_Directive.Text = "Please check that the pick cart is fully loaded with totes"
        '
        'pnlSelectPickCart_pnlTotes_pnlSelect
        '
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.txtSelectPickCart_Tote)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.lblSelectPickCart_ToteResultMessage)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.btnSelectPickCart_TotesClear)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.btnSelectPickCart_Done)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.btnSelectPickCart_ToteAdd)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Controls.Add(Me.lblSelectPickCart_ToteAdd)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Location = New System.Drawing.Point(3, 111)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Name = "pnlSelectPickCart_pnlTotes_pnlSelect"
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Size = New System.Drawing.Size(208, 115)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.Visible = False
        '
        'txtSelectPickCart_Tote
        '
        Me.txtSelectPickCart_Tote.Location = New System.Drawing.Point(3, 66)
        Me.txtSelectPickCart_Tote.Name = "txtSelectPickCart_Tote"
        Me.txtSelectPickCart_Tote.Size = New System.Drawing.Size(148, 23)
        Me.txtSelectPickCart_Tote.TabIndex = 14
        '
        'lblSelectPickCart_ToteResultMessage
        '
        Me.lblSelectPickCart_ToteResultMessage.Location = New System.Drawing.Point(65, 43)
        Me.lblSelectPickCart_ToteResultMessage.Name = "lblSelectPickCart_ToteResultMessage"
        Me.lblSelectPickCart_ToteResultMessage.Size = New System.Drawing.Size(140, 20)
        '
        'btnSelectPickCart_TotesClear
        '
        Me.btnSelectPickCart_TotesClear.Location = New System.Drawing.Point(31, 3)
        Me.btnSelectPickCart_TotesClear.Name = "btnSelectPickCart_TotesClear"
        Me.btnSelectPickCart_TotesClear.Size = New System.Drawing.Size(146, 20)
        Me.btnSelectPickCart_TotesClear.TabIndex = 11
        Me.btnSelectPickCart_TotesClear.Text = "Clear totes and rescan"
        '
        'btnSelectPickCart_Done
        '
        Me.btnSelectPickCart_Done.Location = New System.Drawing.Point(18, 94)
        Me.btnSelectPickCart_Done.Name = "btnSelectPickCart_Done"
        Me.btnSelectPickCart_Done.Size = New System.Drawing.Size(178, 20)
        Me.btnSelectPickCart_Done.TabIndex = 7
        Me.btnSelectPickCart_Done.Text = "Done Setting Up Pick Cart"
        '
        'btnSelectPickCart_ToteAdd
        '
        Me.btnSelectPickCart_ToteAdd.Location = New System.Drawing.Point(157, 66)
        Me.btnSelectPickCart_ToteAdd.Name = "btnSelectPickCart_ToteAdd"
        Me.btnSelectPickCart_ToteAdd.Size = New System.Drawing.Size(39, 20)
        Me.btnSelectPickCart_ToteAdd.TabIndex = 5
        Me.btnSelectPickCart_ToteAdd.Text = "Add"
        '
        'lblSelectPickCart_ToteAdd
        '
        Me.lblSelectPickCart_ToteAdd.Location = New System.Drawing.Point(3, 26)
        Me.lblSelectPickCart_ToteAdd.Name = "lblSelectPickCart_ToteAdd"
        Me.lblSelectPickCart_ToteAdd.Size = New System.Drawing.Size(202, 42)
        Me.lblSelectPickCart_ToteAdd.Text = "Please scan totes to add to the pick cart"
        '
        'btnSelectPickCart_TotesCountQuestionNo
        '
        Me.btnSelectPickCart_TotesCountQuestionNo.Location = New System.Drawing.Point(127, 85)
        Me.btnSelectPickCart_TotesCountQuestionNo.Name = "btnSelectPickCart_TotesCountQuestionNo"
        Me.btnSelectPickCart_TotesCountQuestionNo.Size = New System.Drawing.Size(72, 20)
        Me.btnSelectPickCart_TotesCountQuestionNo.TabIndex = 2
        Me.btnSelectPickCart_TotesCountQuestionNo.Text = "No"
        '
        'btnSelectPickCart_TotesCountQuestionYes
        '
        Me.btnSelectPickCart_TotesCountQuestionYes.Location = New System.Drawing.Point(22, 85)
        Me.btnSelectPickCart_TotesCountQuestionYes.Name = "btnSelectPickCart_TotesCountQuestionYes"
        Me.btnSelectPickCart_TotesCountQuestionYes.Size = New System.Drawing.Size(72, 20)
        Me.btnSelectPickCart_TotesCountQuestionYes.TabIndex = 1
        Me.btnSelectPickCart_TotesCountQuestionYes.Text = "Yes"
        '
        'lblSelectPickCart
        '
        Me.lblSelectPickCart.Location = New System.Drawing.Point(3, 3)
        Me.lblSelectPickCart.Name = "lblSelectPickCart"
        Me.lblSelectPickCart.Size = New System.Drawing.Size(222, 25)
        Me.lblSelectPickCart.Text = "Please select a pick cart"
        '
        'pnlWavePick
        '
        Me.pnlWavePick.Controls.Add(Me.cbWavePick_UoM)
        Me.pnlWavePick.Controls.Add(Me.txtWavePick_Part)
        Me.pnlWavePick.Controls.Add(Me.pbWavePick_Refresh)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_ToteValue)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_Error)
        Me.pnlWavePick.Controls.Add(Me.btnWavePick_Done)
        Me.pnlWavePick.Controls.Add(Me.btnWavePick_Save)
        Me.pnlWavePick.Controls.Add(Me.txtWavePick_Qty)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_Qty)
        Me.pnlWavePick.Controls.Add(Me.txtWavePick_Bin)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_Bin)
        Me.pnlWavePick.Controls.Add(Me.dgWavePick)
        Me.pnlWavePick.Controls.Add(Me.txtWavePick_Tote)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_Part)
        Me.pnlWavePick.Controls.Add(Me.lblWavePick_Tote)
        Me.pnlWavePick.Controls.Add(Me.btnWavePick_SelectBin)
        Me.pnlWavePick.Location = New System.Drawing.Point(4, 323)
        Me.pnlWavePick.Name = "pnlWavePick"
        Me.pnlWavePick.Size = New System.Drawing.Size(228, 289)
        '
        'cbWavePick_UoM
        '
        Me.cbWavePick_UoM.Location = New System.Drawing.Point(101, 183)
        Me.cbWavePick_UoM.Name = "cbWavePick_UoM"
        Me.cbWavePick_UoM.Size = New System.Drawing.Size(124, 23)
        Me.cbWavePick_UoM.TabIndex = 27
        '
        'txtWavePick_Part
        '
        Me.txtWavePick_Part.Location = New System.Drawing.Point(35, 157)
        Me.txtWavePick_Part.Name = "txtWavePick_Part"
        Me.txtWavePick_Part.Size = New System.Drawing.Size(189, 23)
        Me.txtWavePick_Part.TabIndex = 19
        '
        'pbWavePick_Refresh
        '
        Me.pbWavePick_Refresh.Location = New System.Drawing.Point(201, 128)
        Me.pbWavePick_Refresh.Name = "pbWavePick_Refresh"
        Me.pbWavePick_Refresh.Size = New System.Drawing.Size(23, 23)
        '
        'lblWavePick_ToteValue
        '
        Me.lblWavePick_ToteValue.Location = New System.Drawing.Point(35, 212)
        Me.lblWavePick_ToteValue.Name = "lblWavePick_ToteValue"
        Me.lblWavePick_ToteValue.Size = New System.Drawing.Size(187, 20)
        '
        'lblWavePick_Error
        '
        Me.lblWavePick_Error.Location = New System.Drawing.Point(8, 238)
        Me.lblWavePick_Error.Name = "lblWavePick_Error"
        Me.lblWavePick_Error.Size = New System.Drawing.Size(117, 46)
        '
        'btnWavePick_Done
        '
        Me.btnWavePick_Done.Location = New System.Drawing.Point(137, 263)
        Me.btnWavePick_Done.Name = "btnWavePick_Done"
        Me.btnWavePick_Done.Size = New System.Drawing.Size(85, 20)
        Me.btnWavePick_Done.TabIndex = 9
        Me.btnWavePick_Done.Text = "Done Picking"
        '
        'btnWavePick_Save
        '
        Me.btnWavePick_Save.Location = New System.Drawing.Point(150, 236)
        Me.btnWavePick_Save.Name = "btnWavePick_Save"
        Me.btnWavePick_Save.Size = New System.Drawing.Size(72, 20)
        Me.btnWavePick_Save.TabIndex = 8
        Me.btnWavePick_Save.Text = "Save"
        '
        'txtWavePick_Qty
        '
        Me.txtWavePick_Qty.Location = New System.Drawing.Point(29, 183)
        Me.txtWavePick_Qty.Name = "txtWavePick_Qty"
        Me.txtWavePick_Qty.Size = New System.Drawing.Size(69, 23)
        Me.txtWavePick_Qty.TabIndex = 6
        '
        'lblWavePick_Qty
        '
        Me.lblWavePick_Qty.Location = New System.Drawing.Point(4, 182)
        Me.lblWavePick_Qty.Name = "lblWavePick_Qty"
        Me.lblWavePick_Qty.Size = New System.Drawing.Size(100, 20)
        Me.lblWavePick_Qty.Text = "Qty"
        '
        'txtWavePick_Bin
        '
        Me.txtWavePick_Bin.Location = New System.Drawing.Point(35, 126)
        Me.txtWavePick_Bin.Name = "txtWavePick_Bin"
        Me.txtWavePick_Bin.Size = New System.Drawing.Size(159, 23)
        Me.txtWavePick_Bin.TabIndex = 2
        '
        'lblWavePick_Bin
        '
        Me.lblWavePick_Bin.Location = New System.Drawing.Point(3, 128)
        Me.lblWavePick_Bin.Name = "lblWavePick_Bin"
        Me.lblWavePick_Bin.Size = New System.Drawing.Size(100, 20)
        Me.lblWavePick_Bin.Text = "Bin"
        '
        'dgWavePick
        '
        Me.dgWavePick.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgWavePick.Location = New System.Drawing.Point(0, 0)
        Me.dgWavePick.Name = "dgWavePick"
        Me.dgWavePick.Size = New System.Drawing.Size(228, 125)
        Me.dgWavePick.TabIndex = 0
        '
        'txtWavePick_Tote
        '
        Me.txtWavePick_Tote.Location = New System.Drawing.Point(35, 211)
        Me.txtWavePick_Tote.Name = "txtWavePick_Tote"
        Me.txtWavePick_Tote.Size = New System.Drawing.Size(189, 23)
        Me.txtWavePick_Tote.TabIndex = 16
        Me.txtWavePick_Tote.Visible = False
        '
        'lblWavePick_Part
        '
        Me.lblWavePick_Part.Location = New System.Drawing.Point(4, 157)
        Me.lblWavePick_Part.Name = "lblWavePick_Part"
        Me.lblWavePick_Part.Size = New System.Drawing.Size(100, 20)
        Me.lblWavePick_Part.Text = "Part"
        '
        'lblWavePick_Tote
        '
        Me.lblWavePick_Tote.Location = New System.Drawing.Point(3, 211)
        Me.lblWavePick_Tote.Name = "lblWavePick_Tote"
        Me.lblWavePick_Tote.Size = New System.Drawing.Size(100, 20)
        Me.lblWavePick_Tote.Text = "Tote"
        '
        'btnWavePick_SelectBin
        '
        Me.btnWavePick_SelectBin.Location = New System.Drawing.Point(122, 152)
        Me.btnWavePick_SelectBin.Name = "btnWavePick_SelectBin"
        Me.btnWavePick_SelectBin.Size = New System.Drawing.Size(72, 20)
        Me.btnWavePick_SelectBin.TabIndex = 18
        Me.btnWavePick_SelectBin.Text = "Next"
        '
        'pnlDonePicking
        '
        Me.pnlDonePicking.Controls.Add(Me.pnlDonePicking_PickCart)
        Me.pnlDonePicking.Controls.Add(Me.pnlDonePicking_pnlChangeWarehouses)
        Me.pnlDonePicking.Controls.Add(Me.pnlDonePicking_pnlNext)
        Me.pnlDonePicking.Location = New System.Drawing.Point(256, 323)
        Me.pnlDonePicking.Name = "pnlDonePicking"
        Me.pnlDonePicking.Size = New System.Drawing.Size(225, 289)
        '
        'pnlDonePicking_PickCart
        '
        Me.pnlDonePicking_PickCart.Controls.Add(Me.lblDonePicking_PickCartMessage)
        Me.pnlDonePicking_PickCart.Controls.Add(Me.lblDonePicking_PickCartTotesMessage)
        Me.pnlDonePicking_PickCart.Controls.Add(Me.btnDonePicking_MoveTotes)
        Me.pnlDonePicking_PickCart.Controls.Add(Me.btnDonePicking_ClearPickCart)
        Me.pnlDonePicking_PickCart.Location = New System.Drawing.Point(2, 3)
        Me.pnlDonePicking_PickCart.Name = "pnlDonePicking_PickCart"
        Me.pnlDonePicking_PickCart.Size = New System.Drawing.Size(219, 117)
        '
        'lblDonePicking_PickCartMessage
        '
        Me.lblDonePicking_PickCartMessage.Location = New System.Drawing.Point(5, 3)
        Me.lblDonePicking_PickCartMessage.Name = "lblDonePicking_PickCartMessage"
        Me.lblDonePicking_PickCartMessage.Size = New System.Drawing.Size(210, 34)
        Me.lblDonePicking_PickCartMessage.Text = "What are you doing with the pick cart now?"
        '
        'lblDonePicking_PickCartTotesMessage
        '
        Me.lblDonePicking_PickCartTotesMessage.Location = New System.Drawing.Point(3, 91)
        Me.lblDonePicking_PickCartTotesMessage.Name = "lblDonePicking_PickCartTotesMessage"
        Me.lblDonePicking_PickCartTotesMessage.Size = New System.Drawing.Size(210, 20)
        '
        'btnDonePicking_MoveTotes
        '
        Me.btnDonePicking_MoveTotes.Location = New System.Drawing.Point(18, 40)
        Me.btnDonePicking_MoveTotes.Name = "btnDonePicking_MoveTotes"
        Me.btnDonePicking_MoveTotes.Size = New System.Drawing.Size(168, 20)
        Me.btnDonePicking_MoveTotes.TabIndex = 1
        Me.btnDonePicking_MoveTotes.Text = "Move Totes Off Pick Cart"
        '
        'btnDonePicking_ClearPickCart
        '
        Me.btnDonePicking_ClearPickCart.Location = New System.Drawing.Point(18, 66)
        Me.btnDonePicking_ClearPickCart.Name = "btnDonePicking_ClearPickCart"
        Me.btnDonePicking_ClearPickCart.Size = New System.Drawing.Size(175, 20)
        Me.btnDonePicking_ClearPickCart.TabIndex = 2
        Me.btnDonePicking_ClearPickCart.Text = "Finished With Pick Cart"
        '
        'pnlDonePicking_pnlChangeWarehouses
        '
        Me.pnlDonePicking_pnlChangeWarehouses.Controls.Add(Me.lblDonePicking_ChangeWarehouseMessage)
        Me.pnlDonePicking_pnlChangeWarehouses.Controls.Add(Me.btnDonePicking_ChangeWarehouse)
        Me.pnlDonePicking_pnlChangeWarehouses.Controls.Add(Me.lblDonePicking_ChangeWarehouseOptional)
        Me.pnlDonePicking_pnlChangeWarehouses.Location = New System.Drawing.Point(2, 120)
        Me.pnlDonePicking_pnlChangeWarehouses.Name = "pnlDonePicking_pnlChangeWarehouses"
        Me.pnlDonePicking_pnlChangeWarehouses.Size = New System.Drawing.Size(220, 79)
        Me.pnlDonePicking_pnlChangeWarehouses.Visible = False
        '
        'lblDonePicking_ChangeWarehouseMessage
        '
        Me.lblDonePicking_ChangeWarehouseMessage.Location = New System.Drawing.Point(3, 51)
        Me.lblDonePicking_ChangeWarehouseMessage.Name = "lblDonePicking_ChangeWarehouseMessage"
        Me.lblDonePicking_ChangeWarehouseMessage.Size = New System.Drawing.Size(214, 20)
        '
        'btnDonePicking_ChangeWarehouse
        '
        Me.btnDonePicking_ChangeWarehouse.Location = New System.Drawing.Point(42, 26)
        Me.btnDonePicking_ChangeWarehouse.Name = "btnDonePicking_ChangeWarehouse"
        Me.btnDonePicking_ChangeWarehouse.Size = New System.Drawing.Size(136, 20)
        Me.btnDonePicking_ChangeWarehouse.TabIndex = 1
        Me.btnDonePicking_ChangeWarehouse.Text = "Change Warehouses"
        '
        'lblDonePicking_ChangeWarehouseOptional
        '
        Me.lblDonePicking_ChangeWarehouseOptional.Location = New System.Drawing.Point(4, 3)
        Me.lblDonePicking_ChangeWarehouseOptional.Name = "lblDonePicking_ChangeWarehouseOptional"
        Me.lblDonePicking_ChangeWarehouseOptional.Size = New System.Drawing.Size(100, 20)
        Me.lblDonePicking_ChangeWarehouseOptional.Text = "- Optional -"
        '
        'pnlDonePicking_pnlNext
        '
        Me.pnlDonePicking_pnlNext.Controls.Add(Me.btnDonePicking_NextNo)
        Me.pnlDonePicking_pnlNext.Controls.Add(Me.btnDonePicking_NextYes)
        Me.pnlDonePicking_pnlNext.Controls.Add(Me.lblDonePicking_NextQuestion)
        Me.pnlDonePicking_pnlNext.Location = New System.Drawing.Point(2, 202)
        Me.pnlDonePicking_pnlNext.Name = "pnlDonePicking_pnlNext"
        Me.pnlDonePicking_pnlNext.Size = New System.Drawing.Size(219, 84)
        Me.pnlDonePicking_pnlNext.Visible = False
        '
        'btnDonePicking_NextNo
        '
        Me.btnDonePicking_NextNo.Location = New System.Drawing.Point(125, 58)
        Me.btnDonePicking_NextNo.Name = "btnDonePicking_NextNo"
        Me.btnDonePicking_NextNo.Size = New System.Drawing.Size(72, 20)
        Me.btnDonePicking_NextNo.TabIndex = 2
        Me.btnDonePicking_NextNo.Text = "No"
        '
        'btnDonePicking_NextYes
        '
        Me.btnDonePicking_NextYes.Location = New System.Drawing.Point(32, 60)
        Me.btnDonePicking_NextYes.Name = "btnDonePicking_NextYes"
        Me.btnDonePicking_NextYes.Size = New System.Drawing.Size(72, 20)
        Me.btnDonePicking_NextYes.TabIndex = 1
        Me.btnDonePicking_NextYes.Text = "Yes"
        '
        'lblDonePicking_NextQuestion
        '
        Me.lblDonePicking_NextQuestion.Location = New System.Drawing.Point(3, 0)
        Me.lblDonePicking_NextQuestion.Name = "lblDonePicking_NextQuestion"
        Me.lblDonePicking_NextQuestion.Size = New System.Drawing.Size(213, 58)
        '
        'pnlWavePickGuided
        '
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_Info)
        Me.pnlWavePickGuided.Controls.Add(Me.pnlWavePickGuided_Divider2)
        Me.pnlWavePickGuided.Controls.Add(Me.pnlWavePickGuided_Divider)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Instruction5)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Instruction4)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_WavePickNumber)
        Me.pnlWavePickGuided.Controls.Add(Me.pbWavePickGuided_BinButtons_Refresh)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_PartButtons_NoStock)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_ToteButtons_Choose)
        Me.pnlWavePickGuided.Controls.Add(Me.cbWavePickGuided_UoMPlaceholder)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_PartButtons_Choose)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_BinButtons_Choose)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_ErrorPlaceholder)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_DonePickingPlaceholder)
        Me.pnlWavePickGuided.Controls.Add(Me.btnWavePickGuided_SavePlaceholder)
        Me.pnlWavePickGuided.Controls.Add(Me.txtWavePickGuided_Placeholder2)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Instruction3)
        Me.pnlWavePickGuided.Controls.Add(Me.txtWavePickGuided_PlaceholderFull)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Instruction2)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Instruction1)
        Me.pnlWavePickGuided.Controls.Add(Me.lblWavePickGuided_Placeholder2)
        Me.pnlWavePickGuided.Location = New System.Drawing.Point(487, 323)
        Me.pnlWavePickGuided.Name = "pnlWavePickGuided"
        Me.pnlWavePickGuided.Size = New System.Drawing.Size(228, 289)
        '
        'btnWavePickGuided_Info
        '
        Me.btnWavePickGuided_Info.Location = New System.Drawing.Point(165, 3)
        Me.btnWavePickGuided_Info.Name = "btnWavePickGuided_Info"
        Me.btnWavePickGuided_Info.Size = New System.Drawing.Size(60, 20)
        Me.btnWavePickGuided_Info.TabIndex = 18
        Me.btnWavePickGuided_Info.Text = "Info"
        '
        'pnlWavePickGuided_Divider2
        '
        Me.pnlWavePickGuided_Divider2.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlWavePickGuided_Divider2.Location = New System.Drawing.Point(0, 156)
        Me.pnlWavePickGuided_Divider2.Name = "pnlWavePickGuided_Divider2"
        Me.pnlWavePickGuided_Divider2.Size = New System.Drawing.Size(228, 1)
        '
        'pnlWavePickGuided_Divider
        '
        Me.pnlWavePickGuided_Divider.BackColor = System.Drawing.SystemColors.ControlDarkDark
        Me.pnlWavePickGuided_Divider.Location = New System.Drawing.Point(0, 108)
        Me.pnlWavePickGuided_Divider.Name = "pnlWavePickGuided_Divider"
        Me.pnlWavePickGuided_Divider.Size = New System.Drawing.Size(228, 1)
        '
        'lblWavePickGuided_Instruction5
        '
        Me.lblWavePickGuided_Instruction5.Location = New System.Drawing.Point(0, 135)
        Me.lblWavePickGuided_Instruction5.Name = "lblWavePickGuided_Instruction5"
        Me.lblWavePickGuided_Instruction5.Size = New System.Drawing.Size(222, 20)
        '
        'lblWavePickGuided_Instruction4
        '
        Me.lblWavePickGuided_Instruction4.Location = New System.Drawing.Point(0, 112)
        Me.lblWavePickGuided_Instruction4.Name = "lblWavePickGuided_Instruction4"
        Me.lblWavePickGuided_Instruction4.Size = New System.Drawing.Size(222, 20)
        '
        'lblWavePickGuided_WavePickNumber
        '
        Me.lblWavePickGuided_WavePickNumber.Location = New System.Drawing.Point(3, 2)
        Me.lblWavePickGuided_WavePickNumber.Name = "lblWavePickGuided_WavePickNumber"
        Me.lblWavePickGuided_WavePickNumber.Size = New System.Drawing.Size(222, 20)
        '
        'pbWavePickGuided_BinButtons_Refresh
        '
        Me.pbWavePickGuided_BinButtons_Refresh.Location = New System.Drawing.Point(196, 209)
        Me.pbWavePickGuided_BinButtons_Refresh.Name = "pbWavePickGuided_BinButtons_Refresh"
        Me.pbWavePickGuided_BinButtons_Refresh.Size = New System.Drawing.Size(23, 23)
        '
        'btnWavePickGuided_PartButtons_NoStock
        '
        Me.btnWavePickGuided_PartButtons_NoStock.Location = New System.Drawing.Point(96, 207)
        Me.btnWavePickGuided_PartButtons_NoStock.Name = "btnWavePickGuided_PartButtons_NoStock"
        Me.btnWavePickGuided_PartButtons_NoStock.Size = New System.Drawing.Size(72, 20)
        Me.btnWavePickGuided_PartButtons_NoStock.TabIndex = 9
        Me.btnWavePickGuided_PartButtons_NoStock.Text = "No Stock"
        '
        'btnWavePickGuided_ToteButtons_Choose
        '
        Me.btnWavePickGuided_ToteButtons_Choose.Location = New System.Drawing.Point(8, 208)
        Me.btnWavePickGuided_ToteButtons_Choose.Name = "btnWavePickGuided_ToteButtons_Choose"
        Me.btnWavePickGuided_ToteButtons_Choose.Size = New System.Drawing.Size(82, 20)
        Me.btnWavePickGuided_ToteButtons_Choose.TabIndex = 0
        Me.btnWavePickGuided_ToteButtons_Choose.Text = "Change tote"
        Me.btnWavePickGuided_ToteButtons_Choose.Visible = False
        '
        'cbWavePickGuided_UoMPlaceholder
        '
        Me.cbWavePickGuided_UoMPlaceholder.Location = New System.Drawing.Point(101, 82)
        Me.cbWavePickGuided_UoMPlaceholder.Name = "cbWavePickGuided_UoMPlaceholder"
        Me.cbWavePickGuided_UoMPlaceholder.Size = New System.Drawing.Size(124, 23)
        Me.cbWavePickGuided_UoMPlaceholder.TabIndex = 6
        Me.cbWavePickGuided_UoMPlaceholder.Visible = False
        '
        'btnWavePickGuided_PartButtons_Choose
        '
        Me.btnWavePickGuided_PartButtons_Choose.Location = New System.Drawing.Point(96, 208)
        Me.btnWavePickGuided_PartButtons_Choose.Name = "btnWavePickGuided_PartButtons_Choose"
        Me.btnWavePickGuided_PartButtons_Choose.Size = New System.Drawing.Size(82, 20)
        Me.btnWavePickGuided_PartButtons_Choose.TabIndex = 8
        Me.btnWavePickGuided_PartButtons_Choose.Text = "Change part"
        Me.btnWavePickGuided_PartButtons_Choose.Visible = False
        '
        'btnWavePickGuided_BinButtons_Choose
        '
        Me.btnWavePickGuided_BinButtons_Choose.Location = New System.Drawing.Point(8, 208)
        Me.btnWavePickGuided_BinButtons_Choose.Name = "btnWavePickGuided_BinButtons_Choose"
        Me.btnWavePickGuided_BinButtons_Choose.Size = New System.Drawing.Size(82, 20)
        Me.btnWavePickGuided_BinButtons_Choose.TabIndex = 7
        Me.btnWavePickGuided_BinButtons_Choose.Text = "Change bin"
        Me.btnWavePickGuided_BinButtons_Choose.Visible = False
        '
        'lblWavePickGuided_ErrorPlaceholder
        '
        Me.lblWavePickGuided_ErrorPlaceholder.Location = New System.Drawing.Point(3, 236)
        Me.lblWavePickGuided_ErrorPlaceholder.Name = "lblWavePickGuided_ErrorPlaceholder"
        Me.lblWavePickGuided_ErrorPlaceholder.Size = New System.Drawing.Size(131, 49)
        Me.lblWavePickGuided_ErrorPlaceholder.Visible = False
        '
        'btnWavePickGuided_DonePickingPlaceholder
        '
        Me.btnWavePickGuided_DonePickingPlaceholder.Location = New System.Drawing.Point(140, 263)
        Me.btnWavePickGuided_DonePickingPlaceholder.Name = "btnWavePickGuided_DonePickingPlaceholder"
        Me.btnWavePickGuided_DonePickingPlaceholder.Size = New System.Drawing.Size(85, 20)
        Me.btnWavePickGuided_DonePickingPlaceholder.TabIndex = 13
        Me.btnWavePickGuided_DonePickingPlaceholder.Visible = False
        '
        'btnWavePickGuided_SavePlaceholder
        '
        Me.btnWavePickGuided_SavePlaceholder.Location = New System.Drawing.Point(153, 238)
        Me.btnWavePickGuided_SavePlaceholder.Name = "btnWavePickGuided_SavePlaceholder"
        Me.btnWavePickGuided_SavePlaceholder.Size = New System.Drawing.Size(72, 20)
        Me.btnWavePickGuided_SavePlaceholder.TabIndex = 12
        Me.btnWavePickGuided_SavePlaceholder.Visible = False
        '
        'txtWavePickGuided_Placeholder2
        '
        Me.txtWavePickGuided_Placeholder2.Location = New System.Drawing.Point(3, 82)
        Me.txtWavePickGuided_Placeholder2.Name = "txtWavePickGuided_Placeholder2"
        Me.txtWavePickGuided_Placeholder2.Size = New System.Drawing.Size(69, 23)
        Me.txtWavePickGuided_Placeholder2.TabIndex = 4
        Me.txtWavePickGuided_Placeholder2.Visible = False
        '
        'lblWavePickGuided_Instruction3
        '
        Me.lblWavePickGuided_Instruction3.Location = New System.Drawing.Point(3, 157)
        Me.lblWavePickGuided_Instruction3.Name = "lblWavePickGuided_Instruction3"
        Me.lblWavePickGuided_Instruction3.Size = New System.Drawing.Size(222, 46)
        '
        'txtWavePickGuided_PlaceholderFull
        '
        Me.txtWavePickGuided_PlaceholderFull.Location = New System.Drawing.Point(3, 82)
        Me.txtWavePickGuided_PlaceholderFull.Name = "txtWavePickGuided_PlaceholderFull"
        Me.txtWavePickGuided_PlaceholderFull.Size = New System.Drawing.Size(222, 23)
        Me.txtWavePickGuided_PlaceholderFull.TabIndex = 2
        Me.txtWavePickGuided_PlaceholderFull.Visible = False
        '
        'lblWavePickGuided_Instruction2
        '
        Me.lblWavePickGuided_Instruction2.Location = New System.Drawing.Point(3, 52)
        Me.lblWavePickGuided_Instruction2.Name = "lblWavePickGuided_Instruction2"
        Me.lblWavePickGuided_Instruction2.Size = New System.Drawing.Size(222, 20)
        '
        'lblWavePickGuided_Instruction1
        '
        Me.lblWavePickGuided_Instruction1.Location = New System.Drawing.Point(3, 30)
        Me.lblWavePickGuided_Instruction1.Name = "lblWavePickGuided_Instruction1"
        Me.lblWavePickGuided_Instruction1.Size = New System.Drawing.Size(222, 20)
        '
        'lblWavePickGuided_Placeholder2
        '
        Me.lblWavePickGuided_Placeholder2.Location = New System.Drawing.Point(73, 83)
        Me.lblWavePickGuided_Placeholder2.Name = "lblWavePickGuided_Placeholder2"
        Me.lblWavePickGuided_Placeholder2.Size = New System.Drawing.Size(42, 20)
        Me.lblWavePickGuided_Placeholder2.Text = "UoM"
        Me.lblWavePickGuided_Placeholder2.Visible = False
        '
        'pnlWaveInfo
        '
        Me.pnlWaveInfo.Controls.Add(Me.btnWavePickAttribute_Viewer)
        Me.pnlWaveInfo.Controls.Add(Me.btnWaveInfo_Ok)
        Me.pnlWaveInfo.Controls.Add(Me.WaveInfo_Tabs)
        Me.pnlWaveInfo.Location = New System.Drawing.Point(724, 323)
        Me.pnlWaveInfo.Name = "pnlWaveInfo"
        Me.pnlWaveInfo.Size = New System.Drawing.Size(228, 289)
        '
        'btnWavePickAttribute_Viewer
        '
        Me.btnWavePickAttribute_Viewer.Location = New System.Drawing.Point(9, 257)
        Me.btnWavePickAttribute_Viewer.Name = "btnWavePickAttribute_Viewer"
        Me.btnWavePickAttribute_Viewer.Size = New System.Drawing.Size(107, 20)
        Me.btnWavePickAttribute_Viewer.TabIndex = 2
        Me.btnWavePickAttribute_Viewer.Text = "Attribute Viewer"
        '
        'btnWaveInfo_Ok
        '
        Me.btnWaveInfo_Ok.Location = New System.Drawing.Point(145, 257)
        Me.btnWaveInfo_Ok.Name = "btnWaveInfo_Ok"
        Me.btnWaveInfo_Ok.Size = New System.Drawing.Size(72, 20)
        Me.btnWaveInfo_Ok.TabIndex = 1
        Me.btnWaveInfo_Ok.Text = "Ok"
        '
        'WaveInfo_Tabs
        '
        Me.WaveInfo_Tabs.Controls.Add(Me.WaveInfo_Tab1)
        Me.WaveInfo_Tabs.Controls.Add(Me.WaveInfo_Tab2)
        Me.WaveInfo_Tabs.Location = New System.Drawing.Point(3, 3)
        Me.WaveInfo_Tabs.Name = "WaveInfo_Tabs"
        Me.WaveInfo_Tabs.SelectedIndex = 0
        Me.WaveInfo_Tabs.Size = New System.Drawing.Size(221, 248)
        Me.WaveInfo_Tabs.TabIndex = 0
        '
        'WaveInfo_Tab1
        '
        Me.WaveInfo_Tab1.Controls.Add(Me.WaveInfo_Tab1_Grid)
        Me.WaveInfo_Tab1.Location = New System.Drawing.Point(4, 25)
        Me.WaveInfo_Tab1.Name = "WaveInfo_Tab1"
        Me.WaveInfo_Tab1.Size = New System.Drawing.Size(213, 219)
        Me.WaveInfo_Tab1.Text = "Picklist "
        '
        'WaveInfo_Tab1_Grid
        '
        Me.WaveInfo_Tab1_Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.WaveInfo_Tab1_Grid.Location = New System.Drawing.Point(2, 3)
        Me.WaveInfo_Tab1_Grid.Name = "WaveInfo_Tab1_Grid"
        Me.WaveInfo_Tab1_Grid.Size = New System.Drawing.Size(208, 213)
        Me.WaveInfo_Tab1_Grid.TabIndex = 0
        '
        'WaveInfo_Tab2
        '
        Me.WaveInfo_Tab2.Controls.Add(Me.WaveInfo_Tab2_Grid)
        Me.WaveInfo_Tab2.Location = New System.Drawing.Point(4, 25)
        Me.WaveInfo_Tab2.Name = "WaveInfo_Tab2"
        Me.WaveInfo_Tab2.Size = New System.Drawing.Size(213, 219)
        Me.WaveInfo_Tab2.Text = "Picked "
        '
        'WaveInfo_Tab2_Grid
        '
        Me.WaveInfo_Tab2_Grid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.WaveInfo_Tab2_Grid.Location = New System.Drawing.Point(2, 3)
        Me.WaveInfo_Tab2_Grid.Name = "WaveInfo_Tab2_Grid"
        Me.WaveInfo_Tab2_Grid.Size = New System.Drawing.Size(208, 213)
        Me.WaveInfo_Tab2_Grid.TabIndex = 0
        '
        'frmWavePick2
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(958, 615)
        Me.Controls.Add(Me.pnlWaveInfo)
        Me.Controls.Add(Me.pnlWavePickGuided)
        Me.Controls.Add(Me.pnlDonePicking)
        Me.Controls.Add(Me.pnlWavePick)
        Me.Controls.Add(Me.pnlSelectPickCart)
        Me.Controls.Add(Me.pnlLoadWave)
        Me.Controls.Add(Me.pnlZones)
        Me.Controls.Add(Me.pnlSelectWave)
        Me.Menu = Me.mainMenu1
        Me.Name = "frmWavePick2"
        Me.Text = "WavePick2"
        Me.pnlSelectWave.ResumeLayout(False)
        Me.pnlZones.ResumeLayout(False)
        Me.pnlLoadWave.ResumeLayout(False)
        Me.pnlSelectPickCart.ResumeLayout(False)
        Me.pnlSelectPickCart_pnlTotes.ResumeLayout(False)
        Me.pnlSelectPickCart_pnlTotes_pnlSelect.ResumeLayout(False)
        Me.pnlWavePick.ResumeLayout(False)
        Me.pnlDonePicking.ResumeLayout(False)
        Me.pnlDonePicking_PickCart.ResumeLayout(False)
        Me.pnlDonePicking_pnlChangeWarehouses.ResumeLayout(False)
        Me.pnlDonePicking_pnlNext.ResumeLayout(False)
        Me.pnlWavePickGuided.ResumeLayout(False)
        Me.pnlWaveInfo.ResumeLayout(False)
        Me.WaveInfo_Tabs.ResumeLayout(False)
        Me.WaveInfo_Tab1.ResumeLayout(False)
        Me.WaveInfo_Tab2.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
