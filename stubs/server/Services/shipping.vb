' Stand-in for the shipping web service (proxy: 004_melviRel/src/WELMETEC_Shipping). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/shipping.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")>
Public Class shipping
    Inherits WebService

    ' --- Order Pick ---
    ''' <summary>A pick of a quantity from a bin for an order line (FromLocation: the bin must be in that depot;
    ''' NoOverpick: False when more than the line has left; WithPreLine: the pick must match that pre-picked item).</summary>
    <WebMethod()>
    Public Function ShipPart(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, -1, dblDocumentDetailID, strUserName, False, -1)
    End Function

    <WebMethod()>
    Public Function ShipPartNoOverpick(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, -1, dblDocumentDetailID, strUserName, True, -1)
    End Function

    <WebMethod()>
    Public Function ShipPartWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, -1, dblDocumentDetailID, strUserName, False, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function ShipPartNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, -1, dblDocumentDetailID, strUserName, True, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function ShipPartFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentDetailID, strUserName, False, -1)
    End Function

    <WebMethod()>
    Public Function ShipPartNoOverpickFromLocation(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentDetailID, strUserName, True, -1)
    End Function

    <WebMethod()>
    Public Function ShipPartFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentDetailID, strUserName, False, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function ShipPartNoOverpickFromLocationWithPreLine(ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strWHLocation As String, ByVal dblClientLocationID As Double, ByVal dblDocumentID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickQty(dblPartID, dblQTY, strWHLocation, dblClientLocationID, dblDocumentDetailID, strUserName, True, PreDocumentLineItemID)
    End Function

    ''' <summary>A pick of one asset from the bin it is in; it leaves the warehouse (no bin).</summary>
    <WebMethod()>
    Public Function ShipSerialNumber(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickSerial(dblPartID, strSerialNumber, dblDocumentDetailID, strUserName, False, -1)
    End Function

    <WebMethod()>
    Public Function ShipSerialNumberNoOverpick(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String) As Boolean
        Return PickSerial(dblPartID, strSerialNumber, dblDocumentDetailID, strUserName, True, -1)
    End Function

    <WebMethod()>
    Public Function ShipSerialNumberWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickSerial(dblPartID, strSerialNumber, dblDocumentDetailID, strUserName, False, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function ShipSerialNumberNoOverpickWithPreLine(ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal dblNewLocationID As Double, ByVal dblDocumentDetailID As Double, ByVal strUserName As String, ByVal PreDocumentLineItemID As Integer) As Boolean
        Return PickSerial(dblPartID, strSerialNumber, dblDocumentDetailID, strUserName, True, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function isSerialNumberOfPart(ByVal serialNumber As String, ByVal partID As String) As Boolean
        Return IsNumeric(partID) AndAlso FindOne("Assets", "SerialNumber", serialNumber, "PartID", CInt(partID)) IsNot Nothing
    End Function

    <WebMethod()>
    Public Function GetLineQtyLeft(ByVal DocumentDetailID As Integer) As Double
        Dim line As DataRow = FindOne("OrderLines", "DocumentDetailID", DocumentDetailID)
        If line Is Nothing Then Throw Refuse("Order line " & DocumentDetailID & " does not exist.")
        Return CDbl(line("QTY")) - CDbl(line("QTYShipped"))
    End Function

    ''' <summary>Checks a lot pick before the quantity is asked: bin, part and lot errors; the quantity in the bin and
    ''' the line's rest as the proposed quantity; prompts for an expired lot and a fully picked line; a lot that
    ''' expires sooner as the better lot.</summary>
    <WebMethod()>
    Public Function PickLotPrompt(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotPickPrompt
        Dim p As New LotPickPrompt
        Dim line As DataRow = FindOne("OrderLines", "DocumentDetailID", DocumentDetailID)
        Dim b As DataRow = FindOne("Bins", "WHName", Bin)
        Dim lot As DataRow = FindOne("Lots", "PartID", PartID, "LotNumber", LotNumber)
        If b Is Nothing Then
            p.BinError = "Bin " & Bin & " does not exist."
        ElseIf line Is Nothing OrElse CInt(line("PartID")) <> PartID Then
            p.PartError = "The part is not on this order line."
        ElseIf lot Is Nothing Then
            p.LotError = "Lot " & LotNumber & " does not exist for this part."
        ElseIf InBin(b("WarehouseLocationID"), PartID, lot("LotID")) <= 0 Then
            p.LotError = "Lot " & LotNumber & " is not in bin " & Bin & "."
        Else
            Dim have As Decimal = InBin(b("WarehouseLocationID"), PartID, lot("LotID"))
            Dim left As Decimal = CDec(line("QTY")) - CDec(line("QTYShipped"))
            p.QTYAvailable = have.ToString()
            p.QTYValue = Math.Max(0, Math.Min(left, have)).ToString()
            If Not IsDBNull(lot("ExpirationDate")) AndAlso CDate(lot("ExpirationDate")) < Today Then p.ErrorPrompt1 = "Lot " & LotNumber & " expired on " & CDate(lot("ExpirationDate")).ToShortDateString() & ". Pick it anyway?"
            If left <= 0 Then p.ErrorPrompt2 = "This line is already fully picked. Pick more anyway?"
            Dim first As DataRow = FirstLot(PartID, -1)
            If first IsNot lot Then p.BetterLotsMessage = "Lot " & first("LotNumber") & " expires sooner (" & CDate(first("ExpirationDate")).ToShortDateString() & ")."
            p.Info = CStr(FindOne("Parts", "PartID", PartID)("Description"))
        End If
        Return p
    End Function

    <WebMethod()>
    Public Function PickLot2(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
        Return PickLot(DocumentDetailID, PartID, Bin, -1, LotNumber, info, -1)
    End Function

    <WebMethod()>
    Public Function PickLot2WithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer) As LotPickResult
        Return PickLot(DocumentDetailID, PartID, Bin, -1, LotNumber, info, PreDocumentLineItemID)
    End Function

    <WebMethod()>
    Public Function PickLot2FromLocation(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
        Return PickLot(DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, -1)
    End Function

    <WebMethod()>
    Public Function PickLot2FromLocationWithPreLine(ByVal DocumentDetailID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal LotNumber As String, ByVal info As LotPickInformation, ByVal PreDocumentLineItemID As Integer) As LotPickResult
        Return PickLot(DocumentDetailID, PartID, Bin, ClientLocationID, LotNumber, info, PreDocumentLineItemID)
    End Function

    ''' <summary>The lot to pick first (the one that expires soonest, with stock); the given lot when none is in stock.</summary>
    <WebMethod()>
    Public Function VerifyLotNumber(ByVal PartID As Integer, ByVal LotNumber As String) As String
        Dim first As DataRow = FirstLot(PartID, -1)
        Return If(first Is Nothing, LotNumber, CStr(first("LotNumber")))
    End Function

    <WebMethod()>
    Public Function VerifyLotNumberByLocation(ByVal PartID As Integer, ByVal LotNumber As String, ByVal LocationID As Integer) As String
        Dim first As DataRow = FirstLot(PartID, LocationID)
        Return If(first Is Nothing, LotNumber, CStr(first("LotNumber")))
    End Function

    <WebMethod(MessageName:="ReturnCartonListWithDocID")>
    Public Function ReturnCartonList(ByVal DocumentID As Integer) As DataSet
        Dim t As DataTable = Reply("Cartons", Find("Cartons", "DocumentID", DocumentID), "CartonID", "CartonNumber", "TrackingNumber")
        t.Columns.Add("CartonNumberAndCreatedBy", GetType(String), "CartonNumber + ' ' + ISNULL(TrackingNumber, '')")
        Return DataSetOf(t)
    End Function

    ''' <summary>A new carton of an order, numbered after its last one.</summary>
    <WebMethod()>
    Public Function InsertCarton3(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String) As DataSet
        Return NewCarton(TrackingNumber, DocumentID, Notes, Nothing)
    End Function

    <WebMethod(MessageName:="InsertCartonLineWithoutLotID")>
    Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String) As DataSet
        Return InsertCartonLine(CartonID, PartID, QTY, Notes, SerialNumber, Nothing)
    End Function

    ''' <summary>Packs a part into a carton, a line of its own with its serial or lot number: the part must be on the
    ''' carton's order, and all its cartons together hold no more of it than was picked.</summary>
    <WebMethod(MessageName:="InsertCartonLineWithLotNumber")>
    Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotNumber As String) As DataSet
        Dim c As DataRow = FindOne("Cartons", "CartonID", CartonID)
        If c Is Nothing Then Return LineError("Carton " & CartonID & " does not exist.")
        Dim p As DataRow = FindOne("Parts", "PartID", PartID)
        If p Is Nothing OrElse FindOne("OrderLines", "DocumentID", c("DocumentID"), "PartID", PartID) Is Nothing Then Return LineError("Part " & PartID & " is not on this order.")
        Dim left As Decimal = LeftToPack(c("DocumentID"), PartID)
        If CDec(QTY) > left Then Return LineError("Qty " & Q5(CDec(QTY)) & " of " & p("PartName") & " is more than the picked qty left to pack (" & Q5(left) & ").")
        Data.Tables("CartonLines").Rows.Add(CartonID, PartID, QTY, If(SerialNumber = "", Nothing, SerialNumber), LotNumber, Notes, NextID("CartonLines", "CartonLineID"))
        Return LinesOf(CartonID)
    End Function

    Private Function PickQty(ByVal partID As Double, ByVal qty As Double, ByVal bin As String, ByVal depotID As Double, ByVal detailID As Double, ByVal user As String, ByVal noOverpick As Boolean, ByVal preLineID As Integer) As Boolean
        Dim part As DataRow = OrderPart(detailID, partID)
        If part("IsSerialized").Equals(True) Then Throw Refuse(part("PartName") & " is picked by serial number.")
        If part("IsLot").Equals(True) Then Throw Refuse(part("PartName") & " is picked by lot.")
        Return Take(detailID, part, BinOf(bin, depotID), Nothing, Nothing, CDec(qty), user, noOverpick, preLineID) > 0
    End Function

    Private Function PickSerial(ByVal partID As Double, ByVal serial As String, ByVal detailID As Double, ByVal user As String, ByVal noOverpick As Boolean, ByVal preLineID As Integer) As Boolean
        Dim part As DataRow = OrderPart(detailID, partID)
        Dim asset As DataRow = FindOne("Assets", "SerialNumber", serial, "PartID", CInt(partID))
        If asset Is Nothing Then Throw Refuse("Serial number " & serial & " of " & part("PartName") & " does not exist.")
        If IsDBNull(asset("WarehouseLocationID")) Then Throw Refuse("Serial number " & serial & " is not in a bin.")
        Return Take(detailID, part, FindOne("Bins", "WarehouseLocationID", asset("WarehouseLocationID")), Nothing, asset, 1, user, noOverpick, preLineID) > 0
    End Function

    Private Function PickLot(ByVal detailID As Integer, ByVal partID As Integer, ByVal bin As String, ByVal depotID As Double, ByVal lotNumber As String, ByVal info As LotPickInformation, ByVal preLineID As Integer) As LotPickResult
        Dim r As New LotPickResult
        Try
            Dim part As DataRow = OrderPart(detailID, partID)
            Dim b As DataRow = BinOf(bin, depotID)
            Dim lot As DataRow = FindOne("Lots", "PartID", partID, "LotNumber", lotNumber)
            If lot Is Nothing Then Throw Refuse("Lot " & lotNumber & " does not exist for " & part("PartName") & ".")
            Dim have As Decimal = InBin(b("WarehouseLocationID"), partID, lot("LotID"))
            If info.QTY <= 0 Then
                r.QTYError = "Quantity must be greater than zero."
            ElseIf info.QTY > have Then
                r.QTYError = "Only " & have & " of lot " & lotNumber & " in bin " & bin & "."
            Else
                r.DocumentLineItemID = Take(detailID, part, b, lot, Nothing, CDec(info.QTY), info.UserName, False, preLineID)
                r.Info = "Picked " & info.QTY & " of lot " & lotNumber & " from " & bin & "."
            End If
        Catch ex As SoapException
            r.OtherError = ex.Message
        End Try
        Return r
    End Function

    ''' <summary>The part of a line of an order not yet complete; it must be the part given.</summary>
    Private Function OrderPart(ByVal detailID As Double, ByVal partID As Double) As DataRow
        Dim line As DataRow = FindOne("OrderLines", "DocumentDetailID", CInt(detailID))
        If line Is Nothing Then Throw Refuse("Order line " & detailID & " does not exist.")
        If CInt(line("PartID")) <> CInt(partID) Then Throw Refuse("The part is not on this order line.")
        If FindOne("Orders", "DocumentID", line("DocumentID"))("Status").Equals("Complete") Then Throw Refuse("The order is complete.")
        Return FindOne("Parts", "PartID", line("PartID"))
    End Function

    Private Function BinOf(ByVal bin As String, ByVal depotID As Double) As DataRow
        Dim b As DataRow = FindOne("Bins", "WHName", bin)
        If b Is Nothing Then Throw Refuse("Bin " & bin & " does not exist.")
        If depotID > 0 AndAlso Not b("LocationID").Equals(CInt(depotID)) Then Throw Refuse("Bin " & bin & " is not in this location.")
        Return b
    End Function

    Private Function InBin(ByVal binID As Object, ByVal partID As Integer, ByVal lotID As Object) As Decimal
        Return Find("Stock", "WarehouseLocationID", binID, "PartID", partID, "LotID", lotID).Sum(Function(s) CDec(s("QTY")))
    End Function

    ''' <summary>The lot of a part with stock (in bins of the depot when given) that expires first.</summary>
    Private Function FirstLot(ByVal partID As Integer, ByVal depotID As Integer) As DataRow
        Return Find("Lots", "PartID", partID).Where(Function(l) Find("Stock", "PartID", partID, "LotID", l("LotID")).Any(Function(s) CDec(s("QTY")) > 0 AndAlso (depotID <= 0 OrElse FindOne("Bins", "WarehouseLocationID", s("WarehouseLocationID"))("LocationID").Equals(depotID)))) _
            .OrderBy(Function(l) If(IsDBNull(l("ExpirationDate")), Date.MaxValue, CDate(l("ExpirationDate")))).FirstOrDefault()
    End Function

    ''' <summary>Takes the stock (or the asset) out of the bin, adds it to the line and the pre-picked item and keeps
    ''' the pick; the order is Picked once every line is. Answers the pick's number, 0 for a refused over pick.</summary>
    Private Function Take(ByVal detailID As Double, ByVal part As DataRow, ByVal bin As DataRow, ByVal lot As DataRow, ByVal asset As DataRow, ByVal qty As Decimal, ByVal user As String, ByVal noOverpick As Boolean, ByVal preLineID As Integer) As Integer
        Dim line As DataRow = FindOne("OrderLines", "DocumentDetailID", CInt(detailID))
        Dim lotID As Object = If(lot Is Nothing, Nothing, lot("LotID"))
        If qty <= 0 Then Throw Refuse("Quantity must be greater than zero.")
        If noOverpick AndAlso CDec(line("QTYShipped")) + qty > CDec(line("QTY")) Then Return 0
        Dim pre As DataRow = Nothing
        If preLineID > 0 Then
            pre = FindOne("PrePicks", "PreDocumentLineItemID", preLineID, "DocumentDetailID", line("DocumentDetailID"), "WarehouseLocationID", bin("WarehouseLocationID"), "LotID", lotID)
            If pre Is Nothing OrElse CDec(pre("QTY")) - CDec(pre("QTYPicked")) < qty OrElse (asset IsNot Nothing AndAlso String.Compare(pre("SerialNumber").ToString(), CStr(asset("SerialNumber")), True) <> 0) Then Throw Refuse("The pick does not match pre-picked item " & preLineID & ".")
            pre("QTYPicked") = CDec(pre("QTYPicked")) + qty
        End If
        If asset IsNot Nothing Then
            asset("WarehouseLocationID") = DBNull.Value
        Else
            Dim have As Decimal = InBin(bin("WarehouseLocationID"), CInt(part("PartID")), lotID)
            If have < qty Then Throw Refuse("Only " & have & " of " & part("PartName") & " in bin " & bin("WHName") & ".")
            Dim rest As Decimal = qty
            For Each s As DataRow In Find("Stock", "WarehouseLocationID", bin("WarehouseLocationID"), "PartID", part("PartID"), "LotID", lotID)
                Dim n As Decimal = Math.Min(rest, CDec(s("QTY")))
                s("QTY") = CDec(s("QTY")) - n
                rest -= n
            Next
        End If
        line("QTYShipped") = CDec(line("QTYShipped")) + qty
        Dim id As Integer = NextID("OrderPicks", "PickID")
        Data.Tables("OrderPicks").Rows.Add(id, line("DocumentDetailID"), part("PartID"), bin("WarehouseLocationID"), lotID, If(asset Is Nothing, Nothing, asset("SerialNumber")), qty, user, If(pre Is Nothing, Nothing, pre("PreDocumentLineItemID")), Now)
        FindOne("Orders", "DocumentID", line("DocumentID"))("Status") = If(Find("OrderLines", "DocumentID", line("DocumentID")).All(Function(l) CDec(l("QTYShipped")) >= CDec(l("QTY"))), "Picked", "Picking")
        Return id
    End Function

    Public Class LotPickPrompt
        Public BinError As String
        Public PartError As String
        Public LotError As String
        Public Info As String
        Public BetterLotsMessage As String
        Public bForceBetterLot As Boolean
        Public ErrorPrompt1 As String
        Public ErrorPrompt2 As String
        Public ErrorPrompt3 As String
        Public QTYAvailable As String
        Public QTYValue As String
    End Class

    Public Class LotPickInformation
        Public QTY As Double
        Public UserName As String
        Public Notes As String
    End Class

    Public Class LotPickResult
        Public QTYError As String
        Public OtherError As String
        Public Info As String
        Public DocumentLineItemID As Integer
    End Class


    ' --- Ship, Verify Order ---

    Friend Shared Function OrderByNumber(ByVal docNumber As String) As DataRow
        Return FindOne("Orders", "DocNumber", docNumber)
    End Function

    Friend Shared Function CartonsOf(ByVal documentID As Object) As List(Of DataRow)
        Return Find("Cartons", "DocumentID", documentID).OrderBy(Function(c) CInt(c("CartonNumber"))).ToList()
    End Function

    ''' <summary>Picked quantity of a part on the order less what its cartons hold (leaving one carton line out).</summary>
    Private Shared Function LeftToPack(ByVal documentID As Object, ByVal partID As Integer, Optional ByVal exceptLine As Integer = -1) As Decimal
        Dim left As Decimal = Find("OrderLines", "DocumentID", documentID, "PartID", partID).Sum(Function(l) CDec(l("QTYShipped")))
        For Each c As DataRow In CartonsOf(documentID)
            left -= Find("CartonLines", "CartonID", c("CartonID"), "PartID", partID).Where(Function(l) Not l("CartonLineID").Equals(exceptLine)).Sum(Function(l) CDec(l("QTY")))
        Next
        Return left
    End Function

    Private Shared Function CartonTable(ByVal cartons As IEnumerable(Of DataRow)) As DataTable
        Dim t As DataTable = Reply("Cartons", cartons, "CartonID", "DocumentID", "CartonNumber", "CartonTotal", "TrackingNumber", "Notes", "LblPrintOut",
                                   "dWeight", "dLength", "dWidth", "dHeight", "Custom01", "Custom02", "Custom03", "Custom04")
        For Each r As DataRow In t.Rows
            r("CartonTotal") = Find("Cartons", "DocumentID", r("DocumentID")).Count
        Next
        Return t
    End Function

    Private Shared Function LinesOf(ByVal cartonID As Object) As DataSet
        Dim t As New DataTable("CartonLines")
        t.Columns.Add("CartonLineID", GetType(Integer))
        t.Columns.Add("PartName")
        t.Columns.Add("PartDescription")
        t.Columns.Add("QTY", GetType(Decimal))
        For Each l As DataRow In Find("CartonLines", "CartonID", cartonID)
            Dim p As DataRow = FindOne("Parts", "PartID", l("PartID"))
            t.Rows.Add(l("CartonLineID"), p("PartName"), p("Description"), l("QTY"))
        Next
        Return DataSetOf(t)
    End Function

    ''' <summary>A refused carton line: a table whose first column is named Error, as the program reads it.</summary>
    Private Shared Function LineError(ByVal message As String) As DataSet
        Dim t As New DataTable("Error")
        t.Columns.Add("Error")
        t.Rows.Add(message)
        Return DataSetOf(t)
    End Function

    Private Shared Function Q5(ByVal d As Decimal) As String
        Return d.ToString("0.00000", Globalization.CultureInfo.InvariantCulture)
    End Function

    Private Shared Function NewCarton(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String) As DataSet
        If FindOne("Orders", "DocumentID", DocumentID) Is Nothing Then Throw Refuse("Order " & DocumentID & " does not exist.")
        Dim c As DataRow = Data.Tables("Cartons").NewRow()
        c("CartonID") = NextID("Cartons", "CartonID")
        c("DocumentID") = DocumentID
        c("CartonNumber") = CartonsOf(DocumentID).Select(Function(x) CInt(x("CartonNumber"))).DefaultIfEmpty(0).Max() + 1
        c("TrackingNumber") = TrackingNumber.Trim()
        c("Notes") = Notes
        c("LblPrintOut") = LblPrintOut
        Data.Tables("Cartons").Rows.Add(c)
        Return DataSetOf(CartonTable({c}))
    End Function

    ''' <summary>The order (table Order: no row when the number is unknown), its ordered and picked totals, its cartons.</summary>
    <WebMethod()>
    Public Function OpenForShipping(ByVal strDocNumber As String) As DataSet
        Dim o As DataRow = OrderByNumber(strDocNumber)
        Dim doc As DataTable = Reply("Order", If(o Is Nothing, New DataRow() {}, {o}), "DocumentID", "DocNumber", "LastVerifiedBy", "LastDeliveredBy", "ShippingType")
        Dim totals As New DataTable("Totals")
        totals.Columns.Add("QTY", GetType(Decimal))
        totals.Columns.Add("QTYShipped", GetType(Decimal))
        If o IsNot Nothing Then
            Dim st As DataRow = FindOne("ShippingTypes", "ShippingTypeID", o("ShippingTypeID"))
            If st IsNot Nothing Then doc.Rows(0)("ShippingType") = st("Type")
            Dim lines As List(Of DataRow) = Find("OrderLines", "DocumentID", o("DocumentID"))
            totals.Rows.Add(lines.Sum(Function(l) CDec(l("QTY"))), lines.Sum(Function(l) CDec(l("QTYShipped"))))
        End If
        Return DataSetOf(doc, totals, CartonTable(If(o Is Nothing, New List(Of DataRow), CartonsOf(o("DocumentID")))))
    End Function

    ''' <summary>The carton made by the carrier integration, with the label it printed.</summary>
    <WebMethod()>
    Public Function InsertCartonWithLbl(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String, ByVal LblPrintOut As String) As DataSet
        Return NewCarton(TrackingNumber, DocumentID, Notes, LblPrintOut)
    End Function

    ''' <summary>"" when deleted with its lines, else why not: an unknown or an already verified carton stays.</summary>
    <WebMethod()>
    Public Function DeleteCarton(ByVal CartonID As Integer) As String
        Dim c As DataRow = FindOne("Cartons", "CartonID", CartonID)
        If c Is Nothing Then Return "Carton " & CartonID & " not found."
        If Not IsDBNull(c("VerifiedBy")) Then Return "Carton " & c("CartonNumber") & " has been verified and cannot be deleted."
        For Each l As DataRow In Find("CartonLines", "CartonID", CartonID)
            l.Delete()
        Next
        c.Delete()
        Data.AcceptChanges()
        Return ""
    End Function

    ''' <summary>The carton with the ship-to address of its order (no row for an unknown carton).</summary>
    <WebMethod()>
    Public Function CartonLabelContents(ByVal dblCartonID As Double) As DataSet
        Dim c As DataRow = FindOne("Cartons", "CartonID", CInt(dblCartonID))
        Dim t As DataTable = CartonTable(If(c Is Nothing, New DataRow() {}, {c}))
        For Each col As String In {"LocationName", "Address1", "City", "State", "Zip"}
            t.Columns.Add(col)
            If c IsNot Nothing Then t.Rows(0)(col) = FindOne("Orders", "DocumentID", c("DocumentID"))(col)
        Next
        Return DataSetOf(t)
    End Function

    <WebMethod(MessageName:="ReturnCartonListWithDocNumber")>
    Public Function ReturnCartonList(ByVal strDocumentNumber As String) As DataSet
        Dim o As DataRow = OrderByNumber(strDocumentNumber)
        Return DataSetOf(CartonTable(If(o Is Nothing, New List(Of DataRow), CartonsOf(o("DocumentID")))))
    End Function

    <WebMethod()>
    Public Function ReturnCartonLines(ByVal CartonID As Integer) As DataSet
        Return LinesOf(CartonID)
    End Function

    ''' <summary>Sets a carton line's quantity (0 removes the line), within the picked quantity.</summary>
    <WebMethod(MessageName:="UpdateCartonLineWithoutLotID")>
    Public Function UpdateCartonLine(ByVal CartonLineID As Integer, ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String) As DataSet
        Dim l As DataRow = FindOne("CartonLines", "CartonLineID", CartonLineID, "CartonID", CartonID)
        If l Is Nothing Then Return LineError("Carton line " & CartonLineID & " not found.")
        Dim left As Decimal = LeftToPack(FindOne("Cartons", "CartonID", CartonID)("DocumentID"), CInt(l("PartID")), CartonLineID)
        If QTY < 0 OrElse CDec(QTY) > left Then Return LineError("Qty " & Q5(CDec(QTY)) & " is not between 0 and the picked qty left to pack (" & Q5(left) & ").")
        If QTY = 0 Then
            l.Delete()
            Data.AcceptChanges()
        Else
            l("QTY") = CDec(QTY)
        End If
        Return LinesOf(CartonID)
    End Function

    ''' <summary>Packs into this carton whatever of the order is picked and in no carton yet.</summary>
    <WebMethod()>
    Public Function InsertCartonLinesForRemainingParts(ByVal CartonID As Integer) As DataSet
        Dim c As DataRow = FindOne("Cartons", "CartonID", CartonID)
        If c Is Nothing Then Return LineError("Carton " & CartonID & " not found.")
        For Each partID As Integer In Find("OrderLines", "DocumentID", c("DocumentID")).Select(Function(l) CInt(l("PartID"))).Distinct().ToList()
            Dim left As Decimal = LeftToPack(c("DocumentID"), partID)
            If left > 0 Then InsertCartonLine(CartonID, partID, left, "", "")
        Next
        Return LinesOf(CartonID)
    End Function

    <WebMethod()>
    Public Function UpdateCartonWithNotes(ByVal dblCartonID As Double, ByVal strTrackingNumber As String, ByVal strNotes As String) As Double
        Dim c As DataRow = FindOne("Cartons", "CartonID", CInt(dblCartonID))
        If c Is Nothing Then Throw Refuse("Carton " & dblCartonID & " not found.")
        c("TrackingNumber") = strTrackingNumber.Trim()
        c("Notes") = strNotes
        Return dblCartonID
    End Function

    <WebMethod()>
    Public Function UpdateCartonAttributes(ByVal dblCartonID As Double, ByVal dblWeight As Double, ByVal dblLength As Double, ByVal dblWidth As Double, ByVal dblHeight As Double, ByVal strCustom01 As String, ByVal strCustom02 As String, ByVal strCustom03 As String, ByVal strCustom04 As String) As Double
        Dim c As DataRow = FindOne("Cartons", "CartonID", CInt(dblCartonID))
        If c Is Nothing Then Throw Refuse("Carton " & dblCartonID & " not found.")
        If Math.Min(Math.Min(dblWeight, dblLength), Math.Min(dblWidth, dblHeight)) < 0 Then Throw Refuse("Weight and dimensions cannot be negative.")
        c("dWeight") = dblWeight : c("dLength") = dblLength : c("dWidth") = dblWidth : c("dHeight") = dblHeight
        c("Custom01") = strCustom01 : c("Custom02") = strCustom02 : c("Custom03") = strCustom03 : c("Custom04") = strCustom04
        Return dblCartonID
    End Function

    ''' <summary>The order's ship-to for the carrier (no row for an unknown order).</summary>
    <WebMethod()>
    Public Function GetDocShippingInfo(ByVal DocName As String) As DataSet
        Dim o As DataRow = OrderByNumber(DocName)
        Dim t As DataTable = Reply("ShipInfo", If(o Is Nothing, New DataRow() {}, {o}), "DocumentID", "DocNumber", "ShipType", "ClientName", "ContactName", "ContactPhone",
                                   "Address1", "Address2", "City", "State", "Zip", "Country")
        If o IsNot Nothing Then
            Dim st As DataRow = FindOne("ShippingTypes", "ShippingTypeID", o("ShippingTypeID"))
            If st IsNot Nothing Then t.Rows(0)("ShipType") = st("Type")
            t.Rows(0)("ClientName") = FindOne("Clients", "ClientID", o("ClientID"))("ClientName")
        End If
        Return DataSetOf(t)
    End Function

    <WebMethod()>
    Public Function GetShippers() As DataSet
        Return DataSetOf(Reply("Shippers", Find("Shippers"), "ShipperId", "ShipperName"))
    End Function

    <WebMethod()>
    Public Function GetAvailableShippersAndAccountInfo() As DataSet
        Dim cols As String() = Data.Tables("ShipperAccounts").Columns.Cast(Of DataColumn)().Select(Function(c) c.ColumnName).ToArray()
        Return DataSetOf(Reply("Accounts", Find("ShipperAccounts"), cols))
    End Function

    ''' <summary>Who verified and who delivered the order, and when (Nothing for an unknown order).</summary>
    <WebMethod()>
    Public Function GetDocumentIndicatorInfo(ByVal DocumentID As Integer) As IndicatorInfo
        Dim o As DataRow = FindOne("Orders", "DocumentID", DocumentID)
        If o Is Nothing Then Return Nothing
        Return New IndicatorInfo With {
            .verifiedBy = Text(o("LastVerifiedBy")), .verifiedByName = FullName(o("LastVerifiedBy")),
            .verifiedOn = If(IsDBNull(o("LastVerifiedOn")), Nothing, CType(o("LastVerifiedOn"), Date?)),
            .deliveredBy = Text(o("LastDeliveredBy")), .deliveredByName = FullName(o("LastDeliveredBy")),
            .deliveredOn = If(IsDBNull(o("LastDeliveredOn")), Nothing, CType(o("LastDeliveredOn"), Date?))}
    End Function

    Private Shared Function Text(ByVal v As Object) As String
        Return If(IsDBNull(v), Nothing, CStr(v))
    End Function

    ''' <summary>First and last name of the user with that main user name ("" when none).</summary>
    Friend Shared Function FullName(ByVal mainUsername As Object) As String
        Dim u As DataRow = If(IsDBNull(mainUsername), Nothing, FindOne("Users", "MainUsername", mainUsername))
        Return If(u Is Nothing, "", u("FirstName") & " " & u("LastName"))
    End Function

    <WebMethod()>
    Public Sub VerifyDocIsComplete(ByVal DocNumber As String, ByVal username As String)
        Mark(DocNumber, "LastVerified", username)
    End Sub

    <WebMethod()>
    Public Sub VerifyDocIsDelivered(ByVal DocNumber As String, ByVal username As String)
        Mark(DocNumber, "LastDelivered", username)
    End Sub

    Private Shared Sub Mark(ByVal docNumber As String, ByVal what As String, ByVal username As String)
        Dim o As DataRow = OrderByNumber(docNumber)
        If o Is Nothing Then Throw Refuse("Order " & docNumber & " not found.")
        o(what & "By") = username
        o(what & "On") = Now
    End Sub
    ' --- Wave Pick ---
    ''' <summary>The open order a process bin is reserved for, or empty.</summary>
    <WebMethod()>
    Public Function ValidateOrderBin(ByVal BinName As String) As String
        Dim o As DataRow = Find("Orders", "ReservedBin", BinName).FirstOrDefault(Function(x) OpenLines(x).Count > 0)
        Return If(o Is Nothing, "", CStr(o("DocNumber")))
    End Function

    <WebMethod()>
    Public Function ReserveBinToOrder(ByVal DocNumber As String, ByVal BinName As String) As String
        Dim o As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        If o Is Nothing Then Throw Refuse(String.Format("Order {0} not found.", DocNumber))
        If Waves.Bin(BinName) Is Nothing Then Throw Refuse(String.Format("Bin {0} does not exist.", BinName))
        o("ReservedBin") = BinName
        Return ""
    End Function

End Class

''' <summary>Who verified and who delivered an order (GetDocumentIndicatorInfo).</summary>
Public Class IndicatorInfo
    Public verifiedBy As String
    Public verifiedByName As String
    <Xml.Serialization.XmlElement(IsNullable:=True)>
    Public verifiedOn As Date?
    Public deliveredBy As String
    Public deliveredByName As String
    <Xml.Serialization.XmlElement(IsNullable:=True)>
    Public deliveredOn As Date?
End Class
