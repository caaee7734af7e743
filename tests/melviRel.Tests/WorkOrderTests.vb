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
    Private Const Flags As BindingFlags = BindingFlags.Public Or BindingFlags.NonPublic Or BindingFlags.Instance
    Private ReadOnly Server As WarehouseServerFixture

    Public Sub New(ByVal server As WarehouseServerFixture)
        Me.Server = server
    End Sub

    Friend Shared Function Field(ByVal obj As Object, ByVal name As String) As Object
        Dim f As FieldInfo = obj.GetType().GetField(name, Flags)
        Return If(f Is Nothing, obj.GetType().GetProperty(name, Flags).GetValue(obj, Nothing), f.GetValue(obj))
    End Function

    ''' <summary>Types into a box and presses Enter, as a scanner does (a combo takes each key).</summary>
    Friend Shared Sub Scan(ByVal box As Control, ByVal text As String)
        box.Focus()
        Dim press As MethodInfo = GetType(Control).GetMethod("OnKeyPress", Flags)
        If TypeOf box Is ComboBox Then
            For Each ch As Char In text
                press.Invoke(box, New Object() {New KeyPressEventArgs(ch)})
            Next
        Else
            box.Text = text
        End If
        press.Invoke(box, New Object() {New KeyPressEventArgs(ChrW(13))})
    End Sub

    ''' <summary>Runs an action; each modal dialog it opens is handed to answer (True: handled) or else closed. Gives
    ''' the dialogs seen (a message box's text, else the form's type).</summary>
    Friend Shared Function WithDialogs(ByVal action As Action, Optional ByVal answer As Func(Of Form, Boolean) = Nothing) As List(Of String)
        Dim seen As New List(Of String)
        Dim busy As Boolean
        Dim t As New Timer With {.Interval = 100}
        AddHandler t.Tick, Sub()
                               If busy Then Return
                               busy = True
                               For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                   If f.Modal AndAlso f.Visible Then
                                       Dim msg As FieldInfo = f.GetType().GetField("msgbox_text", BindingFlags.NonPublic Or BindingFlags.Instance)
                                       seen.Add(If(msg Is Nothing, f.GetType().Name, CStr(msg.GetValue(f))))
                                       If answer Is Nothing OrElse Not answer(f) Then f.Close()
                                   End If
                               Next
                               busy = False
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

    Friend Shared Function Login() As frmMenu
        Dim splash As New frmSplash
        CType(Field(splash, "txtUserName"), TextBox).Text = "picker1"
        CType(Field(splash, "txtPassword"), TextBox).Text = "pick1"
        Click(splash, "picLogin_Click")
        Return CType(Field(splash, "frm"), frmMenu)
    End Function

    Friend Shared Function Choose(ByVal menu As Form, ByVal item As String) As Form
        Dim lb As Object = Field(menu, "lb")
        For i As Integer = 0 To lb.Items.Count - 1
            If lb.Items(i).Text = item Then lb.SelectedIndex = i
        Next
        Return CType(Field(menu, "frm"), Form)
    End Function

    Friend Function Rows(ByVal table As String) As IEnumerable(Of XElement)
        Return Server.Table(table).Elements(table)
    End Function

    Friend Function Value(ByVal table As String, ByVal key As String, ByVal id As String, ByVal column As String) As String
        Dim r As XElement = Rows(table).First(Function(e) e.Element(key).Value = id)
        Return If(r.Element(column) Is Nothing, Nothing, r.Element(column).Value)
    End Function

    Friend Function StockOf(ByVal bin As String, ByVal part As String) As Decimal
        Return Rows("Stock").Where(Function(e) e.Element("WarehouseLocationID").Value = bin AndAlso e.Element("PartID").Value = part).Sum(Function(e) CDec(e.Element("QTY").Value))
    End Function

    <Fact>
    Public Sub WorkOrder_OpensAndPicksItsLines()
        Dim menu As frmMenu = Login()
        Dim inventory As Form = Choose(menu, "Inventory")
        Try
            Dim wo As frmWorkOrder = Nothing
            Dim seen As List(Of String) = WithDialogs(Sub() wo = CType(Choose(inventory, "Work Orders"), frmWorkOrder),
                                                      Function(f)
                                                          If TypeOf f IsNot frmWorkOrderSearch Then Return False
                                                          Scan(Field(f, "txtWorkOrderName"), "5001")
                                                          Click(f, "btnOpen_Click")
                                                          Return True
                                                      End Function)
            Assert.Equal({"frmWorkOrderSearch"}, seen)
            Assert.Equal("WO-5001", Field(wo, "lblWONumber").Text)
            Assert.Equal("Acme Medical", Field(wo, "lblClientName").Text)
            Assert.Equal("Open", Field(wo, "ddStatus").Text)

            Dim gloves As Decimal = StockOf("1", "1"), lot As Decimal = StockOf("2", "2")
            Field(wo, "TabControl1").SelectedIndex = 2
            Dim part As Control = Field(wo, "cmbPartNumber"), bin As Control = Field(wo, "txtBin"), entry As Control = Field(wo, "txtQtySN")
            Scan(part, "GLV-100")
            Scan(bin, "A-01-01")
            Scan(entry, "3")
            Assert.Equal("Saved...", Field(wo, "lblMessage").Text)
            Scan(part, "SYR-250")
            Scan(bin, "A-01-02")
            seen = WithDialogs(Sub() Scan(entry, "L2401"),
                               Function(f)
                                   If TypeOf f IsNot frmPickOrderLotInfo Then Return False
                                   Assert.Equal("5", Field(f, "txtQty").Text)
                                   Field(f, "txtQty").Text = "2"
                                   Click(f, "btnOk_Click")
                                   Return True
                               End Function)
            Assert.Equal({"frmPickOrderLotInfo"}, seen)
            Scan(part, "PMP-900")
            Scan(bin, "A-01-02")
            Scan(entry, "PMP0051")
            Assert.Equal("Saved...", Field(wo, "lblMessage").Text)
            Assert.Equal(gloves - 3, StockOf("1", "1"))
            Assert.Equal(lot - 2, StockOf("2", "2"))
            Assert.Null(Value("Assets", "SerialNumber", "PMP0051", "WarehouseLocationID"))
            Assert.Equal({"3", "2", "1"}, Rows("WorkOrderLines").Where(Function(l) l.Element("WorkOrderID").Value = "1").Select(Function(l) CDec(l.Element("QTYPicked").Value).ToString()).ToArray())
        Finally
            inventory.Close()
            menu.Close()
        End Try
    End Sub

End Class
