Option Strict Off
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel

''' <summary>
''' Receiving (frmPOReceive2, frmPOReceive, the Receiving sub menu) and Receive Pre Assets against the server
''' stand-in, from the menu as the user opens them; purchase orders of the seed: PO-1001 (item, lot, asset lines),
''' PO-1002, PO-1006 and PO-1007 (pre-received assets), PO-1003 (master of PO-1003-A and -B), PO-1004 and PO-1005 for the rules.
''' Each test uses its own order lines, and quantities in shared bins are compared with what was there before.
''' </summary>
<Collection("WarehouseServer")>
Public Class ReceivingTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    ''' <summary>
    ''' Reflection flags for private instance members, used to read a message box's msgbox_text and
    ''' to call the discrepancy form's save method.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly Server As WarehouseServerFixture
    ''' <summary>Closes a modal form no answer waits for (after 10 s), so a test fails instead of hanging.</summary>
    Private ReadOnly Watchdog As New Timer With {.Interval = 10000}

    ''' <summary>
    ''' Every test starts from a fresh web service setup, a picker login, and a running watchdog.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Common.UpdateWS()
        Login("picker1", "pick1")
        ' A Windows Forms timer ticks through the message loop, so the watchdog can fire while a
        ' modal form blocks the test in its own loop.
        AddHandler Watchdog.Tick, Sub()
                                      ' ToList takes a snapshot because closing forms changes
                                      ' OpenForms. A form without a msgbox_text field makes ?.
                                      ' give Nothing, and then its caption is printed.
                                      For Each f As Form In Application.OpenForms.Cast(Of Form)().Where(Function(x) x.Modal).ToList()
                                          Console.WriteLine("Unanswered: " & If(f.GetType().GetField("msgbox_text", Flags)?.GetValue(f), f.Text))
                                          f.Close()
                                      Next
                                  End Sub
        Watchdog.Start()
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The timer is disposed with the test so it cannot close forms belonging to a later test.
        Watchdog.Dispose()
    End Sub

    ''' <summary>Settings as the server sent them with these put first (the first of a name wins).</summary>
    Private Shared Sub UseSettings(ByVal ParamArray pairs() As String)
        Dim t As DataTable = dsACTIVE_USER.Tables("Settings")
        ' The pairs are put in front of the existing settings string. Since the first entry of a
        ' name wins, "A=1" on "A=0;B=2" gives "A=1;A=0;B=2" and A reads as 1.
        t.Rows(0)(0) = String.Join(";", pairs) & ";" & t.Rows(0)(0)
        ' AfterLogin runs again so the program applies the changed settings string.
        SystemUtil.AfterLogin()
    End Sub

    Private Shared Sub Enter(ByVal form As Object, ByVal box As String, ByVal text As String, ByVal handler As String)
        CType(Member(form, box), TextBox).Text = text
        ' PressEnter passes the Enter key to the named key handler, the same way a scanner ending
        ' with Enter would.
        PressEnter(form, handler)
    End Sub

    ''' <summary>Runs code that opens modal forms: each new one in turn goes to the next answer (then is left to
    ''' close itself), one with no answer left is closed; gives the texts of all of them.</summary>
    Private Shared Function Drive(ByVal action As Action, ByVal ParamArray answers() As Action(Of Form)) As List(Of String)
        Dim seen As New List(Of String)
        ' Records when each form was first answered; a form still open 5 s after its answer is
        ' closed, so an answer that leaves its form open cannot block the test.
        Dim done As New Dictionary(Of Form, Date)
        ' Forms open before the action, such as the menus, are never answered or closed.
        Dim before As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        Dim queue As New Queue(Of Action(Of Form))(answers)
        EachModal(action, Sub(f)
                              If Not f.Visible OrElse before.Contains(f) Then Return
                              If done.ContainsKey(f) Then
                                  If Now > done(f).AddSeconds(5) Then f.Close()
                                  Return
                              End If
                              done(f) = Now
                              seen.Add(MessageText(f, f.GetType().Name))
                              ' Answers go to new forms in the order the forms appear; once the
                              ' queue is empty, any further form is closed.
                              If queue.Count > 0 Then queue.Dequeue().Invoke(f) Else f.Close()
                          End Sub)
        Return seen
    End Function

    ''' <summary>Answers a message box with one of its buttons (closes another form).</summary>
    Private Shared Function Press(ByVal button As String) As Action(Of Form)
        Return Sub(f)
                   ' Dialogs.Press returns False when the form has no such button, for example
                   ' when it is not a message box; the form is then closed instead.
                   If Not Dialogs.Press(f, button) Then f.Close()
               End Sub
    End Function

    ''' <summary>Enters the document number in the receiving prompt.</summary>
    Private Shared Function DocNumber(ByVal number As String) As Action(Of Form)
        Return Sub(f)
                   CType(f, frmDynamicInput).txtEntry.Text = number
                   ' The OK handler is called directly with empty arguments, as the prompt's own
                   ' button would do.
                   CType(f, frmDynamicInput).btnOk_Click(Nothing, Nothing)
               End Sub
    End Function

    Private Function Row(ByVal table As String, ByVal ParamArray pairs() As String) As XElement
        ' pairs alternates element name and value, and a row must match every pair. Row("Stock",
        ' "WarehouseLocationID", "1", "PartID", "1") checks two pairs. CStr of a missing element
        ' is Nothing, so such a row does not match, and FirstOrDefault returns Nothing when no row
        ' does.
        Return Server.Table(table).Elements(table).FirstOrDefault(Function(r) Enumerable.Range(0, pairs.Length \ 2).All(Function(i) CStr(r.Element(pairs(2 * i))) = pairs(2 * i + 1)))
    End Function

    Private Shared Function Message(ByVal form As Object) As String
        Return CType(Member(form, "lblMessage"), Control).Text
    End Function

    <Fact>
    Public Sub Receiving_ByQuantityLotAndAssetFromTheMenu()
        Using menu As New frmMenu()
            menu.Show()
            Dim sub1 As Form = Choose(menu, "Shipping / Receiving")
            Dim rec As frmPOReceive2 = Nothing
            Dim before As Decimal = CDec(Row("Stock", "WarehouseLocationID", "1", "PartID", "1").Element("QTY").Value)
            ' Opening Receiving first shows the document prompt; Drive answers it with PO-1001 and
            ' requires that it was the only form to open.
            Assert.Equal(New String() {"frmDynamicInput"}, Drive(Sub() rec = CType(Choose(sub1, "Receiving"), frmPOReceive2), DocNumber("PO-1001")).ToArray())
            Enter(rec, "txtRecBin", "A-01-01", "txtRecBin_KeyPress")
            ' a quantity, in the part's default receiving unit (BOX of 10)
            Enter(rec, "txtInput", "GLV-100", "txtInput_KeyPress")
            Enter(rec, "txtInput", "2", "txtInput_KeyPress")
            Assert.Equal("Successfully received 20!", Message(rec))
            ' the part picked from the order's list; a new lot asks for its expiry (frmLotAdd), then for the quantity
            Drive(Sub() Click(rec, "btnPartList_Click"), Sub(f)
                                                            ' Row 1 of the lookup is the order's second part;
                                                            ' btnOpen puts that part into the input box.
                                                            CType(Member(f, "dgLookup"), DataGrid).CurrentRowIndex = 1
                                                            Click(f, "btnOpen_Click")
                                                        End Sub)
            ' The part number the lookup filled in is submitted with Enter like a typed one.
            Enter(rec, "txtInput", rec.txtInput.Text, "txtInput_KeyPress")
            Assert.Equal("SYR-250", rec.lblInstruction2.Text)
            ' A lot number not yet known opens frmLotAdd, and only one form may open there.
            Assert.Equal(New String() {"frmLotAdd"}, Drive(Sub() Enter(rec, "txtInput", "L2403", "txtInput_KeyPress"),
                                                           Sub(f)
                                                               CType(Member(f, "dateTimeControl"), DateTimePicker).Value = New Date(2030, 12, 31)
                                                               Click(f, "btnOk_Click")
                                                           End Sub).ToArray())
            ' The lot quantity is taken in single pieces: 4 entered is 4 received.
            Enter(rec, "txtInput", "4", "txtInput_KeyPress")
            Assert.Equal("Successfully received 4!", Message(rec))
            ' a serialized part asks for its serial number, then for its fields (frmAssetAdd)
            Enter(rec, "txtInput", "PMP-900", "txtInput_KeyPress")
            Assert.Equal(New String() {"frmAssetAdd"}, Drive(Sub() Enter(rec, "txtInput", "PMP2001", "txtInput_KeyPress"),
                                                             Sub(f)
                                                                 ' The asset form has to be filled in before it
                                                                 ' accepts; Custom1 is stored on the asset, as
                                                                 ' checked below.
                                                                 CType(Member(f, "txtCust1"), TextBox).Text = "2.1"
                                                                 Click(f, "btnOk_Click")
                                                             End Sub).ToArray())
            Assert.Equal("Successfully received!", Message(rec))

            Assert.Equal(before + 20, CDec(Row("Stock", "WarehouseLocationID", "1", "PartID", "1").Element("QTY").Value))
            Dim lot As XElement = Row("Lots", "LotNumber", "L2403")
            Assert.Equal("4", Row("Stock", "WarehouseLocationID", "1", "LotID", lot.Element("LotID").Value).Element("QTY").Value)
            Assert.Equal("2.1", Row("Assets", "SerialNumber", "PMP2001", "WarehouseLocationID", "1").Element("Custom1").Value)
            ' Each of the three order lines reports what it received: 20 pieces, 4 of the lot and
            ' 1 asset.
            Assert.Equal({"20", "4", "1"}, {"101", "102", "103"}.Select(Function(id) Row("OrderLines", "DocumentDetailID", id).Element("QTYReceived").Value))

            ' closing a short order: yes, close it, and give the reason of the first short line
            Dim shown As List(Of String) = Drive(Sub() rec.Close(), Press("Yes"),
                                                 Sub(f)
                                                     CType(CType(Member(f, "alDiscrepancyRows"), ArrayList)(0), frmDiscrepancy2.DiscrepancyRow).cmbReason.SelectedIndex = 1
                                                     ' The save-and-close handler is private and is
                                                     ' invoked by reflection with Flags.
                                                     f.GetType().GetMethod("menTop_SaveAndClose", Flags).Invoke(f, Nothing)
                                                 End Sub)
            Assert.Equal(New String() {"This receive order is not complete.  Are you sure you would like to close it?", "frmDiscrepancy2"}, shown.ToArray())
            Assert.Equal("6", Row("Discrepancies", "DocumentDetailID", "102", "Description", "Miscount").Element("QTY").Value)
            ' The second short line is saved with its shortfall of 1, although no reason was
            ' picked for it.
            Assert.Equal("1", Row("Discrepancies", "DocumentDetailID", "103").Element("QTY").Value)
            ' The event is polled for up to 5 s rather than read once, so the assert tolerates it
            ' being written after Close returns.
            Assert.True(SpinUntil(Function() Row("Events", "EventName", "Incomplete Receiving", "Field", "101") IsNot Nothing))
            sub1.Close()
        End Using
    End Sub

    Private Shared Function SpinUntil(ByVal condition As Func(Of Boolean)) As Boolean
        ' SpinWait.SpinUntil returns False when the time runs out, so a missing row fails the
        ' assert instead of hanging the test.
        Return Threading.SpinWait.SpinUntil(condition, 5000)
    End Function

    <Fact>
    Public Sub LegacyReceiving_SubDocumentOfAMasterOrderByQuantity()
        ' With this setting the Receiving entry opens the older frmPOReceive.
        UseSettings("USE_LEGACY_RECEIVE_FORM=True")
        Using menu As New frmMenu()
            menu.Show()
            Dim sub1 As Form = Choose(menu, "Shipping / Receiving")
            Dim rec As frmPOReceive = CType(Choose(sub1, "Receiving"), frmPOReceive)
            ' the master order offers its open sub-documents; the search picks one
            Dim shown As List(Of String) = Drive(Sub() Enter(rec, "txtPO", "PO-1003", "txtPO_KeyPress"),
                                                 Sub(f) Enter(f, "txtSearch", "PO-1003-B", "txtSearch_KeyPress"))
            ' A master order opens a grid lookup of its sub-documents; the search answer chooses
            ' one, and no other form may open.
            Assert.Equal(New String() {"dynGridLookup"}, shown.ToArray())
            Assert.Equal("PO-1003-B", rec.txtPO.Text)
            ' Once a sub-document is loaded its number is locked in the box, and lblSN reads QTY
            ' because the part is counted, not tracked by lot or serial.
            Assert.False(rec.txtPO.Enabled)
            Assert.Equal("TAPE-20", rec.cmbPartNumber.Text)
            Assert.Equal("QTY", rec.lblSN.Text)
            ' the header of the order
            Dim header As String = Nothing
            Drive(Sub() Click(rec, "picInfo_Click"), Sub(f)
                                                          header = CType(Member(f, "txtResult"), TextBox).Text
                                                          ' The header form is read and closed in the answer,
                                                          ' so Drive does not close it itself.
                                                          f.Close()
                                                      End Sub)
            Assert.Contains("Vendor:" & vbCrLf & "    Northwind Tape", header)
            rec.txtWHSLocation.Text = "A-01-01"
            ' the quantity in cartons of 6 (frmUoMCalc)
            Assert.Equal(New String() {"frmUoMCalc"}, Drive(Sub() Click(rec, "btnUoM_Click"), Sub(f)
                                                                                                 CType(Member(f, "txtQty"), TextBox).Text = "2"
                                                                                                 Click(f, "btnCalc_Click")
                                                                                             End Sub).ToArray())
            ' 2 cartons of 6 give 12, written into the entry box as the quantity to save.
            Assert.Equal("12", rec.txtSerialNumber.Text)
            Click(rec, "btnSave_Click")
            Assert.Equal("SAVED...", Message(rec))
            Assert.Equal("112", Row("Stock", "WarehouseLocationID", "1", "PartID", "4").Element("QTY").Value)
            Assert.Equal("12", Row("OrderLines", "DocumentDetailID", "106").Element("QTYReceived").Value)
            ' the line's page opens in the program's browser screen
            Click(rec, "btnDetail_Click")
            ' Single requires that exactly one browser form opened; it is closed so the test can
            ' go on.
            Application.OpenForms.OfType(Of frmBrowser)().Single().Close()
            ' done with the order: it is complete
            Click(rec, "btnNew_Click")
            ' Done with the order, the box is unlocked for the next order.
            Assert.True(rec.txtPO.Enabled)
            Assert.True(SpinUntil(Function() Row("Events", "EventName", "Complete Receiving", "Field", "105") IsNot Nothing))
            rec.Close()
            sub1.Close()
        End Using
    End Sub
    <Fact>
    Public Sub ReceivePreAssets_FromTheReceivingSubMenu()
        UseSettings("ALLOW_RECEIVE_PRERECEIVED_ASSETS=True")
        Using menu As New frmMenu()
            menu.Show()
            Dim sub1 As Form = Choose(menu, "Shipping / Receiving")
            ' With this setting Receiving opens a sub menu instead of the receiving screen.
            Dim sub6 As frmSubMenu6 = CType(Choose(sub1, "Receiving"), frmSubMenu6)
            ' its Receiving entry is the receiving screen (left at the order prompt)
            Dim rec As Form = Nothing
            ' Cancelling the order prompt closes the receiving screen.
            Drive(Sub() rec = Choose(sub6, "Receiving"), Sub(f) Click(f, "btnCancel_Click"))
            Assert.IsType(Of frmPOReceive2)(rec)
            ' DoEvents processes the pending close messages so the form has been disposed before
            ' the check.
            Application.DoEvents()
            Assert.True(rec.IsDisposed)

            Dim pre As frmReceivePreReceivedAssets = CType(Choose(sub6, "Receive Pre Assets"), frmReceivePreReceivedAssets)
            ' the order is picked from the open receiving orders of a day
            Click(pre, "picPOLookup_Click")
            ' The lookup is not modal, since Click returned with it open, so it is found through
            ' OpenForms.
            Dim look As frmLookupTransaction = Application.OpenForms.OfType(Of frmLookupTransaction)().Single()
            look.DateTimePicker1.Text = "05/03/2024"
            Click(look, "btnOpenLookup_Click")
            Dim grid As DataGrid = look.dgTransactions
            ' DataTable.Select finds the PO-1002 row, and IndexOf turns it into the row index that
            ' CurrentRowIndex needs.
            grid.CurrentRowIndex = CType(grid.DataSource, DataTable).Rows.IndexOf(CType(grid.DataSource, DataTable).Select("Doc = 'PO-1002'")(0))
            Click(look, "btnOpenTransaction_Click")
            ' Opening a transaction disposes the lookup and loads the order into the form, where
            ' its number is locked.
            Assert.True(look.IsDisposed)
            Assert.Equal("PO-1002", pre.txtPO.Text)
            Assert.False(pre.txtPO.Enabled)

            pre.txtWHSLocation.Text = "B-02-01"
            Enter(pre, "txtSerialNumber", "PMP9999", "txtSerialNumber_KeyPress")
            ' A serial with no open pre-receipt on the order is refused and nothing is saved.
            Assert.Equal("The information given does not match any unfulfilled PreReceived assets!", Message(pre))
            For Each sn As String In {"PMP1001", "PMP1002"}
                Enter(pre, "txtSerialNumber", sn, "txtSerialNumber_KeyPress")
                Assert.Equal("SAVED...", Message(pre))
                ' Each serial is saved into bin ID 3, the bin entered above.
                Assert.NotNull(Row("Assets", "SerialNumber", sn, "WarehouseLocationID", "3"))
            Next
            Assert.Equal({"1", "1"}, {"101", "102"}.Select(Function(id) Row("PrePicks", "PreDocumentLineItemID", id).Element("QTYPicked").Value))
            Assert.Equal("2", Row("OrderLines", "DocumentDetailID", "104").Element("QTYReceived").Value)
            ' a pre-received asset already received is no longer open
            Enter(pre, "txtSerialNumber", "PMP1001", "txtSerialNumber_KeyPress")
            ' A serial already received is refused with its own message.
            Assert.Equal("This serial number has already been scanned in.", Message(pre))
            ' With everything received, closing asks no question.
            Assert.Empty(Drive(Sub() pre.Close()))
            Assert.True(SpinUntil(Function() Row("Events", "EventName", "Complete Receiving", "Field", "102") IsNot Nothing))
            sub6.Close()
            sub1.Close()
        End Using
    End Sub
    ''' <summary>The receiving screen opened on an order, with these settings.</summary>
    Private Shared Function OpenReceiving(ByVal order As String, ByVal ParamArray settings() As String) As frmPOReceive2
        ' Settings are applied before the form is created, so the form reads them as it opens.
        UseSettings(settings)
        Dim rec As New frmPOReceive2()
        ' Show opens the document prompt, and Drive answers it with the order number.
        Drive(Sub() rec.Show(), DocNumber(order))
        Return rec
    End Function

    <Fact>
    Public Sub Receiving_RefusesAnUnknownBinAZeroAndAnOverReceipt()
        Dim rec As frmPOReceive2 = OpenReceiving("PO-1004", "PREVENT_OVERREC=True", "PROMPT_FOR_DISCREPANCY=false")
        Dim before As Decimal = CDec(Row("Stock", "WarehouseLocationID", "2", "PartID", "1").Element("QTY").Value)
        Enter(rec, "txtRecBin", "Z-99-99", "txtRecBin_KeyPress")
        Assert.Equal("Invalid bin/location", Message(rec))
        ' An invalid bin hides the input box until a valid bin is entered.
        Assert.False(rec.txtInput.Visible)
        Enter(rec, "txtRecBin", "A-01-02", "txtRecBin_KeyPress")
        Enter(rec, "txtInput", "GLV-100", "txtInput_KeyPress")
        Enter(rec, "txtInput", "0", "txtInput_KeyPress")
        Assert.Equal("Quantity can not be zero", Message(rec))
        Enter(rec, "txtInput", "x", "txtInput_KeyPress")
        ' Zero and a non-number are refused with different messages.
        Assert.Equal("Invalid quantity", Message(rec))
        Enter(rec, "txtInput", "1", "txtInput_KeyPress")
        ' 1 in the default unit is already more than the 5 still needed, so nothing is received.
        ' In the last unit of the list, 5 is accepted and the stock rises by exactly 5, so that
        ' unit counts single pieces.
        Assert.Equal("Over receive! Only 5 needed!", Message(rec))
        Assert.Equal("0", Row("OrderLines", "DocumentDetailID", "107").Element("QTYReceived").Value)
        rec.cbUoM.SelectedIndex = rec.cbUoM.Items.Count - 1
        Enter(rec, "txtInput", "5", "txtInput_KeyPress")
        Assert.Equal("Successfully received 5!", Message(rec))
        Assert.Equal(before + 5, CDec(Row("Stock", "WarehouseLocationID", "2", "PartID", "1").Element("QTY").Value))
        Enter(rec, "txtInput", "GLV-100", "txtInput_KeyPress")
        ' Once the line is complete, scanning the part again is refused.
        Assert.Equal("Over receive", Message(rec))
        ' With discrepancy prompts off, closing a short order only warns and closes.
        Assert.Equal(New String() {"Warning: This receive order is not complete. Closing."}, Drive(Sub() rec.Close()).ToArray())
    End Sub

    <Fact>
    Public Sub Receiving_ADiscrepancyWithOnlyItsQuantityChangedIsSaved()
        ' PO-1004's PMP-900 line is never received: closing asks for its discrepancy, the user changes only the
        ' quantity and saves.
        Dim rec As frmPOReceive2 = OpenReceiving("PO-1004", "PROMPT_FOR_DISCREPANCY=true")
        Dim shown As List(Of String) = Drive(Sub() rec.Close(), Press("Yes"),
                                             Sub(f)
                                                 For Each r As frmDiscrepancy2.DiscrepancyRow In CType(Member(f, "alDiscrepancyRows"), ArrayList)
                                                     ' Only the quantity of the PMP-900 row is changed;
                                                     ' its reason is left as it was.
                                                     If r.lblPart.Text = "PMP-900" Then r.nudQty.Text = "0"
                                                 Next
                                                 f.GetType().GetMethod("menTop_SaveAndClose", Flags).Invoke(f, Nothing)
                                             End Sub)
        Assert.Equal(New String() {"This receive order is not complete.  Are you sure you would like to close it?", "frmDiscrepancy2"}, shown.ToArray())
        Assert.Equal("0", Row("Discrepancies", "DocumentDetailID", "108").Element("QTY").Value)
    End Sub

    <Fact>
    Public Sub Receiving_UnknownOrderIsAskedForAgain()
        Dim second As String = Nothing
        Dim rec As New frmPOReceive2()
        ' For an unknown order a second prompt appears carrying the refusal message; cancelling it
        ' closes the receiving screen.
        Drive(Sub() rec.Show(), DocNumber("PO-9999"), Sub(f)
                                                           second = CType(Member(f, "lblMessage"), Label).Text
                                                           Click(f, "btnCancel_Click")
                                                       End Sub)
        Assert.Equal("This Purchase Order was not found or has already been received.", second)
        Application.DoEvents()
        ' DoEvents lets the pending close run, so the form has been disposed.
        Assert.True(rec.IsDisposed)
    End Sub

    <Fact>
    Public Sub Receiving_ChecksTheAssetFieldsAndRefusesAKnownSerial()
        Dim rec As frmPOReceive2 = OpenReceiving("PO-1004", "PROMPT_FOR_DISCREPANCY=false")
        Enter(rec, "txtRecBin", "B-02-01", "txtRecBin_KeyPress")
        Enter(rec, "txtInput", "PMP-900", "txtInput_KeyPress")
        Dim formatError As String = Nothing
        Dim shown As List(Of String) = Drive(Sub() Enter(rec, "txtInput", "PMP0001", "txtInput_KeyPress"),
                                             Sub(f)
                                                 CType(Member(f, "txtCust1"), TextBox).Text = "abc"
                                                 ' A non-number in the Firmware field is refused and
                                                 ' the asset form stays open, so the answer can read
                                                 ' the message and then correct the value.
                                                 Click(f, "btnOk_Click")
                                                 formatError = Message(f)
                                                 CType(Member(f, "txtCust1"), TextBox).Text = "3.0"
                                                 Click(f, "btnOk_Click")
                                             End Sub)
        Assert.Equal("Invalid format for Firmware", formatError)
        ' With valid fields the server refuses the serial as already existing, shown as a message
        ' after the asset form.
        Assert.Equal(New String() {"frmAssetAdd", "Serial number PMP0001 already exists."}, shown.ToArray())
        Assert.Equal("Error receiving!", Message(rec))
        Assert.Equal("3", Row("Assets", "SerialNumber", "PMP0001").Element("WarehouseLocationID").Value)
        ' The existing asset keeps its bin and the line receives nothing.
        Assert.Equal("0", Row("OrderLines", "DocumentDetailID", "108").Element("QTYReceived").Value)
        Drive(Sub() rec.Close())
    End Sub

    <Fact>
    Public Sub LegacyReceiving_NewLotNeedsAnExpiryNotPast()
        ' With this setting the lot date is a TextBox instead of a date picker, which is why
        ' dateTimeControl is cast to TextBox below.
        UseSettings("USE_TEXTBOX_FOR_LOT_DATE=true")
        Dim rec As New frmPOReceive()
        rec.Show()
        Enter(rec, "txtPO", "PO-1005", "txtPO_KeyPress")
        ' A lot-tracked part labels the entry LOT.
        Assert.Equal("LOT", rec.lblSN.Text)
        rec.txtWHSLocation.Text = "A-01-02"
        rec.txtSerialNumber.Text = "L2404"
        Dim refused As String = Nothing
        ' Saving opens a single frmLotAdd. A past expiry is refused in lblStatus and the dialog
        ' stays open, so the same answer can fix the date and confirm.
        Dim shown As List(Of String) = Drive(Sub() Click(rec, "btnSave_Click"),
                                             Sub(f)
                                                 CType(Member(f, "txtQty"), TextBox).Text = "6"
                                                 CType(Member(f, "dateTimeControl"), TextBox).Text = "01/01/2020"
                                                 Click(f, "btnOk_Click")
                                                 refused = CType(Member(f, "lblStatus"), Label).Text
                                                 CType(Member(f, "dateTimeControl"), TextBox).Text = "12/31/2030"
                                                 Click(f, "btnOk_Click")
                                             End Sub)
        Assert.Equal(New String() {"frmLotAdd"}, shown.ToArray())
        Assert.Equal("The expiration date is in the past." & vbCrLf, refused)
        Assert.Equal("SAVED...", Message(rec))
        Dim lot As XElement = Row("Lots", "LotNumber", "L2404")
        ' StartsWith is used because the stored value may carry a time after the date.
        Assert.StartsWith("2030-12-31", lot.Element("ExpirationDate").Value)
        Assert.Equal("6", Row("Stock", "WarehouseLocationID", "2", "LotID", lot.Element("LotID").Value).Element("QTY").Value)
        Assert.Equal("6", Row("OrderLines", "DocumentDetailID", "109").Element("QTYReceived").Value)
        Assert.Empty(Drive(Sub() rec.Close()))
    End Sub

    <Fact>
    Public Sub Receiving_PrintsTheLabelOfAReceipt()
        ' As in the order pick test, a listener on a free loopback port stands in for the printer,
        ' and PrinterIP points at it until Finally restores it.
        Dim printer As New Net.Sockets.TcpListener(Net.IPAddress.Loopback, 0)
        printer.Start()
        Dim printerIP As String = SystemConstants.PrinterIP
        SystemConstants.PrinterIP = "127.0.0.1:" & CType(printer.LocalEndpoint, Net.IPEndPoint).Port
        Dim received As Task(Of String) = Task.Run(Function()
                                                       Using c As Net.Sockets.TcpClient = printer.AcceptTcpClient(), r As New StreamReader(c.GetStream())
                                                           Return r.ReadToEnd()
                                                       End Using
                                                   End Function)
        Try
            Dim rec As frmPOReceive2 = OpenReceiving("PO-1003-A", "PRINT_RECEIVING_DEFAULT_CHECKED=true", "PROMPT_FOR_DISCREPANCY=false")
            ' The print box starts checked because of PRINT_RECEIVING_DEFAULT_CHECKED.
            Assert.True(rec.chkPrint.Checked)
            Enter(rec, "txtRecBin", "A-01-02", "txtRecBin_KeyPress")
            Enter(rec, "txtInput", "TAPE-20", "txtInput_KeyPress")
            ' the number of labels is asked
            Dim shown As List(Of String) = Drive(Sub() Enter(rec, "txtInput", "1", "txtInput_KeyPress"),
                                                 Sub(f)
                                                     ' Entering 2 labels sends the same label twice over
                                                     ' one connection.
                                                     CType(f, frmDynamicInput).txtEntry.Text = "2"
                                                     CType(f, frmDynamicInput).btnOk_Click(Nothing, Nothing)
                                                 End Sub)
            Assert.Equal(New String() {"frmDynamicInput"}, shown.ToArray())
            Assert.True(received.Wait(5000))
            Dim label As String = "^XA^FO30,30^A0N,30,30^FDTAPE-20  x1^FS^FO30,70^A0N,24,24^FDPO PO-1003-A  Bin A-01-02^FS^XZ"
            ' The expected output is the one ZPL label repeated twice, with nothing between the
            ' copies.
            Assert.Equal(label & label, received.Result)
            Drive(Sub() rec.Close())
        Finally
            SystemConstants.PrinterIP = printerIP
            printer.Stop()
        End Try
    End Sub

    <Fact>
    Public Sub Receiving_AddsALineForAPartNotOnTheOrder()
        Dim rec As frmPOReceive2 = OpenReceiving("PO-1004", "APP_ALLOW_ADD_POLINE=true", "PROMPT_FOR_DISCREPANCY=false")
        Enter(rec, "txtRecBin", "A-01-01", "txtRecBin_KeyPress")
        ' Yes is answered for a part not on the order, but the part does not exist at all, so no
        ' line is added.
        Dim shown As List(Of String) = Drive(Sub() Enter(rec, "txtInput", "NOPE-1", "txtInput_KeyPress"), Press("Yes"))
        Assert.Equal(New String() {"Part 'NOPE-1' is not on order. Do you wish to add it?"}, shown.ToArray())
        Assert.Equal("Part does not exist", Message(rec))
        shown = Drive(Sub() Enter(rec, "txtInput", "TAPE-20", "txtInput_KeyPress"), Press("Yes"),
                      Sub(f)
                          CType(f, frmAddQty).txtLineQty.Text = "3"
                          Click(f, "btnOk_Click")
                      End Sub)
        ' For a known part not on the order, Yes leads to frmAddQty, and a new line of 3 is added
        ' to order 106.
        Assert.Equal(New String() {"Part 'TAPE-20' is not on order. Do you wish to add it?", "frmAddQty"}, shown.ToArray())
        Assert.Equal("TAPE-20", rec.lblInstruction2.Text)
        Assert.Equal("3", Row("OrderLines", "DocumentID", "106", "PartID", "4").Element("QTY").Value)
        Drive(Sub() rec.Close())
    End Sub

    <Fact>
    Public Sub ReceivePreAssets_IntoANewPalletBinFoundFromThePreList()
        ' The child bin setting enables the new bin button; the second setting makes the created
        ' bin's name come back into the bin box.
        UseSettings("ALLOW_CHILD_BIN_CREATE=true", "RETURN_BIN_NAME=true")
        Dim pre As New frmReceivePreReceivedAssets()
        pre.Show()
        Enter(pre, "txtPO", "PO-1006", "txtPO_KeyPress_1")
        ' the pre-received assets and the bins of their part
        Click(pre, "picLookup_Click")
        Dim list As frmPreList = Application.OpenForms.OfType(Of frmPreList)().Single()
        ' The pre-list shows the order's pre-received assets; OK puts a bin of the part into the
        ' bin box.
        Assert.Equal("PMP1003", CType(list.PreListDataGrid.DataSource, DataTable).Rows(0)("SerialNumber"))
        Click(list, "OkButton_Click")
        Assert.True(list.IsDisposed)
        Assert.Equal("B-02-01", pre.txtWHSLocation.Text)
        ' a pallet in that bin; an unknown parent is refused first
        Dim refused As List(Of String) = Nothing
        Dim shown As List(Of String) = Drive(Sub() Click(pre, "btnNewBin_Click"),
                                             Sub(f)
                                                 CType(Member(f, "txtParentBin"), TextBox).Text = "Q-00"
                                                 ' A nested Drive captures the refusal the unknown
                                                 ' parent raises, while the child bin form stays open
                                                 ' for the second try.
                                                 refused = Drive(Sub() Click(f, "btnSave_Click"))
                                                 CType(Member(f, "txtParentBin"), TextBox).Text = "B-02-01"
                                                 Click(f, "btnSave_Click")
                                             End Sub)
        Assert.Equal(New String() {"frmCreateChildBin"}, shown.ToArray())
        Assert.Equal(New String() {"Parent Bin Does Not Exist. Create Child Bin Aborted."}, refused.ToArray())
        ' The child bin is named after its parent with -P1 appended and is stored under parent bin
        ' ID 3.
        Assert.Equal("B-02-01-P1", pre.txtWHSLocation.Text)
        Assert.Equal("3", Row("Bins", "WHName", "B-02-01-P1").Element("ParentID").Value)
        ' a bin that does not hold the part is taken when the user overrides
        shown = Drive(Sub() Enter(pre, "txtSerialNumber", "PMP1003", "txtSerialNumber_KeyPress"), Press("Yes"))
        ' The new pallet bin does not hold the part yet; answering Yes to the override saves the
        ' asset there.
        Assert.Equal(New String() {"Invalid Bin. Override?"}, shown.ToArray())
        Assert.Equal("SAVED...", Message(pre))
        Assert.Equal(Row("Bins", "WHName", "B-02-01-P1").Element("WarehouseLocationID").Value, Row("Assets", "SerialNumber", "PMP1003").Element("WarehouseLocationID").Value)
        Assert.Empty(Drive(Sub() pre.Close()))

        ' A pre-list of the whole order lists for the row chosen the bins of that row's part.
        pre = New frmReceivePreReceivedAssets()
        pre.Show()
        Enter(pre, "txtPO", "PO-1007", "txtPO_KeyPress_1")
        Click(pre, "picLookup_Click")
        list = Application.OpenForms.OfType(Of frmPreList)().Single()
        ' Selecting row 1 of the pre-list reloads the bins grid with the bins of that row's part.
        list.PreListDataGrid.CurrentCell = New DataGridCell(1, 0)
        Dim bins As String() = CType(list.BinsDataGrid.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("WHName"))).ToArray()
        Assert.Equal("SC1001", CType(list.PreListDataGrid.DataSource, DataTable).Rows(1)("SerialNumber"))
        Assert.Equal(New String() {"W-02-01"}, bins)
        Click(list, "OkButton_Click")
        ' Closing with assets still open asks a question, which is answered Yes.
        Drive(Sub() pre.Close(), Press("Yes"))

        ' With nothing pre-received the list is empty, and OK only hands back the focus.
        pre = New frmReceivePreReceivedAssets()
        pre.Show()
        ' An order without pre-receipts loads without opening any dialog.
        Assert.Equal("", String.Join("|", Drive(Sub() Enter(pre, "txtPO", "PO-1001", "txtPO_KeyPress_1"))))
        Click(pre, "picLookup_Click")
        list = Application.OpenForms.OfType(Of frmPreList)().Single()
        Click(list, "OkButton_Click")
        ' With an empty list, OK just closes the pre-list and changes nothing on the form.
        Assert.True(list.IsDisposed)
        Drive(Sub() pre.Close(), Press("Yes"))
    End Sub
End Class
