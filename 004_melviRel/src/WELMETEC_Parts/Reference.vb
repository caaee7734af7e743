' Two plain data classes serialized to XML under the parts service namespace.
' LotReceiveInformation carries the values for receiving a lot: a quantity, an expiry text, four
' custom fields, a user name and notes. LotReceiveResult returns one error text per input field,
' plus a general error, an info text and two integer IDs.
Imports System
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Parts
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LotReceiveInformation
        
        ''' <summary>
        ''' Quantity is a Double, so fractional amounts pass through unchanged.
        ''' </summary>
        Public QTY As Double
        
        ''' <summary>
        ''' Expiry is held as a String, so nothing in this class checks its date format.
        ''' </summary>
        Public dtExpires As String
        
        Public Custom1 As String
        
        Public Custom2 As String
        
        Public Custom3 As String
        
        Public Custom4 As String
        
        Public UserName As String
        
        Public Notes As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class LotReceiveResult
        
        ''' <summary>
        ''' Each error field pairs with one input field of LotReceiveInformation; unset fields stay
        ''' Nothing.
        ''' </summary>
        Public QTYError As String
        
        Public ExpiresError As String
        
        Public Custom1Error As String
        
        Public Custom2Error As String
        
        Public Custom3Error As String
        
        Public Custom4Error As String
        
        Public OtherError As String
        
        Public Info As String
        
        ''' <summary>
        ''' Integer IDs default to 0 when the response omits them.
        ''' </summary>
        Public DocumentLineItemID As Integer
        
        Public LotID As Integer
    End Class
    
End Namespace
