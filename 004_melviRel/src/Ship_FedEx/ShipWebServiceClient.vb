' Defines the XML data classes that the ship v9 web service exchanges. The request side covers
' custom and certificate documents, package line items, special services and dangerous goods, and
' a tag deletion request. The reply side covers notifications, completed shipment detail, routing,
' rating, COD return data and barcodes. The classes hold only public fields, which XmlSerializer
' writes in declaration order and fills back from reply XML. Optional value fields each have a
' Boolean partner ending in Specified, which decides whether the element is written and records
' whether it arrived. Replies nest downward: ProcessShipmentReply leads to
' CompletedShipmentDetail, then ShipmentRating, ShipmentRateDetail and its charge lists.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Ship_FedEx

    ''' <summary>
    ''' XmlType maps each class to the ship v9 schema namespace, so the elements it reads and writes
    ''' are qualified with that namespace. DebuggerStepThrough makes the debugger step over the
    ''' members, and DesignerCategory("code") opens the class in code view. Every class in this
    ''' namespace carries the same three attributes.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CustomDocumentDetail
        Public Format As ShippingDocumentFormat

        Public LabelPrintingOrientation As LabelPrintingOrientationType

        ''' <summary>
        ''' The serializer writes LabelPrintingOrientation only when this flag is True, so setting
        ''' the orientation alone sends nothing. XmlIgnore keeps the flag itself out of the XML. On
        ''' a received object the flag is True only if the element was present.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public LabelPrintingOrientationSpecified As Boolean

        Public LabelRotation As LabelRotationType

        ''' <summary>
        ''' Same rule as the orientation flag: set LabelRotation and this flag together or the
        ''' rotation is dropped.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public LabelRotationSpecified As Boolean

        ''' <summary>
        ''' String fields need no flag, because a Nothing string is simply left out of the XML.
        ''' Empty text still produces an empty element.
        ''' </summary>
        Public SpecificationId As String

        Public CustomDocumentIdentifier As String

        Public DocTabContent As DocTabContent
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class GeneralAgencyAgreementDetail
        ''' <summary>
        ''' Carries only the output format for this document; there are no optional value fields, so
        ''' no Specified flags.
        ''' </summary>
        Public Format As ShippingDocumentFormat
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class NaftaCertificateOfOriginDetail
        Public Format As ShippingDocumentFormat

        ''' <summary>
        ''' BlanketPeriod is an object reference; leaving it Nothing omits the element entirely.
        ''' </summary>
        Public BlanketPeriod As DateRange

        Public ImporterSpecification As NaftaImporterSpecificationType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ImporterSpecificationSpecified As Boolean

        Public SignatureContact As Contact

        Public ProducerSpecification As NaftaProducerSpecificationType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ProducerSpecificationSpecified As Boolean

        ''' <summary>
        ''' XmlElement on an array writes one Producers element per item with no wrapping element. A
        ''' Nothing or empty array writes none. When a reply is read, repeated Producers siblings
        ''' are collected back into the array in document order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Producers")> _
        Public Producers() As NaftaProducer

        ''' <summary>
        ''' Follows the same unwrapped-array rule; Op900Detail reuses the identical
        ''' CustomerImageUsages shape.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages")> _
        Public CustomerImageUsages() As CustomerImageUsage
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class NaftaProducer

        ''' <summary>
        ''' Pairs an Id string with a Party; the serializer does not relate this Id to any other
        ''' field.
        ''' </summary>
        Public Id As String

        Public Producer As Party
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Op900Detail
        Public Format As ShippingDocumentFormat

        Public Reference As CustomerReferenceType

        ''' <summary>
        ''' Reference here is a CustomerReferenceType value rather than a CustomerReference object,
        ''' and it is written only while ReferenceSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ReferenceSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages")> _
        Public CustomerImageUsages() As CustomerImageUsage

        Public SignatureName As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class FreightAddressLabelDetail
        Public Format As ShippingDocumentFormat

        ''' <summary>
        ''' The count is held as text, for example "2", and written as xsd:nonNegativeInteger
        ''' element content. Callers supply digits, because the field holds whatever string it is
        ''' given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Copies As String

        Public DocTabContent As DocTabContent
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RequestedPackageLineItem

        ''' <summary>
        ''' Under xsd:positiveInteger the lowest legal value is 1, so the first package is "1", not
        ''' "0".
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")> _
        Public SequenceNumber As String

        ''' <summary>
        ''' GroupNumber and GroupPackageCount use nonNegativeInteger, so "0" is within their range,
        ''' unlike SequenceNumber.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public GroupNumber As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public GroupPackageCount As String

        Public VariableHandlingChargeDetail As VariableHandlingChargeDetail

        ''' <summary>
        ''' Money, Weight and Dimensions are object references; any left Nothing is omitted rather
        ''' than sent as zero.
        ''' </summary>
        Public InsuredValue As Money

        Public Weight As Weight

        Public Dimensions As Dimensions

        Public PhysicalPackaging As PhysicalPackagingType

        ''' <summary>
        ''' PhysicalPackaging is sent only with this flag True; otherwise the element is absent
        ''' whatever its value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PhysicalPackagingSpecified As Boolean

        Public ItemDescription As String

        ''' <summary>
        ''' Each CustomerReference becomes a separate CustomerReferences element, for example three
        ''' references give three siblings, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("CustomerReferences")> _
        Public CustomerReferences() As CustomerReference

        Public SpecialServicesRequested As PackageSpecialServicesRequested

        ''' <summary>
        ''' ContentRecords follows the same unwrapped-array rule; each record holds part, item,
        ''' quantity and description text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ContentRecords")> _
        Public ContentRecords() As ContentRecord
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CustomerReference

        Public CustomerReferenceType As CustomerReferenceType

        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class PackageSpecialServicesRequested

        ''' <summary>
        ''' The list of requested service types is separate from the detail objects below. The
        ''' serializer does not check that a listed type has its detail filled, or that a filled
        ''' detail has its type listed.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes")> _
        Public SpecialServiceTypes() As PackageSpecialServiceType

        Public CodDetail As CodDetail

        Public DangerousGoodsDetail As DangerousGoodsDetail

        ''' <summary>
        ''' DryIceWeight reuses the Weight class from the package level; Nothing leaves it out.
        ''' </summary>
        Public DryIceWeight As Weight

        Public SignatureOptionDetail As SignatureOptionDetail

        ''' <summary>
        ''' XmlArrayItem makes this a wrapped list: one PriorityAlertDetail element holding a
        ''' Content element per string. For example, two strings give two Content children inside
        ''' one wrapper. Because IsNullable is False, a Nothing entry is skipped rather than written
        ''' as nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("Content", IsNullable:=False)> _
        Public PriorityAlertDetail() As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class DangerousGoodsDetail

        Public Accessibility As DangerousGoodsAccessibilityType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public AccessibilitySpecified As Boolean

        ''' <summary>
        ''' Boolean defaults to False. Leaving CargoAircraftOnlySpecified False omits the element
        ''' whatever the value, so sending an explicit False still needs the flag set.
        ''' </summary>
        Public CargoAircraftOnly As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public CargoAircraftOnlySpecified As Boolean

        ''' <summary>
        ''' Options is written as repeated Options elements; the per-commodity option detail lives
        ''' separately on HazardousCommodityContent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Options")> _
        Public Options() As HazardousCommodityOptionType

        ''' <summary>
        ''' Each entry groups a description, a quantity and options for one commodity, written as
        ''' repeated HazardousCommodities elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("HazardousCommodities")> _
        Public HazardousCommodities() As HazardousCommodityContent

        Public Packaging As HazardousCommodityPackagingDetail

        Public EmergencyContactNumber As String

        Public Offeror As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class HazardousCommodityContent

        ''' <summary>
        ''' The three members are independent references; any left Nothing is omitted from that
        ''' commodity's XML.
        ''' </summary>
        Public Description As HazardousCommodityDescription

        Public Quantity As HazardousCommodityQuantityDetail

        Public Options As HazardousCommodityOptionDetail
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class HazardousCommodityDescription

        Public Id As String

        Public PackingGroup As HazardousCommodityPackingGroupType

        ''' <summary>
        ''' PackingGroup is written only while this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PackingGroupSpecified As Boolean

        Public ProperShippingName As String

        Public TechnicalName As String

        Public HazardClass As String

        ''' <summary>
        ''' A string array written unwrapped; for example two entries give two sibling
        ''' SubsidiaryClasses elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SubsidiaryClasses")> _
        Public SubsidiaryClasses() As String

        Public LabelText As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class HazardousCommodityQuantityDetail

        ''' <summary>
        ''' Example: Amount = 2.5 with AmountSpecified left False sends only Units, so both must be
        ''' set for the quantity to appear.
        ''' </summary>
        Public Amount As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public AmountSpecified As Boolean

        Public Units As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class HazardousCommodityOptionDetail

        Public LabelTextOption As HazardousCommodityLabelTextOptionType

        ''' <summary>
        ''' LabelTextOption is written only while this flag is True; CustomerSuppliedLabelText is a
        ''' plain string and needs no flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public LabelTextOptionSpecified As Boolean

        Public CustomerSuppliedLabelText As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class HazardousCommodityPackagingDetail

        ''' <summary>
        ''' Count is text written as xsd:nonNegativeInteger, for example "4"; Units is free text
        ''' alongside it.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public Count As String

        Public Units As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class SignatureOptionDetail

        Public OptionType As SignatureOptionType

        Public SignatureReleaseNumber As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ContentRecord

        Public PartNumber As String

        Public ItemNumber As String

        ''' <summary>
        ''' ReceivedQuantity is numeric text, so "0" is allowed and a negative value is outside the
        ''' declared XSD type.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public ReceivedQuantity As String

        Public Description As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ShipmentReply

        ''' <summary>
        ''' ShipmentReply and ProcessShipmentReply are separate classes sharing their first four
        ''' fields, not a base class and a subclass. Code that reads severity or notifications must
        ''' handle each class on its own.
        ''' </summary>
        Public HighestSeverity As NotificationSeverityType

        ''' <summary>
        ''' When a reply carries no Notifications elements this array may be Nothing, so test for
        ''' Nothing before looping.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Notifications")> _
        Public Notifications() As Notification

        Public TransactionDetail As TransactionDetail

        Public Version As VersionId
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Notification

        Public Severity As NotificationSeverityType

        Public Source As String

        Public Code As String

        Public Message As String

        Public LocalizedMessage As String

        ''' <summary>
        ''' MessageParameters holds Id and Value pairs, written as repeated elements in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("MessageParameters")> _
        Public MessageParameters() As NotificationParameter
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class NotificationParameter

        Public Id As String

        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class DeleteTagRequest

        ''' <summary>
        ''' Holds authentication, client, transaction and version detail followed by the fields that
        ''' identify the tag. All of them are references or strings, so any left Nothing is simply
        ''' omitted.
        ''' </summary>
        Public WebAuthenticationDetail As WebAuthenticationDetail

        Public ClientDetail As ClientDetail

        Public TransactionDetail As TransactionDetail

        Public Version As VersionId

        Public DispatchLocationId As String

        ''' <summary>
        ''' DataType date writes only the calendar date, so a Date that also holds 14:30 still goes
        ''' out as the day alone. DispatchDateSpecified must be True or no date is sent.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public DispatchDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DispatchDateSpecified As Boolean

        Public Payment As Payment

        Public ConfirmationNumber As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ProcessShipmentReply

        Public HighestSeverity As NotificationSeverityType

        <System.Xml.Serialization.XmlElementAttribute("Notifications")> _
        Public Notifications() As Notification

        Public TransactionDetail As TransactionDetail

        Public Version As VersionId

        ''' <summary>
        ''' CompletedShipmentDetail is a single object, while ErrorLabels is an unwrapped array of
        ''' ShippingDocument that may be Nothing when the reply has none.
        ''' </summary>
        Public CompletedShipmentDetail As CompletedShipmentDetail

        <System.Xml.Serialization.XmlElementAttribute("ErrorLabels")> _
        Public ErrorLabels() As ShippingDocument
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CompletedShipmentDetail

        ''' <summary>
        ''' On a reply, UsDomestic False with UsDomesticSpecified False means the element was
        ''' absent, not that the shipment is non-domestic; read the flag first.
        ''' </summary>
        Public UsDomestic As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public UsDomesticSpecified As Boolean

        Public CarrierCode As CarrierCodeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public CarrierCodeSpecified As Boolean

        ''' <summary>
        ''' MasterTrackingId and the nested detail objects that follow are Nothing whenever the
        ''' reply omits them, so each needs a Nothing check before use.
        ''' </summary>
        Public MasterTrackingId As TrackingId

        Public ServiceTypeDescription As String

        Public PackagingDescription As String

        Public RoutingDetail As ShipmentRoutingDetail

        Public AccessDetail As PendingShipmentAccessDetail

        Public TagDetail As CompletedTagDetail

        Public SmartPostDetail As CompletedSmartPostDetail

        Public ShipmentRating As ShipmentRating

        Public CodReturnDetail As CodReturnShipmentDetail

        Public CompletedHoldAtLocationDetail As CompletedHoldAtLocationDetail

        ''' <summary>
        ''' Same reading rule as UsDomestic: a False value only counts when
        ''' IneligibleForMoneyBackGuaranteeSpecified is True.
        ''' </summary>
        Public IneligibleForMoneyBackGuarantee As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public IneligibleForMoneyBackGuaranteeSpecified As Boolean

        Public ExportComplianceStatement As String

        Public CompletedEtdDetail As CompletedEtdDetail

        ''' <summary>
        ''' ShipmentDocuments are shipment-level documents, while CompletedPackageDetails holds one
        ''' entry per package; both are unwrapped arrays.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("ShipmentDocuments")> _
        Public ShipmentDocuments() As ShippingDocument

        <System.Xml.Serialization.XmlElementAttribute("CompletedPackageDetails")> _
        Public CompletedPackageDetails() As CompletedPackageDetail
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ShipmentRoutingDetail

        Public UrsaPrefixCode As String

        Public UrsaSuffixCode As String

        Public OriginLocationId As String

        Public OriginServiceArea As String

        Public DestinationLocationId As String

        Public DestinationServiceArea As String

        Public DestinationLocationStateOrProvinceCode As String

        ''' <summary>
        ''' DeliveryDate and DeliveryDay carry separate flags, so a reply may supply either one
        ''' without the other.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public DeliveryDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DeliveryDateSpecified As Boolean

        Public DeliveryDay As DayOfWeekType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DeliveryDaySpecified As Boolean

        ''' <summary>
        ''' The commit date and day follow the same independent-flag pairing as the delivery fields.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public CommitDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public CommitDateSpecified As Boolean

        Public CommitDay As DayOfWeekType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public CommitDaySpecified As Boolean

        ''' <summary>
        ''' TransitTime and MaximumTransitTime are gated by separate flags and can be present
        ''' independently.
        ''' </summary>
        Public TransitTime As TransitTimeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TransitTimeSpecified As Boolean

        Public MaximumTransitTime As TransitTimeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public MaximumTransitTimeSpecified As Boolean

        Public AstraPlannedServiceLevel As String

        Public AstraDescription As String

        Public PostalCode As String

        Public StateOrProvinceCode As String

        Public CountryCode As String

        Public AirportId As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class PendingShipmentAccessDetail

        Public EmailLabelUrl As String

        Public UserId As String

        Public Password As String

        ''' <summary>
        ''' With no DataType this field serializes as a full xsd:dateTime including time of day,
        ''' unlike the date-only fields elsewhere.
        ''' </summary>
        Public ExpirationTimestamp As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ExpirationTimestampSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CompletedTagDetail

        Public ConfirmationNumber As String

        ''' <summary>
        ''' Held as text in xsd:duration form, for example "PT1H30M" for one and a half hours; the
        ''' field keeps the text as given.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="duration")> _
        Public AccessTime As String

        ''' <summary>
        ''' DataType time writes only the time of day, so the date part of this Date carries no
        ''' meaning and should be ignored when read.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")> _
        Public CutoffTime As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public CutoffTimeSpecified As Boolean

        Public Location As String

        ''' <summary>
        ''' DeliveryCommitment is a full dateTime, while DispatchDate below in the same class is
        ''' date-only.
        ''' </summary>
        Public DeliveryCommitment As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DeliveryCommitmentSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public DispatchDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DispatchDateSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CompletedSmartPostDetail

        Public PickUpCarrier As CarrierCodeType

        ''' <summary>
        ''' PickUpCarrier and Machinable each have their own flag, so a reply can report one without
        ''' the other.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PickUpCarrierSpecified As Boolean

        Public Machinable As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public MachinableSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ShipmentRating

        ''' <summary>
        ''' ActualRateType and each entry's RateType share the ReturnedRateType type, so an entry
        ''' can be matched by comparing them; no such lookup is done here.
        ''' </summary>
        Public ActualRateType As ReturnedRateType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ActualRateTypeSpecified As Boolean

        Public EffectiveNetDiscount As Money

        <System.Xml.Serialization.XmlElementAttribute("ShipmentRateDetails")> _
        Public ShipmentRateDetails() As ShipmentRateDetail
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class ShipmentRateDetail

        Public RateType As ReturnedRateType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RateTypeSpecified As Boolean

        ''' <summary>
        ''' RateScale and RateZone are free text as returned, with no numeric parsing.
        ''' </summary>
        Public RateScale As String

        Public RateZone As String

        Public PricingCode As PricingCodeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PricingCodeSpecified As Boolean

        Public RatedWeightMethod As RatedWeightMethod

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RatedWeightMethodSpecified As Boolean

        Public MinimumChargeType As MinimumChargeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public MinimumChargeTypeSpecified As Boolean

        Public CurrencyExchangeRate As CurrencyExchangeRate

        <System.Xml.Serialization.XmlElementAttribute("SpecialRatingApplied")> _
        Public SpecialRatingApplied() As SpecialRatingAppliedType

        ''' <summary>
        ''' DimDivisor is numeric text; DimDivisorType is separately gated by its own flag.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")> _
        Public DimDivisor As String

        Public DimDivisorType As RateDimensionalDivisorType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public DimDivisorTypeSpecified As Boolean

        ''' <summary>
        ''' An absent element leaves this at 0, which must not be read as a zero surcharge unless
        ''' FuelSurchargePercentSpecified is True.
        ''' </summary>
        Public FuelSurchargePercent As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public FuelSurchargePercentSpecified As Boolean

        ''' <summary>
        ''' Each total is a Money reference that is Nothing when the reply omits it, so guard every
        ''' one before reading an amount.
        ''' </summary>
        Public TotalBillingWeight As Weight

        Public TotalDimWeight As Weight

        Public TotalBaseCharge As Money

        Public TotalFreightDiscounts As Money

        Public TotalNetFreight As Money

        Public TotalSurcharges As Money

        Public TotalNetFedExCharge As Money

        Public TotalTaxes As Money

        Public TotalNetCharge As Money

        Public TotalRebates As Money

        Public TotalDutiesAndTaxes As Money

        Public TotalNetChargeWithDutiesAndTaxes As Money

        Public FreightRateDetail As FreightRateDetail

        ''' <summary>
        ''' FreightDiscounts, Rebates, Surcharges, Taxes and DutiesAndTaxes are each unwrapped
        ''' arrays built from repeated sibling elements.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts")> _
        Public FreightDiscounts() As RateDiscount

        <System.Xml.Serialization.XmlElementAttribute("Rebates")> _
        Public Rebates() As Rebate

        <System.Xml.Serialization.XmlElementAttribute("Surcharges")> _
        Public Surcharges() As Surcharge

        <System.Xml.Serialization.XmlElementAttribute("Taxes")> _
        Public Taxes() As Tax

        ''' <summary>
        ''' Each EdtCommodityTax groups its own Taxes list under one HarmonizedCode, so duties are
        ''' two levels deep.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("DutiesAndTaxes")> _
        Public DutiesAndTaxes() As EdtCommodityTax

        ''' <summary>
        ''' VariableHandlingCharges and TotalVariableHandlingCharges share one class and are read
        ''' the same way.
        ''' </summary>
        Public VariableHandlingCharges As VariableHandlingCharges

        Public TotalVariableHandlingCharges As VariableHandlingCharges
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CurrencyExchangeRate

        Public FromCurrency As String

        Public IntoCurrency As String

        ''' <summary>
        ''' Rate defaults to 0 when absent; only RateSpecified True makes it a real exchange rate.
        ''' </summary>
        Public Rate As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RateSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class FreightRateDetail

        Public QuoteNumber As String

        ''' <summary>
        ''' BaseCharges and Notations are unwrapped arrays and may be Nothing when a reply carries
        ''' no freight data.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BaseCharges")> _
        Public BaseCharges() As FreightBaseCharge

        <System.Xml.Serialization.XmlElementAttribute("Notations")> _
        Public Notations() As FreightRateNotation
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class FreightBaseCharge

        Public FreightClass As FreightClassType

        ''' <summary>
        ''' FreightClass and RatedAsClass use the same type but separate flags, so either may be
        ''' present alone.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public FreightClassSpecified As Boolean

        Public RatedAsClass As FreightClassType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RatedAsClassSpecified As Boolean

        Public NmfcCode As String

        Public Description As String

        Public Weight As Weight

        Public ChargeRate As Money

        Public ChargeBasis As FreightChargeBasisType

        ''' <summary>
        ''' ChargeBasis is read as valid only when this flag is True; ExtendedAmount is a separate
        ''' Money reference.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public ChargeBasisSpecified As Boolean

        Public ExtendedAmount As Money
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class FreightRateNotation

        Public Code As String

        Public Description As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RateDiscount

        Public RateDiscountType As RateDiscountType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RateDiscountTypeSpecified As Boolean

        Public Description As String

        Public Amount As Money

        ''' <summary>
        ''' Amount is a Money reference and Percent a Decimal; Percent counts only when
        ''' PercentSpecified is True, since absence leaves it 0.
        ''' </summary>
        Public Percent As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PercentSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Rebate

        ''' <summary>
        ''' Rebate has the same shape as RateDiscount, with a gated type, an optional Money amount
        ''' and a gated Percent.
        ''' </summary>
        Public RebateType As RebateType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public RebateTypeSpecified As Boolean

        Public Description As String

        Public Amount As Money

        Public Percent As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public PercentSpecified As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Surcharge

        Public SurchargeType As SurchargeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public SurchargeTypeSpecified As Boolean

        ''' <summary>
        ''' Level is gated separately from SurchargeType, so a surcharge may arrive with either one
        ''' missing.
        ''' </summary>
        Public Level As SurchargeLevelType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public LevelSpecified As Boolean

        Public Description As String

        Public Amount As Money
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class Tax

        ''' <summary>
        ''' TaxType is read only when TaxTypeSpecified is True; Description and Amount arrive
        ''' independently.
        ''' </summary>
        Public TaxType As TaxType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TaxTypeSpecified As Boolean

        Public Description As String

        Public Amount As Money
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EdtCommodityTax

        Public HarmonizedCode As String

        <System.Xml.Serialization.XmlElementAttribute("Taxes")> _
        Public Taxes() As EdtTaxDetail
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class EdtTaxDetail

        Public TaxType As EdtTaxType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TaxTypeSpecified As Boolean

        ''' <summary>
        ''' Date-only field, gated by EffectiveDateSpecified; any time part is not carried.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")> _
        Public EffectiveDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public EffectiveDateSpecified As Boolean

        Public Name As String

        Public TaxableValue As Money

        Public Description As String

        ''' <summary>
        ''' Formula is kept as the text the reply sends; nothing here evaluates it.
        ''' </summary>
        Public Formula As String

        Public Amount As Money
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class VariableHandlingCharges

        Public VariableHandlingCharge As Money

        Public TotalCustomerCharge As Money
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class CodReturnShipmentDetail

        ''' <summary>
        ''' Combines the collection amount, the two parties, routing, barcodes and a label document
        ''' for a COD return; each is Nothing if absent.
        ''' </summary>
        Public CollectionAmount As Money

        Public Handling As String

        Public ServiceTypeDescription As String

        Public PackagingDescription As String

        Public SecuredDescription As String

        Public Remitter As Party

        Public CodRecipient As Party

        Public CodRoutingDetail As RoutingDetail

        Public Barcodes As PackageBarcodes

        Public Label As ShippingDocument
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RoutingDetail

        ''' <summary>
        ''' Wraps a ShipmentRoutingDetail together with a list of AstraDetails, reusing the
        ''' shipment-level routing class.
        ''' </summary>
        Public ShipmentRoutingDetail As ShipmentRoutingDetail

        <System.Xml.Serialization.XmlElementAttribute("AstraDetails")> _
        Public AstraDetails() As RoutingAstraDetail
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class RoutingAstraDetail

        Public TrackingId As TrackingId

        Public Barcode As StringBarcode

        Public AstraHandlingText As String

        ''' <summary>
        ''' AstraLabelElements are repeated siblings, each pairing a Number with Content text.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AstraLabelElements")> _
        Public AstraLabelElements() As AstraLabelElement
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class StringBarcode

        Public Type As StringBarcodeType

        ''' <summary>
        ''' Type is read only with TypeSpecified True; Value is the barcode text as sent.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TypeSpecified As Boolean

        Public Value As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class AstraLabelElement

        ''' <summary>
        ''' With NumberSpecified False, a Number of 0 is omitted when written and means absent when
        ''' read.
        ''' </summary>
        Public Number As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public NumberSpecified As Boolean

        Public Content As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class PackageBarcodes

        ''' <summary>
        ''' Binary and string barcodes are kept in two independent unwrapped arrays; either may be
        ''' Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("BinaryBarcodes")> _
        Public BinaryBarcodes() As BinaryBarcode

        <System.Xml.Serialization.XmlElementAttribute("StringBarcodes")> _
        Public StringBarcodes() As StringBarcode
    End Class

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9"), _
     System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code")> _
    Public Class BinaryBarcode

        Public Type As BinaryBarcodeType

        <System.Xml.Serialization.XmlIgnoreAttribute()> _
        Public TypeSpecified As Boolean

        ''' <summary>
        ''' The byte array is written as base64 text and decoded back to bytes on reading; for
        ''' example bytes 1,2,3 become "AQID". Nothing writes no element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")> _
        Public Value() As Byte
    End Class

End Namespace
