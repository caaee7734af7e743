' Stand-in for the transactions web service (proxy: 004_melviRel/src/WELMETEC_Transactions). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/transactions.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/transactions")>
Public Class transactions
    Inherits WebService

    ' --- Ship, Verify Order ---
    ''' <summary>The order of that number when other orders name it as their master, else -1.</summary>
    <WebMethod()>
    Public Function MasterDocumentID(ByVal strDocNumber As String) As Integer
        Dim o As DataRow = FindOne("Orders", "DocNumber", strDocNumber)
        Return If(o IsNot Nothing AndAlso Find("Orders", "MasterDocumentID", o("DocumentID")).Count > 0, CInt(o("DocumentID")), -1)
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

    ''' <summary>An order's lines with their parts, client and ship-to (table 0), the serial numbers picked on it
    ''' (table 1) and the parts' cross references, here the UPC (table 2); no lines for an unknown number.</summary>
    <WebMethod()>
    Public Function SalesOrderDocument(ByVal strDocumentName As String) As DataSet
        Dim o As DataRow = FindOne("Orders", "DocNumber", strDocumentName)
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

End Class

Public Class OrderVerifyResult
    Public bConfirmationNeeded As Boolean
    Public ConfirmationMessage As String
    Public bSuccess As Boolean
    Public SuccessMsg As String
    Public bError As Boolean
    Public ErrorMsg As String
End Class
