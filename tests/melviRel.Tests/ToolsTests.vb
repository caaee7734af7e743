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
        ' Logs in through the service and runs the after-login setup directly, with the shared
        ' permission list dropped before that setup runs.
        dsACTIVE_USER = WS.Support().UserLogin("picker1", "pick1")
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
        ' Points printing at the fixture's printer port and printing service; the settings test
        ' checks both values as the first two lines of settings.ini.
        SystemUtil.WriteSettings("127.0.0.1:" & server.PrinterPort, Server.Host & "/Printing")
    End Sub

    <Fact>
    Public Sub LabelPrinting_OtherLabelPrintsTheCountAsked_CaretRefused()
        Using f As New frmPrintLabel()
            f.Show()
            ' Index 3 selects the tab that holds the free-text label and its quantity.
            CType(Find(f, "TabControl1"), TabControl).SelectedIndex = 3
            Find(f, "txtOther").Text = "DOCK-7"
            Find(f, "txtLabelQty4").Text = "2"
            Assert.Empty(Dialogs.Run(Sub() Click(f, "btnPrintOther_Click")))
            ' Two labels reached the printer with DOCK-7 as field data.
            Assert.Equal(2, Server.Printed("^FDDOCK-7^FS", 2).Count)

            Find(f, "txtOther").Text = "A^B"
            ' In ZPL a caret starts a command, and here it is refused before anything is printed.
            Assert.Contains("Caret character is not allowed!", Dialogs.Run(Sub() Click(f, "btnPrintOther_Click")))
            Assert.Empty(Server.Printed("A^B", 0))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LabelPrinting_ALabelCountWithDecimalsIsRefused()
        Using f As New frmPrintLabel()
            f.Show()
            CType(Find(f, "TabControl1"), TabControl).SelectedIndex = 3
            Find(f, "txtOther").Text = "DOCK-8"
            Find(f, "txtLabelQty4").Text = "1.5"
            ' A fractional label count is refused with one message and nothing is printed.
            Assert.Equal({"Invalid Label Qty"}, Dialogs.Run(Sub() Click(f, "btnPrintOther_Click")).ToArray())
            Assert.Empty(Server.Printed("^FDDOCK-8^FS", 0))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub LabelPrinting_LotLabelNeedsALotOfThePart()
        Using f As New frmPrintLabel()
            f.Show()
            CType(Find(f, "PartLookupBox1"), Control).Text = "SYR-250"
            ' The change handler is called by hand, since setting Text alone does not load the
            ' part's lots.
            Click(f, "PartLookupBox1_SelectedIndexChanged")
            Find(f, "txtLotNumber").Text = "L9999"
            Find(f, "txtSerialNumberQTY").Text = "5"
            Find(f, "txtLabelQty").Text = "1"
            ' L9999 is not a lot of SYR-250, so printing is refused; L2402 is, and prints one
            ' label.
            Assert.Contains("LotNumber is invalid for Selected Part", Dialogs.Run(Sub() Click(f, "btnPrint_Click")))
            Find(f, "txtLotNumber").Text = "L2402"
            Assert.Empty(Dialogs.Run(Sub() Click(f, "btnPrint_Click")))
            Assert.Single(Server.Printed("SYR-250  Lot L2402  x5", 1))
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub MassBinPrint_PrintsOneLabelPerBinInTheRange()
        ' Configures the generic mass-print form as a bin range: two text fields sent as StartBin
        ' and EndBin, labels from the MassBinPrint set, without print validation.
        Using f As New frmDynamicMassLabelPrint With {.custom1TextFieldLabel = "Starting Bin", .custom1TextFieldKeyName = "StartBin",
                                                      .custom2TextFieldLabel = "Ending Bin", .custom2TextFieldKeyName = "EndBin",
                                                      .labelsSet = "MassBinPrint", .bValidatePrint = False}
            f.Show()
            Find(f, "txtCustom1").Text = "A-01-01"
            Find(f, "txtCustom2").Text = "A-01-01-T1"
            Click(f, "btnPrint_Click")
            ' The range A-01-01 to A-01-01-T1 takes in two bins, so two labels; the second bin's
            ' label is printed once.
            Assert.Equal("The 2 labels were sent to the printer", Find(f, "lblErrorSuccess").Text)
            Assert.Single(Server.Printed("^FDA-01-01-T1^FS", 1))
            Find(f, "txtCustom1").Text = "ZZ"
            Find(f, "txtCustom2").Text = ""
            Click(f, "btnPrint_Click")
            ' A range matching no bins prints nothing and says so.
            Assert.Equal("There were no labels to print", Find(f, "lblErrorSuccess").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_BinShowsItsStock_UnknownBinIsReported()
        Using f As New frmLookup()
            f.Show()
            Dim cmb As ComboBox = Find(f, "cmbLookupType")
            ' Lookup type 2 is the bin lookup here; an unknown bin is reported on the label and
            ' opens no result form.
            cmb.SelectedValue = 2
            Find(f, "txtInput1").Text = "NO-SUCH"
            Click(f, "btnLookup_Click")
            Assert.StartsWith("Nothing found for NO-SUCH", Find(f, "lblMessage").Text)
            Assert.Empty(Application.OpenForms.OfType(Of frmLookupResult)())

            Find(f, "txtInput1").Text = "A-01-02"
            Click(f, "btnLookup_Click")
            Dim r As frmLookupResult = Application.OpenForms.OfType(Of frmLookupResult)().Single()
            Dim t As DataTable = CType(Find(r, "dgResult"), DataGrid).DataSource
            ' Sorted because the grid's order is not checked; SYR-250 appears in two rows of this
            ' bin.
            Assert.Equal({"GLV-100", "SYR-250", "SYR-250"}, t.Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("PartName"))).OrderBy(Function(x) x).ToArray())
            r.Close()
            f.Close()
        End Using
    End Sub

    ''' <summary>Tools > Lookup of the given type and input: the result form it opens (Nothing when none).</summary>
    Private Shared Function Look(ByVal f As frmLookup, ByVal lookupID As Integer, ByVal input As String) As frmLookupResult
        ' Selecting the type, entering the input and pressing Lookup as a user would.
        CType(Find(f, "cmbLookupType"), ComboBox).SelectedValue = lookupID
        Find(f, "txtInput1").Text = input
        Click(f, "btnLookup_Click")
        ' LastOrDefault would also return a result form left open by an earlier lookup, so callers
        ' close each result before the next lookup.
        Return Application.OpenForms.OfType(Of frmLookupResult)().LastOrDefault()
    End Function

    <Fact>
    Public Sub Lookup_PartShowsItsTextAndPicture()
        Using f As New frmLookup()
            f.Show()
            Dim r As frmLookupResult = Look(f, 1, "GLV-100")
            Assert.Contains("Description       :Nitrile gloves box", Find(r, "txtResult").Text)
            Assert.False(Find(r, "vwImgButton").Visible) ' no picture of this part
            r.Close()
            r = Look(f, 1, "012345000031") ' the UPC of PMP-900, which has a picture
            Assert.Contains("PartName          :PMP-900", Find(r, "txtResult").Text)
            Assert.Contains("OnHand            :7" & vbCrLf, Find(r, "txtResult").Text) ' its serialized units in bins
            Click(r, "vwImg_Click")
            Dim pic As frmViewPic = Application.OpenForms.OfType(Of frmViewPic)().Single()
            Dim img As Drawing.Image = CType(Find(pic, "picBox"), PictureBox).Image
            ' The picture is scaled to fit inside the viewer, within a 4-pixel margin across and
            ' 40 down.
            Assert.True(img IsNot Nothing AndAlso img.Width <= pic.Width - 4 AndAlso img.Height <= pic.Height - 40)
            pic.Close()
            r.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_AssetShowsItsPartAndBin()
        Using f As New frmLookup()
            f.Show()
            Dim r As frmLookupResult = Look(f, 3, "PMP0041")
            ' The exact text, including the padded field names and a CR LF after each line.
            Assert.Equal("SerialNumber      :PMP0041" & vbCrLf & "PartName          :PMP-900" & vbCrLf & "WHName            :A-01-01-T1" & vbCrLf, Find(r, "txtResult").Text)
            r.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_TransactionListsItsLines()
        Using f As New frmLookup()
            f.Show()
            Dim r As frmLookupResult = Look(f, 4, "SO-3001")
            Dim t As DataTable = CType(Find(r, "dgResult"), DataGrid).DataSource
            ' Each line is written as part, ordered quantity, then quantity done; unlike the bin
            ' lookup, the order of the lines is checked here.
            Assert.Equal({"GLV-100 10/10", "SYR-250 6/4"}, t.Rows.Cast(Of DataRow)().Select(Function(x) x("PartName") & " " & CDec(x("QTY")) & "/" & CDec(x("QTYDone"))).ToArray())
            r.Close()
        End Using
    End Sub

    ''' <summary>Runs the action; each modal form, once shown, gets the step given for its type (posted; then it is
    ''' closed if still open); a message is closed. Gives the texts of the messages.</summary>
    Private Shared Function Drive(ByVal action As Action, ByVal steps As Dictionary(Of Type, Action(Of Form))) As List(Of String)
        ' seen holds message texts, handled lets each form through once, and failed keeps the
        ' first exception a step threw.
        Dim seen As New List(Of String), handled As New HashSet(Of Form), failed As Exception = Nothing
        EachModal(action, Sub(m)
                              ' HashSet.Add gives False for a form already handled, so a form
                              ' reported again is skipped.
                              If Not m.Visible OrElse Not handled.Add(m) Then Exit Sub
                              ' A text is recorded whenever MessageText gives one, for forms with
                              ' a step as well as plain messages.
                              Dim text As String = MessageText(m, Nothing)
                              If text IsNot Nothing Then seen.Add(text)
                              ' Posted, so that a dialog the step opens is driven by later ticks.
                              Dim [step] As Action(Of Form) = If(steps.ContainsKey(m.GetType()), steps(m.GetType()), Sub(x)
                                                                                                                 End Sub)
                              m.BeginInvoke(Sub()
                                                Try
                                                    [step].Invoke(m)
                                                Catch ex As Exception
                                                    failed = If(failed, ex)
                                                End Try
                                                ' The form is closed after its step unless it is
                                                ' already disposed, so a step need not close its own
                                                ' dialog.
                                                If Not m.IsDisposed Then m.Close()
                                            End Sub)
                          End Sub)
        ' The first failure is wrapped with a prefix, keeping it as the inner exception; the
        ' collected texts are lost.
        If failed IsNot Nothing Then Throw New Exception("In a dialog: " & failed.Message, failed)
        Return seen
    End Function

    ''' <summary>In the attribute viewer: an asset by serial, Go, then a tap on the attribute's row; grid gets the rows.</summary>
    Private Shared Function ViewAsset(ByVal serial As String, ByVal attribute As String, ByVal grid As List(Of String)) As Action(Of Form)
        ' The step loads the asset, then moves the grid's current cell onto the attribute's row,
        ' which the viewer treats as a tap.
        Return Sub(v)
                   CType(Find(v, "ddDataType"), ComboBox).SelectedIndex = 0
                   Find(v, "txtWhat").Text = serial
                   Click(v, "cmdLoad_Click")
                   Dim dg As DataGrid = Find(v, "dgAttributes")
                   ' An unknown asset leaves the grid empty, so there is no row to tap.
                   If dg.DataSource Is Nothing Then Exit Sub
                   Dim t As DataTable = dg.DataSource
                   ' Select finds the attribute's row by name; the column switches between 1 and 2
                   ' so the current cell always changes and the viewer reacts even when it was
                   ' already on column 1.
                   dg.CurrentCell = New DataGridCell(t.Rows.IndexOf(t.Select("[Attb Name]='" & attribute & "'")(0)), If(dg.CurrentCell.ColumnNumber = 1, 2, 1))
                   ' Read after the tap returns, so the rows are the ones the viewer shows after
                   ' any edit the tap opened.
                   grid.AddRange(CType(dg.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("Attb Name")) & "=" & x("Attb Value").ToString()))
               End Sub
    End Function

    Private Function AttributeValue(ByVal attributeID As Integer, ByVal record As String) As String
        ' Option Strict Off lets the string be compared to the integer ID; SingleOrDefault gives
        ' Nothing when there is no row and throws when there are several.
        Return Server.Table("AttributeDetails").Elements().Where(Function(x) CStr(x.Element("AttributeID")) = attributeID And CStr(x.Element("RecordID")) = record).Select(Function(x) CStr(x.Element("Value"))).SingleOrDefault()
    End Function

    <Fact>
    Public Sub Lookup_AttributeEditedInTheEditorIsSavedOnTheServer()
        Dim grid As New List(Of String)
        Using f As New frmLookup()
            f.Show()
            For Each value As String In {"2026-11-30", "2026-12-15"} ' a first value is inserted, a second updates it
                grid.Clear()
                Dim steps As New Dictionary(Of Type, Action(Of Form)) From {
                    {GetType(frmAttributeViewer), ViewAsset("PMP0002", "Calibrated on", grid)},
                    {GetType(frmAttributeEditor), Sub(ed)
                                                      Assert.Equal("Calibrated on", Find(ed, "lblAttributeName").Text)
                                                      Find(ed, "txtAttribute").Text = value
                                                      Click(ed, "cmdSaveValue_Click")
                                                  End Sub}}
                Assert.Empty(Drive(Sub() Click(f, "cmdAttributeViewer_Click"), steps))
                ' The server row for attribute 12 of record 2 holds the value just saved.
                Assert.Equal(value, AttributeValue(12, "2"))
                ' The viewer's grid shows the new value, read by ViewAsset after the editor
                ' closed.
                Assert.Contains("Calibrated on=" & value, grid) ' the viewer reloads after the edit
            Next
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_AttributeViewerAsksForASerialAndRefusesAnUnknownOne()
        Using f As New frmLookup()
            f.Show()
            Dim steps As New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(frmAttributeViewer), Sub(v)
                                                  CType(Find(v, "ddDataType"), ComboBox).SelectedIndex = 0
                                                  ' Load with an empty serial gives the first message;
                                                  ' then an unknown serial gives the second and leaves
                                                  ' the grid empty.
                                                  Click(v, "cmdLoad_Click")
                                                  Find(v, "txtWhat").Text = "PMP9999"
                                                  Click(v, "cmdLoad_Click")
                                                  Assert.Null(CType(Find(v, "dgAttributes"), DataGrid).DataSource)
                                              End Sub}}
            Dim seen As List(Of String) = Drive(Sub() Click(f, "cmdAttributeViewer_Click"), steps)
            Assert.Equal("Missing value to lookup in the text box. Please enter a value.", seen(0))
            Assert.StartsWith("Asset was not found. Error: ", seen(1))
            ' The server's own error text is passed on inside the message.
            Assert.Contains("Asset -1 does not exist.", seen(1))
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_ReadOnlyAttributeIsLockedAndRefusedByTheServer()
        Using f As New frmLookup()
            f.Show()
            Dim steps As New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(frmAttributeViewer), ViewAsset("PMP0001", "Model", New List(Of String))},
                {GetType(frmAttributeEditor), Sub(ed)
                                                  ' The read-only value cannot be edited, and saving
                                                  ' is still refused by the server, leaving the stored
                                                  ' value unchanged.
                                                  Assert.False(Find(ed, "txtAttribute").Enabled)
                                                  Click(ed, "cmdSaveValue_Click")
                                              End Sub}}
            Assert.Contains("This attribute is read only.", Drive(Sub() Click(f, "cmdAttributeViewer_Click"), steps).Single())
            Assert.Equal("PMP-900 rev B", AttributeValue(13, "1"))
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_BinsOfAPartChosenInTheListFillTheCallersBox()
        Using f As New frmPartMove() ' Item Move's bin lookup (picLookup) opens the part's bin list
            f.Show()
            Find(f, "cmbPN").Text = "GLV-100"
            Dim bins As New List(Of String)
            Dim steps As New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(frmLookupItem), Sub(l)
                                             Dim dg As DataGrid = Find(l, "dgWHLocs")
                                             bins.AddRange(CType(dg.DataSource, DataTable).Rows.Cast(Of DataRow)().Select(Function(x) CStr(x("WHName")) & "=" & CDec(x("QTY"))))
                                             ' bins was filled in the grid's row order, so its
                                             ' index of "A-01-02=15" is that bin's row.
                                             dg.CurrentCell = New DataGridCell(bins.IndexOf("A-01-02=15"), 0)
                                             Click(l, "btnOK_Click")
                                         End Sub}}
            Assert.Empty(Drive(Sub() Click(f, "picLookup_Click"), steps))
            ' Sorted, since the order of the rows is not checked.
            Assert.Equal({"A-01-01=40", "A-01-02=15"}, bins.OrderBy(Function(x) x).ToArray())
            Assert.Equal("A-01-02", Find(f, "txtFrom").Text)
            f.Close()
        End Using
    End Sub

    <Fact>
    Public Sub Lookup_PartFoundByUpcFillsTheCallersBox_UnknownRefIsReported()
        ' Replaces all settings with this one, restored at the end; if an assertion fails first,
        ' the next test's constructor runs AfterLogin anyway.
        Settings = New DeviceSettings("BINMOVE_PART_LOOKUP=True", 1) ' the setting that shows Item Move's part lookup
        Using f As New frmPartMove()
            f.Show()
            Dim msgs As New List(Of String)
            Dim steps As New Dictionary(Of Type, Action(Of Form)) From {
                {GetType(frmPartLookup), Sub(l)
                                             For Each ref As String In {"999", "012345000048"}
                                                 Find(l, "txtRef").Text = ref
                                                 Click(l, "btnLookup_Click")
                                                 ' The label and the part name are joined, so an
                                                 ' unknown reference leaves an empty part name after
                                                 ' the space.
                                                 msgs.Add(Find(l, "lblMessage").Text & " " & Find(l, "txtPartName").Text)
                                             Next
                                             Click(l, "btnOK_Click")
                                         End Sub}}
            Assert.Empty(Drive(Sub() Click(f, "picPartLookup_Click"), steps))
            ' The first reference finds nothing, and the second, a UPC, finds TAPE-20, which OK
            ' passes back to Item Move's part box.
            Assert.Equal({"No part found for '999'. ", "Part Found TAPE-20"}, msgs.ToArray())
            Assert.Equal("TAPE-20", Find(f, "cmbPN").Text)
            f.Close()
        End Using
        SystemUtil.AfterLogin() ' the logged-in user's own settings again
    End Sub

    <Fact>
    Public Sub Settings_PrinterChosenFromTheListIsKeptInSettingsIni()
        Using f As New frmPrinterSettings()
            f.Show()
            Dim cb As ComboBox = Find(f, "CBPrinters")
            Assert.Equal(3, cb.Items.Count) ' blank + the two printers of the user's location
            ' Index 2 is the second of the location's printers, after the blank entry.
            cb.SelectedIndex = 2
            Click(f, "OkButton_Click")
        End Using
        Dim ini As String() = File.ReadAllLines(WarehouseServerFixture.HostIni.Replace("host.ini", "settings.ini"))
        Assert.Equal("127.0.0.1:9102", ini(0))
        Assert.Equal(Server.Host & "/Printing", ini(1))
        ' OK writes the choice to settings.ini and updates the printer address in memory.
        Assert.Equal("127.0.0.1:9102", SystemConstants.PrinterIP)
    End Sub

    <Fact>
    Public Sub Settings_TestButtonPrintsAZplAndACpclLabelWithItsLineEnds()
        Using f As New frmPrinterSettings()
            f.Show()
            ' The test labels go to the fixture's printer.
            Find(f, "txtIP").Text = "127.0.0.1:" & Server.PrinterPort
            Assert.Empty(Dialogs.Run(Sub() Click(f, "TestButton_Click")))
            f.Close()
        End Using
        Assert.Single(Server.Printed("This is a ZPL test.", 1))
        Assert.Contains("This is a CPCL test." & vbLf & "FORM" & vbLf & "PRINT", Server.Printed("This is a CPCL test.", 1).Single()) ' CR LF read back as LF
    End Sub
