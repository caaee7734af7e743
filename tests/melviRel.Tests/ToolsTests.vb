Option Strict Off
Imports System.IO
Imports System.Xml.Linq
Imports melviRel

''' <summary>
''' Tools: Label Printing, Mass Bin Print, Lookup, Settings and Device Update against the server stand-in and its
''' printer (table PrintedLabels; seed: bins A-01-01, A-01-02, B-02-01..., printers, lookups, versions/2.0.1.0).
''' </summary>
<Collection("WarehouseServer")>
Public Class ToolsTests
    Implements IClassFixture(Of WarehouseServerFixture)
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        dsACTIVE_USER = WS.Support().UserLogin("picker1", "pick1")
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
        SystemUtil.WriteSettings("127.0.0.1:" & server.PrinterPort, Server.Host & "/Printing")
    End Sub

    ''' <summary>The labels the printer has received that contain the text (they arrive just after the send).</summary>
    Private Function Printed(ByVal text As String, ByVal expected As Integer) As List(Of String)
        Dim found As New List(Of String)
        For i As Integer = 1 To 30
            found = Server.Table("PrintedLabels").Elements("PrintedLabels").Select(Function(r) CStr(r.Element("Label"))).Where(Function(l) l.Contains(text)).ToList()
            If found.Count >= expected Then Exit For
            Threading.Thread.Sleep(100)
        Next
        Return found
    End Function

    <Fact>
    Public Sub LabelPrinting_OtherLabelPrintsTheCountAsked_CaretRefused()
        Using f As New frmPrintLabel()
            f.Show()
            CType(Find(f, "TabControl1"), TabControl).SelectedIndex = 3
            Find(f, "txtOther").Text = "DOCK-7"
            Find(f, "txtLabelQty4").Text = "2"
            Assert.Empty(Dialogs.Run(Sub() Click(f, "btnPrintOther_Click")))
            Assert.Equal(2, Printed("^FDDOCK-7^FS", 2).Count)

            Find(f, "txtOther").Text = "A^B"
            Assert.Contains("Caret character is not allowed!", Dialogs.Run(Sub() Click(f, "btnPrintOther_Click")))
            Assert.Empty(Printed("A^B", 0))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LabelPrinting_LotLabelNeedsALotOfThePart()
        Using f As New frmPrintLabel()
            f.Show()
            CType(Find(f, "PartLookupBox1"), Control).Text = "SYR-250"
            Click(f, "PartLookupBox1_SelectedIndexChanged")
            Find(f, "txtLotNumber").Text = "L9999"
            Find(f, "txtSerialNumberQTY").Text = "5"
            Find(f, "txtLabelQty").Text = "1"
            Assert.Contains("LotNumber is invalid for Selected Part", Dialogs.Run(Sub() Click(f, "btnPrint_Click")))
            Find(f, "txtLotNumber").Text = "L2402"
            Assert.Empty(Dialogs.Run(Sub() Click(f, "btnPrint_Click")))
            Assert.Single(Printed("SYR-250  Lot L2402  x5", 1))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MassBinPrint_PrintsOneLabelPerBinInTheRange()
        Using f As New frmDynamicMassLabelPrint With {.custom1TextFieldLabel = "Starting Bin", .custom1TextFieldKeyName = "StartBin",
                                                      .custom2TextFieldLabel = "Ending Bin", .custom2TextFieldKeyName = "EndBin",
                                                      .labelsSet = "MassBinPrint", .bValidatePrint = False}
            f.Show()
            Find(f, "txtCustom1").Text = "A-01-01"
            Find(f, "txtCustom2").Text = "A-01-01-T1"
            Click(f, "btnPrint_Click")
            Assert.Equal("The 2 labels were sent to the printer", Find(f, "lblErrorSuccess").Text)
            Assert.Single(Printed("^FDA-01-01-T1^FS", 1))
            Find(f, "txtCustom1").Text = "ZZ"
            Find(f, "txtCustom2").Text = ""
            Click(f, "btnPrint_Click")
            Assert.Equal("There were no labels to print", Find(f, "lblErrorSuccess").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_BinShowsItsStock_UnknownBinIsReported()
        Using f As New frmLookup()
            f.Show()
            Dim cmb As ComboBox = Find(f, "cmbLookupType")
            cmb.SelectedValue = 2
            Find(f, "txtInput1").Text = "NO-SUCH"
            Click(f, "btnLookup_Click")
            Assert.StartsWith("Nothing found for NO-SUCH", Find(f, "lblMessage").Text)
            Assert.Empty(Application.OpenForms.OfType(Of frmLookupResult)())

            Find(f, "txtInput1").Text = "A-01-02"
            Click(f, "btnLookup_Click")
            Dim r As frmLookupResult = Application.OpenForms.OfType(Of frmLookupResult)().Single()
            Dim t As DataTable = CType(Find(r, "dgResult"), DataGrid).DataSource
            Assert.Equal({"GLV-100", "SYR-250", "SYR-250"}, t.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("PartName"))).OrderBy(Function(x) x).ToArray())
            r.Close()
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Settings_PrinterChosenFromTheListIsKeptInSettingsIni()
        Using f As New frmPrinterSettings()
            f.Show()
            Dim cb As ComboBox = Find(f, "CBPrinters")
            Assert.Equal(3, cb.Items.Count) ' blank + the two printers of the user's location
            cb.SelectedIndex = 2
            Click(f, "OkButton_Click")
        End Using
        Dim ini As String() = File.ReadAllLines(WarehouseServerFixture.HostIni.Replace("host.ini", "settings.ini"))
        Assert.Equal("127.0.0.1:9102", ini(0))
        Assert.Equal(Server.Host & "/Printing", ini(1))
        Assert.Equal("127.0.0.1:9102", SystemConstants.PrinterIP)
    End Sub
End Class
