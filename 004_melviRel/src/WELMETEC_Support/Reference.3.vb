' Declares the data contracts the XML serializer uses to read and write messages for three web
' services: a support service, a warehouse service and a carrier shipping service. Each enum and
' class carries XmlTypeAttribute with a namespace string, so the serializer writes and matches the
' type under that XML namespace. Types with the same name under different namespace strings stay
' distinct on the wire. Enum members travel as their names rather than their integer values,
' unless an XmlEnumAttribute gives a different wire name. The classes expose public fields, and
' each field is serialized as a child element. None of the types has methods; they only hold
' values for the calling code.
Namespace WELMETEC_Support

    ''' <summary>
    ''' The namespace string set here has to match the one the support service uses in its messages.
    ''' If the two differ, the serializer will not recognise the element as this type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/support")> _
    Public Enum WavePickRetrieveMethod

        ''' <summary>
        ''' The members get the implicit integers 0 and 1 in declaration order. A field of this type
        ''' that is never assigned therefore holds WavePick_Retrieve_AtLocation, since that member
        ''' is 0.
        ''' </summary>
        WavePick_Retrieve_AtLocation

        WavePick_Retrieve
    End Enum
End Namespace

Namespace WELMETEC_Warehouse

    ''' <summary>
    ''' This is a separate namespace string from the support types above, so warehouse types are
    ''' matched only under it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")> _
    Public Enum ResultType

        ''' <summary>
        ''' Success is member 0, so it is also the default value of any ResultType field. For
        ''' example, a LotSerializedInformation that is created but never filled in, or deserialized
        ''' from XML with no result element, reads as Success.
        ''' </summary>
        Success

        MultipleResults

        NotFound

        NoInventoryLeft
    End Enum

    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over this class's code. DesignerCategory "code"
    ''' opens the class in the code editor rather than a designer surface.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")> _
    Public Class LotMoveInformation

        ''' <summary>
        ''' Both fields are strings that default to Nothing. The XML serializer leaves out elements
        ''' for reference-type fields that are Nothing, so an unset UserName or Notes does not
        ''' appear in the request.
        ''' </summary>
        Public UserName As String

        Public Notes As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")> _
    Public Class LotMoveResult

        ''' <summary>
        ''' Every field here is an independent string, so a single result can carry several errors
        ''' plus Info at the same time. The class has no flag for success, so callers must inspect
        ''' each string. Any field left as Nothing is omitted from the XML and reads back as
        ''' Nothing.
        ''' </summary>
        Public PartError As String

        Public LotError As String

        Public QTYError As String

        Public BinFromError As String

        Public BinToError As String

        Public OtherError As String

        Public Info As String
    End Class

    ''' <summary>
    ''' Each public field maps to a child element. The element order follows the field declaration
    ''' order, so reordering the fields changes the element sequence the serializer expects.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/warehouse")> _
    Public Class LotSerializedInformation

        ''' <summary>
        ''' ResultType is a value type, so this field always has a value. When it is not set, it
        ''' defaults to Success, as described at that enum.
        ''' </summary>
        Public result As ResultType

        Public resultMessage As String

        Public PartName As String

        ''' <summary>
        ''' Qty is a Double and defaults to 0. A missing Qty element therefore cannot be told apart
        ''' from an explicit zero quantity.
        ''' </summary>
        Public Qty As Double

        Public WHName As String
    End Class
End Namespace

Namespace Ship_FedEx

    ''' <summary>
    ''' All carrier enums below share this one namespace string. A change to it must be applied to
    ''' every type in the block, or those types will stop matching the service's XML.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum AdditionalLabelsType

        BROKER

        CONSIGNEE

        CUSTOMS

        DESTINATION

        FREIGHT_REFERENCE

        MANIFEST

        ORIGIN

        RECIPIENT

        SHIPPER
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum B13AFilingOptionType

        FILED_ELECTRONICALLY

        MANUALLY_ATTACHED

        NOT_REQUIRED

        SUMMARY_REPORTING
    End Enum

    ''' <summary>
    ''' The members are CODE128B = 0, CODE128C = 1 and CODE39 = 2. Only the names are sent, so
    ''' reordering them is harmless for XML but changes any integer stored elsewhere.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum BarcodeSymbologyType

        CODE128B

        CODE128C

        CODE39
    End Enum

    ''' <summary>
    ''' This enum has a single member, so any field of this type can only ever hold COMMON_2D. That
    ''' is true whether or not the field is assigned.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum BinaryBarcodeType

        COMMON_2D
    End Enum

    ''' <summary>
    ''' The codes are kept exactly as the service spells them. Renaming a member changes the wire
    ''' text unless an XmlEnumAttribute keeps the old name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CarrierCodeType

        FDXC

        FDXE

        FDXG

        FXCC

        FXFR

        FXSP
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ClearanceBrokerageType

        BROKER_INCLUSIVE

        BROKER_INCLUSIVE_NON_RESIDENT_IMPORTER

        BROKER_SELECT

        BROKER_SELECT_NON_RESIDENT_IMPORTER

        BROKER_UNASSIGNED
    End Enum

    ''' <summary>
    ''' The twelve members appear in alphabetical order rather than in any grouping by meaning.
    ''' Integer positions therefore say nothing about how the values relate.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CodAddTransportationChargesType

        ADD_ACCOUNT_COD_SURCHARGE

        ADD_ACCOUNT_NET_CHARGE

        ADD_ACCOUNT_NET_FREIGHT

        ADD_ACCOUNT_TOTAL_CUSTOMER_CHARGE

        ADD_LIST_COD_SURCHARGE

        ADD_LIST_NET_CHARGE

        ADD_LIST_NET_FREIGHT

        ADD_LIST_TOTAL_CUSTOMER_CHARGE

        ADD_SUM_OF_ACCOUNT_NET_CHARGES

        ADD_SUM_OF_ACCOUNT_NET_FREIGHT

        ADD_SUM_OF_LIST_NET_CHARGES

        ADD_SUM_OF_LIST_NET_FREIGHT
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CodCollectionType

        ANY

        CASH

        COMPANY_CHECK

        GUARANTEED_FUNDS

        PERSONAL_CHECK
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CodReturnReferenceIndicatorType

        INVOICE

        PO

        REFERENCE

        TRACKING
    End Enum

    ''' <summary>
    ''' The members are in alphabetical order: AFTER = 0, BEFORE = 1, BETWEEN = 2, ON = 3.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CustomDeliveryWindowType

        AFTER

        BEFORE

        BETWEEN

        ''' <summary>
        ''' ON is a Visual Basic keyword, so the brackets are needed to use it as a member name. The
        ''' brackets are not part of the name, and the member is still serialized as ON.
        ''' </summary>
        [ON]
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CustomLabelCoordinateUnits

        MILS

        PIXELS
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CustomerImageUsageType

        LETTER_HEAD

        SIGNATURE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum CustomerReferenceType

        BILL_OF_LADING

        CUSTOMER_REFERENCE

        DEPARTMENT_NUMBER

        ELECTRONIC_PRODUCT_CODE

        INTRACOUNTRY_REGULATORY_REFERENCE

        INVOICE_NUMBER

        P_O_NUMBER

        SHIPMENT_INTEGRITY

        STORE_NUMBER
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DangerousGoodsAccessibilityType

        ACCESSIBLE

        INACCESSIBLE
    End Enum

    ''' <summary>
    ''' The members are ordered alphabetically, not by weekday, so the integer values do not follow
    ''' the week. For example, FRI = 0, MON = 1 and WED = 6. Casting to or from System.DayOfWeek by
    ''' number would therefore give the wrong day.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DayOfWeekType

        FRI

        MON

        SAT

        SUN

        THU

        TUE

        WED
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DeletionControlType

        DELETE_ALL_PACKAGES

        DELETE_ONE_PACKAGE

        LEGACY
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DestinationControlStatementType

        DEPARTMENT_OF_COMMERCE

        DEPARTMENT_OF_STATE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DocTabContentType

        BARCODED

        MINIMUM

        STANDARD

        ZONE001
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DocTabZoneJustificationType

        LEFT

        RIGHT
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum DropoffType

        BUSINESS_SERVICE_CENTER

        DROP_BOX

        REGULAR_PICKUP

        REQUEST_COURIER

        ''' <summary>
        ''' The brackets escape the identifier only. The serialized name is STATION without
        ''' brackets.
        ''' </summary>
        [STATION]
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum EMailNotificationAggregationType

        PER_PACKAGE

        PER_SHIPMENT
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum EMailNotificationFormatType

        HTML

        TEXT

        WIRELESS
    End Enum

    ''' <summary>
    ''' RECIPIENT and SHIPPER also appear in other enums in this namespace. Each enum is a separate
    ''' type, and the same name can sit at a different integer in each one.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum EMailNotificationRecipientType

        BROKER

        OTHER

        RECIPIENT

        SHIPPER

        THIRD_PARTY
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum EdtRequestType

        ALL

        NONE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum EdtTaxType

        ADDITIONAL_TAXES

        CONSULAR_INVOICE_FEE

        CUSTOMS_SURCHARGES

        DUTY

        EXCISE_TAX

        FOREIGN_EXCHANGE_TAX

        GENERAL_SALES_TAX

        IMPORT_LICENSE_FEE

        INTERNAL_ADDITIONAL_TAXES

        INTERNAL_SENSITIVE_PRODUCTS_TAX

        OTHER

        SENSITIVE_PRODUCTS_TAX

        STAMP_TAX

        STATISTICAL_TAX

        TRANSPORT_FACILITIES_TAX
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ErrorLabelBehaviorType

        PACKAGE_ERROR_LABELS

        STANDARD
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FedExLocationType

        FEDEX_EXPRESS_STATION

        FEDEX_GROUND_TERMINAL

        FEDEX_OFFICE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightAccountPaymentType

        COLLECT

        PREPAID
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightChargeBasisType

        CWT

        FLAT

        MINIMUM
    End Enum

    ''' <summary>
    ''' The eighteen classes are listed in numeric order, which here is also alphabetical order, so
    ''' the integer values run 0 for CLASS_050 through 17 for CLASS_500.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightClassType

        CLASS_050

        CLASS_055

        CLASS_060

        CLASS_065

        CLASS_070

        ''' <summary>
        ''' Identifiers cannot contain a dot, so a fractional class is written with an underscore.
        ''' With no XmlEnumAttribute on it, the wire text is CLASS_077_5 exactly as written.
        ''' </summary>
        CLASS_077_5

        CLASS_085

        CLASS_092_5

        CLASS_100

        CLASS_110

        CLASS_125

        CLASS_150

        CLASS_175

        CLASS_200

        CLASS_250

        CLASS_300

        CLASS_400

        CLASS_500
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightCollectTermsType

        SECTION_7_SIGNED

        STANDARD
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightOnValueType

        CARRIER_RISK

        OWN_RISK
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum FreightShipmentRoleType

        CONSIGNEE

        SHIPPER

        THIRD_PARTY
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum HazardousCommodityLabelTextOptionType

        APPEND

        OVERRIDE

        STANDARD
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum HazardousCommodityOptionType

        HAZARDOUS_MATERIALS

        LITHIUM_BATTERY_EXCEPTION

        ORM_D

        REPORTABLE_QUANTITIES

        SMALL_QUANTITY_EXCEPTION
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum HazardousCommodityPackingGroupType

        ''' <summary>
        ''' The packing groups I, II and III get the integers 0, 1 and 2. This is one less than the
        ''' Roman numeral each name shows.
        ''' </summary>
        I

        II

        III
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum HomeDeliveryPremiumType

        APPOINTMENT

        DATE_CERTAIN

        EVENING
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ImageId

        IMAGE_1

        IMAGE_2

        IMAGE_3

        IMAGE_4

        IMAGE_5
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum InternationalDocumentContentType

        DERIVED

        DOCUMENTS_ONLY

        NON_DOCUMENTS
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LabelFormatType

        COMMON2D

        FEDEX_FREIGHT_STRAIGHT_BILL_OF_LADING

        LABEL_DATA_ONLY

        VICS_BILL_OF_LADING
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LabelMaskableDataType

        CUSTOMS_VALUE

        DUTIES_AND_TAXES_PAYOR_ACCOUNT_NUMBER

        SHIPPER_ACCOUNT_NUMBER

        TERMS_AND_CONDITIONS

        TRANSPORTATION_CHARGES_PAYOR_ACCOUNT_NUMBER
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LabelPrintingOrientationType

        BOTTOM_EDGE_OF_TEXT_FIRST

        TOP_EDGE_OF_TEXT_FIRST
    End Enum

    ''' <summary>
    ''' LEFT, NONE, RIGHT and UPSIDE_DOWN are 0 to 3, so the default value of an unassigned field is
    ''' LEFT, not NONE.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LabelRotationType

        LEFT

        NONE

        RIGHT

        UPSIDE_DOWN
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LabelStockType

        PAPER_4X6

        PAPER_4X8

        PAPER_4X9

        ''' <summary>
        ''' The dot in the wire name cannot appear in a VB identifier, so the member name drops it.
        ''' XmlEnumAttribute maps PAPER_7X475 back to the text PAPER_7X4.75 when writing and
        ''' reading.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_7X4.75")> _
        PAPER_7X475

        ''' <summary>
        ''' XmlEnumAttribute restores the dot in 8.5 that the identifier cannot hold. Incoming text
        ''' must match the attribute's string exactly for it to map to this member.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("PAPER_8.5X11_BOTTOM_HALF_LABEL")> _
        PAPER_85X11_BOTTOM_HALF_LABEL

        <System.Xml.Serialization.XmlEnumAttribute("PAPER_8.5X11_TOP_HALF_LABEL")> _
        PAPER_85X11_TOP_HALF_LABEL

        PAPER_LETTER

        STOCK_4X6

        ''' <summary>
        ''' This member follows the same mapping: the member name drops the dot, and the attribute
        ''' supplies the 4X6.75 wire text. The trailing variant below works the same way.
        ''' </summary>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_LEADING_DOC_TAB")> _
        STOCK_4X675_LEADING_DOC_TAB

        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_TRAILING_DOC_TAB")> _
        STOCK_4X675_TRAILING_DOC_TAB

        STOCK_4X8

        STOCK_4X9_LEADING_DOC_TAB

        STOCK_4X9_TRAILING_DOC_TAB
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LiabilityCoverageType

        ''' <summary>
        ''' NEW is a Visual Basic keyword, so the name is bracketed. It serializes as NEW.
        ''' </summary>
        [NEW]

        USED_OR_RECONDITIONED
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum LinearUnits

        CM

        ''' <summary>
        ''' IN is a Visual Basic keyword, so the name is bracketed. CM is 0 and IN is 1, which makes
        ''' CM the default for an unset field.
        ''' </summary>
        [IN]
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum MinimumChargeType

        CUSTOMER

        CUSTOMER_FREIGHT_WEIGHT

        EARNED_DISCOUNT

        MIXED

        RATE_SCALE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NaftaImporterSpecificationType

        IMPORTER_OF_RECORD

        RECIPIENT

        UNKNOWN

        VARIOUS
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NaftaNetCostMethodCode

        NC

        NO
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NaftaPreferenceCriterionCode

        A

        B

        C

        D

        E

        F
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NaftaProducerDeterminationCode

        NO_1

        NO_2

        NO_3

        YES
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NaftaProducerSpecificationType

        AVAILABLE_UPON_REQUEST

        MULTIPLE_SPECIFIED

        SAME

        SINGLE_SPECIFIED

        UNKNOWN
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum NotificationSeverityType

        ''' <summary>
        ''' ERROR is a Visual Basic keyword, so the name is bracketed. Its position puts it at 0,
        ''' which means an unset severity field reads as ERROR rather than SUCCESS (4).
        ''' </summary>
        [ERROR]

        FAILURE

        NOTE

        SUCCESS

        WARNING
    End Enum

    ''' <summary>
    ''' OVERSIZE_1 to OVERSIZE_3 here are 0 to 2. The same names in RatedWeightMethod sit at 7 to 9,
    ''' so converting between the two enums must go through the names, not the numbers.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum OversizeClassType

        OVERSIZE_1

        OVERSIZE_2

        OVERSIZE_3
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PackageSpecialServiceType

        APPOINTMENT_DELIVERY

        ''' <summary>
        ''' COD is bracketed to escape the identifier. It is 1 here but 2 in
        ''' ShipmentSpecialServiceType, so values of the two enums cannot be cast into each other by
        ''' number.
        ''' </summary>
        [COD]

        DANGEROUS_GOODS

        DRY_ICE

        NON_STANDARD_CONTAINER

        PRIORITY_ALERT

        SIGNATURE_OPTION
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PackagingType

        FEDEX_10KG_BOX

        FEDEX_25KG_BOX

        FEDEX_BOX

        FEDEX_ENVELOPE

        FEDEX_PAK

        FEDEX_TUBE

        YOUR_PACKAGING
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PaymentType

        COLLECT

        RECIPIENT

        SENDER

        THIRD_PARTY
    End Enum

    ''' <summary>
    ''' EMAIL is the only member, so a field of this type always holds it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PendingShipmentType

        EMAIL
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PhysicalPackagingType

        BAG

        BARREL

        BASKET

        BOX

        BUCKET

        BUNDLE

        CARTON

        ''' <summary>
        ''' CASE is a Visual Basic keyword, so the name is bracketed. It serializes as CASE.
        ''' </summary>
        [CASE]

        CONTAINER

        CRATE

        CYLINDER

        DRUM

        ENVELOPE

        HAMPER

        OTHER

        PAIL

        PALLET

        PIECE

        REEL

        ROLL

        SKID

        TANK

        TUBE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PickupRequestSourceType

        AUTOMATION

        CUSTOMER_SERVICE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PickupRequestType

        FUTURE_DAY

        SAME_DAY
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PricingCodeType

        ACTUAL

        ALTERNATE

        BASE

        HUNDREDWEIGHT

        HUNDREDWEIGHT_ALTERNATE

        INTERNATIONAL_DISTRIBUTION

        INTERNATIONAL_ECONOMY_SERVICE

        LTL_FREIGHT

        PACKAGE

        SHIPMENT

        SHIPMENT_FIVE_POUND_OPTIONAL

        SHIPMENT_OPTIONAL

        SPECIAL
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PrintedReferenceType

        CONSIGNEE_ID_NUMBER

        SHIPPER_ID_NUMBER
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum PurposeOfShipmentType

        GIFT

        NOT_SOLD

        PERSONAL_EFFECTS

        REPAIR_AND_RETURN

        SAMPLE

        SOLD
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RateDimensionalDivisorType

        COUNTRY

        CUSTOMER

        OTHER

        PRODUCT

        WAIVED
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RateDiscountType

        BONUS

        COUPON

        EARNED

        INCENTIVE

        OTHER

        VOLUME
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RateRequestType

        ACCOUNT

        LIST

        PREFERRED
    End Enum

    ''' <summary>
    ''' The members are alphabetical: ACTUAL = 0, AVERAGE_PACKAGE_WEIGHT_MINIMUM = 1, BALLOON = 2,
    ''' DIM = 3, and so on through WEIGHT_BREAK = 11.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RatedWeightMethod

        ACTUAL

        AVERAGE_PACKAGE_WEIGHT_MINIMUM

        BALLOON

        ''' <summary>
        ''' DIM is a Visual Basic keyword, so the brackets are required. The wire text is DIM.
        ''' </summary>
        [DIM]

        FREIGHT_MINIMUM

        MIXED

        OVERSIZE

        ''' <summary>
        ''' OVERSIZE_1 has the value 7 here, following OVERSIZE at 6. See OversizeClassType for the
        ''' different numbering of the same names there.
        ''' </summary>
        OVERSIZE_1

        OVERSIZE_2

        OVERSIZE_3

        PACKAGING_MINIMUM

        WEIGHT_BREAK
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RebateType

        BONUS

        EARNED

        OTHER
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RecipientCustomsIdType

        COMPANY

        INDIVIDUAL

        PASSPORT
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RegulatoryControlType

        EU_CIRCULATION

        FOOD_OR_PERISHABLE

        NAFTA
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RequestedPackageDetailType

        INDIVIDUAL_PACKAGES

        PACKAGE_GROUPS

        PACKAGE_SUMMARY
    End Enum

    ''' <summary>
    ''' Several names here, such as COMMERCIAL_INVOICE and OP_900, also appear in
    ''' ReturnedShippingDocumentType at different positions. A requested value and a returned value
    ''' therefore match only by name.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum RequestedShippingDocumentType

        CERTIFICATE_OF_ORIGIN

        COMMERCIAL_INVOICE

        CUSTOMER_SPECIFIED_LABELS

        CUSTOM_PACKAGE_DOCUMENT

        CUSTOM_SHIPMENT_DOCUMENT

        FREIGHT_ADDRESS_LABEL

        GENERAL_AGENCY_AGREEMENT

        LABEL

        NAFTA_CERTIFICATE_OF_ORIGIN

        OP_900

        PRO_FORMA_INVOICE

        RETURN_INSTRUCTIONS
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ReturnEMailAllowedSpecialServiceType

        SATURDAY_DELIVERY

        SATURDAY_PICKUP
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ReturnType

        FEDEX_TAG

        PENDING

        PRINT_RETURN_LABEL
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ReturnedRateType

        INCENTIVE

        PAYOR_ACCOUNT_PACKAGE

        PAYOR_ACCOUNT_SHIPMENT

        PAYOR_LIST_PACKAGE

        PAYOR_LIST_SHIPMENT

        RATED_ACCOUNT_PACKAGE

        RATED_ACCOUNT_SHIPMENT

        RATED_LIST_PACKAGE

        RATED_LIST_SHIPMENT
    End Enum

    ''' <summary>
    ''' The twenty-one members are alphabetical from AUXILIARY_LABEL = 0 to USPS_BARCODE = 20.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ReturnedShippingDocumentType

        AUXILIARY_LABEL

        CERTIFICATE_OF_ORIGIN

        COD_RETURN_2_D_BARCODE

        COD_RETURN_LABEL

        COMMERCIAL_INVOICE

        CUSTOM_PACKAGE_DOCUMENT

        CUSTOM_SHIPMENT_DOCUMENT

        ETD_LABEL

        FREIGHT_ADDRESS_LABEL

        GENERAL_AGENCY_AGREEMENT

        GROUND_BARCODE

        NAFTA_CERTIFICATE_OF_ORIGIN

        OP_900

        OUTBOUND_2_D_BARCODE

        OUTBOUND_LABEL

        PRO_FORMA_INVOICE

        RECIPIENT_ADDRESS_BARCODE

        RECIPIENT_POSTAL_BARCODE

        RETURN_INSTRUCTIONS

        TERMS_AND_CONDITIONS

        USPS_BARCODE
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ServiceType

        EUROPE_FIRST_INTERNATIONAL_PRIORITY

        FEDEX_1_DAY_FREIGHT

        FEDEX_2_DAY

        FEDEX_2_DAY_FREIGHT

        FEDEX_3_DAY_FREIGHT

        FEDEX_EXPRESS_SAVER

        FEDEX_GROUND

        FIRST_OVERNIGHT

        GROUND_HOME_DELIVERY

        INTERNATIONAL_ECONOMY

        INTERNATIONAL_ECONOMY_FREIGHT

        INTERNATIONAL_FIRST

        INTERNATIONAL_GROUND

        INTERNATIONAL_PRIORITY

        INTERNATIONAL_PRIORITY_FREIGHT

        PRIORITY_OVERNIGHT

        SMART_POST

        STANDARD_OVERNIGHT
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ShipmentSpecialServiceType

        BROKER_SELECT_OPTION

        CALL_BEFORE_DELIVERY

        ''' <summary>
        ''' COD is bracketed again here, and the wire text is COD. Its position in this enum is 2.
        ''' </summary>
        [COD]

        CUSTOM_DELIVERY_WINDOW

        DANGEROUS_GOODS

        DO_NOT_BREAK_DOWN_PALLETS

        DO_NOT_STACK_PALLETS

        DRY_ICE

        EAST_COAST_SPECIAL

        ELECTRONIC_TRADE_DOCUMENTS

        EMAIL_NOTIFICATION

        EXTREME_LENGTH

        FOOD

        FREIGHT_GUARANTEE

        FUTURE_DAY_SHIPMENT

        HOLD_AT_LOCATION

        HOME_DELIVERY_PREMIUM

        INSIDE_DELIVERY

        INSIDE_PICKUP

        LIFTGATE_DELIVERY

        LIFTGATE_PICKUP

        LIMITED_ACCESS_DELIVERY

        LIMITED_ACCESS_PICKUP

        PENDING_SHIPMENT

        POISON

        PROTECTION_FROM_FREEZING

        RETURN_SHIPMENT

        SATURDAY_DELIVERY

        SATURDAY_PICKUP

        TOP_LOAD
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ShippingDocumentDispositionType

        CONFIRMED

        DEFERRED_RETURNED

        DEFERRED_STORED

        EMAILED

        QUEUED

        RETURNED

        ''' <summary>
        ''' STORED is bracketed only to escape the identifier, and the brackets do not appear in the
        ''' XML.
        ''' </summary>
        [STORED]
    End Enum

    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ShippingDocumentEMailGroupingType

        BY_RECIPIENT

        NONE
    End Enum

    ''' <summary>
    ''' CONSOLIDATED_BY_DOCUMENT_TYPE is 0, so a field of this type that is never set holds that
    ''' value rather than INDIVIDUAL.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")> _
    Public Enum ShippingDocumentGroupingType

        CONSOLIDATED_BY_DOCUMENT_TYPE

        INDIVIDUAL
    End Enum

End Namespace
