' Stand-in for the local printing web service (proxy: 004_melviRel/src/LOCAL_Printing, Service1). How to add a
' web method: see support.vb. The program sends no login to it.
<ServicePath("/Printing/Printing.asmx", Open:=True)>
<WebService(Namespace:="http://tempuri.org/Printing/Service1")>
Public Class Service1
    Inherits WebService

End Class
