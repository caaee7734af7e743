Option Strict Off
Imports System.Globalization
Imports System.Reflection
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Bin Move / Put Away: Asset Move, Item Move, Lot Move, Child Bin Move and Mass Bin Move, opened from the
''' sub menu as the main menu does, against the server stand-in (user picker1, location 1).
''' </summary>
<Collection("WarehouseServer")>
Public Class BinMoveTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        ' xUnit builds a new instance for each test, so every test starts with a fresh login as
        ' picker1 before any form opens.
        Login("picker1", "pick1")
        Common.UpdateWS()
        ' As the login handler does for a user with a location: bin boxes check the user's location.
        UserBinFilter.Enable(1)
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        ' The filter is switched off after every test, so later test classes do not inherit the
        ' location check.
        UserBinFilter.Disable()
    End Sub

    ''' <summary>Runs an action; each modal form that appears goes to answer (True: it dealt with it), else its
    ''' text is kept and it is closed.</summary>
    Private Shared Function Modal(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        ' seen collects the texts of dialogs closed unanswered. answered remembers forms the
        ' answer function handled, so a later callback for a form that is still open neither
        ' records it nor closes it.
        Dim seen As New List(Of String), answered As New HashSet(Of Form)
        EachModal(action, Sub(f)
                              ' Skips forms that are hidden or were already answered.
                              If Not f.Visible OrElse answered.Contains(f) Then Return
                              If answer IsNot Nothing AndAlso answer(f) Then
                                  answered.Add(f)
                                  Return
                              End If
                              ' Records the dialog's message, falling back to its caption, then
                              ' closes it. This works like dismissing the dialog without choosing
                              ' an answer.
                              seen.Add(MessageText(f, f.Text))
                              f.Close()
                          End Sub)
        Return seen
    End Function

    ''' <summary>Bin Move / Put Away, then the item: the sub menu and the task form it opened.</summary>
    Private Shared Function Open(ByVal item As String, ByRef subMenu As frmSubMenu2) As Form
        ' A new sub menu is made and shown for each call, since Choose works on it as a user
        ' would. It is handed back through the ByRef so the caller can close it.
        subMenu = New frmSubMenu2()
        subMenu.Show()
        Return Choose(subMenu, item)
    End Function

    Private Shared Sub Close(ByVal f As Form, ByVal subMenu As Form)
        ' Both forms are closed before either is disposed, the task form first.
        f.Close()
        subMenu.Close()
        f.Dispose()
        subMenu.Dispose()
    End Sub

    Private Function Rows(ByVal table As String) As IEnumerable(Of XElement)
        ' The table element's children that carry the table's own name are its rows.
        Return Server.Table(table).Elements(table)
    End Function

    Private Function Key(ByVal table As String, ByVal column As String, ByVal value As String, ByVal id As String) As String
        ' Single throws when no row, or more than one, has the value. A renamed or duplicated seed
        ' value therefore fails the test here.
        Return Rows(table).Single(Function(r) r.Element(column).Value = value).Element(id).Value
    End Function

    ''' <summary>What a bin holds of a part (and lot), as the stand-in's Stock says.</summary>
    Private Function Qty(ByVal bin As String, ByVal part As String, Optional ByVal lot As String = Nothing) As Decimal
        ' Translates names to ids. Stock rows without a LotID compare as Nothing, so leaving out
        ' the lot counts only lot-less stock: Qty("A-01-02", "SYR-250") leaves out its L2401
        ' stock. Matching rows are summed (0 when none), parsed with the invariant culture as the
        ' XML writes them.
        Dim b As String = Key("Bins", "WHName", bin, "WarehouseLocationID")
        Dim p As String = Key("Parts", "PartName", part, "PartID")
        Dim l As String = If(lot Is Nothing, Nothing, Key("Lots", "LotNumber", lot, "LotID"))
        Return Rows("Stock").Where(Function(s) s.Element("WarehouseLocationID").Value = b AndAlso s.Element("PartID").Value = p AndAlso
                                       If(s.Element("LotID") Is Nothing, Nothing, s.Element("LotID").Value) = l) _
                            .Sum(Function(s) Decimal.Parse(s.Element("QTY").Value, CultureInfo.InvariantCulture))
    End Function

    Private Function AssetBin(ByVal serial As String) As String
        ' Maps the serial to its bin id, then the id to the bin's name; both lookups need exactly
        ' one match.
        Dim id As String = Rows("Assets").Single(Function(a) a.Element("SerialNumber").Value = serial).Element("WarehouseLocationID").Value
        Return Rows("Bins").Single(Function(b) b.Element("WarehouseLocationID").Value = id).Element("WHName").Value
    End Function

    Private Function ParentOf(ByVal bin As String) As String
        ' The bin's ParentID element is looked up as another bin's WarehouseLocationID.
        Dim p As XElement = Rows("Bins").Single(Function(b) b.Element("WHName").Value = bin).Element("ParentID")
        Return Rows("Bins").Single(Function(b) b.Element("WarehouseLocationID").Value = p.Value).Element("WHName").Value
    End Function

    ''' <summary>Scans a serial and a bin on the Asset Move screen.</summary>
    Private Shared Sub MoveAsset(ByVal f As frmWarehouseMove, ByVal serial As String, ByVal bin As String)
        ' Follows a scan: focus handler, then the serial, then Enter to look it up. The To bin is
        ' only typed, and Save does the rest.
        Click(f, "txtSerialNumber_GotFocus")
        CType(Member(f, "txtSerialNumber"), TextBox).Text = serial
        PressEnter(f, "txtSerialNumber_KeyPress")
        CType(Member(f, "txtWHSLocation"), TextBox).Text = bin
        Click(f, "btnSave_Click")
    End Sub

    <Fact>
    Public Sub AssetMove_MovesTheScannedSerialToTheBinAndBack()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmWarehouseMove = CType(Open("Asset Move", subMenu), frmWarehouseMove)
        Try
            ' The starting bin is read from the server, so the test holds whichever bin the seed
            ' gives the asset.
            Dim home As String = AssetBin("PMP0042")
            Click(f, "txtSerialNumber_GotFocus")
            CType(Member(f, "txtSerialNumber"), TextBox).Text = "PMP0042"
            PressEnter(f, "txtSerialNumber_KeyPress")
            Assert.Equal(home, CType(Member(f, "lblFROMLocation"), Label).Text)
            ' The suggested bins are those holding the part's assets; another of them takes no override.
            Dim suggested As List(Of String) = CType(CType(Member(f, "lstWHOptions"), ListBox).DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(r) CStr(r("WHName"))).ToList()
            Dim target As String = suggested.First(Function(b) b <> home)
            CType(Member(f, "txtWHSLocation"), TextBox).Text = target
            ' No dialog appears, since a suggested bin needs no override.
            Assert.Empty(Modal(Sub() Click(f, "btnSave_Click")))
            Assert.Equal(target, AssetBin("PMP0042"))
            Assert.Equal("'PMP0042'" & vbCrLf & "Moved FROM " & home & vbCrLf & "TO: " & target, CType(Member(f, "lblMessage"), Label).Text)

            ' Moving back restores the seed state for other tests. The count label is checked
            ' after this second move.
            Assert.Empty(Modal(Sub() MoveAsset(f, "PMP0042", home)))
            Assert.Equal(home, AssetBin("PMP0042"))
            Assert.Equal("1", CType(Member(f, "lblCount"), Label).Text)
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub AssetMove_UnknownSerialIsRefused()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmWarehouseMove = CType(Open("Asset Move", subMenu), frmWarehouseMove)
        Try
            Click(f, "txtSerialNumber_GotFocus")
            CType(Member(f, "txtSerialNumber"), TextBox).Text = "NO-SUCH-SN"
            PressEnter(f, "txtSerialNumber_KeyPress")
            ' An unknown serial is reported only on the form's labels; no dialog appears.
            Assert.Equal("N/A", CType(Member(f, "lblFROMLocation"), Label).Text)
            Assert.Equal("Invalid Serial Number", CType(Member(f, "lblMessage"), Label).Text)
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub AssetMove_BinOutsideThePartsBinsAsksToOverrideAndNoKeepsTheAsset()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmWarehouseMove = CType(Open("Asset Move", subMenu), frmWarehouseMove)
        Try
            Dim home As String = AssetBin("PMP0002")
            ' SHIP-DOCK holds none of the part's assets, so one override question appears. Modal
            ' closes it unanswered, and the asset stays home.
            Dim shown As List(Of String) = Modal(Sub() MoveAsset(f, "PMP0002", "SHIP-DOCK"))
            Assert.Equal(New String() {"Invalid Bin. Override?"}, shown.ToArray())
            Assert.Equal("Invalid Bin", CType(Member(f, "lblMessage"), Label).Text)
            Assert.Equal(home, AssetBin("PMP0002"))

            ' Yes moves it there after all.
            Modal(Sub() Click(f, "btnSave_Click"), Function(d) Press(d, "Yes"))
            Assert.Equal("SHIP-DOCK", AssetBin("PMP0002"))
            ' Yes is answered here only in case the move back raises a question too.
            Modal(Sub() MoveAsset(f, "PMP0002", home), Function(d) Press(d, "Yes"))
            Assert.Equal(home, AssetBin("PMP0002"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub AssetMove_BinOfAnotherLocationIsRefusedByTheUsersBinFilter()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmWarehouseMove = CType(Open("Asset Move", subMenu), frmWarehouseMove)
        Try
            ' The To box is the filter-aware bin box. With location 1 enabled, C-01-01 is refused
            ' with a label and no dialog, and the asset stays put.
            Assert.IsType(Of BinTextBox)(Member(f, "txtWHSLocation"))
            Dim home As String = AssetBin("PMP0042")
            Assert.Empty(Modal(Sub() MoveAsset(f, "PMP0042", "C-01-01")))
            Assert.Equal("Error - Check Bin", CType(Member(f, "lblMessage"), Label).Text)
            Assert.Equal(home, AssetBin("PMP0042"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    ''' <summary>Enters part, bins and quantity on the Item Move screen and saves.</summary>
    Private Shared Function MoveItem(ByVal f As frmPartMove, ByVal part As String, ByVal from As String, ByVal [to] As String, ByVal q As String) As List(Of String)
        ' The whole entry runs inside Modal, so refusals the server sends back as dialogs come
        ' back as texts.
        Return Modal(Sub()
                         Click(f, "cmbPN_GotFocus")
                         ' A late-bound call on the part lookup control, allowed by Option Strict
                         ' Off.
                         Member(f, "cmbPN").SetPartLookupBoxValue(part)
                         CType(Member(f, "txtFrom"), TextBox).Text = from
                         CType(Member(f, "txtTO"), TextBox).Text = [to]
                         CType(Member(f, "txtQTY"), TextBox).Text = q
                         Click(f, "btnSave_Click")
                     End Sub)
    End Function

    <Fact>
    Public Sub ItemMove_MovesAQuantityBetweenTheBinsAndBack()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmPartMove = CType(Open("Item Move", subMenu), frmPartMove)
        Try
            Dim a As Decimal = Qty("A-01-01", "GLV-100"), b As Decimal = Qty("A-01-02", "GLV-100")
            ' The part is typed in lower case; the saved message shows its stored name.
            Assert.Empty(MoveItem(f, "glv-100", "A-01-01", "A-01-02", "3"))
            Assert.Equal("Saved... 3 of GLV-100 TO: A-01-02", CType(Member(f, "lblMessage"), Label).Text)
            Assert.Equal(a - 3, Qty("A-01-01", "GLV-100"))
            Assert.Equal(b + 3, Qty("A-01-02", "GLV-100"))
            ' After a save the To box is cleared, unless the keep-to-bin setting is on, as a later
            ' test shows.
            Assert.Equal("", CType(Member(f, "txtTO"), TextBox).Text)

            ' Moving the 3 back restores both bins for later tests.
            Assert.Empty(MoveItem(f, "GLV-100", "A-01-02", "A-01-01", "3"))
            Assert.Equal(a, Qty("A-01-01", "GLV-100"))
            Assert.Equal(b, Qty("A-01-02", "GLV-100"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub ItemMove_MoreThanTheBinHoldsIsRefusedByTheServer()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmPartMove = CType(Open("Item Move", subMenu), frmPartMove)
        Try
            Dim a As Decimal = Qty("A-01-02", "GLV-100")
            ' Asks for one more than the bin holds. The single dialog carries the server's refusal
            ' text, including its "5=" prefix, the quantity stays as it was, and the To box keeps
            ' its value.
            Dim shown As List(Of String) = MoveItem(f, "GLV-100", "A-01-02", "A-01-01", CStr(a + 1))
            Assert.Equal("5=Bin A-01-02 holds " & a & "; cannot move " & (a + 1) & ".", shown.Single())
            Assert.Equal(a, Qty("A-01-02", "GLV-100"))
            Assert.Equal("A-01-01", CType(Member(f, "txtTO"), TextBox).Text)
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub ItemMove_UnknownToBinStopsBeforeTheMove()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmPartMove = CType(Open("Item Move", subMenu), frmPartMove)
        Try
            Dim a As Decimal = Qty("A-01-01", "TAPE-20")
            ' An unknown To bin stops the save with only a label, so no stock moves.
            Assert.Empty(MoveItem(f, "TAPE-20", "A-01-01", "NO-SUCH-BIN", "1"))
            Assert.Equal("Bin does not exist", CType(Member(f, "lblMessage"), Label).Text)
            Assert.Equal(a, Qty("A-01-01", "TAPE-20"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub ItemMove_KeptToBinCarriesOverToLotMove()
        Dim saved As DeviceSettings = Settings
        ' Settings is rebuilt from the active user's settings string with one more key appended.
        ' The Finally block puts the previous object back.
        Settings = New DeviceSettings(CStr(dsACTIVE_USER.Tables("Settings").Rows(0)(0)) & ";BIN_MOVE_KEEP_TO_BIN=True", Nothing)
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As Form = Open("Item Move", subMenu)
        Try
            Assert.Empty(MoveItem(CType(f, frmPartMove), "GLV-100", "A-01-01", "A-01-02", "1"))
            ' With the setting on, the To bin stays after the save.
            Assert.Equal("A-01-02", CType(Member(f, "txtTO"), TextBox).Text)
            Close(f, subMenu)
            f = Open("Lot Move", subMenu)
            ' Lot Move opened afterwards starts with the kept To bin, while the From bin starts
            ' empty.
            Assert.Equal("A-01-02", CType(Member(f, "txtToBin"), TextBox).Text)
            Assert.Equal("", CType(Member(f, "txtFromBin"), TextBox).Text)
        Finally
            Close(f, subMenu)
            Settings = saved
            ' Clears the kept bin names and moves the unit back through the web service itself, so
            ' later tests start from the seed quantities.
            Persistent_BinMove_ToBinName = Nothing
            Persistent_BinMove_FromBinName = Nothing
            WS.Warehouse().MovePartQTY("GLV-100", "A-01-02", "A-01-01", "1")
        End Try
    End Sub

    ''' <summary>Enters part, lot, quantity and bins on the Lot Move screen and saves.</summary>
    Private Shared Sub MoveLot(ByVal f As frmBinMove, ByVal part As String, ByVal lot As String, ByVal q As String, ByVal from As String, ByVal [to] As String)
        CType(Member(f, "txtPN"), TextBox).Text = part
        ' Enter after the part runs its key handler before the lot and bins are filled in.
        PressEnter(f, "txtPN_KeyPress")
        CType(Member(f, "txtLotNumber"), TextBox).Text = lot
        CType(Member(f, "txtQtySN"), TextBox).Text = q
        CType(Member(f, "txtFromBin"), TextBox).Text = from
        CType(Member(f, "txtToBin"), TextBox).Text = [to]
        Click(f, "btnSave_Click")
    End Sub

    <Fact>
    Public Sub LotMove_MovesAQuantityOfTheLotAndBack()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmBinMove = CType(Open("Lot Move", subMenu), frmBinMove)
        Try
            Dim a As Decimal = Qty("A-01-02", "SYR-250", "L2401"), b As Decimal = Qty("B-02-01", "SYR-250", "L2401")
            ' A lower-case part name is accepted, and the status shows the stored one.
            Assert.Empty(Modal(Sub() MoveLot(f, "syr-250", "L2401", "4", "A-01-02", "B-02-01")))
            Assert.Equal("Moved 4 of SYR-250 lot L2401 from A-01-02 to B-02-01.", CType(Member(f, "lblStatus"), Label).Text)
            Assert.Equal(a - 4, Qty("A-01-02", "SYR-250", "L2401"))
            Assert.Equal(b + 4, Qty("B-02-01", "SYR-250", "L2401"))
            ' The lot box is hidden after a successful save.
            Assert.False(CType(Member(f, "txtLotNumber"), TextBox).Visible)

            Assert.Empty(Modal(Sub() MoveLot(f, "SYR-250", "L2401", "4", "B-02-01", "A-01-02")))
            Assert.Equal(a, Qty("A-01-02", "SYR-250", "L2401"))
            Assert.Equal(b, Qty("B-02-01", "SYR-250", "L2401"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub LotMove_EachWrongFieldIsNamedAndNothingMoves()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmBinMove = CType(Open("Lot Move", subMenu), frmBinMove)
        Try
            Dim a As Decimal = Qty("A-01-02", "SYR-250", "L2402")
            ' A failed save turns the failing field's label red and leaves the others black. The
            ' status text ends with a line break.
            Modal(Sub() MoveLot(f, "SYR-250", "L9999", "1", "A-01-02", "B-02-01"))
            Assert.Equal("Lot L9999 of SYR-250 not found." & vbCrLf, CType(Member(f, "lblStatus"), Label).Text)
            Assert.Equal(Drawing.Color.Red, CType(Member(f, "lblLotNumber"), Label).ForeColor)
            Assert.Equal(Drawing.Color.Black, CType(Member(f, "lblPN"), Label).ForeColor)

            ' The lot is valid this time, but the quantity is one more than the bin holds. Only
            ' the quantity label turns red, and the lot label is black again.
            Modal(Sub() MoveLot(f, "SYR-250", "L2402", CStr(a + 1), "A-01-02", "B-02-01"))
            Assert.Equal("Bin A-01-02 holds " & a & "; cannot move " & (a + 1) & "." & vbCrLf, CType(Member(f, "lblStatus"), Label).Text)
            Assert.Equal(Drawing.Color.Red, CType(Member(f, "lblQtySN"), Label).ForeColor)
            Assert.Equal(Drawing.Color.Black, CType(Member(f, "lblLotNumber"), Label).ForeColor)
            Assert.Equal(a, Qty("A-01-02", "SYR-250", "L2402"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub LotMove_SerializedModeFillsPartQuantityAndBinFromTheLot()
        Dim saved As DeviceSettings = Settings
        Settings = New DeviceSettings(CStr(dsACTIVE_USER.Tables("Settings").Rows(0)(0)) & ";LOT_SERIALIZED_MODE=True", Nothing)
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmBinMove = CType(Open("Lot Move", subMenu), frmBinMove)
        Try
            ' L2402 lies in one bin: scanning it fills the rest.
            Dim home As XElement = Rows("Stock").Single(Function(s) s.Element("LotID") IsNot Nothing AndAlso s.Element("LotID").Value = Key("Lots", "LotNumber", "L2402", "LotID"))
            Dim txtLot As TextBox = CType(Member(f, "txtLotNumber"), TextBox)
            txtLot.Focus()
            txtLot.Text = "L2402"
            ' The box is focused and the lot typed before Enter runs the key handler, as a scan
            ' would.
            PressEnter(f, "txtLotNumber_KeyPress")
            Assert.Equal("SYR-250", CType(Member(f, "txtPN"), TextBox).Text)
            ' Compared as decimals, so differences in number formatting between the box and the
            ' XML do not matter.
            Assert.Equal(Decimal.Parse(home.Element("QTY").Value, CultureInfo.InvariantCulture), Decimal.Parse(CType(Member(f, "txtQtySN"), TextBox).Text, CultureInfo.InvariantCulture))
            Assert.Equal(Rows("Bins").Single(Function(b) b.Element("WarehouseLocationID").Value = home.Element("WarehouseLocationID").Value).Element("WHName").Value, CType(Member(f, "txtFromBin"), TextBox).Text)

            ' An unknown lot says so.
            txtLot.Focus()
            txtLot.Text = "L0000"
            ' An unknown lot gives exactly one dialog with this text.
            Dim shown As List(Of String) = Modal(Sub() PressEnter(f, "txtLotNumber_KeyPress"))
            Assert.Equal("Lot L0000 not found.", shown.Single())
        Finally
            Close(f, subMenu)
            Settings = saved
            Persistent_BinMove_ToBinName = Nothing
            Persistent_BinMove_FromBinName = Nothing
        End Try
    End Sub

    <Fact>
    Public Sub LotMove_UoMCalculatorTurnsUnitsIntoTheQuantity()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As frmBinMove = CType(Open("Lot Move", subMenu), frmBinMove)
        Try
            CType(Member(f, "txtPN"), TextBox).Text = "SYR-250"
            PressEnter(f, "txtPN_KeyPress")
            ' SYR-250 has one unit, PACK of 5: 3 packs are 15.
            Modal(Sub() Click(f, "btnUoM_Click"), Function(d)
                                                         If Not TypeOf d Is frmUoMCalc Then Return False
                                                         CType(Member(d, "txtQty"), TextBox).Text = "3"
                                                         Click(d, "btnCalc_Click")
                                                         Return True
                                                     End Function)
            Assert.Equal("15", CType(Member(f, "txtQtySN"), TextBox).Text)
            ' After the calculator's result is used, the shared unit quantity reads -1 again.
            Assert.Equal(-1D, dUOM_Qty)
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    ''' <summary>The New Bin button's dialog: parent and child name, then Create.</summary>
    Private Shared Function CreateChildBin(ByVal parent As String, ByVal child As String) As Func(Of Form, Boolean)
        ' Returns an answer function for Modal that fills and saves only the child bin dialog.
        Return Function(d)
                   If Not TypeOf d Is frmCreateChildBin Then Return False
                   CType(Member(d, "txtParentBin"), TextBox).Text = parent
                   CType(Member(d, "txtChildBin"), TextBox).Text = child
                   Click(d, "btnSave_Click")
                   Return True
               End Function
    End Function

    <Fact>
    Public Sub ChildBinMove_CreatedChildBinMovesToAnotherParent()
        ' Asset Move's New Bin creates the child bin and puts it in the To bin.
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As Form = Open("Asset Move", subMenu)
        Try
            ' New Bin creates the child on the server and puts its name in the To box. The shared
            ' new child bin name is left empty afterwards.
            Assert.Empty(Modal(Sub() Click(f, "btnNewBin_Click"), CreateChildBin("A-01-02", "A-01-02-CB1")))
            Assert.Equal("A-01-02-CB1", CType(Member(f, "txtWHSLocation"), TextBox).Text)
            Assert.Equal("A-01-02", ParentOf("A-01-02-CB1"))
            Assert.Equal("", sNewChildBinName)
            Close(f, subMenu)

            f = Open("Child Bin Move", subMenu)
            ' Spaces around the name are typed on purpose; the status message shows the bare name.
            CType(Member(f, "txtChildBinName"), TextBox).Text = " A-01-02-CB1 "
            CType(Member(f, "txtNewParentBin"), TextBox).Text = "B-02-01"
            Assert.Empty(Modal(Sub() Click(f, "btnSave_Click")))
            Assert.Equal("A-01-02-CB1 Moved To B-02-01", CType(Member(f, "lblStatus"), Label).Text)
            Assert.Equal("B-02-01", ParentOf("A-01-02-CB1"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub ChildBinMove_OnlyAChildBinMovesAndOnlyUnderATopBin()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As Form = Open("Child Bin Move", subMenu)
        Try
            Dim child As TextBox = CType(Member(f, "txtChildBinName"), TextBox), parent As TextBox = CType(Member(f, "txtNewParentBin"), TextBox)
            Dim status As Label = CType(Member(f, "lblStatus"), Label)
            ' A-01-02 is a top bin, so as a child it is not found.
            child.Text = "A-01-02" : parent.Text = "B-02-01"
            Click(f, "btnSave_Click")
            Assert.Equal("Child Bin Not found.", status.Text)

            ' The child is valid, but the parent is unknown.
            child.Text = "A-01-01-T1" : parent.Text = "NO-SUCH-BIN"
            Click(f, "btnSave_Click")
            Assert.Equal("Parent Bin Not found.", status.Text)

            ' Makes a child bin through the web service and offers it as the parent. It is refused
            ' because a child bin cannot hold another, and the real child keeps its parent.
            WS.Warehouse().CreateChildWarehouseLocation("B-02-01-CB2", "", "B-02-01")
            parent.Text = "B-02-01-CB2"
            Click(f, "btnSave_Click")
            Assert.Equal("Parent Bin is a Child Bin.", status.Text)
            Assert.Equal("A-01-01", ParentOf("A-01-01-T1"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub CreateChildBin_AnInvalidLabelQtyIsRefusedBeforeTheBinIsMade()
        ' Print checked with a label quantity that is not a whole number: no bin is made yet, so Create again
        ' after fixing the quantity makes just the one bin.
        Using d As New frmCreateChildBin()
            ' Shown so the dialog's handlers run as they do on screen.
            d.Show()
            CType(Member(d, "txtParentBin"), TextBox).Text = "A-01-02"
            CType(Member(d, "txtChildBin"), TextBox).Text = "A-01-02-LQ"
            CType(Member(d, "cbPrint"), CheckBox).Checked = True
            CType(Member(d, "txtLabelQty"), TextBox).Text = "2.5"
            ' One message appears, and the server's Bins table has no such bin, so creating again
            ' later makes a single bin.
            Assert.Equal(New String() {"Invalid Label Qty"}, Modal(Sub() Click(d, "btnSave_Click")).ToArray())
            Assert.DoesNotContain(Rows("Bins"), Function(b) b.Element("WHName").Value = "A-01-02-LQ")
        End Using
    End Sub

    <Fact>
    Public Sub MassBinMove_MovesEverythingOfTheBinIntoANewPallet()
        ' A bin of this test's own, holding 2 GLV-100 and a child bin.
        Dim wh As WELMETEC_Warehouse.warehouse = WS.Warehouse()
        ' Sets up a bin of the test's own through the web service, holding 2 units, so the result
        ' does not depend on other stock.
        wh.CreateChildWarehouseLocation("A-01-02-MB", "", "A-01-02")
        wh.MovePartQTY("GLV-100", "A-01-01", "A-01-02-MB", "2")
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As Form = Open("Mass Bin Move", subMenu)
        Try
            CType(Member(f, "txtFromBinName"), TextBox).Text = "A-01-02-MB"
            ' New Bin without a child name makes a pallet in B-02-01 and puts it in the To bin.
            Assert.Empty(Modal(Sub() Click(f, "btnNewBin_Click"), CreateChildBin("B-02-01", "")))
            Dim pallet As String = CType(Member(f, "txtToBinName"), TextBox).Text
            Assert.StartsWith("B-02-01-P", pallet)
            Assert.Empty(Modal(Sub() Click(f, "btnSave_Click")))
            Assert.Equal("Parts From A-01-02-MB Moved To " & pallet, CType(Member(f, "lblStatus"), Label).Text)
            ' Everything moved: nothing is left in the source and both units are in the pallet.
            Assert.Equal(0D, Qty("A-01-02-MB", "GLV-100"))
            Assert.Equal(2D, Qty(pallet, "GLV-100"))
        Finally
            Close(f, subMenu)
        End Try
    End Sub

    <Fact>
    Public Sub MassBinMove_UnknownOrEmptySourceIsRefused()
        Dim subMenu As frmSubMenu2 = Nothing
        Dim f As Form = Open("Mass Bin Move", subMenu)
        Try
            Dim from As TextBox = CType(Member(f, "txtFromBinName"), TextBox), [to] As TextBox = CType(Member(f, "txtToBinName"), TextBox)
            from.Text = "NO-SUCH-BIN" : [to].Text = "A-01-01"
            ' An unknown From bin is refused with only a status text.
            Assert.Empty(Modal(Sub() Click(f, "btnSave_Click")))
            Assert.Equal("From Bin Not found.", CType(Member(f, "lblStatus"), Label).Text)

            ' A newly made, empty child bin gives a single error dialog, and the From box keeps
            ' its text.
            WS.Warehouse().CreateChildWarehouseLocation("A-01-02-MT", "", "A-01-02")
            from.Text = "A-01-02-MT" : [to].Text = "RECV-DOCK"
            Assert.Equal(New String() {"Error: Bin A-01-02-MT is empty."}, Modal(Sub() Click(f, "btnSave_Click")).ToArray())
            Assert.Equal("A-01-02-MT", from.Text)
        Finally
            Close(f, subMenu)
        End Try
    End Sub
    <Fact>
    Public Sub MassBinMove_UserWithoutLocationPicksClientAndLocationAndMovesOnlyThere()
        ' Logs in as clerk1 through the web service and runs the after-login steps, replacing the
        ' constructor's login for this test; the next test's constructor logs in again.
        dsACTIVE_USER = WS.Support().UserLogin("clerk1", "clerk1")
        SystemUtil.AfterLogin()
        Dim saved As DeviceSettings = Settings
        Settings = New DeviceSettings(CStr(dsACTIVE_USER.Tables("Settings").Rows(0)(0)) & ";INVENTORY_REQUIRE_LOCATION=True", Nothing)
        Dim f As New frmMassBinMove()
        Try
            ' Client, then location: Borealis Labs (2), North Depot (2).
            Dim asked As New List(Of String)
            ' Showing the form asks for a client and then a location in dynamic input dialogs.
            ' Each one is answered with value 2, and the captions are recorded in order.
            Assert.Empty(Modal(Sub() f.Show(), Function(d)
                                                   If Not TypeOf d Is frmDynamicInput Then Return False
                                                   asked.Add(d.Text)
                                                   CType(Member(d, "cmbEntry"), ComboBox).SelectedValue = 2
                                                   Click(d, "btnOk_Click")
                                                   Return True
                                               End Function))
            Assert.Equal(New String() {"Client Select", "Location Select"}, asked.ToArray())
            Dim from As TextBox = CType(Member(f, "txtFromBinName"), TextBox), [to] As TextBox = CType(Member(f, "txtToBinName"), TextBox)
            from.Text = "A-01-01" : [to].Text = "C-01-02"
            Click(f, "btnSave_Click")
            ' A-01-01 is outside the chosen location, so the save finds no From bin.
            Assert.Equal("From Bin Not found.", CType(Member(f, "lblStatus"), Label).Text)

            Dim q As Decimal = Qty("C-01-01", "TAPE-20")
            from.Text = "C-01-01"
            Assert.Empty(Modal(Sub() Click(f, "btnSave_Click")))
            Assert.Equal(0D, Qty("C-01-01", "TAPE-20"))
            ' The To bin's total must equal what the From bin held, so C-01-02 is expected to hold
            ' no TAPE-20 beforehand.
            Assert.Equal(q, Qty("C-01-02", "TAPE-20"))
        Finally
            f.Close()
            f.Dispose()
            ' Only Settings is restored; clerk1 stays the active user until the next constructor
            ' runs.
            Settings = saved
        End Try
    End Sub
End Class
