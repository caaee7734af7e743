' Stand-in for the AutoComplete web service (proxy: 004_melviRel/src/WELMETEC_AutoComplete). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/AutoComplete.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete")>
Public Class AutoComplete
    Inherits WebService

    ' --- Work Orders ---
    ''' <summary>Up to count names of the type (part, bin or client) that begin with the prefix, sorted.</summary>
    <WebMethod()>
    Public Function Lookup(ByVal prefixText As String, ByVal type As LookupType, ByVal method As LookupMethod, ByVal count As Integer, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String, ByVal d1 As Date, ByVal d2 As Date) As String()
        Dim s As String() = Source(type)
        Return Find(s(0)).Select(Function(r) CStr(r(s(1)))).Where(Function(n) n.StartsWith(If(prefixText, "").Trim(), StringComparison.OrdinalIgnoreCase)).OrderBy(Function(n) n).Take(Math.Abs(count)).ToArray()
    End Function

    ''' <summary>The ID of a name of the type; -1 when none.</summary>
    <WebMethod()>
    Public Function ID(ByVal value As String, ByVal type As LookupType, ByVal i1 As Integer, ByVal i2 As Integer, ByVal s1 As String, ByVal s2 As String) As Object
        Dim s As String() = Source(type)
        Dim r As DataRow = FindOne(s(0), s(1), If(value, "").Trim())
        Return If(r Is Nothing, -1, r(s(2)))
    End Function

    ''' <summary>Table, name column and ID column of a lookup type.</summary>
    Private Function Source(ByVal type As LookupType) As String()
        Select Case type
            Case LookupType.PartName : Return {"Parts", "PartName", "PartID"}
            Case LookupType.BinName : Return {"Bins", "WHName", "WarehouseLocationID"}
            Case Else : Return {"Clients", "ClientName", "ClientID"}
        End Select
    End Function

    Public Enum LookupType
        PartName
        BinName
        ClientName
    End Enum

    Public Enum LookupMethod
        Simple
        StoredProcedure
    End Enum

End Class
