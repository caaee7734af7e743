Option Strict Off
Imports System.Net
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel

''' <summary>
''' Shipping / Receiving > Ship, Verify Order and Packing against the server stand-in: orders picked for shipping
''' (seed: SO-3001 partly picked with carton 1Z100200, SO-3002 picked, SO-3003 not picked, SO-3004 with cartons
''' 3002 (1Z400001) and 3003 (1Z400002), master MO-3000 of SO-3002 and SO-3003, wave pick WAVE-30 of SO-3001 and
''' SO-3002), their cartons, the carrier and verification.
''' </summary>
<Collection("WarehouseServer")>
Public Class ShipTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Private ReadOnly Server As WarehouseServerFixture
    ''' <summary>
    ''' The value expected in LastVerifiedBy and VerifiedBy after the constructor's login as
    ''' picker1.
    ''' </summary>
    Private Const Pat As String = "pat.picker@warehouse.example"

    ''' <summary>
    ''' xUnit builds a new instance for every test, so each test starts right after its own login as
    ''' picker1.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Login("picker1", "pick1")
    End Sub

    ''' <summary>Settings of the server plus some set on the device.</summary>
    Private Shared Sub AlsoSet(ByVal extra As String)
        ' Settings are rebuilt from the first cell of the logged-in user's Settings table plus one
        ' extra entry, so a later call replaces an earlier extra rather than adding to it; for
        ' example a server cell "A=1" with AlsoSet("SHIP_SHIPTYP_PICK=True") gives
        ' "A=1;SHIP_SHIPTYP_PICK=True".
        Settings = New DeviceSettings(dsACTIVE_USER.Tables("Settings").Rows(0)(0) & ";" & extra, Nothing)
    End Sub

    ''' <summary>
    ''' Filters a server table by alternating column/value pairs; with no pairs every row is
    ''' returned, and an odd trailing column name is ignored because of the integer division.
    ''' </summary>
    Private Function Rows(ByVal table As String, ByVal ParamArray pairs() As String) As List(Of XElement)
        ' Rows are the children named like the table; a row without the column gives Nothing from
        ' CStr and so never matches a value, and the comparison is case-sensitive, so "3001" must
        ' match the stored text exactly.
        Return Server.Table(table).Elements(table).Where(Function(r) Enumerable.Range(0, pairs.Length \ 2).All(Function(i) CStr(r.Element(pairs(2 * i))) = pairs(2 * i + 1))).ToList()
    End Function

    ''' <summary>Runs an action that opens modal dialogs of this thread (other test classes run alongside): a
    ''' dialog whose type has an answer gets it (posted, once; a failing answer closes its dialog and fails the run),
    ''' any other (a message box) is closed. Gives the texts of the closed ones.</summary>
    Private Shared Function Drive(ByVal action As Action, ByVal ParamArray answers() As KeyValuePair(Of Type, Action(Of Form))) As List(Of String)
        ' seen collects message texts in the order closed, done stops a form from being handled
        ' twice when EachModal reports it again, and failure keeps the first exception an answer
        ' threw.
        Dim seen As New List(Of String), done As New HashSet(Of Form), failure As Exception = Nothing
        EachModal(action, Sub(f)
                              ' Forms owned by other threads belong to test classes running
                              ' alongside and are left alone, as are hidden forms and forms
                              ' already handled.
                              If f.InvokeRequired OrElse Not f.Visible OrElse done.Contains(f) Then Return
                              done.Add(f)
                              ' The match is on the exact runtime type, so a subclass gets no
                              ' answer; when none matches, FirstOrDefault gives a default pair
                              ' whose Value is Nothing.
                              Dim a = answers.FirstOrDefault(Function(x) x.Key Is f.GetType())
                              If a.Value IsNot Nothing Then
                                  Dim form As Form = f
                                  ' The answer is posted to the dialog's own message loop instead
                                  ' of run inside this callback, so it runs once the modal loop is
                                  ' pumping, and a dialog it opens in turn is seen by a later call
                                  ' of this callback.
                                  f.BeginInvoke(New MethodInvoker(Sub()
                                                                      Try
                                                                          a.Value.Invoke(form)
                                                                      Catch ex As Exception
                                                                          ' Only the first failure is kept; closing the form
                                                                          ' ends its modal loop so the action can return and
                                                                          ' the failure can be rethrown.
                                                                          failure = If(failure, ex)
                                                                          form.Close()
                                                                      End Try
                                                                  End Sub))
                              Else
                                  ' A form with no answer is treated as a message box: its text is
                                  ' recorded and it is closed, which the screen sees as the box
                                  ' being dismissed.
                                  seen.Add(MessageText(f, f.Text))
                                  f.Close()
                              End If
                          End Sub)
        ' The failure is rethrown only after the action has returned, keeping its original stack
        ' trace; the collected texts are then lost.
        If failure IsNot Nothing Then Runtime.ExceptionServices.ExceptionDispatchInfo.Capture(failure).Throw()
        Return seen
    End Function

    ''' <summary>
    ''' Turns a typed answer into one taking Form; the cast cannot fail inside Drive, because Drive
    ''' only calls it for forms of exactly type T.
    ''' </summary>
    Private Shared Function Answer(Of T As Form)(ByVal a As Action(Of T)) As KeyValuePair(Of Type, Action(Of Form))
        Return New KeyValuePair(Of Type, Action(Of Form))(GetType(T), Sub(f) a(CType(f, T)))
    End Function

    ''' <summary>Chooses a sub menu entry by its text, as a tap does, and gives the screen it opened.</summary>
    Private Shared Function Open(ByVal menu As frmSubMenu1, ByVal item As String) As Form
        ' Snapshot of the open forms, so the one the menu entry opens is the difference
        ' afterwards.
        Dim before As New List(Of Form)(Application.OpenForms.Cast(Of Form)())
        Choose(menu, item)
        ' Nothing when the entry opened no form; SingleOrDefault throws if it opened more than
        ' one.
        Return Application.OpenForms.Cast(Of Form)().Except(before).SingleOrDefault()
    End Function

    ''' <summary>
    ''' Opens an order on a new shipping screen that the caller must close; the assertion fails if
    ''' opening it raised any message box.
    ''' </summary>
    Private Shared Function OpenOrder(ByVal docNumber As String) As frmShipping
        Dim f As New frmShipping()
        f.Show()
        Find(f, "txtORD").Text = docNumber
        Assert.Empty(Drive(Sub() Click(f, "btnNew_Click")))
        Return f
    End Function

    <Fact>
    Public Sub Ship_OpensAPickedOrderAddsATrackingNumberAndLogsTheIncompleteShipment()
        ' A fresh tracking number on each run, so repeated runs against the same server state
        ' never hit the duplicate check; it is "1Z" followed by ten upper-case hex characters.
        Dim tracking As String = "1Z" & Guid.NewGuid().ToString("N").Substring(0, 10).ToUpper()
        Using menu As New frmSubMenu1()
            menu.Show()
            Dim f As frmShipping = CType(Open(menu, "Ship"), frmShipping)
            ' Entered in lower case; the next assertion checks the screen shows the order number
            ' upper-cased.
            Find(f, "txtORD").Text = "so-3001"
            Assert.Empty(Drive(Sub() Click(f, "btnNew_Click")))
            Assert.Equal("SO-3001", Find(f, "txtORD").Text)
            ' SO-3001 is only partly picked in the seed, hence Incomplete; sub item 2 of the
            ' carton list holds the tracking number.
            Assert.Equal("Incomplete", Find(f, "lblIncomplete").Text)
            Assert.Equal("FedEx Ground", Find(f, "lblShippingType").Text)
            Dim list As ListView = CType(Find(f, "lstTrNum"), ListView)
            Assert.Contains("1Z100200", list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))

            Find(f, "txtTrackingNumber").Text = tracking
            Assert.Empty(Drive(Sub() Click(f, "btnAdd_Click")))
            Assert.Equal(tracking & " Added", Find(f, "lblMessage").Text)
            Assert.Contains(tracking, list.Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))
            ' The carton is stored on the server against the order's DocumentID 3001, not against
            ' its document number.
            Assert.Single(Rows("Cartons", "DocumentID", "3001", "TrackingNumber", tracking))

            ' The same number again is refused on the screen.
            Find(f, "txtTrackingNumber").Text = tracking.ToLower()
            ' The lower-cased copy is refused, so the duplicate check ignores case, and the
            ' refusal is a message box that Drive closes.
            Assert.Equal({"Tracking Number Previously Added"}, Drive(Sub() Click(f, "btnAdd_Click")).ToArray())
            ' Still exactly one carton row with that number, so the refusal happened before
            ' anything was sent.
            Assert.Single(Rows("Cartons", "TrackingNumber", tracking))

            ' A second click on the same button closes the open order and frees the order box;
            ' closing a partly picked order logs an Incomplete Shipping event keyed by DocumentID
            ' 3001.
            Click(f, "btnNew_Click")
            Assert.True(Find(f, "txtORD").Enabled)
            Assert.NotEmpty(Rows("Events", "EventName", "Incomplete Shipping", "SendingType", "ShippingDocument", "Field", "3001"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Ship_UnknownOrUnpickedOrdersAreNotOpened()
        Using f As New frmShipping()
            f.Show()
            ' An unknown order and an unpicked one (SO-3003) are each refused with their own
            ' single message, leaving the order box enabled for another try.
            For Each doc In {"SO-9999", "SO-3003"}
                Find(f, "txtORD").Text = doc
                Dim shown As List(Of String) = Drive(Sub() Click(f, "btnNew_Click"))
                Assert.Equal(If(doc = "SO-9999", "Shipping Transaction Does Not Exist", "Shipping Transaction Has Not Been Picked"), shown.Single())
                Assert.True(Find(f, "txtORD").Enabled)
            Next
            ' A master document asks which of its orders to open.
            Find(f, "txtORD").Text = "MO-3000"
            Dim lookup As dynGridLookup = Nothing
            ' The order picker for the master document is captured and closed without a choice,
            ' which the screen reports as an abort.
            Drive(Sub() Click(f, "btnNew_Click"), Answer(Of dynGridLookup)(Sub(d)
                                                                              lookup = d
                                                                              d.Close()
                                                                          End Sub))
            ' Two rows, the two orders the seed puts under MO-3000.
            Assert.Equal(2, CType(Find(lookup, "dgLookup"), DataGrid).DataSource.Rows.Count)
            Assert.Equal("User aborted.", Find(f, "lblMessage").Text)
        End Using
    End Sub

    <Fact>
    Public Sub Ship_ChangeShipMethodListsTheCachedShipTypesAndCancelReturns()
        ' With this setting the change-ship-method button is shown on an opened order.
        AlsoSet("SHIP_SHIPTYP_PICK=True")
        Dim ship As frmShipping = OpenOrder("SO-3001")
        Assert.True(Find(ship, "btnShowChangeShipMethod").Visible)
        Click(ship, "btnShowChangeShipMethod_Click")
        Dim types As ComboBox = CType(Find(ship, "cmbShipType"), ComboBox)
        ' The ship types appear in the cached order, and the current selection is the order's own
        ' type.
        Assert.Equal({"FedEx Ground", "Customer Pickup"}, types.Items.Cast(Of DataRowView)().Select(Function(r) CStr(r("Type"))).ToArray())
        Assert.Equal("FedEx Ground", types.Text)
        ' The order's detail panel is locked while the change panel is open.
        Assert.False(Find(ship, "pnlCTLDetail").Enabled)
        ' The cache gives back the same instance on each call instead of loading the types again.
        Assert.Same(CachedDataSets.GetShipTypes(), CachedDataSets.GetShipTypes())
        Click(ship, "btnCancel_Click")
        Assert.False(Find(ship, "pnlChangeShipMethod").Visible)
        ' Cancel hides the change panel and brings the detail panel back, both enabled and
        ' visible.
        Assert.True(Find(ship, "pnlCTLDetail").Enabled AndAlso Find(ship, "pnlCTLDetail").Visible)
        ship.Close()
    End Sub

    <Fact>
    Public Sub ShipCartons_PackNoMoreThanWasPickedAndAddAllPacksTheRest()
        ' Turns on the pick-to-container setting before the order is opened, the setting under
        ' which this carton flow runs.
        AlsoSet("ALLOW_PICK_TO_CONTAINER=True")
        Dim ship As frmShipping = OpenOrder("SO-3001")
        ' A new carton per run with its own tracking number, so it starts empty.
        Dim tracking As String = "CT" & Guid.NewGuid().ToString("N").Substring(0, 8)
        Find(ship, "txtTrackingNumber").Text = tracking
        Click(ship, "btnAdd_Click")
        Dim list As ListView = CType(Find(ship, "lstTrNum"), ListView)
        ' Selecting the new carton in the list makes it the one the carton editor opens.
        list.Items.Cast(Of ListViewItem)().Single(Function(i) i.SubItems(2).Text = tracking).Selected = True
        ' The carton's ID from the server, used to read its lines after the editor is saved.
        Dim cartonID As String = Rows("Cartons", "TrackingNumber", tracking).Single().Element("CartonID").Value

        Dim shown As List(Of String) = Drive(Sub() Click(ship, "cmdEditContainer_Click"), Answer(Of frmShippingCartons)(
            Sub(c)
                Dim part As ComboBox = CType(Find(c, "ddPart"), ComboBox)
                ' FindIndex gives -1 when the part is missing, which would clear the selection
                ' instead of failing here.
                part.SelectedIndex = part.Items.Cast(Of DataRowView)().ToList().FindIndex(Function(r) r("PartName") = "GLV-100")
                Assert.Equal("10", Find(c, "txtQTY").Text)     ' picked
                ' Refused: 10 were picked and 6 already sit in carton 1, so only 10 - 6 = 4 are
                ' left to pack; the refusal is a message box Drive closes, checked at the end.
                Click(c, "cmdAdd_Click")                        ' but 6 of them are in carton 1 already
                ' Add All puts the rest of every picked part into this carton, which after the
                ' refused add gives 4 of each of the two parts.
                Click(c, "cmdAddAll_Click")
                Assert.Equal("All Picked Parts Added.", Find(c, "lblStatus").Text)
                Find(c, "txtNotes").Text = "two parts"
                Click(c, "cmdSave_Click")
                c.Close()
            End Sub))
        Assert.Equal({"Qty 10 of GLV-100 is more than the picked qty left to pack (4)."}, shown.ToArray())
        ' ToDictionary throws on a repeated PartID, so this also checks each part has a single
        ' line in the carton.
        Dim lines = Rows("CartonLines", "CartonID", cartonID).ToDictionary(Function(l) l.Element("PartID").Value, Function(l) CDec(l.Element("QTY").Value))
        Assert.Equal(4D, lines("1"))
        Assert.Equal(4D, lines("2"))
        Assert.Equal("two parts", Rows("Cartons", "CartonID", cartonID).Single().Element("Notes").Value)
        ship.Close()
    End Sub

    <Fact>
    Public Sub ShipCartonAttributes_NegativeSizesAreRefusedAndNumbersSaved()
        ' A carton is inserted for document 3002 straight through the service, so the attributes
        ' screen edits a known, fresh carton.
        Dim cartonID As Integer = CInt(WS.Shipping().InsertCarton3("ATTR-1", 3002, "").Tables(0).Rows(0)("CartonID"))
        Using f As New frmShippingCartonAttributes("SO-3002", cartonID)
            f.Show()
            Find(f, "txtWeight").Text = "-2"
            ' A negative weight is refused with a message and the form stays open for correction.
            Assert.Equal({"Save Failed: Weight and dimensions cannot be negative."}, Drive(Sub() Click(f, "cmdSave_Click")).ToArray())
            Assert.True(f.Visible)
            Find(f, "txtWeight").Text = "7.5"
            Find(f, "txtLength").Text = "12"
            Find(f, "txtC1").Text = "cold chain"
            Assert.Empty(Drive(Sub() Click(f, "cmdSave_Click")))
        End Using
        Dim c As XElement = Rows("Cartons", "CartonID", cartonID.ToString()).Single()
        ' Compared to three decimal places, since the weight is read back as a floating-point
        ' number.
        Assert.Equal(7.5, CDbl(c.Element("dWeight").Value), 3)
        Assert.Equal("12", c.Element("dLength").Value)
        Assert.Equal("cold chain", c.Element("Custom01").Value)
    End Sub

    ''' <summary>Create Shipment with the carrier: the account, ship method and package weight go to the carrier's
    ''' service, whose tracking number and label become a new carton and are printed.</summary>
    <Fact>
    Public Sub ShipCreateShipment_TheCarriersTrackingNumberAndLabelBecomeACartonAndArePrinted()
        ' Port 0 lets the system pick a free port; this listener stands in for the label printer.
        Dim printer As New Sockets.TcpListener(IPAddress.Loopback, 0)
        printer.Start()
        Dim printed As New Text.StringBuilder()
        ' Reads one connection to its end, so the label text is complete only once the client has
        ' closed it.
        Dim reader As New Threading.Thread(Sub()
                                               Using c As Sockets.TcpClient = printer.AcceptTcpClient(), r As New IO.StreamReader(c.GetStream())
                                                   printed.Append(r.ReadToEnd())
                                               End Using
                                           End Sub)
        reader.Start()
        Dim savedPrinter As String = SystemConstants.PrinterIP
        ' PrinterIP is shared state, so it is saved first and restored in Finally for the tests
        ' that follow.
        SystemConstants.PrinterIP = "127.0.0.1:" & CType(printer.LocalEndpoint, IPEndPoint).Port
        Dim ship As frmShipping = OpenOrder("SO-3002")
        Try
            ' The details dialog opens from the first dialog's Create click; because answers are
            ' posted, Drive answers both in turn.
            Dim shown As List(Of String) = Drive(Sub() Click(ship, "cmdCreateShippment_Click"),
                Answer(Of frmCreateShipment)(Sub(c)
                                                 Assert.Equal("FedEx", CType(Find(c, "cmbShipper"), ComboBox).Text)
                                                 Assert.Equal("98402", Find(c, "txtZip").Text)
                                                 CType(Find(c, "cmbAccount"), ComboBox).SelectedValue = 1
                                                 CType(Find(c, "cmbShipMethod"), ComboBox).SelectedValue = "17"     ' STANDARD_OVERNIGHT
                                                 Click(c, "cmdCreate_Click")
                                             End Sub),
                Answer(Of frmCreateShippmentDetails)(Sub(d)
                                                         Find(d, "txtWeight").Text = "12.5"
                                                         Click(d, "cmdAddPackage_Click")
                                                     End Sub))
            Assert.Empty(shown)
            ' The carrier request is found by the selected account's number and the transaction
            ' text; Last takes the newest, since earlier runs may have left requests with the same
            ' values.
            Dim sent As XElement = Rows("FedExShipments", "AccountNumber", "602214076", "TransactionId", "SO-3002 - Master 1").Last()
            Dim tracking As String = sent.Element("TrackingNumber").Value
            Assert.Matches("^79\d{10}$", tracking)
            Assert.Equal("STANDARD_OVERNIGHT", sent.Element("ServiceType").Value)
            Dim carton As XElement = Rows("Cartons", "DocumentID", "3002", "TrackingNumber", tracking).Single()
            Assert.Contains("TO: Lee Park Borealis Labs", carton.Element("LblPrintOut").Value)
            ' The weight typed in the details dialog appears on the stored label.
            Assert.Contains("12.5 LB", carton.Element("LblPrintOut").Value)
            Assert.Contains(tracking, CType(Find(ship, "lstTrNum"), ListView).Items.Cast(Of ListViewItem)().Select(Function(i) i.SubItems(2).Text))
            ' Waits up to five seconds for the printer connection to close, so printed holds the
            ' whole label.
            Assert.True(reader.Join(5000))
            ' What reached the printer is exactly the label saved with the carton.
            Assert.Equal(carton.Element("LblPrintOut").Value, printed.ToString())
        Finally
            SystemConstants.PrinterIP = savedPrinter
            ' Stopping the listener frees the port even when an assertion failed.
            printer.Stop()
            ship.Close()
        End Try
    End Sub

    <Fact>
    Public Sub ShipCreateShipment_TheCarrierRefusesAClosedAccountAndNoCartonIsMade()
        Dim ship As frmShipping = OpenOrder("SO-3002")
        ' The carton count before the attempt, so a carton made by a failed shipment would show
        ' up.
        Dim before As Integer = Rows("Cartons", "DocumentID", "3002").Count
        Dim shown As List(Of String) = Drive(Sub() Click(ship, "cmdCreateShippment_Click"),
            Answer(Of frmCreateShipment)(Sub(c)
                                             CType(Find(c, "cmbAccount"), ComboBox).SelectedValue = 2
                                             Click(c, "cmdCreate_Click")
                                         End Sub),
            Answer(Of frmCreateShippmentDetails)(Sub(d)
                                                     Find(d, "txtWeight").Text = "3"
                                                     Click(d, "cmdAddPackage_Click")
                                                 End Sub))
        ' The second account is refused by the carrier, and the error reaches the user as a single
        ' message box.
        Assert.Equal({"Error In frmCreateShipment.CreateShipment()[reply notification]: Authentication Failed"}, shown.ToArray())
        Assert.Equal(before, Rows("Cartons", "DocumentID", "3002").Count)
        ship.Close()
    End Sub

    <Fact>
    Public Sub ShipSignature_TheReceiversSignatureAndNameAreKept()
        Dim ship As frmShipping = OpenOrder("SO-3002")
        Dim shown As List(Of String) = Drive(Sub() Click(ship, "btnGetSignature_Click"),
            Answer(Of frmWorkOrderConfirm)(Sub(c)
                                               ' A tap on the signature area, then OK, before the
                                               ' receiver's name is asked for.
                                               Click(c, "pictureBox1_Click")
                                               Click(c, "cmdOK_Click")
                                           End Sub),
            Answer(Of frmDynamicInput)(Sub(d)
                                           Find(d, "txtEntry").Text = "Lee Park"
                                           Click(d, "btnOk_Click")
                                       End Sub))
        Assert.Empty(shown)
        ' Both the name and the encoded signature are stored on the order row for DocumentID 3002.
        Dim o As XElement = Rows("Orders", "DocumentID", "3002").Single()
        Assert.Equal("Lee Park", o.Element("SignatureName").Value)
        Assert.StartsWith("Qk", o.Element("Signature").Value)         ' a bitmap ("BM") in base64
        ship.Close()
    End Sub

    <Fact>
    Public Sub VerifyOrder_MarksTheWholeOrderVerifiedByTheUser()
        Using menu As New frmSubMenu1()
            menu.Show()
            ' Open gives Nothing when no form opened, which IsType also rejects.
            Dim f As Form = Open(menu, "Verify Order")
            Assert.IsType(Of frmVerifyOrder)(f)
            Find(f, "txtDocNum_WholeOrder").Text = "so-3002"
            Assert.Empty(Drive(Sub() Click(f, "btnSubmit_WholeOrder_Click")))
            Assert.Equal("The order has been marked as verified.", Find(f, "lblMessage").Text)
            ' The whole order is recorded as verified by the logged-in user.
            Assert.Equal(Pat, Rows("Orders", "DocNumber", "SO-3002").Single().Element("LastVerifiedBy").Value)

            ' An unknown order is reported on the label, with no message box expected.
            Find(f, "txtDocNum_WholeOrder").Text = "SO-42"
            Click(f, "btnSubmit_WholeOrder_Click")
            Assert.Equal("Invalid Order!", Find(f, "lblMessage").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub VerifyCartons_EachCartonOnceThenTheOrderIsVerified()
        AlsoSet("ALLOW_PICK_TO_CONTAINER=True")
        ' SO-3004 has two cartons in the seed, 3002 with tracking 1Z400001 and 3003 with 1Z400002.
        Dim ship As frmShipping = OpenOrder("SO-3004")
        Dim shown As List(Of String) = Drive(Sub() Click(ship, "btnVerify_Click"), Answer(Of frmVerifyOrder)(
            Sub(v)
                ' Scans one carton and gives the status the screen shows for it.
                Dim scan = Function(carton As String) As String
                               Find(v, "txtCarton_Cartons").Text = carton
                               Click(v, "btnSubmit_Cartons_Click")
                               Return Find(v, "lblMessage").Text
                           End Function
                Assert.Equal("Carton 1 of SO-3004 verified. 1 carton left.", scan("1Z400001"))
                ' Scanning carton 3002, already verified through its tracking number, raises a
                ' message that it was verified before; Drive closes it, which the screen takes as
                ' a cancel.
                Assert.Equal("User cancelled.", scan("3002"))
                ' A carton of another order is refused.
                Assert.Equal("Invalid carton 1Z100200 for the order!", scan("1Z100200"))
                ' The tracking number is matched regardless of case, and the last carton completes
                ' the order.
                Assert.Equal("Carton 2 of SO-3004 verified. All cartons verified.", scan("1z400002"))
                v.Close()
            End Sub))
        ' The only message box was the one for the second scan of carton 1.
        Assert.StartsWith("Carton 1 of SO-3004 was verified by Pat Picker on ", shown.Single())
        Assert.Equal(Pat, Rows("Orders", "DocNumber", "SO-3004").Single().Element("LastVerifiedBy").Value)
        Assert.Equal(Drawing.Color.Green, Find(ship, "lblVerified").ForeColor)
        ' Every carton of the order carries the user; a missing VerifiedBy gives Nothing and fails
        ' the check.
        Assert.True(Rows("Cartons", "DocumentID", "3004").All(Function(c) CStr(c.Element("VerifiedBy")) = Pat))
        ship.Close()
    End Sub

    <Fact>
    Public Sub Packing_SendsTheBindersOfAWavePickToThePrinter()
        Using menu As New frmSubMenu1()
            menu.Show()
            Dim f As Form = Open(menu, "Packing")
            Assert.Equal("Print Binders", f.Text)
            Find(f, "txtInput1").Text = "WAVE-30"
            Find(f, "txtInput2").Text = "PACK-PRN-2"
            Click(f, "btnSubmit_Click")
            ' The count is the number of orders in the wave, both listed; the wave box is then
            ' cleared for the next scan.
            Assert.Equal("2 binder(s) of wave pick WAVE-30 (SO-3001, SO-3002) sent to PACK-PRN-2.", Find(f, "lblError").Text)
            Assert.Equal("", Find(f, "txtInput1").Text)
            ' Exactly one request recorded, with the wave's orders joined by commas.
            Assert.Single(Rows("BinderEmails", "WaveName", "WAVE-30", "Printer", "PACK-PRN-2", "Orders", "SO-3001,SO-3002"))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Packing_UnknownOrEmptyWavesAreRefusedAndPackingNeedsItsSetting()
        ' Built directly with its instance and action type instead of through the menu, so only
        ' the refusals are tested here.
        Using f As New frmDynByCustomer(WELMETEC_Support.InstanceType.Lorsavex, WELMETEC_Support.ActionType.WavePickBindersEmail)
            f.Show()
            For Each w In {"WAVE-99", "WAVE-31"}
                Find(f, "txtInput1").Text = w
                Find(f, "txtInput2").Text = "PACK-PRN-2"
                Click(f, "btnSubmit_Click")
                ' WAVE-99 does not exist, while WAVE-31 exists but has no orders; both are shown
                ' in red.
                Assert.Equal(If(w = "WAVE-99", "Wave pick WAVE-99 not found.", "Wave pick WAVE-31 has no orders."), Find(f, "lblError").Text)
                Assert.Equal(Drawing.Color.Red, Find(f, "lblError").ForeColor)
            Next
        End Using
        ' Replaces all settings with just this one turned off, and the menu then leaves out the
        ' Packing entry; the next test's constructor logs in again.
        Settings = New DeviceSettings("LorsavexPackingWavePickBinders=False", Nothing)
        Using menu As New frmSubMenu1()
            menu.Show()
            ' Late-bound access to the menu's list, which Option Strict Off allows.
            Dim lb As Object = menu.lb
            Assert.DoesNotContain("Packing", CType(lb.Items, IEnumerable).Cast(Of Object)().Select(Function(i) CStr(i.Text)))
        End Using
    End Sub
End Class
