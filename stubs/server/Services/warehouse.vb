' Stand-in for the warehouse web service (proxy: 004_melviRel/src/WELMETEC_Warehouse). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/warehouse.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")>
Public Class warehouse
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    <WebMethod()>
    Public Function WarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation) IsNot Nothing
    End Function

    <WebMethod()>
    Public Function WarehouseLocationInLocationExists(ByVal strWarehouseLocation As String, ByVal LocationID As Integer) As Boolean
        Return FindOne("Bins", "WHName", strWarehouseLocation, "LocationID", LocationID) IsNot Nothing
    End Function

    ''' <summary>The names of a depot's bins, sorted (the device searches them by halves).</summary>
    <WebMethod()>
    Public Function WarehouseByLocationArray(ByVal locationID As String) As String()
        Dim names As String() = Find("Bins", "LocationID", If(IsNumeric(locationID), CInt(locationID), -1)).Select(Function(b) CStr(b("WHName"))).ToArray()
        Array.Sort(names)
        Return names
    End Function

    ''' <summary>A number that changes when the depot's bin list does, for the device's cached copy.</summary>
    <WebMethod()>
    Public Function WarehouseByLocationArrayHashcode(ByVal locationID As String) As Long
        Dim h As Long = 17
        For Each c As Char In String.Join(vbLf, WarehouseByLocationArray(locationID))
            h = (h * 31 + AscW(c)) Mod 1000000007L
        Next
        Return h
    End Function

    ''' <summary>The bin of an asset: no row for an unknown serial, a null WHName for one out of the warehouse.</summary>
    <WebMethod()>
    Public Function CurrentWHLocation(ByVal strSerialNumber As String) As DataSet
        Dim t As New DataTable("CurrentWHLocation")
        t.Columns.Add("WHName")
        Dim a As DataRow = FindOne("Assets", "SerialNumber", strSerialNumber)
        If a IsNot Nothing Then
            Dim b As DataRow = If(IsDBNull(a("WarehouseLocationID")), Nothing, FindOne("Bins", "WarehouseLocationID", a("WarehouseLocationID")))
            t.Rows.Add(If(b Is Nothing, DBNull.Value, b("WHName")))
        End If
        Return DataSetOf(t)
    End Function

    ''' <summary>Puts an asset into a bin; an empty bin takes it out of the warehouse. "" on success, else the reason.</summary>
    <WebMethod()>
    Public Function WarehouseMove_AssetSN(ByVal sAssetSN As String, ByVal strWarehouseLocation As String) As String
        Return MoveAsset(sAssetSN, strWarehouseLocation, -1)
    End Function

    <WebMethod()>
    Public Function WarehouseMove_AssetSN2ToLocation(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal notes As String) As String
        Return MoveAsset(sAssetSN, strWarehouseLocation, CInt(ClientLocationID))
    End Function

    ''' <summary>Moves a quantity of a part (not lot or serial controlled) between bins; a refusal is a fault.</summary>
    <WebMethod()>
    Public Function MovePartQTY(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String) As Boolean
        Return MovePart(strPartName, strFROM, strTO, dblQTY, -1)
    End Function

    <WebMethod()>
    Public Function MovePartQTY2AtLocation(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal ClientLocationID As Double, ByVal dblQTY As String, ByVal notes As String) As Boolean
        Return MovePart(strPartName, strFROM, strTO, dblQTY, CInt(ClientLocationID))
    End Function

    <WebMethod()>
    Public Function MoveLot2(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation) As LotMoveResult
        Return MoveLotQty(PartName, BinFrom, BinTo, LotNumber, QTY, -1)
    End Function

    <WebMethod()>
    Public Function MoveLot2AtLocation(ByVal PartName As String, ByVal BinFrom As String, ByVal BinTo As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal QTY As Double, ByVal info As LotMoveInformation) As LotMoveResult
        Return MoveLotQty(PartName, BinFrom, BinTo, LotNumber, QTY, CInt(ClientLocationID))
    End Function

    ''' <summary>What a scanned lot holds, when it lies in exactly one bin.</summary>
    <WebMethod()>
    Public Function LotSerializedModeGetInformation(ByVal LotNumber As String) As LotSerializedInformation
        Dim r As New LotSerializedInformation()
        Dim lots As List(Of DataRow) = Find("Lots", "LotNumber", LotNumber)
        Dim held As List(Of DataRow) = Data.Tables("Stock").Rows.Cast(Of DataRow)().Where(Function(s) lots.Any(Function(l) l("LotID").Equals(s("LotID"))) AndAlso CDec(s("QTY")) > 0).ToList()
        If lots.Count = 0 Then
            r.result = ResultType.NotFound : r.resultMessage = "Lot " & LotNumber & " not found."
        ElseIf held.Count = 0 Then
            r.result = ResultType.NoInventoryLeft : r.resultMessage = "Lot " & LotNumber & " has no inventory left."
        ElseIf held.Count > 1 Then
            r.result = ResultType.MultipleResults : r.resultMessage = "Lot " & LotNumber & " is in " & held.Count & " places."
        Else
            r.result = ResultType.Success
            r.PartName = CStr(FindOne("Parts", "PartID", held(0)("PartID"))("PartName"))
            r.Qty = CDbl(held(0)("QTY"))
            r.WHName = CStr(FindOne("Bins", "WarehouseLocationID", held(0)("WarehouseLocationID"))("WHName"))
        End If
        Return r
    End Function

    ''' <summary>The name of a child bin's parent; "-1" for a bin without parent or an unknown bin.</summary>
    <WebMethod()>
    Public Function GetChildWarehouseLocationParentBin(ByVal ChildBinName As String) As String
        Return ParentBinName(FindOne("Bins", "WHName", ChildBinName))
    End Function

    <WebMethod()>
    Public Function GetChildWarehouseLocationParentBinAtLocation(ByVal ChildBinName As String, ByVal LocationID As Integer) As String
        Return ParentBinName(FindOne("Bins", "WHName", ChildBinName, "LocationID", LocationID))
    End Function

    ''' <summary>Hangs a child bin, with what it holds, under another parent bin.</summary>
    <WebMethod()>
    Public Function MoveChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String) As DataSet
        Return MoveChildBin(ChildWarehouseLocationName, NewParentWarehouseLocationName, -1)
    End Function

    <WebMethod()>
    Public Function MoveChildWarehouseLocationAtLocation(ByVal ChildWarehouseLocationName As String, ByVal NewParentWarehouseLocationName As String, ByVal LocationID As Integer) As DataSet
        Return MoveChildBin(ChildWarehouseLocationName, NewParentWarehouseLocationName, LocationID)
    End Function

    ''' <summary>A new bin inside the parent (same location); no row when the parent is unknown or the name is taken.</summary>
    <WebMethod()>
    Public Function CreateChildWarehouseLocation(ByVal ChildWarehouseLocationName As String, ByVal ChildWarehouseLocationNamePrefix As String, ByVal ParentWarehouseLocationName As String) As DataSet
        Return ChildBin(ChildWarehouseLocationNamePrefix & ChildWarehouseLocationName, ParentWarehouseLocationName)
    End Function

    ''' <summary>A new pallet bin in the parent, named after it: parent-P1, parent-P2, ...</summary>
    <WebMethod()>
    Public Function CreateWarehousePallet(ByVal ParentWarehouseLocationName As String) As DataSet
        Dim n As Integer = 1
        Do While FindOne("Bins", "WHName", ParentWarehouseLocationName & "-P" & n) IsNot Nothing
            n += 1
        Loop
        Return ChildBin(ParentWarehouseLocationName & "-P" & n, ParentWarehouseLocationName)
    End Function

    Private Function MoveAsset(ByVal serial As String, ByVal binName As String, ByVal locationID As Integer) As String
        Dim a As DataRow = FindOne("Assets", "SerialNumber", serial)
        If a Is Nothing Then Return "Serial number " & serial & " not found."
        If String.IsNullOrEmpty(binName) Then
            a("WarehouseLocationID") = DBNull.Value
            Return ""
        End If
        Dim b As DataRow = StockBin(binName, locationID)
        If b Is Nothing Then Return "Bin " & binName & " not found" & InLocation(locationID) & "."
        a("WarehouseLocationID") = b("WarehouseLocationID")
        Return ""
    End Function

    Private Function MovePart(ByVal partName As String, ByVal fromBin As String, ByVal toBin As String, ByVal qtyText As String, ByVal locationID As Integer) As Boolean
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        If p Is Nothing Then Throw Refuse("Part " & partName & " not found.")
        If p("IsLot").Equals(True) Then Throw Refuse("Part " & partName & " is lot controlled: use Lot Move.")
        If p("IsSerialized").Equals(True) Then Throw Refuse("Part " & partName & " is serialized: use Asset Move.")
        Dim f As DataRow = StockBin(fromBin, locationID)
        If f Is Nothing Then Throw Refuse("From bin " & fromBin & " not found" & InLocation(locationID) & ".")
        Dim t As DataRow = StockBin(toBin, locationID)
        If t Is Nothing Then Throw Refuse("To bin " & toBin & " not found" & InLocation(locationID) & ".")
        Dim qty As Decimal
        If Not Decimal.TryParse(qtyText, Globalization.NumberStyles.Number, Globalization.CultureInfo.InvariantCulture, qty) OrElse qty <= 0 Then Throw Refuse("Quantity " & qtyText & " is not a positive number.")
        Dim err As String = TakeStock(f, t, p("PartID"), Nothing, qty)
        If err IsNot Nothing Then Throw Refuse(err)
        Return True
    End Function

    Private Function MoveLotQty(ByVal partName As String, ByVal fromBin As String, ByVal toBin As String, ByVal lotNumber As String, ByVal qty As Double, ByVal locationID As Integer) As LotMoveResult
        Dim r As New LotMoveResult()
        Dim p As DataRow = FindOne("Parts", "PartName", partName)
        Dim lot As DataRow = Nothing
        If p Is Nothing Then
            r.PartError = "Part " & partName & " not found."
        ElseIf Not p("IsLot").Equals(True) Then
            r.PartError = "Part " & partName & " is not lot controlled: use Item Move."
        Else
            lot = FindOne("Lots", "PartID", p("PartID"), "LotNumber", lotNumber)
            If lot Is Nothing Then r.LotError = "Lot " & lotNumber & " of " & partName & " not found."
        End If
        Dim f As DataRow = StockBin(fromBin, locationID)
        If f Is Nothing Then r.BinFromError = "From bin " & fromBin & " not found" & InLocation(locationID) & "."
        Dim t As DataRow = StockBin(toBin, locationID)
        If t Is Nothing Then r.BinToError = "To bin " & toBin & " not found" & InLocation(locationID) & "."
        If qty <= 0 Then r.QTYError = "Quantity must be above 0."
        If r.PartError Is Nothing AndAlso r.LotError Is Nothing AndAlso r.BinFromError Is Nothing AndAlso r.BinToError Is Nothing AndAlso r.QTYError Is Nothing Then
            r.QTYError = TakeStock(f, t, p("PartID"), lot("LotID"), CDec(qty))
            If r.QTYError Is Nothing Then r.Info = "Moved " & qty & " of " & partName & " lot " & lotNumber & " from " & fromBin & " to " & toBin & "."
        End If
        Return r
    End Function

    ''' <summary>A bin by name, within the location when one is given (locationID >= 0).</summary>
    Private Function StockBin(ByVal name As String, ByVal locationID As Integer) As DataRow
        If locationID >= 0 Then Return FindOne("Bins", "WHName", name, "LocationID", locationID)
        Return FindOne("Bins", "WHName", name)
    End Function

    Private Function InLocation(ByVal locationID As Integer) As String
        Return If(locationID >= 0, " in location " & locationID, "")
    End Function

    ''' <summary>Moves qty of a part (and lot) from one bin's stock to another's; the reason when the from bin holds less.</summary>
    Private Function TakeStock(ByVal fromBin As DataRow, ByVal toBin As DataRow, ByVal partID As Object, ByVal lotID As Object, ByVal qty As Decimal) As String
        Dim src As DataRow = FindOne("Stock", "WarehouseLocationID", fromBin("WarehouseLocationID"), "PartID", partID, "LotID", lotID)
        Dim have As Decimal = If(src Is Nothing, 0D, CDec(src("QTY")))
        If qty > have Then Return "Bin " & CStr(fromBin("WHName")) & " holds " & have & "; cannot move " & qty & "."
        If fromBin Is toBin Then Return Nothing
        src("QTY") = have - qty
        If have = qty Then Data.Tables("Stock").Rows.Remove(src)
        Dim dst As DataRow = FindOne("Stock", "WarehouseLocationID", toBin("WarehouseLocationID"), "PartID", partID, "LotID", lotID)
        If dst Is Nothing Then dst = Data.Tables("Stock").Rows.Add(toBin("WarehouseLocationID"), partID, If(lotID, DBNull.Value), 0D)
        dst("QTY") = CDec(dst("QTY")) + qty
        Return Nothing
    End Function

    Private Function ParentBinName(ByVal bin As DataRow) As String
        If bin Is Nothing OrElse IsDBNull(bin("ParentID")) Then Return "-1"
        Return CStr(FindOne("Bins", "WarehouseLocationID", bin("ParentID"))("WHName"))
    End Function

    Private Function MoveChildBin(ByVal childName As String, ByVal parentName As String, ByVal locationID As Integer) As DataSet
        Dim c As DataRow = StockBin(childName, locationID)
        If c Is Nothing OrElse IsDBNull(c("ParentID")) Then Throw Refuse("Child bin " & childName & " not found" & InLocation(locationID) & ".")
        Dim p As DataRow = StockBin(parentName, locationID)
        If p Is Nothing Then Throw Refuse("Parent bin " & parentName & " not found" & InLocation(locationID) & ".")
        If Not IsDBNull(p("ParentID")) OrElse p Is c Then Throw Refuse("Bin " & parentName & " cannot hold the child bin " & childName & ".")
        c("ParentID") = p("WarehouseLocationID")
        c("LocationID") = p("LocationID")
        Return BinReply(c)
    End Function

    Private Function ChildBin(ByVal name As String, ByVal parentName As String) As DataSet
        Dim parent As DataRow = FindOne("Bins", "WHName", parentName)
        Dim made As New List(Of DataRow)
        If parent IsNot Nothing AndAlso name.Trim() <> "" AndAlso FindOne("Bins", "WHName", name) Is Nothing Then
            made.Add(Data.Tables("Bins").Rows.Add(NextID("Bins", "WarehouseLocationID"), name, parent("LocationID"), parent("WarehouseLocationID")))
        End If
        Return DataSetOf(Reply("Table", made, "WarehouseLocationID", "WHName", "ParentID"))
    End Function

    Private Function BinReply(ByVal bin As DataRow) As DataSet
        Return DataSetOf(Reply("WarehouseLocation", {bin}, "WarehouseLocationID", "WHName", "LocationID", "ParentID"))
    End Function

    ' --- Order Pick ---
    ''' <summary>The bin's ID, -1 for an unknown name.</summary>
    <WebMethod()>
    Public Function GetWarehouseLocationID(ByVal WHName As String) As Integer
        Dim b As DataRow = FindOne("Bins", "WHName", WHName)
        Return If(b Is Nothing, -1, CInt(b("WarehouseLocationID")))
    End Function

    ''' <summary>Where a lot is, for picking by lot alone: the one bin holding it (in the bin given, when given) with its
    ''' quantity, or why not (several bins, no such lot, none left).</summary>
    <WebMethod()>
    Public Function LotSerializedModeGetInformation3(ByVal LotNumber As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal PartID As Integer?, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal WarehouseLocationID As Integer?) As LotSerializedInformation
        Dim r As New LotSerializedInformation
        Dim lots As List(Of DataRow) = Find("Lots", "LotNumber", LotNumber).Where(Function(l) Not PartID.HasValue OrElse l("PartID").Equals(PartID.Value)).ToList()
        Dim held As List(Of DataRow) = Data.Tables("Stock").Rows.Cast(Of DataRow)().Where(Function(s) CDec(s("QTY")) > 0 AndAlso lots.Any(Function(l) l("LotID").Equals(s("LotID"))) AndAlso (Not WarehouseLocationID.HasValue OrElse s("WarehouseLocationID").Equals(WarehouseLocationID.Value))).ToList()
        If lots.Count = 0 Then
            r.result = ResultType.NotFound
            r.resultMessage = "Lot " & LotNumber & " not found."
        ElseIf held.Count = 0 Then
            r.result = ResultType.NoInventoryLeft
            r.resultMessage = "No inventory left of lot " & LotNumber & "."
        ElseIf held.Select(Function(s) s("WarehouseLocationID")).Distinct().Count() > 1 Then
            r.result = ResultType.MultipleResults
            r.resultMessage = "Lot " & LotNumber & " is in more than one bin."
        Else
            r.result = ResultType.Success
            r.Qty = held.Sum(Function(s) CDbl(s("QTY")))
            r.WHName = CStr(FindOne("Bins", "WarehouseLocationID", held(0)("WarehouseLocationID"))("WHName"))
            r.PartName = CStr(FindOne("Parts", "PartID", held(0)("PartID"))("PartName"))
        End If
        Return r
    End Function

    Public Enum ResultType
        Success
        MultipleResults
        NotFound
        NoInventoryLeft
    End Enum

    Public Class LotSerializedInformation
        Public result As ResultType
        Public resultMessage As String
        Public PartName As String
        Public Qty As Double
        Public WHName As String
    End Class

    ' --- Check In / Out, My Tasks ---
    <WebMethod()>
    Public Function MovePartQTY2(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String) As Boolean
        Return MovePart(strPartName, strFROM, strTO, dblQTY, -1)
    End Function

    ''' <summary>Puts an asset into a bin: "" when done, "Bad Serial Number" for an unknown serial, else why not.</summary>
    <WebMethod()>
    Public Function WarehouseMove_AssetSN2(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String) As String
        If FindOne("Assets", "SerialNumber", sAssetSN) Is Nothing Then Return "Bad Serial Number"
        Return MoveAsset(sAssetSN, strWarehouseLocation, -1)
    End Function

    ''' <summary>What a bin holds, one row per part: stock over its lots, or the count of its assets.</summary>
    <WebMethod()>
    Public Function GetPartsInBin(ByVal WHName As String) As DataSet
        Dim t As New DataTable("PartsInBin")
        For Each c As String In {"PartID:Int32", "PartName", "RequiresLot:Boolean", "RequiresSerialNumber:Boolean", "QTY:Decimal", "LocationID:Int32", "Custom2", "Custom3", "Custom4"}
            t.Columns.Add(c.Split(":"c)(0), Type.GetType("System." & If(c.Contains(":"), c.Split(":"c)(1), "String")))
        Next
        Dim b As DataRow = FindOne("Bins", "WHName", WHName)
        If b IsNot Nothing Then
            Dim held = Find("Stock", "WarehouseLocationID", b("WarehouseLocationID")).Select(Function(s) New With {.Part = s("PartID"), .Qty = CDec(s("QTY"))}).
                Concat(Find("Assets", "WarehouseLocationID", b("WarehouseLocationID")).Select(Function(a) New With {.Part = a("PartID"), .Qty = 1D}))
            For Each g In held.GroupBy(Function(x) CInt(x.Part))
                Dim p As DataRow = FindOne("Parts", "PartID", g.Key)
                If g.Sum(Function(x) x.Qty) > 0 Then t.Rows.Add(g.Key, p("PartName"), p("IsLot"), p("IsSerialized"), g.Sum(Function(x) x.Qty), b("LocationID"))
            Next
        End If
        Return DataSetOf(t)
    End Function

    ''' <summary>A bin the device makes for a user's or client's own stock (USER-, CLIENT-); its ID. A taken name is refused.</summary>
    <WebMethod()>
    Public Function CreateWarehouseLocationDeviceHidden(ByVal NewWarehouseLocationName As String, ByVal LocationID As Integer) As Double
        If String.IsNullOrEmpty(NewWarehouseLocationName) OrElse FindOne("Bins", "WHName", NewWarehouseLocationName) IsNot Nothing Then Throw Refuse("Bin " & NewWarehouseLocationName & " already exists.")
        Dim id As Integer = NextID("Bins", "WarehouseLocationID")
        Data.Tables("Bins").Rows.Add(id, NewWarehouseLocationName, If(LocationID > 0, CObj(LocationID), DBNull.Value))
        Return id
    End Function

    ''' <summary>One row: the bin (WarehouseLocationID, WHName) and the type (CheckIOType) Check In / Out is locked to for the user, or nulls.</summary>
    <WebMethod()>
    Public Function GetUserCheckInCheckOutPreferences(ByVal shortUserName As String) As DataSet
        If FindOne("Users", "username", shortUserName) Is Nothing Then Throw Refuse("Unknown user " & shortUserName & ".")
        Dim p As DataRow = FindOne("CheckIOPreferences", "username", shortUserName)
        Dim b As DataRow = If(p Is Nothing OrElse IsDBNull(p("WarehouseLocationID")), Nothing, FindOne("Bins", "WarehouseLocationID", p("WarehouseLocationID")))
        Dim t As New DataTable("Preferences")
        t.Columns.Add("WarehouseLocationID", GetType(Integer))
        t.Columns.Add("WHName")
        t.Columns.Add("CheckIOType")
        t.Rows.Add(If(b Is Nothing, Nothing, b("WarehouseLocationID")), If(b Is Nothing, Nothing, b("WHName")), If(p Is Nothing, Nothing, p("CheckIOType")))
        Return DataSetOf(t)
    End Function

    ''' <summary>The common locations (carts), of one location when locationID is given.</summary>
    <WebMethod()>
    Public Function CommonWarehouseListByLocationID(ByVal locationID As String) As DataSet
        Dim bins As List(Of DataRow) = Find("Bins", "bCommonLocation", True)
        If Not String.IsNullOrEmpty(locationID) Then bins = bins.Where(Function(b) b("LocationID").ToString() = locationID).ToList()
        Return DataSetOf(Reply("Bins", bins, "WarehouseLocationID", "WHName", "LocationID"))
    End Function

    <WebMethod()>
    Public Function duplicateWarehouseLocationsExist(ByVal strWarehouseLocation As String) As Boolean
        Return Find("Bins", "WHName", If(strWarehouseLocation, "").Trim()).Count > 1
    End Function

    ''' <summary>The shortages counts (and picks) reported, one line per part, bin and lot, bin by bin.</summary>
    <WebMethod()>
    Public Function GetPartsNotFound() As DataSet
        Return NotFoundLines(Function(b) True)
    End Function

    <WebMethod()>
    Public Function GetPartsNotFoundByLocation(ByVal LocationID As Integer) As DataSet
        Return NotFoundLines(Function(b) b("LocationID").Equals(LocationID))
    End Function

    ''' <summary>The stock is there after all: the report is dropped and the stock stays.</summary>
    <WebMethod()>
    Public Sub InventoryNotFoundClear(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
        For Each n As DataRow In Reports(PartID, BinID, LotNumber)
            Data.Tables("NotFound").Rows.Remove(n)
        Next
    End Sub

    ''' <summary>The stock is gone: what was reported missing (at most what the bin still holds) leaves the bin.</summary>
    <WebMethod()>
    Public Sub InventoryNotFoundCommit(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
        Dim found As List(Of DataRow) = Reports(PartID, BinID, LotNumber)
        Dim qty As Decimal = found.Sum(Function(n) CDec(n("QTY")))
        Dim p As DataRow = PartRow(PartID)
        If Kind(p) = "Asset" Then
            For Each a As DataRow In AssetsIn(BinID, PartID).Where(Function(x) LotNumber = "" OrElse String.Compare(CStr(x("SerialNumber")), LotNumber, True) = 0).Take(CInt(qty)).ToList()
                a("WarehouseLocationID") = DBNull.Value
            Next
        Else
            Dim lot As DataRow = If(LotNumber = "", Nothing, LotRow(PartID, LotNumber))
            Dim lotID As Object = If(lot Is Nothing, Nothing, lot("LotID"))
            If lot IsNot Nothing OrElse LotNumber = "" Then Inventory.TakeStock(BinID, PartID, lotID, Math.Min(qty, OnHand(BinID, PartID, lotID)))
        End If
        Audit("Not Found Commit", PartID, BinID, -qty, -1, UserName)
        For Each n As DataRow In found
            Data.Tables("NotFound").Rows.Remove(n)
        Next
    End Sub

    Private Function Reports(ByVal partID As Integer, ByVal binID As Integer, ByRef lotNumber As String) As List(Of DataRow)
        lotNumber = If(lotNumber, "")
        Dim found As List(Of DataRow) = Find("NotFound", "PartID", partID, "WarehouseLocationID", binID, "LotNumber", lotNumber)
        If found.Count = 0 Then Throw Refuse("No not-found report for part " & partID & " in bin " & binID & If(lotNumber = "", "", " lot " & lotNumber) & ".")
        Return found
    End Function

    Private Function NotFoundLines(ByVal inLocation As Func(Of DataRow, Boolean)) As DataSet
        Dim lines As New List(Of Object())
        For Each g In Find("NotFound").GroupBy(Function(n) Tuple.Create(CInt(n("PartID")), CInt(n("WarehouseLocationID")), CStr(n("LotNumber")).ToUpper()))
            Dim n As DataRow = g.First()
            Dim b As DataRow = FindOne("Bins", "WarehouseLocationID", n("WarehouseLocationID"))
            Dim p As DataRow = PartRow(n("PartID"))
            If inLocation(b) Then lines.Add(New Object() {b("WHName"), b("WarehouseLocationID"), p("PartName"), p("PartID"), n("LotNumber"), g.Max(Function(x) CDate(x("dtNotFound"))), n("NotFoundBy"), DBNull.Value, DBNull.Value, DBNull.Value, p("Description")})
        Next
        Return DataSetOf(TableOf("PartsNotFound", "WHName,WarehouseLocationID:Int32,PartName,PartID:Int32,LotNumber,dtNotFound:DateTime,NotFoundBy,Custom2,Custom3,Custom4,PartDescription",
                                 lines.OrderBy(Function(l) CStr(l(0))).ThenBy(Function(l) CStr(l(2)))))
    End Function

    ' --- Wave Pick ---
    <WebMethod()>
    Public Function ProcessWarehouseLocationExists(ByVal strWarehouseLocation As String) As Boolean
        Dim b As DataRow = Waves.Bin(strWarehouseLocation)
        Return b IsNot Nothing AndAlso KindOf(b) IsNot Nothing AndAlso KindOf(b)("IsProcess").Equals(True)
    End Function

    <WebMethod()>
    Public Function WarehouseList() As DataSet
        Return DataSetOf(Reply("Table", Find("Bins").OrderBy(Function(b) CStr(b("WHName"))), "WarehouseLocationID", "WHName"))
    End Function

    ''' <summary>Reports what a bin holds of a part (its items, a lot or its assets) as not found, for Not Found Commit to
    ''' review (table NotFound); the wave pick then takes the part from other bins.</summary>
    Private Shared Sub NotFound(ByVal partID As Integer, ByVal binID As Integer, ByVal lotNumber As String, ByVal userName As String)
        Dim p As DataRow = FindOne("Parts", "PartID", partID)
        If p Is Nothing OrElse FindOne("Bins", "WarehouseLocationID", binID) Is Nothing Then Throw Refuse("No such part or bin.")
        Dim lot As DataRow = If(String.IsNullOrEmpty(lotNumber), Nothing, FindOne("Lots", "PartID", partID, "LotNumber", lotNumber))
        Dim qty As Decimal = If(p("IsSerialized").Equals(True), Find("Assets", "PartID", partID, "WarehouseLocationID", binID).Count,
                                Find("Stock", "WarehouseLocationID", binID, "PartID", partID).Where(Function(s) lot Is Nothing OrElse s("LotID").Equals(lot("LotID"))).Sum(Function(s) Num(s("QTY"))))
        ReportNotFound(partID, binID, lotNumber, qty, userName)
    End Sub

    <WebMethod()>
    Public Sub PartInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String)
        NotFound(PartID, BinID, Nothing, UserName)
    End Sub

    <WebMethod()>
    Public Sub LotInventoryNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal LotNumber As String, ByVal UserName As String)
        NotFound(PartID, BinID, LotNumber, UserName)
    End Sub

    <WebMethod()>
    Public Sub AssetsNotFound(ByVal PartID As Integer, ByVal BinID As Integer, ByVal UserName As String)
        NotFound(PartID, BinID, Nothing, UserName)
    End Sub

    ''' <summary>The event of a report (table Events).</summary>
    <WebMethod()>
    Public Sub NotFoundEvent(ByVal PartID As Integer, ByVal BinID As Integer, ByVal Username As String, ByVal LotNumber As String)
        Data.Tables("Events").Rows.Add("NotFound", Username, String.Format("PartID={0};BinID={1};LotNumber={2}", PartID, BinID, LotNumber), Now)
    End Sub

    ' --- Work Orders, Build Kits ---
    ''' <summary>The moves of a kit build into its child bin (kept with the notes and user of the build).</summary>
    <WebMethod()>
    Public Function MovePartQTY3(ByVal strPartName As String, ByVal strFROM As String, ByVal strTO As String, ByVal dblQTY As String, ByVal notes As String, ByVal UserName As String) As Boolean
        Return MovePart(strPartName, strFROM, strTO, dblQTY, -1)
    End Function

    <WebMethod()>
    Public Function WarehouseMove_AssetSN3(ByVal sAssetSN As String, ByVal strWarehouseLocation As String, ByVal notes As String, ByVal UserName As String) As String
        Return MoveAsset(sAssetSN, strWarehouseLocation, -1)
    End Function
End Class

Public Enum ResultType
    Success
    MultipleResults
    NotFound
    NoInventoryLeft
End Enum

Public Class LotMoveInformation
    Public UserName As String
    Public Notes As String
End Class

Public Class LotMoveResult
    Public PartError As String
    Public LotError As String
    Public QTYError As String
    Public BinFromError As String
    Public BinToError As String
    Public OtherError As String
    Public Info As String
End Class

Public Class LotSerializedInformation
    Public result As ResultType
    Public resultMessage As String
    Public PartName As String
    Public Qty As Double
    Public WHName As String
End Class
