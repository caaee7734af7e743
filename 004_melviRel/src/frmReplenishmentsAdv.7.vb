' Runs a warehouse replenishment as a guided series of scanner screens. ParseReplenishment turns a
' five-table DataSet into a ReplenishmentSession, and the other methods read that state back
' through the shared Session. The pick phase goes through ListFromBins or DoGuided, moving parts
' from source bins into carts. The put-away phase goes through ContinuePutAwayReplenishment, which
' calls DoGuidedPutAway or ListFromCarts, and ListToBins lists the destination bins for a part.
' Each part's progress is tracked as QTYNeeded, QTYPicked and QTYReplenished, keyed by the
' upper-cased part name, and each screen first checks these quantities to decide whether to jump
' to a completion panel.
Imports CodeBetter.Json
Imports PartLookUpBox
Imports melviRel.modCommonVariables
Imports melviRel.modDeclarations
Imports melviRel.Common

Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' Reads the DataSet by fixed table position: 0 inventory, 1 header, 2 transfer lines, 3 carts,
    ''' 4 parts available. With any table count other than five, none of the parsing runs and a bare
    ''' new session is returned. With empty inventory the user is sent back to the list and Nothing
    ''' is returned, so callers must expect both outcomes.
    ''' </summary>
    Private Function ParseReplenishment(ByVal Data As DataSet) As ReplenishmentSession
        Dim ReturnSession As New ReplenishmentSession

        If Data.Tables.Count = 5 Then
            Dim Header As DataTable = Data.Tables(1)
            ' Only the first header row is read, so the header table must hold at least one row.
            ReturnSession.WarehouseTransferID = Convert.ToInt32(Header.Rows(0)("WarehouseTransferID"))

            Dim Inventory As DataTable = Data.Tables(0)
            ' This check runs before the Parts and XRefs dictionaries are created, so the early
            ' Nothing return leaves no partly built session behind.
            If Inventory.Rows.Count = 0 Then
                'alert user
                MsgBox("There is no inventory that can fill this replenishment.")

                'Take them back to list.
                ListReplenishments()

                Return Nothing
            End If
            ' Both dictionaries are keyed by upper-cased names, and every lookup in this class
            ' upper-cases its key to match.
            ReturnSession.Parts = New Dictionary(Of String, ReplenishmentPart)
            ReturnSession.XRefs = New Dictionary(Of String, String)
            ParseInventoryMap(Inventory, ReturnSession)

            Dim Lines As DataTable = Data.Tables(2)
            Dim IsDone As Boolean = False
            For Each LinesRow As DataRow In Lines.Rows
                Dim WarehouseTransferLineID As Int32 = Convert.ToInt32(LinesRow("WarehouseTransferLineID"))
                Dim PartName As String = LinesRow("PartName").ToString
                'Load XRefs
                Dim XRefs As New List(Of String)
                ' Columns Custom2 to Custom4 hold cross-reference codes. Each non-empty code is
                ' mapped, upper-cased, to the upper-cased part name, and the first line to claim a
                ' code keeps it. For example, Custom2 "ab-1" on part "Bolt" adds "AB-1" -> "BOLT"
                ' to the session map and "ab-1" to that part's own list, which keeps the original
                ' casing.
                For i As Integer = 2 To 4
                    Dim Custom As String = String.Format("Custom{0}", i)
                    If Not IsDBNull(LinesRow(Custom)) AndAlso Not String.IsNullOrEmpty(LinesRow(Custom).ToString) Then
                        If Not ReturnSession.XRefs.ContainsKey(LinesRow(Custom).ToString.ToUpper) Then
                            ReturnSession.XRefs.Add(LinesRow(Custom).ToString.ToUpper, PartName.ToUpper)
                        End If
                        XRefs.Add(LinesRow(Custom).ToString)
                    End If
                Next
                Dim QTYNeeded As Double = Convert.ToDouble(LinesRow("Qty"))
                Dim QTYReplenished As Double = Convert.ToDouble(LinesRow("QtyTransferred"))
                Dim QTYPicked As Double = Convert.ToDouble(LinesRow("QtyTransferredFrom"))
                Dim QTYPlaced As Double = Convert.ToDouble(LinesRow("QtyTransferredTo"))
                Dim RequiresSerial As Boolean = Convert.ToBoolean(LinesRow("RequiresSerialNumber"))
                Dim RequiresLot As Boolean = Convert.ToBoolean(LinesRow("RequiresLot"))

                ' A single line with QtyTransferredFrom above zero marks the replenishment as
                ' started, and this later disables the leave-as-complete option.
                If QTYPicked > 0 Then IsDone = True

                'parts that require lot/asset number must be lot/asset picked or QtyTransferredFrom will be set to 0 
                'and we will not be able to continue the replenishment
                If Not ReturnSession.Parts.ContainsKey(PartName.ToUpper) Then
                    ' Only the first line for a given part name, compared case-insensitively,
                    ' creates the entry; the quantities of later lines with the same name are
                    ' dropped, not added. The part's QTYReplenished is taken from
                    ' QtyTransferredTo.
                    ReturnSession.Parts.Add(PartName.ToUpper, New ReplenishmentPart With {.PartName = PartName, .QTYNeeded = QTYNeeded, .QTYPicked = QTYPicked, .QTYReplenished = QTYPlaced, _
                                                                                           .RequiresLot = RequiresLot, .RequiresSerial = RequiresSerial, _
                                                                                           .XRefs = XRefs, .SerialNumbers = New List(Of String), .Lots = New Dictionary(Of String, Double)})
                End If
            Next

            ' This parser and the three after it run only after Parts and XRefs are filled. The
            ' three later parsers receive nothing but the session.
            Dim PartsAvailble As DataTable = Data.Tables(4)
            ParsePartsAvailableTable(ReturnSession, PartsAvailble)

            ' The flag is set from the lines loop above, so it reflects whether any line had
            ' already been picked from.
            If IsDone Then
                LeaveReplenishmentAsComplete.Disabled = True
            Else
                LeaveReplenishmentAsComplete.Disabled = False
            End If

            ParseFromBinTable(ReturnSession)
            ParsePutAwayBinTable(ReturnSession)
            ParsePartGuideTable(ReturnSession)


            ' The carts table sits at index 3 but is parsed last, after the bin and guide parsers.
            Dim CartsTable As DataTable = Data.Tables(3)
            ParseCartsTable(ReturnSession, CartsTable)
        End If

        Return ReturnSession
    End Function

    ''' <summary>
    ''' Shows the source bins for the user to choose from, unless every part has QTYPicked at or
    ''' above QTYNeeded. In that case it shows the retrieve-complete panel instead. For example,
    ''' needed 5 / picked 5 on every part counts as complete, while one part at needed 5 / picked 3
    ''' keeps the list open; over-picking also counts as done.
    ''' </summary>
    Private Sub ListFromBins()
        'if part is done, leave this screen as complete.
        Dim ReadyToLeave As Boolean = True
        For Each Part As ReplenishmentPart In Session.Parts.Values
            If Part.QTYNeeded > Part.QTYPicked Then
                ReadyToLeave = False
            End If
        Next

        If ReadyToLeave Then
            LoadPanel(Panels.RetrieveCompletePanel)
        Else
            'If not done, continue with replenishment part...
            fromBinListBox.Items.Clear()
            fromBinListTextBox.Text = ""

            ' Guide order is Number descending, then QTY descending. Each row's Bin value is
            ' looked up in FromBins exactly as stored, without upper-casing, so it must exist
            ' there as a key.
            For Each FromBin As DataRow In Session.GuidedTable.Select("", "Number DESC, QTY DESC")
                Dim Bin As ReplenishmentFromBin = Session.FromBins(FromBin("Bin").ToString)

                Dim BinTags As New List(Of TagItem)
                Try
                    For Each binTag As Tag In Bin.Tags
                        ' A tag colour is a hex string: the "#" is removed, the rest is parsed as
                        ' a hex integer, and the alpha is forced to 255. For example, "#00FF00"
                        ' becomes an opaque green. A colour that fails to parse ends tag building
                        ' for that bin, but the bin is still listed with the tags gathered so far.
                        BinTags.Add(New TagItem With {.Color = Color.FromArgb(255, Color.FromArgb(Int32.Parse(binTag.tagColor.Replace("#", ""), Globalization.NumberStyles.AllowHexSpecifier))), _
                                                      .Text = binTag.tagName})
                    Next
                Catch ex As Exception
                End Try

                ' The count shown is the number of inventory entries in the bin, not a sum of
                ' quantities.
                fromBinListBox.Items.Add(New ListItemTags With {.Text = String.Format("Bin: {0} / # Of Parts: {1}", Bin.WarehouseName, Bin.Inventory.Count), _
                                                                           .Tags = BinTags})
            Next

            LoadPanel(Panels.FromBinList)

            fromBinListTextBox.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Resets the pick screen and then applies the same completion test as ListFromBins. With a
    ''' scanned bin, it locks the bin box to that bin and, in guided mode, suggests a part from that
    ''' bin that is still short. Without one, it suggests the first bin in guide order that holds a
    ''' short, unskipped part. Finally it sets up the cart area according to how many carts have
    ''' been scanned.
    ''' </summary>
    Private Sub DoGuided(Optional ByVal FromBin As String = Nothing)
        fromBinTags.Clear()
        cartFromTextBox.Text = ""
        partNameFromTextBox.Text = ""
        scanPartLabel.Text = ""
        qtyNeededLabel.Text = ""
        assetFromTextBox.Text = ""
        itemQTYFromTextBox.Text = ""
        lotNumberFromTextBox.Text = ""
        lotQTYFromTextBox.Text = ""
        partFieldsPlaceholder.BackColor = Color.FromArgb(237, 237, 237)

        Dim ReadyToLeave As Boolean = True
        For Each Part As ReplenishmentPart In Session.Parts.Values
            If Part.QTYNeeded > Part.QTYPicked Then
                ReadyToLeave = False
            End If
        Next

        If ReadyToLeave Then
            LoadPanel(Panels.RetrieveCompletePanel)
        Else
            Dim GuidedFromBin As ReplenishmentFromBin = Nothing


            If Not String.IsNullOrEmpty(FromBin) Then
                'if they scanned the from bin, just use that one.
                GuidedFromBin = Session.FromBins(FromBin)
                fromBinTextBox.Enabled = False
                fromBinTextBox.Text = GuidedFromBin.WarehouseName
                fromBinTags.Clear()
                For Each binTag As Tag In GuidedFromBin.Tags
                    ' The tag colours are parsed as in ListFromBins, but no Try surrounds this
                    ' loop, so a colour that fails to parse raises out of DoGuided.
                    fromBinTags.Add(New TagItem With {.Color = Color.FromArgb(255, Color.FromArgb(Int32.Parse(binTag.tagColor.Replace("#", ""), Globalization.NumberStyles.AllowHexSpecifier))), _
                                                      .Text = binTag.tagName})
                Next


                scanFromBinLabel.Text = ""
                If Setting_IsGuided Then
                    Dim NextPartName As String = Nothing
                    'lets find the best part they could scan for the item selected.

                    For Each FromBinRow As DataRow In Session.GuidedTable.Select("", "Number DESC, QTY DESC")
                        ' This loop walks the guide rows but only uses the scanned bin's row.
                        ' The bin name shown above stays as scanned.
                        If Not String.Equals(FromBinRow("Bin").ToString, FromBin, StringComparison.OrdinalIgnoreCase) Then Continue For
                        ' The lookup uses the row's own Bin value, which matched the scanned name
                        ' only case-insensitively.
                        GuidedFromBin = Session.FromBins(FromBinRow("Bin").ToString)
                        For Each FromBinPartInventory As BinInventory In GuidedFromBin.Inventory.Values
                            ' Only the first part in the bin with QTYNeeded above QTYPicked is
                            ' suggested, and the Skipped flag is not checked on this path.
                            If Session.Parts(FromBinPartInventory.PartName.ToUpper).QTYNeeded > Session.Parts(FromBinPartInventory.PartName.ToUpper).QTYPicked Then
                                NextPartName = FromBinPartInventory.PartName
                                Exit For
                            End If
                        Next
                        If NextPartName IsNot Nothing Then Exit For
                    Next

                    ' If no part in the bin is still short, the label reads "Scan Part: " with no
                    ' name and the quantity label stays empty.
                    scanPartLabel.Text = String.Format("Scan Part: {0}", NextPartName)
                    If NextPartName IsNot Nothing Then
                        ' Shows the remaining quantity; for example, needed 10 and picked 4 shows
                        ' "QTY Needed: 6".
                        qtyNeededLabel.Text = String.Format("QTY Needed: {0}", Session.Parts(NextPartName.ToUpper).QTYNeeded - Session.Parts(NextPartName.ToUpper).QTYPicked)
                    End If

                    'I guess for now we don't need to pre-calculate the qty they will replenish because we already have 
                    'input textboxes that we can use for that
                Else
                    scanPartLabel.Text = ""
                    qtyNeededLabel.Text = "Scan a part to continue..."
                End If
                partNameFromTextBox.Text = ""
                partNameFromTextBox.Focus()
            Else
                ' Walks bins in guide order and stops at the first bin that holds a part still
                ' short and not marked Skipped. For example, if bin A's parts are all picked and
                ' bin B holds a part at needed 3 / picked 1, bin B is chosen.
                Dim GuidedTable = Session.GuidedTable.Select("", "Number DESC, QTY DESC")
                For Each GuidedRow As DataRow In GuidedTable
                    'find the first bin with something we can get.
                    Dim TempFromBin As ReplenishmentFromBin = Session.FromBins(GuidedRow("Bin").ToString)
                    For Each part As BinInventory In TempFromBin.Inventory.Values
                        If Session.Parts(part.PartName.ToUpper).QTYNeeded > Session.Parts(part.PartName.ToUpper).QTYPicked Then
                            If Not Session.Parts(part.PartName.ToUpper).Skipped Then
                                GuidedFromBin = TempFromBin
                                Exit For
                            End If
                        End If
                    Next
                    If GuidedFromBin IsNot Nothing Then Exit For
                Next

                ' No bin is left to pick from. If some part was picked but not fully put away
                ' (QTYPicked > 0 and QTYReplenished < QTYPicked), the continue panel lets the user
                ' go on to put-away; otherwise nothing is available. Exit Sub skips the panel
                ' setup below.
                If GuidedFromBin Is Nothing Then
                    'we don't have any more inventory to pick, see if we a have pick we can continue with.
                    Dim AnyPicked As Boolean = False
                    For Each Part As ReplenishmentPart In Session.Parts.Values
                        If Part.QTYPicked > 0 AndAlso Part.QTYReplenished < Part.QTYPicked Then
                            AnyPicked = True
                            Exit For
                        End If
                    Next
                    'check all parts and see if we picked anything.  If we did send to continue screen.
                    If AnyPicked Then
                        LoadPanel(Panels.NoInventoryContinuePanel)
                        Exit Sub
                    Else
                        LoadPanel(Panels.NotAvailablePanel)
                        Exit Sub
                    End If
                End If

                ' On this path the bin box stays empty and enabled, and the user must scan the
                ' suggested bin.
                fromBinTextBox.Enabled = True
                scanFromBinLabel.Text = String.Format("Scan Bin: {0}", GuidedFromBin.WarehouseName)
                fromBinTextBox.Text = ""
                fromBinTextBox.Focus()
            End If

            ' The part fields area is reset to its empty panel. The cart area depends on
            ' CartsScanned: no carts shows the no-cart panel, one cart names it, and more than one
            ' asks for a cart scan.
            LoadPanel(Panels.GuidedFromBin)
            partFieldsPlaceholder.Controls.Clear()
            partFieldsPlaceholder.Controls.Add(emptyFieldsPanel)
            emptyFieldsPanel.Visible = True
            emptyFieldsPanel.Dock = DockStyle.Fill
            cartPlaceholderPanel.BackColor = Color.FromArgb(237, 237, 237)
            If CartsScanned.Count = 0 Then
                cartPlaceholderPanel.Controls.Clear()
                cartPlaceholderPanel.Controls.Add(cartNoPanel)
                cartNoPanel.Dock = DockStyle.Fill
                cartNoPanel.Visible = True
            ElseIf CartsScanned.Count = 1 Then
                cartPlaceholderPanel.Controls.Clear()
                cartPlaceholderPanel.Controls.Add(cartMessagePanel)
                cartMessagePanel.Dock = DockStyle.Fill
                cartMessagePanel.Visible = True
                cartFromLabel.Text = String.Format("This part will be put in cart: {0}", CartsScanned(0))
            Else
                cartPlaceholderPanel.Controls.Clear()
                cartPlaceholderPanel.Controls.Add(cartScanPanel)
                cartScanPanel.Dock = DockStyle.Fill
                cartScanPanel.Visible = True
            End If

        End If
    End Sub

    ''' <summary>
    ''' Lists, in put-away guide order, only the destination bins whose AcceptsParts contains
    ''' PartName. ToBins keys are upper-cased here, unlike the FromBins lookups.
    ''' </summary>
    Private Sub ListToBins(ByVal PartName As String)
        toBinListBox.Items.Clear()
        toBinListTextBox.Text = ""

        For Each ToBin As DataRow In Session.PutAwayGuide.Select("", "Number DESC, QTY DESC")
            Dim putawaybin As ReplenishmentToBin = Session.ToBins(ToBin("Bin").ToString.ToUpper)

            If putawaybin.AcceptsParts.Contains(PartName.ToUpper) Then
                ' Counts the accepted parts that still have QTYReplenished below QTYNeeded. For
                ' example, a bin that accepts A (need 4, replenished 4) and B (need 2, replenished
                ' 0) shows "# Of Parts: 1". Every accepted name must exist in Session.Parts.
                Dim NumberOfParts As Int32 = 0
                For Each Part As String In putawaybin.AcceptsParts
                    If Session.Parts(Part.ToUpper).QTYNeeded > Session.Parts(Part.ToUpper).QTYReplenished Then
                        NumberOfParts += 1
                    End If
                Next

                Dim BinTags As New List(Of TagItem)
                ' The tag colours are parsed as in ListFromBins, and a failed parse ends tag
                ' building for that bin.
                Try
                    For Each binTag As Tag In putawaybin.Tags
                        BinTags.Add(New TagItem With {.Color = Color.FromArgb(255, Color.FromArgb(Int32.Parse(binTag.tagColor.Replace("#", ""), Globalization.NumberStyles.AllowHexSpecifier))), _
                                                      .Text = binTag.tagName})
                    Next
                Catch ex As Exception
                End Try

                toBinListBox.Items.Add(New ListItemTags With {.Text = String.Format("Bin: {0} / # Of Parts: {1}", putawaybin.WarehouseName, NumberOfParts), _
                                                                           .Tags = BinTags})
            End If
        Next

        LoadPanel(Panels.LookupPutAwayToBinListPanel)
        toBinListTextBox.Focus()
    End Sub

    Private Sub ContinuePutAwayReplenishment()
        ' Guided mode goes straight to a suggested put-away; otherwise the user picks a cart from
        ' a list.
        If Setting_IsGuided Then
            DoGuidedPutAway()
        Else
            ListFromCarts()
        End If
    End Sub

    Private Sub ListFromCarts()
        fromCartListBox.Items.Clear()
        fromCartListTextBox.Text = ""


        ' A single cart guide row skips the list and opens that cart's put-away directly. With no
        ' rows, the list below is shown empty.
        If Session.CartGuide.Rows.Count = 1 Then
            Dim BinName As String = Session.CartGuide.Rows(0)("Bin").ToString().ToUpper
            DoGuidedPutAway(BinName)
        Else
            For Each CartPick As DataRow In Session.CartGuide.Select("", "QTY DESC")
                Dim BinName As String = CartPick("Bin").ToString().ToUpper
                Dim Cart As ReplenishmentCart = Session.Carts(BinName)

                Dim HasItems As Boolean = False
                Dim hasAssets As Boolean = False

                Dim HasLots As Boolean = False
                ' Each cart part falls into exactly one category: serial numbers win over lots,
                ' and a part with neither counts as a plain item. A part holding both serials and
                ' lots is therefore tagged only as an asset.
                For Each part As ReplenishmentCartPart In Cart.Parts.Values
                    If part.SerialNumbers.Count > 0 Then
                        hasAssets = True
                    ElseIf part.Lots.Count > 0 Then
                        HasLots = True
                    Else
                        HasItems = True
                    End If
                Next

                Dim BinTags As New List(Of TagItem)
                If HasItems Then BinTags.Add(New TagItem With {.Color = Color.Red, .Text = "Has Item(s)"})
                If hasAssets Then BinTags.Add(New TagItem With {.Color = Color.Green, .Text = "Has Asset(s)"})
                If HasLots Then BinTags.Add(New TagItem With {.Color = Color.Blue, .Text = "Has Lot(s)"})


                ' The count shown is the cart's QTY, not the number of entries in Cart.Parts.
                fromCartListBox.Items.Add(New ListItemTags With {.Text = String.Format("Cart: {0} / # Of Parts: {1}", Cart.BinName, Cart.QTY), _
                                                                           .Tags = BinTags})
            Next

            LoadPanel(Panels.LookupPutAwayCartListPanel)

            fromCartListTextBox.Focus()
        End If


    End Sub

    Private Sub fromCartListTextBox_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles fromCartListTextBox.KeyUp
        ' A cart of the session opens its put-away; any other scan is refused.
        If e.KeyCode = Keys.Enter Then
            If Session.Carts.ContainsKey(fromCartListTextBox.Text.ToUpper) Then
                ' The raw text is passed on, and DoGuidedPutAway upper-cases it for its own
                ' lookups.
                DoGuidedPutAway(fromCartListTextBox.Text)
            Else
                PlayBadSound()
                fromCartListTextBox.SelectAll()
                fromCartListTextBox.Focus()
            End If
        End If
    End Sub

    ''' <summary>
    ''' Put-away is finished when every part has QTYReplenished at least equal to QTYPicked, so a
    ''' part that was never picked counts as done. Otherwise, the next step depends on the case: a
    ''' given cart; guided mode with cart guide rows; guided mode without them, which falls back to
    ''' PartGuide; unguided mode with several carts; or unguided mode with one cart or none.
    ''' </summary>
    Private Sub DoGuidedPutAway(Optional ByVal FromCart As String = Nothing)
        SetWaitCursor()

        Dim ReadyToLeave As Boolean = True
        putAwayPlaceholder.Controls.Clear()
        putAwayPlaceholder.BackColor = Color.FromArgb(237, 237, 237)
        putAwayCartFromTextBox.Text = ""
        putAwayPartNameTextBox.Text = ""
        putAwayPartMessage.Text = ""

        putAwayBinTextBox.Text = ""
        putAwayBinTextBox.Enabled = False
        putAwayPartNameTextBox.Enabled = False
        For Each Part As ReplenishmentPart In Session.Parts.Values
            ' For example, picked 5 / replenished 5 on every part completes the put-away, while
            ' picked 3 / replenished 1 on any part keeps it open.
            If Part.QTYReplenished < Part.QTYPicked Then
                ReadyToLeave = False
                Exit For
            End If
        Next

        If ReadyToLeave Then
            LoadPanel(Panels.ReplenishmentCompletePanel)
            SetDefaultCursor()
        Else
            If Not String.IsNullOrEmpty(FromCart) Then
                scanCartMessage.Text = ""
                putAwayCartFromTextBox.Text = Session.Carts(FromCart.ToUpper).BinName
                putAwayCartFromTextBox.Enabled = False

                putAwayPartNameTextBox.Enabled = True
                putAwayPartNameTextBox.Focus()

                'Load Next putaway part.
                Dim PartName As String = Nothing

                ' Suggests the first part in this cart's guide, ordered by QTY descending, that
                ' still has picked stock not yet put away. If there is none, the message stays
                ' blank.
                For Each CartGuideRow As DataRow In Session.Carts(FromCart.ToUpper).GuideTable.Select("", "QTY DESC")
                    Dim CartPartName As String = CartGuideRow("Part").ToString
                    If Session.Parts(CartPartName.ToUpper).QTYReplenished < Session.Parts(CartPartName.ToUpper).QTYPicked Then
                        PartName = CartPartName
                        Exit For
                    End If
                Next

                If Not String.IsNullOrEmpty(PartName) Then
                    putAwayPartMessage.Text = String.Format("Scan Part: {0}", PartName)
                End If
            ElseIf Setting_IsGuided Then
                'select the first bin with availbe parts.
                'jump to the first available part.
                If Session.CartGuide.Rows.Count > 0 Then
                    ' Suggests the cart with the largest QTY in CartGuide. The part box stays
                    ' disabled until that cart is scanned.
                    Dim BinName = Session.CartGuide.Select("", "QTY DESC")(0)("Bin").ToString().ToUpper
                    Dim FromCartLocal As ReplenishmentCart = Session.Carts(BinName)

                    scanCartMessage.Text = String.Format("Scan Cart: {0}", FromCartLocal.BinName)

                    putAwayCartFromTextBox.Enabled = True
                    putAwayCartFromTextBox.Text = ""
                    putAwayCartFromTextBox.Focus()
                Else
                    'have no carts, do new style
                    putAwayCartFromTextBox.Text = ""
                    putAwayCartFromTextBox.Enabled = False

                    If Session.PartGuide.Rows.Count > 0 Then
                        'find next part.
                        Dim NextPart As String = Nothing
                        ' Picks the first part, by QTY descending, whose picked quantity exceeds
                        ' its replenished quantity; for example, picked 6 and replenished 2 leaves
                        ' 4, so that part is chosen. The message then shows the part's stored
                        ' PartName with its original casing.
                        For Each PartGuideRow As DataRow In Session.PartGuide.Select("", "QTY DESC")
                            Dim tempPartName = PartGuideRow("Part").ToString.ToUpper
                            If (Session.Parts(tempPartName).QTYPicked - Session.Parts(tempPartName).QTYReplenished) > 0 Then
                                NextPart = tempPartName
                                'found the next part we could replenish now.
                                Exit For
                            End If
                        Next

                        If Not String.IsNullOrEmpty(NextPart) Then
                            putAwayPartMessage.Text = String.Format("Scan Part: {0}", Session.Parts(NextPart.ToUpper).PartName)
                        End If
                    End If


                    scanCartMessage.Text = ""

                    putAwayPartNameTextBox.Enabled = True
                    putAwayPartNameTextBox.Text = ""
                    putAwayPartNameTextBox.Focus()
                End If
            ElseIf Session.Carts.Count > 1 Then
                ' Several carts in unguided mode send the user back to the cart list.
                ListFromCarts()
            Else
                'If Not guided, just do them all together as one.
                cartFromTextBox.Enabled = False
                If Session.Carts.Count = 1 Then
                    'Just have them scan the part.
                    For Each CartKey As String In Session.Carts.Keys
                        FromCart = CartKey
                    Next
                    cartFromTextBox.Text = Session.Carts(FromCart.ToUpper).BinName
                Else
                    cartFromTextBox.Text = ""
                End If
                scanCartMessage.Text = ""

                putAwayPartNameTextBox.Enabled = True
                putAwayPartNameTextBox.Focus()

                'Load Next putaway part.
                Dim NextPart As String = Nothing
                ' When there is no cart, no part is suggested and the message stays blank.
                If Not String.IsNullOrEmpty(FromCart) Then
                    For Each CartGuideRow As DataRow In Session.Carts(FromCart.ToUpper).GuideTable.Select("", "QTY DESC")
                        Dim GuidePartName As String = CartGuideRow("Part").ToString
                        If Session.Parts(GuidePartName.ToUpper).QTYReplenished < Session.Parts(GuidePartName.ToUpper).QTYPicked Then
                            NextPart = GuidePartName
                            Exit For
                        End If
                    Next
                End If

                If Not String.IsNullOrEmpty(NextPart) Then
                    putAwayPartMessage.Text = String.Format("Scan Part: {0}", NextPart)
                End If
            End If
            ' Every branch that has not finished ends here, showing the put-away panel and
            ' restoring the cursor set at the start.
            LoadPanel(Panels.PutAwayPanel)
            SetDefaultCursor()
        End If
    End Sub

End Class
