' Stand-in for the parts web service (proxy: 004_melviRel/src/WELMETEC_Parts). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/parts.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>
Public Class parts
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The part's ID, -1 for an unknown name.</summary>
    <WebMethod()>
    Public Function PartID(ByVal partName As String) As Double
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        Return If(p Is Nothing, -1, CDbl(p("PartID")))
    End Function

    <WebMethod()>
    Public Function PartName(ByVal partId As Integer) As String
        Dim p As DataRow = FindOne("Parts", "PartID", partId)
        If p Is Nothing Then Throw Refuse("Part " & partId & " does not exist.")
        Return CStr(p("PartName"))
    End Function

    ''' <summary>The part lookup box's list: up to numb parts whose name begins with the filter.</summary>
    <WebMethod()>
    Public Function SimpleFilteredPartNumberList(ByVal filter As String, ByVal numb As Integer) As DataSet
        Dim rows = Find("Parts").Where(Function(p) CStr(p("PartName")).StartsWith(If(filter, "").Trim(), StringComparison.OrdinalIgnoreCase)).OrderBy(Function(p) CStr(p("PartName"))).Take(Math.Abs(numb))
        Return DataSetOf(Reply("Parts", rows, "PartID", "PartName", "Description"))
    End Function

    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault(ByVal PartId As Integer, ByVal Action As String, ByVal DocumentDetailID As Integer?) As DataSet
        Return Units(PartId, Action)
    End Function

    Private Function Units(ByVal partID As Integer, ByVal action As String) As DataSet
        Dim t As DataTable = NewTable("Table", "PartUnitOfMeasureID:int,PartID:int,UnitOfMeasure,UnitMultiplier:decimal,RowNum:int")
        For Each u As DataRow In Find("UnitsOfMeasure", "PartID", partID)
            t.Rows.Add(u("PartUnitOfMeasureID"), partID, u("UnitOfMeasure"), u("UnitMultiplier"), t.Rows.Count + 1)
        Next
        If action Is Nothing Then Return DataSetOf(t)
        Return DataSetOf(t, Reply("Table1", Find("UnitsOfMeasure", "PartID", partID, "DefaultAction", action), "UnitOfMeasure"))
    End Function

    <WebMethod()>
    Public Function PartIDFromAssetID(ByVal AssetID As Integer) As Integer
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        Return CInt(a("PartID"))
    End Function

    ''' <summary>The bin an asset is in (no row when it is in none).</summary>
    <WebMethod()>
    Public Function AssetWarehouseLocation(ByVal SerialNumber As String) As DataSet
        Dim a As DataRow = FindOne("Assets", "SerialNumber", SerialNumber)
        Dim bins As List(Of DataRow) = If(a Is Nothing, New List(Of DataRow), Find("Bins", "WarehouseLocationID", a("WarehouseLocationID")))
        Dim t As DataTable = Reply("Location", bins, "WHName", "WarehouseLocationID")
        t.Columns("WHName").ColumnName = "Bin"
        Return DataSetOf(t)
    End Function
    ' --- Label Printing, Lookup ---
    <WebMethod()>
    Public Function PartRequires(ByVal PartID As Integer) As PartType
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing Then Throw Refuse("Part " & PartID & " does not exist.")
        Return If(p("IsSerialized").Equals(True), PartType.Asset, If(p("IsLot").Equals(True), PartType.Lot, PartType.Item))
    End Function

    <WebMethod()>
    Public Function LotExistForPart(ByVal PartId As Integer, ByVal LotNumber As String) As Boolean
        Return FindOne("Lots", "PartID", PartId, "LotNumber", LotNumber) IsNot Nothing
    End Function

    ''' <summary>A part by UPC or name; without one, message says so and the table is empty.</summary>
    <WebMethod()>
    Public Function PartLookup(ByVal ref As String, ByRef message As String) As DataSet
        Dim p As DataRow = If(FindOne("Parts", "UPC", ref), FindOne("Parts", "PartName", ref))
        message = If(p Is Nothing, "No part found for '" & ref & "'.", "")
        Return DataSetOf(Reply("Part", If(p Is Nothing, New DataRow() {}, {p}), "PartID", "PartName", "Description", "UPC"))
    End Function

    ''' <summary>The part's units (Table: PartUnitOfMeasureID, PartID, UnitOfMeasure, UnitMultiplier, RowNum); WithDefault:
    ''' Table1 names the unit used by default for the action.</summary>
    <WebMethod()>
    Public Function GetPartUnitOfMeasures(ByVal PartId As Integer) As DataSet
        Return Units(PartId, Nothing)
    End Function

    <WebMethod()>
    Public Function GetPartUnitOfMeasuresWithDefault2(ByVal PartId As Integer, ByVal Action As UoMActions, ByVal DocumentDetailID As Integer?) As DataSet
        Return Units(PartId, Action.ToString())
    End Function

    ''' <summary>The bins that hold the part (WHName, QTY); IsPutAwayBin stays empty for the device to mark added bins.</summary>
    <WebMethod()>
    Public Function PartWarehouseLocations(ByVal partID As String) As DataSet
        Return Holding(CInt(partID), Nothing)
    End Function

    <WebMethod()>
    Public Function PartWarehouseLocationsByLocation(ByVal partID As String, ByVal ClientLocationID As Integer) As DataSet
        Return Holding(CInt(partID), ClientLocationID)
    End Function

    Private Function Holding(ByVal partID As Integer, ByVal locationID As Integer?) As DataSet
        Dim t As DataTable = NewTable("Table", "WHName,PartName,QTY:decimal,IsPutAwayBin")
        Dim name As Object = FindOne("Parts", "PartID", partID)("PartName")
        For Each r As DataRow In PartLocations(partID, locationID).Tables(0).Rows
            t.Rows.Add(r("WHName"), name, r("QTY"))
        Next
        Return DataSetOf(t)
    End Function

    <WebMethod()>
    Public Function PartDescription(ByVal partId As Integer) As String
        Return Convert.ToString(PartRow(partId)("Description"))
    End Function

    <WebMethod()>
    Public Function PartExistsAtWarehouseLocation(ByVal partID As String, ByVal Bin As String) As Boolean
        Dim b As DataRow = FindOne("Bins", "WHName", If(Bin, "").Trim())
        Return b IsNot Nothing AndAlso IsNumeric(partID) AndAlso PartsIn(b("WarehouseLocationID")).Contains(CInt(partID))
    End Function

    <WebMethod()>
    Public Function LotNumberByLotID(ByVal LotID As Integer) As String
        Dim l As DataRow = FindOne("Lots", "LotID", LotID)
        Return If(l Is Nothing, "", CStr(l("LotNumber")))
    End Function

    ' --- Work Orders, Build Kits, Break Kits ---
    ''' <summary>The expiry of a part's lot (short date), Nothing when the lot or its date is unknown.</summary>
    <WebMethod()>
    Public Function GetLotExpireDate(<Xml.Serialization.XmlElement("PartName")> ByVal name As String, ByVal LotNumber As String) As String
        Dim p As DataRow = PartByText(name)
        Dim l As DataRow = If(p Is Nothing, Nothing, LotRow(p("PartID"), LotNumber))
        Return If(l Is Nothing OrElse IsDBNull(l("ExpirationDate")), Nothing, CDate(l("ExpirationDate")).ToShortDateString())
    End Function

    ''' <summary>The parts that are kits (have components).</summary>
    <WebMethod()>
    Public Function PartsWithKitsList() As DataSet
        Dim kits As List(Of Object) = Find("KitParts").Select(Function(k) k("KitPartID")).Distinct().ToList()
        Return DataSetOf(Reply("Table", Find("Parts").Where(Function(p) kits.Contains(p("PartID"))).OrderBy(Function(p) CStr(p("PartName"))), "PartID", "PartName"))
    End Function

    ''' <summary>The components of a kit and the quantity of each in one kit (a dynamic one's usual quantity).</summary>
    <WebMethod()>
    Public Function KitInfo(ByVal partID As Double) As DataSet
        Return DataSetOf(TableOf("Table", "PartID:Int32,PartName,QTY:Decimal", Find("KitParts", "KitPartID", CInt(partID)).Select(Function(k) New Object() {
            k("PartID"), PartRow(k("PartID"))("PartName"), If(IsDBNull(k("QTY")), CDec(k("UsualQty")), k("QTY"))})))
    End Function

    ''' <summary>A kit request against a WIP bin: its components (table 0: quantity per kit, none when dynamic, and
    ''' what the bin holds) and the request (table 1: kit part, what it requires, requested and built). A kit without
    ''' components gives table 0 alone.</summary>
    <WebMethod()>
    Public Function KitRequestDetailInfo(ByVal KitRequestID As Integer, ByVal WHLocID As Integer) As DataSet
        Dim req As DataRow = Request(KitRequestID)
        Dim kit As DataRow = PartRow(req("PartID"))
        Dim comps As List(Of DataRow) = Find("KitParts", "KitPartID", kit("PartID"))
        Dim material As DataTable = TableOf("Material", "PartID:Int32,PartName,KitQty:Decimal,WIP Loc Qty:Decimal,RequiresSerialNumber:Boolean,RequiresLot:Boolean", comps.Select(Function(k) As Object()
            Dim p As DataRow = PartRow(k("PartID"))
            Return {p("PartID"), p("PartName"), k("QTY"), InWip(WHLocID, p), Kind(p) = "Asset", Kind(p) = "Lot"}
        End Function))
        If comps.Count = 0 Then Return DataSetOf(material)
        Return DataSetOf(material, TableOf("Request", "KitRequestID:Int32,PartID:Int32,PartName,QTY:Decimal,QTYBuilt:Decimal,RequiresSerialNumber:Boolean,RequiresLot:Boolean,IsStrictKitting:Boolean",
            {New Object() {req("KitRequestID"), kit("PartID"), kit("PartName"), req("QTY"), req("QTYBuilt"), Kind(kit) = "Asset", Kind(kit) = "Lot", FindOne("StrictKits", "KitPartID", kit("PartID")) IsNot Nothing}}))
    End Function

    ''' <summary>Builds kits of a request (not lot kits) in the WIP bin: takes their components out of the bin and puts
    ''' the kits in. A serialized kit is built one at a time under its serial number ('.' or none: a new one); the
    ''' answer is its AssetID (0 for other kits).</summary>
    <WebMethod()>
    Public Function BuildKitParts2(ByVal KitRequestID As String, ByVal QtyToBuild As Double, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal SerialNumber As String) As Integer
        Dim kit As DataRow = PartRow(Request(KitRequestID)("PartID"))
        If Kind(kit) = "Lot" Then Throw Refuse(kit("PartName") & " is built by lot.")
        Dim sn As String = If(SerialNumber, "").Trim()
        If Kind(kit) = "Asset" Then
            If QtyToBuild <> 1 Then Throw Refuse("A serialized kit is built one at a time.")
            If sn = "" OrElse sn = "." Then sn = kit("PartName") & "-" & NextID("Assets", "AssetID").ToString("00000")
            If FindOne("Assets", "SerialNumber", sn) IsNot Nothing Then Throw Refuse("Serial number " & sn & " already exists.")
        End If
        Dim bin As DataRow = Build(KitRequestID, CDec(QtyToBuild), WarehouseLocationID, DynamicPartIDs, DynamicPartQTYs)
        If Kind(kit) = "Item" Then
            Inventory.AddStock(bin("WarehouseLocationID"), kit("PartID"), Nothing, CDec(QtyToBuild))
            Return 0
        End If
        Dim id As Integer = NextID("Assets", "AssetID")
        Data.Tables("Assets").Rows.Add(id, kit("PartID"), sn, bin("WarehouseLocationID"))
        Return id
    End Function

    ''' <summary>Builds lot kits of a request in the WIP bin into a lot ('.' : a new lot number); a new lot takes the
    ''' expiry given. Refusals come back in the result's errors.</summary>
    <WebMethod()>
    Public Function BuildKitPartsLot4(ByVal KitRequestID As String, ByVal QtyToBuild As Decimal, ByVal WarehouseLocationID As Integer, ByVal UserName As String, ByVal DynamicPartIDs As String, ByVal DynamicPartQTYs As String, ByVal LotNumber As String, ByVal info As LotReceiveInformation) As LotReceiveResult
        Dim r As New LotReceiveResult
        Try
            Dim kit As DataRow = PartRow(Request(KitRequestID)("PartID"))
            If Kind(kit) <> "Lot" Then Throw Refuse(kit("PartName") & " is not built by lot.")
            Dim ln As String = If(LotNumber, "").Trim()
            If ln = "" Then Throw Refuse("A lot number is needed.")
            If ln = "." Then ln = "LOT" & NextID("Lots", "LotID").ToString("00000")
            Dim l As DataRow = LotRow(kit("PartID"), ln)
            If l Is Nothing AndAlso (info Is Nothing OrElse Not IsDate(info.dtExpires)) Then
                r.ExpiresError = "Enter the expiry date of the new lot."
                Return r
            End If
            Dim bin As DataRow = Build(KitRequestID, QtyToBuild, WarehouseLocationID, DynamicPartIDs, DynamicPartQTYs)
            If l Is Nothing Then
                l = LotRow(kit("PartID"), ln, True)
                l("ExpirationDate") = CDate(info.dtExpires)
            End If
            Inventory.AddStock(bin("WarehouseLocationID"), kit("PartID"), l("LotID"), QtyToBuild)
            r.LotID = l("LotID")
            r.Info = "Built " & QtyToBuild & " of " & kit("PartName") & " lot " & ln & " in " & bin("WHName") & "."
        Catch ex As SoapException
            r.OtherError = ex.Message
        End Try
        Return r
    End Function

    Private Function Request(ByVal kitRequestID As Object) As DataRow
        Dim req As DataRow = If(IsNumeric(kitRequestID), FindOne("KitRequests", "KitRequestID", CInt(kitRequestID)), Nothing)
        If req Is Nothing Then Throw Refuse("Kit request " & Convert.ToString(kitRequestID) & " does not exist.")
        Return req
    End Function

    ''' <summary>What a WIP bin holds of a component (assets counted one each); 0 for no bin.</summary>
    Private Function InWip(ByVal binID As Integer, ByVal p As DataRow) As Decimal
        If Kind(p) = "Asset" Then Return AssetsIn(binID, p("PartID")).Count
        Return OnHand(binID, p("PartID"))
    End Function

    ''' <summary>Takes the components of qty kits out of the WIP bin (a dynamic one by the quantity sent for the
    ''' build, else the one chosen on the request) and counts them built; refused as a whole when the request has
    ''' fewer kits left or the bin holds too little.</summary>
    Private Function Build(ByVal kitRequestID As Object, ByVal qty As Decimal, ByVal binID As Integer, ByVal dynamicIDs As String, ByVal dynamicQtys As String) As DataRow
        Dim req As DataRow = Request(kitRequestID)
        Dim bin As DataRow = FindOne("Bins", "WarehouseLocationID", binID)
        If bin Is Nothing Then Throw Refuse("Choose the WIP bin to build in.")
        If qty <= 0 Then Throw Refuse("The build quantity must be greater than 0.")
        If CDec(req("QTYBuilt")) + qty > CDec(req("QTY")) Then Throw Refuse("Kit request " & req("KitRequestID") & " has only " & (CDec(req("QTY")) - CDec(req("QTYBuilt"))) & " kits left to build.")
        Dim ids As String() = If(dynamicIDs, "").Split({","c}, StringSplitOptions.RemoveEmptyEntries), qtys As String() = If(dynamicQtys, "").Split({","c}, StringSplitOptions.RemoveEmptyEntries)
        Dim need As New Dictionary(Of DataRow, Decimal)
        For Each k As DataRow In Find("KitParts", "KitPartID", req("PartID"))
            Dim p As DataRow = PartRow(k("PartID"))
            Dim i As Integer = Array.IndexOf(ids, CStr(p("PartID")))
            Dim chosen As DataRow = FindOne("KitRequestDynamicQtys", "KitRequestID", req("KitRequestID"), "PartID", p("PartID"))
            If Not IsDBNull(k("QTY")) Then
                need(p) = CDec(k("QTY")) * qty
            ElseIf i >= 0 AndAlso i < qtys.Length Then
                need(p) = Decimal.Parse(qtys(i), Globalization.CultureInfo.InvariantCulture)
            ElseIf chosen IsNot Nothing Then
                need(p) = CDec(chosen("ChosenQty")) * qty
            Else
                Throw Refuse("The quantity of " & p("PartName") & " used in this build is needed.")
            End If
            If need(p) > InWip(binID, p) Then Throw Refuse(String.Format("The WIP bin {0} holds {1} of {2}; the build needs {3}.", bin("WHName"), InWip(binID, p), p("PartName"), need(p)))
        Next
        For Each kv As KeyValuePair(Of DataRow, Decimal) In need
            If Kind(kv.Key) = "Asset" Then
                For Each a As DataRow In AssetsIn(binID, kv.Key("PartID")).Take(CInt(Math.Ceiling(kv.Value)))
                    a("WarehouseLocationID") = DBNull.Value
                Next
            ElseIf kv.Value > 0 Then
                TakeStock(binID, kv.Key("PartID"), Nothing, kv.Value)
            End If
        Next
        req("QTYBuilt") = CDec(req("QTYBuilt")) + qty
        Return bin
    End Function

End Class

Public Enum PartType
    Asset
    Item
    Lot
End Enum

Public Enum UoMActions
    OrderPick
    Receiving
    BinMove
    AddInv
    RemInv
    LabelPrint
    KitPick
    KitBuild
    WorkOrder
End Enum
