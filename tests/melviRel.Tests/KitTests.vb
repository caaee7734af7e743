Option Strict Off
Imports System.Net
Imports System.Net.Sockets
Imports System.Xml.Linq
Imports melviRel
Imports Xunit

''' <summary>
''' Build Kits (frmBuildKits, frmLookupKitRequests, frmKitRequestDynamicQtys) and Break Kits (frmKitBreakDown) against
''' the stand-in's kits: KIT-FA (2 gloves, 1 syringe by lot, gauze by a dynamic quantity), KIT-PMP (serialized: a pump
''' and a glove), KIT-SYR (built by lot: 5 syringes); requests 1001-1003 and the WIP bin KIT-WIP (51). A TcpListener on
''' loopback stands for the label printer.
''' </summary>
<Collection("WarehouseServer")>
Public Class KitTests
    Private ReadOnly Server As WarehouseServerFixture
    Private ReadOnly Wo As WorkOrderTests

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        Wo = New WorkOrderTests(server)
    End Sub

    Private Shared Function Field(ByVal obj As Object, ByVal name As String) As Object
        Return WorkOrderTests.Field(obj, name)
    End Function

    ''' <summary>Answers a frmDynamicInput with a value, a message box with Yes; closes any other dialog.</summary>
    Private Shared Function Answer(ByVal ParamArray values() As String) As Func(Of Form, Boolean)
        Dim i As Integer = 0
        Return Function(f)
                   If TypeOf f Is frmDynamicInput AndAlso i < values.Length Then
                       Field(f, "txtEntry").Text = values(i)
                       i += 1
                       Click(f, "btnOk_Click")
                       Return True
                   End If
                   If f.GetType().GetField("msgbox_text", Reflection.BindingFlags.NonPublic Or Reflection.BindingFlags.Instance) IsNot Nothing Then
                       f.DialogResult = DialogResult.Yes
                       Return True
                   End If
                   Return False
               End Function
    End Function

    ''' <summary>The labels the stand-in printer receives while the action runs.</summary>
    Private Shared Function Printed(ByVal action As Action) As String
        Dim l As New TcpListener(IPAddress.Loopback, 0)
        l.Start()
        Dim old As String = SystemConstants.PrinterIP
        SystemConstants.PrinterIP = "127.0.0.1:" & CType(l.LocalEndpoint, IPEndPoint).Port
        Dim got As New Text.StringBuilder
        Dim reader As New Threading.Thread(Sub()
                                               Try
                                                   Do
                                                       Using c As TcpClient = l.AcceptTcpClient(), r As New IO.StreamReader(c.GetStream())
                                                           got.Append(r.ReadToEnd())
                                                       End Using
                                                   Loop
                                               Catch ex As SocketException
                                               End Try
                                           End Sub)
        reader.Start()
        Try
            action.Invoke()
        Finally
            SystemConstants.PrinterIP = old
            Threading.Thread.Sleep(300)
            l.Stop()
            reader.Join()
        End Try
        Return got.ToString()
    End Function

    Private Function Wip(ByVal part As String) As Decimal
        Return Wo.StockOf("51", part)
    End Function

    Private Shared Sub ChooseWip(ByVal f As frmBuildKits, ByVal bin As String)
        Dim c As ComboBox = Field(f, "cmbWipLoc")
        For i As Integer = 0 To c.Items.Count - 1
            If c.GetItemText(c.Items(i)) = bin Then c.SelectedIndex = i
        Next
    End Sub

    ''' <summary>Moves a component into the WIP bin as the materials panel does: part, bin, then quantity, serial or lot.</summary>
    Private Shared Function Move(ByVal f As frmBuildKits, ByVal part As String, ByVal bin As String, ByVal entry As String, ByVal ParamArray answers() As String) As List(Of String)
        Dim c As ComboBox = Field(f, "cmbPartNumber")
        For i As Integer = 0 To c.Items.Count - 1
            If c.GetItemText(c.Items(i)) = part Then c.SelectedIndex = i
        Next
        Field(f, "txtWHSLocation").Text = bin
        Field(f, "txtSerialNumber").Text = entry
        Return WorkOrderTests.WithDialogs(Sub() Click(f, "btnSave_Click"), Answer(answers))
    End Function

    <Fact>
    Public Sub BuildKits_MovesComponentsToTheWipBinAndBuildsKitsFromThem()
        Dim menu As frmMenu = WorkOrderTests.Login()
        Dim inventory As Form = WorkOrderTests.Choose(menu, "Inventory")
        Dim kits As Form = WorkOrderTests.Choose(inventory, "Kits")
        Try
            Dim f As frmBuildKits = CType(WorkOrderTests.Choose(kits, "Build Kits"), frmBuildKits)
            WorkOrderTests.WithDialogs(Sub() Click(f, "picReqLookup_Click"),
                                       Function(d)
                                           If TypeOf d IsNot frmLookupKitRequests Then Return False
                                           Field(d, "dtpStartDate").Value = New Date(2026, 12, 1)
                                           Click(d, "btnSearch2_Click")
                                           Dim g As DataGrid = Field(d, "dgByDate")
                                           g.CurrentRowIndex = Enumerable.Range(0, 3).First(Function(r) CStr(g(r, 0)) = "1001")
                                           Click(d, "btnOpenRequest2_Click")
                                           Return True
                                       End Function)
            Assert.Equal("KIT-FA", Field(f, "lblKitPN").Text)
            ChooseWip(f, "KIT-WIP")
            Dim gloves As Decimal = Wip("1")
            Assert.Empty(Move(f, "GLV-100", "A-01-01", "4"))
            Assert.Equal({"frmDynamicInput"}, Move(f, "SYR-250", "A-01-02", "L2401", "2"))
            Assert.Empty(Move(f, "GZE-10", "A-01-01", "6"))
            Assert.Equal(gloves + 4, Wip("1"))
            Assert.Equal("2", Field(f, "lblTotalCanBuild").Text)

            WorkOrderTests.WithDialogs(Sub() Click(f, "btnSetDynQtys_Click"),
                                       Function(d)
                                           If TypeOf d IsNot frmKitRequestDynamicQtys Then Return False
                                           d.Controls.Find("txt52", True).Single().Text = "3"
                                           Click(d, "btnDone_Click")
                                           Return True
                                       End Function)
            Field(f, "chkPrint").Checked = True
            Field(f, "txtBuildQty").Text = "2"
            Dim shown As List(Of String) = Nothing
            Dim label As String = Printed(Sub() shown = WorkOrderTests.WithDialogs(Sub() Click(f, "btnBuild_Click"), Answer("1")))
            Assert.Equal("Build succeeded", Field(f, "lblMessage").Text)
            Assert.Contains("KIT-FA  x2", label)
            Assert.Equal(2D, Wip("51"))
            Assert.Equal(gloves, Wip("1"))
            Assert.Equal(0D, Wip("52"))
            Assert.Equal("2", Wo.Value("KitRequests", "KitRequestID", "1001", "QTYBuilt"))
            Assert.Equal("3", Wo.Value("KitRequestDynamicQtys", "KitRequestID", "1001", "ChosenQty"))
            f.Close()
        Finally
            kits.Close()
            inventory.Close()
            menu.Close()
        End Try
    End Sub

    ''' <summary>Breaks kits down on the Break Kits screen: kit part, source bin, destination bin, quantity.</summary>
    Private Function Break(ByVal kit As String, ByVal source As String, ByVal dest As String, ByVal qty As String, ByVal answer As Func(Of Form, Boolean)) As String
        Dim menu As frmMenu = WorkOrderTests.Login()
        Dim inventory As Form = WorkOrderTests.Choose(menu, "Inventory")
        Dim kits As Form = WorkOrderTests.Choose(inventory, "Kits")
        Try
            Dim f As frmKitBreakDown = CType(WorkOrderTests.Choose(kits, "Break Kits"), frmKitBreakDown)
            Dim c As ComboBox = Field(f, "cboKitPart")
            c.SelectedIndex = Enumerable.Range(0, c.Items.Count).First(Function(i) c.GetItemText(c.Items(i)) = kit)
            Field(f, "txtSourceBin").Text = source
            Field(f, "chkBinMove").Checked = dest IsNot Nothing
            Field(f, "txtDestBin").Text = dest
            Field(f, "txtNumQty").Text = qty
            WorkOrderTests.WithDialogs(Sub() Click(f, "btnSave_Click"), answer)
            Dim message As String = Field(f, "lblSaveResultMsg").Text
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
        Dim kitsIn As Decimal = Wo.StockOf("3", "51"), gloves As Decimal = Wo.StockOf("2", "1"), gauze As Decimal = Wo.StockOf("2", "52")
        Dim lots As Integer = 0
        Dim message As String = Break("KIT-FA", "B-02-01", "A-01-02", "1",
                                      Function(d)
                                          If TypeOf d Is frmDynamicInput Then
                                              Field(d, "txtEntry").Text = "L2601"
                                              Click(d, "btnOk_Click")
                                          ElseIf TypeOf d Is frmLotAdd Then
                                              lots += 1
                                              Assert.Equal("1", Field(d, "txtQty").Text)
                                              CType(d, frmLotAdd).SetDateTimeValue("03/31/2028")
                                              Click(d, "btnOk_Click")
                                          Else
                                              Return False
                                          End If
                                          Return True
                                      End Function)
        Assert.Equal("1 x KIT-FA broken down into A-01-02", message)
        Assert.Equal(1, lots)
        Assert.Equal(kitsIn - 1, Wo.StockOf("3", "51"))
        Assert.Equal(gloves + 2, Wo.StockOf("2", "1"))
        Assert.Equal(gauze + 2, Wo.StockOf("2", "52"))
        Dim lot As XElement = Wo.Rows("Lots").Single(Function(l) l.Element("LotNumber").Value = "L2601")
        Assert.Equal("2028-03-31", lot.Element("ExpirationDate").Value.Substring(0, 10))
        Assert.Equal(1D, Wo.Rows("Stock").Where(Function(s) s.Element("LotID") IsNot Nothing AndAlso s.Element("LotID").Value = lot.Element("LotID").Value).Sum(Function(s) CDec(s.Element("QTY").Value)))
    End Sub

End Class
