' Switches between panels on a single form and tracks which one is showing. PanelDict maps each
' Panels value to a Panel control and is built the first time it is read; only None, mapped to
' Nothing, and Landing are added. LoadPanel hides every registered panel, then places the chosen
' one at the shared PanelPoint and PanelSize. CurrentPanel finds the panel that is showing by
' checking which one is visible. The cursor helpers use the LastSetToWait flag so the cursor only
' changes when its state actually flips, and both Escape and the top menu's Done event close the
' form.
Imports System.Collections.Generic

Public Class frmUiTest
    Implements frmBaseInterface

    Public oSupport As WELMETEC_Support.support
    Public oCycle As WELMETEC_Cycle.cycle
    Public PanelPoint As Point
    Public PanelSize As Size

    Private SearchDictionary As Dictionary(Of String, String)
    Private CountDictionary As Dictionary(Of String, CylceCountBinItem)
    Private PartDictionary As Dictionary(Of String, PartCycleCount)
    Private BinDictionary As Dictionary(Of String, Integer) 'Bin ID for checking wether bin has count already asked for
    Private TaskGUID As Guid
    Private TaskName As String
    Private InTask As Boolean
    Private _PanelDict As Dictionary(Of Panels, Panel)
    Private LastSetToWait As Boolean

    Friend Class CylceCountBinItem
        Friend WHName As String
        Friend PartList As List(Of CycleCountBinItemPart)
        Friend IsComplete As Boolean
        Friend IsInProgress As Boolean
        Friend DateCompleted As System.Nullable(Of Date)
        Friend IsBlind As Boolean
        Friend CycleCountID As System.Nullable(Of Integer)
    End Class

    Friend Class CycleCountBinItemPart
        Friend PartID As Integer
        Friend PartName As String
    End Class

    Friend Class PartCycleCount
        Friend PartID As Integer
        Friend PartName As String
        Friend WHNames As List(Of String)
    End Class

    Enum Panels
        None = 0
        Landing = 1
        OpenCount = 2
        Search = 3
    End Enum

    Friend WithEvents menTop As TopMenu
    ''' <summary>
    ''' The dictionary is created on the first read. Because Panels.None maps to Nothing,
    ''' LoadPanel(Panels.None) hides everything and shows nothing.
    ''' </summary>
    Public ReadOnly Property PanelDict() As System.Collections.Generic.Dictionary(Of Panels, Panel)
        Get
            If _PanelDict Is Nothing Then
                _PanelDict = New Dictionary(Of Panels, Panel)
                _PanelDict.Add(Panels.None, Nothing)
                _PanelDict.Add(Panels.Landing, uiTestPanel1)
            End If
            Return _PanelDict
        End Get
    End Property

    Public Sub HideAllPanels()
        ' The Nothing entry registered for Panels.None is skipped here.
        For Each foundPanel As Panel In PanelDict.Values
            If foundPanel IsNot Nothing Then
                foundPanel.Visible = False
            End If
        Next
    End Sub

    ''' <summary>
    ''' Hiding every panel first leaves at most one registered panel visible after the call, which
    ''' lets CurrentPanel read the visible panel back as the current one.
    ''' </summary>
    Public Sub LoadPanel(ByVal panel As Panels)
        HideAllPanels()

        ' Item is used rather than TryGetValue, so the requested value must be one of the keys
        ' added in PanelDict.
        Dim foundPanel As Panel = PanelDict.Item(panel)

        If foundPanel IsNot Nothing Then
            foundPanel.Location = PanelPoint
            foundPanel.Size = PanelSize
            foundPanel.Visible = True
        End If
    End Sub

    Public Function CurrentPanel() As Panels
        ' Returns the key of the first visible panel in enumeration order, or None when nothing is
        ' visible.
        For Each kvp As KeyValuePair(Of Panels, Panel) In PanelDict
            If kvp.Value IsNot Nothing AndAlso kvp.Value.Visible Then
                Return kvp.Key
            End If
        Next
        Return Panels.None
    End Function

    Public Sub PlayBadSound()
        Call SystemUtil.PlaySound(BAD_SOUND)
    End Sub

    Public Sub PlayGoodSound()
        Call SystemUtil.PlaySound(GOOD_SOUND)
    End Sub

    Public Sub SetWaitCursor()
        ' Repeated SetWaitCursor calls do nothing until SetDefaultCursor clears the flag, and
        ' SetDefaultCursor likewise does nothing unless the wait cursor was set through this pair.
        If Not LastSetToWait Then
            Cursor.Current = Cursors.WaitCursor
            LastSetToWait = True
        End If
    End Sub

    Public Sub SetDefaultCursor()
        If LastSetToWait Then
            Cursor.Current = Cursors.Default
            LastSetToWait = False
        End If
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Call Me.Close()
    End Sub

    Private Sub menTop_Done() Handles menTop.Done
        Call Me.Close()
    End Sub

End Class
