' Declares plain XML-serializable data classes for a work-order service, each qualified with the
' same XML namespace; they hold fields only and have no behavior of their own.
Imports System.Xml.Serialization

Namespace WELMETEC_WorkOrder

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")> _
    Public Class IndicatorInfo

        Public verifiedBy As String
        Public verifiedByName As String
        ''' <summary>
        ''' With IsNullable on a nullable Date, an unset verifiedOn is written as an element marked
        ''' xsi:nil instead of being dropped, and a nil element reads back as Nothing.
        ''' </summary>
        <System.Xml.Serialization.XmlElementAttribute(IsNullable:=True)> _
        Public verifiedOn As Date?
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")> _
    Public Class LotPickResult

        Public QTYError As String
        Public OtherError As String
        Public Info As String
        ''' <summary>
        ''' DocumentLineItemID is a value type with no Specified flag, so it is always written, as 0
        ''' when never assigned.
        ''' </summary>
        Public DocumentLineItemID As Integer
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")> _
    Public Class LotPickInformation

        Public QTY As Double
        Public UserName As String
        Public Notes As String
    End Class

    <System.Diagnostics.DebuggerStepThroughAttribute(), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/work_orders")> _
    Public Class LotPickPrompt
        Public BinError As String
        Public PartError As String
        Public LotError As String
        Public Info As String
        Public BetterLotsMessage As String
        Public bForceBetterLot As Boolean


        Public ErrorPrompt1 As String
        Public ErrorPrompt2 As String
        Public ErrorPrompt3 As String
        ''' <summary>
        ''' QTYAvailable and QTYValue are strings, so any numeric parsing or formatting is left to
        ''' the code that fills or reads them.
        ''' </summary>
        Public QTYAvailable As String
        Public QTYValue As String
    End Class
End Namespace
