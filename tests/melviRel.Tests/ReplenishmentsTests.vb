Option Strict Off
Imports System.Reflection
Imports System.Windows.Forms
Imports System.Xml.Linq
Imports CustomControls
Imports melviRel
Imports Xunit

''' <summary>
''' Replenishments (Bin Move / Put Away): start or resume a replenishment, pick parts, lots and assets
''' from their bins (onto a cart or not) and put them away into the bins that need them.
''' </summary>
<Collection("WarehouseServer")>
Public Class ReplenishmentsTests
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
        dsACTIVE_USER = WS.Support().UserLogin("picker1", "pick1")
        activeUserPermissionList = Nothing
        SystemUtil.AfterLogin()
    End Sub

    ''' <summary>Bin Move / Put Away > Replenishments, as the sub menu opens it.</summary>
    Private Function Open() As frmReplenishmentsAdv
        Using menu As New frmSubMenu2()
            menu.Show()
            Dim lb As Object = menu.lb
            For i As Integer = 0 To lb.Items.Count - 1
                If lb.Items(i).Text = "Replenishments" Then lb.SelectedIndex = i
            Next
        End Using
        Return Application.OpenForms.OfType(Of frmReplenishmentsAdv)().Single()
    End Function

    ''' <summary>Types text into a box and presses Enter there.</summary>
    Private Shared Sub Scan(ByVal box As TextBox, ByVal text As String)
        box.Text = text
        GetType(Control).GetMethod("OnKeyUp", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(box, {New KeyEventArgs(Keys.Enter)})
    End Sub

    Private Shared Sub Tap(ByVal item As SegmentedButtonItem)
        item.GetType().GetMethod("TriggerClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(item, {item.Parent, EventArgs.Empty})
    End Sub

    Private Shared Sub Press(ByVal button As Control)
        GetType(Control).GetMethod("OnClick", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(button, {EventArgs.Empty})
    End Sub

    ''' <summary>Checks the item of a list whose text is given, as a tap on it does.</summary>
    Private Shared Sub Check(ByVal list As ListBoxMobile, ByVal text As String)
        Dim i As Integer = Enumerable.Range(0, list.Items.Count).Single(Function(n) list.Items(n).Text = text)
        list.GetType().GetMethod("OnItemClicked", BindingFlags.NonPublic Or BindingFlags.Instance).Invoke(list, {i, False})
    End Sub

    Private Function Held(ByVal bin As String, ByVal part As String) As Decimal
        Dim binID As String = Server.Table("Bins").Elements().Single(Function(b) b.Element("WHName").Value = bin).Element("WarehouseLocationID").Value
        Dim partID As String = Server.Table("Parts").Elements().Single(Function(p) p.Element("PartName").Value = part).Element("PartID").Value
        Return Server.Table("Stock").Elements().Where(Function(s) s.Element("WarehouseLocationID").Value = binID AndAlso s.Element("PartID").Value = partID).Sum(Function(s) CDec(s.Element("QTY").Value))
    End Function

    <Fact>
    Public Sub GuidedReplenishmentPicksFromItsBinAndPutsAwayIntoTheBinThatNeedsIt()
        Dim source As Decimal = Held("A-01-01", "TAPE-20")
        Dim f As frmReplenishmentsAdv = Open()
        Dim shown As List(Of String) = Dialogs.Run(
            Sub()
            Assert.True(f.landingMenu.Visible)
            Tap(f.SeeBinBasedButton)
            Check(f.partListBox, "Part: TAPE-20")
            Press(f.startReplenishmentBtn)
            Assert.True(f.cartPanel.Visible)                      ' cart mode Prompt: asks for a cart
            f.cartYesNoBtn.SelectedIndex = 1                      ' No
            Tap(f.ContinueCartButton)

            Assert.True(f.guidedBinPanel.Visible)
            Assert.Equal("Scan Bin: A-01-01", f.scanFromBinLabel.Text)
            Scan(f.fromBinTextBox, "a-01-01")
            Assert.Equal("Scan Part: TAPE-20", f.scanPartLabel.Text)
            Assert.Equal("QTY Needed: 50", f.qtyNeededLabel.Text)
            Scan(f.partNameFromTextBox, "TAPE-20")
            Assert.Equal(String.Format("QTY In Bin: {0}", source), f.qtyInBinLabel1.Text)
            Scan(f.itemQTYFromTextBox, "30")
            Assert.Equal("QTY Needed: 20", f.qtyNeededLabel.Text)
            Assert.Equal(source - 30, Held("A-01-01", "TAPE-20"))
            Scan(f.itemQTYFromTextBox, "20")
            Assert.True(f.retrieveCompletePanel.Visible)

            Tap(f.ContinueReplenishmentRetrieveMenuBtn)
            Assert.Equal("Scan Part: TAPE-20", f.putAwayPartMessage.Text)
            Scan(f.putAwayPartNameTextBox, "TAPE-20")
            Assert.Equal("Scan Bin: PF-02", f.scanToBinMessage.Text)
            Scan(f.putAwayBinTextBox, "PF-02")
            Assert.Equal("QTY Needed: 50", f.putAwayItemQTYNeededLabel.Text)
            Scan(f.putAwayItemQTYTextBox, "50")
            Assert.True(f.replenishmentCompletePanel.Visible)
            End Sub)
        f.Close()
        Assert.Empty(shown)
        Assert.Equal(source - 50, Held("A-01-01", "TAPE-20"))
        Assert.Equal(50D, Held("PF-02", "TAPE-20"))
        Dim t As XElement = Server.Table("WarehouseTransfers").Elements().Last()
        Assert.Equal("picker1", t.Element("CreatedBy").Value)
        Assert.Equal("true", t.Element("Complete").Value)
    End Sub

End Class
