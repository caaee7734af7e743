' Stand-in for the vendor web service (proxy: 004_melviRel/src/WELMETEC_Vendor). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/vendor.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/vendor")>
Public Class vendor
    Inherits WebService

    ' --- Receiving ---
    ''' <summary>The vendors with an open purchase order.</summary>
    <WebMethod()>
    Public Function VendorListOpen() As DataSet
        Dim ids As New HashSet(Of Object)(OpenDocuments(True, Nothing).Select(Function(o) o("VendorID")))
        Return DataSetOf(Reply("Table", Data.Tables("Vendors").Rows.Cast(Of DataRow)().Where(Function(v) ids.Contains(v("VendorID"))), "VendorID", "VendorName"))
    End Function

End Class
