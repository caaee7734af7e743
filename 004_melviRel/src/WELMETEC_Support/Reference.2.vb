' Single- and three-member enums for the support web service, serialized by member name in the
' namespace each XmlType attribute gives. A reply naming a value these enums lack cannot be read.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Support
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support")>  _
    Public Enum ActionType
        
        WavePickBindersEmail
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support")>  _
    Public Enum InstanceType
        
        Lorsavex
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/support")>  _
    Public Enum LotResultType
        
        Success
        
        ErrorNoRefresh
        
        ErrorRefresh
    End Enum
    
End Namespace
