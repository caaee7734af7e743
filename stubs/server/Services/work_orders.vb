' Stand-in for the work_orders web service (proxy: 004_melviRel/src/WELMETEC_WorkOrder). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/work_orders.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")>
Public Class work_orders
    Inherits WebService

    ' --- Work Orders ---
    ''' <summary>Work orders whose name holds the text (the search screen opens column 0 and prints by column 4).</summary>
    <WebMethod()>
    Public Function SearchWorkOrderName(ByVal WorkOrderName As String) As DataSet
        Return Found(Find("WorkOrders").Where(Function(w) CStr(w("WorkOrderName")).IndexOf(If(WorkOrderName, "").Trim(), StringComparison.OrdinalIgnoreCase) >= 0))
    End Function

    <WebMethod()>
    Public Function SearchWorkOrderClient(ByVal ClientName As String, ByVal bOpenOnly As Boolean) As DataSet
        Dim c As DataRow = FindOne("Clients", "ClientName", If(ClientName, "").Trim())
        If c Is Nothing Then Throw Refuse("Client '" & ClientName & "' does not exist.")
        Return Found(Find("WorkOrders", "ClientID", c("ClientID")).Where(Function(w) Not bOpenOnly OrElse Not IsClosed(w)))
    End Function

    ''' <summary>Open work orders created on or after the day.</summary>
    <WebMethod()>
    Public Function SearchOpenWorkOrdersByDate2(ByVal CreateDate As DateTime, ByVal doTimeConversion As Boolean) As DataSet
        Return Found(Find("WorkOrders").Where(Function(w) Not IsClosed(w) AndAlso CDate(w("dtCreated")) >= CreateDate.Date))
    End Function

    <WebMethod()>
    Public Function GetWorkOrderStatuses() As DataSet
        Return DataSetOf(Reply("Statuses", Find("WorkOrderStatuses"), "WorkOrderStatusID", "WorkOrderStatusName"))
    End Function

    ''' <summary>The work order's one row: client, site address, status, notes, hours, each custom field (enabled,
    ''' required, description, value) and the finished good; no row for an unknown name.</summary>
    <WebMethod()>
    Public Function RetrieveWorkOrderData(ByVal WorkOrderName As String) As DataSet
        Dim t As New DataTable("Table")
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderName", If(WorkOrderName, "").Trim())
        If w Is Nothing Then Return DataSetOf(t)
        Dim l As DataRow = FindOne("Locations", "LocationID", w("LocationID"))
        Dim fg As DataRow = If(IsDBNull(w("FinishedGoodPartID")), Nothing, PartRow(w("FinishedGoodPartID")))
        Dim v As New Dictionary(Of String, Object) From {{"WorkOrderID", w("WorkOrderID")}, {"WorkOrderName", w("WorkOrderName")},
            {"ClientName", FindOne("Clients", "ClientID", w("ClientID"))("ClientName")}, {"LocationID", w("LocationID")},
            {"WorkOrderStatusName", FindOne("WorkOrderStatuses", "WorkOrderStatusID", w("WorkOrderStatusID"))("WorkOrderStatusName")}}
        For Each c As String In {"LocationName", "Address1", "Address2", "City", "State", "Zip"}
            v(c) = l(c)
        Next
        For Each c As String In {"ScheduledDate", "Notes", "InProcessNotes", "Hours", "FinishedGoodPartID", "FinishedGoodQty", "FinishedGoodsQtyCreated"}
            v(c) = w(c)
        Next
        v("FinishedGoodPartName") = If(fg Is Nothing, DBNull.Value, fg("PartName"))
        For Each f As String In CustomFields
            Dim d As DataRow = FindOne("WorkOrderCustomFields", "Field", f)
            v(f & "IsEnabled") = d IsNot Nothing AndAlso d("IsEnabled").Equals(True)
            v(f & "IsRequired") = d IsNot Nothing AndAlso d("IsRequired").Equals(True)
            v(f & "Description") = If(d Is Nothing, DBNull.Value, d("Description"))
            Dim cv As DataRow = FindOne("WorkOrderCustomValues", "WorkOrderID", w("WorkOrderID"), "Field", f)
            v(f) = If(cv Is Nothing, DBNull.Value, cv("Value"))
        Next
        For Each kv As KeyValuePair(Of String, Object) In v
            t.Columns.Add(kv.Key, If(IsDBNull(kv.Value), GetType(String), kv.Value.GetType()))
        Next
        t.Rows.Add(v.Values.ToArray())
        Return DataSetOf(t)
    End Function

    ''' <summary>The lines (table 0, with what each part requires and the work order's location) and the serial
    ''' numbers already picked on the work order (table 1).</summary>
    <WebMethod()>
    Public Function WorkOrderDocument(ByVal WorkOrderName As String) As DataSet
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderName", If(WorkOrderName, "").Trim())
        Dim lines As List(Of DataRow) = If(w Is Nothing, New List(Of DataRow), Find("WorkOrderLines", "WorkOrderID", w("WorkOrderID")))
        Return DataSetOf(TableOf("Table", "WorkOrderLineID:Int32,WorkOrderID:Int32,PartID:Int32,PartName,PartDescription,QTY:Decimal,QTYPicked:Decimal,RequiresSerialNumber:Boolean,RequiresLot:Boolean,LocationID:Int32",
                                 lines.Select(Function(r) As Object()
                                                  Dim p As DataRow = PartRow(r("PartID"))
                                                  Return {r("WorkOrderLineID"), r("WorkOrderID"), p("PartID"), p("PartName"), p("Description"), r("QTY"), r("QTYPicked"), Kind(p) = "Asset", Kind(p) = "Lot", w("LocationID")}
                                              End Function)),
                         TableOf("Serials", "SerialNumber", Picks(w).Where(Function(k) Not IsDBNull(k("SerialNumber"))).Select(Function(k) New Object() {k("SerialNumber")})))
    End Function

    <WebMethod()>
    Public Function UpdateInProcessNotes(ByVal WorkOrderID As String, ByVal InProcessNotes As String) As String
        Dim w As DataRow = If(IsNumeric(WorkOrderID), FindOne("WorkOrders", "WorkOrderID", CInt(WorkOrderID)), Nothing)
        If w Is Nothing Then Return "Work order " & WorkOrderID & " does not exist."
        w("InProcessNotes") = InProcessNotes
        Return ""
    End Function

    ''' <summary>Sets the status; a closing status is refused while a required custom field is empty.</summary>
    <WebMethod()>
    Public Function UpdateStatus(ByVal WorkOrderID As Integer, ByVal WorkOrderStatusID As Integer) As String
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderID", WorkOrderID)
        Dim s As DataRow = FindOne("WorkOrderStatuses", "WorkOrderStatusID", WorkOrderStatusID)
        If w Is Nothing OrElse s Is Nothing Then Return "Unknown work order or status."
        If s("IsClosed").Equals(True) Then
            Dim missing As String = MissingRequired(WorkOrderID, New Dictionary(Of String, Object))
            If missing IsNot Nothing Then Return missing
        End If
        w("WorkOrderStatusID") = WorkOrderStatusID
        Return ""
    End Function

    <WebMethod()>
    Public Function StatusIsClosed(ByVal WorkOrderStatusID As Integer) As Boolean
        Dim s As DataRow = FindOne("WorkOrderStatuses", "WorkOrderStatusID", WorkOrderStatusID)
        If s Is Nothing Then Throw Refuse("Unknown status " & WorkOrderStatusID & ".")
        Return s("IsClosed").Equals(True)
    End Function

    ''' <summary>Adds (or with a negative number takes off) hours of labor; the total, never below 0.</summary>
    <WebMethod()>
    Public Function AddLaborHours(ByVal WorkOrderID As Integer, ByVal Hours As Double) As Double
        Dim w As DataRow = OpenOrder(WorkOrderID)
        w("Hours") = Math.Max(0, If(IsDBNull(w("Hours")), 0, CDbl(w("Hours"))) + Hours)
        Return CDbl(w("Hours"))
    End Function

    ''' <summary>A new line of a part; empty when added, else why not.</summary>
    <WebMethod()>
    Public Function AddWorkOrderLine(ByVal workOrderID As Integer, ByVal PartName As String, ByVal Qty As Double) As String
        Try
            Dim w As DataRow = OpenOrder(workOrderID)
            Dim p As DataRow = PartByText(PartName)
            If p Is Nothing Then Return "Part '" & PartName & "' does not exist."
            If Qty <= 0 Then Return "The quantity must be greater than 0."
            Data.Tables("WorkOrderLines").Rows.Add(NextID("WorkOrderLines", "WorkOrderLineID"), workOrderID, p("PartID"), CDec(Qty), 0D)
            Return ""
        Catch ex As SoapException
            Return ex.Message
        End Try
    End Function

    ''' <summary>Stores the custom fields sent (Nothing clears one); empty when saved, else why not: an unknown
    ''' field, a number field that is no number, or (closing the order) a required field left empty.</summary>
    <WebMethod()>
    Public Function UpdateCustomFields(ByVal WorkOrderID As Integer, ByVal WorkOrderIsClosed As Boolean, ByVal CustomFieldNames() As String, ByVal CustomFieldValues() As Object) As String
        If FindOne("WorkOrders", "WorkOrderID", WorkOrderID) Is Nothing Then Return "Work order " & WorkOrderID & " does not exist."
        Dim sent As New Dictionary(Of String, Object)
        For i As Integer = 0 To If(CustomFieldNames, New String() {}).Length - 1
            Dim f As String = CustomFieldNames(i), value As Object = CustomFieldValues(i)
            If Not CustomFields.Contains(f) Then Return "Unknown field " & f & "."
            If f.StartsWith("CustomNumber") AndAlso value IsNot Nothing AndAlso Not IsNumeric(value) Then Return f & " must be a number."
            sent(f) = value
        Next
        If WorkOrderIsClosed Then
            Dim missing As String = MissingRequired(WorkOrderID, sent)
            If missing IsNot Nothing Then Return missing
        End If
        For Each kv As KeyValuePair(Of String, Object) In sent
            Dim cv As DataRow = FindOne("WorkOrderCustomValues", "WorkOrderID", WorkOrderID, "Field", kv.Key)
            If cv IsNot Nothing Then Data.Tables("WorkOrderCustomValues").Rows.Remove(cv)
            If kv.Value IsNot Nothing Then Data.Tables("WorkOrderCustomValues").Rows.Add(WorkOrderID, kv.Key, Convert.ToString(kv.Value))
        Next
        Return ""
    End Function

    ''' <summary>Takes a quantity of a line's part (not lot or serial) out of a bin into the work order; False for an
    ''' over pick (the NoOverpick calls), a refusal for a wrong bin, part or quantity.</summary>
    <WebMethod()>
    Public Function PickPart2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
        Return PickQty(PartID, QTY, Bin, -1, WorkOrderID, WorkOrderLineID, UserName, False)
    End Function

    <WebMethod()>
    Public Function PickPartNoOverpick2(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
        Return PickQty(PartID, QTY, Bin, -1, WorkOrderID, WorkOrderLineID, UserName, True)
    End Function

    <WebMethod()>
    Public Function PickPart2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
        Return PickQty(PartID, QTY, Bin, CInt(ClientLocationID), WorkOrderID, WorkOrderLineID, UserName, False)
    End Function

    <WebMethod()>
    Public Function PickPartNoOverpick2AtLocation(ByVal PartID As Integer, ByVal QTY As Double, ByVal Bin As String, ByVal ClientLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal UserName As String) As Boolean
        Return PickQty(PartID, QTY, Bin, CInt(ClientLocationID), WorkOrderID, WorkOrderLineID, UserName, True)
    End Function

    ''' <summary>Takes an asset of the line's part out of its bin into the work order.</summary>
    <WebMethod()>
    Public Function PickSerialNumber(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String) As Boolean
        Return PickSerial(CInt(PartID), SerialNumber, WorkOrderID, CInt(WorkOrderLineID), UserName, False)
    End Function

    <WebMethod()>
    Public Function PickSerialNumberNoOverpick(ByVal PartID As Double, ByVal SerialNumber As String, ByVal NewLocationID As Double, ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Double, ByVal UserName As String) As Boolean
        Return PickSerial(CInt(PartID), SerialNumber, WorkOrderID, CInt(WorkOrderLineID), UserName, True)
    End Function

    ''' <summary>Checks a lot pick before the quantity is asked: refusals of bin, part or lot; the lot's quantity in
    ''' the bin and the line's rest as the proposed quantity; prompts for an expired lot and a fully picked line.</summary>
    <WebMethod()>
    Public Function PickLotPrompt(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String) As LotPickPrompt
        Dim p As New LotPickPrompt
        Dim line As DataRow = FindOne("WorkOrderLines", "WorkOrderLineID", WorkOrderLineID, "WorkOrderID", WorkOrderID, "PartID", PartID)
        Dim b As DataRow = FindOne("Bins", "WHName", If(Bin, "").Trim())
        Dim lot As DataRow = LotRow(PartID, LotNumber)
        If b Is Nothing Then
            p.BinError = "Bin " & Bin & " does not exist."
        ElseIf line Is Nothing OrElse Kind(PartRow(PartID)) <> "Lot" Then
            p.PartError = "The part is not picked by lot on this work order line."
        ElseIf lot Is Nothing OrElse OnHand(b("WarehouseLocationID"), PartID, lot("LotID")) <= 0 Then
            p.LotError = "Lot " & LotNumber & " is not in bin " & Bin & "."
        Else
            Dim have As Decimal = OnHand(b("WarehouseLocationID"), PartID, lot("LotID"))
            Dim left As Decimal = CDec(line("QTY")) - CDec(line("QTYPicked"))
            p.QTYAvailable = have.ToString()
            p.QTYValue = Math.Max(0, Math.Min(left, have)).ToString()
            If Not IsDBNull(lot("ExpirationDate")) AndAlso CDate(lot("ExpirationDate")) < Today Then p.ErrorPrompt1 = "Lot " & LotNumber & " expired on " & CDate(lot("ExpirationDate")).ToShortDateString() & ". Pick it anyway?"
            If left <= 0 Then p.ErrorPrompt2 = "This line is already fully picked. Pick more anyway?"
        End If
        Return p
    End Function

    <WebMethod()>
    Public Function PickLot2(ByVal WorkOrderID As Integer, ByVal WorkOrderLineID As Integer, ByVal PartID As Integer, ByVal Bin As String, ByVal LotNumber As String, ByVal info As LotPickInformation) As LotPickResult
        Dim r As New LotPickResult
        Try
            Dim line As DataRow = LineOf(WorkOrderID, WorkOrderLineID, PartID)
            Dim b As DataRow = BinNamed(Bin)
            Dim lot As DataRow = LotRow(PartID, LotNumber)
            If lot Is Nothing Then Throw Refuse("Lot " & LotNumber & " does not exist for this part.")
            Dim have As Decimal = OnHand(b("WarehouseLocationID"), PartID, lot("LotID"))
            If info Is Nothing OrElse info.QTY <= 0 Then
                r.QTYError = "Quantity must be greater than zero."
            ElseIf info.QTY > have Then
                r.QTYError = "Only " & have & " of lot " & LotNumber & " in bin " & Bin & "."
            Else
                r.DocumentLineItemID = Take(line, b, lot("LotID"), Nothing, CDec(info.QTY), info.UserName)
                r.Info = "Picked " & info.QTY & " of lot " & LotNumber & " from " & Bin & "."
            End If
        Catch ex As SoapException
            r.OtherError = ex.Message
        End Try
        Return r
    End Function

    <WebMethod()>
    Public Function SetSignature2(ByVal WorkOrderID As Integer, <Xml.Serialization.XmlElement(DataType:="base64Binary")> ByVal bytes() As Byte, ByVal SignatureName As String) As Boolean
        Dim w As DataRow = OpenOrder(WorkOrderID)
        w("Signature") = bytes
        w("SignatureName") = SignatureName
        Return True
    End Function

    ''' <summary>Who verified the work order and when (nothing when nobody has).</summary>
    <WebMethod()>
    Public Function GetWorkOrderIndicatorInfo(ByVal WorkOrderID As Integer) As IndicatorInfo
        Dim i As New IndicatorInfo
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderID", WorkOrderID)
        If w Is Nothing OrElse IsDBNull(w("VerifiedBy")) Then Return i
        i.verifiedBy = CStr(w("VerifiedBy"))
        i.verifiedOn = CDate(w("VerifiedOn"))
        Dim u As DataRow = FindOne("Users", "MainUsername", i.verifiedBy)
        If u IsNot Nothing Then i.verifiedByName = u("FirstName") & " " & u("LastName")
        Return i
    End Function

    ''' <summary>The ID of a work order name; -1 when none.</summary>
    <WebMethod()>
    Public Function WorkOrderID(ByVal WorkOrderName As String) As Integer
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderName", If(WorkOrderName, "").Trim())
        Return If(w Is Nothing, -1, CInt(w("WorkOrderID")))
    End Function

    <WebMethod()>
    Public Function WorkOrderName(<Xml.Serialization.XmlElement("WorkOrderID")> ByVal id As Integer) As String
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderID", id)
        Return If(w Is Nothing, "", CStr(w("WorkOrderName")))
    End Function

    ''' <summary>Marks the work order verified by the user now (over any earlier verification).</summary>
    <WebMethod()>
    Public Sub VerifyWorkOrder(<Xml.Serialization.XmlElement("WorkOrderName")> ByVal name As String, ByVal UserName As String)
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderName", If(name, "").Trim())
        If w Is Nothing Then Throw Refuse("Work order " & name & " does not exist.")
        w("VerifiedBy") = UserName
        w("VerifiedOn") = Now
    End Sub

    ''' <summary>Counts finished goods made for the work order (added to stock through the inventory screen).</summary>
    <WebMethod()>
    Public Function AddFinishedGoodQty(<Xml.Serialization.XmlElement("WorkOrderName")> ByVal name As String, ByVal AddQty As Double) As Boolean
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderName", If(name, "").Trim())
        If w Is Nothing OrElse IsDBNull(w("FinishedGoodPartID")) OrElse AddQty <= 0 Then Return False
        w("FinishedGoodsQtyCreated") = CDec(w("FinishedGoodsQtyCreated")) + CDec(AddQty)
        Return True
    End Function

    Private Shared ReadOnly CustomFields As String() = Enumerable.Range(1, 20).Select(Function(i) "Custom" & i).Concat(Enumerable.Range(1, 4).Select(Function(i) "CustomNumber" & i)).ToArray()

    Private Function Found(ByVal orders As IEnumerable(Of DataRow)) As DataSet
        Return DataSetOf(TableOf("Table", "WorkOrderName,Status,ClientName,ScheduledDate,WorkOrderID:Int32", orders.Select(Function(w) New Object() {
            w("WorkOrderName"), FindOne("WorkOrderStatuses", "WorkOrderStatusID", w("WorkOrderStatusID"))("WorkOrderStatusName"),
            FindOne("Clients", "ClientID", w("ClientID"))("ClientName"), If(IsDBNull(w("ScheduledDate")), "", CDate(w("ScheduledDate")).ToString("MM/dd/yyyy")), w("WorkOrderID")})))
    End Function

    Private Function IsClosed(ByVal w As DataRow) As Boolean
        Return FindOne("WorkOrderStatuses", "WorkOrderStatusID", w("WorkOrderStatusID"))("IsClosed").Equals(True)
    End Function

    ''' <summary>Why the order cannot close: the first enabled required field empty (in the values sent, else stored).</summary>
    Private Function MissingRequired(ByVal workOrderID As Integer, ByVal sent As Dictionary(Of String, Object)) As String
        For Each d As DataRow In Find("WorkOrderCustomFields", "IsEnabled", True, "IsRequired", True)
            Dim f As String = CStr(d("Field"))
            Dim value As Object = If(sent.ContainsKey(f), sent(f), FindOne("WorkOrderCustomValues", "WorkOrderID", workOrderID, "Field", f)?("Value"))
            If String.IsNullOrEmpty(Convert.ToString(value)) Then Return d("Description") & " is required to close the work order."
        Next
        Return Nothing
    End Function

    Private Function OpenOrder(ByVal workOrderID As Integer) As DataRow
        Dim w As DataRow = FindOne("WorkOrders", "WorkOrderID", workOrderID)
        If w Is Nothing Then Throw Refuse("Work order " & workOrderID & " does not exist.")
        If IsClosed(w) Then Throw Refuse("Work order " & w("WorkOrderName") & " is closed.")
        Return w
    End Function

    ''' <summary>The line of an open work order; it must be of the part given.</summary>
    Private Function LineOf(ByVal workOrderID As Integer, ByVal lineID As Integer, ByVal partID As Integer) As DataRow
        OpenOrder(workOrderID)
        Dim line As DataRow = FindOne("WorkOrderLines", "WorkOrderLineID", lineID, "WorkOrderID", workOrderID)
        If line Is Nothing Then Throw Refuse("Line " & lineID & " is not on this work order.")
        If CInt(line("PartID")) <> partID Then Throw Refuse("The part is not on this work order line.")
        Return line
    End Function

    Private Function Picks(ByVal w As DataRow) As IEnumerable(Of DataRow)
        If w Is Nothing Then Return New DataRow() {}
        Dim lines As List(Of Object) = Find("WorkOrderLines", "WorkOrderID", w("WorkOrderID")).Select(Function(l) l("WorkOrderLineID")).ToList()
        Return Find("WorkOrderPicks").Where(Function(k) lines.Contains(k("WorkOrderLineID")))
    End Function

    Private Function PickQty(ByVal partID As Integer, ByVal qty As Double, ByVal bin As String, ByVal locationID As Integer, ByVal workOrderID As Integer, ByVal lineID As Integer, ByVal user As String, ByVal noOverpick As Boolean) As Boolean
        Dim line As DataRow = LineOf(workOrderID, lineID, partID)
        Dim p As DataRow = PartRow(partID)
        If Kind(p) <> "Item" Then Throw Refuse(p("PartName") & " is picked by " & If(Kind(p) = "Lot", "lot.", "serial number."))
        Dim b As DataRow = BinIn(bin, If(locationID >= 0, locationID, CType(Nothing, Integer?)))
        If noOverpick AndAlso CDec(line("QTYPicked")) + CDec(qty) > CDec(line("QTY")) Then Return False
        Take(line, b, Nothing, Nothing, CDec(qty), user)
        Return True
    End Function

    Private Function PickSerial(ByVal partID As Integer, ByVal serial As String, ByVal workOrderID As Integer, ByVal lineID As Integer, ByVal user As String, ByVal noOverpick As Boolean) As Boolean
        Dim line As DataRow = LineOf(workOrderID, lineID, partID)
        Dim a As DataRow = FindOne("Assets", "SerialNumber", If(serial, "").Trim(), "PartID", partID)
        If a Is Nothing Then Throw Refuse("Serial number " & serial & " of " & PartRow(partID)("PartName") & " does not exist.")
        If IsDBNull(a("WarehouseLocationID")) Then Throw Refuse("Serial number " & serial & " is not in a bin.")
        If noOverpick AndAlso CDec(line("QTYPicked")) + 1 > CDec(line("QTY")) Then Return False
        Take(line, FindOne("Bins", "WarehouseLocationID", a("WarehouseLocationID")), Nothing, a, 1, user)
        Return True
    End Function

    ''' <summary>Takes the stock (or the asset) out of the bin into the work order line and keeps the pick; its number.</summary>
    Private Function Take(ByVal line As DataRow, ByVal bin As DataRow, ByVal lotID As Object, ByVal asset As DataRow, ByVal qty As Decimal, ByVal user As String) As Integer
        If qty <= 0 Then Throw Refuse("Quantity must be greater than zero.")
        If asset Is Nothing Then
            TakeStock(bin("WarehouseLocationID"), line("PartID"), lotID, qty)
        Else
            asset("WarehouseLocationID") = DBNull.Value
        End If
        line("QTYPicked") = CDec(line("QTYPicked")) + qty
        Dim id As Integer = NextID("WorkOrderPicks", "PickID")
        Data.Tables("WorkOrderPicks").Rows.Add(id, line("WorkOrderLineID"), line("PartID"), bin("WarehouseLocationID"), If(lotID, DBNull.Value), If(asset Is Nothing, DBNull.Value, asset("SerialNumber")), qty, user, Now)
        Return id
    End Function

    Public Class IndicatorInfo
        Public verifiedBy As String
        Public verifiedByName As String
        <Xml.Serialization.XmlElement(IsNullable:=True)>
        Public verifiedOn As Date?
    End Class

    Public Class LotPickPrompt
        Public BinError, PartError, LotError, Info, BetterLotsMessage As String
        Public bForceBetterLot As Boolean
        Public ErrorPrompt1, ErrorPrompt2, ErrorPrompt3, QTYAvailable, QTYValue As String
    End Class

    Public Class LotPickInformation
        Public QTY As Double
        Public UserName As String
        Public Notes As String
    End Class

    Public Class LotPickResult
        Public QTYError, OtherError, Info As String
        Public DocumentLineItemID As Integer
    End Class

End Class
