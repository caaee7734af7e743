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

    ''' <summary>A new carton of an order, numbered after the order.</summary>
    <WebMethod()>
    Public Function InsertCarton3(ByVal TrackingNumber As String, ByVal DocumentID As Integer, ByVal Notes As String) As DataSet
        Dim o As DataRow = FindOne("Orders", "DocumentID", DocumentID)
        If o Is Nothing Then Throw Refuse("Order " & DocumentID & " does not exist.")
        Dim c As DataRow = Data.Tables("Cartons").Rows.Add(NextID("Cartons", "CartonID"), DocumentID, o("DocNumber") & "-C" & (Find("Cartons", "DocumentID", DocumentID).Count + 1), TrackingNumber, Notes)
        Return DataSetOf(Reply("Carton", {c}, "CartonID", "CartonNumber"))
    End Function

    <WebMethod(MessageName:="InsertCartonLineWithoutLotID")>
    Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String) As DataSet
        Return InsertCartonLine(CartonID, PartID, QTY, Notes, SerialNumber, Nothing)
    End Function

    <WebMethod(MessageName:="InsertCartonLineWithLotNumber")>
    Public Function InsertCartonLine(ByVal CartonID As Integer, ByVal PartID As Integer, ByVal QTY As Double, ByVal Notes As String, ByVal SerialNumber As String, ByVal LotNumber As String) As DataSet
        If FindOne("Cartons", "CartonID", CartonID) Is Nothing Then Throw Refuse("Carton " & CartonID & " does not exist.")
        Dim l As DataRow = Data.Tables("CartonLines").Rows.Add(CartonID, PartID, QTY, If(SerialNumber = "", Nothing, SerialNumber), LotNumber, Notes)
        Return DataSetOf(Reply("CartonLine", {l}, "CartonID", "PartID", "QTY"))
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

End Class
