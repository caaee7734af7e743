' Defines two plain data shapes exchanged with a SOAP cycle web service. SimpleResult bundles a
' success flag, a message, an error code, an identity number and a DataSet. Details carries one
' counted line: warehouse and part names, a detail ID, found and expected quantities, and a lot or
' serial text. Both map to XML types in the same service namespace, so each public field is read
' and written as an XML element of that name.
Option Strict Off
Option Explicit On

Imports System
Imports System.Data
Imports System.ComponentModel
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization


Namespace WELMETEC_Cycle
    
    ''' <summary>
    ''' Renaming a field or changing this namespace changes the XML the service sees, because
    ''' serialization matches elements by these names.
    ''' </summary>
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/cycle"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SimpleResult
        
        Public bSuccess As Boolean
        
        Public Message As String
        
        Public ErrorCode As Integer
        
        Public Identity As Integer
        
        Public ds As System.Data.DataSet
    End Class
    
    <System.Xml.Serialization.XmlTypeAttribute([Namespace]:="http://tempuri.org/WELMETEC_eTrack_ws/cycle"),  _
     System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class Details
        
        Public WHName As String
        
        Public PartName As String
        
        Public CycleCountDetailID As Integer
        
        Public Found As Double
        
        Public Expected As Double
        
        Public LotOrSN As String
    End Class
    
End Namespace
