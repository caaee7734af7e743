Imports melviRel.CustomObjects
Imports melviRel.modCommonVariables

Partial Public Class frmReplenishmentsAdv
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Settings"
#End Region

    'Active Replenishment Stuff
    'Carts

#Region "Guided Setup Steps"

#Region "Open Carts"
    Private Sub AddCart(ByVal Cart As String)
        SetWaitCursor()
        Try
            Dim CartLocation As String
            Dim CartTag As Integer
            Dim [oR] As WELMETEC_Replenishments.Replenishments = WS.Replenishments
            Dim dtR As New DataTable
            ' An empty lookup result makes Rows(0) throw. The outer Catch then shows the message,
            ' and the cart is not added.
            dtR = [oR].LookupCart(Cart)
            CartLocation = dtR.Rows(0)("WHName").ToString
            CartTag = Convert.ToInt32(dtR.Rows(0)("WarehouseLocationID"))

            ' Names are compared upper-cased, so "cart1" and "CART1" count as the same cart. Carts
            ' loaded from an existing session are also in this list, so they are rejected here
            ' too.
            If CartsScanned.Contains(CartLocation.ToUpper) Then
                cartScanMessage.ForeColor = Color.Red
                cartScanMessage.Text = String.Format("{0} has already been scanned", CartLocation)
                PlayBadSound()
                cartTextBox.Focus()
                cartTextBox.SelectAll()
                ' The early exit skips the SetDefaultCursor at the end of the method, so the
                ' cursor is restored here.
                SetDefaultCursor()
                Exit Sub
            End If

            Dim IsCommonLocation As Boolean = Convert.ToBoolean(dtR.Rows(0)("bCommonLocation"))

            Dim CartLocationID As Integer = Convert.ToInt32(dtR.Rows(0)("LocationID"))
            Dim tags As New List(Of TagItem)
            ' A missing or malformed TagsJSON is swallowed here, so the cart is still added, just
            ' with no tags.
            Try
                Dim carttags As Tag() = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Tag())((dtR.Rows(0)("TagsJSON")).ToString())
                For Each t In carttags
                    ' The colour is read as hex after dropping "#". For example, "#FF0000" becomes
                    ' 16711680 (&HFF0000) before it is passed to FromArgb.
                    tags.Add(New TagItem() With {.Color = Color.FromArgb(255, Color.FromArgb(Int32.Parse(t.tagColor.Replace("#", ""), Globalization.NumberStyles.AllowHexSpecifier))), _
                                            .Text = t.tagName})
                Next
            Catch ex As Exception
            End Try
            ' Tag holds the WarehouseLocationID as text, not the displayed name.
            Dim CartItem As ListItemTags = New ListItemTags With {.Text = CartLocation, .Tags = tags, .Tag = CartTag.ToString}
            ' New carts go to the top, so the most recent scan is shown first.
            cartListBox.Items.Insert(0, CartItem)
            CartsScanned.Add(CartLocation.ToUpper)
            cartScanMessage.ForeColor = Color.Green
            cartScanMessage.Text = String.Format("{0} has been added to this replenishment", CartLocation)
            cartTextBox.Text = ""
            cartTextBox.Focus()
            ' Continue only becomes available after at least one cart has been added successfully.
            ContinueCartButton.Disabled = False
            PlayGoodSound()

        Catch ex As Exception
            cartScanMessage.ForeColor = Color.Red
            cartScanMessage.Text = ex.Message
            PlayBadSound()
            cartTextBox.Focus()
            cartTextBox.SelectAll()
        End Try

        SetDefaultCursor()
    End Sub

#End Region


#End Region


