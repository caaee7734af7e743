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

    ' --- Add and Remove Client Inventory ---
    ''' <summary>The enabled reason codes of a type (e.g. "Add Client Inventory").</summary>
    <WebMethod()>
    Public Function GetReasonCodes(ByVal ReasonCodeType As String) As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("ReasonCodes", "ReasonCodeType", ReasonCodeType, "bDisabled", False), "ReasonCodeID", "ReasonCodeTypeID", "ReasonCode", "bDisabled"))
    End Function

    ''' <summary>Adds a quantity of an item (not lot or serial) part to a bin.</summary>
    <WebMethod()>
    Public Function InsertPartQTY5(ByVal dblPartID As Double, ByVal strWareHouselocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Boolean
        Dim b As DataRow = BinNamed(strWareHouselocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Item" Then Throw Refuse(p("PartName") & " is tracked by " & Kind(p).ToLower() & ", not by quantity.")
        If dblQTY <= 0 Then Throw Refuse("The quantity must be greater than 0.")
        Inventory.AddStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(dblQTY))
        Audit("Add Client Inventory", p("PartID"), b("WarehouseLocationID"), CDec(dblQTY), AuditReasonCodeID, AuditNotes)
        Return True
    End Function

    ''' <summary>Puts an asset into a bin: a new serial becomes a new asset, one out of the warehouse is re-added;
    ''' -1 when the serial is already in a bin. The proxy sends this call's parameters bare (no wrapper element).</summary>
    <WebMethod(), SoapDocumentMethod(ParameterStyle:=SoapParameterStyle.Bare)>
    Public Function AddReaddAssetAtLocation3(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal IntegrationOut As Boolean, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer, ByVal WorkOrderID As Integer) As Double
        Dim b As DataRow = BinNamed(strWarehouseLocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Asset" Then Throw Refuse(p("PartName") & " is not a serialized part.")
        Dim sn As String = If(strSerialNumber, "").Trim()
        If sn = "." Then sn = p("PartName") & "-" & NextID("Assets", "AssetID").ToString("00000")
        Dim a As DataRow = FindOne("Assets", "SerialNumber", sn)
        If a IsNot Nothing AndAlso Not a("PartID").Equals(p("PartID")) Then Throw Refuse("Serial " & sn & " belongs to part " & PartRow(a("PartID"))("PartName") & ".")
        If a IsNot Nothing AndAlso Not IsDBNull(a("WarehouseLocationID")) Then Return -1
        If a Is Nothing Then a = Data.Tables("Assets").Rows.Add(NextID("Assets", "AssetID"), p("PartID"), sn)
        a("WarehouseLocationID") = b("WarehouseLocationID")
        Audit("Add Client Inventory", p("PartID"), b("WarehouseLocationID"), 1, AuditReasonCodeID, AuditNotes)
        Return CDbl(a("AssetID"))
    End Function

    <WebMethod()>
    Public Function GetSerialNumber(ByVal AssetID As Integer) As String
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        Return If(a Is Nothing, "", CStr(a("SerialNumber")))
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartID(ByVal partID As Double) As DataSet
        Return DataSetOf(BinQuantities(CInt(partID)))
    End Function

    <WebMethod()>
    Public Function RemoveClientPartQTY4(ByVal dblPartID As Double, ByVal strWareHouseLocation As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
        Dim b As DataRow = BinNamed(strWareHouseLocation)
        Dim p As DataRow = PartRow(dblPartID)
        If Kind(p) <> "Item" OrElse dblQTY <= 0 Then Return False
        TakeStock(b("WarehouseLocationID"), p("PartID"), Nothing, CDec(dblQTY))
        Audit("Remove Client Inventory", p("PartID"), b("WarehouseLocationID"), -CDec(dblQTY), AuditReasonCodeID, AuditNotes)
        Return True
    End Function

    ''' <summary>Takes a quantity of one lot out of a bin; the answer is empty, or what went wrong.</summary>
    <WebMethod()>
    Public Function RemoveClientLotQTY4(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As String
        Try
            Dim b As DataRow = BinNamed(lotLocation)
            Dim l As DataRow = LotRow(CInt(dblPartID), lotNumber)
            If l Is Nothing OrElse OnHand(b("WarehouseLocationID"), l("PartID"), l("LotID")) = 0 Then Return "Lot '" & lotNumber & "' is not in bin " & b("WHName") & "."
            If dblQTY <= 0 Then Return "The quantity must be greater than 0."
            TakeStock(b("WarehouseLocationID"), l("PartID"), l("LotID"), CDec(dblQTY))
            Audit("Remove Client Inventory", l("PartID"), b("WarehouseLocationID"), -CDec(dblQTY), AuditReasonCodeID, AuditNotes)
            Return ""
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

    ''' <summary>The asset's ID, -1 for an unknown serial number.</summary>
    <WebMethod()>
    Public Function GetAssetIDBySerialNumber(ByVal strSerialNumber As String) As Double
        Dim a As DataRow = FindOne("Assets", "SerialNumber", strSerialNumber)
        Return If(a Is Nothing, -1, CDbl(a("AssetID")))
    End Function

    ''' <summary>Takes an asset out of the warehouse (it keeps its serial and can be re-added); False when it is in no bin.</summary>
    <WebMethod()>
    Public Function RemoveClientAssetFromWarehouse4(ByVal assetID As Integer, ByVal AuditNotes As String, ByVal AuditReasonCodeID As Integer) As Boolean
        Dim a As DataRow = FindOne("Assets", "AssetID", assetID)
        If a Is Nothing OrElse IsDBNull(a("WarehouseLocationID")) Then Return False
        Audit("Remove Client Inventory", a("PartID"), a("WarehouseLocationID"), -1, AuditReasonCodeID, AuditNotes)
        a("WarehouseLocationID") = DBNull.Value
        Return True
    End Function

End Class

Public Class ExtraClientInfo
    Public DeviceUID As String
    Public CurrentVersion As String
End Class

Public Class ExtraServerInfo
    Public isBeta As Boolean
End Class
