' Provides a client for the replenishment web service and the request types it sends. Each
' operation comes as a synchronous method plus a Begin/End pair. Every method packs its arguments
' into an object array in parameter order and passes it, with the operation name, to the inherited
' Invoke or BeginInvoke; the synchronous and End methods cast the first element of the returned
' array to the declared result type. Starting a replenishment sends a three-level tree of
' StartReplenishmentObject, its parts and their criteria, while picking and putting away take the
' same ten flat arguments.
Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Replenishments
    
    ''' <summary>
    ''' Binds this client to the ReplenishmentsSoap binding in the service namespace; Url, Invoke,
    ''' BeginInvoke and EndInvoke are all inherited, and this class adds only the typed wrappers
    ''' around them.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Web.Services.WebServiceBindingAttribute(Name:="ReplenishmentsSoap", [Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>  _
    Public Class Replenishments
        Inherits WS.SoapCookieHttpClientProtocol
        
        Public Sub New()
            MyBase.New
            ' Every new instance targets the same fixed endpoint, so pointing at another server
            ' means assigning Url after construction and before the first call.
            Me.Url = "http://server.example/WELMETEC_eTrack_ws/Replenishments.asmx"
        End Sub
        
        ''' <summary>
        ''' The attribute sets the SOAP action and the request and response namespaces and selects
        ''' literal, wrapped document style, so the operation name becomes the wrapper element and
        ''' each parameter a child of it; every operation below repeats this with its own action.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/GetPartsNeedingReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsNeedingReplenishment() As System.Data.DataSet
            ' New Object(-1) {} declares an upper bound of -1, which makes an array of zero
            ' elements, because this operation takes no arguments; the single return value is read
            ' from index 0.
            Dim results() As Object = Me.Invoke("GetPartsNeedingReplenishment", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Starts the same call without blocking and returns the IAsyncResult that must later be
        ''' handed to EndGetPartsNeedingReplenishment; callback and asyncState go straight to
        ''' BeginInvoke.
        ''' </summary>
        Public Function BeginGetPartsNeedingReplenishment(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartsNeedingReplenishment", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call begun by the matching Begin method and reads the DataSet from index 0
        ''' exactly as the synchronous version does; every End method below follows this shape.
        ''' </summary>
        Public Function EndGetPartsNeedingReplenishment(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/GetPartsNeedingReplenishment2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetPartsNeedingReplenishment2(ByVal Username As String) As System.Data.DataSet
            ' Differs from GetPartsNeedingReplenishment only in sending Username as a one-element
            ' argument array under its own SOAP action.
            Dim results() As Object = Me.Invoke("GetPartsNeedingReplenishment2", New Object() {Username})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetPartsNeedingReplenishment2(ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetPartsNeedingReplenishment2", New Object() {Username}, callback, asyncState)
        End Function
        
        Public Function EndGetPartsNeedingReplenishment2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/LookupCart", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LookupCart(ByVal BinName As String) As System.Data.DataTable
            Dim results() As Object = Me.Invoke("LookupCart", New Object() {BinName})
            ' This lookup returns a DataTable rather than a DataSet, so the cast on index 0 here
            ' and in EndLookupCart must match the type the service declares for this operation.
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        Public Function BeginLookupCart(ByVal BinName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LookupCart", New Object() {BinName}, callback, asyncState)
        End Function
        
        Public Function EndLookupCart(ByVal asyncResult As System.IAsyncResult) As System.Data.DataTable
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataTable)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/StartReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function StartReplenishment(ByVal StartReplenishmentInfo As StartReplenishmentObject) As Integer
            ' The whole StartReplenishmentObject tree, the user, the parts and each part's
            ' criteria, travels as one argument.
            Dim results() As Object = Me.Invoke("StartReplenishment", New Object() {StartReplenishmentInfo})
            ' CType to Integer turns a Nothing result into 0, so a reply with no value looks the
            ' same as a returned 0.
            Return CType(results(0),Integer)
        End Function
        
        Public Function BeginStartReplenishment(ByVal StartReplenishmentInfo As StartReplenishmentObject, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("StartReplenishment", New Object() {StartReplenishmentInfo}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' EndStartReplenishment applies the same Integer cast, so the asynchronous path also
        ''' yields 0 for a missing value.
        ''' </summary>
        Public Function EndStartReplenishment(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/LeaveReplenishmentAsComplete", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function LeaveReplenishmentAsComplete(ByVal WarehouseTransferID As Integer) As Boolean
            Dim results() As Object = Me.Invoke("LeaveReplenishmentAsComplete", New Object() {WarehouseTransferID})
            ' As with the Integer cast above, a Nothing result converts to False rather than
            ' raising an error.
            Return CType(results(0),Boolean)
        End Function
        
        Public Function BeginLeaveReplenishmentAsComplete(ByVal WarehouseTransferID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("LeaveReplenishmentAsComplete", New Object() {WarehouseTransferID}, callback, asyncState)
        End Function
        
        Public Function EndLeaveReplenishmentAsComplete(ByVal asyncResult As System.IAsyncResult) As Boolean
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Boolean)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/GetReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReplenishment(ByVal WarehouseTransferID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("GetReplenishment", New Object() {WarehouseTransferID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetReplenishment(ByVal WarehouseTransferID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReplenishment", New Object() {WarehouseTransferID}, callback, asyncState)
        End Function
        
        Public Function EndGetReplenishment(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/GetReplenishment2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function GetReplenishment2(ByVal WarehouseTransferID As Integer, ByVal User As String) As System.Data.DataSet
            ' GetReplenishment2 places User after WarehouseTransferID; the array must keep the
            ' parameter order, because values are matched to parameters by position.
            Dim results() As Object = Me.Invoke("GetReplenishment2", New Object() {WarehouseTransferID, User})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginGetReplenishment2(ByVal WarehouseTransferID As Integer, ByVal User As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("GetReplenishment2", New Object() {WarehouseTransferID, User}, callback, asyncState)
        End Function
        
        Public Function EndGetReplenishment2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' QTY, TransferLineID and TransferID are nullable and marked IsNullable, so passing
        ''' Nothing sends a nil element that stays distinct from 0; the string parameters carry no
        ''' such attribute.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/PickReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PickReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal QTY As System.Nullable(Of Double), ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal TransferLineID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal TransferID As System.Nullable(Of Integer), ByVal TransferNumber As String) As System.Data.DataSet
            ' The ten values follow the parameter order exactly; swapping two strings such as
            ' BinName and CartName would still compile but send each value under the other's
            ' element.
            Dim results() As Object = Me.Invoke("PickReplenishment", New Object() {User, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, TransferLineID, TransferID, TransferNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginPickReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, ByVal QTY As System.Nullable(Of Double), ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, ByVal TransferLineID As System.Nullable(Of Integer), ByVal TransferID As System.Nullable(Of Integer), ByVal TransferNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' Builds the same ten-element array as PickReplenishment, in the same order, with
            ' callback and asyncState passed after it.
            Return Me.BeginInvoke("PickReplenishment", New Object() {User, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, TransferLineID, TransferID, TransferNumber}, callback, asyncState)
        End Function
        
        Public Function EndPickReplenishment(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' PutAwayReplenishment takes the same parameters as PickReplenishment in the same order
        ''' and differs only in operation name and SOAP action, so a change to one parameter list
        ''' needs the same change in the other and in both Begin methods.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/Replenishments/PutAwayReplenishment", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function PutAwayReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal QTY As System.Nullable(Of Double), ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal TransferLineID As System.Nullable(Of Integer), <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)> ByVal TransferID As System.Nullable(Of Integer), ByVal TransferNumber As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("PutAwayReplenishment", New Object() {User, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, TransferLineID, TransferID, TransferNumber})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        Public Function BeginPutAwayReplenishment(ByVal User As String, ByVal BinName As String, ByVal PartName As String, ByVal QTY As System.Nullable(Of Double), ByVal LotNumber As String, ByVal SerialNumber As String, ByVal CartName As String, ByVal TransferLineID As System.Nullable(Of Integer), ByVal TransferID As System.Nullable(Of Integer), ByVal TransferNumber As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("PutAwayReplenishment", New Object() {User, BinName, PartName, QTY, LotNumber, SerialNumber, CartName, TransferLineID, TransferID, TransferNumber}, callback, asyncState)
        End Function
        
        Public Function EndPutAwayReplenishment(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
    End Class
    
    ''' <summary>
    ''' Request root for StartReplenishment: one user plus an array of parts, each holding its own
    ''' array of criteria, all serialized in the service namespace.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>  _
    Public Class StartReplenishmentObject
        
        Public User As String
        
        ''' <summary>
        ''' If Parts is left as Nothing, XmlSerializer leaves the Parts element out, while an empty
        ''' array writes an empty Parts element.
        ''' </summary>
        Public Parts() As StartReplenishmentPartObject
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>  _
    Public Class StartReplenishmentPartObject
        
        Public PartID As Integer
        
        ''' <summary>
        ''' Criteria nests one level deeper, so a request with two parts of three criteria each
        ''' carries six criteria objects in total.
        ''' </summary>
        Public Criteria() As StartReplenishmentPartCriteriaObject
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/Replenishments")>  _
    Public Class StartReplenishmentPartCriteriaObject
        
        ''' <summary>
        ''' Both target identifiers are nullable and marked IsNullable, so a criterion may set a
        ''' tag, a warehouse location, both or neither, and an unset one is sent as nil instead of
        ''' 0.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ToTagID As System.Nullable(Of Integer)
        
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=true)>  _
        Public ToWarehouseLocationID As System.Nullable(Of Integer)
    End Class
End Namespace
