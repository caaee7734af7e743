' Stand-in for the local printing web service (proxy: 004_melviRel/src/LOCAL_Printing, Service1). How to add a
' web method: see support.vb. The program sends no login to it.
<ServicePath("/Printing/Printing.asmx", Open:=True)>
<WebService(Namespace:="http://tempuri.org/Printing/Service1")>
Public Class Service1
    Inherits WebService

    ' --- Label Printing ---
    ''' <summary>Prints a bin's label (template WHLabel) on this service's printer; an unknown bin is refused.</summary>
    <WebMethod()>
    Public Function PrintWHLocation(ByVal strWarehouseLocationName As String) As Boolean
        If FindOne("Bins", "WHName", strWarehouseLocationName) Is Nothing Then Throw Refuse("Bin " & strWarehouseLocationName & " does not exist.")
        Dim t As DataRow = FindOne("LabelTemplates", "TemplateName", "WHLabel")
        If t Is Nothing Then Throw Refuse("No bin label template.")
        Printer.Send(CStr(t("Body")).Replace("{WHName}", strWarehouseLocationName))
        Return True
    End Function

End Class
