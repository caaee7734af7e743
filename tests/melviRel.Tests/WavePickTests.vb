Option Strict Off
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Wave Pick (Shipping / Receiving > Wave Pick) against the server stand-in: frmWavePick2 guided bin by bin, with
''' its queue selection, totes, zones and wave attributes, and the order list of USE_LEGACY_WAVE_PICK_FORM
''' (frmWavePickOrders, frmWavePickProducts, the task list). Each test picks waves and orders of its own.
''' </summary>
<Collection("WarehouseServer")>
Public Class WavePickTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Private ReadOnly Server As WarehouseServerFixture

    ''' <summary>
    ''' xUnit builds a new instance of the class for every test and passes in the same fixture each
    ''' time. Tests therefore cannot assume the seed data is untouched.
    ''' </summary>
    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
    End Sub

    ''' <summary>Logs picker1 in behind the licence check, with these settings added to the server's.</summary>
    Private Shared Sub Login(ByVal extraSettings As String, Optional ByVal user As String = "picker1", Optional ByVal password As String = "pick1")
        ' Screens.Login fills dsACTIVE_USER. The next line reads the server's settings from it, so
        ' the order of these two lines matters.
        Screens.Login(user, password)
        ' The server's settings string is the first cell of the first row of the user's Settings
        ' table. The extra settings are appended after a ";". For example, "WavePickGuided=True"
        ' becomes one more entry. With an empty extraSettings, the string just ends in ";".
        Settings = New DeviceSettings(dsACTIVE_USER.Tables("Settings").Rows(0)(0) & ";" & extraSettings, Nothing)
    End Sub

    ''' <summary>Shipping / Receiving > Wave Pick, as the sub menu opens it; gives the screen it opened.</summary>
    Private Shared Function OpenWavePick(ByVal subMenu As frmSubMenu1) As Form
        ' Choose only sets the list's SelectedIndex. The sub menu's own selection handling opens
        ' the screen and keeps it in its field frm, which Choose returns.
        subMenu.Show()
        Return Choose(subMenu, "Wave Pick")
    End Function

    ''' <summary>Runs code that opens modal dialogs: each message box is answered by answer(text) (None: closed), each
    ''' other new dialog is handed to fill, which confirms it (True), leaves it to be closed (False) or is asked again
    ''' later (Nothing). Gives the texts seen. A dialog opened inside fill needs its own Answering.</summary>
    Private Shared Function Answering(ByVal action As Action, Optional ByVal answer As Func(Of String, DialogResult) = Nothing, Optional ByVal fill As Func(Of Form, Boolean?) = Nothing) As List(Of String)
        ' Collects the dialogs' texts in the order each was first handled, not the order they
        ' opened.
        Dim seen As New List(Of String)
        ' Forms already open when the call starts count as handled, so only dialogs opened during
        ' the action are answered or closed. This is what lets a fill call Answering again while
        ' its own dialog is open: the inner call leaves the outer dialog alone.
        Dim handled As New HashSet(Of Form)(Application.OpenForms.Cast(Of Form)())
        EachModal(action, Sub(f)
                              ' The timer ticks every 100 ms, so the same dialog, or one just
                              ' closed, can be seen on several ticks. This check makes each dialog
                              ' handled once.
                              If f.IsDisposed OrElse handled.Contains(f) Then Return
                              ' Message boxes are told apart from other dialogs by their private
                              ' msgbox_text field, the same test Dialogs.MessageText uses.
                              Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                              If msg IsNot Nothing Then
                                  handled.Add(f)
                                  seen.Add(CStr(msg.GetValue(f)))
                                  ' With no answer function, DialogResult.None is chosen, which
                                  ' closes the box.
                                  Dim r As DialogResult = If(answer Is Nothing, DialogResult.None, answer(CStr(msg.GetValue(f))))
                                  ' Setting DialogResult on a modal form ends its ShowDialog with
                                  ' that result. The code that opened the box then sees, for
                                  ' example, Yes or No.
                                  If r = DialogResult.None Then f.Close() Else f.DialogResult = r
                              Else
                                  ' Without a fill, every other dialog counts as refused (False)
                                  ' and is closed at once.
                                  Dim done As Boolean? = If(fill Is Nothing, False, fill(f))
                                  ' Nothing leaves the dialog unmarked, so the next tick offers it
                                  ' to fill again. This is used when a dialog has not loaded yet,
                                  ' such as a products screen whose lblMessage is still empty.
                                  If Not done.HasValue Then Return
                                  handled.Add(f)
                                  ' For dialogs that are not message boxes, the result gets the
                                  ' window title, not the contents. "Lot Qty", "Bin To" and "Tote
                                  ' Label Optional" are such titles.
                                  seen.Add(f.Text)
                                  ' True means fill has already pressed OK and the dialog closes
                                  ' itself, so it is not closed here.
                                  If Not done.Value Then f.Close()
                              End If
                          End Sub)
        Return seen
    End Function

    ''' <summary>A dialog filler that chooses or types a value in a frmDynamicInput (Nothing: keeps its own) and presses OK.</summary>
    Private Shared Function Entering(ByVal value As String) As Func(Of Form, Boolean?)
        Return Function(d)
                   Dim input As frmDynamicInput = TryCast(d, frmDynamicInput)
                   ' Any other dialog is refused, so Answering closes it.
                   If input Is Nothing Then Return False
                   ' Nothing keeps whatever the dialog already shows, such as its preselected
                   ' choice, and only presses OK.
                   If value Is Nothing Then
                   ElseIf input.cmbEntry.Visible Then
                       input.cmbEntry.Text = value
                   Else
                       input.txtEntry.Text = value
                   End If
                   ' This runs inside the outer Answering's timer tick. A message opened by OK
                   ' therefore needs this inner Answering's timer to close it. Its text is
                   ' dropped, so it never shows up in the outer result.
                   Answering(Sub() input.btnOk_Click(Nothing, Nothing)) ' a message of the OK (a print that failed) is closed
                   ' True tells the outer Answering that OK was pressed and the dialog must not be
                   ' closed.
                   Return True
               End Function
    End Function

    ''' <summary>
    ''' An answer for Answering that says Yes to every message box, whatever its text.
    ''' </summary>
    Private Shared Function Yes(ByVal text As String) As DialogResult
        Return DialogResult.Yes
    End Function

    ''' <summary>Types into a field of the screen and presses Enter; gives the messages shown.</summary>
    Private Shared Function Scan(ByVal f As Form, ByVal field As String, ByVal text As String, Optional ByVal fill As Func(Of Form, Boolean?) = Nothing) As String
        ' The field name also gives the handler's name. For example, "txtWavePick_Bin" is sent to
        ' "txtWavePick_Bin_KeyPress".
        Find(f, field).Text = text
        ' The texts of all dialogs the Enter opened are joined with " | ". So "" means none
        ' appeared, and "Lot Qty | Wave WAVE-01 is complete." means the lot-quantity dialog came
        ' first and then a message.
        Return String.Join(" | ", Answering(Sub() PressEnter(f, field & "_KeyPress"), Nothing, fill))
    End Function

    Private Shared Function Guide(ByVal f As Form) As String
        ' The assertions compare the two instruction labels as one sentence, joined by a single
        ' space.
        Return Find(f, "lblWavePickGuided_Instruction1").Text & " " & Find(f, "lblWavePickGuided_Instruction2").Text
    End Function

    ''' <summary>A value of the first row of a stand-in table whose columns have the values given (name, value, ...).</summary>
    Private Function Value(ByVal table As String, ByVal column As String, ByVal ParamArray pairs() As String) As String
        ' The pairs are read two at a time, so ("WarehouseLocationID", "51", "PartID", "11") needs
        ' both elements to match. With an odd count, integer division drops the last name. VB
        ' string comparison treats Nothing as empty, so a Nothing value matches a row where that
        ' element is missing or empty.
        Dim r As XElement = Server.Table(table).Elements(table).FirstOrDefault(Function(e) Enumerable.Range(0, pairs.Length \ 2).All(Function(i) CStr(e.Element(pairs(2 * i))) = pairs(2 * i + 1)))
        ' Returns Nothing when no row matches or the row lacks the column. The Assert.Null checks
        ' rely on this.
        Return If(r Is Nothing OrElse r.Element(column) Is Nothing, Nothing, r.Element(column).Value)
    End Function

    Private Function Stock(ByVal bin As String, ByVal part As String, Optional ByVal lot As String = Nothing) As Decimal
        ' A bin with no matching stock row reads as 0, so an emptied bin can be checked with
        ' Assert.Equal(0D, ...). A Nothing lot matches rows without a LotID.
        Return CDec(If(Value("Stock", "QTY", "WarehouseLocationID", bin, "PartID", part, "LotID", lot), "0"))
    End Function

    <Fact>
    Public Sub WavePick_GuidedPicksAWaveBinByBinAndMovesTheCartToStaging()
        ' WavePickGuided=True makes Wave Pick open the guided frmWavePick2, which the casts below
        ' depend on.
        Login("WavePickGuided=True")
        ' Stock is read at the start so the checks compare against these values, not against the
        ' seed, in case other tests have already moved stock in the same bins.
        Dim bolt1 As Decimal = Stock("51", "11"), bolt2 As Decimal = Stock("52", "11"), gel As Decimal = Stock("52", "12", "11")
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePick2 = Nothing
            ' No dialog appears here because picker1 has no unfinished wave yet. The second
            ' session below relies on this one leaving one.
            Assert.Empty(Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePick2)))
            Assert.Equal("Wave ""WAVE-99"" not found.", Scan(f, "txtLoadWave_WaveNumber", "WAVE-99"))
            ' An empty result means no message was shown: the wave loaded and the screen moved on
            ' to choosing a cart.
            Assert.Equal("", Scan(f, "txtLoadWave_WaveNumber", "WAVE-01"))
            Assert.Equal("Pick cart does not exist or is not available.", Scan(f, "txtSelectPickCart_PickCart", "PC-9"))
            Scan(f, "txtSelectPickCart_PickCart", "PC-01")
            Assert.Equal("Go to and scan the following bin: W-01-01", Guide(f))
            Assert.Equal("Invalid bin!", Scan(f, "txtWavePick_Bin", "W-09-09"))
            Scan(f, "txtWavePick_Bin", "W-01-01")
            Assert.Equal("Scan part (total qty req 30): BOLT-M6", Guide(f))
            Scan(f, "txtWavePick_Part", "BOLT-M6")
            ' The bin asks for 30, so 31 is refused. 30 is then accepted, and the bin's stock
            ' drops by exactly 30.
            Assert.Equal("Invalid Qty!", Scan(f, "txtWavePick_Qty", "31"))
            Scan(f, "txtWavePick_Qty", "30")
            Assert.Equal("Items picked", Find(f, "lblWavePick_Error").Text)
            Assert.Equal(bolt1 - 30, Stock("51", "11"))
            Assert.Equal("12", Value("OrderLines", "QTYShipped", "DocumentDetailID", "20011"))

            ' Leaving without marking it complete keeps the wave the picker's current one.
            Assert.Contains("Would you like to mark what you are currently picking as complete?", Answering(Sub() f.FormEscape(), Function(m) DialogResult.No))
            ' Answering No leaves the wave unfinished, and the screen asks whether to load
            ' another.
            Assert.Equal("Load another wave?", Find(f, "lblDonePicking_NextQuestion").Text)
            Answering(Sub() Click(f, "btnDonePicking_NextNo_Click"))
            ' Declining another wave closes the screen.
            Assert.True(f.IsDisposed)
        End Using

        ' A fresh sub menu reopens Wave Pick. Both prompts below come from the wave picker1 left
        ' unfinished above, and Yes resumes it on the same cart.
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePick2 = Nothing
            Assert.Equal(New String() {"The wave with name ""WAVE-01"" was not finished. Would you like to continue it?",
                                       "You have already started picking this wave. Would you like to continue to use the pick cart ""PC-01""?"},
                         Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePick2), AddressOf Yes).ToArray())
            ' Another bin first: Change bin lists the wave's bins.
            Assert.Equal("Choose a different bin", Answering(Sub() Click(f, "btnWavePickGuided_BinButtons_Choose_Click"), Nothing,
                Function(d)
                    ' Row 2 of the lookup list is bin W-02-01, as the guide shows right after.
                    CType(Find(d, "dgLookup"), DataGrid).CurrentRowIndex = 2
                    Click(d, "btnOpen_Click")
                    Return True
                End Function).Single())
            Assert.Equal("Go to and scan the following bin: W-02-01", Guide(f))
            Scan(f, "txtWavePick_Bin", "W-02-01")
            Scan(f, "txtWavePick_Part", "SCAN-7")
            ' SCAN-7 is serial-numbered, so the quantity field takes a serial number instead of a
            ' count.
            Assert.Equal("Scan 1 SN of part: SCAN-7", Guide(f))
            Scan(f, "txtWavePick_Qty", "SC0002")
            Assert.Equal("Go to and scan the following bin: W-01-01", Guide(f))
            Scan(f, "txtWavePick_Bin", "W-01-01")
            Scan(f, "txtWavePick_Part", "WIPE-50")
            Scan(f, "txtWavePick_Qty", "6")
            Assert.Equal("Go to and scan the following bin: W-01-02", Guide(f))
            Scan(f, "txtWavePick_Bin", "W-01-02")
            Scan(f, "txtWavePick_Part", "BOLT-M6")
            ' With the BOX6 unit chosen, a quantity of 1 takes 6 pieces. Bin 52 therefore drops by
            ' 6, not 1.
            CType(Find(f, "cbWavePick_UoM"), ComboBox).Text = "BOX6"
            Scan(f, "txtWavePick_Qty", "1")
            Assert.Equal(bolt2 - 6, Stock("52", "11"))
            Scan(f, "txtWavePick_Part", "GEL-500")
            ' GEL-500 is lot-tracked. Any lot may be scanned, and the "Lot Qty" dialog then asks
            ' for the quantity.
            Assert.Equal("Scan any lot number (qty req 4): GEL-500", Guide(f))
            ' A lot that another picker has just taken out of the bin is refused by the server, and not shown as picked.
            WS.Warehouse().MoveLot2("GEL-500", "W-01-02", "W-01-01", "G-2501", 10, Nothing)
            ' The lot was just moved out of W-01-02 through the service, as another picker would.
            ' The filled quantity 4 is refused by the server, and the message follows the dialog.
            Assert.Equal("Lot Qty | Lot G-2501 is not in bin W-01-02.", Scan(f, "txtWavePick_Qty", "G-2501", Entering("4")))
            Assert.StartsWith("Error picking lot: Lot G-2501 is not in bin W-01-02.", Find(f, "lblWavePick_Error").Text)
            ' Moving the lot back lets the same scan succeed. The last pick also completes the
            ' wave.
            WS.Warehouse().MoveLot2("GEL-500", "W-01-01", "W-01-02", "G-2501", 10, Nothing)
            Assert.Equal("Lot Qty | Wave WAVE-01 is complete.", Scan(f, "txtWavePick_Qty", "G-2501", Entering("4")))
            Assert.Equal(gel - 4, Stock("52", "12", "11"))
            Assert.Equal("This wave is completed. Would you like to pick another wave?", Find(f, "lblDonePicking_NextQuestion").Text)
            ' Moving the totes asks for a destination in a dialog titled "Bin To", filled with
            ' STAGE-01.
            Assert.Equal("Bin To", Answering(Sub() Click(f, "btnDonePicking_MoveTotes_Click"), Nothing, Entering("STAGE-01")).Single())
            Assert.Equal("Totes moved", Find(f, "lblDonePicking_PickCartTotesMessage").Text)
            Answering(Sub() Click(f, "btnDonePicking_NextNo_Click"))
            Assert.True(f.IsDisposed)
        End Using
        ' After the session, every line of the wave is fully shipped. Each line's pick is recorded
        ' at location 62, where the totes were moved.
        Assert.Equal("Completed", Value("Tasks", "Status", "TaskName", "WAVE-01"))
        ' The picked serial SC0002 no longer has a bin.
        Assert.Null(Value("Assets", "WarehouseLocationID", "SerialNumber", "SC0002"))
        For Each line In {"20011", "20012", "20021", "20022", "20023"}
            Assert.Equal(Value("OrderLines", "QTY", "DocumentDetailID", line), Value("OrderLines", "QTYShipped", "DocumentDetailID", line))
            Assert.Equal("62", Value("OrderPicks", "AtWarehouseLocationID", "DocumentDetailID", line))
        Next
        ' No picker is left with a current wave once WAVE-01 is completed.
        Assert.Empty(Server.Table("WaveCurrent").Elements("WaveCurrent"))
    End Sub

    <Fact>
    Public Sub WavePick_LegacyOrderListMovesStockIntoThePickBinAndThenToStaging()
        ' USE_LEGACY_WAVE_PICK_FORM makes Wave Pick open frmWavePickOrders instead of the guided
        ' screen.
        Login("USE_LEGACY_WAVE_PICK_FORM=true")
        ' SystemConstants.PrinterIP is shared by all tests, so its value is kept here and put back
        ' at the end.
        Dim clip As Decimal = Stock("54", "16"), sal As Decimal = Stock("54", "17", "13"), printerIP As String = SystemConstants.PrinterIP
        SystemConstants.PrinterIP = "127.0.0.1:" & Server.PrinterPort
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePickOrders = Nothing
            Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePickOrders))
            ' Scanning an order opens a tote-label dialog. For SO-2006 it is titled optional, for
            ' SO-2007 required. Both are filled with a tote name.
            Assert.Equal("Tote Label Optional", Scan(f, "txtORD", "SO-2006", Entering("TOTE-06")))
            ' "^FD…^FS" is the ZPL field holding the label's text. Printed polls for up to about 3
            ' seconds until one such label has arrived.
            Assert.Single(Server.Printed("^FDPick Order 2006^FS", 1)) ' Print SO is checked: the order's pick label
            Scan(f, "txtORD", "SO-9999")
            Assert.Equal("Bad Sales Order", Find(f, "lblMessage").Text)
            Assert.Equal("Tote Label Required", Scan(f, "txtORD", "SO-2007", Entering("TOTE-07")))
            ' A pick bin must be chosen before Next is enabled.
            CType(Find(f, "cmbWHSLocation"), ComboBox).Text = "PICK-01"
            Assert.True(Find(f, "btnNext").Enabled)

            Dim picked As New List(Of String)
            Dim shown = Answering(Sub() Click(f, "btnNext_Click"), Nothing,
                Function(d)
                    Dim p As frmWavePickProducts = TryCast(d, frmWavePickProducts)
                    ' Dialogs other than the products screen, such as "Select BinType", are
                    ' confirmed with their own preselected value.
                    If p Is Nothing Then Return Entering(Nothing)(d)
                    ' An empty lblMessage means the products screen has not shown its first pick
                    ' yet, so Nothing makes Answering offer it again on a later tick.
                    If Find(p, "lblMessage").Text = "" Then Return Nothing
                    picked.Add(Find(p, "txtBin").Text & " " & Find(p, "txtPN").Text & " " & Find(p, "lblToteID").Text)
                    ' Only 5 CLIP-5 are needed for TOTE-06, so 9 is refused and 5 is then
                    ' accepted.
                    picked.Add(Scan(p, "txtQtySN", "9"))
                    picked.Add(Scan(p, "txtQtySN", "5") & Find(p, "lblMessage").Text)
                    Dim grid As DataGrid = CType(Find(p, "dgPickList"), DataGrid)
                    ' Selects the SAL-1L row by its index in the grid's DataTable. This assumes
                    ' the grid lists the table's rows unsorted.
                    grid.CurrentRowIndex = CType(grid.DataSource, DataTable).Rows.IndexOf(CType(grid.DataSource, DataTable).Select("PartName = 'SAL-1L'")(0))
                    ' Scanning lot S-2601 opens a quantity dialog filled with 2. The lot is moved
                    ' from W-02-02 into the pick bin PICK-01.
                    picked.Add(Find(p, "lblQtySN").Text & " " & Scan(p, "txtQtySN", "S-2601", Entering("2")) & " " & Find(p, "lblMessage").Text)
                    ' Closing the products screen asks about staging. Only that message is
                    ' answered Yes and any other is closed. The "Unload Wave Pick Bin" dialog that
                    ' follows is filled with STAGE-01.
                    picked.AddRange(Answering(Sub() p.Close(), Function(m) If(m.Contains("staging"), DialogResult.Yes, DialogResult.None), Entering("STAGE-01")))
                    Return True
                End Function)
            ' The outer call sees only the two dialogs it handled itself. The nested Answering
            ' calls report through picked.
            Assert.Equal(New String() {"Select BinType", "Wave Pick"}, shown.ToArray())
            Assert.Equal(New String() {"W-02-02 CLIP-5 TOTE-06", "You have picked too many. Only needed 5 for tote TOTE-06. Please Try Again.", "Pick Successful.",
                                       "Lot: Quantity Moved 2 of SAL-1L lot S-2601 from W-02-02 to PICK-01.",
                                       "Wave pick session is closing." & vbCrLf & "Would you like to move the picked items to a staging area?", "Unload Wave Pick Bin"}, picked.ToArray())
            f.Close()
        End Using
        Assert.Equal(clip - 5, Stock("54", "16"))
        Assert.Equal(sal - 2, Stock("54", "17", "13"))
        ' Nothing of part 16 is left at location 60 after the unload to staging.
        Assert.Equal(0D, Stock("60", "16"))
        ' ">=" rather than "=" because other tests may also leave SAL-1L at location 62.
        Assert.True(Stock("62", "17", "13") >= 2D)
        Assert.Equal("5", Value("OrderLines", "QTYWavePicked", "DocumentDetailID", "20061"))
        Assert.Equal("STAGE-01", Value("OrderLines", "PickBin", "DocumentDetailID", "20071"))
        ' Restores the printer address saved at the start.
        SystemConstants.PrinterIP = printerIP
    End Sub

    <Fact>
    Public Sub WavePick_LegacyTaskChosenFromTheTaskListIsPicked()
        ' This test opts out of bin-type filtering and mass move.
        Login("USE_LEGACY_WAVE_PICK_FORM=true;ENABLE_WAVE_PICK_BIN_TYPE_FILTERING=false;ENABLE_WAVE_PICK_MASS_MOVE=false")
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePickOrders = Nothing
            Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePickOrders))
            Dim tasks As New List(Of String)
            Answering(Sub() Click(f, "picTaskLookup_Click"), Nothing,
                      Function(d)
                          Dim grid As DataGrid = CType(Find(d, "dgTaskList"), DataGrid)
                          ' The first column of each task row holds the task's name.
                          tasks.AddRange(CType(grid.DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r(0))))
                          ' The row index is taken from the list just read, which assumes the grid
                          ' shows the rows in the table's order.
                          grid.CurrentCell = New DataGridCell(tasks.IndexOf("WAVE-04"), 0)
                          Click(d, "openButton_Click")
                          Return True
                      End Function)
            Assert.Contains("WAVE-04", tasks)
            Assert.DoesNotContain("WAVE-01", tasks)     ' a wave nobody is given
            Assert.Equal("WAVE-04", Find(f, "taskNameLbl").Text)
            CType(Find(f, "cmbWHSLocation"), ComboBox).Text = "PICK-01"
            Dim picked As String = Nothing
            Answering(Sub() Click(f, "btnNext_Click"), Nothing,
                      Function(d)
                          ' Waits until the products screen shows its message before picking.
                          If Find(d, "lblMessage").Text = "" Then Return Nothing
                          ' A quantity of 2 finishes the task, so the result is the part name
                          ' followed by "Wave Pick Complete!".
                          picked = Find(d, "txtPN").Text & " " & Scan(d, "txtQtySN", "2")
                          d.Close()
                          Return True
                      End Function)
            Assert.Equal("CLIP-5 Wave Pick Complete!", picked)
            f.Close()
        End Using
        ' The task's line records the quantity picked and the pick bin chosen on the orders
        ' screen.
        Assert.Equal("2", Value("OrderLines", "QTYWavePicked", "DocumentDetailID", "20081"))
        Assert.Equal("PICK-01", Value("OrderLines", "PickBin", "DocumentDetailID", "20081"))
    End Sub

    <Fact>
    Public Sub WavePick_LegacyOrderListRemovesTheOrderSelectedInTheSortedList()
        ' Totes are turned off, so scanning an order opens no tote dialog.
        Login("USE_LEGACY_WAVE_PICK_FORM=true;ENABLE_WAVE_PICK_TOTES=false")
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePickOrders = Nothing
            Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePickOrders))
            Scan(f, "txtORD", "SO-2006")
            Scan(f, "txtORD", "SO-2007")
            Dim grid As DataGrid = CType(Find(f, "dgSalesDetail"), DataGrid)
            Dim orders As DataTable = CType(grid.DataSource, DataTable)
            ' After this descending sort, SO-2007 is row 0 of the view, while it is still row 1 of
            ' orders.Rows.
            orders.DefaultView.Sort = "DocNumber DESC"    ' as a click on the column header sorts it
            ' Clears any selection on row 1, so only the row selected next is marked.
            grid.UnSelect(1)
            grid.Select(0)                                 ' SO-2007, first in the sorted list
            Answering(Sub() Click(f, "pbRemoveOrder_Click"), AddressOf Yes)
            ' Only SO-2006 remains. This shows the removal used the sorted view's row: taking the
            ' table's row 0 would have removed SO-2006 instead.
            Assert.Equal(New String() {"SO-2006"}, orders.Rows.Cast(Of DataRow).Select(Function(r) CStr(r("DocNumber"))).ToArray())
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub WavePick_QueueSelectionGivesTheQueuesWaveAndTotesSplitItsOrders()
        ' EnforceQueueAssignment makes Wave Pick first ask for a queue in a frmDynamicInput, not
        ' open the wave screen.
        Login("EnforceQueueAssignment=true")
        Using subMenu As New frmSubMenu1()
            Dim q As frmDynamicInput = Nothing
            Answering(Sub() q = CType(OpenWavePick(subMenu), frmDynamicInput))
            q.cmbEntry.Text = "South"
            ' The South queue has no waves. After the message, frmWavePick2 stays open without a
            ' wave and offers to change the queue.
            Assert.Equal("No valid waves left in queue.", Answering(Sub() q.btnOk_Click(Nothing, Nothing)).Single())
            Dim f As frmWavePick2 = Application.OpenForms.OfType(Of frmWavePick2)().Single()
            Assert.Equal("Change Queue", Find(f, "btnLoadWave_Find").Text)
            Answering(Sub() Click(f, "btnLoadWave_Find_Click"), Nothing, Entering("North"))
            ' QueueName is shared, not per screen, so it is checked here and again after the
            ' screen closes.
            Assert.Equal("North", frmWavePick2.QueueName)
            ' Next loads the queue's next wave, WAVE-03, into the wave field.
            Answering(Sub() Click(f, "btnLoadWave_Next_Click"))
            Assert.Equal("WAVE-03", Find(f, "txtLoadWave_WaveNumber").Text)

            Scan(f, "txtSelectPickCart_PickCart", "PC-02")
            Assert.Equal("No totes found. Please add one or more totes.", Find(f, "lblSelectPickCart_TotesCountQuestion").Text)
            Scan(f, "txtSelectPickCart_Tote", "TOTE-01")
            ' The same tote scanned twice is refused, because it is already on this cart.
            Assert.Equal("Tote TOTE-01 is already on a pick cart.", Scan(f, "txtSelectPickCart_Tote", "TOTE-01"))
            Scan(f, "txtSelectPickCart_Tote", "TOTE-02")
            Answering(Sub() Click(f, "btnSelectPickCart_Done_Click"))
            Assert.Equal("The pick cart currently has 2 totes on it. Is this correct?", Find(f, "lblSelectPickCart_TotesCountQuestion").Text)
            Answering(Sub() Click(f, "btnSelectPickCart_TotesCountQuestionYes_Click"))
            Scan(f, "txtWavePick_Bin", "W-02-01")
            Scan(f, "txtWavePick_Part", "MASK-10")
            Assert.Equal("TOTE-01", Find(f, "lblWavePick_ToteValue").Text)
            Scan(f, "txtWavePick_Qty", "2")
            ' TOTE-01's order took the 2 MASK-10. The other 3 belong to the order on TOTE-02, so
            ' the wave's orders are split tote by tote.
            Assert.Equal("Enter quantity (qty req 3) of part: MASK-10", Guide(f))
            Assert.Equal("TOTE-02", Find(f, "lblWavePickGuided_Instruction5").Text)
            Assert.Equal("Wave WAVE-03 is complete.", Scan(f, "txtWavePick_Qty", "3"))
            Answering(Sub() Click(f, "btnDonePicking_ClearPickCart_Click"))
            Answering(Sub() Click(f, "btnDonePicking_NextNo_Click"))
            ' In a queue, declining another wave returns to wave loading, and only escape then
            ' closes the screen.
            Assert.False(f.IsDisposed)      ' in a queue the screen goes back to loading waves
            Answering(Sub() f.FormEscape())
            Assert.True(f.IsDisposed)
        End Using
        ' Closing the screen clears the queue name.
        Assert.Equal("", frmWavePick2.QueueName)
        Assert.Equal("TOTE-01", Value("OrderPicks", "ToteBinName", "DocumentDetailID", "20041"))
        Assert.Equal("TOTE-02", Value("OrderPicks", "ToteBinName", "DocumentDetailID", "20051"))
        Assert.Equal("56", Value("OrderPicks", "AtWarehouseLocationID", "DocumentDetailID", "20051"))
        ' After leaving, picker1 is no longer marked current in any queue.
        Assert.DoesNotContain(Server.Table("QueueUsers").Elements("QueueUsers"), Function(e) e.Element("IsCurrent").Value = "true")
    End Sub

    <Fact>
    Public Sub WavePick_ZoneTakenByAnotherPickerMeanwhileIsRefused()
        ' Signs in as clerk1 first and keeps that support client, so the clerk can later act
        ' alongside picker1.
        Login("", "clerk1", "clerk1")
        Dim clerk As WELMETEC_Support.support = WS.Support()
        Login("")
        ' The wave's GUID is needed for the clerk's direct call below.
        Dim wave As Guid = CType(WS.Support().WavePick_GetByName("WAVE-02").ds.Tables(0).Rows(0)("GUID"), Guid)
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePick2 = Nothing
            Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePick2))
            Scan(f, "txtLoadWave_WaveNumber", "WAVE-02")
            Scan(f, "txtSelectPickCart_PickCart", "PC-01")
            Dim zones As ComboBox = CType(Find(f, "cbZones_Zone"), ComboBox)
            Assert.Equal(New String() {"Zone W1", "Zone W2"}, zones.Items.Cast(Of Object).Select(Function(z) zones.GetItemText(z)).ToArray())

            ' While picker1 is still choosing zones, the clerk takes zone 2 of WAVE-02 through the
            ' service.
            clerk.WavePick_Retrieve_ExcludeTable2(wave, "2", -1, False, True)
            zones.Text = "Zone W2"
            Click(f, "cbZones_AddZone_Click")
            ' The check happens at Done, not when a zone is added. The taken zone is then dropped
            ' from the list.
            Assert.Equal("The following zone(s) were already chosen by another user: Zone W2. Please re-select your zones.", Answering(Sub() Click(f, "btnZones_DoneSelecting_Click")).Single())
            Assert.Equal(New String() {"Zone W1"}, zones.Items.Cast(Of Object).Select(Function(z) zones.GetItemText(z)).ToArray())
            zones.Text = "Zone W1"
            Click(f, "cbZones_AddZone_Click")
            Answering(Sub() Click(f, "btnZones_DoneSelecting_Click"))
            Assert.Equal("Go to and scan the following bin: W-01-01", Guide(f))
            ' Only zone W1's ID is saved as picker1's zones for the wave.
            Assert.Equal("1", Value("WaveCurrent", "BinZoneIDs", "UserName", "picker1"))

            ' Answering Yes to the message leaves the rest of the wave, zone W2, still to pick.
            Answering(Sub() f.FormEscape(), AddressOf Yes)
            Assert.Equal("There is more to pick for this wave. Would you like to continue picking this wave?", Find(f, "lblDonePicking_NextQuestion").Text)
            Answering(Sub() Click(f, "btnDonePicking_ClearPickCart_Click"))
            Answering(Sub() Click(f, "btnDonePicking_NextNo_Click"))
            Answering(Sub() f.FormEscape())
            Assert.True(f.IsDisposed)
        End Using
        ' Once the screen is left, picker1 has no current-wave row.
        Assert.Null(Value("WaveCurrent", "BinZoneIDs", "UserName", "picker1"))
    End Sub

    <Fact>
    Public Sub WavePick_AttributesOfAWaveAreFoundShownAndEdited()
        Login("")
        Using subMenu As New frmSubMenu1()
            Dim f As frmWavePick2 = Nothing
            Answering(Sub() f = CType(OpenWavePick(subMenu), frmWavePick2))
            Dim seen As New List(Of String)
            Answering(Sub() Click(f, "btnAttributeViewer_Find_Click"), Nothing,
                Function(finder)
                    ' The finder's grid lists every wave task, joined by commas for the assertion.
                    seen.Add(String.Join(",", CType(CType(Find(finder, "dgSearch_Waves"), DataGrid).DataSource, DataTable).Rows.Cast(Of DataRow).Select(Function(r) CStr(r("TaskName")))))
                    Find(finder, "txtSearch").Text = "WAVE-02"
                    ' Enter in the search box opens the viewer for WAVE-02.
                    seen.AddRange(Answering(Sub() PressEnter(finder, "txtSearch_TextChanged"), Nothing,
                        Function(viewer)
                            Dim grid As DataGrid = CType(Find(viewer, "dgAttributes"), DataGrid)
                            Dim t As DataTable = CType(grid.DataSource, DataTable)
                            seen.Add(String.Join(",", t.Rows.Cast(Of DataRow).Select(Function(r) r("Attb Name") & "=" & Convert.ToString(r("Attb Value")))))
                            ' Row 3 is Picker Notes and row 2 is Dock Door, in the order the
                            ' viewer lists them (seen(1)). Selecting a row opens its editor.
                            seen.AddRange(Answering(Sub() grid.CurrentRowIndex = 3, Nothing,
                                Function(editor)
                                    Find(editor, "txtAttribute").Text = ""
                                    ' Saving a blank value asks for confirmation. No keeps the
                                    ' editor open, so the text can be set and saved.
                                    seen.AddRange(Answering(Sub() Click(editor, "cmdSaveValue_Click"), Function(m) DialogResult.No))
                                    Find(editor, "txtAttribute").Text = "Keep gel upright"
                                    Click(editor, "cmdSaveValue_Click")
                                    Return True
                                End Function))
                            seen.AddRange(Answering(Sub() grid.CurrentRowIndex = 2, Nothing,
                                Function(editor)
                                    ' The dock door editor is a drop-down. It shows the current
                                    ' choice, Door 1, before Door 2 is chosen.
                                    seen.Add(CType(Find(editor, "ddAttribute"), ComboBox).Text)
                                    CType(Find(editor, "ddAttribute"), ComboBox).Text = "Door 2"
                                    Click(editor, "cmdSaveValue_Click")
                                    Return True
                                End Function))
                            viewer.Close()
                            Return True
                        End Function))
                    finder.Close()
                    Return True
                End Function)
            ' Contains rather than Equal, since the list may hold more waves than these five.
            Assert.Contains("WAVE-00,WAVE-01,WAVE-02,WAVE-03,WAVE-04", seen(0))
            Assert.Equal("Wave Name=WAVE-02,Orders Left In Wave=1,Dock Door=,Picker Notes=,Rush=", seen(1))
            ' The nested calls add their texts in order: the blank-value question, the first
            ' editor's title, the shown door, then the second editor's title.
            Assert.Equal(New String() {"Value is blank, are you sure?", "Attribute Editor", "Door 1", "Attribute Editor"}, seen.Skip(2).Take(4).ToArray())
            Answering(Sub() f.FormEscape())
        End Using
        Dim wave As String = "0a1f0000-0000-4000-8000-000000000002"
        ' AttributeID 4 holds the notes saved from row 3, and AttributeID 3 the dock door chosen
        ' at row 2.
        Assert.Equal("Keep gel upright", Value("AttributeDetails", "Value", "RecordID", wave, "AttributeID", "4"))
        Assert.Equal("Door 2", Value("AttributeDetails", "Value", "RecordID", wave, "AttributeID", "3"))
    End Sub

    <Fact>
    Public Sub WavePick_ServerRefusesWhatTheWaveDoesNotAsk()
        ' These calls go straight to the services, bypassing the screens, to show the server's own
        ' checks.
        Login("")
        Dim sup As WELMETEC_Support.support = WS.Support()
        Dim wave As Guid = CType(sup.WavePick_GetByName("WAVE-02").ds.Tables(0).Rows(0)("GUID"), Guid)
        ' Zone 2 of WAVE-02, with -1 for the pick cart location, as the clerk's call above also
        ' passes.
        Dim input As New WELMETEC_Support.WavePickRetrieveInput With {.TaskGUID = wave, .BinZoneIds = "2", .PickCartWarehouseLocationID = -1}
        ' In zone W2 the wave asks 3 MASK-10 from W-02-01: more, or another bin, is not picked.
        Dim row As New WELMETEC_Support.WavePickRowTotal With {.WarehouseLocationID = 53, .PartID = 15}
        ' Bin 53 has 3 of part 15 to pick, so 4 is refused.
        Assert.Equal("Only 3 to pick of this part in this bin.", sup.WavePick_SaveItems(row, False, 4D, False, 0, "picker1", -1, input).pickResult.Message)
        row.WarehouseLocationID = 51
        ' Bin 51 has nothing of this part to pick in zone 2.
        Assert.Equal("Only 0 to pick of this part in this bin.", sup.WavePick_SaveItems(row, False, 1D, False, 0, "picker1", -1, input).pickResult.Message)
        Assert.Equal("Serial number SC9999 not found", sup.WavePick_SaveAsset(row, False, "SC9999", "picker1", -1, input).pickResult.Message)
        ' After the refusals the order line is untouched: 3 ordered, 0 shipped.
        Assert.Equal("3", Value("OrderLines", "QTY", "DocumentDetailID", "20032"))
        Assert.Equal("0", Value("OrderLines", "QTYShipped", "DocumentDetailID", "20032"))

        ' A lot is picked only from a bin holding it, and no more than the bin holds.
        Dim sh As WELMETEC_Shipping.shipping = WS.Shipping()
        ' The lot is refused in a bin that does not hold it.
        Assert.Equal("Lot S-2601 is not in bin W-02-01.", sh.PickLotPrompt(20062, 17, "W-02-01", "S-2601").LotError)
        ' 11 is asked from W-02-02. The expected text is built from the bin's current stock, since
        ' earlier tests in this class may have taken from it.
        Assert.Equal(String.Format("Only {0} of lot S-2601 in bin W-02-02.", Stock("54", "17", "13")), sh.PickLot2(20062, 17, "W-02-02", "S-2601", New WELMETEC_Shipping.LotPickInformation With {.QTY = 11, .UserName = "picker1"}).QTYError)

        ' The queue call for a queue picker1 does not belong to throws, and the message names the
        ' user and the queue.
        Dim ex As Exception = Assert.ThrowsAny(Of Exception)(Sub() sup.Queues_NewWaveOnly("picker1", "West"))
        Assert.Equal("picker1 is not a member of queue ""West"".", ex.Message)
    End Sub
End Class
