' Stand-in for the integration web service (proxy: 004_melviRel/src/WELMETEC_Integration). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/integration.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/integration")>
Public Class integration
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>Moves all stock, assets and child bins of one bin into another; "" on success, else the reason.</summary>
    <WebMethod()>
    Public Function ItemMassBinMove2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal username As String) As String
        Return MassMove(sBinNameSource, sBinNameDestination, -1)
    End Function

    <WebMethod()>
    Public Function ItemMassBinMoveAtLocation2(ByVal sBinNameSource As String, ByVal sBinNameDestination As String, ByVal ClientLocationID As Double, ByVal username As String) As String
        Return MassMove(sBinNameSource, sBinNameDestination, CInt(ClientLocationID))
    End Function

    Private Function MassMove(ByVal source As String, ByVal destination As String, ByVal locationID As Integer) As String
        Dim f As DataRow = FindOne("Bins", "WHName", source)
        Dim t As DataRow = FindOne("Bins", "WHName", destination)
        If f Is Nothing OrElse (locationID >= 0 AndAlso Not f("LocationID").Equals(locationID)) Then Return "Bin " & source & " not found."
        If t Is Nothing OrElse (locationID >= 0 AndAlso Not t("LocationID").Equals(locationID)) Then Return "Bin " & destination & " not found."
        If f Is t Then Return "Source and destination are the same bin."
        Dim stock As List(Of DataRow) = Find("Stock", "WarehouseLocationID", f("WarehouseLocationID"))
        Dim assets As List(Of DataRow) = Find("Assets", "WarehouseLocationID", f("WarehouseLocationID"))
        Dim children As List(Of DataRow) = Find("Bins", "ParentID", f("WarehouseLocationID"))
        If stock.Count = 0 AndAlso assets.Count = 0 AndAlso children.Count = 0 Then Return "Bin " & source & " is empty."
        If children.Contains(t) Then Return "Bin " & destination & " is a child bin of " & source & "."
        If children.Count > 0 AndAlso Not IsDBNull(t("ParentID")) Then Return "Bin " & destination & " is a child bin and cannot hold the child bins of " & source & "."
        For Each s As DataRow In stock
            Dim d As DataRow = FindOne("Stock", "WarehouseLocationID", t("WarehouseLocationID"), "PartID", s("PartID"), "LotID", s("LotID"))
            If d Is Nothing Then
                s("WarehouseLocationID") = t("WarehouseLocationID")
            Else
                d("QTY") = CDec(d("QTY")) + CDec(s("QTY"))
                Data.Tables("Stock").Rows.Remove(s)
            End If
        Next
        For Each a As DataRow In assets
            a("WarehouseLocationID") = t("WarehouseLocationID")
        Next
        For Each c As DataRow In children
            c("ParentID") = t("WarehouseLocationID")
            c("LocationID") = t("LocationID")
        Next
        Return ""
    End Function

    ' --- Build Kits ---
    ''' <summary>The stored procedures the program reads through this call: sp_retrieve_WHSLocations (@bCommonLocations 1:
    ''' only the common (process) bins).</summary>
    <WebMethod()>
    Public Function ProcedureRead(ByVal procedureName As String, ByVal values As Object(), ByVal directions As Char(), ByVal names As String(), ByVal types As Integer(), ByVal sizes As Integer(), ByRef oResult As Object()) As DataSet
        If procedureName <> "sp_retrieve_WHSLocations" Then Throw Refuse("Unknown procedure " & procedureName & ".")
        Dim i As Integer = Array.IndexOf(If(names, New String() {}), "@bCommonLocations")
        Dim common As Boolean = i >= 0 AndAlso Convert.ToInt32(values(i)) = 1
        Dim bins = Find("Bins").Where(Function(b) Not common OrElse b("bCommonLocation").Equals(True)).OrderBy(Function(b) CStr(b("WHName")))
        Return DataSetOf(Reply("Table", bins, "WarehouseLocationID", "WHName"))
    End Function

End Class
