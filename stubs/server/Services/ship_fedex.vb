' Stand-in for the carrier's ship web service (proxy: 004_melviRel/src/Ship_FedEx, ShipService, whose URL the
' host setting points here through WS.URLReplace; the program sends no login). processShipment checks the account
' against the carrier's own accounts (table FedExAccounts), gives the package a tracking number (a running number
' and its check digit) and a ZPL label made from the request, and keeps it in table FedExShipments.
' Only the members the program uses.
Imports System.Xml.Serialization

Namespace FedEx

    <ServicePath("/web-services", Open:=True)>
    <WebService(Namespace:=ShipService.NS)>
    Public Class ShipService
        Inherits WebService
        Public Const NS As String = "http://fedex.com/ws/ship/v9"

        <WebMethod(), SoapDocumentMethod("processShipment", Use:=Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=SoapParameterStyle.Bare)>
        Public Function processShipment(<XmlElement([Namespace]:=NS)> ByVal ProcessShipmentRequest As ProcessShipmentRequest) As <XmlElement("ProcessShipmentReply", [Namespace]:=NS)> ProcessShipmentReply
            Dim rq As ProcessShipmentRequest = ProcessShipmentRequest
            Dim reply As New ProcessShipmentReply With {.TransactionDetail = rq.TransactionDetail}
            Dim rs As RequestedShipment = rq.RequestedShipment
            Dim cred As WebAuthenticationCredential = If(rq.WebAuthenticationDetail Is Nothing, Nothing, rq.WebAuthenticationDetail.UserCredential)
            If cred Is Nothing OrElse rq.ClientDetail Is Nothing OrElse FindOne("FedExAccounts", "AccountNumber", rq.ClientDetail.AccountNumber, "MeterNumber", rq.ClientDetail.MeterNumber,
                                                                              "KeyValue", cred.Key, "Password", cred.Password) Is Nothing Then
                Return Refused(reply, "FAILURE", "1000", "Authentication Failed")
            End If
            Dim pkg As RequestedPackageLineItem = If(rs Is Nothing OrElse rs.RequestedPackageLineItems Is Nothing, Nothing, rs.RequestedPackageLineItems.FirstOrDefault())
            If pkg Is Nothing OrElse pkg.Weight Is Nothing OrElse pkg.Weight.Value <= 0 Then Return Refused(reply, "ERROR", "2463", "Package weight is missing or invalid.")
            ' Weight.Units is never read in this stub: the value is compared with 150 and printed
            ' on the label as LB even when the request sends KG, unlike FedEx's ship service,
            ' which accepts weights in either LB or KG and reads the value in the unit given.
            If pkg.Weight.Value > 150 AndAlso Not rs.ServiceType.Contains("FREIGHT") Then
                Return Refused(reply, "ERROR", "2462", "Package weight of " & pkg.Weight.Value & " LB is over the 150 LB limit of " & rs.ServiceType & ".")
            End If
            If rs.Recipient Is Nothing OrElse rs.Recipient.Address Is Nothing OrElse String.IsNullOrEmpty(rs.Recipient.Address.PostalCode) Then
                Return Refused(reply, "ERROR", "2030", "Recipient postal code is required.")
            End If
            Dim master As String = Nothing
            If rs.MasterTrackingId IsNot Nothing Then
                master = rs.MasterTrackingId.TrackingNumber
                If FindOne("FedExShipments", "TrackingNumber", master, "MasterTrackingNumber", Nothing) Is Nothing Then Return Refused(reply, "ERROR", "3001", "Master tracking number " & master & " not found.")
            End If

            Dim id As Integer = NextID("FedExShipments", "ShipmentID")
            Dim account As String = New String(rq.ClientDetail.AccountNumber.Where(Function(ch) Char.IsDigit(ch)).ToArray()).PadLeft(4, "0"c)
            Dim body As String = "79" & account.Substring(account.Length - 4) & id.ToString("00000")
            Dim sum As Integer = 0
            For i As Integer = 0 To body.Length - 1
                sum += (AscW(body(body.Length - 1 - i)) - 48) * {1, 3, 7}(i Mod 3)
            Next
            Dim tracking As String = body & (sum Mod 11) Mod 10
            Data.Tables("FedExShipments").Rows.Add(id, tracking, master, rq.ClientDetail.AccountNumber, If(rq.TransactionDetail Is Nothing, Nothing, rq.TransactionDetail.CustomerTransactionId),
                                                   rs.ServiceType, pkg.Weight.Value, rs.Recipient.Address.PostalCode, rs.ShipTimestamp)

            reply.HighestSeverity = "SUCCESS"
            reply.Notifications = {New Notification With {.Severity = "SUCCESS", .Source = "ship", .Code = "0000", .Message = "Success"}}
            ' The label image is always ZPL text in this stub. The request type has no
            ' LabelSpecification, so the serializer drops that element and any requested image
            ' type goes unread, unlike FedEx's ship service, which returns the label in the image
            ' type the request asks for, such as PDF or PNG.
            reply.CompletedShipmentDetail = New CompletedShipmentDetail With {
                .MasterTrackingId = New TrackingId With {.TrackingNumber = If(master, tracking)}, .ServiceTypeDescription = rs.ServiceType,
                .CompletedPackageDetails = {New CompletedPackageDetail With {.SequenceNumber = pkg.SequenceNumber, .TrackingIds = {New TrackingId With {.TrackingNumber = tracking}},
                    .Label = New ShippingDocument With {.Parts = {New ShippingDocumentPart With {.DocumentPartSequenceNumber = "1", .Image = Text.Encoding.UTF8.GetBytes(Label(rq, pkg, tracking))}}}}}}
            Return reply
        End Function

        Private Shared Function Refused(ByVal reply As ProcessShipmentReply, ByVal severity As String, ByVal code As String, ByVal message As String) As ProcessShipmentReply
            reply.HighestSeverity = severity
            reply.Notifications = {New Notification With {.Severity = severity, .Source = "ship", .Code = code, .Message = message}}
            Return reply
        End Function

        ''' <summary>A 4x6 ZPL label: sender, recipient, service, weight, package n of m, reference and the tracking barcode.</summary>
        Private Shared Function Label(ByVal rq As ProcessShipmentRequest, ByVal pkg As RequestedPackageLineItem, ByVal tracking As String) As String
            Dim rs As RequestedShipment = rq.RequestedShipment
            Dim s As Party = If(rs.Shipper, New Party()), r As Party = rs.Recipient
            Dim line = Function(y As Integer, text As String) "^FO30," & y & "^FD" & text & "^FS"
            Dim addr = Function(p As Party) If(p.Address Is Nothing, "", String.Join(" ", If(p.Address.StreetLines, New String() {})).Trim() & ", " &
                                                                            p.Address.City & " " & p.Address.StateOrProvinceCode & " " & p.Address.PostalCode & " " & p.Address.CountryCode)
            Dim name = Function(p As Party) If(p.Contact Is Nothing, "", p.Contact.PersonName & " " & p.Contact.CompanyName & " " & p.Contact.PhoneNumber)
            Return "^XA^CF0,26" & line(30, "FROM: " & name(s)) & line(60, addr(s)) & line(110, "TO: " & name(r)) & line(140, addr(r)) &
                line(200, rs.ServiceType & "  " & pkg.Weight.Value & " LB  PKG " & pkg.SequenceNumber & " of " & rs.PackageCount) &
                line(230, "REF " & If(rq.TransactionDetail Is Nothing, "", rq.TransactionDetail.CustomerTransactionId)) &
                "^FO30,280^BCN,120,Y,N,N^FD" & tracking & "^FS^XZ"
        End Function
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class ProcessShipmentRequest
        Public WebAuthenticationDetail As WebAuthenticationDetail
        Public ClientDetail As ClientDetail
        Public TransactionDetail As TransactionDetail
        Public RequestedShipment As RequestedShipment
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class WebAuthenticationDetail
        Public UserCredential As WebAuthenticationCredential
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class WebAuthenticationCredential
        Public Key, Password As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class ClientDetail
        Public AccountNumber, MeterNumber As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class TransactionDetail
        Public CustomerTransactionId As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class RequestedShipment
        Public ShipTimestamp As Date
        Public ServiceType As String
        Public Shipper, Recipient As Party
        Public MasterTrackingId As TrackingId
        Public PackageCount As String
        <XmlElement("RequestedPackageLineItems")>
        Public RequestedPackageLineItems() As RequestedPackageLineItem
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class Party
        Public Contact As Contact
        Public Address As Address
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class Contact
        Public PersonName, CompanyName, PhoneNumber As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class Address
        <XmlElement("StreetLines")>
        Public StreetLines() As String
        Public City, StateOrProvinceCode, PostalCode, CountryCode As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class TrackingId
        Public TrackingNumber As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class RequestedPackageLineItem
        Public SequenceNumber As String
        Public Weight As Weight
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class Weight
        Public Units As String
        Public Value As Decimal
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class ProcessShipmentReply
        Public HighestSeverity As String
        <XmlElement("Notifications")>
        Public Notifications() As Notification
        Public TransactionDetail As TransactionDetail
        Public CompletedShipmentDetail As CompletedShipmentDetail
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class Notification
        Public Severity, Source, Code, Message As String
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class CompletedShipmentDetail
        Public MasterTrackingId As TrackingId
        Public ServiceTypeDescription As String
        <XmlElement("CompletedPackageDetails")>
        Public CompletedPackageDetails() As CompletedPackageDetail
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class CompletedPackageDetail
        Public SequenceNumber As String
        <XmlElement("TrackingIds")>
        Public TrackingIds() As TrackingId
        Public Label As ShippingDocument
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class ShippingDocument
        <XmlElement("Parts")>
        Public Parts() As ShippingDocumentPart
    End Class

    <XmlType([Namespace]:=ShipService.NS)>
    Public Class ShippingDocumentPart
        Public DocumentPartSequenceNumber As String
        Public Image() As Byte
    End Class

End Namespace
