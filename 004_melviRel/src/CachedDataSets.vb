''' <summary>
''' Fetches ShippingTypes from WS.Transactions on the first call, then returns that cached DataSet
''' on every later call.
''' </summary>
Public Class CachedDataSets
    Private Shared dsShipTypes As DataSet = Nothing
    Shared Function GetShipTypes() As DataSet
        If dsShipTypes Is Nothing Then
            With WS.Transactions
                dsShipTypes = .ShippingTypes
                Return dsShipTypes
            End With
        Else
            Return dsShipTypes
        End If
    End Function
End Class
