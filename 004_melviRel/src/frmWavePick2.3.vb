' Read-only accessors for a wave-picking form: a lazily built map from panel enum values to the
' form's panels, and typed reads of columns from the current task row and the current wave-pick
' row. The task accessors return defaults (empty GUID, -1 or empty string) when no task row is
' loaded, so callers can query them before a task is chosen. The pick-cart accessor has no such
' guard and needs drCurrentWavePick to be set first.
Imports CustomObjects.cOnlineEnums
Imports CustomObjects.responseClasses
Imports CustomObjects.objects
Imports CustomObjects.cEnums
Imports OpenNETCF.Windows.Forms


Partial Public Class frmWavePick2
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Public ReadOnly Property PanelDictionary() As Dictionary(Of Panels, Panel)
        Get
            ' Built on first read and reused afterwards; Panels.none maps to Nothing, so a lookup
            ' for none yields no panel instead of a missing-key error.
            If _PanelDictionary Is Nothing Then
                _PanelDictionary = New Dictionary(Of Panels, Panel)
                _PanelDictionary.Add(Panels.none, Nothing)
                _PanelDictionary.Add(Panels.loadWave, pnlLoadWave)
                _PanelDictionary.Add(Panels.selectWave, pnlSelectWave)
                _PanelDictionary.Add(Panels.zones, pnlZones)
                _PanelDictionary.Add(Panels.selectPickCart, pnlSelectPickCart)
                _PanelDictionary.Add(Panels.wavePickGuided, pnlWavePickGuided)
                _PanelDictionary.Add(Panels.wavePick, pnlWavePick)
                _PanelDictionary.Add(Panels.waveInfo, pnlWaveInfo)
                _PanelDictionary.Add(Panels.donePicking, pnlDonePicking)

            End If
            Return _PanelDictionary
        End Get
    End Property
    Public ReadOnly Property drTask_TaskGUID As Guid
        Get
            If drTask Is Nothing Then
                Return Guid.Empty
            Else
                Return drTask("GUID")
            End If
        End Get
    End Property

    Public ReadOnly Property drTask_AcrossUsers_WavePickingSplitMethodID As Integer
        Get
            ' Returns -1 when there is no task row or the column holds DBNull, because
            ' Convert.ToInt32 would throw on DBNull.
            If (drTask Is Nothing) OrElse (drTask("AcrossUsers_WavePickingSplitMethodID") Is DBNull.Value) Then Return -1
            Return Convert.ToInt32(drTask("AcrossUsers_WavePickingSplitMethodID"))
        End Get
    End Property

    Public ReadOnly Property drTask_AcrossUsers_WavePickingSplitMethodName As String
        Get
            If drTask Is Nothing Then Return String.Empty
            ' No DBNull check is needed here because Convert.ToString turns DBNull into an empty
            ' string.
            Return Convert.ToString(drTask("AcrossUsers_WavePickingSplitMethodName"))
        End Get
    End Property

    Public ReadOnly Property drTask_AcrossTotes_WavePickingSplitMethodID As Integer
        Get
            If (drTask Is Nothing) OrElse (drTask("AcrossTotes_WavePickingSplitMethodID") Is DBNull.Value) Then Return -1
            Return Convert.ToInt32(drTask("AcrossTotes_WavePickingSplitMethodID"))
        End Get
    End Property

    Public ReadOnly Property drTask_TaskName As String
        Get
            If drTask Is Nothing Then Return String.Empty
            Return Convert.ToString(drTask("TaskName"))
        End Get
    End Property



    Public ReadOnly Property drCurrentWavePick_PickCartName As String
        Get
            Return Convert.ToString(drCurrentWavePick("PickCart_WHName"))
        End Get
    End Property

End Class
