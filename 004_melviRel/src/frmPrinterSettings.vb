' Lets the user choose or type a label printer address, save it to settings, and send test labels
' to it. On load, the text box is filled from settings, the printer list is fetched from the
' notification web service, and any entry whose "IP:port" matches the text box is selected.
' Picking a list entry copies its value into the text box, which OK saves; Cancel and Escape close
' without saving.
Imports System.Net

Public Class frmPrinterSettings
    Implements frmBaseInterface
    'notifications WS 
    Dim notifyWs As WELMETEC_Notification.notification = WS.Notification()

    Public Sub New()
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        ' Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, Nothing)
    End Sub

#Region " form load "

    Private Sub frmSettings_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)

        SystemUtil.ReadSettings(txtIP.Text, "")

        If LoadPrinters() = True Then
            ' Setting index 0 fires CBPrinters_SelectedIndexChanged, which ignores the
            ' placeholder, so txtIP keeps its text.
            CBPrinters.SelectedIndex = 0

            ' Starts at 1 to skip the blank placeholder; if no entry equals txtIP, index 0 stays
            ' selected.
            For i As Integer = 1 To CBPrinters.Items.Count - 1
                Dim obj As MyListItem
                obj = CType(CBPrinters.Items(i), MyListItem)
                If txtIP.Text = obj.Value Then
                    CBPrinters.SelectedIndex = i
                    Exit For

                End If
            Next
        End If

        txtIP.Focus()
        txtIP.SelectAll()
    End Sub

    Private Function LoadPrinters() As Boolean
        Try

            'clear printer list
            CBPrinters.Items.Clear()

            ' Placeholder at index 0 with an empty value; the selection handler skips it, so
            ' choosing it never clears the address.
            CBPrinters.Items.Add(New MyListItem(" ", ""))

            'get printers from server
            Dim dsPrint As DataSet
            ' The location-filtered list is used only when the first active-user row has a numeric
            ' LocationID; otherwise all printers are fetched.
            If dsACTIVE_USER.Tables(0).Columns.Contains("LocationID") AndAlso IsNumeric(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
                Dim intLocation As Integer = CType(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"), Integer)
                dsPrint = notifyWs.GetPrintersByLocation(intLocation)
            Else
                dsPrint = notifyWs.GetPrinters
            End If

            'load printers
            If dsPrint.Tables.Count > 0 Then
                For Each p As DataRow In dsPrint.Tables(0).Rows
                    ' The value joins IP and port, e.g. PrinterIP "A" and PrinterPort 9100 give
                    ' "A:9100", the form matched against and copied into txtIP.
                    CBPrinters.Items.Add(New MyListItem(p.Item("PrinterName").ToString, p.Item("PrinterIP").ToString & ":" & p.Item("PrinterPort").ToString))
                Next
            End If

            ' An exception anywhere above lands in the empty Catch, so the function returns False
            ' and the load skips selection.
            Return True
        Catch ex As Exception
        End Try
    End Function
#End Region

    Private Sub OkButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OkButton.Click
        ' Saves whatever is in the text box, whether typed or picked from the list.
        SystemUtil.WriteSettings(txtIP.Text, SystemConstants.WHPrintingURL)

        Me.Close()
    End Sub

    Private Sub CancelButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles CancelButton.Click
        Me.Close()
    End Sub

    Private Sub TestButton_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TestButton.Click
        Try
            Dim zpl As String
            Dim pt As New cPrint(txtIP.Text)

            'ZPL TEST LABEL
            zpl = "^XA^FO20,20^A0N,25,25^FDThis is a ZPL test.^FS^XZ"
            ' One label in ZPL and one in CPCL are sent in turn; a WebException from either skips
            ' the rest and reports a connection failure.
            pt.PrintLabel(pt.PORT_PRINT_ADDRESS, zpl, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")

            'CPCL TEST LABEL
            zpl = "! 0 200 200 210 1" & vbCrLf & "TEXT 4 0 30 40 This is a CPCL test." & vbCrLf & "FORM" & vbCrLf & "PRINT" & vbCrLf
            pt.PrintLabel(pt.PORT_PRINT_ADDRESS, zpl, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
        Catch wex As WebException
            MsgBox("Could Not Connect to Printer.")
        Catch ex As Exception
            MsgBox("ERROR: " & ex.Message)
        End Try
    End Sub

    Private Sub CBPrinters_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles CBPrinters.SelectedIndexChanged
        If CBPrinters.SelectedIndex > 0 Then
            Dim obj As MyListItem
            obj = CType(CBPrinters.SelectedItem, MyListItem)
            txtIP.Text = obj.Value
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape acts exactly like Cancel: the form closes without saving.
        CancelButton_Click(Nothing, Nothing)
    End Sub
End Class