#Region "Actions based on guided setup"

    Private Sub StartReplenishement()
        SetWaitCursor()

        ' Cleared first so a failed start does not leave the previous session in place.
        Session = Nothing
        Dim pClean As New Dictionary(Of Integer, List(Of WELMETEC_Replenishments.StartReplenishmentPartCriteriaObject))

        'Parse the partlist into our part objects

        Dim dtWarehouseTransferID As Integer


        'Setup criteria
        Dim srObject As New WELMETEC_Replenishments.StartReplenishmentObject With {.User = dsACTIVE_USER.Tables(0).Rows(0)("username").ToString}

        If CartsScanned.Count > 0 Then
            'We have carts - pass them in with the criteria and the command will auto-add them
        End If

        For Each p In SelectedPartList
            ' Each entry is "partID:locationID:tagID". A location wins over a tag. For example,
            ' "12:34:" gives part 12 at location 34, and "12::7" gives part 12 with tag 7. If both
            ' fields are empty, both stay Nothing.
            Dim partid As Integer = Convert.ToInt32(p.Split(":")(0))
            Dim tagid As Integer? = Nothing
            Dim locid As Integer? = Nothing
            If Not String.IsNullOrEmpty(p.Split(":")(1)) Then
                locid = Convert.ToInt32(p.Split(":")(1))
            ElseIf Not String.IsNullOrEmpty(p.Split(":")(2)) Then
                tagid = Convert.ToInt32(p.Split(":")(2))
            End If

            ' Entries are grouped by part ID, so a part selected for several bins becomes one part
            ' object with several criteria.
            If Not pClean.ContainsKey(partid) Then
                pClean.Add(partid, New List(Of WELMETEC_Replenishments.StartReplenishmentPartCriteriaObject))
            End If


            pClean(partid).Add(New WELMETEC_Replenishments.StartReplenishmentPartCriteriaObject With {.ToTagID = tagid, .ToWarehouseLocationID = locid})
        Next

        Dim parts As New List(Of WELMETEC_Replenishments.StartReplenishmentPartObject)

        For Each k In pClean
            parts.Add(New WELMETEC_Replenishments.StartReplenishmentPartObject With {.PartID = k.Key, .Criteria = k.Value.ToArray})
        Next

        srObject.Parts = parts.ToArray

        Try
            dtWarehouseTransferID = WS.Replenishments.StartReplenishment(srObject)
        Catch ex As Exception
            MsgBox(ex.Message)
            ' A failed start returns to the replenishment list instead of opening a panel.
            Call ListReplenishments()
            SetDefaultCursor()
            Exit Sub
        End Try

        Dim dsReplenishment As New DataSet

        Try
            dsReplenishment = WS.Replenishments.GetReplenishment(dtWarehouseTransferID)
            'Parse the ds into a useable Session object
            Dim s As ReplenishmentSession = ParseReplenishment(dsReplenishment)
            ' The session is assigned before the guided or list step runs; that step loads its
            ' panel.
            Session = s

            If Setting_IsGuided Then
                Call DoGuided(Nothing)
            Else
                Call ListFromBins()
            End If

        Catch ex As Exception
            MsgBox(ex.Message)
            Call ListReplenishments()
            SetDefaultCursor()
            Exit Sub
        End Try

        SetDefaultCursor()

    End Sub

#End Region

#Region "Resume an already created replenishment"

    Private Sub ResumeReplenishment(ByVal WarehouseTransferID As Integer)
        SetWaitCursor()

        Dim dsReplenishment As New DataSet

        dsReplenishment = WS.Replenishments.GetReplenishment(WarehouseTransferID)

        'Parse the ds into a useable Session object
        Dim s As ReplenishmentSession = ParseReplenishment(dsReplenishment)
        Session = s


        ' If parsing gives no session, the user goes back to the list instead of a pick screen.
        If Not Session Is Nothing Then
            'Load the session and go to tab 2
            If Setting_IsGuided Then
                Call DoGuided(Nothing)
            Else
                Call ListFromBins()
            End If
        Else
            Call ListReplenishments()
        End If

        SetDefaultCursor()
    End Sub

#End Region


