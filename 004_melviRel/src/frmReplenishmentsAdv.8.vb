' Handles scanning a part out of a replenishment source bin, sending pick and put-away requests to
' the replenishment web service, and routing the form's buttons to shared handlers; nested classes
' hold the session state those steps share. GrabPart checks the scanned part against the chosen
' source bin's inventory, resolving cross-reference aliases, and then shows the lot, serial or
' quantity entry panel. TransferPartFrom and TransferPartTo send one transfer with the session's
' WarehouseTransferID and copy the returned per-part quantities into Session.Parts. They then
' rebuild the session through the Parse routines. Lookups into Session use upper-cased part names.
Imports Json
Imports agsXMPP
Imports System.Collections.Generic

Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' FromBin must already be a key of Session.FromBins, or the scan is rejected with a bad sound
    ''' and the part box is refocused. The typed part is upper-cased before any lookup, and an empty
    ''' entry is rejected early.
    ''' </summary>
    Private Sub GrabPart(ByVal FromBin As String, ByRef PartTextBox As TextBox)
        If Session.FromBins.ContainsKey(FromBin) Then
            Dim fb As ReplenishmentFromBin = Session.FromBins(FromBin)
            Dim PartName As String = PartTextBox.Text.ToUpper
            If String.IsNullOrEmpty(PartName) Then
                PlayBadSound()
                PartTextBox.Focus()
                Return
            End If
            ' A name found neither in this bin's inventory nor among the session parts is tried as
            ' an alias through Session.XRefs. On a hit, the box shows the mapped part's own name,
            ' and PartFromString and PartName take the mapped value. On a miss, the bad sound
            ' plays, and the inventory check below then rejects the name again. A name known to
            ' Session.Parts but absent from this bin skips the alias lookup and is rejected below.
            If (Not fb.Inventory.ContainsKey(PartName)) AndAlso (Not Session.Parts.ContainsKey(PartName)) Then
                If Session.XRefs.ContainsKey(PartName) Then
                    PartTextBox.Text = Session.Parts(Session.XRefs(PartName).ToUpper).PartName
                    Me.PartFromString = Session.XRefs(PartName)
                    PartName = Session.XRefs(PartName)
                Else
                    PlayBadSound()
                    PartTextBox.SelectAll()
                    PartTextBox.Focus()
                End If
            End If
            ' Only one entry panel is hosted at a time: the placeholder is cleared, the chosen
            ' panel fills it, its entry box is emptied and focused, and its label shows the bin
            ' quantity. Lot is tested before serial, so a part flagged for both gets the lot
            ' panel. Example: RequiresLot False, RequiresSerial True, QTY 12 shows the asset panel
            ' with "QTY In Bin: 12".
            If fb.Inventory.ContainsKey(PartName) Then
                If fb.Inventory(PartName).RequiresLot Then ' requires lot
                    partFieldsPlaceholder.Controls.Clear()
                    partFieldsPlaceholder.Controls.Add(Me.lotFieldsPanel)
                    Me.lotFieldsPanel.Visible = True
                    Me.lotFieldsPanel.Dock = DockStyle.Fill
                    Me.lotNumberFromTextBox.Text = ""
                    Me.lotNumberFromTextBox.Focus()
                    Me.qtyInBinLabel3.Text = String.Format("QTY In Bin: {0}", fb.Inventory(PartName).QTY)
                ElseIf fb.Inventory(PartName).RequiresSerial Then
                    partFieldsPlaceholder.Controls.Clear()
                    partFieldsPlaceholder.Controls.Add(Me.assetFieldsPanel)
                    Me.assetFieldsPanel.Visible = True
                    Me.assetFieldsPanel.Dock = DockStyle.Fill
                    Me.assetFromTextBox.Text = ""
                    Me.assetFromTextBox.Focus()
                    Me.qtyInBinLabel2.Text = String.Format("QTY In Bin: {0}", fb.Inventory(PartName).QTY)
                Else
                    partFieldsPlaceholder.Controls.Clear()
                    partFieldsPlaceholder.Controls.Add(Me.itemFieldsPanel)
                    Me.itemFieldsPanel.Visible = True
                    Me.itemFieldsPanel.Dock = DockStyle.Fill
                    Me.itemQTYFromTextBox.Text = ""
                    Me.itemQTYFromTextBox.Focus()
                    Me.qtyInBinLabel1.Text = String.Format("QTY In Bin: {0}", fb.Inventory(PartName).QTY)
                End If
            Else
                ' The part, even after alias mapping, is not stocked in this bin, so nothing is
                ' shown.
                PlayBadSound()
                PartTextBox.SelectAll()
                PartTextBox.Focus()
                Return
            End If
        Else
            ' The source bin is unknown to the session.
            PlayBadSound()
            PartTextBox.SelectAll()
            PartTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Picks QTY (default 1) of a part out of BinName through PickReplenishment, sending the
    ''' username from the first row of dsACTIVE_USER and Session.WarehouseTransferID. wt is never
    ''' assigned and goes out as Nothing. The result must hold at least four tables, taken in this
    ''' order: response, bin inventory, carts and available map.
    ''' </summary>
    Private Sub TransferPartFrom(ByVal BinName As String, ByVal PartName As String, Optional ByVal QTY As Double = 1, Optional ByVal LotNumber As String = Nothing, Optional ByVal SerialNumber As String = Nothing, Optional ByVal CartName As String = Nothing)
        SetWaitCursor()
        Dim Response As New DataTable
        Dim Inventory As New DataTable
        Dim Carts As New DataTable
        Dim AvailableMap As New DataTable

        Dim wt As Integer? 'warehouse transfer
        ' Any service failure, including a result with fewer than four tables, restores the
        ' cursor, shows the message and returns with the session unchanged.
        Try
            Dim r = WS.Replenishments.PickReplenishment(dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, wt, Session.WarehouseTransferID, Nothing)
            Response = r.Tables(0)
            Inventory = r.Tables(1)
            Carts = r.Tables(2)
            AvailableMap = r.Tables(3)
        Catch ex As Exception
            SetDefaultCursor()
            MsgBox(ex.Message)
            Return
        End Try
        If Not Response Is Nothing AndAlso Response.Rows.Count > 0 Then
            ' Each response row replaces, rather than adds to, the needed, picked and replenished
            ' totals of its part. Rows naming parts that are not in Session.Parts are skipped.
            For Each dr As DataRow In Response.Rows
                Dim PartNameReturned As String = dr.Item("PartName").ToString.ToUpper
                If Session.Parts.ContainsKey(PartNameReturned) Then
                    Dim QTY_Needed As Double = Convert.ToDouble(dr.Item("Qty"))
                    Dim QTY_Picked As Double = Convert.ToDouble(dr.Item("QtyTransferredFrom"))
                    Dim QTY_Replenish As Double = Convert.ToDouble(dr.Item("QtyTransferredTo"))
                    Session.Parts(PartNameReturned).QTYNeeded = QTY_Needed
                    Session.Parts(PartNameReturned).QTYPicked = QTY_Picked
                    Session.Parts(PartNameReturned).QTYReplenished = QTY_Replenish
                    ' Once any returned part shows a picked quantity above zero, leaving the
                    ' replenishment as complete is disabled; nothing in this method enables it
                    ' again.
                    If QTY_Picked > 0 Then
                        LeaveReplenishmentAsComplete.Disabled = True
                    End If
                End If
            Next
            ' These routines run only after the loop above, so they see the updated part totals.
            ' The inventory map is parsed first, and the other routines that take only the session
            ' follow it.
            ParseInventoryMap(Inventory, Session)
            ParseFromBinTable(Session)
            ParseCartsTable(Session, Carts)
            ParsePartGuideTable(Session)
            ParsePartsAvailableTable(Session, AvailableMap)
            PlayGoodSound()
        Else
            ' An empty response is treated as a failure: the message appears and the session and
            ' sounds are left as they were.
            MsgBox("There was no response for picking item " & PartName)
        End If
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Mirrors TransferPartFrom but calls PutAwayReplenishment to place stock into BinName. It does
    ''' not touch LeaveReplenishmentAsComplete, and its failure message uses the same wording as the
    ''' pick.
    ''' </summary>
    Private Sub TransferPartTo(ByVal BinName As String, ByVal PartName As String, Optional ByVal QTY As Double = 1, Optional ByVal LotNumber As String = Nothing, Optional ByVal SerialNumber As String = Nothing, Optional ByVal CartName As String = Nothing)
        SetWaitCursor()
        ' An empty cart name is turned into Nothing, so the service receives no cart instead of an
        ' empty string.
        If String.IsNullOrEmpty(CartName) Then CartName = Nothing
        Dim Response As New DataTable
        Dim Inventory As New DataTable
        Dim Carts As New DataTable
        Dim AvailableMap As New DataTable

        Dim wt As Integer? 'warehouse transfer
        Try
            Dim r = WS.Replenishments.PutAwayReplenishment(dsACTIVE_USER.Tables(0).Rows(0).Item("username").ToString, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, wt, Session.WarehouseTransferID, Nothing)
            Response = r.Tables(0)
            Inventory = r.Tables(1)
            Carts = r.Tables(2)
            AvailableMap = r.Tables(3)
        Catch ex As Exception
            SetDefaultCursor()
            MsgBox(ex.Message)
            Return
        End Try
        If Not Response Is Nothing AndAlso Response.Rows.Count > 0 Then
            For Each dr As DataRow In Response.Rows
                Dim PartNameReturned As String = dr.Item("PartName").ToString.ToUpper
                If Session.Parts.ContainsKey(PartNameReturned) Then
                    Dim QTY_Needed As Double = Convert.ToDouble(dr.Item("Qty"))
                    Dim QTY_Picked As Double = Convert.ToDouble(dr.Item("QtyTransferredFrom"))
                    Dim QTY_Replenish As Double = Convert.ToDouble(dr.Item("QtyTransferredTo"))
                    Session.Parts(PartNameReturned).QTYNeeded = QTY_Needed
                    Session.Parts(PartNameReturned).QTYPicked = QTY_Picked
                    Session.Parts(PartNameReturned).QTYReplenished = QTY_Replenish
                End If
            Next
            ParseInventoryMap(Inventory, Session)
            ParseFromBinTable(Session)
            ParseCartsTable(Session, Carts)
            ParsePartGuideTable(Session)
            ParsePartsAvailableTable(Session, AvailableMap)
            PlayGoodSound()
        Else
            MsgBox("There was no response for picking item " & PartName)
        End If
        SetDefaultCursor()
    End Sub

    ''' <summary>
    ''' Several buttons share one routine. okayDoneBtn, notAvailableReplenishmentOkayBtn,
    ''' LeaveReplenishmentInProgress, LeaveInProgressRetrieveMenuBtn and NoInventoryLeaveBtn all
    ''' lead to LeaveReplenishmentInProgress_Clicked.
    ''' </summary>
    Private Sub okayDoneBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles okayDoneBtn.Click
        LeaveReplenishmentInProgress_Clicked()
    End Sub

    Private Sub notAvailableReplenishmentOkayBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles notAvailableReplenishmentOkayBtn.Click
        LeaveReplenishmentInProgress_Clicked()
    End Sub

    Private Sub ContinueReplenishmentBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContinueReplenishmentBtn.Click
        ContinueReplenishmentBtn_Clicked()
    End Sub

    Private Sub SaveBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles SaveBtn.Click
        SaveReplenishmentBtn_Clicked()
    End Sub

    Private Sub NextBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NextBtn.Click
        NextReplenishmentBtn_Clicked()
    End Sub

    Private Sub LeaveReplenishmentInProgress_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeaveReplenishmentInProgress.Click
        LeaveReplenishmentInProgress_Clicked()
    End Sub

    Private Sub LeaveReplenishmentAsComplete_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeaveReplenishmentAsComplete.Click
        LeaveReplenishmentComplete_Clicked()
    End Sub

    Private Sub CancelLeaveReplenishment_Click(ByVal sender As Object, ByVal e As EventArgs) Handles CancelLeaveReplenishment.Click
        CancelLeaveReplenishment_Clicked()
    End Sub

    ''' <summary>
    ''' ContinueReplenishmentMenuBtn, ContinueReplenishmentRetrieveMenuBtn and
    ''' NoInventoryContinueBtn all lead to ContinueToPutAway_Clicked.
    ''' </summary>
    Private Sub ContinueReplenishmentMenuBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContinueReplenishmentMenuBtn.Click
        ContinueToPutAway_Clicked()
    End Sub

    Private Sub ReturnToReplenishmentMenuBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ReturnToReplenishmentMenuBtn.Click
        ReturnToReplenishmentMenuBtn_Clicked()
    End Sub

    Private Sub ContinueReplenishmentRetrieveMenuBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles ContinueReplenishmentRetrieveMenuBtn.Click
        ContinueToPutAway_Clicked()
    End Sub

    Private Sub LeaveInProgressRetrieveMenuBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles LeaveInProgressRetrieveMenuBtn.Click
        LeaveReplenishmentInProgress_Clicked()
    End Sub

    Private Sub NoInventoryContinueBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoInventoryContinueBtn.Click
        ContinueToPutAway_Clicked()
    End Sub

    Private Sub NoInventoryLeaveBtn_Click(ByVal sender As Object, ByVal e As EventArgs) Handles NoInventoryLeaveBtn.Click
        LeaveReplenishmentInProgress_Clicked()
    End Sub

    ''' <summary>
    ''' Holds the state shared across scans and service calls. WarehouseTransferID goes with every
    ''' pick and put-away request. FromBins is keyed by source bin name, and Parts by the
    ''' upper-cased part name that GrabPart and the transfer methods look up. XRefs maps a scanned
    ''' alias to a part name.
    ''' </summary>
    Public Class ReplenishmentSession
        Public WarehouseTransferID As Integer
        Public FromBins As Dictionary(Of String, ReplenishmentFromBin)
        Public ToBins As Dictionary(Of String, ReplenishmentToBin)
        Public Parts As Dictionary(Of String, ReplenishmentPart)
        Public XRefs As Dictionary(Of String, String)
        Public GuidedTable As DataTable
        Public PutAwayGuide As DataTable
        Public CartGuide As DataTable
        Public PartGuide As DataTable
        Public Carts As Dictionary(Of String, ReplenishmentCart)
    End Class

    ''' <summary>
    ''' QTYNeeded, QTYPicked and QTYReplenished are overwritten from each pick or put-away response,
    ''' not accumulated here.
    ''' </summary>
    Public Class ReplenishmentPart
        Public PartID As Integer
        Public PartName As String
        Public XRefs As List(Of String)
        Public QTYNeeded As Double
        Public QTYPicked As Double
        Public QTYReplenished As Double
        Public Skipped As Boolean = False
        Public RequiresSerial As Boolean = False
        Public RequiresLot As Boolean = False
        Public Lots As Dictionary(Of String, Double)
        Public SerialNumbers As List(Of String)
    End Class

    ''' <summary>
    ''' Inventory is keyed by part name, and GrabPart only accepts parts present in it.
    ''' </summary>
    Public Class ReplenishmentFromBin
        Public WarehouseLocationID As Integer
        Public WarehouseName As String
        Public Tags As Tag()
        Public Inventory As Dictionary(Of String, BinInventory)
        Public PartTable As DataTable
    End Class

    Public Class ReplenishmentToBin
        Public WarehouseLocationID As Integer
        Public WarehouseName As String
        Public Tags As Tag()
        Public AcceptsParts As List(Of String)
    End Class

    ''' <summary>
    ''' The QTY is what the entry panels show as "QTY In Bin". RequiresLot and RequiresSerial pick
    ''' the entry panel, with lot checked first.
    ''' </summary>
    Public Class BinInventory
        Public PartID As Integer
        Public PartName As String
        Public QTY As Double
        Public RequiresSerial As Boolean
        Public RequiresLot As Boolean
        Public SerialNumbers As List(Of String)
        Public LotNumbers As Dictionary(Of String, Double)
    End Class

    ''' <summary>
    ''' Parts is keyed by part name, and each ReplenishmentCartPart keeps quantity, lots and serial
    ''' numbers for one part on the cart.
    ''' </summary>
    Public Class ReplenishmentCart
        Public BinName As String
        Public QTY As Double
        Public Parts As Dictionary(Of String, ReplenishmentCartPart)
        Public GuideTable As DataTable
    End Class

    Public Class ReplenishmentCartPart
        Public PartName As String
        Public SerialNumbers As List(Of String)
        Public Lots As Dictionary(Of String, Double)
        Public QTY As Double
    End Class

    ''' <summary>
    ''' QTYNeeded is an Integer here, while ReplenishmentPart.QTYNeeded is a Double filled from the
    ''' service response.
    ''' </summary>
    Public Class PartListItem
        Public PartID As Integer
        Public PartName As String
        Public PartDescription As String
        Public QTYNeeded As Integer
        Public UnitOfMeasure As String
        Public UnitOfMeasureMultiplier As Double?
        Public ToWarehouseLocationID As Integer?
        Public ToTagID As Integer?
    End Class

    Public Class ProgressListItem
        Public WarehouseTransferID As Integer
        Public DateCreated As DateTime
        Public CreatedBy As String
        Public QTYNeeded As Integer
        Public QTYPicked As Integer
        Public QTYTransfered As Integer
    End Class

    Public Class Tag
        Public tagName As String
        Public tagColor As String
        Public tagId As Integer
    End Class

    ''' <summary>
    ''' Each member is given an explicit integer, so its value does not depend on declaration order.
    ''' </summary>
    Private Enum CartMode As Integer
        RequiresCart = 0
        Prompt = 1
        NoPrompt = 2
    End Enum

    ''' <summary>
    ''' Explicit values fix each panel's integer; code that converts these members to or from
    ''' integers depends on the numbers staying as written.
    ''' </summary>
    Public Enum Panels As Integer
        None = 0
        Landing = 1
        LandingInProgress = 2
        LandingNoReplenishments = 3
        PartInfo = 4
        GuidedFromBin = 5
        FromBinList = 6
        ReplenishPartList = 7
        GuidedItemFields = 8
        GuidedAssetFields = 9
        GuidedLotFields = 10
        GuidedBlank = 11
        CartSelectionPanel = 12
        CartContentUsingCartPanel = 13
        CartContentNotUsingCartPanel = 14
        CartLookupPanel = 15
        MenuPanel = 16
        CartFromScanPanel = 17
        CartFromMessagePanel = 18
        CartFromEmptyPanel = 19
        DoneMenuPanel = 20
        PutAwayPanel = 21
        ContinuePanel = 22
        PutAwayBinListPanel = 23
        PutAwayItemPanel = 24
        PutAwayAssetPanel = 25
        PutAwayLotPanel = 26
        RetrieveCompletePanel = 27
        LookupPutAwayToBinListPanel = 28
        LookupPutAwayPartListPanel = 29
        LookupPutAwayCartListPanel = 30
        ReplenishmentCompletePanel = 31
        ToBinMessagePanel = 32
        NoInventoryContinuePanel = 33
        NotAvailablePanel = 34
    End Enum

End Class
