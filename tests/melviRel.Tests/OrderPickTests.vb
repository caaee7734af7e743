Option Strict Off
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Order Pick (frmPickOrder, frmPickOrderLotInfo) and Pick Pre Assets (frmPickPrePickedAssets) against the
''' server stand-in's orders SO-1001 (glove, syringe by lot, pump by serial), SO-1002 (pre-picked pump and gloves, sub
''' order of master MO-2001), SO-1003 (only partly pre-picked) and SO-1004 (tape, for the back order).
''' </summary>
<Collection("WarehouseServer")>
Public Class OrderPickTests
    Implements IClassFixture(Of WarehouseServerFixture)
    ''' <summary>
    ''' The shared fixture; Row and StockOf read its tables, so the asserts see what the forms sent
    ''' to the server.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture

    ''' <summary>
    ''' There is no login here: each test signs in itself through Login or SignIn before it opens a
    ''' form.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
    End Sub

    ''' <summary>Runs an action; each dialog it opens is handed to answer (True: it was handled) or else closed.</summary>
    Private Shared Function WithDialogs(ByVal action As Action, ByVal answer As Func(Of Form, Boolean)) As List(Of String)
        ' Gathers the text of each dialog the action opens (the type name when it has no message),
        ' in the order the dialogs appear.
        Dim seen As New List(Of String)
        EachModal(action, Sub(f)
                              ' Forms that are not visible are skipped, so they are neither
                              ' recorded nor passed to the answer.
                              If Not f.Visible Then Return
                              seen.Add(MessageText(f, f.GetType().Name))
                              ' A dialog the answer does not handle is closed; the tests treat
                              ' that close as a cancel, or as No on a question.
                              If Not answer(f) Then f.Close()
                          End Sub)
        Return seen
    End Function

    Private Function Row(ByVal table As String, ByVal key As String, ByVal value As String) As XElement
        ' Rows that lack the key element are skipped instead of throwing, and First returns the
        ' earliest matching row in table order.
        Return Server.Table(table).Elements(table).First(Function(e) e.Element(key) IsNot Nothing AndAlso e.Element(key).Value = value)
    End Function

    Private Function StockOf(ByVal bin As String, ByVal part As String, Optional ByVal lot As String = Nothing) As Decimal
        ' Adds up QTY over every stock row of the bin and part, since one bin can hold several
        ' rows. With lot Nothing, only rows without a LotID count; with a lot given, only rows of
        ' that LotID count. For example, StockOf("2", "2", "1") sums the rows of bin 2, part 2,
        ' lot 1. Bin and part are server IDs, not the names that get scanned.
        Return Server.Table("Stock").Elements("Stock").Where(Function(e) e.Element("WarehouseLocationID").Value = bin AndAlso e.Element("PartID").Value = part AndAlso
                                                                 If(e.Element("LotID") Is Nothing, lot Is Nothing, e.Element("LotID").Value = lot)).Sum(Function(e) CDec(e.Element("QTY").Value))
    End Function

    Private Shared Function Login() As frmMenu
        Dim splash As New frmSplash
        ' The splash fields and handler are private, so they are reached through Member and Click
        ' by name.
        CType(Member(splash, "txtUserName"), TextBox).Text = "picker1"
        CType(Member(splash, "txtPassword"), TextBox).Text = "pick1"
        Click(splash, "picLogin_Click")
        ' The login handler stores the menu it opened in the splash's frm field; returning that
        ' field gives the caller the live menu.
        Return CType(Member(splash, "frm"), frmMenu)
    End Function

    ''' <summary>Signs picker1 in through the login handler (settings, bin filter of the user's depot), no menu left open.</summary>
    Private Shared Sub SignIn()
        ' The menu is closed at once; the settings and depot bin filter that the login handler set
        ' remain in place for forms opened directly.
        Login().Close()
    End Sub

    <Fact>
    Public Sub OrderPick_PicksAPlainALotAndASerializedLineFromTheirBins()
        Dim menu As frmMenu = Login()
        ' Stock is read before picking so the asserts after the pick compare differences, not
        ' absolute quantities.
        Dim gloves As Decimal = StockOf("1", "1"), lot1 As Decimal = StockOf("2", "2", "1")
        Dim shipping As Form = Choose(menu, "Shipping / Receiving")
        Try
            Dim pick As frmPickOrder = CType(Choose(shipping, "Order Pick"), frmPickOrder)
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1001")
            Assert.Equal("Acme Medical", Member(pick, "lblClientName").Text)
            Assert.Equal("Boston Clinic", Member(pick, "lblClientLoc").Text)

            ' The one entry box takes a quantity, a lot or a serial, depending on how the scanned
            ' part is tracked.
            Dim part As Control = Member(pick, "cmbPartNumber"), bin As Control = Member(pick, "txtWHSLocation"), entry As Control = Member(pick, "txtSerialNumber")
            WorkOrderTests.Scan(part, "GLV-100")
            WorkOrderTests.Scan(bin, "A-01-01")
            ' For an untracked part the entry is the quantity, so 4 here must lower the glove
            ' stock of bin 1 by 4 (checked after the Finally).
            WorkOrderTests.Scan(entry, "4")
            Assert.Equal("Saved...", Member(pick, "lblMessage").Text)

            WorkOrderTests.Scan(part, "SYR-250")
            WorkOrderTests.Scan(bin, "A-01-02")
            ' Scanning a lot opens frmPickOrderLotInfo; the answer checks that it offers 8, picks
            ' 3 instead and confirms, and every other dialog is closed.
            Dim shown As List(Of String) = WithDialogs(Sub() WorkOrderTests.Scan(entry, "L2401"),
                                                       Function(f)
                                                           If TypeOf f IsNot frmPickOrderLotInfo Then Return False
                                                           Assert.Equal("8", Member(f, "txtQty").Text)
                                                           Member(f, "txtQty").Text = "3"
                                                           Click(f, "btnOk_Click")
                                                           Return True
                                                       End Function)
            Assert.Contains("frmPickOrderLotInfo", shown)
            ' The lot path reports SAVED... in capitals, while the other two paths report
            ' Saved...; the asserts pin the exact text of each path.
            Assert.Equal("SAVED...", Member(pick, "lblMessage").Text)

            WorkOrderTests.Scan(part, "PMP-900")
            ' The serialized pump is picked without scanning a bin; picking clears the asset's
            ' bin, as checked below.
            WorkOrderTests.Scan(entry, "PMP0001")
            Assert.Equal("Saved...", Member(pick, "lblMessage").Text)
            ' Closing the pick form may raise dialogs; Dialogs.Run handles them so the close
            ' cannot block.
            Dialogs.Run(Sub() pick.Close())
        Finally
            ' The sub menus are closed in Finally, so a failed assert does not leave forms open
            ' for the next test.
            shipping.Close()
            menu.Close()
        End Try

        Assert.Equal(gloves - 4, StockOf("1", "1"))
        Assert.Equal(lot1 - 3, StockOf("2", "2", "1"))
        Assert.Null(Row("Assets", "SerialNumber", "PMP0001").Element("WarehouseLocationID"))
        ' The QTYShipped values of order 1's lines, in table order: 4 gloves, 3 syringes and 1
        ' pump.
        Dim lines = Server.Table("OrderLines").Elements("OrderLines").Where(Function(e) e.Element("DocumentID").Value = "1").Select(Function(e) CDec(e.Element("QTYShipped").Value)).ToArray()
        Assert.Equal(New Decimal() {4, 3, 1}, lines)
        Assert.Equal("Picking", Row("Orders", "DocNumber", "SO-1001").Element("Status").Value)
        ' One event must carry the order number, the lot and the serial together in its Field XML.
        Assert.Contains(Server.Table("Events").Elements("Events"), Function(e) e.Element("Field").Value.Contains("<ordnumber>SO-1001</ordnumber>") AndAlso e.Element("Field").Value.Contains("<Lot>L2401</Lot>") AndAlso e.Element("Field").Value.Contains("<Serial>PMP0001</Serial>"))
    End Sub

    <Fact>
    Public Sub PickPreAssets_ShipsThePrePickedPumpOfTheOrder()
        Dim menu As frmMenu = Login()
        Dim saved As DeviceSettings = Settings
        ' Settings are rebuilt as a key=value;key=value string from the current ones with the flag
        ' appended. The module-wide Settings are restored in Finally so the flag does not reach
        ' other tests.
        modCommonVariables.Settings = New DeviceSettings(String.Join(";", saved.Keys().Cast(Of String)().Select(Function(k) k & "=" & saved(k))) & ";ALLOW_PICK_PREPICKED_ASSETS=True", Nothing)
        Dim shipping As Form = Choose(menu, "Shipping / Receiving"), orderPick As Form = Nothing
        Try
            orderPick = Choose(shipping, "Order Pick")
            ' Pick Pre Assets is reached from the Order Pick form's own menu, and only with the
            ' flag set above.
            Dim pick As frmPickPrePickedAssets = CType(Choose(orderPick, "Pick Pre Assets"), frmPickPrePickedAssets)
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1002")
            ' Once an order is accepted, the order box is locked until the form is done with that
            ' order.
            Assert.False(Member(pick, "txtORD").Enabled)
            WorkOrderTests.Scan(Member(pick, "txtSN"), "PMP0003")
            Assert.Equal("Saved...", Member(pick, "lblMessage").Text)
            pick.Close()
        Finally
            modCommonVariables.Settings = saved
            orderPick.Close()
            shipping.Close()
            menu.Close()
        End Try
        Assert.Null(Row("Assets", "SerialNumber", "PMP0003").Element("WarehouseLocationID"))
        Assert.Equal("1", Row("PrePicks", "PreDocumentLineItemID", "1").Element("QTYPicked").Value)
        Assert.Equal("1", Row("OrderLines", "DocumentDetailID", "4").Element("QTYShipped").Value)
        Assert.Contains(Server.Table("Events").Elements("Events"), Function(e) e.Element("Field").Value.Contains("<Serial>PMP0003</Serial>"))
    End Sub

    <Fact>
    Public Sub PickPreAssets_RefusesOrdersWithoutCompletePrePicksAndSerialsNotPrePicked()
        ' The form is opened directly, so SignIn supplies the login state that the menu path would
        ' otherwise set.
        SignIn()
        Using pick As New frmPickPrePickedAssets
            pick.Show()
            Dim order As Control = Member(pick, "txtORD"), msg As Control = Member(pick, "lblMessage")
            WorkOrderTests.Scan(order, "SO-1001")
            ' An order with no pre-picks is refused first; then an order only partly pre-picked is
            ' refused.
            Assert.Equal("The order does not contain any PrePicked Assets", msg.Text)
            WorkOrderTests.Scan(order, "SO-1003")
            Assert.Equal("The transaction needs to be fully Pre-Picked before it can be picked.", msg.Text)
            WorkOrderTests.Scan(order, "SO-1002")
            WorkOrderTests.Scan(Member(pick, "txtSN"), "PMP0002")
            ' A serial that exists but has no open pre-pick on the order is refused with a
            ' different message than an unknown serial.
            Assert.Equal("The information given does not match any unfulfilled PrePicked assets!", msg.Text)
            WorkOrderTests.Scan(Member(pick, "txtSN"), "NO-SUCH-SN")
            Assert.Equal("This serial number does not exist.", msg.Text)
        End Using
        ' The refused serial keeps its bin (ID 3), so nothing was moved.
        Assert.Equal("3", Row("Assets", "SerialNumber", "PMP0002").Element("WarehouseLocationID").Value)
    End Sub

    <Fact>
    Public Sub OrderPick_RefusesAnUnknownOrderAndOneNotFullyPrePicked()
        SignIn()
        Using pick As New frmPickOrder
            pick.Show()
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-9999")
            Assert.Equal("Bad Sales Order", Member(pick, "lblMessage").Text)
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1003")
            Assert.Equal("The transaction needs to be fully Pre-Picked before it can be picked.", Member(pick, "lblMessage").Text)
            ' After a refused order the order box stays enabled, so another order can be scanned.
            Assert.True(Member(pick, "txtORD").Enabled)
        End Using
    End Sub

    <Fact>
    Public Sub OrderPick_QuantityMustBeANumberFromAKnownBinThatHoldsIt()
        ' This reads bin ID 2, which the message below names A-01-02, so the test can ask for one
        ' more than the bin holds.
        Dim before As Decimal = StockOf("2", "1")
        SignIn()
        Using pick As New frmPickOrder
            pick.Show()
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1001")
            Dim bin As Control = Member(pick, "txtWHSLocation"), entry As Control = Member(pick, "txtSerialNumber"), msg As Control = Member(pick, "lblMessage")
            WorkOrderTests.Scan(Member(pick, "cmbPartNumber"), "GLV-100")
            WorkOrderTests.Scan(bin, "Z-99-99")
            WorkOrderTests.Scan(entry, "1")
            ' An unknown bin is reported only when the quantity is entered, not when the bin is
            ' scanned.
            Assert.Equal("Error - Check Bin", msg.Text)
            WorkOrderTests.Scan(bin, "A-01-02")
            WorkOrderTests.Scan(entry, "abc")
            Assert.Equal("QTY Must be a number.", msg.Text)
            ' One more than the bin holds is refused. If before is 10, entering 11 gives "Only 10
            ' of GLV-100 in bin A-01-02." both in the label and, with its prefix, in the dialog
            ' Dialogs.Run reports.
            Dim shown As List(Of String) = Dialogs.Run(Sub() WorkOrderTests.Scan(entry, CStr(before + 1)))
            Assert.Equal("Only " & before & " of GLV-100 in bin A-01-02.", msg.Text)
            Assert.Contains("5=Only " & before & " of GLV-100 in bin A-01-02.", shown)
            Dialogs.Run(Sub() pick.Close())
        End Using
        ' Neither refusal changed the bin's stock.
        Assert.Equal(before, StockOf("2", "1"))
    End Sub

    <Fact>
    Public Sub OrderPick_APrePickedLineIsPickedOnlyAsPrePickedAndAMasterOrderOpensItsSubOrder()
        SignIn()
        Using pick As New frmPickOrder
            pick.Show()
            WorkOrderTests.Scan(Member(pick, "txtORD"), "MO-2001")
            ' Scanning a master order replaces it with its sub order in the order box.
            Assert.Equal("SO-1002", Member(pick, "txtORD").Text)
            Dim bin As Control = Member(pick, "txtWHSLocation"), entry As Control = Member(pick, "txtSerialNumber")
            WorkOrderTests.Scan(Member(pick, "cmbPartNumber"), "GLV-100")
            WorkOrderTests.Scan(bin, "A-01-02")
            ' The bin does not match the glove's pre-pick, so picking there is refused with a
            ' dialog even though the quantity is valid.
            Assert.Contains("The information given does not match any unfulfilled PrePicked items!", Dialogs.Run(Sub() WorkOrderTests.Scan(entry, "5")))
            WorkOrderTests.Scan(bin, "A-01-01")
            WorkOrderTests.Scan(entry, "5")
            ' In the pre-picked bin the same quantity is accepted.
            Assert.Equal("Saved...", Member(pick, "lblMessage").Text)
            Dialogs.Run(Sub() pick.Close())
        End Using
        Assert.Equal("5", Row("PrePicks", "PreDocumentLineItemID", "2").Element("QTYPicked").Value)
        Assert.Equal("2", Row("OrderPicks", "DocumentDetailID", "5").Element("PreDocumentLineItemID").Value)
    End Sub

    <Fact>
    Public Sub OrderPick_ALotThatIsNotTheFirstToExpireCanBeRefusedAndTheQuantityIsCheckedInTheBin()
        Dim before As Decimal = StockOf("2", "2", "2")
        SignIn()
        Using pick As New frmPickOrder
            pick.Show()
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1001")
            WorkOrderTests.Scan(Member(pick, "cmbPartNumber"), "SYR-250")
            WorkOrderTests.Scan(Member(pick, "txtWHSLocation"), "A-01-02")
            ' status holds the lot dialog's status text after its first OK; yes decides how the
            ' expiry question is answered.
            Dim entry As Control = Member(pick, "txtSerialNumber"), status As String = Nothing, yes As Boolean = False
            ' A form that is not the lot dialog (the expiry question) gets DialogResult Yes and
            ' counts as handled only when yes is set; otherwise it is closed, which answers No.
            Dim answer As Func(Of Form, Boolean) = Function(f)
                                                       If TypeOf f IsNot frmPickOrderLotInfo Then
                                                           If yes Then f.DialogResult = DialogResult.Yes
                                                           Return yes
                                                       End If
                                                       ' While a message box is open over the lot dialog,
                                                       ' the lot dialog is reported as handled so that it
                                                       ' is not closed underneath the box.
                                                       If Application.OpenForms.Cast(Of Form)().Any(Function(x) x.GetType().Name = "MessageBoxForm") Then Return True
                                                       If status IsNot Nothing Then Return False ' the refused pick keeps the dialog open: closed, a cancel
                                                       ' One more than the lot holds in the bin, so the lot
                                                       ' dialog must refuse the pick and report why in
                                                       ' lblStatus.
                                                       Member(f, "txtQty").Text = CStr(before + 1)
                                                       Click(f, "btnOk_Click")
                                                       status = Member(f, "lblStatus").Text
                                                       Return True
                                                   End Function
            Dim shown As List(Of String) = WithDialogs(Sub() WorkOrderTests.Scan(entry, "L2402"), answer)
            ' The expected text formats the date with ToShortDateString, so it matches under
            ' whatever culture the form formats in.
            Assert.Contains("Lot L2401 expires sooner (" & New Date(2027, 6, 30).ToShortDateString() & ")." & vbNewLine & vbNewLine & "Are you sure you want to pick this lot?", shown)
            ' With the expiry question answered No, the pick is dropped and the form asks for
            ' another lot.
            Assert.Equal("Select another lot?", Member(pick, "lblMessage").Text)
            yes = True
            ' On the second round the question is answered Yes, the lot dialog refuses the
            ' over-quantity, and the next call closes it because status is already set, which
            ' cancels the pick.
            WithDialogs(Sub() WorkOrderTests.Scan(entry, "L2402"), answer)
            Assert.Equal("Only " & before & " of lot L2402 in bin A-01-02." & vbNewLine, status)
            Assert.Equal("Canceled - not saved", Member(pick, "lblMessage").Text)
            Dialogs.Run(Sub() pick.Close())
        End Using
        ' The refused lot pick leaves the stock of lot 2 unchanged.
        Assert.Equal(before, StockOf("2", "2", "2"))
    End Sub

    <Fact>
    Public Sub OrderPick_ALotQuantityThatIsNoNumberKeepsTheLotDialogOpenToCorrectIt()
        SignIn()
        Using pick As New frmPickOrder
            pick.Show()
            WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1001")
            WorkOrderTests.Scan(Member(pick, "cmbPartNumber"), "SYR-250")
            WorkOrderTests.Scan(Member(pick, "txtWHSLocation"), "A-01-02")
            Dim statuses As New List(Of String)
            WithDialogs(Sub() WorkOrderTests.Scan(Member(pick, "txtSerialNumber"), "L2401"),
                        Function(f)
                            If TypeOf f IsNot frmPickOrderLotInfo Then Return False
                            ' Only the first call enters a non-number and confirms; the refusal
                            ' keeps the dialog open, so the function is called for it again.
                            If statuses.Count = 0 Then
                                Member(f, "txtQty").Text = "abc"
                                Click(f, "btnOk_Click")
                            End If
                            statuses.Add(Member(f, "lblStatus").Text)
                            ' It returns True on the first call to keep the dialog open and False
                            ' on the second so it is closed. Both status reads are therefore the
                            ' same refusal, and the close cancels the pick.
                            Return statuses.Count < 2
                        End Function)
            Assert.Equal({"Qty must be a number.", "Qty must be a number."}, statuses.ToArray())
            Assert.Equal("Canceled - not saved", Member(pick, "lblMessage").Text)
            Dialogs.Run(Sub() pick.Close())
        End Using
    End Sub

    <Fact>
    Public Sub OrderPick_DoneOffersABackOrderForTheRestAndPrintsALabelPerPick()
        SignIn()
        ' The printer address and the settings are shared state; both are restored in Finally.
        Dim saved As DeviceSettings = Settings, printerIP As String = SystemConstants.PrinterIP
        modCommonVariables.Settings = New DeviceSettings(String.Join(";", saved.Keys().Cast(Of String)().Select(Function(k) k & "=" & saved(k))) & ";PRINT_ON_ORDER_PICK_END=True", Nothing)
        ' Port 0 lets the system pick a free port, and PrinterIP is pointed at it so that label
        ' output arrives here instead of at a real printer.
        Dim printer As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        printer.Start()
        SystemConstants.PrinterIP = "127.0.0.1:" & CType(printer.LocalEndpoint, Net.IPEndPoint).Port
        ' ReadToEnd returns only when the form closes its connection, so Result holds everything
        ' sent over that one connection.
        Dim printed As Task(Of String) = Task.Run(Function()
                                                      Using c As Net.Sockets.TcpClient = printer.AcceptTcpClient(), r As New IO.StreamReader(c.GetStream())
                                                          Return r.ReadToEnd()
                                                      End Using
                                                  End Function)
        Try
            Using pick As New frmPickOrder
                pick.Show()
                WorkOrderTests.Scan(Member(pick, "txtORD"), "SO-1004")
                WorkOrderTests.Scan(Member(pick, "cmbPartNumber"), "TAPE-20")
                WorkOrderTests.Scan(Member(pick, "txtWHSLocation"), "A-01-01")
                WorkOrderTests.Scan(Member(pick, "txtSerialNumber"), "6")
                Dim result As String = Nothing
                ' Done on the order: each question gets Yes. The label print form has its print
                ' button clicked, its result read, and is then closed by returning False.
                Dim shown As List(Of String) = WithDialogs(Sub() Click(pick, "btnNew_Click"),
                                                           Function(f)
                                                               If TypeOf f Is frmDynamicMassLabelPrint Then
                                                                   Click(f, "btnPrint_Click")
                                                                   result = Member(f, "lblErrorSuccess").Text
                                                                   Return False
                                                               End If
                                                               f.DialogResult = DialogResult.Yes
                                                               Return True
                                                           End Function)
                Assert.Contains(shown, Function(m) m.StartsWith("Would you like to create a back order?"))
                ' Among the dialogs, the back order confirmation comes before the label print
                ' form.
                Assert.Equal(New String() {"Back order created!", "frmDynamicMassLabelPrint"}, shown.Where(Function(m) m.StartsWith("Back") OrElse m.StartsWith("frm")).ToArray())
                Assert.Equal("The label was sent to the printer", result)
                Assert.True(Member(pick, "txtORD").Enabled)
            End Using
            ' The wait is bounded at 5 s, so a label that is never sent fails the test instead of
            ' hanging it.
            Assert.True(printed.Wait(5000))
            Assert.Contains("^FDSO-1004^FS", printed.Result)
            ' Each ZPL field (^FD...^FS) carries the order number or the part with its picked
            ' quantity.
            Assert.Contains("^FDTAPE-20 x6^FS", printed.Result)
        Finally
            printer.Stop()
            SystemConstants.PrinterIP = printerIP
            modCommonVariables.Settings = saved
        End Try
        Assert.Equal("Complete", Row("Orders", "DocNumber", "SO-1004").Element("Status").Value)
        Assert.Equal("6", Row("OrderLines", "DocumentDetailID", "7").Element("QTY").Value)
        Dim back As String = Row("Orders", "DocNumber", "SO-1004-B").Element("DocumentID").Value
        Assert.Equal("4", Row("OrderLines", "DocumentID", back).Element("QTY").Value)
    End Sub

End Class
