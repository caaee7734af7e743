''' <summary>
''' Holds two shared strings, a printer IP and a printing URL, for program-wide access.
''' </summary>
Public Class SystemConstants
    Public Shared PrinterIP, WHPrintingURL As String
End Class
