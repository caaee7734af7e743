Option Strict Off
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Inventory > Cycle Count (Blind, Technical, Guided Count, count confirmation), Not Found Commit and
''' Add / Remove Client Inventory, from the menu behind the licence check against the server stand-in.
''' </summary>
<Collection("WarehouseServer")>
Public Class CountTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    ''' <summary>
    ''' Used with reflection to reach non-public members such as the guided count's menTop_Done.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' Kept so the tests can read the server's tables directly and check what was stored.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture
    ''' <summary>
    ''' The menu stays open for the whole test. CloseAll spares it, and Dispose disposes it.
    ''' </summary>
    Private ReadOnly Menu As frmMenu

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        WS.strHostOverride = server.Host     ' host.ini may have been read again since the fixture wrote it
        UserBinFilter.Disable()              ' a login screen's user location is not these tests' subject
        ' Every test runs as picker1.
        Login("picker1", "pick1")
        Common.UpdateWS()     ' as the login screen does: part lookup boxes ask the program's parts service
        Menu = New frmMenu()
        ' The menu is shown before any test starts navigating with Choose.
        Menu.Show()
    End Sub

    ''' <summary>Types into a field of the form (or a control of it) and presses Enter, as a scan does.</summary>
    Private Shared Sub Scan(ByVal f As Form, ByVal box As String, ByVal text As String, Optional ByVal handler As String = Nothing)
        Find(f, box).Text = text
        ' The handler defaults to the box name plus "_KeyPress"; Scan(blind, "txtBin", "A-01-02")
        ' calls txtBin_KeyPress. Pass a handler when the event is named after another control, as
        ' with txtQty and txtQtySerialNumber_KeyPress.
        PressEnter(f, If(handler, box & "_KeyPress"))
    End Sub

    ''' <summary>
    ''' Runs code that opens modal dialogs and answers each in turn: a String presses the button of that text,
    ''' an Action(Of Form) works the dialog, nothing left closes it. Gives the texts the dialogs showed.
    ''' </summary>
    Private Shared Function Answer(ByVal action As Action, ByVal ParamArray replies() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim handled As New HashSet(Of Form)
        ' Replies are used in order, one for each new dialog, and not matched by title. With
        ' (firmware, Reason(...)), "Enter Asset Info" gets firmware and the next dialog, "Reason",
        ' gets Reason.
        Dim queue As New Queue(Of Object)(replies)
        EachModal(action, Sub(f)
                              ' Skipping forms already handled keeps a repeated report from taking
                              ' a second reply off the queue.
                              If Not f.Visible OrElse handled.Contains(f) Then Return
                              handled.Add(f)
                              seen.Add(MessageText(f, f.Text))
                              ' Once the queue is empty, the reply is Nothing and the dialog is
                              ' only closed.
                              Dim reply As Object = If(queue.Count > 0, queue.Dequeue(), Nothing)
                              If TypeOf reply Is String Then
                                  ' "&" is stripped so that a mnemonic caption such as "&Yes"
                                  ' matches "Yes". First throws if no button has that text.
                                  Buttons(f).First(Function(b) b.Text.Replace("&", "") = CStr(reply)).PerformClick()
                              ElseIf reply IsNot Nothing Then
                                  ' The Action must end the dialog itself, normally through that
                                  ' dialog's own OK or Save handler.
                                  CType(reply, Action(Of Form)).Invoke(f)
                              Else
                                  f.Close()
                              End If
                          End Sub, 150)
        Return seen
    End Function

    Private Shared Function Buttons(ByVal c As Control) As IEnumerable(Of Button)
        ' Searches recursively, so buttons inside panels or group boxes are found too. Direct
        ' children come first.
        Return c.Controls.OfType(Of Button)().Concat(c.Controls.Cast(Of Control)().SelectMany(Function(x) Buttons(x)))
    End Function

    ''' <summary>Signs the count confirmation and presses OK.</summary>
    Private Shared ReadOnly Sign As Action(Of Form) = Sub(f)
                                                         ' The signature pad is clicked before OK, so the
                                                         ' confirmation holds a signature when it is
                                                         ' accepted.
                                                         Click(f, "pictureBox1_Click")
                                                         Click(f, "cmdOK_Click")
                                                     End Sub

    ''' <summary>Picks a reason code by its text and saves the reason dialog.</summary>
    Private Shared Function Reason(ByVal code As String, Optional ByVal notes As String = "") As Action(Of Form)
        Return Sub(f)
                   Dim cmb As ComboBox = Find(f, "cmbReason")
                   ' The reason is picked by its display text; First throws if no entry has that
                   ' text.
                   cmb.SelectedIndex = Enumerable.Range(0, cmb.Items.Count).First(Function(i) cmb.GetItemText(cmb.Items(i)) = code)
                   Find(f, "txtReasonNotes").Text = notes
                   Click(f, "btnSave_Click")
               End Sub
    End Function

    Private Function Rows(ByVal table As String) As List(Of XElement)
        ' Server.Table gives the table's XML element, and its rows are child elements with the
        ' same name. Rows("Stock") returns the Stock elements.
        Return Server.Table(table).Elements(table).ToList()
    End Function

    Private Function OnHand(ByVal bin As Integer, ByVal part As Integer, Optional ByVal lot As Integer = 0) As Decimal
        ' A lot of 0 sums every row for the bin and part. Any other lot counts only rows whose
        ' LotID equals it, so rows without a LotID drop out. OnHand(2, 2, 1) is lot 1 of part 2 in
        ' bin 2.
        Return Rows("Stock").Where(Function(s) CInt(s.Element("WarehouseLocationID")) = bin AndAlso CInt(s.Element("PartID")) = part AndAlso
                                       (lot = 0 OrElse (s.Element("LotID") IsNot Nothing AndAlso CInt(s.Element("LotID")) = lot))).Sum(Function(s) CDec(s.Element("QTY").Value))
    End Function

    Private Function NotFound(ByVal bin As Integer, ByVal part As Integer, Optional ByVal lot As String = "") As Decimal
        ' CStr of a missing LotNumber is Nothing, and VB's = treats Nothing as equal to "". So the
        ' default lot matches rows with no lot number. A technical count stores a missing serial
        ' here, which is why NotFound(3, 3, sn) works.
        Return Rows("NotFound").Where(Function(n) CInt(n.Element("WarehouseLocationID")) = bin AndAlso CInt(n.Element("PartID")) = part AndAlso
                                          CStr(n.Element("LotNumber")) = lot).Sum(Function(n) CDec(n.Element("QTY").Value))
    End Function

    ''' <summary>Closes what the test opened over the menu, as the device's Close does.</summary>
    Private Sub CloseAll()
        ' Reverse closes the newest forms first, so dialogs go before the forms they were opened
        ' over. ToList is needed because closing changes OpenForms.
        For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) Not TypeOf x Is frmSplash AndAlso x IsNot Menu).Reverse().ToList()
            f.Close()
            ' A form that Close already disposed is not disposed again.
            If Not f.IsDisposed Then f.Dispose()
        Next
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' CloseAll runs inside Answer, so any prompt raised while the forms close is closed
        ' instead of blocking.
        Answer(AddressOf CloseAll)
        Menu.Dispose()
    End Sub

    <Fact>
    Public Sub BlindCount_CountedQuantitiesBecomeTheBinsStockWhenTheCountIsSigned()
        ' These are bin 2 / part 1 and bin 2 / part 2, the IDs the later asserts tie to A-01-02,
        ' GLV-100 and SYR-250.
        Dim glv As Decimal = OnHand(2, 1), syr As Decimal = OnHand(2, 2)
        ' Each Choose goes one menu level deeper, and the last one gives the form it opened.
        Dim blind As frmBlindCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Blind Count")
        Assert.Empty(Answer(Sub() Scan(blind, "txtBin", "A-01-02")))
        Assert.True(Find(blind, "pnlDetail").Enabled)
        Find(blind, "txtPN").Text = "GLV-100"
        Scan(blind, "txtQty", (glv + 3).ToString())
        Find(blind, "txtPN").Text = "012345000024"          ' SYR-250 scanned by its UPC
        Scan(blind, "txtQty", (syr - 2).ToString())
        Dim lv As ListView = Find(blind, "lvDetail")
        Assert.Equal({"GLV-100", "SYR-250"}, lv.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())

        ' Done raises only the count confirmation, which Sign signs and accepts.
        Assert.Equal({"Count Confirmation"}, Answer(Sub() Click(blind, "cmdDone_Click"), Sign).ToArray())
        Assert.True(Find(blind, "txtBin").Enabled)
        Assert.Equal(glv + 3, OnHand(2, 1))
        ' Over and under counts are handled differently. GLV-100 counted 3 over becomes the new
        ' stock. SYR-250 counted 2 short keeps its stock, and the 2 are entered as not found
        ' instead. If syr were 10, the count of 8 leaves stock at 10 and 2 not found.
        Assert.Equal(syr, OnHand(2, 2))
        Assert.Equal(2D, NotFound(2, 2))
        Assert.Equal("Closed", Rows("CycleCounts").Last().Element("Status").Value)

        ' With signing turned off the next bin's count is closed without the confirmation.
        Settings = New DeviceSettings(dsACTIVE_USER.Tables("Settings").Rows(0)(0) & ";CYCLE_COUNT_NO_SIGN=true", Nothing)
        Assert.Empty(Answer(Sub() Scan(blind, "txtBin", "A-01-01")))
        Find(blind, "txtPN").Text = "GLV-100"
        ' The count equals the stock, so this bin has no shortfall.
        Scan(blind, "txtQty", OnHand(1, 1).ToString())
        ' With CYCLE_COUNT_NO_SIGN no dialog appears, yet the count is closed.
        Assert.Empty(Answer(Sub() Click(blind, "cmdDone_Click")))
        Assert.Equal("Closed", Rows("CycleCounts").Last().Element("Status").Value)
    End Sub

    <Fact>
    Public Sub TechnicalCount_ScannedSerialsStayAnUnexpectedOneMovesInAndTheMissingAreReported()
        ' The serials of part 3 that the asset rows place in bin 3 (B-02-01); assets without a
        ' location are skipped.
        Dim expected As List(Of String) = Rows("Assets").Where(Function(a) a.Element("WarehouseLocationID") IsNot Nothing AndAlso
            CInt(a.Element("WarehouseLocationID")) = 3 AndAlso CInt(a.Element("PartID")) = 3).Select(Function(a) a.Element("SerialNumber").Value).ToList()
        Dim tech As frmTechCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Technical Count")
        Assert.Empty(Answer(Sub() Scan(tech, "txtBin", "B-02-01")))
        Scan(tech, "partName", "PMP-900")
        Dim needed As ListView = Find(tech, "lvScanNeeded"), scanned As ListView = Find(tech, "lvScanned")
        Assert.Equal(expected.OrderBy(Function(s) s).ToArray(), needed.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        ' The serial is scanned in lower case and still matched.
        Scan(tech, "txtSNScan", expected(0).ToLower())
        Assert.Equal({"SN 'PMP0777' Unexpected in this bin." & vbNewLine & "Save record to this bin?"}, Answer(Sub() Scan(tech, "txtSNScan", "PMP0777"), "Yes").ToArray())
        ' An unexpected serial that is accepted joins the scanned list but was never in the needed
        ' list, so needed shrinks by one only.
        Assert.Equal({expected(0), "PMP0777"}, scanned.Items.Cast(Of ListViewItem)().Select(Function(i) i.Text).ToArray())
        Assert.Equal(expected.Count - 1, needed.Items.Count)
        Assert.Equal({"Count Confirmation"}, Answer(Sub() Click(tech, "btnNext2_Click"), Sign).ToArray())
        Dim assets As List(Of XElement) = Rows("Assets")
        Assert.Equal(3, CInt(assets.Single(Function(a) a.Element("SerialNumber").Value = "PMP0777").Element("WarehouseLocationID")))
        For Each sn As String In expected.Skip(1)
            ' Each serial not scanned is reported once, with the serial in place of the lot
            ' number; the scanned one is not reported.
            Assert.Equal(1D, NotFound(3, 3, sn))
        Next
        Assert.Equal(0D, NotFound(3, 3, expected(0)))
    End Sub

    ''' <summary>Types into a box of the guided count and releases Enter there.</summary>
    Private Shared Sub EnterUp(ByVal f As Form, ByVal box As String, ByVal text As String)
        Find(f, box).Text = text
        ' The guided count reacts on KeyUp, so Enter is sent there and not through KeyPress.
        Click(f, box & "_KeyUp", New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Counts a part in the blind count a guided count opened and finishes the bin.</summary>
    Private Shared Function CountAndFinish(ByVal part As String, ByVal qty As Decimal) As Action(Of Form)
        ' Runs inside the blind count that the guided count opens for a bin. cmdDone ends that bin
        ' and returns to the guided form.
        Return Sub(f)
                   Find(f, "txtPN").Text = part
                   Scan(f, "txtQty", qty.ToString())
                   Click(f, "cmdDone_Click")
               End Sub
    End Function

    <Fact>
    Public Sub GuidedCount_CountsEachBinOfTheTaskAndClosesThemAllWithOneSignature()
        Dim bin1 As Decimal = OnHand(1, 1), bin2 As Decimal = OnHand(2, 1)
        Dim guided As frmGuidedCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Guided Count")
        ' Count 1002 is a task with two bins.
        EnterUp(guided, "countNumberText", "1002")
        Dim bins As ListBoxEx = Find(guided, "binList")
        Assert.Equal({"A-01-01 Not Started", "A-01-02 Not Started"}, bins.Items.Cast(Of ListItem)().Select(Function(i) i.Text & " " & i.SecondText).ToArray())
        ' Finishing a bin raises only the Blind Count form. The signature waits for the end of the
        ' task.
        Assert.Equal({"Blind Count"}, Answer(Sub() EnterUp(guided, "binTextBox", "A-01-01"), CountAndFinish("GLV-100", bin1)).ToArray())
        Assert.Equal("Complete", CType(bins.Items(0), ListItem).SecondText)
        ' bin2 is counted one short.
        Answer(Sub() EnterUp(guided, "binTextBox", "A-01-02"), CountAndFinish("GLV-100", bin2 - 1))
        ' menTop_Done is not public, so it is called through reflection. One signature then covers
        ' both bins.
        Assert.Equal({"Count Confirmation"}, Answer(Sub() guided.GetType().GetMethod("menTop_Done", Flags).Invoke(guided, Nothing), Sign).ToArray())
        Assert.True(Find(guided, "openGuidedOrderPick").Visible)
        Assert.Equal(bin1, OnHand(1, 1))
        Assert.Equal(bin2, OnHand(2, 1))
        ' The bin counted short keeps its stock, and the 1 missing is entered as not found.
        Assert.Equal(1D, NotFound(2, 1))
        Dim task As XElement = Rows("GuidedCounts").Single(Function(t) t.Element("TaskName").Value = "1002")
        Assert.Equal("Complete", task.Element("Status").Value)
        ' Each bin's cycle count carries the task's GUID and is closed. ?. passes over counts with
        ' no TaskGUID.
        Assert.Equal(2, Rows("CycleCounts").Where(Function(c) c.Element("TaskGUID")?.Value = task.Element("TaskGUID").Value AndAlso c.Element("Status").Value = "Closed").Count())
    End Sub

    <Fact>
    Public Sub NotFoundCommit_ABinScanThenNoTakesTheReportedStockOutAndYesKeepsIt()
        ' Bin 1 and part 4 are A-01-01 and TAPE-20, the line the loop below answers with No.
        Dim tape As Decimal = OnHand(1, 4), reported As Decimal = NotFound(1, 4)
        ' The progress label is expected to show one review per other not-found row plus one for
        ' TAPE-20 in A-01-01.
        Dim others As List(Of XElement) = Rows("NotFound").Where(Function(n) CInt(n.Element("PartID")) <> 4 OrElse CInt(n.Element("WarehouseLocationID")) <> 1).ToList()
        Dim stock As String = Server.Table("Stock").ToString()
        Dim shown As New List(Of String)
        Dim review As frmNotFoundReview = Nothing
        ' review is assigned inside the lambda because opening the form may raise dialogs, which
        ' Answer closes.
        Answer(Sub() review = Choose(Choose(Menu, "Inventory"), "Not Found Commit"))
        Assert.Equal("Part reviews remaining : " & (others.Count + 1), Find(review, "lblProgress").Text)
        Scan(review, "txtScan", "Z-99")
        Assert.Equal("Incorrect bin!", Find(review, "lblMessage").Text)
        ' Each pass scans the shown bin if the bin step is active, then answers the shown part. No
        ' for TAPE-20 in A-01-01, Yes for the rest. The loop ends when the form hides itself.
        Do While review.Visible
            If Find(review, "pnlBin").Enabled Then Scan(review, "txtScan", Find(review, "lblBin2").Text)
            Dim line As String = Find(review, "lblBin2").Text & " " & Find(review, "lblPart2").Text
            shown.AddRange(Answer(Sub() Click(review, If(line = "A-01-01 TAPE-20", "btnNo_Click", "btnYes_Click"))))
        Loop
        Assert.Equal({"Not found review completed"}, shown.ToArray())
        Assert.Empty(Rows("NotFound"))
        ' Answering No took the reported quantity out of stock.
        Assert.Equal(tape - reported, OnHand(1, 4))
        Assert.Equal("Not Found Commit", Rows("InventoryAudit").Last().Element("Action").Value)
    End Sub

    <Fact>
    Public Sub AddClientInventory_AQuantityOfAnItemGoesIntoTheBinWithTheReasonGiven()
        Dim before As Decimal = OnHand(3, 1)
        Dim add As frmInventory = Choose(Choose(Menu, "Inventory"), "Add Client Inventory")
        ' A late-bound call, allowed by Option Strict Off, on whatever control type cmbPartNumber
        ' is.
        CObj(Find(add, "cmbPartNumber")).SetPartLookupBoxValue("GLV-100")
        Assert.Equal("Nitrile gloves box", Find(add, "lblDescription").Text)
        Scan(add, "txtWHLoc", "B-02-01")
        ' For a part with neither serial nor lot, txtSerialNumber takes the quantity. Saving asks
        ' for a reason, which Reason answers.
        Assert.Equal({"Reason"}, Answer(Sub() Scan(add, "txtSerialNumber", "5"), Reason("Client delivery", "pallet 12")).ToArray())
        Assert.Equal("Saved...", Find(add, "lblMessage").Text)
        Assert.Equal(before + 5, OnHand(3, 1))
        Dim audit As XElement = Rows("InventoryAudit").Last()
        ' The audit keeps the reason by its code ID, and keeps the notes as typed.
        Assert.Equal({"Add Client Inventory", "2", "pallet 12"}, {audit.Element("Action").Value, audit.Element("ReasonCodeID").Value, audit.Element("Notes").Value})
        Assert.Equal("Add Inventory Item", Rows("Events").Last().Element("EventName").Value)
    End Sub

    <Fact>
    Public Sub RemoveClientInventory_AfterTheWarningAQuantityLeavesTheBinWithTheReasonGiven()
        Dim before As Decimal = OnHand(1, 1)
        Dim remove As frmRemoveQty = Choose(Choose(Menu, "Inventory"), "Remove Client Inventory")
        Assert.Equal({"Inventory removed using this page is not tied to a transaction.  Are you sure you wish to continue?"},
                     Answer(Sub() Click(remove, "tmrVerifyContinueToRemove_Tick"), "Yes").ToArray())
        CObj(Find(remove, "cmbPartNumber")).SetPartLookupBoxValue("GLV-100")
        Scan(remove, "txtBin", "A-01-01")
        ' The box is txtQty, but its Enter is handled by txtQtySerialNumber_KeyPress.
        Answer(Sub() Scan(remove, "txtQty", "4", "txtQtySerialNumber_KeyPress"), Reason("Damaged"))
        Assert.Equal("The Items have been removed!", Find(remove, "lblMessage").Text)
        ' The form stays open for another removal.
        Assert.True(remove.Visible)
        Assert.Equal(before - 4, OnHand(1, 1))
        Assert.Equal({"Remove Client Inventory", "4"}, {Rows("InventoryAudit").Last().Element("Action").Value, Rows("InventoryAudit").Last().Element("ReasonCodeID").Value})
    End Sub

    <Fact>
    Public Sub BlindCount_RefusesAnUnknownBinPartAndQuantityAndAnUnsignedCountStaysOpen()
        Dim blind As frmBlindCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Blind Count")
        Assert.Equal({"Bin 'Z-99' does not exist."}, Answer(Sub() Scan(blind, "txtBin", "Z-99")).ToArray())
        Scan(blind, "txtBin", "SHIP-DOCK")
        Find(blind, "txtPN").Text = "NOPE-1"
        ' The part is checked only when a quantity is entered.
        Assert.Equal({"Invalid part number 'NOPE-1'."}, Answer(Sub() Scan(blind, "txtQty", "2")).ToArray())
        Find(blind, "txtPN").Text = "GLV-100"
        Assert.Equal({"Invalid Qty"}, Answer(Sub() Scan(blind, "txtQty", "two")).ToArray())
        Find(blind, "txtQty").Text = (2.5).ToString()       ' a decimal count steps by one with the Up key
        Click(blind, "txtQty_KeyDown", New KeyEventArgs(Keys.Up))
        Assert.Equal((3.5).ToString(), Find(blind, "txtQty").Text)
        Assert.Empty(CType(Find(blind, "lvDetail"), ListView).Items)
        ' PerformClick goes through the button's own click path. "No" declines to save the part
        ' count, and "Cancel" leaves the confirmation unsigned.
        Assert.Equal({"Would you like to save the current part count first?", "Count Confirmation"}, Answer(Sub() CType(Find(blind, "cmdDone"), Button).PerformClick(), "No", "Cancel").ToArray())
        Assert.True(Find(blind, "pnlDetail").Enabled)
        ' Member reads the form's current CycleCountID, and that count is still Open.
        Assert.Equal("Open", Rows("CycleCounts").Single(Function(c) CInt(c.Element("CycleCountID")) = Member(blind, "CycleCountID")).Element("Status").Value)
    End Sub

    <Fact>
    Public Sub BlindCount_OffersToContinueTheOpenCountOfTheBin()
        Dim first As Integer
        Dim blind As frmBlindCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Blind Count")
        Scan(blind, "txtBin", "RECV-DOCK")
        ' The count is left open when its form is closed, so the next scan of the bin finds it.
        first = Member(blind, "CycleCountID")
        Answer(AddressOf CloseAll)
        blind = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Blind Count")
        Dim shown As List(Of String) = Answer(Sub() Scan(blind, "txtBin", "RECV-DOCK"), "Yes")
        Assert.StartsWith("Would you like to continue the previous cycle count started on ", shown.Single())
        ' Answering Yes continues the same count instead of starting a new one.
        Assert.Equal(first, Member(blind, "CycleCountID"))
    End Sub

    <Fact>
    Public Sub TechnicalCount_AnUnexpectedPartIsCountedOnlyWithConsent()
        Dim tape As Decimal = OnHand(2, 4)
        Dim tech As frmTechCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Technical Count")
        Scan(tech, "txtBin", "A-01-02")
        ' The part is scanned in lower case and still matched. Answering No leaves the part
        ' controls hidden.
        Assert.Equal({"TAPE-20 is unexpected in this bin.  Would you like to continue?"}, Answer(Sub() Scan(tech, "partName", "tape-20"), "No").ToArray())
        Assert.False(Find(tech, "pnlPNCtrls").Visible)
        Answer(Sub() Scan(tech, "partName", "TAPE-20"), "Yes")
        Assert.Equal("0", Find(tech, "txtExpQty").Text)
        Scan(tech, "txtActQty", "3")
        ' Once the count is entered, the box becomes read-only.
        Assert.True(CType(Find(tech, "txtActQty"), TextBox).ReadOnly)
        Answer(Sub() Click(tech, "btnNext2_Click"), Sign)
        ' The unexpected part now holds 3 in the bin.
        Assert.Equal(tape + 3, OnHand(2, 4))
    End Sub

    <Fact>
    Public Sub TechnicalCount_LotsAreCountedOneByOneAndANewLotComesIntoTheBin()
        ' Lots 1 and 2 of part 2 in bin 2, which the needed list shows as L2401 and L2402.
        Dim l2401 As Decimal = OnHand(2, 2, 1), l2402 As Decimal = OnHand(2, 2, 2)
        Dim tech As frmTechCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Technical Count")
        Scan(tech, "txtBin", "A-01-02")
        Click(tech, "partLookup_Click")          ' the parts the bin is counted for, picked from a list
        Dim lookup As frmPartLookupInBin = Application.OpenForms.OfType(Of frmPartLookupInBin)().Single()
        Dim parts As ComboBox = Find(lookup, "pnCombo")
        parts.SelectedIndex = Enumerable.Range(0, parts.Items.Count).First(Function(k) parts.GetItemText(parts.Items(k)) = "SYR-250")
        Click(lookup, "OkButton_Click")
        Assert.Equal("SYR-250", Find(tech, "partName").Text)
        Dim needed As ListView = Find(tech, "lvScanNeeded")
        ' Each needed row reads quantity on hand, lot number, and counted quantity, which starts
        ' at 0.
        Assert.Equal({l2401 & " L2401 0", l2402 & " L2402 0"}, needed.Items.Cast(Of ListViewItem)().Select(Function(i) String.Join(" ", i.SubItems.Cast(Of ListViewItem.ListViewSubItem)().Select(Function(s) s.Text))).ToArray())
        Scan(tech, "txtLotNumber", "L2401")
        ' For a lot part, txtSNScan takes the counted quantity of the lot just scanned.
        Scan(tech, "txtSNScan", (l2401 + 4).ToString())
        Assert.Equal({"LN 'L2499' Unexpected in this bin." & vbNewLine & "Save record to this bin?"}, Answer(Sub() Scan(tech, "txtLotNumber", "L2499"), "Yes").ToArray())
        Scan(tech, "txtSNScan", "2")
        ' The third column of L2401's row now shows the new count.
        Assert.Equal((l2401 + 4).ToString(), needed.Items(0).SubItems(2).Text)
        Answer(Sub() Click(tech, "btnNext2_Click"), Sign)
        Assert.Equal(l2401 + 4, OnHand(2, 2, 1))
        ' L2402 was never counted, so its whole quantity is reported not found.
        Assert.Equal(l2402, NotFound(2, 2, "L2402"))
        Dim lot As XElement = Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "L2499")
        ' The accepted new lot is created and holds the 2 counted.
        Assert.Equal(2D, OnHand(2, 2, CInt(lot.Element("LotID"))))
    End Sub

    <Fact>
    Public Sub GuidedCount_RefusesABlankOrUnknownCountNumberAndABinOutsideTheCount()
        Dim guided As frmGuidedCount = Choose(Choose(Choose(Menu, "Inventory"), "Cycle Count"), "Guided Count")
        ' A count number of only a space is refused as blank.
        Assert.Equal({"Cycle Count # cannot be blank!"}, Answer(Sub() EnterUp(guided, "countNumberText", " ")).ToArray())
        Assert.Equal({"Cycle Count # 9999 was not found!"}, Answer(Sub() EnterUp(guided, "countNumberText", "9999")).ToArray())
        ' The first click and the second one, made with item 1 selected, are what fill lbSearch
        ' with the counts.
        Click(guided, "lb_Click")
        CType(Find(guided, "lb"), ListBoxEx).SelectedIndex = 1
        Click(guided, "lb_Click")
        Assert.Contains("Count #: 1001", CType(Find(guided, "lbSearch"), ListBoxEx).Items.Cast(Of ListItem)().Select(Function(i) i.Text))
        Click(guided, "cancelSearchBtn_Click")
        EnterUp(guided, "countNumberText", "1001")
        Assert.Equal("Count #: 1001", Find(guided, "countNumberLabel").Text)
        ' A-01-01 is not one of count 1001's bins.
        Assert.Equal({"Please scan a bin that is in this guided count!"}, Answer(Sub() EnterUp(guided, "binTextBox", "A-01-01")).ToArray())
    End Sub

    <Fact>
    Public Sub AddClientInventory_RefusesAnUnknownBinBeforeAskingForAReason()
        Dim audits As Integer = Rows("InventoryAudit").Count
        Dim add As frmInventory = Choose(Choose(Menu, "Inventory"), "Add Client Inventory")
        CObj(Find(add, "cmbPartNumber")).SetPartLookupBoxValue("GLV-100")
        Scan(add, "txtWHLoc", "Z-99")
        ' The unknown bin is refused before the Reason dialog, so nothing is audited.
        Assert.Empty(Answer(Sub() Scan(add, "txtSerialNumber", "5")))
        Assert.Equal("Bin does not exist.", Find(add, "lblMessage").Text)
        Assert.Equal(audits, Rows("InventoryAudit").Count)
    End Sub

    <Fact>
    Public Sub AddClientInventory_ALotPartAddsItsQuantityUnderANewLot()
        Dim add As frmInventory = Choose(Choose(Menu, "Inventory"), "Add Client Inventory")
        CObj(Find(add, "cmbPartNumber")).SetPartLookupBoxValue("SYR-250")
        Assert.Equal("Lot#", Find(add, "lblSN").Text)
        Scan(add, "txtWHLoc", "B-02-01")
        ' Replies are used in order: Reason first, then the lot dialog, which sets 8. The lambda
        ' is cast to Action(Of Form) because, passed as Object, it would otherwise not be of that
        ' type, and Answer could not invoke it.
        Dim shown As List(Of String) = Answer(Sub() Scan(add, "txtSerialNumber", "L2450"), Reason("Found in warehouse"),
                                              CType(Sub(f As Form)
                                                        Find(f, "txtQty").Text = "8"
                                                        Click(f, "btnOk_Click")
                                                    End Sub, Action(Of Form)))
        Assert.Equal("Saved...", Find(add, "lblMessage").Text)
        Assert.Equal({"Reason", "Enter Lot Info"}, shown.ToArray())
        Dim lot As XElement = Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "L2450")
        ' The new lot L2450 holds 8 in bin 3.
        Assert.Equal(8D, OnHand(3, 2, CInt(lot.Element("LotID"))))
    End Sub

    <Fact>
    Public Sub AddClientInventory_ASerialPartAddsOneAssetAndNotTheSameSerialTwice()
        Dim add As frmInventory = Choose(Choose(Menu, "Inventory"), "Add Client Inventory")
        CObj(Find(add, "cmbPartNumber")).SetPartLookupBoxValue("PMP-900")
        Scan(add, "txtWHLoc", "A-01-01")
        Dim firmware As Action(Of Form) = Sub(f)
                                              Find(f, "txtCust1").Text = "2.1"
                                              Click(f, "btnOk_Click")
                                          End Sub
        ' A serial part asks for asset details first, then for the reason.
        Assert.Equal({"Enter Asset Info", "Reason"}, Answer(Sub() Scan(add, "txtSerialNumber", "PMP0500"), firmware, Reason("Client delivery")).ToArray())
        Assert.Equal("Saved...", Find(add, "lblMessage").Text)
        ' After a save the box is cleared. After the refused second entry the serial stays in the
        ' box.
        Assert.Equal("", Find(add, "txtSerialNumber").Text)
        Answer(Sub() Scan(add, "txtSerialNumber", "PMP0500"), firmware, Reason("Client delivery"))
        Assert.Equal("PMP0500", Find(add, "txtSerialNumber").Text)
        Dim asset As XElement = Rows("Assets").Single(Function(a) a.Element("SerialNumber").Value = "PMP0500")
        ' The asset exists once, in bin 1, with the firmware stored in Custom1.
        Assert.Equal({"1", "2.1"}, {asset.Element("WarehouseLocationID").Value, asset.Element("Custom1").Value})
    End Sub

    <Fact>
    Public Sub RemoveClientInventory_RefusesAPartNotInTheBinTooMuchALotPartAndACancelledReason()
        Dim glv As Decimal = OnHand(1, 1)
        Dim remove As frmRemoveQty = Choose(Choose(Menu, "Inventory"), "Remove Client Inventory")
        Answer(Sub() Click(remove, "tmrVerifyContinueToRemove_Tick"), "Yes")
        Dim message As Label = Find(remove, "lblMessage")
        CObj(Find(remove, "cmbPartNumber")).SetPartLookupBoxValue("SYR-250")
        ' A part that requires a lot is refused as soon as it is chosen.
        Assert.StartsWith("The selected part is set to Requires Lot.", message.Text)
        CObj(Find(remove, "cmbPartNumber")).SetPartLookupBoxValue("GLV-100")
        Scan(remove, "txtBin", "SHIP-DOCK")
        Assert.Equal("The part is not found in the bin!", message.Text)
        Scan(remove, "txtBin", "A-01-01")
        Answer(Sub() Scan(remove, "txtQty", (glv + 1).ToString(), "txtQtySerialNumber_KeyPress"), Reason("Damaged"))
        ' The quantity is checked against the bin's stock, and the message gives what is there.
        Assert.Equal("Only " & glv & " of GLV-100 in bin A-01-01.", message.Text)
        Answer(Sub() Scan(remove, "txtQty", "1", "txtQtySerialNumber_KeyPress"), "Cancel")
        ' Cancelling the reason aborts the removal, and stock stays the same.
        Assert.Equal("User Aborted", message.Text)
        Assert.Equal(glv, OnHand(1, 1))
    End Sub

    <Fact>
    Public Sub RemoveClientInventory_AnAssetLeavesTheWarehouseBySerialOnce()
        Dim sn As String = Rows("Assets").First(Function(a) a.Element("WarehouseLocationID") IsNot Nothing).Element("SerialNumber").Value
        Dim remove As frmRemoveQty = Choose(Choose(Menu, "Inventory"), "Remove Client Inventory")
        Answer(Sub() Click(remove, "tmrVerifyContinueToRemove_Tick"), "Yes")
        CObj(Find(remove, "cmbPartNumber")).SetPartLookupBoxValue("PMP-900")
        ' A serial part switches the form to its asset tab, index 1.
        Assert.Equal(1, CType(Find(remove, "TabControl1"), TabControl).SelectedIndex)
        Answer(Sub() Scan(remove, "txtSN", sn), Reason("Returned to client"))
        Assert.Equal("Asset has been removed!", Find(remove, "lblMessage2").Text)
        Answer(Sub() Scan(remove, "txtSN", sn), Reason("Returned to client"))
        ' The second removal fails because the asset has already left; its row keeps no
        ' WarehouseLocationID.
        Assert.Equal("An error occured and the asset was not removed.", Find(remove, "lblMessage2").Text)
        Assert.Null(Rows("Assets").Single(Function(a) a.Element("SerialNumber").Value = sn).Element("WarehouseLocationID"))
    End Sub
End Class
