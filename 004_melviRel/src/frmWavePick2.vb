' Declares the controls of a form made of several panels, along with the state those panels share.
' The panels cover wave loading and selection, zones, pick cart and totes, plain and guided wave
' picking, wave info and done picking. The constructor builds the controls and stores three
' service objects. It then attaches a top menu with one Done button, and records a position, a
' size and two fonts taken from existing controls. The other fields hold setting flags, data
' tables, column widths and the current pick expectations. Because they live on the form instance,
' these values persist from one event handler to the next.
Imports System.Math
Imports OpenNETCF
Imports OpenNETCF.Net
Imports OpenNETCF.Media
Imports OpenNETCF.IO
Imports System.Web
Imports System.Web.Services

<Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class frmWavePick2 : Inherits System.Windows.Forms.Form : Implements frmBaseInterface

#Region " Windows Form Designer generated code "

    ''' <summary>
    ''' Stays Nothing unless designer code assigns it, which is why Dispose checks it before
    ''' disposing.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The debugger steps over this method, treating it as non-user code.
    ''' </summary>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The components container is released only when disposing is True, meaning from an
        ' explicit Dispose call. On the finalizer path only the base class runs, because other
        ' managed objects may already have been finalized.
        If disposing Then
            If Not (components Is Nothing) Then
                components.Dispose()
            End If
        End If
        ' Runs after the components container is released, so the Form base class frees its own
        ' resources last.
        MyBase.Dispose(disposing)
    End Sub

    ''' <summary>
    ''' Declared Private and without WithEvents, unlike the controls below, so no Handles clause can
    ''' attach to it.
    ''' </summary>
    Private mainMenu1 As System.Windows.Forms.MainMenu
    ''' <summary>
    ''' Because these controls are declared WithEvents, handlers can bind to them with Handles
    ''' clauses. Assigning a new control to one of these fields moves those handlers to the new
    ''' control.
    ''' </summary>
    Friend WithEvents lblLoadWave_WaveNumber As System.Windows.Forms.Label
    Friend WithEvents txtLoadWave_WaveNumber As System.Windows.Forms.TextBox
    Friend WithEvents pnlSelectWave As System.Windows.Forms.Panel
    Friend WithEvents lblSelectWave As System.Windows.Forms.Label
    Friend WithEvents btnSelectWave_Open As System.Windows.Forms.Button
    Friend WithEvents dgSelectWave_Waves As System.Windows.Forms.DataGrid
    Friend WithEvents pnlZones As System.Windows.Forms.Panel
    Friend WithEvents pnlLoadWave As System.Windows.Forms.Panel
    Friend WithEvents btnLoadWave_Open As System.Windows.Forms.Button
    Friend WithEvents btnLoadWave_Next As System.Windows.Forms.Button
    Friend WithEvents btnLoadWave_Find As System.Windows.Forms.Button
    Friend WithEvents lblZones As System.Windows.Forms.Label
    Friend WithEvents lblZones_Zone As System.Windows.Forms.Label
    Friend WithEvents cbZones_Zone As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Declared as a Button despite its prefix, so it raises Click events rather than selection
    ''' events.
    ''' </summary>
    Friend WithEvents cbZones_AddZone As System.Windows.Forms.Button
    Friend WithEvents btnZones_RemoveZone As System.Windows.Forms.Button
    Friend WithEvents btnZones_DoneSelecting As System.Windows.Forms.Button
    Friend WithEvents lvZones_SelectedZones As System.Windows.Forms.ListView
    Friend WithEvents pnlSelectPickCart As System.Windows.Forms.Panel
    Friend WithEvents lblSelectPickCart As System.Windows.Forms.Label
    Friend WithEvents pnlSelectPickCart_pnlTotes As System.Windows.Forms.Panel
    Friend WithEvents lblSelectPickCart_TotesCountQuestion As System.Windows.Forms.Label
    Friend WithEvents btnSelectPickCart_Save As System.Windows.Forms.Button
    Friend WithEvents btnSelectPickCart_TotesCountQuestionYes As System.Windows.Forms.Button
    Friend WithEvents btnSelectPickCart_TotesCountQuestionNo As System.Windows.Forms.Button
    Friend WithEvents pnlSelectPickCart_pnlTotes_pnlSelect As System.Windows.Forms.Panel
    Friend WithEvents lblSelectPickCart_ToteAdd As System.Windows.Forms.Label
    Friend WithEvents btnSelectPickCart_Done As System.Windows.Forms.Button
    Friend WithEvents btnSelectPickCart_ToteAdd As System.Windows.Forms.Button
    Friend WithEvents pnlWavePick As System.Windows.Forms.Panel
    Friend WithEvents dgWavePick As System.Windows.Forms.DataGrid
    Friend WithEvents lblWavePick_Part As System.Windows.Forms.Label
    Friend WithEvents txtWavePick_Bin As System.Windows.Forms.TextBox
    Friend WithEvents lblWavePick_Bin As System.Windows.Forms.Label
    Friend WithEvents lblWavePick_Qty As System.Windows.Forms.Label
    Friend WithEvents txtWavePick_Qty As System.Windows.Forms.TextBox
    Friend WithEvents btnWavePick_Save As System.Windows.Forms.Button
    Friend WithEvents btnWavePick_Done As System.Windows.Forms.Button
    Friend WithEvents lblWavePick_Error As System.Windows.Forms.Label
    Friend WithEvents btnSelectPickCart_TotesClear As System.Windows.Forms.Button
    Friend WithEvents lblSelectPickCart_Directive As System.Windows.Forms.Label
    Friend WithEvents lblSelectPickCart_ToteResultMessage As System.Windows.Forms.Label
    Friend WithEvents pnlDonePicking As System.Windows.Forms.Panel
    Friend WithEvents lblDonePicking_PickCartMessage As System.Windows.Forms.Label
    Friend WithEvents btnDonePicking_MoveTotes As System.Windows.Forms.Button
    Friend WithEvents btnDonePicking_ClearPickCart As System.Windows.Forms.Button
    Friend WithEvents pnlDonePicking_pnlNext As System.Windows.Forms.Panel
    Friend WithEvents lblDonePicking_NextQuestion As System.Windows.Forms.Label
    Friend WithEvents pnlDonePicking_pnlChangeWarehouses As System.Windows.Forms.Panel
    Friend WithEvents btnDonePicking_ChangeWarehouse As System.Windows.Forms.Button
    Friend WithEvents lblDonePicking_ChangeWarehouseOptional As System.Windows.Forms.Label
    Friend WithEvents lblDonePicking_ChangeWarehouseMessage As System.Windows.Forms.Label
    Friend WithEvents lblDonePicking_PickCartTotesMessage As System.Windows.Forms.Label
    Friend WithEvents btnDonePicking_NextYes As System.Windows.Forms.Button
    Friend WithEvents btnDonePicking_NextNo As System.Windows.Forms.Button
    Friend WithEvents lblWavePick_Tote As System.Windows.Forms.Label
    Friend WithEvents lblWavePick_ToteValue As System.Windows.Forms.Label
    Friend WithEvents txtWavePick_Tote As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A PictureBox also raises Click, so it can act as a clickable image.
    ''' </summary>
    Friend WithEvents pbWavePick_Refresh As System.Windows.Forms.PictureBox
    Friend WithEvents btnWavePick_SelectBin As System.Windows.Forms.Button
    Friend WithEvents btnSelectWave_Cancel As System.Windows.Forms.Button
    Friend WithEvents txtWavePick_Part As System.Windows.Forms.TextBox
    Friend WithEvents pnlWavePickGuided As System.Windows.Forms.Panel
    Friend WithEvents lblWavePickGuided_Instruction1 As System.Windows.Forms.Label
    Friend WithEvents lblWavePickGuided_Instruction2 As System.Windows.Forms.Label
    Friend WithEvents txtWavePickGuided_PlaceholderFull As System.Windows.Forms.TextBox
    Friend WithEvents lblWavePickGuided_Instruction3 As System.Windows.Forms.Label
    Friend WithEvents lblWavePickGuided_Placeholder2 As System.Windows.Forms.Label
    Friend WithEvents txtWavePickGuided_Placeholder2 As System.Windows.Forms.TextBox
    Friend WithEvents cbWavePickGuided_UoMPlaceholder As System.Windows.Forms.ComboBox
    Friend WithEvents cbWavePick_UoM As System.Windows.Forms.ComboBox
    Friend WithEvents btnWavePickGuided_BinButtons_Choose As System.Windows.Forms.Button
    Friend WithEvents btnWavePickGuided_PartButtons_Choose As System.Windows.Forms.Button
    Friend WithEvents btnWavePickGuided_PartButtons_NoStock As System.Windows.Forms.Button
    Friend WithEvents btnWavePickGuided_ToteButtons_Choose As System.Windows.Forms.Button
    Friend WithEvents btnWavePickGuided_SavePlaceholder As System.Windows.Forms.Button
    Friend WithEvents btnWavePickGuided_DonePickingPlaceholder As System.Windows.Forms.Button
    Friend WithEvents lblWavePickGuided_ErrorPlaceholder As System.Windows.Forms.Label
    Friend WithEvents pbWavePickGuided_BinButtons_Refresh As System.Windows.Forms.PictureBox
    Friend WithEvents txtSelectPickCart_PickCart As System.Windows.Forms.TextBox
    Friend WithEvents txtSelectPickCart_Tote As System.Windows.Forms.TextBox
    Friend WithEvents lblWavePickGuided_WavePickNumber As System.Windows.Forms.Label
    Friend WithEvents lblWavePickGuided_Instruction4 As System.Windows.Forms.Label
    Friend WithEvents lblWavePickGuided_Instruction5 As System.Windows.Forms.Label
    Friend WithEvents pnlWavePickGuided_Divider As System.Windows.Forms.Panel
    Friend WithEvents pnlWavePickGuided_Divider2 As System.Windows.Forms.Panel
    Friend WithEvents pnlWaveInfo As System.Windows.Forms.Panel
    Friend WithEvents WaveInfo_Tabs As System.Windows.Forms.TabControl
    Friend WithEvents WaveInfo_Tab1 As System.Windows.Forms.TabPage
    Friend WithEvents WaveInfo_Tab2 As System.Windows.Forms.TabPage
    Friend WithEvents btnWaveInfo_Ok As System.Windows.Forms.Button
    Friend WithEvents WaveInfo_Tab1_Grid As System.Windows.Forms.DataGrid
    Friend WithEvents WaveInfo_Tab2_Grid As System.Windows.Forms.DataGrid
    Friend WithEvents btnWavePickGuided_Info As System.Windows.Forms.Button
    Friend WithEvents pnlDonePicking_PickCart As System.Windows.Forms.Panel
    Friend WithEvents btnLoadWave_CompletedWaves As System.Windows.Forms.Button
    Friend WithEvents btnSelectWave_Print As System.Windows.Forms.Button
    Friend WithEvents btnWavePickAttribute_Viewer As System.Windows.Forms.Button
    Friend WithEvents btnAttributeViewer_Find As System.Windows.Forms.Button
