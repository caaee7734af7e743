' Stand-in for the transactions web service (proxy: 004_melviRel/src/WELMETEC_Transactions). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/transactions.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions")>
Public Class transactions
    Inherits WebService

    ' --- Order Pick ---
    ''' <summary>The order of that number when other orders name it as their master, else -1.</summary>
    <WebMethod()>
    Public Function MasterDocumentID(ByVal strDocNumber As String) As Integer
        Dim o As DataRow = FindOne("Orders", "DocNumber", strDocNumber)
        Return If(o IsNot Nothing AndAlso Find("Orders", "MasterDocumentID", o("DocumentID")).Count > 0, CInt(o("DocumentID")), -1)
    End Function

    ''' <summary>An order's lines with their parts, client and ship-to (table 0), the serial numbers picked on it
    ''' (table 1) and the parts' cross references, here the UPC (table 2); no lines for an unknown number.</summary>
    <WebMethod()>
    Public Function SalesOrderDocument(ByVal strDocumentName As String) As DataSet
        Dim o As DataRow = FindOne("Orders", "DocNumber", strDocumentName)
        If o IsNot Nothing AndAlso o("IsReceiving").Equals(True) Then o = Nothing
        Dim lines As List(Of DataRow) = If(o Is Nothing, New List(Of DataRow), Find("OrderLines", "DocumentID", o("DocumentID")))
        Dim t As DataTable = Reply("Result", lines, "DocumentID", "DocumentDetailID", "PartID", "QTY", "QTYShipped", "Code", "PONumber")
        For Each c As String In {"DocNumber", "PartName", "PartDescription", "ClientName", "LocationName"}
            t.Columns.Add(c)
        Next
        t.Columns.Add("LocationID", GetType(Integer))
        t.Columns.Add("FROMLocationID", GetType(Integer))
        t.Columns.Add("RequiresSerialNumber", GetType(Boolean))
        t.Columns.Add("RequiresLot", GetType(Boolean))
        Dim xrefs As DataTable = Reply("Xrefs", New DataRow() {}, "PartName", "UPC")
        For Each r As DataRow In t.Rows
            Dim p As DataRow = FindOne("Parts", "PartID", r("PartID"))
            r.ItemArray = r.ItemArray.Take(7).Concat({o("DocNumber"), p("PartName"), p("Description"), FindOne("Clients", "ClientID", o("ClientID"))("ClientName"), o("LocationName"), o("LocationID"), o("FROMLocationID"), p("IsSerialized"), p("IsLot")}).ToArray()
            If Not IsDBNull(p("UPC")) AndAlso xrefs.Select("PartName = '" & CStr(p("PartName")).Replace("'", "''") & "'").Length = 0 Then xrefs.Rows.Add(p("PartName"), p("UPC"))
        Next
        t.Columns("PartName").SetOrdinal(6) ' frmShippingCartons reads the part name from column 6
        Return DataSetOf(t, Reply("Serials", Data.Tables("OrderPicks").Select("SerialNumber IS NOT NULL").Where(Function(k) lines.Any(Function(l) l("DocumentDetailID").Equals(k("DocumentDetailID")))), "SerialNumber"), xrefs)
    End Function

    ''' <summary>True when the order has pre-picked items and some line's are fewer than its quantity.</summary>
    <WebMethod()>
    Public Function OrderIsPrePickedOrPreReceivedIncomplete(ByVal DocNumber As String) As Boolean
        Dim o As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        If o Is Nothing OrElse Not HasPreDocumentLinesByDocument(CInt(o("DocumentID"))) Then Return False
        Return Find("OrderLines", "DocumentID", o("DocumentID")).Any(Function(l) Find("PrePicks", "DocumentDetailID", l("DocumentDetailID")).Sum(Function(p) CDec(p("QTY"))) < CDec(l("QTY")))
    End Function

    <WebMethod()>
    Public Function HasPreDocumentLinesByDocument(ByVal DocumentID As Integer) As Boolean
        Return Find("OrderLines", "DocumentID", DocumentID).Any(Function(l) HasPreDocumentLines(CInt(l("DocumentDetailID"))))
    End Function

    <WebMethod()>
    Public Function HasPreDocumentLines(ByVal DocumentDetailID As Integer) As Boolean
        Return Find("PrePicks", "DocumentDetailID", DocumentDetailID).Count > 0
    End Function

    ''' <summary>Each line (RowNum) with the bins that hold its part and how much (TotalBinQTY); ByLocation: bins of
    ''' that depot only; WithDetail: per lot or serial number (Detail, DetailBinQTY), for pre-picked lines only what
    ''' is pre-picked and not yet picked.</summary>
    <WebMethod()>
    Public Function OrderPickLineAndBinList(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer) As DataSet
        Return PickList(id, -1, False)
    End Function

    <WebMethod()>
    Public Function OrderPickLineAndBinListWithDetail(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer) As DataSet
        Return PickList(id, -1, True)
    End Function

    <WebMethod()>
    Public Function OrderPickLineAndBinListByLocation(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer, ByVal LocationID As Integer) As DataSet
        Return PickList(id, LocationID, False)
    End Function

    <WebMethod()>
    Public Function OrderPickLineAndBinListWithDetailByLocation(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer, ByVal LocationID As Integer) As DataSet
        Return PickList(id, LocationID, True)
    End Function

    ''' <summary>The unfulfilled pre-picked item of a line that the pick matches (bin, depot, serial, lot, quantity
    ''' as far as given), else -1.</summary>
    <WebMethod()>
    Public Function MatchPreDocumentLineItem(ByVal DocumentDetailID As Integer, ByVal LocationID As Integer, ByVal WarehouseLocationID As Integer, ByVal SerialNumber As String, ByVal LotNumber As String, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal QTY As Double?) As Integer
        For Each p As DataRow In Find("PrePicks", "DocumentDetailID", DocumentDetailID)
            Dim left As Decimal = CDec(p("QTY")) - CDec(p("QTYPicked"))
            Dim lot As DataRow = If(IsDBNull(p("LotID")), Nothing, FindOne("Lots", "LotID", p("LotID")))
            If left > 0 AndAlso (WarehouseLocationID <= 0 OrElse p("WarehouseLocationID").Equals(WarehouseLocationID)) AndAlso InDepot(p("WarehouseLocationID"), LocationID) _
                AndAlso (String.IsNullOrEmpty(SerialNumber) OrElse String.Compare(p("SerialNumber").ToString(), SerialNumber, True) = 0) _
                AndAlso (String.IsNullOrEmpty(LotNumber) OrElse (lot IsNot Nothing AndAlso String.Compare(CStr(lot("LotNumber")), LotNumber, True) = 0)) _
                AndAlso (Not QTY.HasValue OrElse QTY.Value <= left) Then Return CInt(p("PreDocumentLineItemID"))
        Next
        Return -1
    End Function

    ''' <summary>The unfulfilled pre-picked asset of that serial number on a line of the order, else -1.</summary>
    <WebMethod()>
    Public Function MatchPreChosenAsset(ByVal DocumentID As Integer, ByVal LocationID As Integer, ByVal SerialNumber As String) As Integer
        For Each l As DataRow In Find("OrderLines", "DocumentID", DocumentID)
            Dim id As Integer = If(String.IsNullOrEmpty(SerialNumber), -1, MatchPreDocumentLineItem(CInt(l("DocumentDetailID")), LocationID, -1, SerialNumber, Nothing, Nothing))
            If id > 0 Then Return id
        Next
        Return -1
    End Function

    <WebMethod()>
    Public Function GetDocumentDetailByPreDocumentLineItemID(ByVal PreDocumentLineItemID As Integer) As Integer
        Dim p As DataRow = FindOne("PrePicks", "PreDocumentLineItemID", PreDocumentLineItemID)
        If p Is Nothing Then Throw Refuse("Pre-picked item " & PreDocumentLineItemID & " does not exist.")
        Return CInt(p("DocumentDetailID"))
    End Function

    ''' <summary>True when part of the order is picked and part is still open.</summary>
    <WebMethod()>
    Public Function IsBackOrderReady(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer) As Boolean
        Dim lines As List(Of DataRow) = Find("OrderLines", "DocumentID", id)
        Return Not FindOne("Orders", "DocumentID", id)("Status").Equals("Complete") AndAlso lines.Any(Function(l) CDec(l("QTYShipped")) > 0) AndAlso lines.Any(Function(l) CDec(l("QTYShipped")) < CDec(l("QTY")))
    End Function

    ''' <summary>Completes the order with its lines cut to what is picked and makes a new order (number with -B) of
    ''' what is left; answers the new order's DocumentID.</summary>
    <WebMethod()>
    Public Function BackOrder(<Xml.Serialization.XmlElement("DocumentID")> ByVal id As Integer) As Integer
        If Not IsBackOrderReady(id) Then Throw Refuse("The order is not ready for a back order.")
        Dim o As DataRow = FindOne("Orders", "DocumentID", id)
        Dim b As DataRow = Data.Tables("Orders").Rows.Add(o.ItemArray)
        b("DocumentID") = NextID("Orders", "DocumentID")
        b("DocNumber") = o("DocNumber") & "-B"
        b("Status") = "Open"
        o("Status") = "Complete"
        For Each l As DataRow In Find("OrderLines", "DocumentID", id).Where(Function(x) CDec(x("QTYShipped")) < CDec(x("QTY")))
            Data.Tables("OrderLines").Rows.Add(NextID("OrderLines", "DocumentDetailID"), b("DocumentID"), l("PartID"), CDec(l("QTY")) - CDec(l("QTYShipped")), 0, l("Code"), l("PONumber"))
            l("QTY") = l("QTYShipped")
        Next
        Return CInt(b("DocumentID"))
    End Function

    <WebMethod()>
    Public Function DocumentID(ByVal strDocumentNumber As String) As Double
        Dim o As DataRow = FindOne("Orders", "DocNumber", strDocumentNumber)
        Return If(o Is Nothing, -1, CDbl(o("DocumentID")))
    End Function

    <WebMethod()>
    Public Function DocumentNumber(ByVal dblDocumentID As Double) As String
        Dim o As DataRow = FindOne("Orders", "DocumentID", CInt(dblDocumentID))
        If o Is Nothing Then Throw Refuse("Document " & dblDocumentID & " does not exist.")
        Return CStr(o("DocNumber"))
    End Function

    ''' <summary>Of the order's lines of that part, the first with something left to pick (else the first); -1 if none.</summary>
    <WebMethod()>
    Public Function GetOptimalDocumentDetail(ByVal DocNumber As String, ByVal PartName As String) As Integer
        Dim o As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        Dim p As DataRow = FindOne("Parts", "PartName", PartName)
        If o Is Nothing OrElse p Is Nothing Then Return -1
        Dim lines As List(Of DataRow) = Find("OrderLines", "DocumentID", o("DocumentID"), "PartID", p("PartID"))
        Dim l As DataRow = If(lines.FirstOrDefault(Function(x) CDec(x("QTYShipped")) < CDec(x("QTY"))), lines.FirstOrDefault())
        Return If(l Is Nothing, -1, CInt(l("DocumentDetailID")))
    End Function

    ''' <summary>A new line of an order; answers its DocumentDetailID.</summary>
    <WebMethod()>
    Public Function AddTransactionDetail2(ByVal TransactionID As Double, ByVal PartID As Double, ByVal QTY As Double, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal UnitPrice As Double?) As Double
        If FindOne("Orders", "DocumentID", CInt(TransactionID)) Is Nothing Then Throw Refuse("Order " & TransactionID & " does not exist.")
        If FindOne("Parts", "PartID", CInt(PartID)) Is Nothing Then Throw Refuse("Part " & PartID & " does not exist.")
        If QTY <= 0 Then Throw Refuse("Quantity must be greater than zero.")
        Dim id As Integer = NextID("OrderLines", "DocumentDetailID")
        Data.Tables("OrderLines").Rows.Add(id, CInt(TransactionID), CInt(PartID), QTY, 0)
        Return id
    End Function

    Private Function InDepot(ByVal binID As Object, ByVal depotID As Integer) As Boolean
        Return depotID <= 0 OrElse FindOne("Bins", "WarehouseLocationID", binID)("LocationID").Equals(depotID)
    End Function

    Private Function PickList(ByVal id As Integer, ByVal depotID As Integer, ByVal detail As Boolean) As DataSet
        Dim t As New DataTable("Table")
        For Each c As String In {"RowNum:int", "DocumentDetailID:int", "PartName", "QTY:dec", "WHName", "Detail", "DetailBinQTY:dec", "TotalBinQTY:dec"}
            t.Columns.Add(c.Split(":"c)(0), If(c.EndsWith(":int"), GetType(Integer), If(c.EndsWith(":dec"), GetType(Decimal), GetType(String))))
        Next
        Dim n As Integer = 0
        For Each l As DataRow In Find("OrderLines", "DocumentID", id)
            n += 1
            Dim p As DataRow = FindOne("Parts", "PartID", l("PartID"))
            ' (bin, detail, quantity) of what the line can be picked from
            Dim held As New List(Of Object())
            If HasPreDocumentLines(CInt(l("DocumentDetailID"))) Then
                For Each pp As DataRow In Find("PrePicks", "DocumentDetailID", l("DocumentDetailID")).Where(Function(x) CDec(x("QTY")) > CDec(x("QTYPicked")))
                    held.Add({pp("WarehouseLocationID"), If(IsDBNull(pp("LotID")), pp("SerialNumber"), FindOne("Lots", "LotID", pp("LotID"))("LotNumber")), CDec(pp("QTY")) - CDec(pp("QTYPicked"))})
                Next
            ElseIf p("IsSerialized").Equals(True) Then
                For Each a As DataRow In Find("Assets", "PartID", p("PartID")).Where(Function(x) Not IsDBNull(x("WarehouseLocationID")))
                    held.Add({a("WarehouseLocationID"), a("SerialNumber"), 1D})
                Next
            Else
                For Each s As DataRow In Find("Stock", "PartID", p("PartID")).Where(Function(x) CDec(x("QTY")) > 0)
                    held.Add({s("WarehouseLocationID"), If(IsDBNull(s("LotID")), Nothing, FindOne("Lots", "LotID", s("LotID"))("LotNumber")), CDec(s("QTY"))})
                Next
            End If
            held = held.Where(Function(h) InDepot(h(0), depotID)).ToList()
            For Each g In held.GroupBy(Function(h) h(0)).OrderBy(Function(x) FindOne("Bins", "WarehouseLocationID", x.Key)("WHName"))
                Dim total As Decimal = g.Sum(Function(h) CDec(h(2)))
                For Each h In If(detail, g.ToList(), g.Take(1).ToList())
                    t.Rows.Add(n, l("DocumentDetailID"), p("PartName"), l("QTY"), FindOne("Bins", "WarehouseLocationID", g.Key)("WHName"), If(detail, h(1), Nothing), If(detail, h(2), Nothing), total)
                Next
            Next
            If held.Count = 0 Then t.Rows.Add(n, l("DocumentDetailID"), p("PartName"), l("QTY"), Nothing, Nothing, Nothing, 0)
        Next
        Return DataSetOf(t)
    End Function

    ''' <summary>The orders of a master order (table Table, as the sub document lookup maps it); by location: those
    ''' filled from the user's location.</summary>
    <WebMethod()>
    Public Function ShipSubDocumentsOfMasterDocument(ByVal MasterDocumentID As Integer) As DataSet
        Return SubDocuments(Find("Orders", "MasterDocumentID", MasterDocumentID))
    End Function

    <WebMethod()>
    Public Function ShipSubDocumentsOfMasterDocumentByLocation(ByVal MasterDocumentID As Integer, ByVal LocationID As Integer) As DataSet
        Return SubDocuments(Find("Orders", "MasterDocumentID", MasterDocumentID, "FROMLocationID", LocationID))
    End Function

    Private Shared Function SubDocuments(ByVal orders As List(Of DataRow)) As DataSet
        Dim t As DataTable = Reply("Table", orders, "DocNumber", "FromClientName", "FromLocationName", "ToClientName", "ToLocationName", "StatusName")
        For i As Integer = 0 To orders.Count - 1
            t.Rows(i)("FromClientName") = FindOne("Clients", "ClientID", orders(i)("ClientID"))("ClientName")
            t.Rows(i)("ToClientName") = t.Rows(i)("FromClientName")
            t.Rows(i)("ToLocationName") = orders(i)("LocationName")
            t.Rows(i)("StatusName") = orders(i)("Status")
        Next
        Return DataSetOf(t)
    End Function

    <WebMethod()>
    Public Function ShippingTypes() As DataSet
        Return DataSetOf(Reply("ShippingTypes", Find("ShippingTypes"), "ShippingTypeID", "Type"))
    End Function

    ''' <summary>Keeps the receiver's signature (a bitmap) of the order: "" when kept, else why not.</summary>
    <WebMethod()>
    Public Function SetSignature(ByVal DocumentID As Integer, ByVal bytes() As Byte, <Xml.Serialization.XmlElement(IsNullable:=True)> ByVal captureTime As Date?) As String
        Dim o As DataRow = FindOne("Orders", "DocumentID", DocumentID)
        If o Is Nothing Then Return "Order " & DocumentID & " not found."
        If bytes Is Nothing OrElse bytes.Length = 0 Then Return "No signature received."
        o("Signature") = bytes
        o("SignatureTime") = If(captureTime, Now)
        Return ""
    End Function

    <WebMethod()>
    Public Function SetSignatureName(ByVal DocumentID As Integer, ByVal sigName As String) As String
        Dim o As DataRow = FindOne("Orders", "DocumentID", DocumentID)
        If o Is Nothing Then Return "Order " & DocumentID & " not found."
        If String.IsNullOrEmpty(sigName) OrElse sigName.Trim() = "" Then Return "A signature name is required."
        o("SignatureName") = sigName.Trim()
        Return ""
    End Function

    ''' <summary>Verifies one carton (by its ID or tracking number) of an order, or of whichever order has it
    ''' when no order is given. A carton verified before needs WithConfirm; the order counts as verified once
    ''' all its cartons are.</summary>
    <WebMethod()>
    Public Function VerifyOrder2(ByVal DocNumber As String, ByVal Carton As String, ByVal Username As String, ByVal WithConfirm As Boolean) As OrderVerifyResult
        Dim cartons As List(Of DataRow) = Find("Cartons")
        If Not String.IsNullOrEmpty(DocNumber) Then
            Dim o As DataRow = shipping.OrderByNumber(DocNumber)
            If o Is Nothing Then Return New OrderVerifyResult With {.bError = True, .ErrorMsg = "Invalid Order " & DocNumber & "!"}
            cartons = shipping.CartonsOf(o("DocumentID"))
        End If
        Dim key As String = If(Carton, "").Trim()
        cartons = cartons.Where(Function(c) String.Equals(c("CartonID").ToString(), key) OrElse String.Equals(c("TrackingNumber").ToString(), key, StringComparison.OrdinalIgnoreCase)).ToList()
        If cartons.Count = 0 Then Return New OrderVerifyResult With {.bError = True, .ErrorMsg = "Invalid carton " & key & " for the order!"}
        If cartons.Count > 1 Then Return New OrderVerifyResult With {.bError = True, .ErrorMsg = "Carton " & key & " is on more than one order: scan the Doc # first."}
        Dim cr As DataRow = cartons(0)
        Dim ord As DataRow = FindOne("Orders", "DocumentID", cr("DocumentID"))
        If Not IsDBNull(cr("VerifiedBy")) AndAlso Not WithConfirm Then
            Return New OrderVerifyResult With {.bConfirmationNeeded = True, .ConfirmationMessage = "Carton " & cr("CartonNumber") & " of " & ord("DocNumber") & " was verified by " &
                shipping.FullName(cr("VerifiedBy")) & " on " & cr("VerifiedOn") & ". Verify it again?"}
        End If
        cr("VerifiedBy") = Username
        cr("VerifiedOn") = Now
        Dim left As Integer = shipping.CartonsOf(cr("DocumentID")).Where(Function(c) IsDBNull(c("VerifiedBy"))).Count()
        If left = 0 Then
            ord("LastVerifiedBy") = Username
            ord("LastVerifiedOn") = Now
        End If
        Return New OrderVerifyResult With {.bSuccess = True, .SuccessMsg = "Carton " & cr("CartonNumber") & " of " & ord("DocNumber") & " verified. " &
            If(left = 0, "All cartons verified.", left & If(left = 1, " carton", " cartons") & " left.")}
    End Function

    ' --- Check In / Out, My Tasks ---
    ''' <summary>Whether a document is a receipt (purchase order) rather than an order to pick; an unknown one is refused.</summary>
    <WebMethod()>
    Public Function TransactionIsReceiving(ByVal DocNumber As String) As Boolean
        Dim o As DataRow = FindOne("Orders", "DocNumber", DocNumber)
        If o Is Nothing Then Throw Refuse("Document " & DocNumber & " not found.")
        Return o("IsReceiving").Equals(True)
    End Function

    ' --- Receiving ---
    <WebMethod()>
    Public Function PurchaseOrderDocument(ByVal strDocumentName As String) As DataSet
        Return OrderLines(PurchaseOrder(strDocumentName))
    End Function

    <WebMethod()>
    Public Function PurchaseOrderDocument2(ByVal strDocumentName As String) As DataSet
        Return OrderLines(PurchaseOrder(strDocumentName))
    End Function

    <WebMethod()>
    Public Function PurchaseOrderIsCompleteByDocNumber(ByVal DocNumber As String) As Boolean
        Dim doc As DataRow = PurchaseOrder(DocNumber)
        If doc Is Nothing Then Throw Refuse("Purchase order " & DocNumber & " does not exist.")
        Return Find("OrderLines", "DocumentID", doc("DocumentID")).All(Function(d) Received(d) >= CDec(d("QTY")))
    End Function

    <WebMethod()>
    Public Function OpenSubDocumentsOfMasterDocument2(ByVal MasterDocumentID As Integer, ByVal IsReceiving As Boolean) As DataSet
        Return OpenSubDocuments(MasterDocumentID, IsReceiving, Nothing)
    End Function

    <WebMethod()>
    Public Function OpenSubDocumentsOfMasterDocumentByLocation2(ByVal MasterDocumentID As Integer, ByVal IsReceiving As Boolean, ByVal LocationID As Integer) As DataSet
        Return OpenSubDocuments(MasterDocumentID, IsReceiving, LocationID)
    End Function

    <WebMethod()>
    Public Function GetPreDocumentLineItem(ByVal PreDocumentLineItemID As Integer) As DataSet
        Return PreLines(Find("PrePicks", "PreDocumentLineItemID", PreDocumentLineItemID))
    End Function

    <WebMethod()>
    Public Function GetPreDocumentLineItems(ByVal DocumentDetailID As Integer) As DataSet
        Return PreLines(Find("PrePicks", "DocumentDetailID", DocumentDetailID).Where(AddressOf IsOpen))
    End Function

    <WebMethod()>
    Public Function GetPreChosenAssets(ByVal DocumentID As Integer) As DataSet
        Return PreLines(Find("OrderLines", "DocumentID", DocumentID).SelectMany(Function(d) Find("PrePicks", "DocumentDetailID", d("DocumentDetailID"))).Where(Function(p) IsOpen(p) AndAlso Not IsDBNull(p("SerialNumber"))))
    End Function

    <WebMethod()>
    Public Function GetDiscrepancyByDocID(ByVal iDocumentID As Integer) As DataSet
        Return DataSetOf(Reply("Table", Find("Discrepancies", "DocumentID", iDocumentID), "DocumentDetailID", "PartID", "QTY", "Description"))
    End Function

    ''' <summary>Records (or replaces) the reason for a line's short or over receipt.</summary>
    <WebMethod()>
    Public Function SaveDiscrepancy2(ByVal dblDocumentID As Double, ByVal dblPartID As Double, ByVal dblQTY As Double, ByVal strReason As String, ByVal createdBy As String, ByVal DocumentDetailID As Integer) As Double
        If FindOne("Orders", "DocumentID", CInt(dblDocumentID)) Is Nothing Then Throw Refuse("Document " & dblDocumentID & " does not exist.")
        Dim r As DataRow = FindOne("Discrepancies", "DocumentID", CInt(dblDocumentID), "DocumentDetailID", DocumentDetailID, "PartID", CInt(dblPartID))
        If r Is Nothing Then r = Data.Tables("Discrepancies").Rows.Add(CInt(dblDocumentID), DocumentDetailID, CInt(dblPartID))
        r("QTY") = CDec(dblQTY)
        r("Description") = strReason
        r("CreatedBy") = createdBy
        Return Data.Tables("Discrepancies").Rows.IndexOf(r) + 1
    End Function

    ''' <summary>Lines of open documents of one client, vendor or part (-2: any), in the user's location when given.</summary>
    <WebMethod()>
    Public Function TransactionLookup2(ByVal dblVendorID As Double, ByVal dblClientID As Double, ByVal dblPartID As Double, ByVal isReceiving As Boolean, ByVal dtDate As Date, ByVal UserLocation As Integer?) As DataSet
        Dim t As DataTable = NewTable("Table", "Doc,PartName,QTY:decimal,QtyRec:decimal")
        For Each doc As DataRow In OpenDocuments(isReceiving, UserLocation)
            If (dblVendorID = -2 OrElse doc("VendorID").Equals(CInt(dblVendorID))) AndAlso (dblClientID = -2 OrElse doc("ClientID").Equals(CInt(dblClientID))) Then
                For Each d As DataRow In Find("OrderLines", "DocumentID", doc("DocumentID"))
                    If dblPartID = -2 OrElse d("PartID").Equals(CInt(dblPartID)) Then t.Rows.Add(doc("DocNumber"), PartOf(d("PartID"))("PartName"), d("QTY"), If(isReceiving, Received(d), d("QTYShipped")))
                Next
            End If
        Next
        Return DataSetOf(t)
    End Function

    ''' <summary>Open documents created on or after the start date.</summary>
    <WebMethod()>
    Public Function GetOpenTransactions4(ByVal dtStartDate As Date, ByVal isReceiving As Boolean, ByVal dateToday As Date?, ByVal UserLocation As Integer?, ByVal doTimeConversion As Boolean) As DataSet
        Dim t As DataTable = NewTable("Table", "Doc,ClientName,Updated:date,DocumentID:int")
        For Each doc As DataRow In OpenDocuments(isReceiving, UserLocation)
            If IsDBNull(doc("dtCreated")) OrElse CDate(doc("dtCreated")) >= dtStartDate.Date Then t.Rows.Add(doc("DocNumber"), FindOne("Clients", "ClientID", doc("ClientID"))("ClientName"), doc("dtCreated"), doc("DocumentID"))
        Next
        Return DataSetOf(t)
    End Function

    Private Function OpenSubDocuments(ByVal master As Integer, ByVal isReceiving As Boolean, ByVal locationID As Integer?) As DataSet
        Dim t As DataTable = NewTable("Table", "DocNumber,VendorName,ToClientName,ToLocationName,StatusName")
        For Each doc As DataRow In OpenDocuments(isReceiving, locationID)
            Dim v As DataRow = FindOne("Vendors", "VendorID", doc("VendorID"))
            If doc("MasterDocumentID").Equals(master) Then
                t.Rows.Add(doc("DocNumber"), If(v Is Nothing, Nothing, v("VendorName")), FindOne("Clients", "ClientID", doc("ClientID"))("ClientName"), doc("LocationName"), doc("Status"))
            End If
        Next
        Return DataSetOf(t)
    End Function

    Private Function IsOpen(ByVal pre As DataRow) As Boolean
        Return CDec(pre("QTYPicked")) < CDec(pre("QTY"))
    End Function

    Private Function PreLines(ByVal rows As IEnumerable(Of DataRow)) As DataSet
        Dim t As DataTable = NewTable("Table", "PreDocumentLineItemID:int,DocumentDetailID:int,PartID:int,PartName,PartDescription,SerialNumber,LotNumber,QTY:decimal,WHName,LocationName")
        For Each p As DataRow In rows
            Dim d As DataRow = Line(CInt(p("DocumentDetailID")))
            Dim part As DataRow = PartOf(d("PartID"))
            Dim b As DataRow = FindOne("Bins", "WarehouseLocationID", p("WarehouseLocationID"))
            Dim lot As DataRow = FindOne("Lots", "LotID", p("LotID"))
            t.Rows.Add(p("PreDocumentLineItemID"), d("DocumentDetailID"), d("PartID"), part("PartName"), part("Description"), p("SerialNumber"), If(lot Is Nothing, Nothing, lot("LotNumber")),
                       CDec(p("QTY")) - CDec(p("QTYPicked")), If(b Is Nothing, Nothing, b("WHName")), FindOne("Orders", "DocumentID", d("DocumentID"))("LocationName"))
        Next
        Return DataSetOf(t)
    End Function

    ' --- Build Kits ---
    ''' <summary>A kit request by its number (the request ID): number, kit part, requested and built (the lookup
    ''' grids show the first two columns, and none named ...ID).</summary>
    <WebMethod()>
    Public Function KitRequestByNumber(ByVal RequestNumber As String) As DataSet
        Return KitRequests(Find("KitRequests").Where(Function(k) k("KitRequestID").ToString() = If(RequestNumber, "").Trim()))
    End Function

    ''' <summary>The kit requests of a kit part not yet fully built.</summary>
    <WebMethod()>
    Public Function KitRequestLookup(ByVal iPartID As Integer) As DataSet
        Return KitRequests(Find("KitRequests", "PartID", iPartID).Where(Function(k) CDec(k("QTYBuilt")) < CDec(k("QTY"))))
    End Function

    ''' <summary>The kit requests not yet fully built made on or after the day.</summary>
    <WebMethod()>
    Public Function KitRequestByDate(ByVal StartDate As Date) As DataSet
        Return KitRequests(Find("KitRequests").Where(Function(k) CDec(k("QTYBuilt")) < CDec(k("QTY")) AndAlso CDate(k("dtCreated")) >= StartDate.Date))
    End Function

    Private Function KitRequests(ByVal rows As IEnumerable(Of DataRow)) As DataSet
        Return DataSetOf(TableOf("Table", "RequestNumber:Int32,PartName,QTY:Decimal,QTYBuilt:Decimal,dtCreated:DateTime", rows.Select(Function(k) New Object() {
            k("KitRequestID"), FindOne("Parts", "PartID", k("PartID"))("PartName"), k("QTY"), k("QTYBuilt"), k("dtCreated")})))
    End Function
End Class

Public Class OrderVerifyResult
    Public bConfirmationNeeded As Boolean
    Public ConfirmationMessage As String
    Public bSuccess As Boolean
    Public SuccessMsg As String
    Public bError As Boolean
    Public ErrorMsg As String
End Class
