Option Strict Off
Imports System.Globalization
Imports System.Reflection
Imports melviRel
Imports Xunit

''' <summary>
''' Check In / Out from the main menu against the server stand-in: parts, lots and assets out of the process bins
''' (RECV-DOCK, SHIP-DOCK) into USER- and CLIENT- bins, and back in.
''' </summary>
<Collection("WarehouseServer")>
Public Class CheckInOutTests
    Implements IDisposable
    Private ReadOnly Server As WarehouseServerFixture
    Private ReadOnly Saved As DeviceSettings

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Login("picker1", "pick1")
        Saved = Settings
    End Sub

    Public Sub Dispose() Implements IDisposable.Dispose
        Settings = Saved
        For Each f As Form In Application.OpenForms.OfType(Of frmCheckInOut)().Cast(Of Form)().Concat(Application.OpenForms.OfType(Of frmMenu)()).ToList()
            f.Close()
            f.Dispose()
        Next
    End Sub

    Private Shared Sub Login(ByVal user As String, ByVal password As String)
        dsACTIVE_USER = WS.Support().UserLogin(user, password)
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
    End Sub

    ''' <summary>Runs an action; a modal frmDynamicInput gets the value chosen by its title and OK, any other modal form
    ''' (a message) is closed. Gives the titles or texts seen.</summary>
    Friend Shared Function Answer(ByVal action As Action, ByVal ParamArray choices() As Object) As List(Of String)
        Dim seen As New List(Of String)
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If Not f.Modal OrElse Not f.Visible Then Continue For
                                   Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                   seen.Add(If(msg Is Nothing, f.Text, CStr(msg.GetValue(f))))
                                   Dim i As Integer = Array.IndexOf(choices, f.Text)
                                   If TypeOf f Is frmDynamicInput AndAlso i >= 0 Then
                                       CType(f, frmDynamicInput).cmbEntry.SelectedValue = choices(i + 1)
                                       CType(f, frmDynamicInput).btnOk_Click(Nothing, EventArgs.Empty)
                                   Else
                                       f.Close()
                                   End If
                               Next
                           End Sub
        t.Start()
        Try
            action.Invoke()
        Finally
            t.Stop()
            t.Dispose()
        End Try
        Return seen
    End Function

    ''' <summary>Main menu > Check In / Out, as the user taps it.</summary>
    Private Shared Function Open(ByVal ParamArray choices() As Object) As frmCheckInOut
        Dim menu As New frmMenu()
        menu.Show()
        Answer(Sub()
                   For i As Integer = 0 To menu.lb.Items.Count - 1
                       If menu.lb.Items(i).Text = "Check In / Out" Then menu.lb.SelectedIndex = i
                   Next
               End Sub, choices)
        Return Application.OpenForms.OfType(Of frmCheckInOut)().SingleOrDefault()
    End Function

    Private Function Qty(ByVal bin As String, ByVal part As String) As Decimal
        Dim held As DataTable = WS.Warehouse().GetPartsInBin(bin).Tables(0)
        Return held.Rows.Cast(Of DataRow)().Where(Function(r) CStr(r("PartName")) = part).Sum(Function(r) CDec(r("QTY")))
    End Function

    Private Function AssetBin(ByVal serial As String) As String
        Return CStr(WS.Warehouse().CurrentWHLocation(serial).Tables(0).Rows(0)("WHName"))
    End Function

    ''' <summary>Check Out: from bin, into type and whom, part, then quantity / lot and quantity / serial, and the button.</summary>
    Private Shared Function CheckOut(ByVal f As frmCheckInOut, ByVal bin As String, ByVal type As String, ByVal into As String, ByVal part As String,
                                     ByVal entry As String, Optional ByVal lotQty As String = "", Optional ByVal choices() As Object = Nothing) As List(Of String)
        f.rbCheckOut.Checked = True
        f.OutFromBin.Text = bin
        f.OutIntoType.Text = type
        If into IsNot Nothing Then f.OutInto.Text = into
        f.OutPartSmart.Text = part
        f.OutQtySnLot.Text = entry
        f.OutLotQuantity.Text = lotQty
        Return Answer(Sub() f.OutCheckOutBtn.PerformClick(), If(choices, New Object() {}))
    End Function

    Private Shared Function CheckIn(ByVal f As frmCheckInOut, ByVal type As String, ByVal from As String, ByVal bin As String, ByVal part As String,
                                    ByVal entry As String, Optional ByVal lotQty As String = "") As List(Of String)
        f.rbCheckIn.Checked = True
        f.InFromType.Text = type
        If from IsNot Nothing Then f.InFrom.Text = from
        f.InIntoBin.Text = bin
        f.InPartSmart.Text = part
        f.InQtySnLot.Text = entry
        f.InLotQuantity.Text = lotQty
        Return Answer(Sub() f.InCheckInBtn.PerformClick())
    End Function

    <Fact>
    Public Sub CheckInOut_OutToMeAndBackInMovesItemsLotsAndAssets()
        Dim f As frmCheckInOut = Open()
        Dim dock As Decimal = Qty("RECV-DOCK", "GLV-100")
        ' The first check-out makes the user's bin; the client and location of the bin are asked once.
        Assert.Equal(New String() {"Client Select", "Location Select"},
                     CheckOut(f, "RECV-DOCK", "Me", Nothing, "GLV-100", "5", choices:={"Client Select", 1, "Location Select", 1}).ToArray())
        Assert.Equal("Saved... 5 of GLV-100 TO: picker1", f.OutStatus.Text)
        Assert.Equal(dock - 5, Qty("RECV-DOCK", "GLV-100"))
        Assert.Equal(5D, Qty("USER-picker1", "GLV-100"))
        Assert.True(WS.Warehouse().WarehouseLocationInLocationExists("USER-picker1", 1))

        Assert.Empty(CheckOut(f, "RECV-DOCK", "Me", Nothing, "SYR-250", "L2402", "2"))
        Assert.Equal("Lot#:", f.lblOutQtySnLot.Text)
        Assert.Equal("Moved 2 of SYR-250 lot L2402 from RECV-DOCK to USER-picker1.", f.OutStatus.Text)
        Assert.Empty(CheckOut(f, "RECV-DOCK", "Me", Nothing, "PMP-900", "PMP0003"))
        Assert.Equal("USER-picker1", AssetBin("PMP0003"))

        ' Back in: what the user holds goes into the other process bin.
        Dim ship As Decimal = Qty("SHIP-DOCK", "GLV-100")
        Assert.Empty(CheckIn(f, "Me", Nothing, "SHIP-DOCK", "GLV-100", "3"))
        Assert.Equal("Saved... 3 of GLV-100 TO: SHIP-DOCK", f.InStatus.Text)
        Assert.Equal(2D, Qty("USER-picker1", "GLV-100"))
        Assert.Equal(ship + 3, Qty("SHIP-DOCK", "GLV-100"))
        Assert.Empty(CheckIn(f, "Me", Nothing, "SHIP-DOCK", "SYR-250", "L2402", "2"))
        Assert.Equal(0D, Qty("USER-picker1", "SYR-250"))
        Assert.Empty(CheckIn(f, "Me", Nothing, "SHIP-DOCK", "PMP-900", "PMP0003"))
        Assert.Equal("SHIP-DOCK", AssetBin("PMP0003"))
    End Sub
End Class
