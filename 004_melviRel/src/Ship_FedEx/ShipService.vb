' Defines a SOAP client proxy for a shipping web service's ship interface, together with the
' XML-serializable classes that make up its request bodies. Each operation comes in three forms: a
' blocking method that calls Invoke and casts element zero of the result array to the reply type,
' and a Begin/End pair that starts the same call through BeginInvoke and collects it through
' EndInvoke. A caller builds a request graph of plain public-field objects, fills its
' authentication, client, transaction and version parts, and passes it to the matching proxy
' method, where XmlSerializer turns it into the SOAP body. Optional value-type fields are paired
' with Specified flags that decide whether those fields are written at all.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace Ship_FedEx
    
    ''' <summary>
    ''' DebuggerStepThrough makes the debugger step over these members instead of into them, and
    ''' DesignerCategory("code") makes the IDE open the class as code rather than in a component
    ''' designer. The binding attribute ties every operation below to the named SOAP binding in the
    ''' ship namespace. All transport behavior, including HTTP posting, timeouts and credentials,
    ''' comes from SoapHttpClientProtocol.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ShipServiceSoapBinding", [Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShipService
        Inherits System.Web.Services.Protocols.SoapHttpClientProtocol
        
        ''' <summary>
        ''' The endpoint is fixed at construction. The default service address is passed to
        ''' WS.URLReplace, and the string that call returns becomes Url, so every call made by this
        ''' instance goes to that address unless the caller assigns Url afterwards.
        ''' </summary>
        Public Sub New()
            MyBase.New
            Me.Url = WS.URLReplace("https://ws.fedex.com:443/web-services")
        End Sub
        
        ''' <summary>
        ''' Literal use with Bare parameter style makes the request object itself the single child
        ''' of the SOAP Body, with no operation wrapper element around it. The XmlElement attribute
        ''' gives only a namespace and no name, so the parameter's name becomes the element name on
        ''' the wire, and renaming the parameter would change what is sent. The first attribute
        ''' argument becomes the SOAPAction header.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processTag", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processTag(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal ProcessTagRequest As ProcessTagRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessTagReply", [Namespace]:="http://fedex.com/ws/ship/v9")> ProcessTagReply
            ' Invoke blocks until the HTTP response arrives. A SOAP fault surfaces as a
            ' SoapException and a transport failure as a WebException, so in those cases no reply
            ' object is returned.
            Dim results() As Object = Me.Invoke("processTag", New Object() {ProcessTagRequest})
            ' A Bare reply carries one body element, so the deserialized reply sits at index zero.
            ' CType passes Nothing through, but it throws InvalidCastException if the object is of
            ' some other type.
            Return CType(results(0),ProcessTagReply)
        End Function
        
        ''' <summary>
        ''' Starts the same processTag call without blocking. callback runs when the response is
        ''' ready, and asyncState travels back through the returned IAsyncResult, which is the
        ''' handle EndprocessTag needs to obtain the reply.
        ''' </summary>
        Public Function BeginprocessTag(ByVal ProcessTagRequest As ProcessTagRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("processTag", New Object() {ProcessTagRequest}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndInvoke waits if the call is still running and rethrows any fault or transport
        ''' exception raised by it. Pass only the IAsyncResult from BeginprocessTag, once for each
        ''' Begin call.
        ''' </summary>
        Public Function EndprocessTag(ByVal asyncResult As System.IAsyncResult) As ProcessTagReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ProcessTagReply)
        End Function
        
        ''' <summary>
        ''' Same Bare literal shape as processTag: the CreatePendingShipmentRequest element is the
        ''' whole body, and the CreatePendingShipmentReply element is read back as the result.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("createPendingShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function createPendingShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal CreatePendingShipmentRequest As CreatePendingShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("CreatePendingShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> CreatePendingShipmentReply
            Dim results() As Object = Me.Invoke("createPendingShipment", New Object() {CreatePendingShipmentRequest})
            Return CType(results(0),CreatePendingShipmentReply)
        End Function
        
        ''' <summary>
        ''' The returned IAsyncResult is the only handle that EndcreatePendingShipment accepts for
        ''' this call.
        ''' </summary>
        Public Function BegincreatePendingShipment(ByVal CreatePendingShipmentRequest As CreatePendingShipmentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("createPendingShipment", New Object() {CreatePendingShipmentRequest}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Any exception raised during the asynchronous call reaches the caller here, not at Begin
        ''' time.
        ''' </summary>
        Public Function EndcreatePendingShipment(ByVal asyncResult As System.IAsyncResult) As CreatePendingShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CreatePendingShipmentReply)
        End Function
        
        ''' <summary>
        ''' cancelPendingShipment has its own reply type, CancelPendingShipmentReply. The delete and
        ''' validate operations further down all share ShipmentReply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("cancelPendingShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function cancelPendingShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal CancelPendingShipmentRequest As CancelPendingShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("CancelPendingShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> CancelPendingShipmentReply
            Dim results() As Object = Me.Invoke("cancelPendingShipment", New Object() {CancelPendingShipmentRequest})
            Return CType(results(0),CancelPendingShipmentReply)
        End Function
        
        ''' <summary>
        ''' Asynchronous form; completion is reported through callback, and the reply is taken with
        ''' EndcancelPendingShipment.
        ''' </summary>
        Public Function BegincancelPendingShipment(ByVal CancelPendingShipmentRequest As CancelPendingShipmentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("cancelPendingShipment", New Object() {CancelPendingShipmentRequest}, callback, asyncState)
        End Function
        
        Public Function EndcancelPendingShipment(ByVal asyncResult As System.IAsyncResult) As CancelPendingShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),CancelPendingShipmentReply)
        End Function
        
        ''' <summary>
        ''' The wire element for the request is ProcessShipmentRequest, taken from the parameter
        ''' name as in the other operations, and the reply element is ProcessShipmentReply.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("processShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function processShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal ProcessShipmentRequest As ProcessShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ProcessShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> ProcessShipmentReply
            Dim results() As Object = Me.Invoke("processShipment", New Object() {ProcessShipmentRequest})
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        ''' <summary>
        ''' The asyncState object is not sent to the service; it only rides along on the
        ''' IAsyncResult for the callback's use.
        ''' </summary>
        Public Function BeginprocessShipment(ByVal ProcessShipmentRequest As ProcessShipmentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("processShipment", New Object() {ProcessShipmentRequest}, callback, asyncState)
        End Function
        
        Public Function EndprocessShipment(ByVal asyncResult As System.IAsyncResult) As ProcessShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ProcessShipmentReply)
        End Function
        
        ''' <summary>
        ''' deleteTag, validateShipment and deleteShipment all declare ShipmentReply as their reply
        ''' element. Callers of the three therefore read the same reply shape, because the element
        ''' name comes from the return attribute and not from the method name.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteTag", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteTag(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal DeleteTagRequest As DeleteTagRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> ShipmentReply
            Dim results() As Object = Me.Invoke("deleteTag", New Object() {DeleteTagRequest})
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Pairs with EnddeleteTag, which returns the same ShipmentReply as the blocking form.
        ''' </summary>
        Public Function BegindeleteTag(ByVal DeleteTagRequest As DeleteTagRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("deleteTag", New Object() {DeleteTagRequest}, callback, asyncState)
        End Function
        
        Public Function EnddeleteTag(ByVal asyncResult As System.IAsyncResult) As ShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' ValidateShipmentRequest has the same field layout as ProcessTagRequest, so a single
        ''' RequestedShipment object can be assigned to either request type.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("validateShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function validateShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal ValidateShipmentRequest As ValidateShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> ShipmentReply
            Dim results() As Object = Me.Invoke("validateShipment", New Object() {ValidateShipmentRequest})
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Asynchronous validateShipment; the reply comes back through EndvalidateShipment.
        ''' </summary>
        Public Function BeginvalidateShipment(ByVal ValidateShipmentRequest As ValidateShipmentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("validateShipment", New Object() {ValidateShipmentRequest}, callback, asyncState)
        End Function
        
        Public Function EndvalidateShipment(ByVal asyncResult As System.IAsyncResult) As ShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Unlike the validate call, DeleteShipmentRequest carries no RequestedShipment; it points
        ''' at an existing shipment through its TrackingId.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("deleteShipment", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function deleteShipment(<System.Xml.Serialization.XmlElementAttribute([Namespace]:="http://fedex.com/ws/ship/v9")> ByVal DeleteShipmentRequest As DeleteShipmentRequest) As <System.Xml.Serialization.XmlElementAttribute("ShipmentReply", [Namespace]:="http://fedex.com/ws/ship/v9")> ShipmentReply
            Dim results() As Object = Me.Invoke("deleteShipment", New Object() {DeleteShipmentRequest})
            Return CType(results(0),ShipmentReply)
        End Function
        
        ''' <summary>
        ''' Pairs with EnddeleteShipment, which must receive this IAsyncResult.
        ''' </summary>
        Public Function BegindeleteShipment(ByVal DeleteShipmentRequest As DeleteShipmentRequest, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("deleteShipment", New Object() {DeleteShipmentRequest}, callback, asyncState)
        End Function
        
        Public Function EnddeleteShipment(ByVal asyncResult As System.IAsyncResult) As ShipmentReply
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),ShipmentReply)
        End Function
    End Class
    
    ''' <summary>
    ''' Request body for processTag. Like every type below, it is qualified with the ship namespace,
    ''' so its child elements serialize in that namespace. Reference fields left Nothing are not
    ''' marked nullable, so XmlSerializer leaves their elements out entirely instead of sending
    ''' empty ones.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ProcessTagRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        ''' <summary>
        ''' A new VersionId already holds the values that match this binding's namespace version, so
        ''' a default instance can be assigned as it is.
        ''' </summary>
        Public Version As VersionId
        
        Public RequestedShipment As RequestedShipment
    End Class
    
    ''' <summary>
    ''' The credential is nested one level down, so it serializes as a UserCredential element inside
    ''' WebAuthenticationDetail.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class WebAuthenticationDetail
        
        Public UserCredential As WebAuthenticationCredential
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class WebAuthenticationCredential
        
        ''' <summary>
        ''' Key and Password travel as ordinary element text in the request body; nothing in this
        ''' class encodes or hides them.
        ''' </summary>
        Public Key As String
        
        Public Password As String
    End Class
    
    ''' <summary>
    ''' Request body for deleteShipment; it names an existing shipment through TrackingId instead of
    ''' describing a new one.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class DeleteShipmentRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public ShipTimestamp As Date
        
        ''' <summary>
        ''' XmlSerializer writes ShipTimestamp only when this flag is True, and XmlIgnore keeps the
        ''' flag itself out of the XML. For example, assigning a time while leaving the flag False
        ''' sends no ShipTimestamp element at all.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ShipTimestampSpecified As Boolean
        
        Public TrackingId As TrackingId
        
        Public DeletionControl As DeletionControlType
    End Class
    
    ''' <summary>
    ''' ClientDetail's Localization and TransactionDetail's Localization are separate fields of the
    ''' same class, so each must be set on its own object.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ClientDetail
        
        Public AccountNumber As String
        
        Public MeterNumber As String
        
        Public IntegratorId As String
        
        Public Localization As Localization
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Localization
        
        Public LanguageCode As String
        
        Public LocaleCode As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class TransactionDetail
        
        ''' <summary>
        ''' A string left Nothing is omitted, so CustomerTransactionId appears in the request only
        ''' when it is assigned.
        ''' </summary>
        Public CustomerTransactionId As String
        
        Public Localization As Localization
    End Class
    
    ''' <summary>
    ''' The field initializers give every new VersionId the values ship, 9, 0 and 0. Major 9 lines
    ''' up with the v9 segment of the namespace used by the binding and every type, so changing
    ''' these numbers alone would leave the namespaces still saying v9.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class VersionId
        
        Public ServiceId As String = "ship"
        
        Public Major As Integer = 9
        
        Public Intermediate As Integer = 0
        
        Public Minor As Integer = 0
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class TrackingId
        
        Public TrackingIdType As TrackingIdType
        
        ''' <summary>
        ''' TrackingIdType is sent only when this flag is True; without it, the element is dropped
        ''' even when a type is assigned.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public TrackingIdTypeSpecified As Boolean
        
        Public FormId As String
        
        Public UspsApplicationId As String
        
        Public TrackingNumber As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ValidateShipmentRequest
        
        Public WebAuthenticationDetail As WebAuthenticationDetail
        
        Public ClientDetail As ClientDetail
        
        Public TransactionDetail As TransactionDetail
        
        Public Version As VersionId
        
        Public RequestedShipment As RequestedShipment
    End Class
    
    ''' <summary>
    ''' The full description of a shipment, referenced by both ProcessTagRequest and
    ''' ValidateShipmentRequest. ShipTimestamp has no Specified companion here, unlike in
    ''' DeleteShipmentRequest, so it is always serialized, and an unassigned Date goes out as
    ''' Date.MinValue.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class RequestedShipment
        
        Public ShipTimestamp As Date
        
        Public DropoffType As DropoffType
        
        Public ServiceType As ServiceType
        
        Public PackagingType As PackagingType
        
        Public TotalWeight As Weight
        
        Public TotalInsuredValue As Money
        
        Public TotalDimensions As Dimensions
        
        Public Shipper As Party
        
        Public Recipient As Party
        
        Public RecipientLocationNumber As String
        
        Public Origin As ContactAndAddress
        
        Public ShippingChargesPayment As Payment
        
        Public SpecialServicesRequested As ShipmentSpecialServicesRequested
        
        Public ExpressFreightDetail As ExpressFreightDetail
        
        Public FreightShipmentDetail As FreightShipmentDetail
        
        Public DeliveryInstructions As String
        
        Public VariableHandlingChargeDetail As VariableHandlingChargeDetail
        
        Public CustomsClearanceDetail As CustomsClearanceDetail
        
        Public PickupDetail As PickupDetail
        
        Public SmartPostDetail As SmartPostShipmentDetail
        
        Public BlockInsightVisibility As Boolean
        
        ''' <summary>
        ''' Because a Boolean defaults to False, this flag is what separates sending False from
        ''' sending nothing. To send False explicitly, leave BlockInsightVisibility False and set
        ''' this flag True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public BlockInsightVisibilitySpecified As Boolean
        
        Public ErrorLabelBehavior As ErrorLabelBehaviorType
        
        ''' <summary>
        ''' ErrorLabelBehavior is written only when this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ErrorLabelBehaviorSpecified As Boolean
        
        Public LabelSpecification As LabelSpecification
        
        Public ShippingDocumentSpecification As ShippingDocumentSpecification
        
        ''' <summary>
        ''' An array with an XmlElement name serializes as repeated sibling elements with no
        ''' wrapper. For example, two entries produce two RateRequestTypes elements, while Nothing
        ''' or an empty array produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RateRequestTypes")>  _
        Public RateRequestTypes() As RateRequestType
        
        Public CustomerSelectedActualRateType As ReturnedRateType
        
        ''' <summary>
        ''' The Specified flags for CustomerSelectedActualRateType and EdtRequestType work
        ''' independently, so each optional field is controlled by its own flag.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public CustomerSelectedActualRateTypeSpecified As Boolean
        
        Public EdtRequestType As EdtRequestType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public EdtRequestTypeSpecified As Boolean
        
        Public MasterTrackingId As TrackingId
        
        Public CodReturnTrackingId As TrackingId
        
        ''' <summary>
        ''' XmlSerializer maps nonNegativeInteger to String, so the count is held as text and should
        ''' contain plain digits, such as "2", rather than a formatted number.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public PackageCount As String
        
        Public PackageDetail As RequestedPackageDetailType
        
        ''' <summary>
        ''' PackageDetail is written only when this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public PackageDetailSpecified As Boolean
        
        ''' <summary>
        ''' Each package line item becomes its own RequestedPackageLineItems element, in array
        ''' order.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequestedPackageLineItems")>  _
        Public RequestedPackageLineItems() As RequestedPackageLineItem
    End Class
    
    ''' <summary>
    ''' Value is a Decimal with no Specified flag, so it is always written, and a Weight that is
    ''' created but never filled sends 0.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Weight
        
        Public Units As WeightUnits
        
        Public Value As Decimal
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Money
        
        ''' <summary>
        ''' In a new Money with nothing assigned, Currency is omitted because it is Nothing, while
        ''' Amount is still written as 0.
        ''' </summary>
        Public Currency As String
        
        Public Amount As Decimal
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Dimensions
        
        ''' <summary>
        ''' All three measurements are strings for the same nonNegativeInteger mapping as
        ''' PackageCount; Units is a separate field.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Length As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Width As String
        
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public Height As String
        
        Public Units As LinearUnits
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Party
        
        Public AccountNumber As String
        
        ''' <summary>
        ''' Each taxpayer identification becomes a separate Tins element directly under the party.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("Tins")>  _
        Public Tins() As TaxpayerIdentification
        
        Public Contact As Contact
        
        Public Address As Address
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class TaxpayerIdentification
        
        Public TinType As TinType
        
        Public Number As String
        
        Public Usage As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Contact
        
        Public ContactId As String
        
        Public PersonName As String
        
        Public Title As String
        
        Public CompanyName As String
        
        Public PhoneNumber As String
        
        Public PhoneExtension As String
        
        Public PagerNumber As String
        
        Public FaxNumber As String
        
        Public EMailAddress As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Address
        
        ''' <summary>
        ''' Each street line becomes its own StreetLines element. For example, {"a", "b"} produces
        ''' two elements, and Nothing produces none.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("StreetLines")>  _
        Public StreetLines() As String
        
        Public City As String
        
        Public StateOrProvinceCode As String
        
        Public PostalCode As String
        
        Public UrbanizationCode As String
        
        Public CountryCode As String
        
        Public Residential As Boolean
        
        ''' <summary>
        ''' Residential is sent only when this flag is True, so a residential address needs both
        ''' Residential and ResidentialSpecified set to True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ResidentialSpecified As Boolean
    End Class
    
    ''' <summary>
    ''' Holds the same Contact and Address types as Party, but without an account number or taxpayer
    ''' identifications.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ContactAndAddress
        
        Public Contact As Contact
        
        Public Address As Address
    End Class
    
    ''' <summary>
    ''' Payment names the payment type and, through Payor, the paying account and its country.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Payment
        
        Public PaymentType As PaymentType
        
        Public Payor As Payor
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Payor
        
        Public AccountNumber As String
        
        Public CountryCode As String
    End Class
    
    ''' <summary>
    ''' SpecialServiceTypes lists the requested services as repeated elements, and each detail
    ''' object beside it is serialized only when it is assigned.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShipmentSpecialServicesRequested
        
        <System.Xml.Serialization.XmlElementAttribute("SpecialServiceTypes")>  _
        Public SpecialServiceTypes() As ShipmentSpecialServiceType
        
        Public CodDetail As CodDetail
        
        Public HoldAtLocationDetail As HoldAtLocationDetail
        
        Public EMailNotificationDetail As EMailNotificationDetail
        
        Public ReturnShipmentDetail As ReturnShipmentDetail
        
        Public PendingShipmentDetail As PendingShipmentDetail
        
        Public ShipmentDryIceDetail As ShipmentDryIceDetail
        
        Public HomeDeliveryPremiumDetail As HomeDeliveryPremiumDetail
        
        Public EtdDetail As EtdDetail
        
        Public CustomDeliveryWindowDetail As CustomDeliveryWindowDetail
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class CodDetail
        
        Public CodCollectionAmount As Money
        
        Public AddTransportationCharges As CodAddTransportationChargesType
        
        ''' <summary>
        ''' AddTransportationCharges and ReferenceIndicator each have their own Specified flag,
        ''' while CollectionType has none and is always written.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public AddTransportationChargesSpecified As Boolean
        
        Public CollectionType As CodCollectionType
        
        Public CodRecipient As Party
        
        Public ReferenceIndicator As CodReturnReferenceIndicatorType
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ReferenceIndicatorSpecified As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class HoldAtLocationDetail
        
        Public PhoneNumber As String
        
        Public LocationContactAndAddress As ContactAndAddress
        
        Public LocationType As FedExLocationType
        
        ''' <summary>
        ''' LocationType is written only when this flag is True.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public LocationTypeSpecified As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class EMailNotificationDetail
        
        Public AggregationType As EMailNotificationAggregationType
        
        ''' <summary>
        ''' AggregationType is written only when this flag is True; Recipients below serializes as
        ''' repeated elements.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public AggregationTypeSpecified As Boolean
        
        Public PersonalMessage As String
        
        <System.Xml.Serialization.XmlElementAttribute("Recipients")>  _
        Public Recipients() As EMailNotificationRecipient
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class EMailNotificationRecipient
        
        Public EMailNotificationRecipientType As EMailNotificationRecipientType
        
        Public EMailAddress As String
        
        Public NotifyOnShipment As Boolean
        
        ''' <summary>
        ''' Each of the three Notify flags needs its own Specified companion set to True to be sent,
        ''' so enabling delivery notification alone means setting NotifyOnDelivery and
        ''' NotifyOnDeliverySpecified.
        ''' </summary>
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public NotifyOnShipmentSpecified As Boolean
        
        Public NotifyOnException As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public NotifyOnExceptionSpecified As Boolean
        
        Public NotifyOnDelivery As Boolean
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public NotifyOnDeliverySpecified As Boolean
        
        Public Format As EMailNotificationFormatType
        
        Public Localization As Localization
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ReturnShipmentDetail
        
        ''' <summary>
        ''' ReturnType has no Specified flag and is always written, while Rma and ReturnEMailDetail
        ''' appear only when they are assigned.
        ''' </summary>
        Public ReturnType As ReturnType
        
        Public Rma As Rma
        
        Public ReturnEMailDetail As ReturnEMailDetail
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class Rma
        
        Public Number As String
        
        Public Reason As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ReturnEMailDetail
        
        Public MerchantPhoneNumber As String
        
        ''' <summary>
        ''' Each allowed special service becomes its own AllowedSpecialServices element.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("AllowedSpecialServices")>  _
        Public AllowedSpecialServices() As ReturnEMailAllowedSpecialServiceType
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class PendingShipmentDetail
        
        Public Type As PendingShipmentType
        
        ''' <summary>
        ''' DataType date writes only the calendar part of the value, so any time of day is dropped.
        ''' The field is sent only when ExpirationDateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public ExpirationDate As Date
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public ExpirationDateSpecified As Boolean
        
        Public EmailLabelDetail As EMailLabelDetail
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class EMailLabelDetail
        
        Public NotificationEMailAddress As String
        
        Public NotificationMessage As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class ShipmentDryIceDetail
        
        ''' <summary>
        ''' Same string-based nonNegativeInteger mapping as RequestedShipment.PackageCount.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="nonNegativeInteger")>  _
        Public PackageCount As String
        
        Public TotalWeight As Weight
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class HomeDeliveryPremiumDetail
        
        Public HomeDeliveryPremiumType As HomeDeliveryPremiumType
        
        ''' <summary>
        ''' The brackets let the reserved word Date serve as a field name; the element is still
        ''' named Date, and only the day is written, and only when DateSpecified is True.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(DataType:="date")>  _
        Public [Date] As Date
        
        <System.Xml.Serialization.XmlIgnoreAttribute()>  _
        Public DateSpecified As Boolean
        
        Public PhoneNumber As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://fedex.com/ws/ship/v9")>  _
    Public Class EtdDetail
        
        ''' <summary>
        ''' Both arrays serialize as repeated elements named as given, with no wrapper; Nothing
        ''' sends neither.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute("RequestedDocumentCopies")>  _
        Public RequestedDocumentCopies() As RequestedShippingDocumentType
        
        <System.Xml.Serialization.XmlElementAttribute("DocumentReferences")>  _
        Public DocumentReferences() As UploadDocumentReferenceDetail
    End Class
End Namespace
