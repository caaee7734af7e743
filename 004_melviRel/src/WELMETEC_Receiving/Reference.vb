' Defines the plain data types exchanged with the receiving web service, which XmlSerializer maps
' to XML elements in one shared namespace through their public fields. The prompt types carry
' labels, current values and per-field flags for up to four numbered custom fields. The
' information types carry what the user enters, and LotReceiveResult carries per-field error text
' plus the identifiers produced. The numbered fields form parallel sets, so number N in a prompt,
' value, format or flag field refers to the same custom field within a type.
Imports System.ComponentModel
Imports System.Xml.Serialization

Namespace WELMETEC_Receiving
    
    ''' <summary>
    ''' The debugger steps over this type, the designer opens it in code view, and the XML type
    ''' attribute sets the namespace its elements are read and written in. Each type below carries
    ''' the same three attributes and namespace, which must match the service's schema or the
    ''' elements will not map onto these fields.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class AssetReceivePrompt
        
        Public Info As String
        
        Public ErrorPrompt1 As String
        
        Public ErrorPrompt2 As String
        
        Public ErrorPrompt3 As String
        
        Public ErrorPrompt4 As String
        
        Public Custom1Prompt As String
        
        Public Custom2Prompt As String
        
        Public Custom3Prompt As String
        
        Public Custom4Prompt As String
        
        Public Custom1Value As String
        
        Public Custom2Value As String
        
        Public Custom3Value As String
        
        Public Custom4Value As String
        
        ''' <summary>
        ''' Format text for each custom field is held only as a string; nothing in this type applies
        ''' it to the matching value or checks the value against it.
        ''' </summary>
        Public Custom1Format As String
        
        Public Custom2Format As String
        
        Public Custom3Format As String
        
        Public Custom4Format As String
        
        ''' <summary>
        ''' Boolean flags keep their default of False when a reply leaves the element out, so a
        ''' custom field reads as editable, optional and disabled unless the service sets the flag.
        ''' </summary>
        Public Custom1Readonly As Boolean
        
        Public Custom2Readonly As Boolean
        
        Public Custom3Readonly As Boolean
        
        Public Custom4Readonly As Boolean
        
        Public Custom1Required As Boolean
        
        Public Custom2Required As Boolean
        
        Public Custom3Required As Boolean
        
        Public Custom4Required As Boolean
        
        Public Custom1Enabled As Boolean
        
        Public Custom2Enabled As Boolean
        
        Public Custom3Enabled As Boolean
        
        Public Custom4Enabled As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class LotReceiveResult
        
        Public QTYError As String
        
        Public ExpiresError As String
        
        Public Custom1Error As String
        
        Public Custom2Error As String
        
        Public Custom3Error As String
        
        Public Custom4Error As String
        
        Public OtherError As String
        
        Public Info As String
        
        ''' <summary>
        ''' Integer identifiers stay 0 when the reply omits them, so a 0 here cannot be told apart
        ''' from a missing value.
        ''' </summary>
        Public DocumentLineItemID As Integer
        
        Public LotID As Integer
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class LotReceiveInformation
        
        ''' <summary>
        ''' Quantity is a Double, so fractional amounts such as 2.5 survive the round trip, while
        ''' dtExpires below is plain text and gets no date parsing on this side.
        ''' </summary>
        Public QTY As Double
        
        Public dtExpires As String
        
        Public Custom1 As String
        
        Public Custom2 As String
        
        Public Custom3 As String
        
        Public Custom4 As String
        
        Public UserName As String
        
        Public Notes As String
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class LotReceivePrompt
        
        ''' <summary>
        ''' Separate error strings for bin, part and lot let a caller report which identifier was
        ''' rejected; they are free text and nothing here interprets them.
        ''' </summary>
        Public BinError As String
        
        Public PartError As String
        
        Public LotError As String
        
        Public Info As String
        
        Public ErrorPrompt1 As String
        
        Public ErrorPrompt2 As String
        
        Public ErrorPrompt3 As String
        
        Public ExpiresPrompt As String
        
        Public Custom1Prompt As String
        
        Public Custom2Prompt As String
        
        Public Custom3Prompt As String
        
        Public Custom4Prompt As String
        
        ''' <summary>
        ''' QTYValue is a string even though LotReceiveInformation sends QTY as a Double, so
        ''' converting between the two is left to the caller.
        ''' </summary>
        Public QTYValue As String
        
        Public ExpiresValue As String
        
        Public Custom1Value As String
        
        Public Custom2Value As String
        
        Public Custom3Value As String
        
        Public Custom4Value As String
        
        Public QTYReadonly As Boolean
        
        Public ExpiresReadonly As Boolean
        
        Public Custom1Readonly As Boolean
        
        Public Custom2Readonly As Boolean
        
        Public Custom3Readonly As Boolean
        
        Public Custom4Readonly As Boolean
    End Class
    
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/receiving")>  _
    Public Class AssetReceiveInformation
        
        ''' <summary>
        ''' An asset sends only the four custom values, one for each numbered custom field of
        ''' AssetReceivePrompt.
        ''' </summary>
        Public Custom1 As String
        
        Public Custom2 As String
        
        Public Custom3 As String
        
        Public Custom4 As String
    End Class
End Namespace