End Class

''' <summary>Label Printing against a server whose seed has no bin label template (WHLabel): the Bin tab hands the bin to
''' the local printing service (LOCAL_Printing), which prints a label of its own on its printer.</summary>
<Collection("WarehouseServer")>
Public Class LocalPrintingTests
    Implements IClassFixture(Of NoBinTemplateServerFixture)
    Private ReadOnly Server As NoBinTemplateServerFixture

    Public Sub New(ByVal server As NoBinTemplateServerFixture)
        Me.Server = server
        ' Same login as the other classes, then printing is pointed at this fixture's own printer
        ' and printing service.
        Login("picker1", "pick1")
        SystemUtil.WriteSettings("127.0.0.1:" & server.PrinterPort, server.Host & "/Printing")
    End Sub

    <Fact>
    Public Sub LabelPrinting_BinsWithoutATemplateArePrintedByTheLocalPrintingService()
        Using f As New frmPrintLabel()
            f.Show()
            ' Index 1 selects the tab that holds the bin box.
            CType(Find(f, "TabControl1"), TabControl).SelectedIndex = 1
            For Each bin As String In {"A-01-02", "B-02-01"}
                Find(f, "glkBin").Text = bin
                Assert.Empty(Dialogs.Run(Sub() Click(f, "btnPrintWHLocation_Click")))
                ' Each bin's label reaches the printer once, with the bin as field data.
                Assert.Single(Server.Printed("^FD" & bin & "^FS", 1))
            Next
            f.Close()
        End Using
    End Sub
End Class

''' <summary>The server stand-in started on its seed without the WHLabel template.</summary>
Public Class NoBinTemplateServerFixture
    Inherits WarehouseServerFixture

    Public Sub New()
        ' The base fixture is given "WHLabel", the template this seed leaves out.
        MyBase.New("WHLabel")
    End Sub
End Class
