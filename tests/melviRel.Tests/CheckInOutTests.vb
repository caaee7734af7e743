Option Strict Off
Imports System.Reflection
Imports melviRel
Imports Xunit

''' <summary>
''' Check In / Out from the main menu against the server stand-in: parts, lots and assets out of the process bins
''' (PROC-IN, PROC-OUT) into USER- and CLIENT- bins, and back in.
''' </summary>
<Collection("WarehouseServer")>
Public Class CheckInOutTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Implements IDisposable
    ''' <summary>
    ''' Holds Settings as the picker1 login leaves it, so Dispose can put it back after tests that
    ''' assign their own DeviceSettings.
    ''' </summary>
    Private ReadOnly Saved As DeviceSettings

    Public Sub New(ByVal server As WarehouseServerFixture)
        ' Every test starts logged in as picker1. Saved is read only after Login, so it keeps the
        ' settings that this login sets.
        Login("picker1", "pick1")
        Saved = Settings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Settings = Saved
        ' The forms are copied into a list with ToList before any is closed, because closing a
        ' form takes it out of Application.OpenForms while the loop would still be walking it.
        ' Menus are closed too, because Open leaves its frmMenu showing.
        For Each f As Form In Application.OpenForms.OfType(Of frmCheckInOut)().Cast(Of Form)().Concat(Application.OpenForms.OfType(Of frmMenu)()).ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub

    ''' <summary>Runs an action; a modal form whose title is among the choices gets what follows it (a frmDynamicInput: the
    ''' value chosen and OK; else a handler, then it is closed); any other modal form (a message) is closed. Gives the
    ''' titles or texts seen.</summary>
    Friend Shared Function Answer(ByVal action As Action, ByVal ParamArray choices() As Object) As List(Of String)
        ' EachModal can report the same dialog more than once. The handled set, whose Add returns
        ' False on a repeat, makes sure each dialog is answered and recorded once.
        Dim seen As New List(Of String), handled As New HashSet(Of Form)
        EachModal(action, Sub(f)
                              If Not f.Visible OrElse Not handled.Add(f) Then Return
                              seen.Add(MessageText(f, f.Text))
                              ' choices is a flat list of title and answer pairs, so the answer
                              ' sits just after its title. For {"Client Select", 1, "Location
                              ' Select", 1}, a "Location Select" dialog gives i = 2, and its
                              ' answer is choices(3) = 1.
                              Dim i As Integer = Array.IndexOf(choices, f.Text)
                              ' An Action answer is checked before the frmDynamicInput case. This
                              ' lets a handler work any kind of form, a frmDynamicInput included,
                              ' and the form is closed afterwards.
                              If i >= 0 AndAlso TypeOf choices(i + 1) Is Action(Of Form) Then
                                  CType(choices(i + 1), Action(Of Form)).Invoke(f)
                                  f.Close()
                              ElseIf TypeOf f Is frmDynamicInput AndAlso i >= 0 Then
                                  ' The value is set through SelectedValue, not typed text, so the
                                  ' answer must match the combo's value member. OK is then pressed
                                  ' by calling its click handler directly.
                                  CType(f, frmDynamicInput).cmbEntry.SelectedValue = choices(i + 1)
                                  CType(f, frmDynamicInput).btnOk_Click(Nothing, EventArgs.Empty)
                              Else
                                  ' Message boxes and any dialog whose title is not among the
                                  ' choices are only closed. Their text was already added to seen,
                                  ' so the tests can assert what was shown.
                                  f.Close()
                              End If
                          End Sub)
        Return seen
    End Function

    ''' <summary>Main menu > Check In / Out, as the user taps it.</summary>
    Private Shared Function Open(ByVal ParamArray choices() As Object) As frmCheckInOut
        ' The menu stays open after this call; Dispose closes it together with any frmCheckInOut.
        Dim menu As New frmMenu()
        menu.Show()
        ' Choosing the menu item may first raise Client Select and Location Select, or a refusal
        ' message. choices answers those before the form appears.
        Answer(Sub() Choose(menu, "Check In / Out"), choices)
        ' Returns Nothing when the menu did not open the form. Dispose closes every frmCheckInOut,
        ' so each test starts with none open.
        Return Application.OpenForms.OfType(Of frmCheckInOut)().SingleOrDefault()
    End Function

    Private Function Qty(ByVal bin As String, ByVal part As String) As Decimal
        Dim held As DataTable = WS.Warehouse().GetPartsInBin(bin).Tables(0)
        ' The QTY of every row for the part is summed, so lots of the same part add up. A part
        ' that is not in the bin gives 0.
        Return held.Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("PartName")) = part).Sum(Function(r) CDec(r("QTY")))
    End Function

    Private Function AssetBin(ByVal serial As String) As String
        ' Reads the WHName of the first row of CurrentWHLocation, so the serial must have a
        ' current location.
        Return CStr(WS.Warehouse().CurrentWHLocation(serial).Tables(0).Rows(0)("WHName"))
    End Function

    Private Shared Function Texts(ByVal c As ComboBox) As String()
        ' GetItemText gives the text the user sees, not the bound item objects.
        Return c.Items.Cast(Of Object)().Select(Function(i) c.GetItemText(i)).ToArray()
    End Function

    ''' <summary>Enter in the last field, as the scanner ends a scan.</summary>
    Private Shared Sub Enter(ByVal f As Form, ByVal handler As String)
        ' The form's KeyUp handler is called by name with an Enter key.
        Click(f, handler, New KeyEventArgs(Keys.Enter))
    End Sub

    ''' <summary>Check Out: from bin, into type and whom, part, then quantity / lot and quantity / serial, and Enter.</summary>
    Private Shared Function CheckOut(ByVal f As frmCheckInOut, ByVal bin As String, ByVal type As String, ByVal into As String, ByVal part As String,
                                     ByVal entry As String, Optional ByVal lotQty As String = "", Optional ByVal choices() As Object = Nothing) As List(Of String)
        ' The fields are filled in the order the screen asks for them, because a later list can
        ' depend on an earlier choice. For example, the OutInto entries change with OutIntoType.
        f.rbCheckOut.Checked = True
        f.OutFromBin.Text = bin
        f.OutIntoType.Text = type
        ' into is Nothing for "Me", where the form fills in whom on its own.
        If into IsNot Nothing Then f.OutInto.Text = into
        f.OutPartSmart.Text = part
        f.OutQtySnLot.Text = entry
        f.OutLotQuantity.Text = lotQty
        ' A lot part shows OutLotQuantity, so Enter is sent there; any other part ends in the
        ' quantity or serial box. GEL-16 with lot G1601 and "2" goes to OutLotQuantity_KeyUp. With
        ' no choices, every dialog is only closed.
        Return Answer(Sub() Enter(f, If(f.OutLotQuantity.Visible, "OutLotQuantity_KeyUp", "OutQtySN_KeyUp")), If(choices, New Object() {}))
    End Function

    Private Shared Function CheckIn(ByVal f As frmCheckInOut, ByVal type As String, ByVal from As String, ByVal bin As String, ByVal part As String,
                                    ByVal entry As String, Optional ByVal lotQty As String = "") As List(Of String)
        ' Mirrors CheckOut, but no choices are passed, so any dialog is closed and returned. Tests
        ' that assert an empty result are asserting that no dialog appeared.
        f.rbCheckIn.Checked = True
        f.InFromType.Text = type
        If from IsNot Nothing Then f.InFrom.Text = from
        f.InIntoBin.Text = bin
        f.InPartSmart.Text = part
        f.InQtySnLot.Text = entry
        f.InLotQuantity.Text = lotQty
        Return Answer(Sub() Enter(f, If(f.InLotQuantity.Visible, "InLotQuantity_KeyUp", "InQtySnLot_KeyUp")))
    End Function

    <Fact>
    Public Sub CheckInOut_OutToMeAndBackInMovesItemsLotsAndAssets()
        Dim f As frmCheckInOut = Open()
        ' A baseline is taken so the asserts hold whatever stock earlier tests left in PROC-IN.
        Dim dock As Decimal = Qty("PROC-IN", "BAT-16")
        ' The first check-out makes the user's bin; the client and location of the bin are asked once.
        Assert.Equal(New String() {"Client Select", "Location Select"},
                     CheckOut(f, "PROC-IN", "Me", Nothing, "BAT-16", "5", choices:={"Client Select", 1, "Location Select", 1}).ToArray())
        Assert.Equal("Saved... 5 of BAT-16 TO: picker1", f.OutStatus.Text)
        Assert.Equal(dock - 5, Qty("PROC-IN", "BAT-16"))
        Assert.Equal(5D, Qty("USER-picker1", "BAT-16"))
        ' The new user bin lies in location 1, the value given at Location Select.
        Assert.True(WS.Warehouse().WarehouseLocationInLocationExists("USER-picker1", 1))

        ' Nothing is asked this time because USER-picker1 already exists. G1601 is the lot number
        ' and "2" is the lot quantity.
        Assert.Empty(CheckOut(f, "PROC-IN", "Me", Nothing, "GEL-16", "G1601", "2"))
        Assert.Equal("Lot#:", f.lblOutQtySnLot.Text)
        Assert.Equal("Moved 2 of GEL-16 lot G1601 from PROC-IN to USER-picker1.", f.OutStatus.Text)
        ' For a serial part the entry is the serial itself, and no quantity is given.
        Assert.Empty(CheckOut(f, "PROC-IN", "Me", Nothing, "SCN-16", "SCN1601"))
        Assert.Equal("USER-picker1", AssetBin("SCN1601"))

        ' Back in: what the user holds goes into the other process bin.
        Dim ship As Decimal = Qty("PROC-OUT", "BAT-16")
        Assert.Empty(CheckIn(f, "Me", Nothing, "PROC-OUT", "BAT-16", "3"))
        Assert.Equal("Saved... 3 of BAT-16 TO: PROC-OUT", f.InStatus.Text)
        ' 5 checked out minus 3 checked back in leaves 2.
        Assert.Equal(2D, Qty("USER-picker1", "BAT-16"))
        Assert.Equal(ship + 3, Qty("PROC-OUT", "BAT-16"))
        Assert.Empty(CheckIn(f, "Me", Nothing, "PROC-OUT", "GEL-16", "G1601", "2"))
        ' Both units of lot G1601 went back, so the user holds none.
        Assert.Equal(0D, Qty("USER-picker1", "GEL-16"))
        Assert.Empty(CheckIn(f, "Me", Nothing, "PROC-OUT", "SCN-16", "SCN1601"))
        Assert.Equal("PROC-OUT", AssetBin("SCN1601"))
    End Sub
    <Fact>
    Public Sub CheckInOut_WrongEntriesAreRefusedAndMoveNothing()
        Dim f As frmCheckInOut = Open()
        Dim dock As Decimal = Qty("PROC-IN", "BAT-16")
        ' "five" is refused before any move, and the text is left in the box so it can be
        ' corrected.
        Assert.Empty(CheckOut(f, "PROC-IN", "Process Bin", "PROC-OUT", "BAT-16", "five"))
        Assert.Equal("Qty must be a number.", f.OutStatus.Text)
        Assert.Equal("five", f.OutQtySnLot.Text)
        ' More than the bin holds: the server's refusal is shown.
        Dim shown As List(Of String) = CheckOut(f, "PROC-IN", "Process Bin", "PROC-OUT", "BAT-16", "9999")
        Assert.Equal("Bin PROC-IN holds " & dock & "; cannot move 9999.", f.OutStatus.Text)
        ' The refusal shows as exactly one dialog, whose text ends with the same message the
        ' status label shows.
        Assert.EndsWith("=Bin PROC-IN holds " & dock & "; cannot move 9999.", shown.Single())
        ' The refused move leaves PROC-IN's stock as it was.
        Assert.Equal(dock, Qty("PROC-IN", "BAT-16"))

        Assert.Empty(CheckOut(f, "PROC-IN", "Process Bin", "PROC-OUT", "GEL-16", "G9999", "1"))
        ' A wrong lot is marked by a red label, and the entry stays so it can be corrected.
        Assert.Equal("Lot G9999 of GEL-16 not found." & vbNewLine, f.OutStatus.Text)
        Assert.Equal(Drawing.Color.Red, f.lblOutQtySnLot.ForeColor)
        Assert.Equal("G9999", f.OutQtySnLot.Text)

        Dim scanners As String = AssetBin("SCN1601")
        ' The target is whichever process bin does not hold SCN1601, so source and target differ
        ' wherever earlier tests left the scanner. If it is in PROC-OUT, the target is PROC-IN.
        Assert.Empty(CheckIn(f, "Process Bin", scanners, If(scanners = "PROC-OUT", "PROC-IN", "PROC-OUT"), "SCN-16", "NO-SUCH-SN"))
        Assert.Equal("Bad Serial Number", f.InStatus.Text)
        Assert.Equal(Drawing.Color.Red, f.lblQtySn.ForeColor)
    End Sub

    <Fact>
    Public Sub CheckInOut_ScanNotInTheListPutsBackThatListsOwnChoice()
        Dim f As frmCheckInOut = Open()
        f.rbCheckOut.Checked = True
        Assert.Empty(Answer(Sub() WorkOrderTests.Scan(f.OutFromBin, "STAGE-01"))) ' a bin far down its list
        Assert.Equal("STAGE-01", f.OutFromBin.Text)
        Dim chosen As Integer = f.OutIntoType.SelectedIndex
        Assert.Equal(New String() {"NOPE was not found in the dropdown.  Please retry."}, Answer(Sub() WorkOrderTests.Scan(f.OutIntoType, "NOPE")).ToArray())
        ' After a scan that matches no entry, the list returns to its own previous selection.
        Assert.Equal(chosen, f.OutIntoType.SelectedIndex)
    End Sub

    <Fact>
    Public Sub CheckInOut_ClientAndOtherUserBinsAreNamedAfterThem()
        Dim f As frmCheckInOut = Open()
        Assert.Equal(New String() {"Client Select", "Location Select"},
                     CheckOut(f, "PROC-IN", "Client", "Borealis Labs", "BAT-16", "4", choices:={"Client Select", 2, "Location Select", 3}).ToArray())
        Assert.Equal(4D, Qty("CLIENT-Borealis Labs", "BAT-16"))
        Assert.True(WS.Warehouse().WarehouseLocationInLocationExists("CLIENT-Borealis Labs", 3))
        ' The client's bin is found again for the check-in, and clerk1's bin is made without asking again, in the
        ' location chosen (not the client's number).
        Assert.Empty(CheckIn(f, "Client", "Borealis Labs", "PROC-IN", "BAT-16", "1"))
        ' 4 checked out minus 1 checked back in leaves 3.
        Assert.Equal(3D, Qty("CLIENT-Borealis Labs", "BAT-16"))
        Assert.Empty(CheckOut(f, "PROC-IN", "Other User", "clerk1", "BAT-16", "2"))
        Assert.Equal(2D, Qty("USER-clerk1", "BAT-16"))
        Assert.True(WS.Warehouse().WarehouseLocationInLocationExists("USER-clerk1", 3))
    End Sub

    <Fact>
    Public Sub CheckInOut_ByLocationListsOnlyItsProcessBinsAndUsersAndAsksNothing()
        ' The device settings are rebuilt from the active user's settings string with
        ' INVENTORY_REQUIRE_LOCATION added. Dispose restores Saved afterwards.
        Settings = New DeviceSettings(CStr(dsACTIVE_USER.Tables("Settings").Rows(0)(0)) & ";INVENTORY_REQUIRE_LOCATION=True", 1)
        Dim f As frmCheckInOut = Open()
        f.rbCheckOut.Checked = True
        Dim bins As String() = Texts(f.OutFromBin)
        ' The first entry is a prompt, not a bin.
        Assert.Equal("-- Please Select --", bins(0))
        Assert.Contains("PROC-OUT", bins)
        ' A-01-01 is a storage bin, not a process bin, so it is left out of the list.
        Assert.DoesNotContain("A-01-01", bins)
        f.OutFromBin.Text = "PROC-IN"
        f.OutIntoType.Text = "Other User"
        Assert.Contains("picker1", Texts(f.OutInto))
        ' The Other User list is narrowed: picker1 is listed and clerk1 is not.
        Assert.DoesNotContain("clerk1", Texts(f.OutInto))
        ' The client's bin is made in the user's location.
        Assert.Empty(CheckOut(f, "PROC-IN", "Client", "Acme Medical", "GEL-16", "G1601", "1"))
        Assert.True(WS.Warehouse().WarehouseLocationInLocationExists("CLIENT-Acme Medical", 1))
        Assert.Equal(1D, Qty("CLIENT-Acme Medical", "GEL-16"))
    End Sub

    <Fact>
    Public Sub CheckInOut_NoProcessBinInTheChosenLocationLeavesOnlyClose()
        Login("clerk1", "clerk1")
        ' Here the second argument is Nothing, and Show then asks for client and location.
        Settings = New DeviceSettings(CStr(dsACTIVE_USER.Tables("Settings").Rows(0)(0)) & ";INVENTORY_REQUIRE_LOCATION=True", Nothing)
        Dim f As New frmCheckInOut()
        ' The dialogs are raised by Show itself. Location 2 is chosen, and it has no process bin.
        Assert.Equal(New String() {"Client Select", "Location Select"}, Answer(Sub() f.Show(), "Client Select", 2, "Location Select", 2).ToArray())
        Assert.StartsWith("There are no bins marked as Process Bin in your location.", f.LoadValidationIssue.Text)
        Assert.False(f.rbCheckIn.Enabled)
        ' Both directions are disabled, so only closing the form remains.
        Assert.False(f.rbCheckOut.Enabled)
    End Sub

    <Fact>
    Public Sub CheckInOut_PreferencesLockTheBinAndTheType()
        Login("clerk1", "clerk1")
        ' The form is opened directly, without the menu. It does not go through Open, which needs
        ' the menu to offer the form.
        Dim f As New frmCheckInOut()
        f.Show()
        f.rbCheckOut.Checked = True
        ' clerk1's preferences fix the bin and the type and disable both controls.
        Assert.Equal("PROC-OUT", f.OutFromBin.Text)
        Assert.False(f.OutFromBin.Enabled)
        Assert.Equal("Me", f.OutIntoType.Text)
        Assert.False(f.OutIntoType.Enabled)
        f.rbCheckIn.Checked = True
        ' On the check-in side the same preferences fill the fields in reverse: from Me and
        ' clerk1, into PROC-OUT.
        Assert.Equal("Me", f.InFromType.Text)
        Assert.Equal("clerk1", f.InFrom.Text)
        Assert.Equal("PROC-OUT", f.InIntoBin.Text)
    End Sub

    <Fact>
    Public Sub CheckInOut_MenuItemWithoutPermissionSaysItIsAnAddOn()
        Login("clerk1", "clerk1")
        Dim menu As New frmMenu()
        menu.Show()
        Dim shown As List(Of String) = Answer(Sub() Choose(menu, "Check In / Out"))
        ' clerk1 lacks the permission, so the menu shows one message and opens no form.
        Assert.StartsWith("Check In/Out is an add on module.", shown.Single())
        Assert.Empty(Application.OpenForms.OfType(Of frmCheckInOut)())
    End Sub
End Class
