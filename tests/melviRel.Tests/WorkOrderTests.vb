Option Strict Off
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Work Orders (frmWorkOrder and its search, notes, signature and verify forms, frmPickOrderLotInfo, frmInventory for
''' the finished good) against the stand-in's work orders WO-5001 (gloves, syringes by lot, a pump by serial; two
''' first aid kits to build) and WO-5002 (tape, another client).
''' </summary>
<Collection("WarehouseServer")>
Public Class WorkOrderTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    ''' <summary>
    ''' Public, NonPublic and Instance together let Scan reach Control.OnKeyPress, which is
    ''' Protected and hidden from a plain GetMethod call.
    ''' </summary>
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    ''' <summary>
    ''' One fixture serves every test of the class. Rows, Value and StockOf read its tables as XML
    ''' to check what the forms stored.
    ''' </summary>
    Private ReadOnly Server As WarehouseServerFixture

    ''' <summary>
    ''' xUnit builds a new instance of this class for each test and passes in the same class fixture
    ''' each time.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
    End Sub

    ''' <summary>The login handler turns on the bin filter of the user's location: off again for the tests after these.</summary>
    Public Sub Dispose() Implements IDisposable.Dispose
        ' xUnit disposes the instance after each test, so the filter that Login turned on does not
        ' carry into later tests.
        UserBinFilter.Disable()
    End Sub

    ''' <summary>Types into a box and presses Enter, as a scanner does (a combo takes each key).</summary>
    Friend Shared Sub Scan(ByVal box As Control, ByVal text As String)
        ' Focus comes first so the box is the active control when its key handlers run, as it
        ' would be under a real scanner.
        box.Focus()
        ' Calling OnKeyPress only raises the KeyPress event. It inserts no character, so any
        ' change to the box comes from the form's own handlers.
        Dim press As MethodInfo = GetType(Control).GetMethod("OnKeyPress", Flags)
        If TypeOf box Is ComboBox Then
            For Each ch As Char In text
                press.Invoke(box, New Object() {New KeyPressEventArgs(ch)})
            Next
        Else
            ' Other boxes get the whole text at once, and only the closing Enter is raised as a
            ' key press.
            box.Text = text
        End If
        ' ChrW(13) is the carriage return of Enter. The forms' handlers treat it as the end of a
        ' scan and act on the box's text.
        press.Invoke(box, New Object() {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>Runs an action; each modal dialog it opens is handed to answer (True: handled) or else closed. Gives
    ''' the dialogs seen (a message box's text, else the form's type). A dialog the answer keeps open is not
    ''' answered again; a dialog of another thread (a test running beside) is closed as
    ''' Dialogs.Run does, not counted.</summary>
    Friend Shared Function WithDialogs(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' The list keeps the dialogs in the order they appear. A dialog opened while an answer
        ' runs lands after the one being answered.
        Dim seen As New List(Of String)
        ' Forms are tracked by instance. A dialog reported again while the answer keeps it open is
        ' skipped, not closed.
        Dim handled As New HashSet(Of Form)
        EachModal(action, Sub(f)
                              ' HashSet.Add returns False on a repeat, so every form after its
                              ' first report is ignored, and so is any form not yet shown.
                              If Not f.Visible OrElse Not handled.Add(f) Then Return
                              ' InvokeRequired is True when the form belongs to another thread.
                              ' Such a dialog is closed without being recorded, so it cannot
                              ' change this test's list.
                              If f.InvokeRequired Then
                                  f.Close()
                                  Return
                              End If
                              ' The dialog is recorded before the answer runs. In the
                              ' finished-good test this puts frmInventory ahead of the message it
                              ' raises.
                              seen.Add(MessageText(f, f.GetType().Name))
                              ' When the answer returns True, the form is left to it. Setting
                              ' DialogResult or calling Close ends a modal form.
                              If answer Is Nothing OrElse Not answer(f) Then f.Close()
                          End Sub)
        Return seen
    End Function

    ''' <summary>
    ''' Fills the splash form's credential boxes, runs its login handler, and takes the menu it
    ''' opened from the splash's frm field.
    ''' </summary>
    Friend Shared Function Login() As frmMenu
        Dim splash As New frmSplash
        CType(Member(splash, "txtUserName"), TextBox).Text = "picker1"
        CType(Member(splash, "txtPassword"), TextBox).Text = "pick1"
        Assert.Empty(WithDialogs(Sub() Click(splash, "picLogin_Click")))     ' a refused login fails the test, not waits
        Return CType(Member(splash, "frm"), frmMenu)
    End Function

    ''' <summary>
    ''' Each row is a child element named after its table, under the root that Server.Table gives.
    ''' </summary>
    Friend Function Rows(ByVal table As String) As IEnumerable(Of XElement)
        Return Server.Table(table).Elements(table)
    End Function

    Friend Function Value(ByVal table As String, ByVal key As String, ByVal id As String, ByVal column As String) As String
        ' The key is compared as text. First throws when no row matches, so an unknown id fails
        ' the test instead of giving Nothing.
        Dim r As XElement = Rows(table).First(Function(e) e.Element(key).Value = id)
        ' A row without the column gives Nothing, so Assert.Null can check a column the code
        ' removed, such as the pump's bin.
        Return If(r.Element(column) Is Nothing, Nothing, r.Element(column).Value)
    End Function

    Friend Function StockOf(ByVal bin As String, ByVal part As String) As Decimal
        ' QTY is summed over every stock row for that bin and part ID, so rows split by lot count
        ' together. With no rows the sum is 0.
        Return Rows("Stock").Where(Function(e) e.Element("WarehouseLocationID").Value = bin AndAlso e.Element("PartID").Value = part).Sum(Function(e) CDec(e.Element("QTY").Value))
    End Function

    ''' <summary>Opens a work order as the menu does (Inventory, Work Orders, the search it starts with); gives the
    ''' forms opened, the work order first (the caller closes them).</summary>
    Friend Shared Function OpenWorkOrder(ByVal name As String) As List(Of Form)
        Dim menu As frmMenu = Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Dim wo As frmWorkOrder = Nothing
        ' wo is set inside the lambda once Choose returns. The search dialog opens modally while
        ' the work order form starts, and the answer scans the name and presses Open.
        Dim seen As List(Of String) = WithDialogs(Sub() wo = CType(Choose(inventory, "Work Orders"), frmWorkOrder),
                                                  Function(f)
                                                      If TypeOf f IsNot frmWorkOrderSearch Then Return False
                                                      Scan(Member(f, "txtWorkOrderName"), name)
                                                      Click(f, "btnOpen_Click")
                                                      Return True
                                                  End Function)
        ' Exactly one dialog is allowed, the search. Any error message raised while opening fails
        ' the test here.
        Assert.Equal({"frmWorkOrderSearch"}, seen)
        ' The work order comes first so callers can take forms(0). CloseAll then closes it before
        ' the inventory form and the menu.
        Return New List(Of Form) From {wo, inventory, menu}
    End Function

    Friend Shared Sub CloseAll(ByVal forms As List(Of Form))
        ' There is no guard inside the loop, so an exception from one Close leaves the later forms
        ' open.
        For Each f As Form In forms
            f.Close()
        Next
    End Sub

    ''' <summary>Answers message boxes with the result given (other dialogs are closed).</summary>
    Friend Shared Function Press(ByVal result As DialogResult) As Func(Of Form, Boolean)
        Return Function(f)
                   ' Forms that are not message boxes return False, so WithDialogs closes them.
                   If MessageText(f, Nothing) Is Nothing Then Return False
                   ' A modal form closes once DialogResult is set, and the code that showed it
                   ' receives this result, for example OK to confirm.
                   f.DialogResult = result
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub WorkOrder_OpensAndPicksItsLines()
        ' Only the number is typed, yet the label below must read WO-5001, so the search also
        ' finds a work order by its number alone.
        Dim forms As List(Of Form) = OpenWorkOrder("5001")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            Assert.Equal("WO-5001", Member(wo, "lblWONumber").Text)
            Assert.Equal("Acme Medical", Member(wo, "lblClientName").Text)
            Assert.Equal("Open", Member(wo, "ddStatus").Text)

            ' Stock is taken before picking so the final checks compare differences, not absolute
            ' amounts.
            Dim gloves As Decimal = StockOf("1", "1"), lot As Decimal = StockOf("2", "2")
            ' The picks are scanned with the third tab selected.
            Member(wo, "TabControl1").SelectedIndex = 2
            Dim part As Control = Member(wo, "cmbPartNumber"), bin As Control = Member(wo, "txtBin"), entry As Control = Member(wo, "txtQtySN")
            ' Each pick takes the part, then the bin, then an entry whose meaning depends on the
            ' part: a count for gloves, a lot for syringes, a serial for the pump.
            Scan(part, "GLV-100")
            Scan(bin, "A-01-01")
            Scan(entry, "3")
            Assert.Equal("Saved...", Member(wo, "lblMessage").Text)
            Scan(part, "SYR-250")
            Scan(bin, "A-01-02")
            ' The lot dialog offers 5 and the test lowers it to 2, so the syringe stock must fall
            ' by 2, not 5.
            Dim seen As List(Of String) = WithDialogs(Sub() Scan(entry, "L2401"),
                                                      Function(f)
                                                          If TypeOf f IsNot frmPickOrderLotInfo Then Return False
                                                          Assert.Equal("5", Member(f, "txtQty").Text)
                                                          Member(f, "txtQty").Text = "2"
                                                          Click(f, "btnOk_Click")
                                                          Return True
                                                      End Function)
            Assert.Equal({"frmPickOrderLotInfo"}, seen)
            Scan(part, "PMP-900")
            Scan(bin, "K-01-01")
            ' A serial pick takes the one unit with that serial, so no count is entered.
            Scan(entry, "PMP0051")
            Assert.Equal("Saved...", Member(wo, "lblMessage").Text)
            Assert.Equal(gloves - 3, StockOf("1", "1"))
            Assert.Equal(lot - 2, StockOf("2", "2"))
            ' After the pump is picked, its asset row no longer holds a bin.
            Assert.Null(Value("Assets", "SerialNumber", "PMP0051", "WarehouseLocationID"))
            ' Picked quantities of work order 1's lines are compared in stored order: 3 gloves, 2
            ' syringes, 1 pump.
            Assert.Equal({"3", "2", "1"}, Rows("WorkOrderLines").Where(Function(l) l.Element("WorkOrderID").Value = "1").Select(Function(l) CDec(l.Element("QTYPicked").Value).ToString()).ToArray())
        Finally
            CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrder_RefusesPicksFromABinWithoutThePartOrLotAndUnknownSerials()
        ' The full name is used here, where the first test typed only the number.
        Dim forms As List(Of Form) = OpenWorkOrder("WO-5001")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            ' The number of pick rows is taken first. Each refused scan must add none.
            Dim picks As Integer = Rows("WorkOrderPicks").Count()
            Member(wo, "TabControl1").SelectedIndex = 2
            Dim part As Control = Member(wo, "cmbPartNumber"), bin As Control = Member(wo, "txtBin"), entry As Control = Member(wo, "txtQtySN")
            Scan(part, "GLV-100")
            Scan(bin, "B-02-01")
            ' Gloves are refused in a bin that holds none of them, with the exact message text
            ' checked.
            Assert.Equal({"5=Only 0 of GLV-100 in bin B-02-01."}, WithDialogs(Sub() Scan(entry, "2")))
            Scan(part, "SYR-250")
            Scan(bin, "A-01-01")
            ' A lot that is missing from the scanned bin is refused even though the part is known.
            Assert.Equal({"Lot L2402 is not in bin A-01-01."}, WithDialogs(Sub() Scan(entry, "L2402")))
            Scan(part, "PMP-900")
            Scan(bin, "A-01-02")
            ' A serial that is not on record is refused.
            Assert.Equal({"This serial number does not exist."}, WithDialogs(Sub() Scan(entry, "PMP9999")))
            Assert.Equal(picks, Rows("WorkOrderPicks").Count())
        Finally
            CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrder_ClosesOnlyWithItsRequiredFieldsAndTakesNoPicksOnceClosed()
        Dim forms As List(Of Form) = OpenWorkOrder("WO-5003")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            Dim status As ComboBox = Member(wo, "ddStatus")
            ' Status value 3 is the closed status; the stored WorkOrderStatusID becomes "3" once
            ' the close succeeds below.
            status.SelectedValue = 3
            ' Without the technician field, two messages appear in this order. The status stays 1
            ' in storage and the combo shows Open again.
            Assert.Equal({"Error Saving Custom Fields. Technician is required to close the work order.", "This Work Order cannot be closed. Please provide the proper information on the Info tab."},
                         WithDialogs(Sub() Click(wo, "btnSetStatus_Click")))
            Assert.Equal("1", Value("WorkOrders", "WorkOrderName", "WO-5003", "WorkOrderStatusID"))
            Assert.Equal("Open", status.Text)

            ' The required field is filled on the fourth tab and saved before the close is tried
            ' again.
            Member(wo, "TabControl1").SelectedIndex = 3
            Member(wo, "txtCustom1").Text = "Sam"
            Click(wo, "btnSaveInfo_Click")
            Member(wo, "TabControl1").SelectedIndex = 0
            status.SelectedValue = 3
            ' Press answers the confirmation with OK. The second message reports the change.
            Assert.Equal({"This will close the Work Order. Are You Sure?", "Status Updated."}, WithDialogs(Sub() Click(wo, "btnSetStatus_Click"), Press(DialogResult.OK)))
            Assert.Equal("3", Value("WorkOrders", "WorkOrderName", "WO-5003", "WorkOrderStatusID"))
            ' The saved field lands in WorkOrderCustomValues under work order ID 3, as a single
            ' row.
            Assert.Equal("Sam", Rows("WorkOrderCustomValues").Single(Function(v) v.Element("WorkOrderID").Value = "3").Element("Value").Value)

            Member(wo, "TabControl1").SelectedIndex = 2
            Scan(Member(wo, "cmbPartNumber"), "GLV-100")
            Scan(Member(wo, "txtBin"), "A-01-01")
            Assert.Equal({"5=Work order WO-5003 is closed."}, WithDialogs(Sub() Scan(Member(wo, "txtQtySN"), "1")))
            Assert.Equal("0", Value("WorkOrderLines", "WorkOrderLineID", "5", "QTYPicked"))
        Finally
            CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrder_KeepsLaborNotesSignatureAndVerification()
        Dim forms As List(Of Form) = OpenWorkOrder("WO-5002")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            ' A non-numeric hours entry is refused before any labor is added.
            Member(wo, "txtHours").Text = "x"
            Assert.Equal({"Hours must be specified as a number. Update of labor was aborted."}, WithDialogs(Sub() Click(wo, "btnAddLabor_Click")))
            Member(wo, "txtHours").Text = "2"
            Click(wo, "btnAddLabor_Click")
            ' Adding 2 hours gives 3.50, so 1.50 hours were already booked. It is stored as 3.5.
            Assert.Equal("3.50", Member(wo, "lblHours").Text)

            ' The notes dialog is filled and saved through its own button.
            WithDialogs(Sub() Click(wo, "btnAddProcessNotes_Click_1"),
                        Function(f)
                            If TypeOf f IsNot frmWorkOrderNotes Then Return False
                            Member(f, "txtNotes").Text = "Rack 2 done."
                            Click(f, "btnSaveClose_Click")
                            Return True
                        End Function)
            ' The signature pad and the name prompt are answered in whichever order they open.
            WithDialogs(Sub() Click(wo, "btnSignature_Click"),
                        Function(f)
                            If TypeOf f Is frmWorkOrderConfirm Then
                                Dim pad As Control = Member(f, "pictureBox1")
                                Dim move As MethodInfo = GetType(Control).GetMethod("OnMouseMove", BindingFlags.NonPublic Or BindingFlags.Instance)
                                ' A left-button press at (10,10) and a move to (90,60) draw one
                                ' stroke on the pad through its protected mouse handlers.
                                GetType(Control).GetMethod("OnMouseDown", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(pad, {New MouseEventArgs(MouseButtons.Left, 1, 10, 10, 0)})
                                move.Invoke(pad, {New MouseEventArgs(MouseButtons.Left, 0, 90, 60, 0)})
                                Click(f, "cmdOK_Click")
                            ElseIf TypeOf f Is frmDynamicInput Then
                                Member(f, "txtEntry").Text = "Dr. Lee"
                                Click(f, "btnOk_Click")
                            Else
                                Return False
                            End If
                            Return True
                        End Function)
            WithDialogs(Sub() Click(wo, "btnVerifyWO_Click"),
                        Function(f)
                            If TypeOf f IsNot frmWorkOrderVerify Then Return False
                            ' The verify dialog reports success in its own label, so the label is
                            ' checked before the test closes the dialog.
                            Click(f, "btnSubmit_Click")
                            Assert.Equal("The work order has been marked as verified.", Member(f, "lblMessage").Text)
                            f.Close()
                            Return True
                        End Function)
            Dim w As XElement = Rows("WorkOrders").Single(Function(r) r.Element("WorkOrderName").Value = "WO-5002")
            Assert.Equal("3.5", w.Element("Hours").Value)
            Assert.Equal("Rack 2 done.", w.Element("InProcessNotes").Value)
            Assert.Equal("Dr. Lee", w.Element("SignatureName").Value)
            ' Only the opening characters of the stored signature are compared, not the whole
            ' value.
            Assert.Equal("Qk", w.Element("Signature").Value.Substring(0, 2))
            Assert.Equal("pat.picker@warehouse.example", w.Element("VerifiedBy").Value)
        Finally
            CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrder_AddsItsFinishedGoodToStockUpToTheQuantityNeeded()
        Dim forms As List(Of Form) = OpenWorkOrder("WO-5001")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            ' Finished-good stock before the build, by the bin and part IDs it is stored under.
            Dim kits As Decimal = StockOf("143", "51")
            Dim seen As List(Of String) = WithDialogs(Sub() Click(wo, "btnBuildGood_Click"),
                                                      Function(f)
                                                          If TypeOf f Is frmInventory Then
                                                              Assert.Equal("KIT-FA", Member(f, "cmbPartNumber").Text)
                                                              ' BeginInvoke queues the entries to run once the
                                                              ' answer has returned and the inventory form's modal
                                                              ' loop is pumping. The saves then run on the form's
                                                              ' own thread while it is shown.
                                                              f.BeginInvoke(New Action(Sub()
                                                                                           Member(f, "txtWHLoc").Text = "K-02-01"
                                                                                           ' A first save of 3 exceeds what the work order
                                                                                           ' still needs and is refused. The second save, of 2,
                                                                                           ' goes through and opens the reason dialog.
                                                                                           Member(f, "txtSerialNumber").Text = "3"
                                                                                           Click(f, "btnSave_Click")
                                                                                           Member(f, "txtSerialNumber").Text = "2"
                                                                                           Click(f, "btnSave_Click")
                                                                                       End Sub))
                                                          ElseIf TypeOf f Is frmReasonCode Then
                                                              Member(f, "txtReasonNotes").Text = "Built for WO-5001"
                                                              Click(f, "btnSave_Click")
                                                          Else
                                                              Return False
                                                          End If
                                                          Return True
                                                      End Function)
            ' The order proves the refusal came from the first save and the reason came only after
            ' the accepted one.
            Assert.Equal({"frmInventory", "This work order only needs 2 more!", "frmReasonCode"}, seen)
            Assert.Equal(kits + 2, StockOf("143", "51"))
            Assert.Equal("2", Value("WorkOrders", "WorkOrderName", "WO-5001", "FinishedGoodsQtyCreated"))
            ' Once the created count reaches the needed quantity, the build button is hidden.
            Assert.False(Member(wo, "btnBuildGood").Visible)
        Finally
            CloseAll(forms)
        End Try
    End Sub

    <Fact>
    Public Sub WorkOrderSearch_FindsAClientsOpenWorkOrdersAndRefusesAnUnknownClient()
        Dim menu As frmMenu = Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Try
            Dim found As New List(Of String)
            Dim wo As Form = Nothing
            Dim shown As List(Of String) = WithDialogs(Sub() wo = Choose(inventory, "Work Orders"),
                        Function(f)
                            If TypeOf f IsNot frmWorkOrderSearch Then Return False
                            Dim client As Control = Member(f, "glkClient")
                            ' The lookups are queued the same way so they run inside the search
                            ' dialog's modal loop. The dialog closes itself at the end, once the
                            ' grid has been read.
                            f.BeginInvoke(New Action(Sub()
                                                         client.Text = "Nobody"
                                                         Click(f, "btnLookupByClient_Click")
                                                         client.Text = "Borealis Labs"
                                                         Click(f, "btnLookupByClient_Click")
                                                         ' The grid's DataSource is a DataTable. Each row's
                                                         ' WorkOrderName is gathered so the test can check it
                                                         ' after the dialog closes.
                                                         Dim t As DataTable = CType(Member(f, "dgWorkOrders"), DataGrid).DataSource
                                                         found.AddRange(t.Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("WorkOrderName"))))
                                                         f.Close()
                                                     End Sub))
                            Return True
                        End Function)
            ' The unknown client gives one message, and no other dialog appears.
            Assert.Equal({"frmWorkOrderSearch", "Client 'Nobody' does not exist."}, shown)
            ' Only WO-5002 is listed for this client, so WO-5001, which belongs to another client,
            ' is not returned.
            Assert.Equal({"WO-5002"}, found)
            wo.Close()
        Finally
            inventory.Close()
            menu.Close()
        End Try
    End Sub

    ''' <summary>Adds a line through the add button (shown by the setting APP_ALLOW_ADD_WOLINE).</summary>
    Private Shared Function AddLine(ByVal wo As frmWorkOrder, ByVal part As String, ByVal qty As String) As List(Of String)
        ' The add-quantity dialog gets the part name and quantity. The dialogs returned include
        ' any message raised for an unknown part.
        Return WithDialogs(Sub() Click(wo, "btnAddDetail_Click"),
                           Function(f)
                               If TypeOf f IsNot frmAddQty Then Return False
                               Member(f, "txtPartName").Text = part
                               Member(f, "txtLineQty").Text = qty
                               Click(f, "btnOk_Click")
                               Return True
                           End Function)
    End Function

    <Fact>
    Public Sub WorkOrder_AddsALineOnlyForAKnownPart()
        Dim forms As List(Of Form) = OpenWorkOrder("WO-5002")
        Dim wo As frmWorkOrder = CType(forms(0), frmWorkOrder)
        Try
            Member(wo, "TabControl1").SelectedIndex = 2
            ' The add button must be visible, or the lines below could not be added.
            Assert.True(Member(wo, "btnAddDetail").Visible)
            Assert.Equal({"frmAddQty", "Part 'NOPE-1' does not exist."}, AddLine(wo, "NOPE-1", "3"))
            Assert.Equal({"frmAddQty"}, AddLine(wo, "GZE-10", "5"))
            Dim c As ComboBox = Member(wo, "cmbPartNumber")
            ' After the adds, the combo holds the existing TAPE-20 and then GZE-10. The unknown
            ' part was never added.
            Assert.Equal({"TAPE-20", "GZE-10"}, Enumerable.Range(0, c.Items.Count).Select(Function(i) c.GetItemText(c.Items(i))).ToArray())
            ' Work order 2 has two lines: the one it had and the one just added.
            Assert.Equal(2, Rows("WorkOrderLines").Count(Function(l) l.Element("WorkOrderID").Value = "2"))
        Finally
            CloseAll(forms)
        End Try
    End Sub

End Class
