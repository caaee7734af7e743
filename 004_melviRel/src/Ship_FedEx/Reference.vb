' Defines data-only classes that the XmlSerializer turns into shipping request elements and reads
' back: document references, delivery windows, freight and customs detail, pickup, label layout
' and shipping-document options. Each class is public fields only, written in the namespace set by
' its XmlType attribute, and one class nests inside another wherever a field's type is another
' class here; for example FreightShipmentDetail holds LineItems, each holding Weight, Dimensions
' and Volume. Value-type fields cannot be Nothing, so many are paired with an XmlIgnore Boolean
' whose name ends in Specified. The serializer writes such an element only when its flag is True,
' and sets the flag True when it reads the element. Reference fields and arrays are left out when
' Nothing, and there are no methods or shared state, so callers may fill fields in any order
' before serializing.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Ship_FedEx

    ''' <summary>
    ''' The DebuggerStepThrough and DesignerCategory("code") attributes repeated on every class only
    ''' change how the debugger and the designer treat it, not the XML. This class identifies one
    ''' uploaded document; its three enum fields each travel only when their Specified flag is set.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class UploadDocumentReferenceDetail

        ''' <summary>
        ''' The schema type nonNegativeInteger expects a whole number of zero or more, such as "0"
        ''' or "1". Holding it in a String lets values of any size fit, and Nothing omits the
        ''' element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public LineNumber As String

        Public CustomerReference As String

        Public DocumentProducer As UploadDocumentProducerType

        ''' <summary>
        ''' Must be set True along with DocumentProducer, or the producer is not sent even though it
        ''' was assigned. After reading, False means the element was absent and DocumentProducer
        ''' only holds its default value.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DocumentProducerSpecified As Boolean

        Public DocumentType As UploadDocumentType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DocumentTypeSpecified As Boolean

        Public DocumentId As String

        Public DocumentIdProducer As UploadDocumentIdProducer

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DocumentIdProducerSpecified As Boolean
    End Class

    ''' <summary>
    ''' Type picks the kind of delivery window, while RequestTime, RequestRange and RequestDate
    ''' carry its values. Each of these is optional on its own, so any mix of them may be sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomDeliveryWindowDetail

        Public Type As CustomDeliveryWindowType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TypeSpecified As Boolean

        ''' <summary>
        ''' With DataType time only the time of day is written and the date part of the Date is
        ''' ignored, so 09:00 on any day produces the same element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="time")>  _
        Public RequestTime As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RequestTimeSpecified As Boolean

        Public RequestRange As DateRange

        ''' <summary>
        ''' With DataType date only the calendar day is written, so a value at 17:45 goes out as
        ''' just its day and the time is lost.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public RequestDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RequestDateSpecified As Boolean
    End Class

    ''' <summary>
    ''' A pair of date-only bounds, each sent only when its flag is set. The serializer does not
    ''' check that Begins comes before Ends. The same class serves both RequestRange and
    ''' NaftaCommodityDetail.NetCostDateRange.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DateRange

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Begins As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public BeginsSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public Ends As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public EndsSpecified As Boolean
    End Class

    ''' <summary>
    ''' Express freight extras: an optional packing-list flag plus two text fields that are omitted
    ''' when Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ExpressFreightDetail

        ''' <summary>
        ''' Because this is a Boolean with its own Specified flag, leaving
        ''' PackingListEnclosedSpecified False drops the element even when this field is True.
        ''' </summary>
        Public PackingListEnclosed As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PackingListEnclosedSpecified As Boolean

        ''' <summary>
        ''' The schema type positiveInteger requires 1 or more, so "0" does not fit it, unlike the
        ''' nonNegativeInteger fields elsewhere.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public ShippersLoadAndCount As String

        Public BookingConfirmationNumber As String
    End Class

    ''' <summary>
    ''' The freight shipment as a whole: account and billing party, payment and collect terms,
    ''' declared value, liability, handling units, special-service payments and the per-line items
    ''' in LineItems. Each enum and the decimal discount are gated by Specified flags; the nested
    ''' classes and arrays are left out when Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class FreightShipmentDetail

        Public FedExFreightAccountNumber As String

        Public FedExFreightBillingContactAndAddress As ContactAndAddress

        ''' <summary>
        ''' XmlElement on an array writes each item as a PrintedReferences element directly under
        ''' this parent, with no wrapper element. Two items give two sibling elements, and Nothing
        ''' or an empty array gives none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("PrintedReferences")>  _
        Public PrintedReferences() As PrintedReference

        Public Role As FreightShipmentRoleType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RoleSpecified As Boolean

        Public PaymentType As FreightAccountPaymentType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PaymentTypeSpecified As Boolean

        Public CollectTermsType As FreightCollectTermsType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public CollectTermsTypeSpecified As Boolean

        ''' <summary>
        ''' DeclaredValuePerUnit is a Money amount for one unit, and DeclaredValueUnits names that
        ''' unit as free text. Neither has a flag; each is dropped only when Nothing.
        ''' </summary>
        Public DeclaredValuePerUnit As Money

        Public DeclaredValueUnits As String

        Public LiabilityCoverageDetail As LiabilityCoverageDetail

        ''' <summary>
        ''' Each coupon string becomes its own Coupons element in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Coupons")>  _
        Public Coupons() As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public TotalHandlingUnits As String

        ''' <summary>
        ''' A Decimal percentage such as 12.5 is written as its number, and it is only sent when
        ''' ClientDiscountPercentSpecified is True. Without the flag even a nonzero discount is left
        ''' out.
        ''' </summary>
        Public ClientDiscountPercent As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ClientDiscountPercentSpecified As Boolean

        Public PalletWeight As Weight

        Public ShipmentDimensions As Dimensions

        Public Comment As String

        <System.Xml.Serialization.XmlElementAttribute("SpecialServicePayments")>  _
        Public SpecialServicePayments() As FreightSpecialServicePayment

        Public HazardousMaterialsEmergencyContactNumber As String

        ''' <summary>
        ''' One FreightShipmentLineItem per line, each written as a LineItems element in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("LineItems")>  _
        Public LineItems() As FreightShipmentLineItem
    End Class

    ''' <summary>
    ''' A typed reference value. Type is optional through its flag, while Value is text sent
    ''' whenever it is not Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class PrintedReference

        Public Type As PrintedReferenceType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TypeSpecified As Boolean

        Public Value As String
    End Class

    ''' <summary>
    ''' Couples an optional coverage type with an optional Money amount.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class LiabilityCoverageDetail

        Public CoverageType As LiabilityCoverageType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public CoverageTypeSpecified As Boolean

        Public CoverageAmount As Money
    End Class

    ''' <summary>
    ''' Pairs a special service with how it is paid; it is used as the item type of
    ''' FreightShipmentDetail.SpecialServicePayments, and both enums need their flags set to be
    ''' sent.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class FreightSpecialServicePayment

        Public SpecialService As ShipmentSpecialServiceType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public SpecialServiceSpecified As Boolean

        Public PaymentType As FreightAccountPaymentType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PaymentTypeSpecified As Boolean
    End Class

    ''' <summary>
    ''' One freight line: class, packaging, hazardous option, counts, reference numbers,
    ''' description, and the measured Weight, Dimensions and Volume.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class FreightShipmentLineItem

        Public FreightClass As FreightClassType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public FreightClassSpecified As Boolean

        Public ClassProvidedByCustomer As Boolean

        ''' <summary>
        ''' ClassProvidedByCustomer False with this flag True sends an explicit false, whereas this
        ''' flag False sends nothing at all; the two cases differ in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ClassProvidedByCustomerSpecified As Boolean

        ''' <summary>
        ''' HandlingUnits and Pieces are separate nonNegativeInteger strings, so "2" handling units
        ''' holding "10" pieces are sent as two independent numbers.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public HandlingUnits As String

        Public Packaging As PhysicalPackagingType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PackagingSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Pieces As String

        Public NmfcCode As String

        Public HazardousMaterials As HazardousCommodityOptionType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public HazardousMaterialsSpecified As Boolean

        Public BillOfLadingNumber As String

        Public PurchaseOrderNumber As String

        Public Description As String

        ''' <summary>
        ''' The field and its type share the name Weight, which Visual Basic allows; the element
        ''' name comes from the field.
        ''' </summary>
        Public Weight As Weight

        Public Dimensions As Dimensions

        Public Volume As Volume
    End Class

    ''' <summary>
    ''' Both parts are optional. A Value of 0 with ValueSpecified True is sent as zero, while
    ''' ValueSpecified False sends no value element.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Volume

        Public Units As VolumeUnits

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public UnitsSpecified As Boolean

        Public Value As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ValueSpecified As Boolean
    End Class

    ''' <summary>
    ''' VariableHandlingChargeType has no Specified flag, so it is always written and must hold a
    ''' member of its enum. FixedValue is omitted when Nothing, and PercentValue only travels with
    ''' its flag.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class VariableHandlingChargeDetail

        Public VariableHandlingChargeType As VariableHandlingChargeType

        Public FixedValue As Money

        Public PercentValue As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PercentValueSpecified As Boolean
    End Class

    ''' <summary>
    ''' Customs data for an international shipment: broker and importer parties, recipient customs
    ''' id, duties payment, values and charges, the commercial invoice, the commodity list, export
    ''' detail and regulatory controls.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomsClearanceDetail

        Public Broker As Party

        Public ClearanceBrokerage As ClearanceBrokerageType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ClearanceBrokerageSpecified As Boolean

        Public ImporterOfRecord As Party

        Public RecipientCustomsId As RecipientCustomsId

        Public DutiesPayment As Payment

        Public DocumentContent As InternationalDocumentContentType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DocumentContentSpecified As Boolean

        Public CustomsValue As Money

        Public FreightOnValue As FreightOnValueType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public FreightOnValueSpecified As Boolean

        Public InsuranceCharges As Money

        ''' <summary>
        ''' Three states are possible: related, not related, or unstated when
        ''' PartiesToTransactionAreRelatedSpecified is False.
        ''' </summary>
        Public PartiesToTransactionAreRelated As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PartiesToTransactionAreRelatedSpecified As Boolean

        Public CommercialInvoice As CommercialInvoice

        ''' <summary>
        ''' Each Commodity becomes a Commodities element directly inside this one, in array order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Commodities")>  _
        Public Commodities() As Commodity

        Public ExportDetail As ExportDetail

        ''' <summary>
        ''' An array of enum values; each item is written as a RegulatoryControls element whose text
        ''' is that member's XML name.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RegulatoryControls")>  _
        Public RegulatoryControls() As RegulatoryControlType
    End Class

    ''' <summary>
    ''' Customs id of the recipient: an optional id type plus its text value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class RecipientCustomsId

        Public Type As RecipientCustomsIdType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TypeSpecified As Boolean

        Public Value As String
    End Class

    ''' <summary>
    ''' Invoice data: repeated Comments, Money charges, free-text statements and terms, and two
    ''' optional enums for purpose and terms of sale.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CommercialInvoice

        <System.Xml.Serialization.XmlElementAttribute("Comments")>  _
        Public Comments() As String

        Public FreightCharge As Money

        Public TaxesOrMiscellaneousCharge As Money

        Public PackingCosts As Money

        Public HandlingCosts As Money

        Public SpecialInstructions As String

        ''' <summary>
        ''' With no XmlElement name given, the field name is used verbatim as the element name, so
        ''' renaming this field changes the XML it produces and reads.
        ''' </summary>
        Public DeclarationStatment As String

        Public PaymentTerms As String

        Public Purpose As PurposeOfShipmentType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PurposeSpecified As Boolean

        Public CustomerInvoiceNumber As String

        Public OriginatorName As String

        Public TermsOfSale As TermsOfSaleType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TermsOfSaleSpecified As Boolean
    End Class

    ''' <summary>
    ''' One customs commodity: identity and origin, counts and units, weight, prices, excise
    ''' conditions, export licence and NAFTA detail.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Commodity

        Public Name As String

        ''' <summary>
        ''' NumberOfPieces and Quantity are both nonNegativeInteger strings; QuantityUnits is
        ''' separate text naming what Quantity counts.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public NumberOfPieces As String

        Public Description As String

        Public CountryOfManufacture As String

        Public HarmonizedCode As String

        Public Weight As Weight

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Quantity As String

        Public QuantityUnits As String

        ''' <summary>
        ''' Extra Measure entries, each written as an AdditionalMeasures element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AdditionalMeasures")>  _
        Public AdditionalMeasures() As Measure

        Public UnitPrice As Money

        Public CustomsValue As Money

        <System.Xml.Serialization.XmlElementAttribute("ExciseConditions")>  _
        Public ExciseConditions() As EdtExciseCondition

        Public ExportLicenseNumber As String

        ''' <summary>
        ''' Only the day of the licence expiry is written, and it is sent only when its Specified
        ''' flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public ExportLicenseExpirationDate As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ExportLicenseExpirationDateSpecified As Boolean

        Public CIMarksAndNumbers As String

        Public NaftaDetail As NaftaCommodityDetail
    End Class

    ''' <summary>
    ''' A Decimal quantity with optional flag and a free-text unit name.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Measure

        Public Quantity As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public QuantitySpecified As Boolean

        Public Units As String
    End Class

    ''' <summary>
    ''' Two strings, each omitted when Nothing; an item of Commodity.ExciseConditions.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class EdtExciseCondition

        Public Category As String

        Public Value As String
    End Class

    ''' <summary>
    ''' NAFTA data for a commodity: three enum codes, each gated by its flag, a producer id string
    ''' and a cost date range.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class NaftaCommodityDetail

        Public PreferenceCriterion As NaftaPreferenceCriterionCode

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PreferenceCriterionSpecified As Boolean

        Public ProducerDetermination As NaftaProducerDeterminationCode

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ProducerDeterminationSpecified As Boolean

        Public ProducerId As String

        Public NetCostMethod As NaftaNetCostMethodCode

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public NetCostMethodSpecified As Boolean

        Public NetCostDateRange As DateRange
    End Class

    ''' <summary>
    ''' Export filing data: an optional B13A filing option enum, two text fields, and destination
    ''' control detail.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ExportDetail

        Public B13AFilingOption As B13AFilingOptionType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public B13AFilingOptionSpecified As Boolean

        Public ExportComplianceStatement As String

        Public PermitNumber As String

        Public DestinationControlDetail As DestinationControlDetail
    End Class

    ''' <summary>
    ''' StatementTypes repeats one element per enum value, while DestinationCountries is a single
    ''' string rather than a list.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DestinationControlDetail

        <System.Xml.Serialization.XmlElementAttribute("StatementTypes")>  _
        Public StatementTypes() As DestinationControlStatementType

        Public DestinationCountries As String

        Public EndUser As String
    End Class

    ''' <summary>
    ''' Both times here have no DataType, so each is written as a full date and time. Neither is
    ''' sent unless its Specified flag is True.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class PickupDetail

        Public ReadyDateTime As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReadyDateTimeSpecified As Boolean

        Public LatestPickupDateTime As Date

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public LatestPickupDateTimeSpecified As Boolean

        Public CourierInstructions As String

        ''' <summary>
        ''' RequestType and RequestSource are independent optional enums.
        ''' </summary>
        Public RequestType As PickupRequestType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RequestTypeSpecified As Boolean

        Public RequestSource As PickupRequestSourceType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RequestSourceSpecified As Boolean
    End Class

    ''' <summary>
    ''' Two optional enums plus hub and manifest id strings, which are omitted when Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class SmartPostShipmentDetail

        Public Indicia As SmartPostIndiciaType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public IndiciaSpecified As Boolean

        Public AncillaryEndorsement As SmartPostAncillaryEndorsementType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public AncillaryEndorsementSpecified As Boolean

        Public HubId As String

        Public CustomerManifestId As String
    End Class

    ''' <summary>
    ''' How labels are produced: where they go (Dispositions), format, image and stock, orientation,
    ''' printed origin and customer-specified content.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class LabelSpecification

        <System.Xml.Serialization.XmlElementAttribute("Dispositions")>  _
        Public Dispositions() As ShippingDocumentDispositionDetail

        ''' <summary>
        ''' LabelFormatType has no Specified flag, so it is always written and must hold a member of
        ''' its enum, while the other enums here are optional.
        ''' </summary>
        Public LabelFormatType As LabelFormatType

        Public ImageType As ShippingDocumentImageType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ImageTypeSpecified As Boolean

        Public LabelStockType As LabelStockType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public LabelStockTypeSpecified As Boolean

        Public LabelPrintingOrientation As LabelPrintingOrientationType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public LabelPrintingOrientationSpecified As Boolean

        Public PrintedLabelOrigin As ContactAndAddress

        Public CustomerSpecifiedDetail As CustomerSpecifiedLabelDetail
    End Class

    ''' <summary>
    ''' One way a document is delivered. Optional type and grouping enums, plus e-mail and print
    ''' detail, each written only when not Nothing, so both may be sent together.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentDispositionDetail

        Public DispositionType As ShippingDocumentDispositionType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DispositionTypeSpecified As Boolean

        Public Grouping As ShippingDocumentGroupingType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public GroupingSpecified As Boolean

        Public EMailDetail As ShippingDocumentEMailDetail

        Public PrintDetail As ShippingDocumentPrintDetail
    End Class

    ''' <summary>
    ''' E-mail recipients written as repeated EMailRecipients elements, plus an optional grouping
    ''' enum.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentEMailDetail

        <System.Xml.Serialization.XmlElementAttribute("EMailRecipients")>  _
        Public EMailRecipients() As ShippingDocumentEMailRecipient

        Public Grouping As ShippingDocumentEMailGroupingType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public GroupingSpecified As Boolean
    End Class

    ''' <summary>
    ''' A recipient type gated by its flag and an address string.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentEMailRecipient

        Public RecipientType As EMailNotificationRecipientType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RecipientTypeSpecified As Boolean

        Public Address As String
    End Class

    ''' <summary>
    ''' A single printer id string, omitted when Nothing.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentPrintDetail

        Public PrinterId As String
    End Class

    ''' <summary>
    ''' Customer-controlled label content: doc-tab, custom drawing entries, configurable references,
    ''' masked data, overrides and extra labels.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomerSpecifiedLabelDetail

        Public DocTabContent As DocTabContent

        Public CustomContent As CustomLabelDetail

        <System.Xml.Serialization.XmlElementAttribute("ConfigurableReferenceEntries")>  _
        Public ConfigurableReferenceEntries() As ConfigurableLabelReferenceEntry

        <System.Xml.Serialization.XmlElementAttribute("MaskedData")>  _
        Public MaskedData() As LabelMaskableDataType

        ''' <summary>
        ''' ScncOverride and AirWaybillSuppressionCount are nonNegativeInteger strings, so "0" is
        ''' allowed and Nothing omits them.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public ScncOverride As String

        Public TermsAndConditionsLocalization As Localization

        <System.Xml.Serialization.XmlElementAttribute("AdditionalLabels")>  _
        Public AdditionalLabels() As AdditionalLabelsDetail

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public AirWaybillSuppressionCount As String
    End Class

    ''' <summary>
    ''' Doc-tab settings: a content type, a list of zone specifications and a barcoded zone.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DocTabContent

        ''' <summary>
        ''' No Specified flag, so this enum is always written and must hold one of its members.
        ''' </summary>
        Public DocTabContentType As DocTabContentType

        ''' <summary>
        ''' Unlike the XmlElement arrays, XmlArrayItem writes a Zone001 wrapper element with one
        ''' DocTabZoneSpecifications child per item; three specs give one Zone001 with three
        ''' children. With IsNullable False, Nothing items are left out instead of being written as
        ''' nil.
        ''' </summary>
        <System.Xml.Serialization.XmlArrayItemAttribute("DocTabZoneSpecifications", IsNullable:=false)>  _
        Public Zone001() As DocTabZoneSpecification

        Public Barcoded As DocTabContentBarcoded
    End Class

    ''' <summary>
    ''' A single doc-tab zone. ZoneNumber is positiveInteger, so "1" fits and "0" does not; Header,
    ''' DataField and LiteralValue are text, and Justification is optional.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DocTabZoneSpecification

        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public ZoneNumber As String

        Public Header As String

        Public DataField As String

        Public LiteralValue As String

        Public Justification As DocTabZoneJustificationType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public JustificationSpecified As Boolean
    End Class

    ''' <summary>
    ''' A barcoded zone: an optional symbology and one DocTabZoneSpecification reused for its
    ''' content.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DocTabContentBarcoded

        Public Symbology As BarcodeSymbologyType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public SymbologySpecified As Boolean

        Public Specification As DocTabZoneSpecification
    End Class

    ''' <summary>
    ''' Custom label drawing: optional coordinate units and four flattened lists of text, graphic,
    ''' box and barcode entries, each written in array order.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelDetail

        Public CoordinateUnits As CustomLabelCoordinateUnits

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public CoordinateUnitsSpecified As Boolean

        <System.Xml.Serialization.XmlElementAttribute("TextEntries")>  _
        Public TextEntries() As CustomLabelTextEntry

        <System.Xml.Serialization.XmlElementAttribute("GraphicEntries")>  _
        Public GraphicEntries() As CustomLabelGraphicEntry

        <System.Xml.Serialization.XmlElementAttribute("BoxEntries")>  _
        Public BoxEntries() As CustomLabelBoxEntry

        <System.Xml.Serialization.XmlElementAttribute("BarcodeEntries")>  _
        Public BarcodeEntries() As CustomLabelBarcodeEntry
    End Class

    ''' <summary>
    ''' A text entry placed at Position, with a format string, repeated DataFields, font ids and a
    ''' positiveInteger FontSize such as "10".
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelTextEntry

        Public Position As CustomLabelPosition

        Public Format As String

        <System.Xml.Serialization.XmlElementAttribute("DataFields")>  _
        Public DataFields() As String

        Public ThermalFontId As String

        Public FontName As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public FontSize As String
    End Class

    ''' <summary>
    ''' X and Y are nonNegativeInteger strings, so "0","0" is a valid position.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelPosition

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public X As String

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Y As String
    End Class

    ''' <summary>
    ''' A graphic placed at Position and named by a printer id, a file name, or both.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelGraphicEntry

        Public Position As CustomLabelPosition

        Public PrinterGraphicId As String

        Public FileGraphicFullName As String
    End Class

    ''' <summary>
    ''' A box given by two CustomLabelPosition corners.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelBoxEntry

        Public TopLeftCorner As CustomLabelPosition

        Public BottomRightCorner As CustomLabelPosition
    End Class

    ''' <summary>
    ''' A barcode entry. BarHeight and ThinBarWidth are Integers gated by flags, but
    ''' BarcodeSymbology has none and is always written.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomLabelBarcodeEntry

        Public Position As CustomLabelPosition

        Public Format As String

        <System.Xml.Serialization.XmlElementAttribute("DataFields")>  _
        Public DataFields() As String

        Public BarHeight As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public BarHeightSpecified As Boolean

        Public ThinBarWidth As Integer

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ThinBarWidthSpecified As Boolean

        Public BarcodeSymbology As BarcodeSymbologyType
    End Class

    ''' <summary>
    ''' Same zone fields as DocTabZoneSpecification but without Justification; ZoneNumber again must
    ''' be 1 or more.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ConfigurableLabelReferenceEntry

        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public ZoneNumber As String

        Public Header As String

        Public DataField As String

        Public LiteralValue As String
    End Class

    ''' <summary>
    ''' Type has no flag and is always written; Count is a nonNegativeInteger string, so "0" is
    ''' allowed.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class AdditionalLabelsDetail

        Public Type As AdditionalLabelsType

        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Count As String
    End Class

    ''' <summary>
    ''' Which shipping documents to produce and their per-document options. The two
    ''' CustomDocumentDetail arrays share an item type but are written under different element
    ''' names, package or shipment.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentSpecification

        <System.Xml.Serialization.XmlElementAttribute("ShippingDocumentTypes")>  _
        Public ShippingDocumentTypes() As RequestedShippingDocumentType

        Public CertificateOfOrigin As CertificateOfOriginDetail

        Public CommercialInvoiceDetail As CommercialInvoiceDetail

        <System.Xml.Serialization.XmlElementAttribute("CustomPackageDocumentDetail")>  _
        Public CustomPackageDocumentDetail() As CustomDocumentDetail

        <System.Xml.Serialization.XmlElementAttribute("CustomShipmentDocumentDetail")>  _
        Public CustomShipmentDocumentDetail() As CustomDocumentDetail

        Public GeneralAgencyAgreementDetail As GeneralAgencyAgreementDetail

        Public NaftaCertificateOfOriginDetail As NaftaCertificateOfOriginDetail

        Public Op900Detail As Op900Detail

        Public FreightAddressLabelDetail As FreightAddressLabelDetail
    End Class

    ''' <summary>
    ''' A certificate-of-origin request: its document format and repeated customer image usages.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CertificateOfOriginDetail

        Public DocumentFormat As ShippingDocumentFormat

        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages")>  _
        Public CustomerImageUsages() As CustomerImageUsage
    End Class

    ''' <summary>
    ''' Document output options: dispositions like LabelSpecification, an offset, optional image and
    ''' stock types, an optional instructions flag, localization and an id string.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentFormat

        <System.Xml.Serialization.XmlElementAttribute("Dispositions")>  _
        Public Dispositions() As ShippingDocumentDispositionDetail

        Public TopOfPageOffset As LinearMeasure

        Public ImageType As ShippingDocumentImageType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ImageTypeSpecified As Boolean

        Public StockType As ShippingDocumentStockType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public StockTypeSpecified As Boolean

        ''' <summary>
        ''' Explicit False is only sent when ProvideInstructionsSpecified is True; otherwise the
        ''' element is absent.
        ''' </summary>
        Public ProvideInstructions As Boolean

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ProvideInstructionsSpecified As Boolean

        Public Localization As Localization

        Public CustomDocumentIdentifier As String
    End Class

    ''' <summary>
    ''' Elements follow field declaration order, here Value before Units, while Volume puts Units
    ''' first. Reordering fields changes the element order in the output.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class LinearMeasure

        Public Value As Decimal

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ValueSpecified As Boolean

        Public Units As LinearUnits

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public UnitsSpecified As Boolean
    End Class

    ''' <summary>
    ''' An image usage with two optional parts, Type and Id, each sent only when its flag is True.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CustomerImageUsage

        Public Type As CustomerImageUsageType

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TypeSpecified As Boolean

        Public Id As ImageId

        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public IdSpecified As Boolean
    End Class

    ''' <summary>
    ''' The same ShippingDocumentFormat type as in CertificateOfOriginDetail, but written under the
    ''' element name Format instead of DocumentFormat.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CommercialInvoiceDetail

        Public Format As ShippingDocumentFormat

        <System.Xml.Serialization.XmlElementAttribute("CustomerImageUsages")>  _
        Public CustomerImageUsages() As CustomerImageUsage
    End Class

End Namespace
