' Lets a user find a transaction document by client, vendor, part or date, show the matches in
' dgTransactions, and pass the chosen document number to the form that opened this one. Load reads
' frmCaller's type name to choose receiving or outbound mode. It sets isReceiving and at most one
' of bIsReceive, bIsPick and bIsShip; these pick the direction sent to the lookup service and the
' prefix of the grid layout key. Each lookup handler calls the transaction service, builds a
' header spec from the returned column names, formats the grid through FormatDatagrid2 and enables
' btnOpenTransaction only when rows came back. btnOpenTransaction then writes the first cell of
' the current row into the caller's entry control, fires its Enter handling and closes this form,
' so frmCaller must be set before Load runs for any mode to apply.
Imports melviRel.SystemUtil
Imports System.Globalization
Public Class frmLookupTransaction
    Implements frmBaseInterface

    ''' <summary>
    ''' Only the Close button is requested; the constructor passes this menu to PreFormatWindow.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)

    ''' <summary>
    ''' The service objects are created once per form instance and reused by every lookup and list
    ''' load.
    ''' </summary>
    Dim oTransaction As WELMETEC_Transactions.transactions = WS.Transactions()
    Dim oClient As WELMETEC_Client.client_location = WS.Client()
    Dim oVendor As WELMETEC_Vendor.vendor = WS.Vendor()
    ''' <summary>
    ''' Its type name is matched by suffix, both in Load to choose the mode and in
    ''' btnOpenTransaction to choose where the id goes. When Nothing, no mode flag is set and
    ''' opening a row shows a new frmPOReceive.
    ''' </summary>
    Public frmCaller As System.Windows.Forms.Form = Nothing
    Public ctlValue As Control = Nothing
    ''' <summary>
    ''' Defaults to True, so a form with no caller or an unrecognised caller searches in the
    ''' receiving direction; only outbound callers clear it.
    ''' </summary>
    Public isReceiving As Boolean = True
    ''' <summary>
    ''' Holds the login date, or Now if that can't be read; the Last 1/7/30 buttons count back from
    ''' it rather than from the clock.
    ''' </summary>
    Public dtToday As DateTime
    ''' <summary>
    ''' These two flags make the combo lists load once, on the first visit to their tab.
    ''' </summary>
    Private bClientLoaded As Boolean = False
    Private bVendorLoaded As Boolean = False
    ''' <summary>
    ''' Load sets at most one of these three, because the receive and outbound suffix tests can't
    ''' both match. When none is set, the layout key is just formName.
    ''' </summary>
    Private bIsPick As Boolean = False
    Private bIsReceive As Boolean = False
    Private bIsShip As Boolean = False
    ''' <summary>
    ''' Appended to every layout key, e.g. receiving mode plus client lookup gives
    ''' "RECEIVINGCLIENTLOOKUP_FRMLOOKUPTRANSACTION".
    ''' </summary>
    Private formName As String = "_FRMLOOKUPTRANSACTION"
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        'Add any initialization after the InitializeComponent() call
        PreFormatWindow(Me, menTop)
    End Sub

    Private Sub frmLookupTransaction_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            ' The window takes the position stored on frmSplash.
            Me.Top = frmSplash._Top
            Me.Left = frmSplash._Left


            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Try
                ' Any failure here, such as a missing row or a DBNull that can't convert, falls
                ' back to the current time.
                dtToday = dsACTIVE_USER.Tables(0).Rows(0).Item("dtLogin")
            Catch
                dtToday = Now
            End Try

            ' Written as MM/dd/yyyy because ValidateDate and btnOpenLookup parse the text with
            ' exactly that pattern.
            DateTimePicker1.Text = dtToday.ToString("MM/dd/yyyy")

            If frmCaller Is Nothing Then
                DateTimePicker1.Focus()
            Else
                ' EndsWith("frmPOReceive") doesn't match "frmPOReceive2", so each receiving form
                ' is listed separately.
                If frmCaller.GetType.ToString.EndsWith("frmPOReceive") OrElse frmCaller.GetType.ToString.EndsWith("frmReceivePreReceivedAssets") OrElse frmCaller.GetType.ToString.EndsWith("frmPOReceive2") Then
                    isReceiving = True
                    bIsReceive = True
                    TabControl1.SelectedIndex = 0
                    DateTimePicker1.Focus()
                End If
                ' A frmDynamicInput caller counts as outbound only when its own caller's type name
                ' ends with frmPickOrder2.
                If frmCaller.GetType.ToString.EndsWith("frmPickOrder") OrElse frmCaller.GetType.ToString.EndsWith("frmShipping") OrElse frmCaller.GetType.ToString.EndsWith("frmWavePickOrders") OrElse (frmCaller.GetType.ToString.EndsWith("frmDynamicInput") AndAlso CType(frmCaller, frmDynamicInput).frmCaller.GetType.ToString.EndsWith("frmPickOrder2")) OrElse frmCaller.GetType.ToString.EndsWith("frmPickPrePickedAssets") Then
                    isReceiving = False

                    ' frmShipping is the only caller that marks shipping; every other outbound
                    ' caller marks picking.
                    If frmCaller.GetType.ToString.EndsWith("frmShipping") Then
                        bIsShip = True
                    Else
                        bIsPick = True
                    End If

                    ' Outbound callers lose the vendor tab, which shifts the later tab indices.
                    ' That is why TabControl1_SelectedIndexChanged compares against IndexOf and
                    ' not fixed numbers.
                    TabControl1.TabPages.RemoveAt(TabControl1.TabPages.IndexOf(Me.tabVendor))
                    TabControl1.SelectedIndex = 0
                    DateTimePicker1.Focus()
                End If
            End If

            ' The setting is compared case-insensitively, so "True" and "TRUE" both enable
            ' cross-references; any other value leaves the default.
            If Settings.Item("LOAD_PART_XREF").ToLower = "true" Then
                cmbPart.bUseXrefs = True
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch oEx As Exception
            ' Errors show only the outer message, with the inner message appended after a colon
            ' when there is one.
            If oEx.InnerException Is Nothing Then
                MsgBox(oEx.Message)
            Else
                MsgBox(oEx.Message & ":" & oEx.InnerException.Message)
            End If
        End Try
    End Sub


    ''' <summary>
    ''' Client lookup: only the client id comes from the UI; vendor and part stay at -2.
    ''' </summary>
    Private Sub btnClientLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClientLookup.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim vendorID As Double = -2, clientLocationID As Double = -2, partID As Double = -2, Locationid As Nullable(Of Integer)
        ' SelectedValue holds the ClientID bound as ValueMember when the client tab first loaded.
        clientLocationID = CType(cmbClient.SelectedValue, Double)
        partID = -2
        Locationid = Nothing
        ' The active user's LocationID is passed only when it is neither DBNull nor empty;
        ' otherwise the service gets Nothing.
        If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
            Locationid = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
        End If
        Dim dsLook As New DataSet
        ' isReceiving sets the search direction, and the current time is sent as the reference
        ' date.
        dsLook = oTransaction.TransactionLookup2(vendorID, clientLocationID, partID, isReceiving, Date.Now, Locationid)
        Dim arCols As New ArrayList
        arCols.Add("Doc")

        Dim sTmp As String = String.Empty


        ' The mode flag chooses the layout key prefix; with no flag set, the key is only formName.
        If bIsPick Then
            sTmp = "ORDERCLIENTLOOKUP"
        ElseIf bIsReceive Then
            sTmp = "RECEIVINGCLIENTLOOKUP"
        ElseIf bIsShip Then
            sTmp = "SHIPCLIENTLOOKUP"
        End If

        sTmp &= formName

        Dim alHeader As New ArrayList
        Dim sLine As String

        ' Each entry follows the same pattern ShowResults applies by hand: "::80" or "::100" sets
        ' only a width, ":Shipped" sets only a header. Because this is an If/ElseIf chain, the
        ' first match wins, e.g. "PartQty" gets "::80" and never ":Ordered".
        For Each dcTmp As DataColumn In dsLook.Tables(0).Columns
            sLine = dcTmp.ColumnName

            If dcTmp.ColumnName.ToLower().IndexOf("part") <> -1 Then
                sLine &= "::80"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("doc") <> -1 Then
                sLine &= "::100"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("shp") <> -1 Then
                sLine &= ":Shipped"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("rec") <> -1 Then
                sLine &= ":Received"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("qty") <> -1 Then
                sLine &= ":Ordered"
            ElseIf dcTmp.DataType.Name = "Int32" Then
                sLine &= "::20"
            End If

            alHeader.Add(sLine)
        Next

        ' The spec reads like "Table|Doc::100,Part::80,...", one entry per returned column, in
        ' column order.
        FormatDatagrid2(sTmp, "Table|" & String.Join(",", CType(alHeader.ToArray(GetType(String)), String())), dgTransactions, arCols, 50, Nothing, Nothing, Nothing)

        dgTransactions.DataSource = dsLook.Tables(0)
        ' Selecting row 0 gives btnOpenTransaction a current row; with no rows the button stays
        ' disabled.
        If dsLook.Tables(0).Rows.Count > 0 Then
            dgTransactions.Select(0)
            btnOpenTransaction.Enabled = True
        Else
            btnOpenTransaction.Enabled = False
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Vendor lookup mirrors the client lookup, with only the vendor id taken from the UI.
    ''' </summary>
    Private Sub btnVendorLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnVendorLookup.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim vendorID As Double = -2, clientLocationID As Double = -2, partID As Double = -2, Locationid As Nullable(Of Integer)
        ' SelectedValue is the VendorID bound when the vendor tab first loaded.
        vendorID = CType(cmbVendor.SelectedValue, Double)
        clientLocationID = -2
        partID = -2
        Locationid = Nothing
        ' The location filter is applied the same way as in the client lookup.
        If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
            Locationid = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
        End If
        Dim dsLook As New DataSet
        dsLook = oTransaction.TransactionLookup2(vendorID, clientLocationID, partID, isReceiving, Date.Now, Locationid)
        Dim arCols As New ArrayList
        arCols.Add("Doc")

        Dim sTmp As String = String.Empty


        ' Only receiving mode gets a vendor key prefix; outbound modes remove the vendor tab in
        ' Load. With no caller, the key is just "_FRMLOOKUPTRANSACTION".
        If bIsPick Then

        ElseIf bIsReceive Then
            sTmp = "RECEIVINGVENDORLOOKUP"
        ElseIf bIsShip Then

        End If

        sTmp &= formName

        Dim alHeader As New ArrayList
        Dim sLine As String

        ' Headers are built by the same first-match chain as the client lookup.
        For Each dcTmp As DataColumn In dsLook.Tables(0).Columns
            sLine = dcTmp.ColumnName

            If dcTmp.ColumnName.ToLower().IndexOf("part") <> -1 Then
                sLine &= "::80"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("doc") <> -1 Then
                sLine &= "::100"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("shp") <> -1 Then
                sLine &= ":Shipped"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("rec") <> -1 Then
                sLine &= ":Received"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("qty") <> -1 Then
                sLine &= ":Ordered"
            ElseIf dcTmp.DataType.Name = "Int32" Then
                sLine &= "::20"
            End If

            alHeader.Add(sLine)
        Next

        FormatDatagrid2(sTmp, "Table|" & String.Join(",", CType(alHeader.ToArray(GetType(String)), String())), dgTransactions, arCols, 50, Nothing, Nothing, Nothing)

        dgTransactions.DataSource = dsLook.Tables(0)
        ' The open button is enabled only when rows came back.
        If dsLook.Tables(0).Rows.Count > 0 Then
            dgTransactions.Select(0)
            btnOpenTransaction.Enabled = True
        Else
            btnOpenTransaction.Enabled = False
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Part lookup: only the part id comes from the UI, and client and vendor stay at -2.
    ''' </summary>
    Private Sub btnPartLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPartLookup.Click
        Windows.Forms.Cursor.Current = Cursors.WaitCursor
        Dim vendorID As Double = -2, clientLocationID As Double = -2, partID As Double = -2, Locationid As Nullable(Of Integer)
        vendorID = -2
        clientLocationID = -2
        ' SelectedValue comes from cmbPart, which Load may switch to cross-reference mode.
        partID = CType(cmbPart.SelectedValue, Double)
        Locationid = Nothing
        If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
            Locationid = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
        End If
        Dim dsLook As New DataSet
        dsLook = oTransaction.TransactionLookup2(vendorID, clientLocationID, partID, isReceiving, Date.Now, Locationid)
        Dim arCols As New ArrayList
        arCols.Add("Doc")

        Dim sTmp As String = String.Empty


        ' The key prefix follows the mode flag, e.g. picking gives
        ' "ORDERPARTLOOKUP_FRMLOOKUPTRANSACTION".
        If bIsPick Then
            sTmp = "ORDERPARTLOOKUP"
        ElseIf bIsReceive Then
            sTmp = "RECEIVINGPARTLOOKUP"
        ElseIf bIsShip Then
            sTmp = "SHIPPARTLOOKUP"
        End If

        sTmp &= formName

        Dim alHeader As New ArrayList
        Dim sLine As String

        ' Headers use the same first-match chain as the other lookups.
        For Each dcTmp As DataColumn In dsLook.Tables(0).Columns
            sLine = dcTmp.ColumnName

            If dcTmp.ColumnName.ToLower().IndexOf("part") <> -1 Then
                sLine &= "::80"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("doc") <> -1 Then
                sLine &= "::100"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("shp") <> -1 Then
                sLine &= ":Shipped"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("rec") <> -1 Then
                sLine &= ":Received"
            ElseIf dcTmp.ColumnName.ToLower().IndexOf("qty") <> -1 Then
                sLine &= ":Ordered"
            ElseIf dcTmp.DataType.Name = "Int32" Then
                sLine &= "::20"
            End If

            alHeader.Add(sLine)
        Next

        FormatDatagrid2(sTmp, "Table|" & String.Join(",", CType(alHeader.ToArray(GetType(String)), String())), dgTransactions, arCols, 50, Nothing, Nothing, Nothing)

        dgTransactions.DataSource = dsLook.Tables(0)
        ' The open button is enabled only when rows came back.
        If dsLook.Tables(0).Rows.Count > 0 Then
            dgTransactions.Select(0)
            btnOpenTransaction.Enabled = True
        Else
            btnOpenTransaction.Enabled = False
        End If
        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Date lookup: returns transactions relative to the date typed in the picker.
    ''' </summary>
    Private Sub btnOpenLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenLookup.Click
        Try
            'Verify the date is valid.

            If Not ValidateDate() Then
                ' ValidateDate has already shown a message and refocused the picker, so this only
                ' returns.
                Exit Sub
            End If

            Windows.Forms.Cursor.Current = Cursors.WaitCursor
            Dim openDate As Nullable(Of DateTime)
            openDate = Nothing
            ' Outbound modes also send today's date as a second argument; receiving sends Nothing.
            If Not isReceiving Then
                openDate = Today
            End If

            Dim Locationid As Nullable(Of Integer)
            Locationid = Nothing
            ' The location filter is applied the same way as in the other lookups.
            If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value AndAlso Not String.IsNullOrEmpty(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID")) Then
                Locationid = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
            End If


            Dim dsLook As DataSet
            ' The text is read as MM/dd/yyyy in the invariant culture, the same way ValidateDate
            ' has already checked it.
            dsLook = oTransaction.GetOpenTransactions4(DateTime.ParseExact(DateTimePicker1.Text, "MM/dd/yyyy", CultureInfo.InvariantCulture), isReceiving, openDate, Locationid, True)
            Dim arCols As New ArrayList
            arCols.Add("Doc")

            Dim sTmp As String = String.Empty


            ' The key prefix follows the mode flag, as in the other lookups.
            If bIsPick Then
                sTmp = "ORDERDATELOOKUP"
            ElseIf bIsReceive Then
                sTmp = "RECEIVINGDATELOOKUP"
            ElseIf bIsShip Then
                sTmp = "SHIPDATELOOKUP"
            End If

            sTmp &= formName

            Dim alHeader As New ArrayList
            Dim sLine As String

            For Each dcTmp As DataColumn In dsLook.Tables(0).Columns

                ' Columns whose names contain "documentid" are left out of the header spec; every
                ' other column gets an entry.
                If dcTmp.ColumnName.ToLower().IndexOf("documentid") = -1 Then

                    sLine = dcTmp.ColumnName

                    ' The branch order matters: e.g. "DocNumber" becomes "DocNumber:Doc:100",
                    ' "ClientName" becomes "ClientName::60", and an Int32 column named "Lines"
                    ' becomes "Lines::20".
                    If dcTmp.ColumnName.ToLower().IndexOf("docnumber") <> -1 Then
                        sLine &= ":Doc:100"
                    ElseIf dcTmp.ColumnName.ToLower().IndexOf("updated") <> -1 Then
                        sLine &= "::60"
                    ElseIf dcTmp.ColumnName.ToLower().IndexOf("name") <> -1 Then
                        sLine &= "::60"
                    ElseIf dcTmp.DataType.Name = "Int32" Then
                        sLine &= "::20"
                    End If

                    alHeader.Add(sLine)
                End If
            Next

            FormatDatagrid2(sTmp, "Table|" & String.Join(",", CType(alHeader.ToArray(GetType(String)), String())), dgTransactions, arCols, 50, Nothing, Nothing, Nothing)

            dgTransactions.DataSource = dsLook.Tables(0)
            ' The open button is enabled only when rows came back.
            If dsLook.Tables(0).Rows.Count > 0 Then
                dgTransactions.Select(0)
                btnOpenTransaction.Enabled = True
            Else
                btnOpenTransaction.Enabled = False
            End If
            Windows.Forms.Cursor.Current = Cursors.Default
        Catch oEx As Exception
            ' This handler reports through Err, which Visual Basic fills from the caught
            ' exception.
            MsgBox(Err.Number & "=" & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Builds a table style directly from dt instead of going through FormatDatagrid2. The tests
    ''' are separate Ifs, so later matches override earlier ones. For example, an Int32 column
    ''' "PartQty" goes 50, then 20, then 80, and ends at 50 with header "Ordered".
    ''' </summary>
    Private Sub ShowResults(ByRef dt As DataTable)
        ' Clears the designer style's columns and every table style before the new style, mapped
        ' to "Table", is added.
        DataGridTableStyle1.GridColumnStyles.Clear()
        Me.dgTransactions.TableStyles.Clear()

        Dim myTableStyle As New DataGridTableStyle
        myTableStyle.MappingName = "Table"
        For Each oCol As DataColumn In dt.Columns
            Dim cs As New DataGridTextBoxColumn()

            ' DBNull cells show as blank instead of the grid's default null text.
            cs.NullText = ""

            cs.HeaderText = oCol.ColumnName
            cs.MappingName = oCol.ColumnName
            cs.Width = 50
            If oCol.DataType.Name = "Int32" Then
                cs.Width = 20
            End If
            If oCol.ColumnName.ToLower().IndexOf("part") <> -1 Then
                cs.Width = 80
            End If
            If oCol.ColumnName.ToLower().IndexOf("doc") <> -1 Then
                cs.Width = 100
            End If
            ' Any name containing "client/vendor" also gets width 80.
            If oCol.ColumnName.ToLower().IndexOf("client/vendor") <> -1 Then
                cs.Width = 80
            End If

            If oCol.ColumnName.ToLower().IndexOf("shp") <> -1 Then
                cs.HeaderText = "Shipped"
                cs.Width = 50
            End If
            ' Because "rec" is a substring test, any name containing it, such as "Received" or
            ' "Record", gets the header "Received".
            If oCol.ColumnName.ToLower().IndexOf("rec") <> -1 Then
                cs.HeaderText = "Received"
                cs.Width = 50
            End If
            If oCol.ColumnName.ToLower().IndexOf("qty") <> -1 Then
                cs.HeaderText = "Ordered"
                cs.Width = 50
            End If
            myTableStyle.GridColumnStyles.Add(cs)
        Next
        Me.dgTransactions.TableStyles.Add(myTableStyle)
        Me.dgTransactions.DataSource = dt

    End Sub

    ''' <summary>
    ''' Same approach as ShowResults, with the rules used for date lookups.
    ''' </summary>
    Private Sub ShowOpenResults(ByRef dt As DataTable)
        DataGridTableStyle1.GridColumnStyles.Clear()
        Me.dgTransactions.TableStyles.Clear()

        Dim myTableStyle As New DataGridTableStyle
        myTableStyle.MappingName = "Table"
        For Each oCol As DataColumn In dt.Columns
            Dim cs As New DataGridTextBoxColumn()

            cs.NullText = ""

            cs.HeaderText = oCol.ColumnName
            cs.MappingName = oCol.ColumnName
            cs.Width = 50
            ' The Int32 test comes last, so an Int32 column named "DocNumber" ends at width 20,
            ' not 100.
            If oCol.ColumnName.ToLower().IndexOf("doc") <> -1 Then
                cs.Width = 100
            End If
            If oCol.ColumnName.ToLower().IndexOf("updated") <> -1 Then
                cs.Width = 60
            End If
            If oCol.ColumnName.ToLower().IndexOf("name") <> -1 Then
                cs.Width = 60
            End If
            If oCol.DataType.Name = "Int32" Then
                cs.Width = 20
            End If
            ' A "documentid" column gets no column style, so the style doesn't list it even though
            ' the bound table still has it.
            If oCol.ColumnName.ToLower().IndexOf("documentid") = -1 Then
                myTableStyle.GridColumnStyles.Add(cs)
            End If
        Next
        Me.dgTransactions.TableStyles.Add(myTableStyle)
        Me.dgTransactions.DataSource = dt
    End Sub

    ''' <summary>
    ''' Hands the selected document number back to the caller and closes the lookup.
    ''' </summary>
    Private Sub btnOpenTransaction_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenTransaction.Click
        ' Unstructured error handling: any runtime error jumps to ErrorHandler, which resets the
        ' cursor, shows a message and leaves the form open.
        On Error GoTo ErrorHandler
        Windows.Forms.Cursor.Current = Cursors.WaitCursor


        ' The id is the first cell of the current row, whatever column the service returned first.
        Dim id As String = CType(dgTransactions.Item(dgTransactions.CurrentRowIndex(), 0), String)
        Dim po As frmPOReceive
        Dim prePO As frmReceivePreReceivedAssets
        Dim porder As frmPickOrder
        Dim wpOrder As frmWavePickOrders
        Dim pppOrder As frmPickPrePickedAssets
        Dim fcb As frmDynamicInput

        ' With no caller, a new frmPOReceive is opened for the chosen transaction.
        If frmCaller Is Nothing Then
            po = New frmPOReceive
            po.TransactionNumber = id
            po.Show()
        ElseIf frmCaller.GetType.ToString.EndsWith("frmPOReceive") Then
            po = CType(frmCaller, frmPOReceive)
            po.txtPO.Text = id
            po.txtPO.Focus()
            ' A carriage-return KeyPress is sent to the caller's entry handler, so it loads the
            ' document as if the user had typed it and pressed Enter. The handler must be
            ' reachable from this form.
            po.txtPO_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        ElseIf frmCaller.GetType.ToString.EndsWith("frmReceivePreReceivedAssets") Then
            prePO = CType(frmCaller, frmReceivePreReceivedAssets)
            prePO.txtPO.Text = id
            prePO.txtPO.Focus()
            ' Same hand-off, through that form's own KeyPress handler.
            prePO.txtPO_KeyPress_1(Nothing, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        ElseIf frmCaller.GetType.ToString.EndsWith("frmPickOrder") Then
            porder = CType(frmCaller, frmPickOrder)
            porder.txtORD.Text = id
            porder.txtORD.Focus()
            ' Picking forms take the id in txtORD, and the same simulated Enter is sent.
            porder.txtORD_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        ElseIf frmCaller.GetType.ToString.EndsWith("frmWavePickOrders") Then
            wpOrder = CType(frmCaller, frmWavePickOrders)
            wpOrder.txtORD.Text = id
            wpOrder.txtORD.Focus()
            wpOrder.txtORD_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        ElseIf frmCaller.GetType.ToString.EndsWith("frmPickPrePickedAssets") Then
            pppOrder = CType(frmCaller, frmPickPrePickedAssets)
            pppOrder.txtORD.Text = id
            pppOrder.txtORD.Focus()
            pppOrder.txtORD_KeyPress(Nothing, New System.Windows.Forms.KeyPressEventArgs(vbCr))
        ElseIf frmCaller.GetType.ToString.EndsWith("frmShipping") Then
        ElseIf frmCaller.GetType.ToString.EndsWith("frmDynamicInput") Then
            ' frmDynamicInput takes the id in txtEntry, and its OK handler is called directly with
            ' Nothing arguments.
            fcb = CType(frmCaller, frmDynamicInput)
            fcb.txtEntry.Text = id
            fcb.txtEntry.Focus()
            fcb.btnOk_Click(Nothing, Nothing)
        End If

        Windows.Forms.Cursor.Current = Cursors.Default
        ' Reached only when no error occurred; a failed hand-off skips Close, so the lookup stays
        ' open.
        Me.Close()
        Exit Sub
ErrorHandler:
        Windows.Forms.Cursor.Current = Cursors.Default
        ' Error 9 gets the "no transaction selected" message; all other numbers show number and
        ' description.
        Select Case (Err.Number)
            Case 9
                MsgBox("There are no transactions or you need to select a transaction to continue.", MsgBoxStyle.Exclamation)
            Case Else
                MsgBox(Err.Number & "=" & Err.Description)
        End Select
    End Sub

    ''' <summary>
    ''' Enter in the part combo runs the part lookup; Handled stops the combo from also processing
    ''' the key.
    ''' </summary>
    Private Sub cmbPart_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPart.KeyPress
        If e.KeyChar = vbCr Then
            btnPartLookup_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the vendor combo runs the vendor lookup and consumes the key.
    ''' </summary>
    Private Sub cmbVendor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = vbCr Then
            btnVendorLookup_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter in the client combo moves focus to the vendor combo when that combo is visible;
    ''' otherwise it runs the client lookup.
    ''' </summary>
    Private Sub cmbClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbClient.KeyPress
        If e.KeyChar = vbCr Then
            If cmbVendor.Visible Then
                cmbVendor.Focus()
            Else
                btnClientLookup_Click(Nothing, Nothing)
            End If
            e.Handled = True
        End If
    End Sub

    Private Sub DateTimePicker1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles DateTimePicker1.KeyPress
        ' Chr(Keys.Enter) is character 13, the same carriage return the other handlers compare
        ' with vbCr.
        If e.KeyChar = Chr(Keys.Enter) Then
            btnOpenLookup_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Accepts only exact MM/dd/yyyy text within 200 years of now, e.g. "3/5/2024" fails because
    ''' single-digit month and day don't match the pattern. Only FormatException is caught here; any
    ''' other exception goes to the caller's Try block.
    ''' </summary>
    Private Function ValidateDate() As Boolean
        Try
            Dim tDate As DateTime = DateTime.ParseExact(DateTimePicker1.Text, "MM/dd/yyyy", CultureInfo.InvariantCulture)

            If (tDate > Now.AddYears(200)) OrElse (tDate < Now.AddYears(-200)) Then
                PlaySound(BAD_SOUND)
                MsgBox("Unreasonable Date. Use mm/dd/yyyy")
                DateTimePicker1.Focus()
                Return False
            End If
        Catch oex As FormatException
            PlaySound(BAD_SOUND)
            MsgBox("Invalid Date. Use mm/dd/yyyy")
            DateTimePicker1.Focus()
            Return False
        End Try
        Return True
    End Function

    ''' <summary>
    ''' These buttons only set the picker text, counting back from the login date; the search runs
    ''' on Enter or btnOpenLookup.
    ''' </summary>
    Private Sub btnLast1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast1.Click
        DateTimePicker1.Text = dtToday.AddDays(-1).ToString("MM/dd/yyyy")
    End Sub

    Private Sub btnLast7_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast7.Click
        DateTimePicker1.Text = dtToday.AddDays(-7).ToString("MM/dd/yyyy")
    End Sub

    Private Sub btnLast30_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnLast30.Click
        DateTimePicker1.Text = dtToday.AddDays(-30).ToString("MM/dd/yyyy")
    End Sub

    ''' <summary>
    ''' Tabs are compared by IndexOf because Load may have removed the vendor tab and shifted the
    ''' indices.
    ''' </summary>
    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged
        Windows.Forms.Cursor.Current = Cursors.WaitCursor

        If TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabClient) Then
            If Not bClientLoaded Then
                ' The flag is set before the fetch, so later visits reuse the bound list without
                ' calling the service again.
                bClientLoaded = True
                Dim clients As New DataSet
                ' The client list is requested for the current direction, so outbound and
                ' receiving modes may get different clients.
                clients = oClient.ClientListOpen(isReceiving)
                cmbClient.ValueMember = "ClientID"
                cmbClient.DisplayMember = "ClientName"
                cmbClient.DataSource = clients.Tables(0)
            End If
            cmbClient.Focus()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabVendor) Then
            If Not bVendorLoaded Then
                bVendorLoaded = True
                Dim vendor As New DataSet
                ' The vendor list is fetched with no direction argument.
                vendor = oVendor.VendorListOpen()
                cmbVendor.ValueMember = "VendorID"
                cmbVendor.DisplayMember = "VendorName"
                cmbVendor.DataSource = vendor.Tables(0)
            End If
            cmbVendor.Focus()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabPart) Then
            cmbPart.Focus()
        ElseIf TabControl1.SelectedIndex = TabControl1.TabPages.IndexOf(Me.tabOpenOrds) Then
            DateTimePicker1.Focus()
        End If

        Windows.Forms.Cursor.Current = Cursors.Default
    End Sub

#Region "Interface"
    ''' <summary>
    ''' Every key press on the form is passed to CallFormKeyDown.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        Call CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Implements the shared interface's escape action by closing the form.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
#End Region
End Class
