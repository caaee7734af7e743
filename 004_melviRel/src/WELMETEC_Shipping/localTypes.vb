Imports System.Xml.Serialization

Namespace WELMETEC_Shipping

    ''' <summary>
    ''' Reply and argument types of the shipping service, in its namespace. Public fields travel as
    ''' elements of the same name, so names and order must match what the service sends.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class IndicatorInfo

        Public verifiedBy As String
        Public verifiedByName As String
        ''' <summary>
        ''' IsNullable lets a verifiedOn of Nothing travel as an element marked xsi:nil instead of
        ''' being left out, and such an element reads back as Nothing rather than as a date.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public verifiedOn As Date?
        Public deliveredBy As String
        Public deliveredByName As String
        ''' <summary>
        ''' Same rule as verifiedOn: a nil deliveredOn element gives Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public deliveredOn As Date?
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class LotPickResult

        ''' <summary>
        ''' Problems are carried as text in QTYError and OtherError; an element missing from the
        ''' reply leaves its string Nothing.
        ''' </summary>
        Public QTYError As String
        Public OtherError As String
        Public Info As String
        ''' <summary>
        ''' A plain Integer, so when the element is missing XmlSerializer leaves it 0.
        ''' </summary>
        Public DocumentLineItemID As Integer
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class LotPickInformation

        ''' <summary>
        ''' Sent as a Double, so a fractional quantity such as 2.5 passes as it is.
        ''' </summary>
        Public QTY As Double
        Public UserName As String
        Public Notes As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class LotPickPrompt
        ''' <summary>
        ''' Every field but bForceBetterLot is a string, the quantities QTYAvailable and QTYValue
        ''' included, so a caller must parse those itself; any element missing from the reply leaves
        ''' its field Nothing, and bForceBetterLot False.
        ''' </summary>
        Public BinError As String
        Public PartError As String
        Public LotError As String
        Public Info As String
        Public BetterLotsMessage As String
        Public bForceBetterLot As Boolean
        Public ErrorPrompt1 As String
        Public ErrorPrompt2 As String
        Public ErrorPrompt3 As String
        Public QTYAvailable As String
        Public QTYValue As String
    End Class

    ''' <summary>
    ''' Replies of ShipSerialNumber*2 and ShipPart*2; no caller reads their members.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class PickAssetResult
    End Class

    ''' <summary>
    ''' No members, like PickAssetResult: XmlSerializer skips every element the reply carries inside
    ''' it, so none of the reply's content is kept.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/shipping")> _
    Public Class PickItemResult
    End Class
End Namespace
