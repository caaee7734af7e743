' Parses a semicolon-separated Key=Value string into device settings, and may force
' INVENTORY_REQUIRE_LOCATION on when the user has a location. Settings are read back through the
' default property or through GetAsBoolean. The default property returns an empty string for
' absent keys. Count is set once, by the constructor.
Imports System.Collections

Public Class DeviceSettings
    Private _items As Hashtable
    Public Count As Integer
#Region "Constructor"
    Public Sub New(ByVal str As String, ByVal UserLocationID As Integer?)
        'Key = Value;Key=Value
        str = str.TrimEnd.TrimEnd(CType(";", Char))
        ' Trailing semicolons were trimmed above, so "A=1;B=2;" splits into just two entries with
        ' no empty one at the end.
        Dim arItems() As String = str.Split(CType(";", Char))
        _items = New Hashtable(arItems.Length)
        For Each item As String In arItems
            Dim arItem() As String = item.Split(CType("=", Char))
            ' Entries like "A=1=2" or "A" are reported and skipped, and a repeated key keeps its
            ' first value.
            If arItem.Length = 2 Then
                If Not _items.Contains(arItem(0)) Then
                    _items.Add(arItem(0), arItem(1))
                End If
            Else
                modCommonVariables.MsgBox("Invalid Setting: " & item)
            End If
        Next

        ' Missing settings read as "", so each of these checks is simply false for them.
        If Me("INVENTORY_REQUIRE_LOCATION_WHEN_USER_LOCKED").ToLower = "true" AndAlso
            UserLocationID.HasValue AndAlso
            Me("INVENTORY_REQUIRE_LOCATION").ToLower <> "true" Then

            If _items.ContainsKey("INVENTORY_REQUIRE_LOCATION") Then
                _items.Item("INVENTORY_REQUIRE_LOCATION") = "True"
            Else
                _items.Add("INVENTORY_REQUIRE_LOCATION", "True")
            End If
        End If

        Count = _items.Count
    End Sub

#End Region

#Region "Get"
    Default Public ReadOnly Property Item(ByVal key As String) As String
        Get
            If (_items.Item(key) Is Nothing) Then
                Return ""
            End If
            Return CType(_items.Item(key), String)
        End Get
    End Property


    Public ReadOnly Property [GetAsBoolean](ByVal key As String, Optional ByVal defaultVal As Boolean = False) As Boolean
        Get
            Dim tmp As String = Me(key)
            ' Matching ignores case, and any other text, including a missing key, gives
            ' defaultVal.
            Select Case (tmp.ToLower)
                Case "true"
                    Return True
                Case "false"
                    Return False
            End Select
            Return defaultVal
        End Get
    End Property

    Public Function Keys() As ICollection
        Return _items.Keys
    End Function
#End Region

End Class
