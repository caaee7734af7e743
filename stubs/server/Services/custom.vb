' Stand-in for the custom web service (proxy: 004_melviRel/src/WELMETEC_Custom). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/custom.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/custom")>
Public Class custom
    Inherits WebService

    ' --- Lookup ---
    ''' <summary>The lookups the device offers (table Lookups): name, procedure, output kind and up to 4 prompts.</summary>
    <WebMethod()>
    Public Function GetLookups() As DataSet
        Return DataSetOf(Reply("Lookups", Find("Lookups"), "LookupID", "DisplayName", "ProcedureName", "OutputText", "OutputTable",
                               "Prm1Name", "Prm1Display", "Prm2Name", "Prm2Display", "Prm3Name", "Prm3Display", "Prm4Name", "Prm4Display"))
    End Function

    ''' <summary>Runs a named lookup with its parameters (@Name, value): a part (@Part, name or UPC), a bin's stock
    ''' (@Bin), an asset (@Serial), a transaction's lines (@DocNumber). Nothing found: strMessage says so. An unknown lookup is refused.</summary>
    <WebMethod()>
    Public Function Lookup(ByVal strPrmNames() As String, ByVal strPrmValues() As String, ByVal strCommandName As String, ByRef strMessage As String) As DataSet
        Dim prm As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        For i As Integer = 0 To Math.Min(strPrmNames.Length, strPrmValues.Length) - 1
            prm(strPrmNames(i)) = strPrmValues(i)
        Next
        Dim v As Func(Of String, String) = Function(k) If(prm.ContainsKey(k), If(prm(k), "").Trim(), "")
        Dim t As DataTable
        Select Case strCommandName
            Case "sp_Lookup_Part"
                Dim p As DataRow = If(FindOne("Parts", "PartName", v("@Part")), FindOne("Parts", "UPC", v("@Part")))
                t = NewTable("Part", "PartName,Description,UPC,UoM,OnHand:decimal,PartImage")
                If p IsNot Nothing Then t.Rows.Add(p("PartName"), p("Description"), p("UPC"), p("UoM"), Find("Stock", "PartID", p("PartID")).Sum(Function(s) CDec(s("QTY"))) + Find("Assets", "PartID", p("PartID")).Where(Function(a) Not IsDBNull(a("WarehouseLocationID"))).Count(),
                                                   If(FindOne("PartImages", "PartID", p("PartID")) Is Nothing, Nothing, "part-image:" & p("PartID")))
            Case "sp_Lookup_Bin"
                Dim b As DataRow = FindOne("Bins", "WHName", v("@Bin"))
                t = NewTable("Bin", "WHName,PartName,LotNumber,QTY:decimal")
                If b IsNot Nothing Then
                    For Each s As DataRow In Find("Stock", "WarehouseLocationID", b("WarehouseLocationID"))
                        Dim l As DataRow = If(IsDBNull(s("LotID")), Nothing, FindOne("Lots", "LotID", s("LotID")))
                        t.Rows.Add(b("WHName"), FindOne("Parts", "PartID", s("PartID"))("PartName"), If(l Is Nothing, Nothing, l("LotNumber")), s("QTY"))
                    Next
                    For Each a As DataRow In Find("Assets", "WarehouseLocationID", b("WarehouseLocationID"))
                        t.Rows.Add(b("WHName"), FindOne("Parts", "PartID", a("PartID"))("PartName") & " SN " & a("SerialNumber"), Nothing, 1D)
                    Next
                End If
            Case "sp_Lookup_Asset"
                Dim a As DataRow = FindOne("Assets", "SerialNumber", v("@Serial"))
                t = NewTable("Asset", "SerialNumber,PartName,WHName")
                If a IsNot Nothing Then
                    Dim b As DataRow = If(IsDBNull(a("WarehouseLocationID")), Nothing, FindOne("Bins", "WarehouseLocationID", a("WarehouseLocationID")))
                    t.Rows.Add(a("SerialNumber"), FindOne("Parts", "PartID", a("PartID"))("PartName"), If(b Is Nothing, Nothing, b("WHName")))
                End If
            Case "sp_Lookup_Transaction"
                Dim doc As DataRow = FindOne("Orders", "DocNumber", v("@DocNumber"))
                t = NewTable("Transaction", "DocNumber,Status,PartName,QTY:decimal,QTYDone:decimal")
                If doc IsNot Nothing Then
                    For Each l As DataRow In Find("OrderLines", "DocumentID", doc("DocumentID"))
                        t.Rows.Add(doc("DocNumber"), doc("Status"), FindOne("Parts", "PartID", l("PartID"))("PartName"), l("QTY"), If(doc("IsReceiving").Equals(True), l("QTYReceived"), l("QTYShipped")))
                    Next
                End If
            Case "sp_Lookup_DocumentHeader"
                t = NewTable("Table", "DocNumber,Client,Vendor,Location,Status,Lines:int,Ordered:decimal,Received:decimal")
                Dim doc As DataRow = FindOne("Orders", "DocNumber", If(prm.ContainsKey("@DocNumber"), prm("@DocNumber"), Nothing))
                If doc IsNot Nothing Then
                    Dim lines As List(Of DataRow) = Find("OrderLines", "DocumentID", doc("DocumentID"))
                    Dim vd As DataRow = FindOne("Vendors", "VendorID", doc("VendorID"))
                    t.Rows.Add(doc("DocNumber"), FindOne("Clients", "ClientID", doc("ClientID"))("ClientName"), If(vd Is Nothing, Nothing, vd("VendorName")), doc("LocationName"), doc("Status"),
                               lines.Count, lines.Sum(Function(l) CDec(l("QTY"))), lines.Sum(Function(l) Received(l)))
                End If
                strMessage = t.Rows.Count & " row(s)"
                Return DataSetOf(t)
            Case Else
                Throw Refuse("Unknown lookup " & strCommandName & ".")
        End Select
        strMessage = If(t.Rows.Count = 0, "Nothing found for " & String.Join(", ", strPrmValues) & ".", "")
        Return DataSetOf(t)
    End Function

    ''' <summary>A picture ("part-image:<PartID>": table PartImages) as PNG scaled to fit the size asked for.</summary>
    <WebMethod()>
    Public Function GetFormattedPictureFromUrl(ByVal imageUrl As String, ByVal desiredWidth As Integer, ByVal desiredHeight As Integer) As Byte()
        Dim id As String = If(imageUrl, "").Substring(If(imageUrl, "").LastIndexOf(":"c) + 1)
        Dim p As DataRow = If(IsNumeric(id), FindOne("PartImages", "PartID", CInt(id)), Nothing)
        If p Is Nothing Then Throw Refuse("No picture at " & imageUrl & ".")
        Using src As New Drawing.Bitmap(New IO.MemoryStream(CType(p("Image"), Byte())))
            Dim f As Double = Math.Min(desiredWidth / src.Width, desiredHeight / src.Height)
            Using dst As New Drawing.Bitmap(src, Math.Max(1, CInt(src.Width * f)), Math.Max(1, CInt(src.Height * f))), ms As New IO.MemoryStream()
                dst.Save(ms, Drawing.Imaging.ImageFormat.Png)
                Return ms.ToArray()
            End Using
        End Using
    End Function

End Class
