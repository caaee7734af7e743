' Enums exchanged with the parts web service. XmlSerializer writes each as its member name, so
' PartType.Lot travels as "Lot". Reordering members leaves the XML unchanged, but renaming one
' changes it.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_Parts
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>  _
    Public Enum PartType
        
        Asset
        
        Item
        
        Lot
    End Enum
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/parts")>  _
    Public Enum UoMActions
        
        OrderPick
        
        Receiving
        
        BinMove
        
        AddInv
        
        RemInv
        
        LabelPrint
        
        KitPick
        
        KitBuild
        
        WorkOrder
    End Enum
    
End Namespace
