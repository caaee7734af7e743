' Stand-in for the client_location web service (proxy: 004_melviRel/src/WELMETEC_Client). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/client_location.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/client_location")>
Public Class client_location
    Inherits WebService

    ' --- Asset Move, Item Move, Lot Move, Child Bin Move, Mass Bin Move ---
    ''' <summary>The clients owning a location that has bins (ClientID, ClientName).</summary>
    <WebMethod()>
    Public Function ClientsWithWH() As DataSet
        Dim ids As List(Of Object) = Find("Locations").Where(Function(l) Find("Bins", "LocationID", l("LocationID")).Count > 0).Select(Function(l) l("ClientID")).ToList()
        Return DataSetOf(Reply("Clients", Find("Clients").Where(Function(c) ids.Contains(c("ClientID"))), "ClientID", "ClientName"))
    End Function

    ''' <summary>A client's locations (LocationID, LocationName).</summary>
    <WebMethod()>
    Public Function LocationList(ByVal intClientID As Double) As DataSet
        Return DataSetOf(Reply("Locations", Find("Locations", "ClientID", CInt(intClientID)), "LocationID", "LocationName"))
    End Function

    ' --- Label Printing ---
    ''' <summary>The client locations that have bins: LocationID, LocationName.</summary>
    <WebMethod()>
    Public Function LocationsWithWH() As DataSet
        Return DataSetOf(Reply("Locations", Find("Locations").Where(Function(l) Find("Bins", "LocationID", l("LocationID")).Count > 0), "LocationID", "LocationName"))
    End Function

    ' --- Receiving ---
    ''' <summary>The clients with an open purchase order (receiving) or sales order.</summary>
    <WebMethod()>
    Public Function ClientListOpen(ByVal isReceiving As Boolean) As DataSet
        Dim ids As New HashSet(Of Object)(OpenDocuments(isReceiving, Nothing).Select(Function(o) o("ClientID")))
        Return DataSetOf(Reply("Table", Data.Tables("Clients").Rows.Cast(Of DataRow)().Where(Function(c) ids.Contains(c("ClientID"))), "ClientID", "ClientName"))
    End Function

    ' --- Add Client Inventory ---
    <WebMethod()>
    Public Function GetLocationIdByBinName(ByVal binName As String) As Integer
        Dim b As DataRow = FindOne("Bins", "WHName", If(binName, "").Trim())
        Return If(b Is Nothing OrElse IsDBNull(b("LocationID")), -1, CInt(b("LocationID")))
    End Function

    ' --- Work Orders, Break Kits ---
    <WebMethod()>
    Public Function ClientName(ByVal ClientID As Integer) As String
        Dim c As DataRow = FindOne("Clients", "ClientID", ClientID)
        Return If(c Is Nothing, "", CStr(c("ClientName")))
    End Function

    ''' <summary>The client owning a location; -1 for an unknown location.</summary>
    <WebMethod()>
    Public Function GetClientIDByLocationID(ByVal LocationID As Integer) As Double
        Dim l As DataRow = FindOne("Locations", "LocationID", LocationID)
        Return If(l Is Nothing, -1, CDbl(l("ClientID")))
    End Function

    ''' <summary>The location of a bin of that location; -1 when the location has no such bin.</summary>
    <WebMethod()>
    Public Function GetLocationIDByClientWarehouse(ByVal binName As String, ByVal ClientLocationID As Double) As Integer
        Dim b As DataRow = FindOne("Bins", "WHName", If(binName, "").Trim(), "LocationID", CInt(ClientLocationID))
        Return If(b Is Nothing, -1, CInt(b("LocationID")))
    End Function
End Class