#Region "Session related Functions"

    ''' <summary>
    ''' Parse the inventory into our collections for handling replenishments
    ''' </summary>
    ''' <param name="Data">Inventory data</param>
    ''' <param name="Rep">ByRef replenishment session object to parse the data into</param>
    ''' <remarks></remarks>
    Private Sub ParseInventoryMap(ByVal Data As DataTable, ByRef Rep As ReplenishmentSession)
        'Setup dictionaries
        'Do while for to have a lot/serial count


        'This needs to be expanded to handle different types of from bins
        '1) assign parts/qty to from bins, keep track of lots and serials
        '2) assign destination bins that accept parts - this may be more than one bin each part can go to
        '3) determine pick order

        'Setup a dictionary of from bins
        Rep.FromBins = New Dictionary(Of String, ReplenishmentFromBin)
        ' Both dictionaries are rebuilt on every call, so earlier contents are replaced, not
        ' merged.
        Rep.ToBins = New Dictionary(Of String, ReplenishmentToBin)

        'Each row represents a to bin and from bin pair - meaning that any given row may contain a multiple of the same from bin or multiple to bins per row
        For Each dr As DataRow In Data.Rows
            Dim partName As String = dr("PartName").ToString
            Dim QTY As Double? = Nothing
            Dim toQTY As Double? = Nothing
            Dim FromQTY As Double? = Nothing
            Dim position As Double? = Nothing

            'To location
            Dim toWHID As Integer = Convert.ToInt32(dr("ToWarehouseLocationID"))
            Dim toWH As String = dr("ToWHName").ToString
            Dim partQTY As Double = Convert.ToDouble(dr("ToQTY"))

            'From location
            Dim fromPosition As Integer = Convert.ToInt32(dr("FromPosition"))
            Dim fromWH As String = dr("FromWHName").ToString
            Dim fromPartQTY As Double = Convert.ToDouble(dr("FromQTY"))

            Dim type As String = dr("Type").ToString
            Dim SerialNumber As String = dr("Number").ToString

            'First lets get the REPLENISHMENT info
            If Not Rep.ToBins.ContainsKey(toWH.ToUpper) Then
                ' Keys are upper-cased for case-insensitive matching, while WarehouseName keeps
                ' the original casing for display. Tags come only from the first row seen for each
                ' destination bin.
                Rep.ToBins.Add(toWH.ToUpper, New ReplenishmentToBin() With {.AcceptsParts = New List(Of String), _
                                                                            .WarehouseLocationID = toWHID, _
                                                                            .Tags = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Tag())((dr("ToTagsJSON")).ToString()), _
                                                                            .WarehouseName = toWH})
            End If
            ' AcceptsParts stays distinct. Its count becomes the Number column of the put-away
            ' guide.
            If Not Rep.ToBins(toWH.ToUpper).AcceptsParts.Contains(partName.ToUpper) Then
                Rep.ToBins(toWH.ToUpper).AcceptsParts.Add(partName.ToUpper)
            End If

            'Next determine the FROM content
            'Ignore similar addresses with a qty of zero -  this is just a location marked as an overage where parts can be stored in the future but not a fromBin
            If fromPartQTY > 0 Then
                'Add to the from locations
                'Check to see if we already have this from bin
                If Not Rep.FromBins.ContainsKey(fromWH.ToUpper) Then
                    Rep.FromBins.Add(fromWH.ToUpper, New ReplenishmentFromBin With {.Inventory = New Dictionary(Of String, BinInventory), _
                                                                                    .Tags = Newtonsoft.Json.JsonConvert.DeserializeObject(Of Tag())((dr("FromTagsJSON")).ToString()), _
                                                                                    .WarehouseName = fromWH})
                End If

                If Not Rep.FromBins(fromWH.ToUpper).Inventory.ContainsKey(partName.ToUpper) Then
                    Rep.FromBins(fromWH.ToUpper).Inventory.Add(partName.ToUpper, New BinInventory() With {.PartName = partName, _
                                                                                                          .RequiresLot = type = "Lot", _
                                                                                                          .RequiresSerial = type = "Asset", _
                                                                                                          .LotNumbers = New Dictionary(Of String, Double), _
                                                                                                          .SerialNumbers = New List(Of String)})
                End If

                'From here it looks like we dont record lot qtys...
                If Not String.IsNullOrEmpty(SerialNumber) Then  'Skip all this if we have a part that does not require lot/serials
                    'Check lot or serial based on resultant numbers and populate the qty
                    If type = "Asset" AndAlso Not Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).SerialNumbers.Contains(SerialNumber.ToUpper) Then
                        ' A serial seen again in another row adds no quantity, so each serial
                        ' counts once.
                        Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).SerialNumbers.Add(SerialNumber.ToUpper)
                        Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).QTY += fromPartQTY

                    ElseIf type = "Lot" AndAlso Not Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).LotNumbers.ContainsKey(SerialNumber.ToUpper) Then
                        ' Only the first row for a lot is recorded. For example, rows for lot "A"
                        ' with 5 and 3 give LotNumbers("A") = 5 and add only 5 to QTY.
                        Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).LotNumbers.Add(SerialNumber.ToUpper, fromPartQTY)
                        Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).QTY += fromPartQTY

                    Else
                        'We already have this number cataloged - this is added in until the lot/serial version of this proc is finished
                        '^^^Some kind of error here when a from bin has 2 or more separate locations with the same lot and the parts are not bin specific

                    End If
                End If

                'Item
                If type = "Item" Then
                    ' Plain items assign rather than add, so the last row for a bin and part sets
                    ' the quantity. For example, rows of 4 then 6 give 6.
                    Rep.FromBins(fromWH.ToUpper).Inventory(partName.ToUpper).QTY = fromPartQTY
                End If
            End If
        Next
    End Sub

    ''' <summary>
    ''' Generate the various guide grids displaying available parts FROM bin
    ''' </summary>
    ''' <param name="Rep">ReplenishmentSession to populate the grids into</param>
    ''' <remarks></remarks>
    Private Sub ParseFromBinTable(ByRef Rep As ReplenishmentSession)
        ' Rep.Parts must already hold every part found in the from-bin inventory, keyed
        ' upper-case, or the lookup below throws.
        Rep.GuidedTable = New DataTable
        Rep.GuidedTable.Columns.Add("Bin")
        Rep.GuidedTable.Columns.Add("Number")
        Rep.GuidedTable.Columns.Add("QTY")

        For Each f As ReplenishmentFromBin In Rep.FromBins.Values
            'For each from bin
            Dim addbin As Boolean = False
            f.PartTable = New DataTable
            f.PartTable.Columns.Add("PartName")
            f.PartTable.Columns.Add("QTY")
            For Each i As BinInventory In f.Inventory.Values
                'Check to see if we still need to pick this part
                If Rep.Parts(i.PartName.ToUpper).QTYPicked < Rep.Parts(i.PartName.ToUpper).QTYNeeded Then
                    'Add this to the list for pick guide, we do not care at all about what part is needed for which destination bin at this stage
                    f.PartTable.Rows.Add(i.PartName, i.QTY)
                    ' Only parts still short of QTYNeeded are listed. The QTY shown is what the
                    ' bin holds, not what remains to pick.
                    addbin = True
                End If
            Next

            ' A bin with nothing left to pick is left out. Number is the count of still-needed
            ' parts in that bin, and QTY starts at 0.
            If addbin Then
                'Add the from bin to the listing
                Rep.GuidedTable.Rows.Add(f.WarehouseName, f.PartTable.Rows.Count, 0)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Generate the various guide grids displaying to locations and containing part info
    ''' </summary>
    ''' <param name="Rep">ReplenishmentSession to populate the grids into</param>
    ''' <remarks></remarks>
    Private Sub ParsePutAwayBinTable(ByRef Rep As ReplenishmentSession)
        'List of "bins" that we need to put parts away to
        Rep.PutAwayGuide = New DataTable
        Rep.PutAwayGuide.Columns.Add("Bin")
        Rep.PutAwayGuide.Columns.Add("Number")
        Rep.PutAwayGuide.Columns.Add("QTY")
        For Each t As ReplenishmentToBin In Rep.ToBins.Values
            ' Every destination bin is listed, whatever the progress. Number is the count of
            ' distinct parts it accepts.
            Rep.PutAwayGuide.Rows.Add(t.WarehouseName, t.AcceptsParts.Count, 0)
        Next
    End Sub

    ''' <summary>
    ''' Generates the Cart Table and Collections showing cart breakdown 
    ''' </summary>
    ''' <param name="Rep">Replenishment Session</param>
    ''' <param name="CartTable">DataTable from the DB</param>
    ''' <remarks></remarks>
    Private Sub ParseCartsTable(ByRef Rep As ReplenishmentSession, ByVal CartTable As DataTable)

        ' Carts are rebuilt from the table on each call. An empty table leaves no carts but still
        ' produces empty guide tables.
        Rep.Carts = New Dictionary(Of String, ReplenishmentCart)
        'Add any Carts already present 
        'fill gridCARTS
        If CartTable.Rows.Count > 0 Then
            Dim binname As String
            Dim lot As String
            Dim partName As String
            Dim serial As String
            Dim qty As Double

            For Each cdr As DataRow In CartTable.Rows

                'Load each object from the dataset
                binname = cdr("WHName").ToString
                partName = cdr("PartName").ToString
                serial = cdr("SerialNumber").ToString
                lot = cdr("LotNumber").ToString
                qty = Convert.ToDouble(cdr("QTY"))

                'now fill our collection
                'IF cart bin id not exist
                If Not Rep.Carts.ContainsKey(binname.ToUpper) Then
                    Rep.Carts.Add(binname.ToUpper, New ReplenishmentCart With {.BinName = binname, _
                                                                               .QTY = 0, _
                                                                               .Parts = New Dictionary(Of String, ReplenishmentCartPart)})
                End If
                'IF cart part not exist
                If Not Rep.Carts(binname.ToUpper).Parts.ContainsKey(partName.ToUpper) Then
                    'add part
                    Rep.Carts(binname.ToUpper).Parts.Add(partName.ToUpper, New ReplenishmentCartPart With {.Lots = New Dictionary(Of String, Double), _
                                                                                                           .PartName = partName, _
                                                                                                           .QTY = 0, _
                                                                                                           .SerialNumbers = New List(Of String)})
                End If

                'every row contains a serial or lot 
                '    add qty to part
                '    add lot(s) or serial(s) to part
                Rep.Carts(binname.ToUpper).QTY += qty
                ' Every row adds to both the cart total and the part total, so CartGuide QTY is
                ' the sum over all parts on that cart.
                Rep.Carts(binname.ToUpper).Parts(partName.ToUpper).QTY += qty

                If Not String.IsNullOrEmpty(serial) Then
                    ' Serials are appended without a duplicate check, so a repeated row lists the
                    ' serial twice.
                    Rep.Carts(binname.ToUpper).Parts(partName.ToUpper).SerialNumbers.Add(serial.ToUpper)
                ElseIf Not String.IsNullOrEmpty(lot) Then
                    If Rep.Carts(binname.ToUpper).Parts(partName.ToUpper).Lots.ContainsKey(lot.ToUpper) Then
                        ' Lot quantities add up across rows. For example, lot "L1" rows of 2 and 3
                        ' give 5.
                        Rep.Carts(binname.ToUpper).Parts(partName.ToUpper).Lots(lot.ToUpper) += qty
                    Else
                        Rep.Carts(binname.ToUpper).Parts(partName.ToUpper).Lots.Add(lot.ToUpper, qty)
                    End If
                End If

            Next

        End If

        'Enumerate the cart object to provide the guided listing of "place these parts on this cart"
        '~~~~~~Get our part guide grid
        'Loop through carts
        For Each crt In Rep.Carts.Values
            'fill the grid
            crt.GuideTable = New DataTable
            crt.GuideTable.Columns.Add("Part")
            crt.GuideTable.Columns.Add("QTY")
            'LOOP through parts on cart
            For Each prt In crt.Parts.Values
                '     add part / pick qty
                crt.GuideTable.Rows.Add(prt.PartName, prt.QTY)
            Next
            ' Carts already in the session are marked as scanned, so AddCart refuses to add them
            ' again.
            If Not CartsScanned.Contains(crt.BinName.ToUpper) Then
                CartsScanned.Add(crt.BinName.ToUpper)
            End If
        Next

        'Finally loop thrugh and create the cartlisting
        'Cart Guide is the table of cart bins and their qty's
        Rep.CartGuide = New DataTable
        Rep.CartGuide.Columns.Add("Bin")
        Rep.CartGuide.Columns.Add("QTY")
        For Each crt In Rep.Carts.Values
            ' The bin is shown upper-cased here, unlike the part names in GuideTable.
            Rep.CartGuide.Rows.Add(crt.BinName.ToUpper, crt.QTY)
        Next
    End Sub

    ''' <summary>
    ''' Generate the various guide grids containing what parts need to go 
    ''' </summary>
    ''' <param name="Rep">ReplenishmentSession to populate the grids into</param>
    ''' <remarks></remarks>
    Private Sub ParsePartGuideTable(ByRef Rep As ReplenishmentSession)
        'Build part guide grid after scanning a bin
        '***Note this is essentially all parts that have been scanned up so far
        Rep.PartGuide = New DataTable
        Rep.PartGuide.Columns.Add("Part")
        Rep.PartGuide.Columns.Add("QTY")
        For Each p In Rep.Parts.Values
            ' Parts with nothing picked yet are left out, so this table starts empty.
            If p.QTYPicked > 0 Then
                Rep.PartGuide.Rows.Add(p.PartName, p.QTYPicked)
            End If
        Next
    End Sub

    ''' <summary>
    ''' Parses parts available data
    ''' </summary>
    ''' <param name="Rep">Replenishment Session</param>
    ''' <param name="Numbers">DataTable of parts, serial numbers and qtys</param>
    ''' <remarks></remarks>
    Private Sub ParsePartsAvailableTable(ByRef Rep As ReplenishmentSession, ByVal Numbers As DataTable)
        'Prepopulate session containing LOT and SERIAL info for remaining parts

        If Numbers.Rows.Count > 0 Then
            Dim lot As String
            Dim partName As String
            Dim serial As String
            Dim qty As Double
            Dim type As String

            'LOOP through the sorted data table
            For Each n As DataRow In Numbers.Rows

                'Load each object from the dataset
                partName = n("PartName").ToString
                type = n("Type").ToString
                serial = n("Number").ToString
                qty = Convert.ToDouble(n("QTY"))

                'Determine if this is a lot or serial
                'First check serial
                'Check for existance of part in Session.Parts
                If Rep.Parts.ContainsKey(partName.ToUpper) Then
                    ' Parts not in Rep.Parts are ignored, as are types other than Asset and Lot.
                    If type = "Asset" Then
                        'Check for existance of serial number in SerialNumbers HashSet
                        If Not Rep.Parts(partName.ToUpper).SerialNumbers.Contains(serial.ToUpper) Then
                            Rep.Parts(partName.ToUpper).SerialNumbers.Add(serial.ToUpper)
                        End If
                    ElseIf type = "Lot" Then
                        ' The first quantity seen for a lot is kept, and later rows for the same
                        ' lot do not change it.
                        If Not Rep.Parts(partName.ToUpper).Lots.ContainsKey(serial.ToUpper) Then
                            Rep.Parts(partName.ToUpper).Lots.Add(serial.ToUpper, qty)
                        End If
                    End If
                End If
            Next
        End If
    End Sub
#End Region

End Class
