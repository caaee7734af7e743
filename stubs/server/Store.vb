' Stand-in for the warehouse database behind the web services: one DataSet in memory, loaded from the seed
' file at start (format described at the top of seed.xml) and changed by the web methods.
Imports System.Xml

Public Module Store

    Public Data As DataSet

    Public Sub Load(ByVal seed As String)
        Data = New DataSet("Warehouse")
        Dim doc As New XmlDocument()
        doc.Load(seed)
        For Each te As XmlElement In doc.DocumentElement.SelectNodes("table")
            Dim t As DataTable = Data.Tables.Add(te.GetAttribute("name"))
            For Each c As String In te.GetAttribute("columns").Split(","c)
                Dim p As String() = c.Trim().Split(":"c)
                t.Columns.Add(p(0), ColumnType(If(p.Length > 1, p(1), "")))
            Next
            For Each re As XmlElement In te.SelectNodes("r")
                Dim r As DataRow = t.NewRow()
                For Each a As XmlAttribute In re.Attributes
                    r(a.Name) = If(t.Columns(a.Name).DataType Is GetType(Byte()), CObj(Convert.FromBase64String(a.Value)), a.Value)
                Next
                t.Rows.Add(r)
            Next
        Next
    End Sub

    Private Function ColumnType(ByVal name As String) As Type
        Select Case name
            Case "int" : Return GetType(Integer)
            Case "double" : Return GetType(Double)
            Case "decimal" : Return GetType(Decimal)
            Case "bool" : Return GetType(Boolean)
            Case "date" : Return GetType(DateTime)
            Case "guid" : Return GetType(Guid)
            Case "bytes" : Return GetType(Byte())
            Case Else : Return GetType(String)
        End Select
    End Function

    ''' <summary>Rows of a table whose columns equal the values given as name, value pairs (text without case).</summary>
    Public Function Find(ByVal table As String, ByVal ParamArray pairs() As Object) As List(Of DataRow)
        Dim found As New List(Of DataRow)
        For Each r As DataRow In Data.Tables(table).Rows
            Dim ok As Boolean = True
            For i As Integer = 0 To pairs.Length - 1 Step 2
                Dim v As Object = r(CStr(pairs(i)))
                If IsDBNull(v) OrElse pairs(i + 1) Is Nothing OrElse IsDBNull(pairs(i + 1)) Then
                    ok = IsDBNull(v) AndAlso (pairs(i + 1) Is Nothing OrElse IsDBNull(pairs(i + 1)))
                ElseIf TypeOf v Is String Then
                    ok = String.Compare(CStr(v), Convert.ToString(pairs(i + 1)), True) = 0
                Else
                    ok = v.Equals(Convert.ChangeType(pairs(i + 1), v.GetType()))
                End If
                If Not ok Then Exit For
            Next
            If ok Then found.Add(r)
        Next
        Return found
    End Function

    ''' <summary>The first row Find gives, or Nothing.</summary>
    Public Function FindOne(ByVal table As String, ByVal ParamArray pairs() As Object) As DataRow
        Return Find(table, pairs).FirstOrDefault()
    End Function

    ''' <summary>A new table of the given columns of some rows, for a reply (a column absent from a row's table stays null).</summary>
    Public Function Reply(ByVal name As String, ByVal rows As IEnumerable(Of DataRow), ByVal ParamArray columns() As String) As DataTable
        Dim t As New DataTable(name)
        For Each r As DataRow In rows
            If t.Columns.Count = 0 Then
                For Each c As String In columns
                    t.Columns.Add(c, If(r.Table.Columns.Contains(c), r.Table.Columns(c).DataType, GetType(String)))
                Next
            End If
            Dim n As DataRow = t.NewRow()
            For Each c As String In columns
                If r.Table.Columns.Contains(c) Then n(c) = r(c)
            Next
            t.Rows.Add(n)
        Next
        If t.Columns.Count = 0 Then
            For Each c As String In columns
                t.Columns.Add(c)
            Next
        End If
        Return t
    End Function

    Public Function DataSetOf(ByVal ParamArray tables() As DataTable) As DataSet
        Dim ds As New DataSet()
        ds.Tables.AddRange(tables)
        Return ds
    End Function

    ''' <summary>The next number for a key column (1 in an empty table).</summary>
    Public Function NextID(ByVal table As String, ByVal column As String) As Integer
        Dim m As Integer = 0
        For Each r As DataRow In Data.Tables(table).Rows
            If Not IsDBNull(r(column)) Then m = Math.Max(m, CInt(r(column)))
        Next
        Return m + 1
    End Function

    ''' <summary>The SOAP fault a refused call answers with; its message is what the program shows.</summary>
    Public Function Refuse(ByVal message As String) As SoapException
        Return New SoapException(message, SoapException.ClientFaultCode)
    End Function

    ''' <summary>Basic authorization of the site: a user and password of WebAccounts.</summary>
    Public Function Authorized(ByVal header As String) As Boolean
        If header Is Nothing OrElse Not header.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then Return False
        Dim pair As String
        Try
            pair = Text.Encoding.UTF8.GetString(Convert.FromBase64String(header.Substring(6).Trim()))
        Catch ex As FormatException
            Return False
        End Try
        Dim i As Integer = pair.IndexOf(":"c)
        If i < 0 Then Return False
        Dim account As DataRow = FindOne("WebAccounts", "username", pair.Substring(0, i))
        Return account IsNot Nothing AndAlso CStr(account("password")) = pair.Substring(i + 1)
    End Function

End Module
