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

End Class
