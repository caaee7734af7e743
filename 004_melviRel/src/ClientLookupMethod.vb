''' <summary>
''' Supplies client-name lookups for a PartLookUpBox lookup box through the oWS service taken from
''' WS.AutoComplete at construction: LookupInternal passes prefix and numb to a simple client-name
''' lookup, ValidValue accepts any value with a non-empty string form (Nothing fails conversion and
''' gives False), and ValueInternal turns a chosen name into its ID.
''' </summary>
Public Class ClientLookupMethod
    Inherits PartLookUpBox.LookupMethod

    Dim oWS As WELMETEC_AutoComplete.AutoComplete

    Sub New()
        oWS = WS.AutoComplete
    End Sub

    Protected Overrides Function LookupInternal(ByVal prefix As String, ByVal numb As Integer) As String()
        Return oWS.Lookup(prefix, WELMETEC_AutoComplete.LookupType.ClientName, WELMETEC_AutoComplete.LookupMethod.Simple, numb, 0, 0, Nothing, Nothing, DateTime.MinValue, DateTime.MinValue)
    End Function

    Protected Overrides Function ValidValue(ByVal value As Object) As Boolean
        Try
            If CStr(value).Length > 0 Then
                Return True
            End If
        Catch ex As Exception

        End Try
        Return False
    End Function

    Protected Overrides Function ValueInternal(ByVal selection As String) As Object
        Return oWS.ID(selection, WELMETEC_AutoComplete.LookupType.ClientName, 0, 0, Nothing, Nothing)

    End Function

End Class
