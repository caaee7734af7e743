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
    ''' <summary>
    ''' PartList and ProgressList are declared without New, so each is Nothing until assigned. Code
    ''' that reads or adds to them first must create the list.
    ''' </summary>
    Private ProgressList As List(Of ProgressListItem)

    ''' <summary>
    ''' SelectedPartList is also Nothing until assigned. PartFromString starts as Nothing, not as an
    ''' empty string, so comparisons against it must allow for Nothing.
    ''' </summary>
    Private SelectedPartList As List(Of String)
    Private PartFromString As String

    ''' <summary>
    ''' CartSession starts as Nothing. A session without a cart can leave it that way, so readers
    ''' must check before enumerating it.
    ''' </summary>
    Private CartSession As List(Of String)

#Region " Form Initialization and Form Close "

#Region " Properties "

    Friend WithEvents NotStartedTabButton As SegmentedButtonItem
    Friend WithEvents YesCartButton As SegmentedButtonItem
    Friend WithEvents NoCartButton As SegmentedButtonItem
    Friend WithEvents CancelCartButton As SegmentedButtonItem
    Friend WithEvents ContinueCartButton As SegmentedButtonItem
    Friend WithEvents CancelCartLookup As SegmentedButtonItem
    Friend WithEvents RefreshCartLookup As SegmentedButtonItem
    Friend WithEvents SeeInProgressButton As SegmentedButtonItem
    Friend WithEvents SeeBinBasedButton As SegmentedButtonItem
    Friend WithEvents SeeTagBasedButton As SegmentedButtonItem
    Friend WithEvents ContinueReplenishmentBtn As SegmentedButtonItem
    Friend WithEvents SaveBtn As SegmentedButtonItem
    Friend WithEvents NextBtn As SegmentedButtonItem
    Friend WithEvents LeaveReplenishmentInProgress As SegmentedButtonItem
    Friend WithEvents LeaveReplenishmentAsComplete As SegmentedButtonItem
    Friend WithEvents CancelLeaveReplenishment As SegmentedButtonItem
    Friend WithEvents ContinueReplenishmentMenuBtn As SegmentedButtonItem
    Friend WithEvents ReturnToReplenishmentMenuBtn As SegmentedButtonItem
    Friend WithEvents ContinueReplenishmentRetrieveMenuBtn As SegmentedButtonItem
    Friend WithEvents LeaveInProgressRetrieveMenuBtn As SegmentedButtonItem

    ''' <summary>
    ''' SavePutAwayBtn and the two NoInventory items follow the same rule. A handler that names them
    ''' in a Handles clause stays silent while the field is Nothing.
    ''' </summary>
    Friend WithEvents SavePutAwayBtn As SegmentedButtonItem
    Friend WithEvents NoInventoryContinueBtn As SegmentedButtonItem
    Friend WithEvents NoInventoryLeaveBtn As SegmentedButtonItem

#End Region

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
    ''' CartsScanned is Nothing until assigned. Checking whether a cart was already scanned requires
    ''' the list to exist first.
    ''' </summary>
    Private CartsScanned As List(Of String)

End Class
