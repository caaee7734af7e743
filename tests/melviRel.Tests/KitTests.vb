Option Strict Off
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Build Kits (frmBuildKits, frmLookupKitRequests, frmKitRequestDynamicQtys) and Break Kits (frmKitBreakDown) against
''' the stand-in's kits: KIT-FA (2 gloves, 1 syringe by lot, gauze by a dynamic quantity), KIT-PMP (serialized: a pump
''' and a glove), KIT-SYR (built by lot: 5 syringes); requests 1001-1003 and the WIP bin KIT-WIP (141), kits and their parts in K-01-01 and K-02-01.
''' Labels go to the server's printer stand-in.
''' </summary>
<Collection("WarehouseServer")>
Public Class KitTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    ''' <summary>
    ''' The shared server fixture; its PrinterPort is where Printed sends labels.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture
    ''' <summary>
    ''' Helper built on the same fixture; its Rows, StockOf and Value methods read the server's
    ''' tables for the assertions here, and it is disposed along with this class.
    ''' </summary>
    Private ReadOnly Wo As WorkOrderTests

    ''' <summary>
    ''' xUnit builds a new instance for each test, so each test gets its own WorkOrderTests helper.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Wo = New WorkOrderTests(server)
    End Sub

    ''' <summary>
    ''' Passes the end of each test on to the helper's own Dispose.
    ''' </summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        Wo.Dispose()
    End Sub

    ''' <summary>Answers a frmDynamicInput with a value, a message box with Yes; closes any other dialog.</summary>
    Private Shared Function Answer(ByVal ParamArray values() As String) As Func(Of Form, Boolean)
        ' The lambda captures the counter i, so successive frmDynamicInput dialogs take the values
        ' in order. With Answer("", "KP-0001", "1"), the first input gets an empty string, the
        ' second KP-0001 and the third 1. Once the values run out, input dialogs fall through to
        ' the message check.
        Dim i As Integer = 0
        Return Function(f)
                   If TypeOf f Is frmDynamicInput AndAlso i < values.Length Then
                       Member(f, "txtEntry").Text = values(i)
                       i += 1
                       Click(f, "btnOk_Click")
                       Return True
                   End If
                   ' Any form with message text is treated as a message box and answered Yes,
                   ' which is how build confirmations get accepted.
                   If MessageText(f, Nothing) IsNot Nothing Then
                       f.DialogResult = DialogResult.Yes
                       Return True
                   End If
                   ' False marks the form as not handled by this answerer.
                   Return False
               End Function
    End Function

    ''' <summary>The labels the stand-in printer receives while the action runs.</summary>
    Private Function Printed(ByVal action As Action) As String
        ' Counts the PrintedLabels rows first so that only labels added during the action are
        ' returned, and saves the printer setting so it can be put back.
        Dim before As Integer = Wo.Rows("PrintedLabels").Count(), old As String = SystemConstants.PrinterIP
        ' Points the application's printer at the fixture's local port for the duration of the
        ' action.
        SystemConstants.PrinterIP = "127.0.0.1:" & Server.PrinterPort
        Try
            action.Invoke()
        Finally
            ' Restored in Finally so that a failing action still leaves the printer setting as it
            ' was for later tests.
            SystemConstants.PrinterIP = old
        End Try
        ' Polls up to 30 times, 100 ms apart, about three seconds in all, and stops as soon as the
        ' count grows. If nothing arrives, the loop just ends.
        For i As Integer = 1 To 30 ' the labels arrive just after the send
            If Wo.Rows("PrintedLabels").Count() > before Then Exit For
            Threading.Thread.Sleep(100)
        Next
        ' Skips the rows counted before the action and joins the Label text of each new row.
        Return String.Concat(Wo.Rows("PrintedLabels").Skip(before).Select(Function(r) CStr(r.Element("Label"))))
    End Function

    Private Function Wip(ByVal part As String) As Decimal
        ' Location 141 is the WIP bin the build screen is pointed at.
        Return Wo.StockOf("141", part)
    End Function

    Private Shared Sub ChooseWip(ByVal f As frmBuildKits, ByVal bin As String)
        Dim c As ComboBox = Member(f, "cmbWipLoc")
        ' Matches on the displayed text. If several items match, the last one wins; if none match,
        ' the selection stays as it was.
        For i As Integer = 0 To c.Items.Count - 1
            If c.GetItemText(c.Items(i)) = bin Then c.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Moves a component into the WIP bin as the materials panel does: part, bin, then quantity, serial or lot.</summary>
    Private Shared Function Move(ByVal f As frmBuildKits, ByVal part As String, ByVal bin As String, ByVal entry As String, ByVal ParamArray answers() As String) As List(Of String)
        ' Selects the part the same way ChooseWip selects the bin.
        Dim c As ComboBox = Member(f, "cmbPartNumber")
        For i As Integer = 0 To c.Items.Count - 1
            If c.GetItemText(c.Items(i)) = part Then c.SelectedIndex = i
        Next
        Member(f, "txtWHSLocation").Text = bin
        ' One field takes a quantity, a serial or a lot, depending on how the part is tracked.
        Member(f, "txtSerialNumber").Text = entry
        ' Each frmDynamicInput the save opens takes the next of answers; for example, a lot move
        ' answers its quantity prompt. The returned list is what the tests compare against.
        Return WorkOrderTests.WithDialogs(Sub() Click(f, "btnSave_Click"), Answer(answers))
    End Function

    <Fact>
    Public Sub BuildKits_MovesComponentsToTheWipBinAndBuildsKitsFromThem()
        Dim menu As frmMenu = WorkOrderTests.Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Dim kits As Form = Choose(inventory, "Kits")
        Try
            Dim f As frmBuildKits = CType(Choose(kits, "Build Kits"), frmBuildKits)
            ' The lookup searches from a set start date, picks request 1001 among the first three
            ' rows of the by-date grid (First throws if it is not there), and opening it loads the
            ' request into the build screen.
            WorkOrderTests.WithDialogs(Sub() Click(f, "picReqLookup_Click"),
                                       Function(d)
                                           If TypeOf d IsNot frmLookupKitRequests Then Return False
                                           Member(d, "dtpStartDate").Value = New Date(2026, 12, 1)
                                           Click(d, "btnSearch2_Click")
                                           Dim g As DataGrid = Member(d, "dgByDate")
                                           g.CurrentRowIndex = Enumerable.Range(0, 3).First(Function(r) CStr(g(r, 0)) = "1001")
                                           Click(d, "btnOpenRequest2_Click")
                                           Return True
                                       End Function)
            Assert.Equal("KIT-FA", Member(f, "lblKitPN").Text)
            ' The WIP bin has to be chosen before any moves, so that moved stock lands there.
            ChooseWip(f, "KIT-WIP")
            ' Baseline of part 1, the gloves, already in the WIP bin.
            Dim gloves As Decimal = Wip("1")
            Assert.Empty(Move(f, "GLV-100", "A-01-01", "4"))
            ' A move by lot (L2401) asks for its quantity in one input dialog, answered 2.
            Assert.Equal({"frmDynamicInput"}, Move(f, "SYR-250", "A-01-02", "L2401", "2"))
            Assert.Empty(Move(f, "GZE-10", "K-01-01", "6"))
            Assert.Equal(gloves + 4, Wip("1"))
            ' Four gloves at 2 per kit allow 2 kits, and 2 syringes at 1 per kit also allow 2, so
            ' the limit is 2.
            Assert.Equal("2", Member(f, "lblTotalCanBuild").Text)

            ' The dynamic-quantity dialog finds the gauze field by its control name txt52 and
            ' checks that the default is 2. BeginInvoke queues the entries to run on the form's
            ' thread after this handler returns. Entering 9 is refused with a message, and 3 is
            ' then accepted.
            Dim shown As List(Of String) = WorkOrderTests.WithDialogs(Sub() Click(f, "btnSetDynQtys_Click"),
                                       Function(d)
                                           If TypeOf d IsNot frmKitRequestDynamicQtys Then Return False
                                           Dim qty As Control = d.Controls.Find("txt52", True).Single()
                                           Assert.Equal("2", qty.Text)
                                           d.BeginInvoke(New Action(Sub()
                                                                        qty.Text = "9"
                                                                        Click(d, "btnDone_Click")
                                                                        qty.Text = "3"
                                                                        Click(d, "btnDone_Click")
                                                                    End Sub))
                                           Return True
                                       End Function)
            ' With 6 gauze in the WIP bin and 2 kits to build, 9 per kit is refused; the limit in
            ' the message is 4.
            Assert.Equal({"frmKitRequestDynamicQtys", "Qty of GZE-10 must be less than 4!"}, shown)
            ' Checking Print makes the build send a label, which Printed captures.
            Member(f, "chkPrint").Checked = True
            Member(f, "txtBuildQty").Text = "2"
            ' Answer("1") fills the single input the build asks for and says Yes to its
            ' confirmation.
            Dim label As String = Printed(Sub() shown = WorkOrderTests.WithDialogs(Sub() Click(f, "btnBuild_Click"), Answer("1")))
            Assert.Equal("Build succeeded", Member(f, "lblMessage").Text)
            Assert.Contains("KIT-FA  x2", label)
            ' Two kits (part 51) are now in the WIP bin. Gloves are back to the baseline (4 used,
            ' 2 per kit), and all 6 gauze are used (3 per kit × 2).
            Assert.Equal(2D, Wip("51"))
            Assert.Equal(gloves, Wip("1"))
            Assert.Equal(0D, Wip("52"))
            ' The request records 2 kits built and a chosen gauze quantity of 3.
            Assert.Equal("2", Wo.Value("KitRequests", "KitRequestID", "1001", "QTYBuilt"))
            Assert.Equal("3", Wo.Value("KitRequestDynamicQtys", "KitRequestID", "1001", "ChosenQty"))
            f.Close()
        Finally
            ' Closes the menu chain in reverse order of opening, even when an assertion fails.
            kits.Close()
            inventory.Close()
            menu.Close()
        End Try
    End Sub

    ''' <summary>Breaks kits down on the Break Kits screen: kit part, source bin, destination bin, quantity.</summary>
    Private Function Break(ByVal kit As String, ByVal source As String, ByVal dest As String, ByVal qty As String, ByVal answer As Func(Of Form, Boolean)) As String
        ' Logs in and opens its own menu chain on each call and closes it in Finally, so one test
        ' can break kits more than once.
        Dim menu As frmMenu = WorkOrderTests.Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Dim kits As Form = Choose(inventory, "Kits")
        Try
            Dim f As frmKitBreakDown = CType(Choose(kits, "Break Kits"), frmKitBreakDown)
            Dim c As ComboBox = Member(f, "cboKitPart")
            ' First throws if the kit part is not in the list.
            c.SelectedIndex = Enumerable.Range(0, c.Items.Count).First(Function(i) c.GetItemText(c.Items(i)) = kit)
            Member(f, "txtSourceBin").Text = source
            ' A Nothing destination leaves the bin move unchecked; the text box still receives the
            ' Nothing.
            Member(f, "chkBinMove").Checked = dest IsNot Nothing
            Member(f, "txtDestBin").Text = dest
            Member(f, "txtNumQty").Text = qty
            ' answer may be Nothing when the save is expected to open no dialogs.
            WorkOrderTests.WithDialogs(Sub() Click(f, "btnSave_Click"), answer)
            ' The result message is read before the form closes.
            Dim message As String = Member(f, "lblSaveResultMsg").Text
            f.Close()
            Return message
        Finally
            kits.Close()
            inventory.Close()
            menu.Close()
        End Try
    End Function

    <Fact>
    Public Sub BreakKits_PutsTheComponentsOfAKitIntoTheBinAndItsLotWithItsExpiry()
        ' Baselines: kits (part 51) in location 143, the K-02-01 bin, and gloves (1) and gauze
        ' (52) in location 2, the destination A-01-02.
        Dim kitsIn As Decimal = Wo.StockOf("143", "51"), gloves As Decimal = Wo.StockOf("2", "1"), gauze As Decimal = Wo.StockOf("2", "52")
        Dim lots As Integer = 0
        ' Breaking one KIT-FA asks for the syringe's lot (given L2601). That lot is new, so
        ' frmLotAdd opens with quantity 1, and the handler gives it an expiry.
        Dim message As String = Break("KIT-FA", "K-02-01", "A-01-02", "1",
                                      Function(d)
                                          If TypeOf d Is frmDynamicInput Then
                                              Member(d, "txtEntry").Text = "L2601"
                                              Click(d, "btnOk_Click")
                                          ElseIf TypeOf d Is frmLotAdd Then
                                              lots += 1
                                              Assert.Equal("1", Member(d, "txtQty").Text)
                                              CType(d, frmLotAdd).SetDateTimeValue("03/31/2028")
                                              Click(d, "btnOk_Click")
                                          Else
                                              Return False
                                          End If
                                          Return True
                                      End Function)
        Assert.Equal("1 x KIT-FA broken down into A-01-02", message)
        ' Exactly one new lot was created.
        Assert.Equal(1, lots)
        Assert.Equal(kitsIn - 1, Wo.StockOf("143", "51"))
        ' The kit gives back its 2 gloves and 2 gauze.
        Assert.Equal(gloves + 2, Wo.StockOf("2", "1"))
        Assert.Equal(gauze + 2, Wo.StockOf("2", "52"))
        Dim lot As XElement = Wo.Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "L2601")
        ' Only the first 10 characters of the stored expiry are compared, which is the date part.
        Assert.Equal("2028-03-31", lot.Element("ExpirationDate").Value.Substring(0, 10))
        ' Summed over every stock row of the new lot, the total is the single syringe.
        Assert.Equal(1D, Wo.Rows("Stock").Where(Function(s) s.Element("LotID") IsNot Nothing AndAlso s.Element("LotID").Value = lot.Element("LotID").Value).Sum(Function(s) CDec(s.Element("QTY").Value)))
    End Sub

    ''' <summary>Opens Build Kits from the menu with a request number typed in; gives the forms opened, the build
    ''' screen first (the caller closes them).</summary>
    Private Shared Function OpenRequest(ByVal number As String) As List(Of Form)
        ' Typing the request number and clicking open loads it without the lookup dialog. The list
        ' is ordered build screen, kits, inventory, menu for CloseAll.
        Dim menu As frmMenu = WorkOrderTests.Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Dim kits As Form = Choose(inventory, "Kits")
        Dim f As frmBuildKits = CType(Choose(kits, "Build Kits"), frmBuildKits)
        Member(f, "txtReqNumScan").Text = number
        Click(f, "btnOpenKR_Click")
        ChooseWip(f, "KIT-WIP")
        Return New List(Of Form) From {f, kits, inventory, menu}
    End Function

    <Fact>
    Public Sub BuildKits_BuildsAStrictSerializedKitBySerialAndRefusesItsRequestOncePartlyBuilt()
        Dim forms As List(Of Form) = OpenRequest("1002")
        Dim f As frmBuildKits = CType(forms(0), frmBuildKits)
        Try
            Assert.Equal("KIT-PMP", Member(f, "lblKitPN").Text)
            ' The pump moves by its serial; the glove moves by quantity.
            Assert.Empty(Move(f, "PMP-900", "K-01-01", "PMP0052"))
            Assert.Empty(Move(f, "GLV-100", "A-01-01", "1"))
            ' After the move, the pump's asset row points at the WIP bin.
            Assert.Equal("141", Wo.Value("Assets", "SerialNumber", "PMP0052", "WarehouseLocationID"))
            Member(f, "chkPrint").Checked = True
            Member(f, "txtBuildQty").Text = "1"
            Dim shown As List(Of String) = Nothing
            ' The first serial prompt gets an empty entry and is refused as Invalid SerialNumber.
            ' The next prompt takes KP-0001 and a third prompt takes 1. Opening the request again
            ' is then refused, as the expected list shows.
            Dim label As String = Printed(Sub() shown = WorkOrderTests.WithDialogs(Sub() Click(f, "btnBuild_Click"), Answer("", "KP-0001", "1")))
            Assert.Equal({"Are you sure you want to build 1 kits?", "frmDynamicInput", "Invalid SerialNumber", "frmDynamicInput", "frmDynamicInput",
                          "This kit request cannot be used as it has been partialy fulfilled and the kit part is set to strict kitting."}, shown)
            Assert.Contains("KP-0001", label)
            ' The new kit asset KP-0001 is part 53 and sits in the WIP bin, while the pump's
            ' location is cleared because the kit consumed it.
            Assert.Equal("53", Wo.Value("Assets", "SerialNumber", "KP-0001", "PartID"))
            Assert.Equal("141", Wo.Value("Assets", "SerialNumber", "KP-0001", "WarehouseLocationID"))
            Assert.Null(Wo.Value("Assets", "SerialNumber", "PMP0052", "WarehouseLocationID"))
            Assert.Equal("1", Wo.Value("KitRequests", "KitRequestID", "1002", "QTYBuilt"))
            ' Once the partly built request is refused, the build panel is disabled.
            Assert.False(Member(f, "pnlBuildKits").Enabled)
        Finally
            WorkOrderTests.CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub BuildKits_BuildsALotKitWithinWhatTheWipHoldsAndItsBreakGivesTheLotsExpiry()
        Dim forms As List(Of Form) = OpenRequest("1003")
        Dim f As frmBuildKits = CType(forms(0), frmBuildKits)
        Try
            ' Ten syringes by lot at 5 per kit allow 2 kits.
            Assert.Equal({"frmDynamicInput"}, Move(f, "SYR-250", "A-01-02", "L2402", "10"))
            Assert.Equal("2", Member(f, "lblTotalCanBuild").Text)
            Member(f, "txtBuildQty").Text = "3"
            ' The key handler is private, so it is invoked through reflection with key D3. It
            ' warns that the WIP bin holds enough for only 2 kits and puts the quantity back to 2.
            Assert.Equal({"The WIP Locaion only has contents to build 2 kits."},
                         WorkOrderTests.WithDialogs(Sub() f.GetType().GetMethod("txtBuildQty_KeyUp", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance).Invoke(f, {Nothing, New KeyEventArgs(Keys.D3)})))
            Assert.Equal("2", Member(f, "txtBuildQty").Text)
            ' The handler sets the kit lot's expiry in frmLotAdd and passes every other dialog to
            ' a new Answer("KS-01"). Because each call builds a new Answer, its counter starts
            ' again, so each input dialog gets KS-01.
            Dim shown As List(Of String) = WorkOrderTests.WithDialogs(Sub() Click(f, "btnBuild_Click"),
                                                                      Function(d)
                                                                          If TypeOf d Is frmLotAdd Then
                                                                              Assert.Equal("2", Member(d, "txtQty").Text)
                                                                              CType(d, frmLotAdd).SetDateTimeValue("06/30/2027")
                                                                              Click(d, "btnOk_Click")
                                                                              Return True
                                                                          End If
                                                                          Return Answer("KS-01")(d)
                                                                      End Function)
            Assert.Equal({"Are you sure you want to build 2 kits?", "frmDynamicInput", "frmLotAdd"}, shown)
            Assert.Equal("Build succeeded", Member(f, "lblMessage").Text)
            ' The kit lot KS-01 belongs to part 54, the kit.
            Dim kitLot As XElement = Wo.Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "KS-01")
            Assert.Equal("54", kitLot.Element("PartID").Value)
            Assert.Equal("2027-06-30", kitLot.Element("ExpirationDate").Value.Substring(0, 10))
            Assert.Equal(2D, Wip("54"))
        Finally
            WorkOrderTests.CloseAll(forms)
        End Try

        ' Breaks one of the new kits. The expiry in frmLotAdd is only read, not set, which shows
        ' that it comes from the kit's lot.
        Dim expiry As String = Nothing
        Dim message As String = Break("KIT-SYR", "KIT-WIP", "A-01-02", "1",
                                      Function(d)
                                          If TypeOf d Is frmDynamicInput Then
                                              Member(d, "txtEntry").Text = "KS-01"
                                              Click(d, "btnOk_Click")
                                          ElseIf TypeOf d Is frmLotAdd Then
                                              expiry = CType(Member(d, "dateTimeControl"), DateTimePicker).Value.ToString("yyyy-MM-dd")
                                              Click(d, "btnOk_Click")
                                          Else
                                              Return False
                                          End If
                                          Return True
                                      End Function)
        Assert.Equal("1 x KIT-SYR broken down into A-01-02", message)
        Assert.Equal("2027-06-30", expiry)
        ' One of the two kits is left in the WIP bin.
        Assert.Equal(1D, Wip("54"))
        ' The component lot reuses the number KS-01 under part 2, and 5 syringes of it land in
        ' location 2.
        Dim childLot As XElement = Wo.Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "KS-01" AndAlso l.Element("PartID").Value = "2")
        Assert.Equal(5D, Wo.Rows("Stock").Where(Function(s) s.Element("LotID") IsNot Nothing AndAlso s.Element("LotID").Value = childLot.Element("LotID").Value AndAlso s.Element("WarehouseLocationID").Value = "2").Sum(Function(s) CDec(s.Element("QTY").Value)))
    End Sub

    <Fact>
    Public Sub BreakKits_RefusesAnUnknownBinAndMoreKitsThanTheBinHolds()
        Dim kitsIn As Decimal = Wo.StockOf("143", "51")
        ' Neither refusal is expected to open a dialog, so no answerer is passed.
        Assert.Equal("Source Bin Does Not Exist", Break("KIT-FA", "NOPE-1", Nothing, "1", Nothing))
        ' Asking for 99 kits exceeds what is in the bin, and the message names the count actually
        ' held.
        Assert.Equal(String.Format("Only {0} of KIT-FA in bin K-02-01.", kitsIn), Break("KIT-FA", "K-02-01", Nothing, "99", Nothing))
        ' The refused breaks leave the kit stock unchanged.
        Assert.Equal(kitsIn, Wo.StockOf("143", "51"))
    End Sub

    <Fact>
    Public Sub BreakKits_TakesASerializedKitByItsSerialOnlyOnce()
        Dim gloves As Decimal = Wo.StockOf("2", "1")
        ' The kit's serial comes first, then the pump's. Dequeue throws if more prompts come than
        ' serials are queued.
        Dim serials As New Queue(Of String)({"KP-0900", "PMP0900"})
        Dim answer As Func(Of Form, Boolean) = Function(d)
                                                   If TypeOf d IsNot frmDynamicInput Then Return False
                                                   Member(d, "txtEntry").Text = serials.Dequeue()
                                                   Click(d, "btnOk_Click")
                                                   Return True
                                               End Function
        Assert.Equal("1 x KIT-PMP broken down into A-01-02", Break("KIT-PMP", "K-02-01", "A-01-02", "1", answer))
        ' The broken kit's asset loses its location, while the pump moves to location 2 and one
        ' glove comes back.
        Assert.Null(Wo.Value("Assets", "SerialNumber", "KP-0900", "WarehouseLocationID"))
        Assert.Equal("2", Wo.Value("Assets", "SerialNumber", "PMP0900", "WarehouseLocationID"))
        Assert.Equal(gloves + 1, Wo.StockOf("2", "1"))
        ' KP-0900 is offered again. The kit no longer has a location, so the second break is
        ' refused and the glove count stays the same.
        serials.Enqueue("KP-0900")
        Assert.Equal("1 x KIT-PMP could not be taken from K-02-01", Break("KIT-PMP", "K-02-01", "A-01-02", "1", answer))
        Assert.Equal(gloves + 1, Wo.StockOf("2", "1"))
    End Sub

End Class
