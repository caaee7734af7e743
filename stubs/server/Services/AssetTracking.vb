' Stand-in for the AssetTracking web service (proxy: 004_melviRel/src/WELMETEC_AssetTracking). How to add a web method: see support.vb.
<ServicePath("/WELMETEC_eTrack_ws/AssetTracking.asmx")>
<WebService(Namespace:="http://tempuri.org/WELMETEC_eTrack_ws/AssetTracking")>
Public Class AssetTracking
    Inherits WebService

    ' --- Check In / Out, My Tasks ---
    <WebMethod()>
    Public Function GetClients() As DataSet
        Return DataSetOf(Reply("Clients", Find("Clients"), "ClientID", "ClientName"))
    End Function

    ' --- Build Kits ---
    ''' <summary>The dynamic components of a kit request's kit (usual, least and most quantity per kit, and the one
    ''' chosen for the request).</summary>
    <WebMethod()>
    Public Function GetAllKitPartDynamicQtys(ByVal KitRequestID As Integer) As DynamicQtyInfo()
        Dim req As DataRow = FindOne("KitRequests", "KitRequestID", KitRequestID)
        If req Is Nothing Then Throw Refuse("Kit request " & KitRequestID & " does not exist.")
        Return Find("KitParts", "KitPartID", req("PartID")).Where(Function(k) IsDBNull(k("QTY"))).Select(Function(k)
            Dim c As DataRow = FindOne("KitRequestDynamicQtys", "KitRequestID", KitRequestID, "PartID", k("PartID"))
            Return New DynamicQtyInfo With {.PartID = k("PartID"), .PartName = FindOne("Parts", "PartID", k("PartID"))("PartName"),
                .HasUsualQty = Not IsDBNull(k("UsualQty")), .UsualQty = If(IsDBNull(k("UsualQty")), -1, k("UsualQty")),
                .HasMinQty = Not IsDBNull(k("MinQty")), .MinQty = If(IsDBNull(k("MinQty")), -1, k("MinQty")),
                .HasMaxQty = Not IsDBNull(k("MaxQty")), .MaxQty = If(IsDBNull(k("MaxQty")), -1, k("MaxQty")),
                .HasChosenQty = c IsNot Nothing, .ChosenQty = If(c Is Nothing, -1, c("ChosenQty"))}
        End Function).ToArray()
    End Function

    ''' <summary>Chooses the quantity of a dynamic component used per kit on the request; empty when kept, else why not.</summary>
    <WebMethod()>
    Public Function SetKitRequestDynamicQty(ByVal KitRequestID As Integer, ByVal PartID As Integer, ByVal QTY As Double) As String
        Dim info As DynamicQtyInfo = GetAllKitPartDynamicQtys(KitRequestID).FirstOrDefault(Function(i) i.PartID = PartID)
        If info Is Nothing Then Return "Part " & PartID & " is no dynamic component of kit request " & KitRequestID & "."
        If (info.HasMinQty AndAlso QTY < info.MinQty) OrElse (info.HasMaxQty AndAlso QTY > info.MaxQty) OrElse QTY < 0 Then Return String.Format("The quantity of {0} must be from {1} to {2}.", info.PartName, Math.Max(0, info.MinQty), If(info.HasMaxQty, info.MaxQty.ToString(), "any"))
        Dim c As DataRow = FindOne("KitRequestDynamicQtys", "KitRequestID", KitRequestID, "PartID", PartID)
        If c Is Nothing Then c = Data.Tables("KitRequestDynamicQtys").Rows.Add(KitRequestID, PartID)
        c("ChosenQty") = QTY
        Return ""
    End Function

    Public Class DynamicQtyInfo
        Public HasUsualQty, HasMinQty, HasMaxQty, HasChosenQty As Boolean
        Public UsualQty, MinQty, MaxQty, ChosenQty As Double
        Public PartID As Integer
        Public PartName As String
    End Class
End Class
