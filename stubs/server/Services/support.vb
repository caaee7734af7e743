' Stand-in for the support web service (proxy: 004_melviRel/src/WELMETEC_Support, class support).
'
' How every service of this stand-in is written (one file per proxy in Services/):
' - the class has the proxy class's name, <ServicePath(path of the proxy's Url)> and <WebService(Namespace:=the
'   namespace of the proxy's WebServiceBinding)>; Open:=True only where the program sends no Basic login.
' - a web method is a <WebMethod()> Public Function (or Sub) with the proxy method's name and its parameter names
'   and types: they are the element names on the wire. It returns what the proxy casts: a DataSet, a DataTable
'   with a TableName, or a class declared in the service's file with the proxy type's name and its public fields.
' - its data is Store.Data (Store.vb): Find/FindOne give rows, the method changes them, Reply/DataSetOf build the
'   tables and columns the program reads. New tables and columns go into seed.xml. A refusal the program shows:
'   Throw Refuse("message"). Answers come from the request and the data, never fixed.
<ServicePath("/WELMETEC_eTrack_ws/support.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/support")>
Public Class support
    Inherits WebService

    ''' <summary>The licence check: the device is recorded and always refused.</summary>
    <WebMethod()>
    Public Function AuthorizeDevice(ByVal uid As String, ByVal name As String) As Boolean
        Dim d As DataRow = Device(uid)
        d("Name") = name
        d("LastSeen") = Now
        Return False
    End Function

    <WebMethod()>
    Public Function LogAndGetExtraInfo(ByVal info As ExtraClientInfo) As ExtraServerInfo
        Dim d As DataRow = Device(info.DeviceUID)
        d("CurrentVersion") = info.CurrentVersion
        d("LastSeen") = Now
        Return New ExtraServerInfo With {.isBeta = d("isBeta").Equals(True)}
    End Function

    ''' <summary>The user row, the permissions of the user's group (Name, Flags) and the settings as one
    ''' "Name=Value;..." text in table Settings. A wrong name or password is refused.</summary>
    <WebMethod()>
    Public Function UserLogin(ByVal strUserName As String, ByVal strPassword As String) As DataSet
        Dim u As DataRow = FindOne("Users", "username", strUserName)
        If u Is Nothing OrElse Not String.Equals(u("password").ToString(), strPassword) Then Throw Refuse("Invalid username or password.")
        u("dtLogin") = Now
        Dim settings As New DataTable("Settings")
        settings.Columns.Add("Settings")
        settings.Rows.Add(String.Join(";", Find("Settings").Select(Function(s) s("Name") & "=" & s("Value"))))
        Return DataSetOf(Reply("User", {u}, "username", "FirstName", "LastName", "LocationID", "MainUsername", "dtLogin"),
                         Reply("Permissions", Find("Permissions", "GroupName", u("GroupName")), "Name", "Flags"),
                         settings)
    End Function

    <WebMethod()>
    Public Function GetMainUserName(ByVal shortUserName As String) As String
        Dim u As DataRow = FindOne("Users", "username", shortUserName)
        If u Is Nothing Then Throw Refuse("Unknown user " & shortUserName & ".")
        Return u("MainUsername").ToString()
    End Function

    <WebMethod()>
    Public Function ReasonCodes() As DataSet
        Return DataSetOf(Reply("ReasonCodes", Find("Reasons"), "Reason"))
    End Function

    Private Function Device(ByVal uid As String) As DataRow
        Dim d As DataRow = FindOne("Devices", "DeviceUID", uid)
        If d Is Nothing Then
            d = Data.Tables("Devices").Rows.Add(uid)
            d("isBeta") = False
        End If
        Return d
    End Function

    ' --- Receiving ---
    <WebMethod()>
    Public Function GetSerialNumber(ByVal AssetID As Integer) As String
        Dim a As DataRow = FindOne("Assets", "AssetID", AssetID)
        If a Is Nothing Then Throw Refuse("Asset " & AssetID & " does not exist.")
        Return CStr(a("SerialNumber"))
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartID(ByVal partID As Double) As DataSet
        Return PartLocations(CInt(partID), Nothing)
    End Function

    <WebMethod()>
    Public Function GetPartLocationsByPartIDAndLocation(ByVal partID As Double, ByVal LocationID As Integer) As DataSet
        Return PartLocations(CInt(partID), LocationID)
    End Function

End Class

Public Class ExtraClientInfo
    Public DeviceUID As String
    Public CurrentVersion As String
End Class

Public Class ExtraServerInfo
    Public isBeta As Boolean
End Class
