' Client-side methods for three document-template operations of a SOAP service, plus two data
' types that the service exchanges. Each operation comes in three forms. One is a blocking call
' that packs its arguments into an object array and hands it to the inherited Invoke. The other
' two are a Begin/End pair that does the same through BeginInvoke and EndInvoke. In every form the
' first element of the reply array is converted to the declared return type, and a Begin call must
' be finished by its own End method with the IAsyncResult it returned.
Option Strict Off
Option Explicit On

Imports System
Imports System.ComponentModel
Imports System.Data
Imports System.Diagnostics
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports System.Xml.Serialization

Namespace WELMETEC_AssetTracking
    
    Partial Public Class AssetTracking
        Inherits WS.SoapCookieHttpClientProtocol
        
        ''' <summary>
        ''' The attribute fixes the SOAP action and namespaces as wrapped, literal document style,
        ''' so the 47 settings below travel as child elements of one element named after the
        ''' operation; changing the action or namespaces on this side alone makes the request
        ''' unrecognisable to the service.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/UpdateDocumentTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function UpdateDocumentTemplate(ByVal DocumentTemplateID As Integer, ByVal Name As String, ByVal bDisabled As Boolean, ByVal LeftMarginPoints As Integer, ByVal TopMarginPoints As Integer, ByVal RightMarginPoints As Integer, ByVal BottomMarginPoints As Integer, ByVal PageSize As String, ByVal PageSizeRotation As Integer, ByVal PageSizeLLXPoints As Integer, ByVal PageSizeLLYPoints As Integer, ByVal PageSizeURXPoints As Integer, ByVal PageSizeURYPoints As Integer, ByVal PageStyles As String, ByVal DocumentSort As String, ByVal Header As String, ByVal HeaderFilterID As Integer, ByVal HeaderPreview As String, ByVal bIncludeLines As Boolean, ByVal LinesHeader As String, ByVal Lines As String, ByVal LinesFilterID As Integer, ByVal LinesHeaderPreview As String, ByVal LinesPreview As String, ByVal bIncludePreLines As Boolean, ByVal PreLinesHeader As String, ByVal PreLines As String, ByVal PreLinesFilterID As Integer, ByVal PreLinesHeaderPreview As String, ByVal PreLinesPreview As String, ByVal bIncludeBins As Boolean, ByVal BinsHeader As String, ByVal Bins As String, ByVal bIncludeDetailWithBin As Boolean, ByVal BinsFilterID As Integer, ByVal BinsHeaderPreview As String, ByVal BinsPreview As String, ByVal bIncludeLinesDetails As Boolean, ByVal LinesDetailsHeader As String, ByVal LinesDetails As String, ByVal LinesDetailsFilterID As Integer, ByVal LinesDetailsHeaderPreview As String, ByVal LinesDetailsPreview As String, ByVal Transaction_bIsReceiving As Integer, ByVal bIncludeFooter As Boolean, ByVal Footer As String, ByVal FooterPreview As String) As Integer
            ' The arguments are matched by position, so the array must keep the exact order of the
            ' parameter list; swapping two same-typed Integers, such as the margin values, would
            ' still compile and silently send the wrong numbers.
            Dim results() As Object = Me.Invoke("UpdateDocumentTemplate", New Object() {DocumentTemplateID, Name, bDisabled, LeftMarginPoints, TopMarginPoints, RightMarginPoints, BottomMarginPoints, PageSize, PageSizeRotation, PageSizeLLXPoints, PageSizeLLYPoints, PageSizeURXPoints, PageSizeURYPoints, PageStyles, DocumentSort, Header, HeaderFilterID, HeaderPreview, bIncludeLines, LinesHeader, Lines, LinesFilterID, LinesHeaderPreview, LinesPreview, bIncludePreLines, PreLinesHeader, PreLines, PreLinesFilterID, PreLinesHeaderPreview, PreLinesPreview, bIncludeBins, BinsHeader, Bins, bIncludeDetailWithBin, BinsFilterID, BinsHeaderPreview, BinsPreview, bIncludeLinesDetails, LinesDetailsHeader, LinesDetails, LinesDetailsFilterID, LinesDetailsHeaderPreview, LinesDetailsPreview, Transaction_bIsReceiving, bIncludeFooter, Footer, FooterPreview})
            ' With Option Strict Off, CType converts at runtime: a boxed 12 or the string "12"
            ' both give 12, a reply of Nothing gives 0, and anything that cannot become an Integer
            ' raises InvalidCastException.
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Builds the same argument array as the blocking call. Callback and asyncState are handed
        ''' to BeginInvoke only and are not part of the sent values.
        ''' </summary>
        Public Function BeginUpdateDocumentTemplate(ByVal DocumentTemplateID As Integer, ByVal Name As String, ByVal bDisabled As Boolean, ByVal LeftMarginPoints As Integer, ByVal TopMarginPoints As Integer, ByVal RightMarginPoints As Integer, ByVal BottomMarginPoints As Integer, ByVal PageSize As String, ByVal PageSizeRotation As Integer, ByVal PageSizeLLXPoints As Integer, ByVal PageSizeLLYPoints As Integer, ByVal PageSizeURXPoints As Integer, ByVal PageSizeURYPoints As Integer, ByVal PageStyles As String, ByVal DocumentSort As String, ByVal Header As String, ByVal HeaderFilterID As Integer, ByVal HeaderPreview As String, ByVal bIncludeLines As Boolean, ByVal LinesHeader As String, ByVal Lines As String, ByVal LinesFilterID As Integer, ByVal LinesHeaderPreview As String, ByVal LinesPreview As String, ByVal bIncludePreLines As Boolean, ByVal PreLinesHeader As String, ByVal PreLines As String, ByVal PreLinesFilterID As Integer, ByVal PreLinesHeaderPreview As String, ByVal PreLinesPreview As String, ByVal bIncludeBins As Boolean, ByVal BinsHeader As String, ByVal Bins As String, ByVal bIncludeDetailWithBin As Boolean, ByVal BinsFilterID As Integer, ByVal BinsHeaderPreview As String, ByVal BinsPreview As String, ByVal bIncludeLinesDetails As Boolean, ByVal LinesDetailsHeader As String, ByVal LinesDetails As String, ByVal LinesDetailsFilterID As Integer, ByVal LinesDetailsHeaderPreview As String, ByVal LinesDetailsPreview As String, ByVal Transaction_bIsReceiving As Integer, ByVal bIncludeFooter As Boolean, ByVal Footer As String, ByVal FooterPreview As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("UpdateDocumentTemplate", New Object() {DocumentTemplateID, Name, bDisabled, LeftMarginPoints, TopMarginPoints, RightMarginPoints, BottomMarginPoints, PageSize, PageSizeRotation, PageSizeLLXPoints, PageSizeLLYPoints, PageSizeURXPoints, PageSizeURYPoints, PageStyles, DocumentSort, Header, HeaderFilterID, HeaderPreview, bIncludeLines, LinesHeader, Lines, LinesFilterID, LinesHeaderPreview, LinesPreview, bIncludePreLines, PreLinesHeader, PreLines, PreLinesFilterID, PreLinesHeaderPreview, PreLinesPreview, bIncludeBins, BinsHeader, Bins, bIncludeDetailWithBin, BinsFilterID, BinsHeaderPreview, BinsPreview, bIncludeLinesDetails, LinesDetailsHeader, LinesDetails, LinesDetailsFilterID, LinesDetailsHeaderPreview, LinesDetailsPreview, Transaction_bIsReceiving, bIncludeFooter, Footer, FooterPreview}, callback, asyncState)
        End Function
        
        ''' <summary>
        ''' Takes the IAsyncResult from BeginUpdateDocumentTemplate and converts the reply exactly
        ''' as the blocking call does.
        ''' </summary>
        Public Function EndUpdateDocumentTemplate(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' Only the template ID is sent. The reply is read as a String, and CType leaves a Nothing
        ''' reply as Nothing, so callers should not assume a message is present.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/DeleteDocumentTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function DeleteDocumentTemplate(ByVal DocumentTemplateID As Integer) As String
            Dim results() As Object = Me.Invoke("DeleteDocumentTemplate", New Object() {DocumentTemplateID})
            Return CType(results(0),String)
        End Function
        
        Public Function BeginDeleteDocumentTemplate(ByVal DocumentTemplateID As Integer, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("DeleteDocumentTemplate", New Object() {DocumentTemplateID}, callback, asyncState)
        End Function
        
        Public Function EndDeleteDocumentTemplate(ByVal asyncResult As System.IAsyncResult) As String
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),String)
        End Function
        
        ''' <summary>
        ''' Sends the template ID, UserName and ApplicationName in that order. It returns the reply
        ''' converted to Integer under the same rules as UpdateDocumentTemplate.
        ''' </summary>
        <System.Web.Services.Protocols.SoapDocumentMethodAttribute("http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking/CloneDocumentTemplate", RequestNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", ResponseNamespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking", Use:=System.Web.Services.Description.SoapBindingUse.Literal, ParameterStyle:=System.Web.Services.Protocols.SoapParameterStyle.Wrapped)>  _
        Public Function CloneDocumentTemplate(ByVal DocumentTemplateID As Integer, ByVal UserName As String, ByVal ApplicationName As String) As Integer
            Dim results() As Object = Me.Invoke("CloneDocumentTemplate", New Object() {DocumentTemplateID, UserName, ApplicationName})
            Return CType(results(0),Integer)
        End Function
        
        ''' <summary>
        ''' The user and application values go into the array in the same order as in the blocking
        ''' call.
        ''' </summary>
        Public Function BeginCloneDocumentTemplate(ByVal DocumentTemplateID As Integer, ByVal UserName As String, ByVal ApplicationName As String, ByVal callback As System.AsyncCallback, ByVal asyncState As Object) As System.IAsyncResult
            Return Me.BeginInvoke("CloneDocumentTemplate", New Object() {DocumentTemplateID, UserName, ApplicationName}, callback, asyncState)
        End Function
        
        Public Function EndCloneDocumentTemplate(ByVal asyncResult As System.IAsyncResult) As Integer
            Dim results() As Object = Me.EndInvoke(asyncResult)
            Return CType(results(0),Integer)
        End Function
    End Class
    
    ''' <summary>
    ''' A data carrier that XmlSerializer maps to a type in the service namespace. Its public fields
    ''' are written as elements in declaration order, so renaming or reordering them changes the XML
    ''' that the service sees.
    ''' </summary>
    <System.ComponentModel.DesignerCategoryAttribute("code"),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking"),  _
     System.Diagnostics.DebuggerStepThroughAttribute()>  _
    Public Class DynamicQtyInfo
        
        ''' <summary>
        ''' Each Has flag is its own Boolean beside a Double. A Double, being a value type, can
        ''' never be empty, so with the flag False the paired quantity is still serialized, as 0
        ''' unless it was set.
        ''' </summary>
        Public HasUsualQty As Boolean
        
        Public HasMinQty As Boolean
        
        Public HasMaxQty As Boolean
        
        Public HasChosenQty As Boolean
        
        Public UsualQty As Double
        
        Public MinQty As Double
        
        Public MaxQty As Double
        
        Public ChosenQty As Double
        
        ''' <summary>
        ''' Defaults to 0 when not set, so a 0 here cannot be told apart from an unset part.
        ''' </summary>
        Public PartID As Integer
        
        ''' <summary>
        ''' A String left as Nothing is omitted from the XML rather than written as an empty
        ''' element.
        ''' </summary>
        Public PartName As String
    End Class
    
    ''' <summary>
    ''' Carries one search reply. The rows travel in ds, while the count, titles and lists are
    ''' independent fields, so RowCount is not derived from the DataSet and can differ from its row
    ''' totals.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThroughAttribute(),  _
     System.Xml.Serialization.XmlTypeAttribute(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking"),  _
     System.ComponentModel.DesignerCategoryAttribute("code")>  _
    Public Class SearchResult
        
        Public ParamList As String
        
        Public ColumnList As String
        
        Public RowCount As Integer
        
        ''' <summary>
        ''' A DataSet writes its schema along with its data when serialized, so the receiver can
        ''' rebuild its tables and column types.
        ''' </summary>
        Public ds As System.Data.DataSet
        
        Public Title As String
        
        Public Header1 As String
        
        Public Header2 As String
        
        Public DocumentTemplateType As String
        
        Public RecordIDFieldName As String
    End Class
End Namespace
