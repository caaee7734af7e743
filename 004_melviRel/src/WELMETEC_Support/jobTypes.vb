Namespace WELMETEC_Support

    ''' <summary>
    ''' Reply of most WavePick_* calls and of dynByCustomer: a message, whether it is an error, and
    ''' the data. Public fields travel as elements of the same name in the support namespace.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class DataResult

        Public message As String

        Public bIsError As Boolean

        Public ds As System.Data.DataSet
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class WavePickRetrieveInput

        Public TaskGUID As System.Guid

        Public BinZoneIds As String

        Public PickCartWarehouseLocationID As Integer

        Public bReloadCurrent As Boolean

        Public LocationID As Integer

        Public bSaveWavePickCurrent As Boolean
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class WavePickRowTotal

        Public WarehouseLocationID As Integer

        Public PartID As Integer

        Public ToteBinName As String
    End Class

    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class ItemLotPickResult

        Public Message As String

        Public QTYPicked As Decimal

        Public lotResult As LotResultType
    End Class

    ''' <summary>
    ''' Reply of WavePick_SaveItems and WavePick_SaveAsset: the pick's outcome and the wave as
    ''' retrieved again after it.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support"), _
     System.ComponentModel.DesignerCategoryAttribute("code"), _
     System.Diagnostics.DebuggerStepThroughAttribute()> _
    Public Class WavePickSaveResult

        Public pickResult As ItemLotPickResult

        Public retrieveWaveDataResult As DataResult
    End Class
End Namespace
