' Stand-in for the notification web service (proxy: 004_melviRel/src/WELMETEC_Notification). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/notification.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/notification")>
Public Class notification
    Inherits WebService

    ' --- Order Pick ---
    ''' <summary>Keeps the event (table Events) for whoever subscribes to it.</summary>
    <WebMethod()>
    Public Sub ETrackEvent(ByVal eventName As String, ByVal sendingType As String, ByVal field As String)
        Data.Tables("Events").Rows.Add(eventName, sendingType, field, Now)
    End Sub

    ''' <summary>How many labels a label set gives for the keys and values; OrderPickEnd (DocumentID): one per pick of
    ''' the order.</summary>
    <WebMethod()>
    Public Function massLabelsCount(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String) As Integer
        Return LabelsOf(LabelSet, keys, values).Count
    End Function

    ''' <summary>One page (from 1) of those labels.</summary>
    <WebMethod()>
    Public Function MassLabels(ByVal LabelSet As String, ByVal keys() As String, ByVal values() As String, ByVal pageSize As Integer, ByVal page As Integer) As String()
        Return LabelsOf(LabelSet, keys, values).Skip((page - 1) * pageSize).Take(pageSize).ToArray()
    End Function

    Private Function LabelsOf(ByVal labelSet As String, ByVal keys() As String, ByVal values() As String) As List(Of String)
        Dim labels As New List(Of String)
        Dim arg As Func(Of String, String) = Function(k) If(Array.IndexOf(keys, k) < 0, Nothing, values(Array.IndexOf(keys, k)))
        Select Case labelSet
            Case "OrderPickEnd"
                Dim o As DataRow = FindOne("Orders", "DocumentID", If(IsNumeric(arg("DocumentID")), CInt(arg("DocumentID")), -1))
                If o Is Nothing Then Throw Refuse("No order " & arg("DocumentID") & ".")
                For Each l As DataRow In Find("OrderLines", "DocumentID", o("DocumentID"))
                    For Each p As DataRow In Find("OrderPicks", "DocumentDetailID", l("DocumentDetailID"))
                        Dim lot As DataRow = If(IsDBNull(p("LotID")), Nothing, FindOne("Lots", "LotID", p("LotID")))
                        labels.Add(String.Format("^XA^FO30,30^A0N,30,30^FD{0}^FS^FO30,70^A0N,30,30^FD{1} x{2}^FS^FO30,110^A0N,24,24^FD{3}^FS^XZ", o("DocNumber"), FindOne("Parts", "PartID", p("PartID"))("PartName"), p("QTY"),
                                                 If(lot Is Nothing, p("SerialNumber").ToString(), "Lot " & lot("LotNumber"))))
                    Next
                Next
            Case "MassBinPrint"
                ' Bins from StartBin to EndBin by name (a blank end is open), each on the WHLabel template.
                Dim first As String = If(arg("StartBin"), "").Trim(), last As String = If(arg("EndBin"), "").Trim()
                For Each b As DataRow In Find("Bins").OrderBy(Function(r) CStr(r("WHName")))
                    Dim n As String = CStr(b("WHName"))
                    If (first = "" OrElse String.Compare(n, first, True) >= 0) AndAlso (last = "" OrElse String.Compare(n, last, True) <= 0) Then labels.Add(New String(Fill("WHLabel", "WHName", n)))
                Next
            Case Else
                Throw Refuse("Unknown label set " & labelSet & ".")
        End Select
        Return labels
    End Function

    ''' <summary>Label text of a template (table LabelTemplates) with each {Name} replaced by the value given under
    ''' that name; empty for an unknown template.</summary>
    <WebMethod()>
    Public Function GenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String) As Char()
        Return Fill(TemplateName, FieldName, Value)
    End Function

    Private Function Fill(ByVal template As String, ByVal ParamArray pairs() As String) As Char()
        Dim t As DataRow = FindOne("LabelTemplates", "TemplateName", template)
        If t Is Nothing Then Return New Char() {}
        Dim body As String = CStr(t("Body"))
        For i As Integer = 0 To pairs.Length - 1 Step 2
            body = body.Replace("{" & pairs(i) & "}", pairs(i + 1))
        Next
        Return body.ToCharArray()
    End Function
    ' --- Label Printing, Mass Bin Print, Settings ---
    <WebMethod()>
    Public Function AssetTemplate(ByVal SerialNumber As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "SerialNumber", SerialNumber, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    <WebMethod()>
    Public Function LotTemplate(ByVal LotNumber As String, ByVal Qty As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "LotNumber", LotNumber, "Qty", Qty, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    <WebMethod()>
    Public Function ItemTemplate(ByVal QTY As String, ByVal PONumber As String, ByVal PartNumber As String, ByVal FullUserName As String, ByVal WHName As String, ByVal TemplateName As String) As Char()
        Return Fill(TemplateName, "QTY", QTY, "PONumber", PONumber, "PartNumber", PartNumber, "FullUserName", FullUserName, "WHName", WHName)
    End Function

    ''' <summary>The label printers (table Printers): PrinterName, PrinterIP, PrinterPort.</summary>
    <WebMethod()>
    Public Function GetPrinters() As DataSet
        Return DataSetOf(Reply("Printers", Find("Printers"), "PrinterName", "PrinterIP", "PrinterPort"))
    End Function

    <WebMethod()>
    Public Function GetPrintersByLocation(ByVal LocationID As Integer) As DataSet
        Return DataSetOf(Reply("Printers", Find("Printers", "LocationID", LocationID), "PrinterName", "PrinterIP", "PrinterPort"))
    End Function

    ' --- Work Orders ---
    ''' <summary>A template (LabelTemplates) filled with {strToReplace} and, when it names a SourceTable, with {Column}
    ''' of that table's row whose column strToReplace holds the value.</summary>
    <WebMethod()>
    Public Function GenericTeplateSQLReplace(ByVal TemplateName As String, ByVal strToReplace As String, ByVal strReplaceWith As String) As Char()
        Dim t As DataRow = FindOne("LabelTemplates", "TemplateName", TemplateName)
        Dim pairs As New List(Of String) From {strToReplace, strReplaceWith}
        If t IsNot Nothing AndAlso Not IsDBNull(t("SourceTable")) AndAlso Data.Tables(CStr(t("SourceTable"))).Columns.Contains(strToReplace) Then
            Dim src As DataRow = FindOne(CStr(t("SourceTable")), strToReplace, strReplaceWith)
            If src IsNot Nothing Then
                For Each c As DataColumn In src.Table.Columns
                    pairs.AddRange({c.ColumnName, Convert.ToString(src(c))})
                Next
            End If
        End If
        Return Fill(TemplateName, pairs.ToArray())
    End Function
End Class