#End Region

    ''' <summary>
    ''' InitializeComponent must run before the lines below it, because they read pnlLoadWave and
    ''' lblWavePickGuided_Instruction1. Those fields are Nothing until the controls are created.
    ''' </summary>
    Public Sub New()
        MyBase.New()
        InitializeComponent()
        ' These three service objects are kept in public fields, so they are reachable wherever
        ' this form instance is.
        oSupport = WS.Support
        oWarehouse = WS.Warehouse
        oShipping = WS.Shipping
        ' The button array holds only the Done entry, so this menu offers a single button.
        menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Done})
        ' Receives both the form and the menu, after all the controls exist.
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Every panel is shown where the load panel sits, in its size.
        PanelPoint = pnlLoadWave.Location
        ' Point and Size are structures, so these fields hold copies. Moving or resizing
        ' pnlLoadWave later does not change them.
        PanelSize = pnlLoadWave.Size
        ' Stores a reference to the label's current font rather than a copy.
        LabelDefaultFont = lblWavePickGuided_Instruction1.Font
        ' Builds a bold variant from the default font once, so it need not be recreated each time
        ' a label switches between the two.
        LabelBoldFont = New Font(LabelDefaultFont, FontStyle.Bold)
    End Sub

    Public oSupport As WELMETEC_Support.support
    Public oWarehouse As WELMETEC_Warehouse.warehouse
    Public oShipping As WELMETEC_Shipping.shipping

    ''' <summary>
    ''' These Shared fields hold one value across all instances of this form, and the value outlives
    ''' any single instance.
    ''' </summary>
    Public Shared QueueName As String
    Public Shared QueueID As Integer


