' Stand-in for the local printing web service (proxy: 004_melviRel/src/LOCAL_Printing, Service1). How to add a
' web method: see support.vb. The program sends no login to it.
<ServicePath("/Printing/Printing.asmx", Open:=True)>
<WebService(Namespace:="http://tempuri.org/Printing/Service1")>
Public Class Service1
    Inherits WebService

    ' --- Label Printing ---
    ''' <summary>Prints this service's own plain bin label (the bin's name as text and barcode) on its printer; an
    ''' unknown bin is refused.</summary>
    <WebMethod()>
    Public Function PrintWHLocation(ByVal strWarehouseLocationName As String) As Boolean
        If FindOne("Bins", "WHName", strWarehouseLocationName) Is Nothing Then Throw Refuse("Bin " & strWarehouseLocationName & " does not exist.")
        Printer.Send("^XA^FO30,30^A0N,30,30^FD" & strWarehouseLocationName & "^FS^FO30,70^BCN,80,Y,N,N^FD" & strWarehouseLocationName & "^FS^XZ")
        Return True
    End Function

End Class
