#Region "Imports"

Imports CustomControls
Imports agsXMPP
Imports CustomObjects
Imports CodeBetter.Json

#End Region

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' components stays Nothing when no designer component needed a container, so the check
        ' avoids a NullReferenceException. When disposing is False the call comes from the
        ' finalizer, and other managed objects must not be touched.
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        ' The base Dispose runs on both paths, so the form's own resources are released even when
        ' components is Nothing or the call comes from the finalizer.
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Private mainMenu1 As System.Windows.Forms.MainMenu

    'Setting where user wants to use carts w/ replenishments or not
    Private Setting_CartMode As CartMode

    'Setting where user wants to be guided through replenishments
    Private Setting_IsGuided As Boolean

    'ID of the replenishment warehouse transfer
    Private WarehouseTransferID As Nullable(Of Integer)

    'Current session of a replenishment
    Private Session As ReplenishmentSession

    'Keep track of which part you've selected and picked up too
    Private PartList As List(Of PartListItem)
    Private ProgressList As List(Of ProgressListItem)

    ''' <summary>
    ''' PartFromString starts as Nothing, not as an empty string, so comparisons against it must
    ''' allow for Nothing.
    ''' </summary>
    Private SelectedPartList As List(Of String)
    Private PartFromString As String


#Region " Form Initialization and Form Close "

#Region " Properties "

    Friend WithEvents NotStartedTabButton As SegmentedButtonItem
    Friend WithEvents YesCartButton As New SegmentedButtonItem With {.Text = "Yes"}
    Friend WithEvents NoCartButton As New SegmentedButtonItem With {.Text = "No"}
    Friend WithEvents CancelCartButton As New SegmentedButtonItem With {.Text = "Cancel"}
    Friend WithEvents ContinueCartButton As New SegmentedButtonItem With {.Text = "Continue"}
    Friend WithEvents CancelCartLookup As New SegmentedButtonItem With {.Text = "Cancel"}
    Friend WithEvents RefreshCartLookup As New SegmentedButtonItem With {.Text = "Refresh"}
    Friend WithEvents SeeInProgressButton As New SegmentedButtonItem
    Friend WithEvents SeeBinBasedButton As New SegmentedButtonItem
    Friend WithEvents SeeTagBasedButton As New SegmentedButtonItem
    Friend WithEvents ContinueReplenishmentBtn As New SegmentedButtonItem With {.Text = "Continue"}
    Friend WithEvents SaveBtn As New SegmentedButtonItem With {.Text = "Save"}
    Friend WithEvents NextBtn As New SegmentedButtonItem With {.Text = "Next"}
    Friend WithEvents LeaveReplenishmentInProgress As New SegmentedButtonItem With {.Text = "Leave In Progress"}
    Friend WithEvents LeaveReplenishmentAsComplete As New SegmentedButtonItem With {.Text = "Leave As Complete"}
    Friend WithEvents CancelLeaveReplenishment As New SegmentedButtonItem With {.Text = "Cancel"}
    Friend WithEvents ContinueReplenishmentMenuBtn As New SegmentedButtonItem With {.Text = "Continue"}
    Friend WithEvents ReturnToReplenishmentMenuBtn As New SegmentedButtonItem With {.Text = "Go Back"}
    Friend WithEvents ContinueReplenishmentRetrieveMenuBtn As New SegmentedButtonItem With {.Text = "Continue"}
    Friend WithEvents LeaveInProgressRetrieveMenuBtn As New SegmentedButtonItem With {.Text = "Leave In Progress"}

    Friend WithEvents SavePutAwayBtn As New SegmentedButtonItem With {.Text = "Save"}
    Friend WithEvents NoInventoryContinueBtn As New SegmentedButtonItem With {.Text = "Continue"}
    Friend WithEvents NoInventoryLeaveBtn As New SegmentedButtonItem With {.Text = "Leave In Progress"}

#End Region

    Private Sub frmReplenishmentsAdv_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        PreFormatWindow(Me, menTop)
        FormatWindow(Me)
        PanelPoint = New System.Drawing.Point(0, menTop.Height)

        PartList = New List(Of PartListItem)
        ProgressList = New List(Of ProgressListItem)
        SelectedPartList = New List(Of String)
        CartsScanned = New List(Of String)

        Setting_IsGuided = (Settings("REPLENISHMENT_GUIDED").ToLower = "true")
        ' RequiresCart, Prompt or NoPrompt (name or number); anything else leaves RequiresCart.
        [Enum].TryParse(Settings("REPLENISHMENT_CART_MODE"), True, Setting_CartMode)

        ' Each SegmentedButton of the designer gets its items, left to right or top to bottom.
        cartYesNoBtn.Add(YesCartButton) : cartYesNoBtn.Add(NoCartButton)
        cartCancelContinueBtn.Add(CancelCartButton) : cartCancelContinueBtn.Add(ContinueCartButton)
        cartLookupCancelRefresh.Add(CancelCartLookup) : cartLookupCancelRefresh.Add(RefreshCartLookup)
        pickSaveReplenishBtn.Add(NextBtn) : pickSaveReplenishBtn.Add(SaveBtn) : pickSaveReplenishBtn.Add(ContinueReplenishmentBtn)
        putAwaySegmentedBtn.Add(SavePutAwayBtn)
        replenishmentMenuBtn.Add(SeeInProgressButton) : replenishmentMenuBtn.Add(SeeBinBasedButton) : replenishmentMenuBtn.Add(SeeTagBasedButton)
        doneMenu.Add(LeaveReplenishmentInProgress) : doneMenu.Add(LeaveReplenishmentAsComplete) : doneMenu.Add(CancelLeaveReplenishment)
        continueMenu.Add(ContinueReplenishmentMenuBtn) : continueMenu.Add(ReturnToReplenishmentMenuBtn)
        retrieveCompleteMenu.Add(ContinueReplenishmentRetrieveMenuBtn) : retrieveCompleteMenu.Add(LeaveInProgressRetrieveMenuBtn)
        noInventoryFromMenu.Add(NoInventoryContinueBtn) : noInventoryFromMenu.Add(NoInventoryLeaveBtn)
        For Each menu As SegmentedButton In New SegmentedButton() {replenishmentMenuBtn, doneMenu, continueMenu, retrieveCompleteMenu, noInventoryFromMenu}
            menu.Orientation = SegmentedOrientation.Vertical
        Next

        ListReplenishments()
    End Sub

#End Region

    ''' <summary>
    ''' Point and Size are structures, so anyone reading these fields gets a copy. Changing that
    ''' copy alters neither the field nor any panel's position; the field itself must be assigned
    ''' again.
    ''' </summary>
    Public PanelPoint As System.Drawing.Point
    Public PanelSize As System.Drawing.Size

    'Save the current panel on panel switch, so we can easily use back buttons
    Private _PanelDict As Dictionary(Of Panels, System.Windows.Forms.Panel)
    ''' <summary>
    ''' PrevPanel is an enum field, so before its first assignment it holds the member whose value
    ''' is zero. A back action taken before any panel switch goes to that member.
    ''' </summary>
    Private PrevPanel As Panels

    'Keeping track of the wait list
    Private LastSetToWait As Boolean

    ''' <summary>
    ''' The carts of this replenishment, upper-cased: scanned at the start or found on the session.
    ''' </summary>
    Private CartsScanned As List(Of String)

End Class
