' Two enums that XmlSerializer exchanges with the autocomplete web service by member name, not
' number. Renaming a member changes the text sent, and an unknown name in a reply fails
' deserialization.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AutoComplete
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete")>  _
    Public Enum LookupType
        
        PartName
        
        BinName
        
        ClientName
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/AutoComplete")>  _
    Public Enum LookupMethod
        
        Simple
        
        StoredProcedure
    End Enum
    
End Namespace
