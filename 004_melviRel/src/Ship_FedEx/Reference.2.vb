' Data classes for a carrier's ship web service. XmlSerializer maps them to and from SOAP XML in
' the namespace each XmlType attribute gives. Package results flow from CompletedPackageDetail
' into PackageRating and PackageRateDetail, and into ShippingDocument and its ShippingDocumentPart
' chunks. Requests share one header shape: authentication, client and transaction details and a
' version, followed by the shipment or tracking id. Replies carry a HighestSeverity, notifications
' and, for create and tag calls, a CompletedShipmentDetail. The classes hold no logic; each
' value-type field paired with an XmlIgnore'd ...Specified flag is written only when that flag is
' True, and reading sets the flag.
Namespace Ship_FedEx
    
    ''' <summary>
    ''' One returned document, such as a label. Its content can arrive split into Parts, each
    ''' holding an image chunk with its own sequence number.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocument
        
        ''' <summary>
        ''' Type is an enum, a value type that cannot be Nothing, so XmlSerializer writes it only
        ''' when TypeSpecified is True. On read, TypeSpecified shows whether the element was
        ''' present; leaving it False drops the element even when Type holds a value.
        ''' </summary>
        Public Type As ReturnedShippingDocumentType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TypeSpecified As Boolean
        
        Public Grouping As ShippingDocumentGroupingType
        
        ''' <summary>
        ''' Same pairing as TypeSpecified: set the flag True before sending, or Grouping is left out
        ''' of the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public GroupingSpecified As Boolean
        
        Public ShippingDocumentDisposition As ShippingDocumentDispositionType
        
        ''' <summary>
        ''' Without this flag set True, a disposition value assigned in code never reaches the
        ''' service.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ShippingDocumentDispositionSpecified As Boolean
        
        Public AccessReference As String
        
        ''' <summary>
        ''' Typed as String because the schema type is nonNegativeInteger; the value travels as
        ''' text, so callers parse it themselves, e.g. "300" becomes 300 only after an explicit
        ''' conversion.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Resolution As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public CopiesToPrint As String
        
        ''' <summary>
        ''' XmlElement on an array writes each item as its own Parts element directly inside
        ''' ShippingDocument, with no wrapping element; a Nothing array writes none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Parts")>  _
        Public Parts() As ShippingDocumentPart
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShippingDocumentPart
        
        ''' <summary>
        ''' Orders the chunks of one document, e.g. "1" then "2"; held as text like Resolution.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public DocumentPartSequenceNumber As String
        
        ''' <summary>
        ''' Raw bytes that XmlSerializer encodes as base64 text on write and decodes on read, so a
        ''' 3-byte chunk becomes 4 characters in the XML.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="base64Binary")>  _
        Public Image() As Byte
    End Class
    
    ''' <summary>
    ''' Where a shipment is held for pickup; the location type is optional and follows the Specified
    ''' rule.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CompletedHoldAtLocationDetail
        
        Public HoldingLocation As ContactAndAddress
        
        Public HoldingLocationType As FedExLocationType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public HoldingLocationTypeSpecified As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CompletedEtdDetail
        
        Public FolderId As String
        
        <System.Xml.Serialization.XmlElementAttribute("UploadDocumentReferenceDetails")>  _
        Public UploadDocumentReferenceDetails() As UploadDocumentReferenceDetail
    End Class
    
    ''' <summary>
    ''' Per-package result: tracking ids, rating, barcodes, the label and other documents, COD
    ''' return data and validated hazardous contents.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CompletedPackageDetail
        
        ''' <summary>
        ''' Positive integer held as text; it identifies the package within the shipment.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="positiveInteger")>  _
        Public SequenceNumber As String
        
        <System.Xml.Serialization.XmlElementAttribute("TrackingIds")>  _
        Public TrackingIds() As TrackingId
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public GroupNumber As String
        
        Public OversizeClass As OversizeClassType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public OversizeClassSpecified As Boolean
        
        Public PackageRating As PackageRating
        
        Public GroundServiceCode As String
        
        Public Barcodes As PackageBarcodes
        
        Public AstraHandlingText As String
        
        <System.Xml.Serialization.XmlElementAttribute("AstraLabelElements")>  _
        Public AstraLabelElements() As AstraLabelElement
        
        ''' <summary>
        ''' Label is a single ShippingDocument element, while PackageDocuments repeats one element
        ''' per document.
        ''' </summary>
        Public Label As ShippingDocument
        
        <System.Xml.Serialization.XmlElementAttribute("PackageDocuments")>  _
        Public PackageDocuments() As ShippingDocument
        
        Public CodReturnDetail As CodReturnPackageDetail
        
        Public SignatureOption As SignatureOptionType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public SignatureOptionSpecified As Boolean
        
        <System.Xml.Serialization.XmlElementAttribute("HazardousCommodities")>  _
        Public HazardousCommodities() As ValidatedHazardousCommodityContent
    End Class
    
    ''' <summary>
    ''' Package-level rating: an optional rate type, a net discount and any number of
    ''' PackageRateDetail breakdowns.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class PackageRating
        
        Public ActualRateType As ReturnedRateType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ActualRateTypeSpecified As Boolean
        
        Public EffectiveNetDiscount As Money
        
        <System.Xml.Serialization.XmlElementAttribute("PackageRateDetails")>  _
        Public PackageRateDetails() As PackageRateDetail
    End Class
    
    ''' <summary>
    ''' Each charge is a separate Money value as received from the service; nothing here derives
    ''' NetCharge or the totals from the other fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class PackageRateDetail
        
        Public RateType As ReturnedRateType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RateTypeSpecified As Boolean
        
        Public RatedWeightMethod As RatedWeightMethod
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public RatedWeightMethodSpecified As Boolean
        
        Public MinimumChargeType As MinimumChargeType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public MinimumChargeTypeSpecified As Boolean
        
        Public BillingWeight As Weight
        
        Public DimWeight As Weight
        
        Public OversizeWeight As Weight
        
        Public BaseCharge As Money
        
        Public TotalFreightDiscounts As Money
        
        Public NetFreight As Money
        
        Public TotalSurcharges As Money
        
        Public NetFedExCharge As Money
        
        Public TotalTaxes As Money
        
        Public NetCharge As Money
        
        Public TotalRebates As Money
        
        <System.Xml.Serialization.XmlElementAttribute("FreightDiscounts")>  _
        Public FreightDiscounts() As RateDiscount
        
        <System.Xml.Serialization.XmlElementAttribute("Rebates")>  _
        Public Rebates() As Rebate
        
        <System.Xml.Serialization.XmlElementAttribute("Surcharges")>  _
        Public Surcharges() As Surcharge
        
        <System.Xml.Serialization.XmlElementAttribute("Taxes")>  _
        Public Taxes() As Tax
        
        Public VariableHandlingCharges As VariableHandlingCharges
    End Class
    
    ''' <summary>
    ''' Electronic is a Boolean value type, so it follows the Specified rule. False with
    ''' ElectronicSpecified False sends nothing, while False with the flag True sends an explicit
    ''' false.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CodReturnPackageDetail
        
        Public CollectionAmount As Money
        
        Public Electronic As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ElectronicSpecified As Boolean
        
        Public Barcodes As PackageBarcodes
        
        Public Label As ShippingDocument
    End Class
    
    ''' <summary>
    ''' A hazardous commodity as validated by the service: description, quantity and options.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ValidatedHazardousCommodityContent
        
        Public Description As ValidatedHazardousCommodityDescription
        
        Public Quantity As HazardousCommodityQuantityDetail
        
        Public Options As HazardousCommodityOptionDetail
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ValidatedHazardousCommodityDescription
        
        Public Id As String
        
        Public PackingGroup As HazardousCommodityPackingGroupType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PackingGroupSpecified As Boolean
        
        Public ProperShippingName As String
        
        Public ProperShippingNameAndDescription As String
        
        Public TechnicalName As String
        
        Public HazardClass As String
        
        ''' <summary>
        ''' Each class string is written as its own SubsidiaryClasses element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("SubsidiaryClasses")>  _
        Public SubsidiaryClasses() As String
        
        Public Symbols As String
        
        Public LabelText As String
    End Class
    
    ''' <summary>
    ''' Request body that carries the full RequestedShipment after the common header fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ProcessShipmentRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public RequestedShipment As RequestedShipment
    End Class
    
    ''' <summary>
    ''' HighestSeverity has no Specified flag, so it is always written. When the element is missing
    ''' on read, it holds the enum's zero value.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CancelPendingShipmentReply
        
        Public HighestSeverity As NotificationSeverityType
        
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Notifications() As Notification
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
    End Class
    
    ''' <summary>
    ''' Identifies the pending shipment to cancel by TrackingId instead of sending a
    ''' RequestedShipment.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CancelPendingShipmentRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public TrackingId As TrackingId
    End Class
    
    ''' <summary>
    ''' Same header fields as CancelPendingShipmentReply, plus the completed shipment data.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CreatePendingShipmentReply
        
        Public HighestSeverity As NotificationSeverityType
        
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Notifications() As Notification
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public CompletedShipmentDetail As CompletedShipmentDetail
    End Class
    
    ''' <summary>
    ''' Same shape as ProcessShipmentRequest; the two differ only in the operation they are sent to.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CreatePendingShipmentRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public RequestedShipment As RequestedShipment
    End Class
    
    ''' <summary>
    ''' Reply shape identical to CreatePendingShipmentReply.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ProcessTagReply
        
        Public HighestSeverity As NotificationSeverityType
        
        <System.Xml.Serialization.XmlElementAttribute("Notifications")>  _
        Public Notifications() As Notification
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public CompletedShipmentDetail As CompletedShipmentDetail
    End Class
    
End Namespace
