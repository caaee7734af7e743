' Stand-in for the support web service (proxy: 004_melviRel/src/WELMETEC_Support, class support).
'
' How every service of this stand-in is written (one file per proxy in Services/):
' - the class has the proxy class's name, <ServicePath(path of the proxy's Url)> and <WebService(Namespace:=the
'   namespace of the proxy's WebServiceBinding)>; Open:=True only where the program sends no Basic login.
' - a web method is a <WebMethod()> Public Function (or Sub) with the proxy method's name and its parameter names
'   and types: they are the element names on the wire. It returns what the proxy casts: a DataSet, a DataTable
'   with a TableName, or a class declared in the service's file with the proxy type's name and its public fields.
' - its data is Store.Data (Store.vb): Find/FindOne give rows, the method changes them, Reply/DataSetOf build the
'   tables and columns the program reads. New tables and columns go into seed.xml. A refusal the program shows:
'   Throw Refuse("message"). Answers come from the request and the data, never fixed.
<ServicePath("/WELMETEC_eTrack_ws/support.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/support")>
Public Class support
    Inherits WebService

    ''' <summary>The licence check: the device is recorded and always refused.</summary>
    <WebMethod()>
    Public Function AuthorizeDevice(ByVal uid As String, ByVal name As String) As Boolean
        Dim d As DataRow = Device(uid)
        d("Name") = name
        d("LastSeen") = Now
        Return False
    End Function

    <WebMethod()>
    Public Function LogAndGetExtraInfo(ByVal info As ExtraClientInfo) As ExtraServerInfo
        Dim d As DataRow = Device(info.DeviceUID)
        d("CurrentVersion") = info.CurrentVersion
        d("LastSeen") = Now
        Return New ExtraServerInfo With {.isBeta = d("isBeta").Equals(True)}
    End Function

    ''' <summary>The user row, the permissions of the user's group (Name, Flags) and the settings as one
    ''' "Name=Value;..." text in table Settings. A wrong name or password is refused.</summary>
    <WebMethod()>
    Public Function UserLogin(ByVal strUserName As String, ByVal strPassword As String) As DataSet
        Dim u As DataRow = FindOne("Users", "username", strUserName)
        If u Is Nothing OrElse Not String.Equals(u("password").ToString(), strPassword) Then Throw Refuse("Invalid username or password.")
        u("dtLogin") = Now
        Dim settings As New DataTable("Settings")
        settings.Columns.Add("Settings")
        settings.Rows.Add(String.Join(";", Find("Settings").Select(Function(s) s("Name") & "=" & s("Value"))))
        Return DataSetOf(Reply("User", {u}, "username", "FirstName", "LastName", "LocationID", "MainUsername", "dtLogin"),
                         Reply("Permissions", Find("Permissions", "GroupName", u("GroupName")), "Name", "Flags"),
                         settings)
    End Function

    <WebMethod()>
    Public Function GetMainUserName(ByVal shortUserName As String) As String
        Dim u As DataRow = FindOne("Users", "username", shortUserName)
        If u Is Nothing Then Throw Refuse("Unknown user " & shortUserName & ".")
        Return u("MainUsername").ToString()
    End Function

    <WebMethod()>
    Public Function ReasonCodes() As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("Reasons"), "Reason"))
    End Function

    Private Function Device(ByVal uid As String) As DataRow
        Dim d As DataRow = FindOne("Devices", "DeviceUID", uid)
        If d Is Nothing Then
            d = Data.Tables("Devices").Rows.Add(uid)
            d("isBeta") = False
        End If
        Return d
    End Function

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The bins holding assets of the same part as the serial (WHName, QTY); an unknown serial is refused.</summary>
    <WebMethod()>
    Public Function GetPartLocationsBySerialNumber(ByVal serialNumber As String) As DataSet
        Return AssetPartLocations(serialNumber, -1)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsBySerialNumberAndLocation(ByVal serialNumber As String, ByVal LocationID As Integer) As DataSet
        Return AssetPartLocations(serialNumber, LocationID)
    End Function

    ''' <summary>The bins holding stock of a part (WHName, QTY over all its lots), most first.</summary>
    <WebMethod()>
    Public Function GetPartLocationsByPartNumber(ByVal partNumber As String) As DataSet
        Return PartLocations(partNumber, -1)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartNumberAndLocationID(ByVal partNumber As String, ByVal LocationID As Integer) As DataSet
        Return PartLocations(partNumber, LocationID)
    End Function

    Private Function AssetPartLocations(ByVal serial As String, ByVal locationID As Integer) As DataSet
        Dim a As DataRow = FindOne("Assets", "SerialNumber", serial)
        If a Is Nothing Then Throw Refuse("Serial number " & serial & " not found.")
        Return BinQuantities(Find("Assets", "PartID", a("PartID")).Where(Function(x) Not IsDBNull(x("WarehouseLocationID"))).Select(Function(x) New KeyValuePair(Of Integer, Decimal)(CInt(x("WarehouseLocationID")), 1D)), locationID)
    End Function

    Private Function PartLocations(ByVal partName As String, ByVal locationID As Integer) As DataSet
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        If p Is Nothing Then Return BinQuantities(New KeyValuePair(Of Integer, Decimal)() {}, locationID)
        Return BinQuantities(Find("Stock", "PartID", p("PartID")).Select(Function(s) New KeyValuePair(Of Integer, Decimal)(CInt(s("WarehouseLocationID")), CDec(s("QTY")))), locationID)
    End Function

    ''' <summary>One row (WHName, QTY) per bin of the quantities given, within the location when one is given.</summary>
    Private Function BinQuantities(ByVal held As IEnumerable(Of KeyValuePair(Of Integer, Decimal)), ByVal locationID As Integer) As DataSet
        Dim t As New DataTable("PartLocations")
        t.Columns.Add("WHName")
        t.Columns.Add("QTY", GetType(Decimal))
        For Each g In held.GroupBy(Function(x) x.Key).Select(Function(x) New With {.Bin = FindOne("Bins", "WarehouseLocationID", x.Key), .Qty = x.Sum(Function(y) y.Value)}).OrderByDescending(Function(x) x.Qty)
            If g.Qty > 0 AndAlso (locationID < 0 OrElse g.Bin("LocationID").Equals(locationID)) Then t.Rows.Add(g.Bin("WHName"), g.Qty)
        Next
        Return DataSetOf(t)
    End Function


    ' --- Order Pick ---
    ''' <summary>The asset's ID, -1 for an unknown serial number.</summary>
    <WebMethod()>
    Public Function GetAssetIDBySerialNumber(ByVal strSerialNumber As String) As Double
        Dim a As DataRow = FindOne("Assets", "SerialNumber", strSerialNumber)
        Return If(a Is Nothing, -1, CDbl(a("AssetID")))
    End Function
    ' --- Work Orders, Build Kits, Break Kits ---
    ''' <summary>The enabled reason codes of a type (e.g. "Add Client Inventory").</summary>
    <WebMethod()>
    Public Function GetReasonCodes(ByVal ReasonCodeType As String) As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("ReasonCodes", "ReasonCodeType", ReasonCodeType, "bDisabled", False), "ReasonCodeID", "ReasonCodeTypeID", "ReasonCode", "bDisabled"))
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartID(ByVal partID As Double) As DataSet
        Return DataSetOf(Inventory.BinQuantities(CInt(partID)))
    End Function

    ''' <summary>Adds a quantity of an item (not lot or serial) part to a bin.</summary>
    <WebMethod()>
    Public Function InsertPartQTY5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Boolean
        Dim b As DataRow = BinNamed(strWareHouselocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Item" Then Throw Refuse(p("PartName") & " is tracked by " & Kind(p).ToLower() & ", not by quantity.")
        If dblQTY <= 0 Then Throw Refuse("The quantity must be greater than 0.")
        AddStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(dblQTY))
        Audit("Add Client Inventory", p("PartID"), b("WarehouseLocationID"), CDec(dblQTY), AuditReasonCodeID, AuditNotes)
        Return True
    End Function

    <WebMethod()>
    Public Function GetSerialNumber(ByVal AssetID As Integer) As String
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        Return If(a Is Nothing, "", CStr(a("SerialNumber")))
    End Function

    ''' <summary>Takes kits (of a kit part kept by quantity) out of a bin to break them down.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Item(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal Username As String) As Boolean
        Return BreakKit(dblPartID, strWareHouseLocation, -1, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Master_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal Username As String) As Boolean
        Return BreakKit(dblPartID, strWareHouseLocation, CInt(ClientLocationID), dblQTY)
    End Function

    ''' <summary>Takes kits of one lot (of a kit part kept by lot) out of a bin to break them down; empty when done,
    ''' else why not.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
        Return BreakKitLot(dblPartID, lotLocation, -1, lotNumber, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Master_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
        Return BreakKitLot(dblPartID, lotLocation, CInt(ClientLocationID), lotNumber, dblQTY)
    End Function

    ''' <summary>Takes a serialized kit out of its bin to break it down; False when it is no kit or in no bin.</summary>
    <WebMethod()>
    Public Function KitBreak_Master_Asset(ByVal assetID As Integer, ByVal Username As String) As Boolean
        Dim a As DataRow = FindOne("Assets", "AssetID", assetID)
        If a Is Nothing OrElse IsDBNull(a("WarehouseLocationID")) OrElse FindOne("KitParts", "KitPartID", a("PartID")) Is Nothing Then Return False
        a("WarehouseLocationID") = DBNull.Value
        Return True
    End Function

    ''' <summary>Puts a component (kept by quantity) of a broken kit into a bin.</summary>
    <WebMethod()>
    Public Function KitBreak_Child_Item(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
        Return PutBack(dblPartID, strWareHouselocation, -1, dblQTY)
    End Function

    <WebMethod()>
    Public Function KitBreak_Child_Item_AtLocation(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal ClientLocationID As Double, ByVal dblQTY As Double, ByVal UserName As String) As Boolean
        Return PutBack(dblPartID, strWareHouselocation, CInt(ClientLocationID), dblQTY)
    End Function

    ''' <summary>Puts a serialized component of a broken kit into a bin (a new asset for a new serial); its AssetID, -1
    ''' when the serial is already in a bin. The proxy sends this call's parameters bare.</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function KitBreak_Child_Asset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal userName As String) As Double
        Return PutBackAsset(dblPartID, strSerialNumber, strWarehouseLocation, -1)
    End Function

    <WebMethod()>
    Public Function KitBreak_Child_Asset_AtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal userName As String) As Double
        Return PutBackAsset(dblPartID, strSerialNumber, strWarehouseLocation, CInt(ClientLocationID))
    End Function

    ''' <summary>A bin by name, of the location when one is given (locationID >= 0).</summary>
    Private Function BinAt(ByVal name As String, ByVal locationID As Integer) As DataRow
        Dim b As DataRow = BinNamed(name)
        If locationID >= 0 AndAlso Not b("LocationID").Equals(locationID) Then Throw Refuse("Bin " & name & " is not in this location.")
        Return b
    End Function

    Private Function BreakKit(ByVal kitPartID As Double, ByVal bin As String, ByVal locationID As Integer, ByVal qty As Double) As Boolean
        Dim b As DataRow = BinAt(bin, locationID)
        Dim p As DataRow = PartRow(kitPartID)
        If FindOne("KitParts", "KitPartID", p("PartID")) Is Nothing Then Throw Refuse(p("PartName") & " is not a kit.")
        If Kind(p) <> "Item" OrElse qty <= 0 Then Return False
        TakeStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(qty))
        Return True
    End Function

    Private Function BreakKitLot(ByVal kitPartID As Double, ByVal bin As String, ByVal locationID As Integer, ByVal lotNumber As String, ByVal qty As Double) As String
        Try
            Dim b As DataRow = BinAt(bin, locationID)
            Dim p As DataRow = PartRow(kitPartID)
            If FindOne("KitParts", "KitPartID", p("PartID")) Is Nothing OrElse Kind(p) <> "Lot" Then Return p("PartName") & " is no kit kept by lot."
            Dim l As DataRow = LotRow(p("PartID"), lotNumber)
            If l Is Nothing Then Return "Lot " & lotNumber & " of " & p("PartName") & " does not exist."
            If qty <= 0 Then Return "The quantity must be greater than 0."
            TakeStock(b("WarehouseLocationID"), p("PartID"), l("LotID"), CDec(qty))
            Return ""
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

    Private Function PutBack(ByVal partID As Double, ByVal bin As String, ByVal locationID As Integer, ByVal qty As Double) As Boolean
        Dim b As DataRow = BinAt(bin, locationID)
        Dim p As DataRow = PartRow(partID)
        If Kind(p) <> "Item" OrElse qty <= 0 Then Return False
        AddStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(qty))
        Return True
    End Function

    Private Function PutBackAsset(ByVal partID As Double, ByVal serial As String, ByVal bin As String, ByVal locationID As Integer) As Double
        Dim b As DataRow = BinAt(bin, locationID)
        Dim p As DataRow = PartRow(partID)
        If Kind(p) <> "Asset" Then Throw Refuse(p("PartName") & " is not a serialized part.")
        Dim sn As String = If(serial, "").Trim()
        If sn = "" Then Throw Refuse("A serial number is needed.")
        Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
        If a IsNot Nothing AndAlso Not a("PartID").Equals(p("PartID")) Then Throw Refuse("Serial " & sn & " belongs to part " & PartRow(a("PartID"))("PartName") & ".")
        If a IsNot Nothing AndAlso Not IsDBNull(a("WarehouseLocationID")) Then Return -1
        If a Is Nothing Then a = Data.Tables("Assets").Rows.Add(NextID("Assets", "AssetID"), p("PartID"), sn)
        a("WarehouseLocationID") = b("WarehouseLocationID")
        Return CDbl(a("AssetID"))
    End Function

End Class

Public Class ExtraClientInfo
    Public DeviceUID As String
    Public CurrentVersion As String
End Class

Public Class ExtraServerInfo
    Public isBeta As Boolean
End Class
