Imports System.Net.Sockets

''' <summary>
''' Label printing. The label text comes from the notification service's templates (a carton label
''' is built here in ZPL), and PrintLabel sends it raw over TCP to the printer address, "host" or
''' "host:port" (port 9100 when none is given).
''' </summary>
Public Class cPrint

    Public Enum PrinterType
        PORTABLE
    End Enum

    Private Const DEFAULT_PRINTER_PORT As Integer = 9100

    Public PORT_PRINT_ADDRESS As String
    ''' <summary>
    ''' When False, a failed PrintLabel only returns False, so a caller can retry quietly.
    ''' </summary>
    Public bDisplayErrorOnPrintFail As Boolean = True

    Public Sub New(ByVal PrinterAddress As String)
        PORT_PRINT_ADDRESS = PrinterAddress
    End Sub

    Public Function AssetLabel(ByVal PartNumber As String, ByVal SerialNumber As String, ByVal PONumber As String, ByVal UserName As String, ByVal WHName As String, ByVal Type As PrinterType) As String
        Return LabelText(WS.Notification().AssetTemplate(SerialNumber, PONumber, PartNumber, UserName, WHName, "AssetLabel"))
    End Function

    Public Function LotLabel(ByVal PartNumber As String, ByVal LotNumber As String, ByVal Qty As Double, ByVal PONumber As String, ByVal UserName As String, ByVal WHName As String, ByVal Type As PrinterType) As String
        Return LabelText(WS.Notification().LotTemplate(LotNumber, Qty.ToString(), PONumber, PartNumber, UserName, WHName, "LotLabel"))
    End Function

    Public Function PartQTYLabel(ByVal PartNumber As String, ByVal Qty As Double, ByVal PONumber As String, ByVal UserName As String, ByVal WHName As String, ByVal Type As PrinterType) As String
        Return LabelText(WS.Notification().ItemTemplate(Qty.ToString(), PONumber, PartNumber, UserName, WHName, "ItemLabel"))
    End Function

    ''' <summary>
    ''' Nothing when the service has no bin label template.
    ''' </summary>
    Public Function WHLabel(ByVal WHName As String) As String
        Return GenericParameterTemplate("WHLabel", "WHName", WHName)
    End Function

    Public Function PartLabel(ByVal PartID As Double) As String
        Return GenericParameterTemplate("PartLabel", "PartID", PartID.ToString())
    End Function

    Public Function GenericParameterTemplate(ByVal TemplateName As String, ByVal FieldName As String, ByVal Value As String) As String
        Return LabelText(WS.Notification().GenericParameterTemplate(TemplateName, FieldName, Value))
    End Function

    Public Function CartonLabel(ByVal DocNumber As String, ByVal ShipToName As String, ByVal Address1 As String, ByVal Address2 As String, ByVal City As String, ByVal State As String, ByVal Zip As String, ByVal CartonSection As String, ByVal Type As PrinterType) As String
        Return String.Format("^XA^FO30,30^A0N,35,35^FD{1}^FS^FO30,75^A0N,28,28^FD{2}^FS^FO30,110^A0N,28,28^FD{3}^FS" & _
            "^FO30,145^A0N,28,28^FD{4}, {5} {6}^FS^FO30,200^A0N,30,30^FDOrder {0}  Carton {7}^FS^FO30,245^BCN,80,Y,N,N^FD{0}^FS^XZ", _
            DocNumber, ShipToName, Address1, Address2, City, State, Zip, CartonSection)
    End Function

    ''' <summary>
    ''' Sends LabelData Qty times. With bAskQty and no Qty (below 1) the user is asked for the
    ''' count under QtyPrompt; cancelling prints nothing. Returns False when nothing was printed.
    ''' </summary>
    Public Function PrintLabel(ByVal Address As String, ByVal LabelData As String, ByVal Type As PrinterType, ByVal bAskQty As Boolean, ByVal Qty As Integer, ByVal QtyPrompt As String) As Boolean
        If bAskQty AndAlso Qty < 1 Then
            Dim f As New frmDynamicInput(QtyPrompt, QtyPrompt, True, frmDynamicInput.InputMode.GenericQTY, "1")
            If f.ShowDialog() <> DialogResult.OK Then Return False
            Qty = CInt(f.DynamicInputValue)
        End If
        If Qty < 1 Then Qty = 1
        Try
            Dim host As String = Address, port As Integer = DEFAULT_PRINTER_PORT
            If Address.Contains(":") Then
                host = Address.Substring(0, Address.LastIndexOf(":"c))
                port = CInt(Address.Substring(Address.LastIndexOf(":"c) + 1))
            End If
            Dim data As Byte() = System.Text.Encoding.UTF8.GetBytes(LabelData)
            Using client As New TcpClient(host, port)
                Using stream As NetworkStream = client.GetStream()
                    For i As Integer = 1 To Qty
                        stream.Write(data, 0, data.Length)
                    Next
                End Using
            End Using
            Return True
        Catch ex As Exception
            If bDisplayErrorOnPrintFail Then MsgBox("Could not print to " & Address & ": " & ex.Message)
            Return False
        End Try
    End Function

    Private Shared Function LabelText(ByVal chars As Char()) As String
        If chars Is Nothing OrElse chars.Length = 0 Then Return Nothing
        Return New String(chars)
    End Function
End Class
