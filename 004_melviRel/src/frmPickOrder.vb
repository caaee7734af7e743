' An order-picking window whose constructor builds the designer controls, turns the warehouse
' location text box into a bin field, and lays out the window with a top menu offering Close and
' Done. Field initializers run before the constructor body, so the service handles taken from WS
' and the menu already exist by then. Each instance also holds per-pick state, such as serial and
' lot requirements, carton and container options, loaded bin data and scan results.
Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Dim picInfo As System.Windows.Forms.PictureBox
    ''' <summary>
    ''' The menu is built during field initialization, so it is ready when the constructor passes it
    ''' to PreFormatWindow.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        ' txtWHSLocation is only assigned inside InitializeComponent, so this conversion must come
        ' after that call.
        UserBinFilter.ConvertTextFieldToBinTextField(Me.txtWHSLocation)

        ' Runs last, so the window is formatted only once every control and the menu exist.
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Private oCustom As WELMETEC_Custom.custom = WS.Custom
    Private clientWs As WELMETEC_Client.client_location = WS.Client
    Private FromLocationID As Integer
    Private strScanResult As String

    Protected ctlActiveControl As Control
    Private bControls As Boolean
    Private bReqSN As Boolean
    Private bReqLOT As Boolean
    Protected dsResult As New DataSet
    Private aSerialNumber As ArrayList
    Private strLineItems As String
    Private strDocumentDetailID As String
    Private strPartID As String
    Private oShipping As WELMETEC_Shipping.shipping = WS.Shipping
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions
    Private oIntegration As WELMETEC_Integration.integration = WS.Integration
    Private oNotification As WELMETEC_Notification.notification = WS.Notification
    Private oSupport As WELMETEC_Support.support = WS.Support
    Private oPart As WELMETEC_Parts.parts = WS.Parts
    Private bPredefinedPickBin As Boolean = False
    Private iPartDescriptionIndex As Int32 = -1
    Public DocNumber As String = String.Empty

    Private oParts As WELMETEC_Parts.parts = WS.Parts
    Private dsPickAndBins As DataSet
    Private bLoadBins As Boolean
    Private bLoadBinsDetail As Boolean
    Private bLoadBinsDetailSettingVal As Boolean
    Private btnPickList As System.Windows.Forms.Button
    Private bRequireCarton As Boolean
    Private strBVerifyPart As String
    Private strBForceVerificationByScan As String
    Private dirtyPart As Boolean
    Private aPartExistsOnMultipleLines As Boolean
    ''' <summary>
    ''' The setting is read once, when the form is created. Lower-casing means "True" or "TRUE" also
    ''' turn on alternate wave-pick mode, and any other value leaves it off.
    ''' </summary>
    Private bUseAltWPMode As Boolean = modCommonVariables.Settings("WAVE_PICK_ALT_MODE").ToLower = "true"
    Private AltWPModeBinName As String
    Private setupForLOT_SERIALIZED_MODE As Boolean
    Private bALLOW_PICK_TO_CONTAINER As Boolean = False
    Private bALLOW_CUSTOM_ALLOW_CARTONS As Boolean = False
    Private bORDER_PICK_PRINT_ALL_CARTONS As Boolean = False
    Private ORDERPICK_REQUIRE_SCAN As Boolean = False
    Private txtPartNumber As System.Windows.Forms.TextBox

End Class