#Region " Private Members "

    ''' <summary>
    ''' Declared WithEvents, so events of whatever Form is assigned here can be handled through
    ''' Handles clauses.
    ''' </summary>
    Private WithEvents frm As Form
    ''' <summary>
    ''' Declared WithEvents, so the menu's events can be bound with Handles clauses on this form.
    ''' </summary>
    Private WithEvents menTop As TopMenu

    Public PanelPoint As System.Drawing.Point
    Public PanelSize As System.Drawing.Size

    ''' <summary>
    ''' Maps each Panels value to a panel control. It is never created here, so it remains Nothing
    ''' until assigned.
    ''' </summary>
    Private _PanelDictionary As Dictionary(Of Panels, Panel)

    Public LabelDefaultFont As System.Drawing.Font
    Public LabelBoldFont As System.Drawing.Font

    ''' <summary>
    ''' A String field that is Nothing until something assigns it.
    ''' </summary>
    Public OriginalText_lblSelectPickCart_TotesCountQuestion As String

    ''' <summary>
    ''' Each of these Boolean settings starts as False. Any behaviour they switch on stays off until
    ''' a value is stored.
    ''' </summary>
    Public bALLOW_PICK_TO_CONTAINER As Boolean
    Public bRequireCarton As Boolean
    Public bPICK_ITEM_WITH_PART_SCAN As Boolean
    Public bLOAD_PART_XREF As Boolean
    Public bWavePickScanTote As Boolean
    ''' <summary>
    ''' These string settings start as Nothing, not as an empty string.
    ''' </summary>
    Public WavePickBinFieldsToHide As String
    Public WavePickPartFieldsToHide As String
    Public bWavePickGuided As Boolean
    Public bPickItemWithPartScanUoM As Boolean
    Public bPickLotWithLotScan As Boolean
    Public bSkipPartScan As Boolean
    Public bSkipPickCarts As Boolean
    Public bWavePickPromptToPrintLabelAtStart As Boolean
    Public bWavePickPromptToPrintLabelAtEnd As Boolean
    Public bLetUserChooseQueue As Boolean

    ''' <summary>
    ''' These DataTable fields remain Nothing until a table is assigned to them.
    ''' </summary>
    Public dtFindWaves As DataTable
    Public dtCurrentWaves As DataTable
    Public dtCompletedWaves As DataTable
    Public selectWavesMode As SelectWavesModeType
    ''' <summary>
    ''' The column-width dictionaries below are not created in the constructor, so code must assign
    ''' them before adding entries.
    ''' </summary>
    Public SelectWave_KeptColumnWidths As Dictionary(Of String, Integer)
    Public dtZonesAvailable As DataTable
    ''' <summary>
    ''' A Dim at class level declares a Private field, so these tables are not visible outside the
    ''' form.
    ''' </summary>
    Dim dtPickCarts As DataTable
    Dim dtPickTotes As DataTable
    ''' <summary>
    ''' Nullable(Of Point) starts with HasValue False. This separates "no location recorded yet"
    ''' from a real location at (0, 0).
    ''' </summary>
    Public pnlDonePicking_pnlChangeWarehouses_StartLocation As Nullable(Of Point)
    Public pnlDonePicking_pnlNext_StartLocation As Nullable(Of Point)
    Public DonePickingNextStep As DonePickingNextStepTypes

    ''' <summary>
    ''' Private, like the other Dim fields.
    ''' </summary>
    Dim dsWavePick As DataSet
    ''' <summary>
    ''' Starts False until a value is stored.
    ''' </summary>
    Dim bBinValueEntered As Boolean

    Public currentGridFilterFormat As gridFilterFormatType
    Public WavePick_KeptColumnWidths As Dictionary(Of String, Integer)
    Public WavePick_KeptColumnWidthsTote As Dictionary(Of String, Integer)

    Public qtySubmitted As Boolean
    ''' <summary>
    ''' An Integer index starts at 0, which is also a valid first row index, so its default value
    ''' cannot mean "nothing expected".
    ''' </summary>
    Public WavePickGuided_ExpectedIndex As Integer
    Public WavePickGuided_ExpectedBin As String
    Public WavePickGuided_ExpectedPartName As String
    Public WavePickGuided_ExpectedToteBinName As String

    Public bRequireLocationID As Boolean
    Public bUserDefinedLocationID As Boolean

    ''' <summary>
    ''' The DataRow fields are Nothing until a row is assigned to them.
    ''' </summary>
    Public drTask As DataRow

    Public BinZoneIds As String

    Public drCurrentWavePick As DataRow

    ''' <summary>
    ''' These Integer IDs start at 0 until assigned.
    ''' </summary>
    Public PickCartWarehouseLocationID As Integer
    Public LocationID As Integer
    ''' <summary>
    ''' Private, unlike most of the state above, so only this form can read or change it.
    ''' </summary>
    Private LastSetToWait As Boolean

#End Region

End Class
