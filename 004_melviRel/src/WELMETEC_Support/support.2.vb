' Client-side proxy calls that send kit-break, wave-pick, zone and cart requests to a remote SOAP
' service and cast the first element of each reply to the declared return type. Each synchronous
' method carries a SoapDocumentMethodAttribute and calls Invoke. The matching BeginX and EndX pair
' calls BeginInvoke and EndInvoke with the same operation name string and the same argument array.
' Arguments are boxed into an Object array in parameter order and sent, and element 0 of the
' returned array is cast back. The methods shown hold no fields, and each call builds its own
' argument array, so calls do not depend on one another's order.
Option Strict Off
Option Explicit On

Imports System.ComponentModel
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    Partial Public Class support
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' Starts a kit-break of a child asset at a client location and returns at once with an
        ''' IAsyncResult. Seven values are sent, with ClientLocationID placed after
        ''' strWarehouseLocation and before userName. Hand the returned IAsyncResult to
        ''' EndKitBreak_Child_Asset_AtLocation to collect the Double result. The callback runs when
        ''' the call completes, and asyncState is carried through unchanged for the caller to read
        ''' back from the IAsyncResult.
        ''' </summary>
        Public Function BeginKitBreak_Child_Asset_AtLocation(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal ClientLocationID As Double, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            ' The array position is the only thing that ties a value to a service parameter.
            ' Swapping dblLocationID and dblPartID, both Double, still compiles but sends each
            ' value under the other's element.
            Return Me.BeginInvoke("KitBreak_Child_Asset_AtLocation", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, ClientLocationID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Completes a call started by BeginKitBreak_Child_Asset_AtLocation. It must receive the
        ''' very IAsyncResult that the Begin method returned, once per started call.
        ''' </summary>
        Public Function EndKitBreak_Child_Asset_AtLocation(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            ' CType of Nothing to Double gives 0, so an empty first element reads as 0 rather than
            ' raising an error. A String element such as "12" would be converted to 12.0 under
            ' Visual Basic's conversion rules.
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Synchronous kit-break of a child asset that blocks the calling thread until the reply
        ''' arrives. Document style with Literal use sends plain schema-described XML with no SOAP
        ''' encoding. Bare parameter style writes each argument as its own element directly in the
        ''' body, with no wrapper element named after the operation. This variant takes no
        ''' ClientLocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Asset", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function KitBreak_Child_Asset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal userName As String) As Double
            ' Six values are sent, and their count and order must match the parameter list above
            ' exactly.
            Dim results() As Object = Me.Invoke("KitBreak_Child_Asset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, userName})
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Non-blocking form of KitBreak_Child_Asset. It sends the same six values in the same
        ''' order, so a change to one method's argument list must be made in both.
        ''' </summary>
        Public Function BeginKitBreak_Child_Asset(ByVal dblLocationID As Double, ByVal dblPartID As Double, ByVal strSerialNumber As String, ByVal strBarcode As String, ByVal strWarehouseLocation As String, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Child_Asset", New Object() {dblLocationID, dblPartID, strSerialNumber, strBarcode, strWarehouseLocation, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Pairs only with BeginKitBreak_Child_Asset. The cast below gives 0 when the first reply
        ''' element is Nothing, the same as in the synchronous method.
        ''' </summary>
        Public Function EndKitBreak_Child_Asset(ByVal asyncResult As System.IAsyncResult) As Double
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Double)
        End Function
        
        ''' <summary>
        ''' Kit-break for a lot-tracked child part, identified by part ID, lot location and lot
        ''' number plus a quantity, instead of a serial number or barcode. Unlike the asset calls,
        ''' it returns a String rather than a Double.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Lot", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function KitBreak_Child_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
            ' dblQTY is a Double, so fractional quantities such as 2.5 pass through unchanged. The
            ' proxy applies no range or sign check before sending.
            Dim results() As Object = Me.Invoke("KitBreak_Child_Lot", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, Username})
            ' CType of Nothing to String stays Nothing, so a caller should check for a null reply
            ' before using string members on it.
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of KitBreak_Child_Lot with the same five values. The String result is
        ''' read later through EndKitBreak_Child_Lot.
        ''' </summary>
        Public Function BeginKitBreak_Child_Lot(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Child_Lot", New Object() {dblPartID, lotLocation, lotNumber, dblQTY, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Use only with an IAsyncResult from BeginKitBreak_Child_Lot. An empty first element comes
        ''' back as Nothing, as in the synchronous call.
        ''' </summary>
        Public Function EndKitBreak_Child_Lot(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Lot kit-break that also takes ClientLocationID. Here ClientLocationID is third, between
        ''' lotLocation and lotNumber, whereas the asset variant puts it after the warehouse
        ''' location. The array order below follows this method's own parameter list.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/KitBreak_Child_Lot_AtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function KitBreak_Child_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String) As String
            ' Two Strings surround ClientLocationID in this array. Reordering to match the asset
            ' variant would send lotLocation and lotNumber under the wrong elements without any
            ' compile error.
            Dim results() As Object = Me.Invoke("KitBreak_Child_Lot_AtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, Username})
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of KitBreak_Child_Lot_AtLocation. It keeps the same six-value order,
        ''' with ClientLocationID third.
        ''' </summary>
        Public Function BeginKitBreak_Child_Lot_AtLocation(ByVal dblPartID As Double, ByVal lotLocation As String, ByVal ClientLocationID As Double, ByVal lotNumber As String, ByVal dblQTY As Double, ByVal Username As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("KitBreak_Child_Lot_AtLocation", New Object() {dblPartID, lotLocation, ClientLocationID, lotNumber, dblQTY, Username}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Returns the String sent by the service for the call started with
        ''' BeginKitBreak_Child_Lot_AtLocation.
        ''' </summary>
        Public Function EndKitBreak_Child_Lot_AtLocation(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' The three wave queries, FindWaves, FindCompletedWaves and FindAll, each come in four
        ''' variants: no argument, userName only, LocationID only, and LocationID then userName.
        ''' Each variant returns a DataSet cast from the first reply element. This plain variant
        ''' sends no filter at all.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindWaves", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindWaves() As System.Data.DataSet
            ' New Object(-1) {} declares an array whose upper bound is -1, which is zero elements.
            ' That is how an operation with no inputs is invoked.
            Dim results() As Object = Me.Invoke("WavePick_FindWaves", New Object(-1) {})
            ' A DataSet cast of Nothing stays Nothing, so callers should check the result before
            ' reading its Tables.
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' The empty array is needed here as well. BeginInvoke takes the argument array even when
        ''' the operation has no parameters.
        ''' </summary>
        Public Function BeginWavePick_FindWaves(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindWaves", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_FindWaves.
        ''' </summary>
        Public Function EndWavePick_FindWaves(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Same query as WavePick_FindWaves, but userName is sent as the single argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindWaves2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindWaves2(ByVal userName As String) As System.Data.DataSet
            ' userName goes in as given. The proxy does not check for Nothing or an empty name
            ' before sending it.
            Dim results() As Object = Me.Invoke("WavePick_FindWaves2", New Object() {userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindWaves2, carrying the one userName argument.
        ''' </summary>
        Public Function BeginWavePick_FindWaves2(ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindWaves2", New Object() {userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_FindWaves2.
        ''' </summary>
        Public Function EndWavePick_FindWaves2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Filters waves by location. LocationID is an Integer here, while the kit-break calls take
        ''' Double location IDs, so a Double from those calls has to be converted before it can be
        ''' passed in.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindWavesAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindWavesAtLocation(ByVal LocationID As Integer) As System.Data.DataSet
            ' The Integer is boxed as Int32 in the array, so the serializer writes it as an
            ' integer element, not as a floating-point value.
            Dim results() As Object = Me.Invoke("WavePick_FindWavesAtLocation", New Object() {LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindWavesAtLocation with the single LocationID argument.
        ''' </summary>
        Public Function BeginWavePick_FindWavesAtLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindWavesAtLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindWavesAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Location filter combined with userName. LocationID comes first and userName second, the
        ''' order used by every AtLocation2 variant in this class.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindWavesAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindWavesAtLocation2(ByVal LocationID As Integer, ByVal userName As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindWavesAtLocation2", New Object() {LocationID, userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindWavesAtLocation2 with the same two-value order.
        ''' </summary>
        Public Function BeginWavePick_FindWavesAtLocation2(ByVal LocationID As Integer, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindWavesAtLocation2", New Object() {LocationID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_FindWavesAtLocation2.
        ''' </summary>
        Public Function EndWavePick_FindWavesAtLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Completed-waves family, plain variant. It sends no arguments, so it uses the same
        ''' zero-element array as WavePick_FindWaves.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindCompletedWaves", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindCompletedWaves() As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindCompletedWaves", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindCompletedWaves.
        ''' </summary>
        Public Function BeginWavePick_FindCompletedWaves(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindCompletedWaves", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_FindCompletedWaves. The
        ''' result is Nothing if the reply's first element is empty.
        ''' </summary>
        Public Function EndWavePick_FindCompletedWaves(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Completed-waves query with userName as the only argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindCompletedWaves2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindCompletedWaves2(ByVal userName As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindCompletedWaves2", New Object() {userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindCompletedWaves2.
        ''' </summary>
        Public Function BeginWavePick_FindCompletedWaves2(ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindCompletedWaves2", New Object() {userName}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindCompletedWaves2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Completed-waves query filtered by an Integer LocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindCompletedWavesAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindCompletedWavesAtLocation(ByVal LocationID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindCompletedWavesAtLocation", New Object() {LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindCompletedWavesAtLocation.
        ''' </summary>
        Public Function BeginWavePick_FindCompletedWavesAtLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindCompletedWavesAtLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindCompletedWavesAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Completed-waves query with LocationID first, then userName.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindCompletedWavesAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindCompletedWavesAtLocation2(ByVal LocationID As Integer, ByVal userName As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindCompletedWavesAtLocation2", New Object() {LocationID, userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindCompletedWavesAtLocation2 with the same two-value
        ''' order.
        ''' </summary>
        Public Function BeginWavePick_FindCompletedWavesAtLocation2(ByVal LocationID As Integer, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindCompletedWavesAtLocation2", New Object() {LocationID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with
        ''' BeginWavePick_FindCompletedWavesAtLocation2.
        ''' </summary>
        Public Function EndWavePick_FindCompletedWavesAtLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' FindAll family, plain variant, with no arguments and a DataSet result. Only the
        ''' operation name separates it from the FindWaves and FindCompletedWaves plain calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindAll", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindAll() As System.Data.DataSet
            ' The operation name string is what selects the service operation. A typo here still
            ' compiles and only fails when the call is made.
            Dim results() As Object = Me.Invoke("WavePick_FindAll", New Object(-1) {})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindAll. Its name string must match the synchronous call's
        ''' string exactly.
        ''' </summary>
        Public Function BeginWavePick_FindAll(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindAll", New Object(-1) {}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindAll(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' FindAll query with userName as the only argument.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindAll2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindAll2(ByVal userName As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindAll2", New Object() {userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindAll2.
        ''' </summary>
        Public Function BeginWavePick_FindAll2(ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindAll2", New Object() {userName}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindAll2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' FindAll query filtered by an Integer LocationID.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindAllAtLocation", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindAllAtLocation(ByVal LocationID As Integer) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindAllAtLocation", New Object() {LocationID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindAllAtLocation.
        ''' </summary>
        Public Function BeginWavePick_FindAllAtLocation(ByVal LocationID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindAllAtLocation", New Object() {LocationID}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindAllAtLocation(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' FindAll query with LocationID first, then userName, the last of the four FindAll
        ''' variants.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindAllAtLocation2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindAllAtLocation2(ByVal LocationID As Integer, ByVal userName As String) As System.Data.DataSet
            Dim results() As Object = Me.Invoke("WavePick_FindAllAtLocation2", New Object() {LocationID, userName})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindAllAtLocation2 with the same two-value order.
        ''' </summary>
        Public Function BeginWavePick_FindAllAtLocation2(ByVal LocationID As Integer, ByVal userName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindAllAtLocation2", New Object() {LocationID, userName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_FindAllAtLocation2.
        ''' </summary>
        Public Function EndWavePick_FindAllAtLocation2(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Looks up one wave by its name string. Unlike the Find queries, it returns a DataResult
        ''' instead of a DataSet.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_GetByName", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_GetByName(ByVal WavePickName As String) As DataResult
            Dim results() As Object = Me.Invoke("WavePick_GetByName", New Object() {WavePickName})
            ' If the first reply element is Nothing, the result is Nothing. If it is an object of
            ' another type, CType raises InvalidCastException instead of returning a value.
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_GetByName with the single WavePickName argument.
        ''' </summary>
        Public Function BeginWavePick_GetByName(ByVal WavePickName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_GetByName", New Object() {WavePickName}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataResult for a call started with BeginWavePick_GetByName.
        ''' </summary>
        Public Function EndWavePick_GetByName(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Returns the zones available for the task identified by TaskGUID. A System.Guid is a
        ''' value type, so it can never be Nothing and is always sent as a value.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_FindAvailableZones", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_FindAvailableZones(ByVal TaskGUID As System.Guid) As System.Data.DataSet
            ' The Guid is boxed into the Object array like the numeric arguments in the other
            ' calls.
            Dim results() As Object = Me.Invoke("WavePick_FindAvailableZones", New Object() {TaskGUID})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_FindAvailableZones.
        ''' </summary>
        Public Function BeginWavePick_FindAvailableZones(ByVal TaskGUID As System.Guid, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_FindAvailableZones", New Object() {TaskGUID}, callback, asyncState)
        End Function
        
        Public Function EndWavePick_FindAvailableZones(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Takes the same kind of TaskGUID as WavePick_FindAvailableZones, plus BinZoneIDs as a
        ''' single String. The caller must pack any list of zone IDs into that one string, because
        ''' this proxy does no splitting, joining or validation.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_CheckZones", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_CheckZones(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String) As System.Data.DataSet
            ' The TaskGUID comes first and BinZoneIDs second, matching the parameter list.
            Dim results() As Object = Me.Invoke("WavePick_CheckZones", New Object() {TaskGUID, BinZoneIDs})
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_CheckZones with the same two-value order.
        ''' </summary>
        Public Function BeginWavePick_CheckZones(ByVal TaskGUID As System.Guid, ByVal BinZoneIDs As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_CheckZones", New Object() {TaskGUID, BinZoneIDs}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataSet for a call started with BeginWavePick_CheckZones.
        ''' </summary>
        Public Function EndWavePick_CheckZones(ByVal asyncResult As System.IAsyncResult) As System.Data.DataSet
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),System.Data.DataSet)
        End Function
        
        ''' <summary>
        ''' Cart query with no arguments and a DataResult result, invoked with the same zero-element
        ''' array as the other parameterless calls.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Carts", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_Carts() As DataResult
            Dim results() As Object = Me.Invoke("WavePick_Carts", New Object(-1) {})
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Asynchronous form of WavePick_Carts.
        ''' </summary>
        Public Function BeginWavePick_Carts(ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("WavePick_Carts", New Object(-1) {}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Collects the DataResult for a call started with BeginWavePick_Carts. An empty first
        ''' element gives Nothing.
        ''' </summary>
        Public Function EndWavePick_Carts(ByVal asyncResult As System.IAsyncResult) As DataResult
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),DataResult)
        End Function
        
        ''' <summary>
        ''' Cart query filtered by an Integer LocationID. Only a synchronous form is defined for
        ''' this operation, so a caller that must not block has to run it on its own thread.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/support/WavePick_Carts2", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/support", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Bare)>  _
        Public Function WavePick_Carts2(ByVal LocationID As Integer) As DataResult
            ' The single LocationID is boxed as an Integer, the same way as in the wave-pick
            ' location queries.
            Dim results() As Object = Me.Invoke("WavePick_Carts2", New Object() {LocationID})
            ' As with WavePick_Carts, a null first element becomes Nothing, and an element of
            ' another type makes the cast throw.
            Return CType(results(0),DataResult)
        End Function
        
    End Class
    
End Namespace
