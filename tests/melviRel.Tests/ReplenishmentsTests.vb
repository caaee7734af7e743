Option Strict Off
Imports System.Data
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports CustomControls
Imports melviRel
Imports Xunit

''' <summary>
''' Replenishments (Bin Move / Put Away): start or resume a replenishment, pick parts, lots and assets
''' from their bins (onto a cart or not) and put them away into the bins that need them.
''' </summary>
<Collection("WarehouseServer")>
Public Class ReplenishmentsTests
    Implements IClassFixture(Of WarehouseServerFixture)
    ''' <summary>
    ''' xUnit creates this fixture once and shares it across all tests in the class. Its Table reads
    ''' return the server's rows, which Held and LastTransfer query after a form has been driven.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture

    ''' <summary>
    ''' xUnit builds a new instance of the class for each fact, so every test starts logged in as
    ''' picker1, the user that the CreatedBy and service assertions expect.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Login("picker1", "pick1")
    End Sub

    ''' <summary>Bin Move / Put Away > Replenishments, as the sub menu opens it.</summary>
    Private Function Open() As frmReplenishmentsAdv
        ' The sub menu is disposed once the choice is made, but the form it opened stays open.
        ' Single fails the test if zero or more than one replenishment form is open, for example
        ' when an earlier Drive did not close its form.
        Using menu As New frmSubMenu2()
            menu.Show()
            Choose(menu, "Replenishments")
        End Using
        Return Application.OpenForms.OfType(Of frmReplenishmentsAdv)().Single()
    End Function

    ''' <summary>Types text into a box and presses Enter there.</summary>
    Private Shared Sub Scan(ByVal box As TextBox, ByVal text As String)
        ' The text is set before the key event so that whatever reacts to Enter sees the scanned
        ' value.
        box.Text = text
        ' OnKeyUp is protected on Control, so reflection calls it with Enter as the key, as a
        ' scanner's trailing Enter would.
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Shared Sub Tap(ByVal item As SegmentedButtonItem)
        ' TriggerClick is looked up on the item's runtime type because it is not public. It is
        ' invoked with the item's parent as the first argument, as a tap passes it.
        item.GetType().GetMethod("TriggerClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {item.Parent, EventArgs.Empty})
    End Sub

    Private Shared Sub Press(ByVal button As Control)
        ' OnClick is protected on Control, so reflection is used to raise Click the way a real
        ' press does.
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    ''' <summary>Checks the item of a list whose text is given, as a tap on it does.</summary>
    Private Shared Sub Check(ByVal list As ListBoxMobile, ByVal text As String)
        ' Single needs exactly one item with this text. A missing part, or two items with the same
        ' label, fails here instead of checking the wrong row.
        Dim i As Integer = Enumerable.Range(0, list.Items.Count).Single(Function(n) list.Items(n).Text = text)
        list.GetType().GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {i, False})
    End Sub

    Private Function Held(ByVal bin As String, ByVal part As String) As Decimal
        ' Bin and part names are matched exactly and turned into IDs. An unknown or duplicated
        ' name makes Single throw.
        Dim binID As String = Server.Table("Bins").Elements().Single(Function(b) b.Element("WHName").Value = bin).Element("WarehouseLocationID").Value
        Dim partID As String = Server.Table("Parts").Elements().Single(Function(p) p.Element("PartName").Value = part).Element("PartID").Value
        ' Every Stock row for the pair is summed, so rows of 5 and 7 give 12, and a pair with no
        ' rows gives 0.
        Return Server.Table("Stock").Elements().Where(Function(s) s.Element("WarehouseLocationID").Value = binID AndAlso s.Element("PartID").Value = partID).Sum(Function(s) CDec(s.Element("QTY").Value))
    End Function

    ''' <summary>Opens the form, runs the steps on it, closes it, and gives the messages it showed.</summary>
    Private Function Drive(ByVal steps As Action(Of frmReplenishmentsAdv)) As List(Of String)
        ' f is declared outside the lambda so that Finally can close the form even when an
        ' assertion inside the steps throws. If Open itself fails, f stays Nothing and nothing is
        ' closed.
        Dim f As frmReplenishmentsAdv = Nothing
        Try
            Return Dialogs.Run(Sub()
                                   f = Open()
                                   steps(f)
                               End Sub)
        Finally
            If f IsNot Nothing Then f.Close()
        End Try
    End Function

    Private Function LastTransfer() As XElement
        ' Last takes the final element in document order, which the tests read as the transfer
        ' just made. This holds only while new transfers are appended at the end.
        Return Server.Table("WarehouseTransfers").Elements().Last()
    End Function

    <Fact>
    Public Sub GuidedReplenishmentPicksFromItsBinAndPutsAwayIntoTheBinThatNeedsIt()
        ' The starting stock is read before the form is driven, so the later checks are relative
        ' to whatever A-01-01 holds and not to a fixed number.
        Dim source As Decimal = Held("A-01-01", "TAPE-20")
        Assert.Empty(Drive(Sub(f)
            Assert.True(f.landingMenu.Visible)
            Tap(f.SeeBinBasedButton)
            Check(f.partListBox, "Part: TAPE-20")
            Press(f.startReplenishmentBtn)
            Assert.True(f.cartPanel.Visible)                ' cart mode Prompt: asks for a cart
            f.cartYesNoBtn.SelectedIndex = 1                ' No
            Tap(f.ContinueCartButton)

            Assert.Equal("Scan Bin: A-01-01", f.scanFromBinLabel.Text)
            ' The bin name is scanned in lower case on purpose. The part prompt that follows shows
            ' the bin match ignores case.
            Scan(f.fromBinTextBox, "a-01-01")
            Assert.Equal("Scan Part: TAPE-20", f.scanPartLabel.Text)
            Assert.Equal("QTY Needed: 50", f.qtyNeededLabel.Text)
            Scan(f.partNameFromTextBox, "TAPE-20")
            Assert.Equal(String.Format("QTY In Bin: {0}", source), f.qtyInBinLabel1.Text)
            ' Picking 30 of the 50 needed leaves 20. The next assertions show the stock leaves the
            ' bin at once, before anything is put away.
            Scan(f.itemQTYFromTextBox, "30")
            Assert.Equal("QTY Needed: 20", f.qtyNeededLabel.Text)
            Assert.Equal(source - 30, Held("A-01-01", "TAPE-20"))
            ' The remaining 20 bring the quantity needed to zero, which opens the retrieve
            ' complete panel.
            Scan(f.itemQTYFromTextBox, "20")
            Assert.True(f.retrieveCompletePanel.Visible)

            Tap(f.ContinueReplenishmentRetrieveMenuBtn)
            Assert.Equal("Scan Part: TAPE-20", f.putAwayPartMessage.Text)
            Scan(f.putAwayPartNameTextBox, "TAPE-20")
            Assert.Equal("Scan Bin: PF-02", f.scanToBinMessage.Text)
            Scan(f.putAwayBinTextBox, "PF-02")
            Assert.Equal("QTY Needed: 50", f.putAwayItemQTYNeededLabel.Text)
            Scan(f.putAwayItemQTYTextBox, "50")
            Assert.True(f.replenishmentCompletePanel.Visible)
        End Sub))
        ' After the form is closed, the source has lost 30 + 20 = 50 and PF-02 ends with exactly
        ' 50.
        Assert.Equal(source - 50, Held("A-01-01", "TAPE-20"))
        Assert.Equal(50D, Held("PF-02", "TAPE-20"))
        Assert.Equal("picker1", LastTransfer().Element("CreatedBy").Value)
        ' The XML holds Complete as the lower-case text "true", so it is compared as a string.
        Assert.Equal("true", LastTransfer().Element("Complete").Value)
    End Sub

    <Fact>
    Public Sub ALotPickedOntoACartIsLeftInProgressAndPutAwayOnResume()
        Assert.Empty(Drive(Sub(f)
            Tap(f.SeeBinBasedButton)
            Check(f.partListBox, "Part: SYR-250")
            Press(f.startReplenishmentBtn)
            f.cartYesNoBtn.SelectedIndex = 0                ' Yes
            ' With Yes chosen and no cart scanned yet, Continue stays disabled.
            Assert.True(f.ContinueCartButton.Disabled)
            Scan(f.cartTextBox, "PF-01")
            Assert.Equal("PF-01 is not a cart.", f.cartScanMessage.Text)
            ' The lower-case scan is accepted. Scanning the same cart again in upper case is
            ' reported as a duplicate, so carts match without regard to case and the list keeps
            ' one entry.
            Scan(f.cartTextBox, "cart-01")
            Scan(f.cartTextBox, "CART-01")
            Assert.Equal("CART-01 has already been scanned", f.cartScanMessage.Text)
            Assert.Equal(1, f.cartListBox.Items.Count)
            Tap(f.ContinueCartButton)

            Scan(f.fromBinTextBox, "A-01-02")
            Scan(f.partNameFromTextBox, "SYR-250")
            Assert.True(f.lotFieldsPanel.Visible)
            Assert.Equal("This part will be put in cart: CART-01", f.cartFromLabel.Text)
            Scan(f.lotNumberFromTextBox, "L2402")
            Scan(f.lotQTYFromTextBox, "13")                 ' more than the lot holds: nothing is picked
            Assert.Equal("QTY Needed: 20", f.qtyNeededLabel.Text)
            ' Picking 12 of the lot against the 20 needed leaves 8.
            Scan(f.lotQTYFromTextBox, "12")
            Assert.Equal("QTY Needed: 8", f.qtyNeededLabel.Text)
            Assert.Equal("QTY In Bin: 30", f.qtyInBinLabel3.Text)

            Click(f.menTop, "picDone_Click")
            Assert.True(f.LeaveReplenishmentAsComplete.Disabled)  ' picked, not put away
            Tap(f.LeaveReplenishmentInProgress)
        End Sub))
        ' The transfer ID is taken before the second Drive so that the resumed run can find this
        ' replenishment by the Tag of its in-progress item.
        Dim id As String = LastTransfer().Element("WarehouseTransferID").Value
        ' The lot picked onto the cart is counted as stock held in CART-01, exactly as in a bin.
        Assert.Equal(12D, Held("CART-01", "SYR-250"))

        Assert.Empty(Drive(Sub(f)
            Tap(f.SeeInProgressButton)
            ' Pending window messages are processed before the in-progress list is searched.
            Application.DoEvents()
            f.inProgressListBox.SelectedIndex = Enumerable.Range(0, f.inProgressListBox.Items.Count).Single(Function(n) f.inProgressListBox.Items(n).Tag = id)
            ' The progress text shows that the 20 needed, 12 picked and 0 transferred were kept
            ' after the first form closed.
            Assert.Equal("Needed: 20 Picked: 12 Transfered: 0", f.inProgressListBox.Items(f.inProgressListBox.SelectedIndex).SecondText)
            Press(f.inProgressStartBtn)
            Tap(f.ContinueReplenishmentBtn)
            Tap(f.ContinueReplenishmentMenuBtn)
            Assert.Equal("Scan Cart: CART-01", f.scanCartMessage.Text)
            Scan(f.putAwayCartFromTextBox, "cart-01")
            Scan(f.putAwayPartNameTextBox, "SYR-250")
            Scan(f.putAwayBinTextBox, "PF-01")
            Assert.Equal("QTY On Cart: 12", f.putAwayLotQTYAvailableLabel.Text)
            Scan(f.putAwayLotNumberTextBox, "L2401")       ' not the lot on the cart
            Scan(f.putAwayLotQTYTextBox, "12")
            ' The wrong lot is refused, so the cart still holds all 12.
            Assert.Equal(12D, Held("CART-01", "SYR-250"))
            Scan(f.putAwayLotNumberTextBox, "L2402")
            Scan(f.putAwayLotQTYTextBox, "12")
            Assert.True(f.replenishmentCompletePanel.Visible)
        End Sub))
        Assert.Equal(0D, Held("CART-01", "SYR-250"))
        ' Only the 12 that were picked reach PF-01, which leaves the replenishment short.
        Assert.Equal(12D, Held("PF-01", "SYR-250"))
        Assert.Equal("false", LastTransfer().Element("Complete").Value)   ' 8 more are needed
    End Sub

    <Fact>
    Public Sub NotGuidedEachAssetGoesOntoTheCartScannedForItAndFromTheCartChosenFromTheList()
        ' Settings is shared device state. It is saved here and restored in Finally, so later
        ' tests keep their own mode even if this one fails.
        Dim saved As DeviceSettings = Settings
        Settings = New DeviceSettings("REPLENISHMENT_GUIDED=False;REPLENISHMENT_CART_MODE=RequiresCart", Nothing)
        Try
            ' The one message expected is the refusal of the asset not in the bin. ToArray lets
            ' Assert.Equal compare the messages element by element.
            Assert.Equal({"PMP-900 PMP0009 is not in B-02-01."}, Drive(Sub(f)
                Tap(f.SeeBinBasedButton)
                Check(f.partListBox, "Part: PMP-900")
                Press(f.startReplenishmentBtn)
                Assert.True(f.usingCartPanel.Visible)        ' RequiresCart: Yes is chosen
                Scan(f.cartTextBox, "CART-01")
                Scan(f.cartTextBox, "CART-02")
                Tap(f.ContinueCartButton)

                Assert.Contains("Bin: B-02-01 / # Of Parts: 1", f.fromBinListBox.Items.Cast(Of ListItemMobile)().Select(Function(i) i.Text))
                Scan(f.fromBinListTextBox, "A-01-01")        ' holds no PMP-900
                ' A bin without the part is refused, and the bin list stays open for another scan.
                Assert.True(f.fromBinListPanel.Visible)
                Scan(f.fromBinListTextBox, "b-02-01")
                Scan(f.partNameFromTextBox, "PMP-900")
                Assert.True(f.cartScanPanel.Visible)         ' two carts: each pick asks which one
                Scan(f.assetFromTextBox, "PMP0009")          ' not in the bin: refused
                Scan(f.cartFromTextBox, "CART-02")           ' and by the service
                ' After both refusals, nothing has been picked, so 2 are still needed.
                Assert.Equal("QTY Needed: 2", f.qtyNeededLabel.Text)
                Scan(f.assetFromTextBox, "PMP0001")
                Scan(f.cartFromTextBox, "CART-02")
                Scan(f.assetFromTextBox, "PMP0002")
                Scan(f.cartFromTextBox, "CART-01")
                ' Each asset went onto the cart scanned after it: PMP0001 onto CART-02 and PMP0002
                ' onto CART-01.
                Assert.True(f.retrieveCompletePanel.Visible)

                Tap(f.ContinueReplenishmentRetrieveMenuBtn)
                ' Both carts are listed because each holds one picked asset.
                Assert.Equal(2, f.fromCartListBox.Items.Count)
                Scan(f.fromCartListTextBox, "CART-02")
                Scan(f.putAwayPartNameTextBox, "PMP-900")
                Scan(f.putAwayBinTextBox, "PF-01")            ' not a bin of this replenishment
                ' A bin outside this replenishment is refused, and the asset step does not open.
                Assert.False(f.PutAwayAssetPanel.Visible)
                Scan(f.putAwayBinTextBox, "PF-02")
                ' PMP0002 is on CART-01, so scanning it while putting away from CART-02 is
                ' refused.
                Scan(f.putAwaySerialNumberTextBox, "PMP0002")  ' on the other cart
                Scan(f.putAwaySerialNumberTextBox, "PMP0001")
                ' Once the only asset on CART-02 is put away, the form returns to the cart list
                ' for the next cart.
                Assert.True(f.FromCartListPanel.Visible)
                Scan(f.fromCartListTextBox, "CART-01")
                Scan(f.putAwayPartNameTextBox, "PMP-900")
                Scan(f.putAwayBinTextBox, "PF-02")
                Scan(f.putAwaySerialNumberTextBox, "PMP0002")
            End Sub).ToArray())
        Finally
            Settings = saved
        End Try
        ' Assert.All checks every matching asset row. It would also pass if neither serial number
        ' were found.
        Assert.All(Server.Table("Assets").Elements().Where(Function(a) {"PMP0001", "PMP0002"}.Contains(a.Element("SerialNumber").Value)), Sub(a) Assert.Equal("24", a.Element("WarehouseLocationID").Value))
        Assert.Equal("true", LastTransfer().Element("Complete").Value)
    End Sub

    <Fact>
    Public Sub TheServiceRefusesWhatAReplenishmentDoesNotAllow()
        Dim r As WELMETEC_Replenishments.Replenishments = WS.Replenishments()
        ' need builds a start request for the part with ID 1, with a single criterion whose target
        ' location ID is the given number.
        Dim need = Function(bin As Integer) New WELMETEC_Replenishments.StartReplenishmentObject With {.User = "picker1", .Parts = {
            New WELMETEC_Replenishments.StartReplenishmentPartObject With {.PartID = 1, .Criteria = {New WELMETEC_Replenishments.StartReplenishmentPartCriteriaObject With {.ToWarehouseLocationID = bin}}}}}
        ' refused runs the call, requires a SoapException, and returns its message so that each
        ' refusal's exact wording is checked.
        Dim refused = Function(a As Action) Assert.Throws(Of Web.Services.Protocols.SoapException)(a).Message

        Assert.Equal("GLV-100 needs no replenishment in that bin now.", refused(Sub() r.StartReplenishment(need(1))))   ' A-01-01 holds its minimum
        Dim id As Integer = r.StartReplenishment(need(23))
        ' A second start for the same part and bin is refused while the first one is open.
        Assert.Equal("GLV-100 needs no replenishment in that bin now.", refused(Sub() r.StartReplenishment(need(23))))  ' already on one
        Assert.Equal("CART-01 is not a bin to pick GLV-100 from.", refused(Sub() r.PickReplenishment("picker1", "CART-01", "GLV-100", 1, Nothing, Nothing, Nothing, Nothing, id, Nothing)))
        ' Only 30 are needed, so asking for 31 is refused before any stock moves.
        Assert.Equal("Only 30 more GLV-100 are needed.", refused(Sub() r.PickReplenishment("picker1", "A-01-01", "GLV-100", 31, Nothing, Nothing, Nothing, Nothing, id, Nothing)))
        ' These 5 are picked without a cart, which sets the limit the later put-away checks use.
        r.PickReplenishment("picker1", "A-01-02", "GLV-100", 5, Nothing, Nothing, Nothing, Nothing, id, Nothing)
        Assert.Equal("PF-02 is not a bin this replenishment fills with GLV-100.", refused(Sub() r.PutAwayReplenishment("picker1", "PF-02", "GLV-100", 5, Nothing, Nothing, Nothing, Nothing, id, Nothing)))
        ' Six is one more than the 5 picked without a cart, so it is refused.
        Assert.Equal("Only 5 GLV-100 are picked without a cart.", refused(Sub() r.PutAwayReplenishment("picker1", "PF-01", "GLV-100", 6, Nothing, Nothing, Nothing, Nothing, id, Nothing)))
        ' Completion is refused while the 5 picked parts are not yet put away.
        Assert.Equal("Parts picked for this replenishment are not put away yet.", refused(Sub() r.LeaveReplenishmentAsComplete(id)))
        r.PutAwayReplenishment("picker1", "PF-01", "GLV-100", 5, Nothing, Nothing, Nothing, Nothing, id, Nothing)
        ' Once all 5 are put away, completion is accepted.
        Assert.True(r.LeaveReplenishmentAsComplete(id))

        ' PF-01 holds 5, below its minimum of 10: it needs 25 more.
        Dim needs As DataTable = r.GetPartsNeedingReplenishment().Tables(0)
        ' DataTable.Select filters with its own expression syntax. Indexing (0) throws if no row
        ' matches, so the bin must still be listed as needing the part after the completed
        ' replenishment.
        Assert.Equal(25D, needs.Select("PartName = 'GLV-100' AND ToWarehouseLocationID = 23")(0)("QTYNeeded"))
    End Sub

End Class
