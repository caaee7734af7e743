Imports System
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Ship_FedEx
    
    ''' <summary>
    ''' Handling charges can be set as a fixed amount or as a percentage of the net charge, of the
    ''' net charge without taxes, or of the net freight. This type has no XmlEnumAttribute, so
    ''' FIXED_AMOUNT is sent as the text "FIXED_AMOUNT". The namespace here must stay identical to
    ''' the one on the other enums, because the serializer uses it to tie this type to the service's
    ''' schema type.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum VariableHandlingChargeType
        
        '''<remarks/>
        FIXED_AMOUNT
        
        '''<remarks/>
        PERCENTAGE_OF_NET_CHARGE
        
        '''<remarks/>
        PERCENTAGE_OF_NET_CHARGE_EXCLUDING_TAXES
        
        '''<remarks/>
        PERCENTAGE_OF_NET_FREIGHT
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum ShippingDocumentImageType
        
        '''<remarks/>
        DOC
        
        '''<remarks/>
        DPL
        
        '''<remarks/>
        EPL2
        
        '''<remarks/>
        PDF
        
        '''<remarks/>
        PNG
        
        '''<remarks/>
        RTF
        
        '''<remarks/>
        TEXT
        
        '''<remarks/>
        ZPLII
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum ShippingDocumentStockType
        
        '''<remarks/>
        OP_900_LG_B
        
        '''<remarks/>
        OP_900_LL_B
        
        '''<remarks/>
        OP_950
        
        '''<remarks/>
        PAPER_4X6
        
        '''<remarks/>
        PAPER_LETTER
        
        '''<remarks/>
        STOCK_4X6
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_LEADING_DOC_TAB")>  _
        STOCK_4X675_LEADING_DOC_TAB
        
        '''<remarks/>
        <System.Xml.Serialization.XmlEnumAttribute("STOCK_4X6.75_TRAILING_DOC_TAB")>  _
        STOCK_4X675_TRAILING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X8
        
        '''<remarks/>
        STOCK_4X9_LEADING_DOC_TAB
        
        '''<remarks/>
        STOCK_4X9_TRAILING_DOC_TAB
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SignatureOptionType
        
        '''<remarks/>
        ADULT
        
        '''<remarks/>
        DIRECT
        
        '''<remarks/>
        INDIRECT
        
        '''<remarks/>
        NO_SIGNATURE_REQUIRED
        
        '''<remarks/>
        SERVICE_DEFAULT
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SmartPostAncillaryEndorsementType
        
        '''<remarks/>
        ADDRESS_CORRECTION
        
        '''<remarks/>
        CARRIER_LEAVE_IF_NO_RESPONSE
        
        '''<remarks/>
        CHANGE_SERVICE
        
        '''<remarks/>
        FORWARDING_SERVICE
        
        '''<remarks/>
        RETURN_SERVICE
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SmartPostIndiciaType
        
        '''<remarks/>
        MEDIA_MAIL
        
        '''<remarks/>
        PARCEL_RETURN
        
        '''<remarks/>
        PARCEL_SELECT
        
        '''<remarks/>
        PRESORTED_BOUND_PRINTED_MATTER
        
        '''<remarks/>
        PRESORTED_STANDARD
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SpecialRatingAppliedType
        
        '''<remarks/>
        FIXED_FUEL_SURCHARGE
        
        '''<remarks/>
        IMPORT_PRICING
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum StringBarcodeType
        
        '''<remarks/>
        ADDRESS
        
        '''<remarks/>
        ASTRA
        
        '''<remarks/>
        FDX_1D
        
        '''<remarks/>
        GROUND
        
        '''<remarks/>
        POSTAL
        
        '''<remarks/>
        USPS
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SurchargeLevelType
        
        '''<remarks/>
        PACKAGE
        
        '''<remarks/>
        SHIPMENT
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum SurchargeType
        
        '''<remarks/>
        ADDITIONAL_HANDLING
        
        '''<remarks/>
        ANCILLARY_FEE
        
        '''<remarks/>
        APPOINTMENT_DELIVERY
        
        '''<remarks/>
        BROKER_SELECT_OPTION
        
        '''<remarks/>
        CANADIAN_DESTINATION
        
        '''<remarks/>
        CLEARANCE_ENTRY_FEE
        
        '''<remarks/>
        COD
        
        '''<remarks/>
        CUT_FLOWERS
        
        '''<remarks/>
        DANGEROUS_GOODS
        
        '''<remarks/>
        DELIVERY_AREA
        
        '''<remarks/>
        DELIVERY_CONFIRMATION
        
        '''<remarks/>
        DOCUMENTATION_FEE
        
        '''<remarks/>
        DRY_ICE
        
        '''<remarks/>
        EMAIL_LABEL
        
        '''<remarks/>
        EUROPE_FIRST
        
        '''<remarks/>
        EXCESS_VALUE
        
        '''<remarks/>
        EXHIBITION
        
        '''<remarks/>
        EXPORT
        
        '''<remarks/>
        EXTREME_LENGTH
        
        '''<remarks/>
        FEDEX_TAG
        
        '''<remarks/>
        FICE
        
        '''<remarks/>
        FLATBED
        
        '''<remarks/>
        FREIGHT_GUARANTEE
        
        '''<remarks/>
        FREIGHT_ON_VALUE
        
        '''<remarks/>
        FUEL
        
        '''<remarks/>
        HOLD_AT_LOCATION
        
        '''<remarks/>
        HOME_DELIVERY_APPOINTMENT
        
        '''<remarks/>
        HOME_DELIVERY_DATE_CERTAIN
        
        '''<remarks/>
        HOME_DELIVERY_EVENING
        
        '''<remarks/>
        INSIDE_DELIVERY
        
        '''<remarks/>
        INSIDE_PICKUP
        
        '''<remarks/>
        INSURED_VALUE
        
        '''<remarks/>
        INTERHAWAII
        
        '''<remarks/>
        LIFTGATE_DELIVERY
        
        '''<remarks/>
        LIFTGATE_PICKUP
        
        '''<remarks/>
        LIMITED_ACCESS_DELIVERY
        
        '''<remarks/>
        LIMITED_ACCESS_PICKUP
        
        '''<remarks/>
        METRO_DELIVERY
        
        '''<remarks/>
        METRO_PICKUP
        
        '''<remarks/>
        NON_MACHINABLE
        
        '''<remarks/>
        OFFSHORE
        
        '''<remarks/>
        ON_CALL_PICKUP
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        OUT_OF_DELIVERY_AREA
        
        '''<remarks/>
        OUT_OF_PICKUP_AREA
        
        '''<remarks/>
        OVERSIZE
        
        '''<remarks/>
        OVER_DIMENSION
        
        '''<remarks/>
        PIECE_COUNT_VERIFICATION
        
        '''<remarks/>
        PRE_DELIVERY_NOTIFICATION
        
        '''<remarks/>
        PRIORITY_ALERT
        
        '''<remarks/>
        PROTECTION_FROM_FREEZING
        
        '''<remarks/>
        REGIONAL_MALL_DELIVERY
        
        '''<remarks/>
        REGIONAL_MALL_PICKUP
        
        '''<remarks/>
        RESIDENTIAL_DELIVERY
        
        '''<remarks/>
        RESIDENTIAL_PICKUP
        
        '''<remarks/>
        RETURN_LABEL
        
        '''<remarks/>
        SATURDAY_DELIVERY
        
        '''<remarks/>
        SATURDAY_PICKUP
        
        '''<remarks/>
        SIGNATURE_OPTION
        
        '''<remarks/>
        TARP
        
        '''<remarks/>
        THIRD_PARTY_CONSIGNEE
        
        '''<remarks/>
        TRANSMART_SERVICE_FEE
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum TaxType
        
        '''<remarks/>
        EXPORT
        
        '''<remarks/>
        GST
        
        '''<remarks/>
        HST
        
        '''<remarks/>
        INTRACOUNTRY
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PST
        
        '''<remarks/>
        VAT
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum TermsOfSaleType
        
        '''<remarks/>
        CFR_OR_CPT
        
        '''<remarks/>
        CIF_OR_CIP
        
        '''<remarks/>
        DDP
        
        '''<remarks/>
        DDU
        
        '''<remarks/>
        EXW
        
        '''<remarks/>
        FOB_OR_FCA
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum TinType
        
        '''<remarks/>
        BUSINESS_NATIONAL
        
        '''<remarks/>
        BUSINESS_STATE
        
        '''<remarks/>
        PERSONAL_NATIONAL
        
        '''<remarks/>
        PERSONAL_STATE
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum TrackingIdType
        
        '''<remarks/>
        EXPRESS
        
        '''<remarks/>
        FREIGHT
        
        '''<remarks/>
        GROUND
        
        '''<remarks/>
        USPS
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum TransitTimeType
        
        '''<remarks/>
        EIGHTEEN_DAYS
        
        '''<remarks/>
        EIGHT_DAYS
        
        '''<remarks/>
        ELEVEN_DAYS
        
        '''<remarks/>
        FIFTEEN_DAYS
        
        '''<remarks/>
        FIVE_DAYS
        
        '''<remarks/>
        FOURTEEN_DAYS
        
        '''<remarks/>
        FOUR_DAYS
        
        '''<remarks/>
        NINETEEN_DAYS
        
        '''<remarks/>
        NINE_DAYS
        
        '''<remarks/>
        ONE_DAY
        
        '''<remarks/>
        SEVENTEEN_DAYS
        
        '''<remarks/>
        SEVEN_DAYS
        
        '''<remarks/>
        SIXTEEN_DAYS
        
        '''<remarks/>
        SIX_DAYS
        
        '''<remarks/>
        TEN_DAYS
        
        '''<remarks/>
        THIRTEEN_DAYS
        
        '''<remarks/>
        THREE_DAYS
        
        '''<remarks/>
        TWELVE_DAYS
        
        '''<remarks/>
        TWENTY_DAYS
        
        '''<remarks/>
        TWO_DAYS
        
        '''<remarks/>
        UNKNOWN
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum UploadDocumentIdProducer
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        FEDEX_CSHP
        
        '''<remarks/>
        FEDEX_GTM
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum UploadDocumentProducerType
        
        '''<remarks/>
        CUSTOMER
        
        '''<remarks/>
        FEDEX_CLS
        
        '''<remarks/>
        FEDEX_GTM
        
        '''<remarks/>
        OTHER
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum UploadDocumentType
        
        '''<remarks/>
        CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        COMMERCIAL_INVOICE
        
        '''<remarks/>
        ETD_LABEL
        
        '''<remarks/>
        NAFTA_CERTIFICATE_OF_ORIGIN
        
        '''<remarks/>
        OTHER
        
        '''<remarks/>
        PRO_FORMA_INVOICE
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum VolumeUnits
        
        '''<remarks/>
        CUBIC_FT
        
        '''<remarks/>
        CUBIC_M
    End Enum
    
    '''<remarks/>
    <System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://fedex.com/ws/ship/v9")>  _
    Public Enum WeightUnits
        
        '''<remarks/>
        KG
        
        '''<remarks/>
        LB
    End Enum
    
End Namespace
