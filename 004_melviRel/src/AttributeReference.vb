Imports System.Web.Services
Public Class AttributeReference
    ' WARNING DO NOT CHANGE VALUE AS IT DOES NOT WAPPER FOUND IN Ref_Standard_Attribute table fKey_Attribute_ReferenceTypeID 
    Public Enum ObjectType
        ''' <summary>
        ''' Members use implicit numbering, so reordering or inserting members changes the stored
        ''' IDs.
        ''' </summary>
        Asset 'equals 0
        Part     'equals 1
        Wave     'equals 2
    End Enum
End Class
