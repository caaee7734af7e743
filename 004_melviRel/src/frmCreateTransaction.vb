' Drives a three-panel wizard that collects a transaction's header and part lines on the device
' and then saves them through web service calls. Panels are shown by moving them to Left 8 and
' hidden at -500, while intActivePanel tracks the step. Next and Back change that step, and a
' fourth step runs CreateDocument instead of showing a panel. Client text boxes are checked
' against the client service, then locked, and their location combos are filled; part lines build
' up in the in-memory dsDetail table and its grid. CreateDocument creates the header once, sends
' lines from intDetailsSent onward, and only then sets dblActiveTransactionID, which the Closing
' handler reads to decide whether to warn about unsaved work.
Imports System.Web.Services
Imports System.Web.Services.Protocols
Imports OpenNETCF
Imports OpenNETCF.Windows.Forms

Public Class frmCreateTransaction
    Implements frmBaseInterface

    ''' <summary>
    ''' Top menu with only a Close button; the constructor hands it to SystemUtil.PreFormatWindow
    ''' together with the form.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(TopMenu.Buttons.Close)

    ''' <summary>
    ''' Stays -1 until CreateDocument has sent every detail line; the Closing handler treats -1 as
    ''' unsaved and asks before closing, and each new detail row copies this value into its
    ''' DocumentID column.
    ''' </summary>
    Dim dblActiveTransactionID As Double = -1
    ''' <summary>
    ''' -1 means no header exists yet; once CreateTransactionDocument returns an ID it is kept, so a
    ''' second Finish press after a failure reuses the same header instead of creating another.
    ''' </summary>
    Dim dblHeaderID As Double = -1
    ''' <summary>
    ''' Count of dsDetail rows already sent, which is also the index of the next row to send.
    ''' </summary>
    Dim intDetailsSent As Int32 = 0
    ''' <summary>
    ''' Current wizard step: 1 to 3 are the panels, and 4 means Finish was pressed and
    ''' CreateDocument runs.
    ''' </summary>
    Dim intActivePanel As Int16
    ''' <summary>
    ''' Holds the single TransactionDetail table built by CreateDetailDataset; all code here reaches
    ''' it as Tables(0).
    ''' </summary>
    Dim dsDetail As New DataSet
    Dim Debug As Boolean = True
    Dim strScanResult As String
    Dim ctlActiveControl As TextBox
    ''' <summary>
    ''' Service proxies created along with the form and reused by every service call it makes.
    ''' </summary>
    Dim oTransaction As WELMETEC_Transactions.transactions = WS.Transactions()
    Dim oClient As WELMETEC_Client.client_location = WS.Client()
    Dim oParts As WELMETEC_Parts.parts = WS.Parts()
    Dim oVendor As WELMETEC_Vendor.vendor = WS.Vendor()

#Region " Constructors "

    Public Sub New()

        MyBase.New()

        Cursor.Current = Cursors.WaitCursor

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Clears the vendor selection; the vendor list itself is bound later, in the Load handler.
        cmbVendor.SelectedIndex = -1

        'Format Window
        SystemUtil.PreFormatWindow(Me, menTop)

    End Sub

#End Region 'Constructors


#Region " Methods "

    Public Sub CreateDocument()

        Cursor.Current = Cursors.WaitCursor

        Dim dblPartID As Double

        Try

            'check that field on form entered correctly
            If cmbTOLocation.SelectedIndex = -1 Then
                MsgBox("You will need to select a receiving client (such as DEPOT) before saving this transaction.")
                ' Validation failures bring panel 3 back on screen, because btnNext_Click hid
                ' every panel before calling here; intActivePanel stays 4, so the next Finish
                ' press (4 becomes 5, clamped back to 4) runs this method again.
                pnl3.Left = 8
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'check for part detail
            If dsDetail.Tables(0).Rows.Count = 0 Then
                MsgBox("You will need to add detail records before saving this transaction.", MsgBoxStyle.Critical)
                pnl3.Left = 8
                Cursor.Current = Cursors.Default
                Exit Sub
            End If

            'check for vendor
            If Not IsNothing(cmbFROMLocation.SelectedValue) Then

                ' When a FROM location has been picked, the vendor combo's value is set to -1
                ' ahead of the header call, which passes both the vendor and the FROM location
                ' values.
                cmbVendor.SelectedValue = -1

            End If

            'create document
            If dblHeaderID = -1 Then
                ' Only the first successful pass creates a header; the returned ID is used for
                ' every detail call, including those made on a later retry.
                dblHeaderID = oTransaction.CreateTransactionDocument( _
                    "", _
                    cmbTOLocation.SelectedValue, _
                    txtCustomerPO.Text, _
                    cmbDocType.SelectedValue, _
                    cmbVendor.SelectedValue, _
                    cmbFROMLocation.SelectedValue _
                )
            End If

            'add detail records
            Dim dr As DataRow
            ' There is one web call per detail line. If a call fails partway, the catch reports
            ' it; the header and the lines already sent are kept for the next Finish press, and
            ' the ID stays -1 so closing still prompts.
            For intRow As Int32 = intDetailsSent To dsDetail.Tables(0).Rows.Count - 1

                dr = dsDetail.Tables(0).Rows(intRow)
                dblPartID = oTransaction.AddTransactionDetail(dblHeaderID, dr("PartID"), dr("QTY"))
                ' Advanced after each successful call, so a retry restarts at the first unsent
                ' row. For example, with 5 rows and a failure on index 2, the count is 2 and the
                ' next pass sends indexes 2 to 4.
                intDetailsSent = intRow + 1

            Next

            ' Set only after every line is sent and before Me.Close below, so the Closing handler
            ' sees a saved transaction and does not prompt.
            dblActiveTransactionID = dblHeaderID

            'Load the PO
            Dim strPONum As String
            ' The document number for the new header is fetched, shown to the user, and handed to
            ' a new frmPOReceive form, which is shown before this form closes.
            strPONum = oTransaction.DocumentNumber(dblActiveTransactionID)
            MsgBox(strPONum)

            Dim frmPOReceive As New frmPOReceive()
            frmPOReceive.TransactionNumber = strPONum
            frmPOReceive.Show()
            Me.Close()

            Cursor.Current = Cursors.Default

        Catch ex As Exception

            Cursor.Current = Cursors.Default
            ' Shows the VB error number and description; the form stays open so Finish can be
            ' pressed again.
            MsgBox(Err.Number & "=" & Err.Description)

        End Try

    End Sub

    'Open Lookup
    Private Function LoadClientTOFilter() As String

        ' Opens the client lookup without waiting for it, telling it which text box receives the
        ' chosen client and which form called it.
        Dim frmClientFilter As New frmClientFilter()

        frmClientFilter.SetSenderResultTextBox = txtTOClient
        frmClientFilter.SetCaller = Me

        frmClientFilter.Show()

    End Function

    'Open Lookup
    Private Function LoadClientFROMFilter() As String

        ' Same lookup as LoadClientTOFilter, but the result goes to the FROM client text box.
        Dim frmClientFilter As New frmClientFilter()

        frmClientFilter.SetSenderResultTextBox = txtFROMClient
        frmClientFilter.SetCaller = Me

        frmClientFilter.Show()

    End Function

    Private Sub LoadFROMLocationDropDown()

        Cursor.Current = Cursors.WaitCursor

        'CHECKS
        If txtFROMClient.Text = "" Then
            ' An empty client box takes the focus back with the error sound, and nothing is
            ' loaded.
            txtFROMClient.Focus()
            SystemUtil.PlaySound(BAD_SOUND)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        ' IsClient returning 0 means the typed text matched no client, so the lookup form opens
        ' for the user to pick one instead.
        If oClient.IsClient(txtFROMClient.Text) = 0 Then
            LoadClientFROMFilter()
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'global textbox
        txtFROMClient.ReadOnly = True
        ' Once the client is accepted, the text box is made read-only and the lookup picture is
        ' hidden, so the client can no longer be changed on this form.
        picFromFilter.Hide()

        Dim dsClientLocations As DataSet
        ' The typed text is turned into a client ID, and that client's locations become the
        ' combo's rows, showing LocationName and giving LocationID as SelectedValue.
        dsClientLocations = oClient.LocationList(oClient.GetClientID(txtFROMClient.Text))

        cmbFROMLocation.DisplayMember = "LocationName"
        cmbFROMLocation.ValueMember = "LocationID"
        cmbFROMLocation.DataSource = dsClientLocations.Tables(0)

        cmbFROMLocation.Focus()

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Mirror of LoadFROMLocationDropDown for the receiving side; CreateDocument refuses to save
    ''' until a TO location is chosen here.
    ''' </summary>
    Private Sub LoadTOLocationDropDown()

        Cursor.Current = Cursors.WaitCursor

        'CHECKS
        If txtTOClient.Text = "" Then
            txtTOClient.Focus()
            SystemUtil.PlaySound(BAD_SOUND)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        If oClient.IsClient(txtTOClient.Text) = 0 Then
            LoadClientTOFilter()
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        'global textbox
        txtTOClient.ReadOnly = True
        picToFilter.Hide()

        Dim dsClientLocations As DataSet
        dsClientLocations = oClient.LocationList(oClient.GetClientID(txtTOClient.Text))

        cmbTOLocation.DisplayMember = "LocationName"
        cmbTOLocation.ValueMember = "LocationID"
        cmbTOLocation.DataSource = dsClientLocations.Tables(0)

        cmbTOLocation.Focus()

        Cursor.Current = Cursors.Default

    End Sub

    Private Sub LoadDropDownLists()

        Dim dsParts As New DataSet
        Dim dsDocTypes As New DataSet
        Dim dsLocations As New DataSet
        Dim dsVendor As New DataSet
        Dim dsClient As New DataSet

        ' Three service calls fill the part, document type and vendor combos; each binds the first
        ' table of the returned DataSet, using the named columns as display text and value.
        Cursor.Current = Cursors.WaitCursor

        'get transaction types
        dsDocTypes = oTransaction.DeviceTransactionTypes()

        'get parts list
        dsParts = oParts.SimplePartNumberList()

        'get vendor list
        dsVendor = oVendor.VendorList()

        'load cmb
        cmbPartNumber.DisplayMember = "PartName"
        cmbPartNumber.ValueMember = "PartID"
        cmbPartNumber.DataSource = dsParts.Tables(0)

        'load cmb
        cmbDocType.DisplayMember = "DocumentType"
        cmbDocType.ValueMember = "DocTypeID"
        cmbDocType.DataSource = dsDocTypes.Tables(0)

        'load cmb
        cmbVendor.DisplayMember = "VendorName"
        cmbVendor.ValueMember = "VendorID"
        cmbVendor.DataSource = dsVendor.Tables(0)

        Cursor.Current = Cursors.Default

    End Sub

    ''' <summary>
    ''' Hides every panel, advances the step and shows the matching panel; the button reads Finish
    ''' on panel 3. For example, Finish on panel 3 moves the step to 4 and calls CreateDocument; if
    ''' that stops on validation, another press goes to 5, is clamped to 4, and calls CreateDocument
    ''' again.
    ''' </summary>
    Private Sub btnNext_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNext.Click

        'hide all panels
        pnl1.Left = -500
        pnl2.Left = -500
        pnl3.Left = -500

        'increment panel
        intActivePanel = intActivePanel + 1

        'check
        If intActivePanel = 5 Then
            intActivePanel = 4
        End If

        Select Case intActivePanel
            Case 1
                'show panel
                pnl1.Left = 8
                btnNext.Text = "Next >"
            Case 2
                'show panel
                pnl2.Left = 8
                txtTOClient.Focus()
                btnNext.Text = "Next >"
            Case 3
                'show panel
                pnl3.Left = 8
                cmbPartNumber.Focus()
                btnNext.Text = "Finish"
            Case 4
                CreateDocument()
        End Select

    End Sub

    ''' <summary>
    ''' Acts on the control stored in ctlActiveControl by comparing its index within the active
    ''' panel's control list. On panel 1, a known FROM client is locked and its locations are
    ''' loaded, while an unknown one is left as typed.
    ''' </summary>
    Private Sub NextControl()

        'declare
        Dim cnt As Int32
        Dim dsClient As DataSet
        Dim dsClientLocations As DataSet

        Select Case intActivePanel

            Case 1

                cnt = pnl1.Controls.IndexOf(ctlActiveControl)

                Select Case cnt
                    Case pnl1.Controls.IndexOf(txtFROMClient)

                        Cursor.Current = Cursors.WaitCursor

                        'check against client list
                        If oClient.IsClient(txtFROMClient.Text) = 0 Then
                            'client not found
                        Else
                            'global textbox
                            txtFROMClient.ReadOnly = True
                            picFromFilter.Hide()

                            'get locations by client ID
                            dsClientLocations = oClient.LocationList(oClient.GetClientID(txtFROMClient.Text))

                            'load combo
                            cmbFROMLocation.DisplayMember = "LocationName"
                            cmbFROMLocation.ValueMember = "LocationID"
                            cmbFROMLocation.DataSource = dsClientLocations.Tables(0)

                            cmbFROMLocation.Focus()

                        End If

                        Cursor.Current = Cursors.Default

                End Select

            Case 2

                cnt = pnl2.Controls.IndexOf(ctlActiveControl)

                Select Case cnt

                    Case Me.Controls.IndexOf(txtTOClient)

                        Cursor.Current = Cursors.WaitCursor

                        'check against client list
                        If oClient.IsClient(txtTOClient.Text) = 0 Then
                            'client not found
                        Else
                            'global textbox
                            txtTOClient.ReadOnly = True
                            picToFilter.Hide()

                            'get locations by client ID
                            dsClientLocations = oClient.LocationList(oClient.GetClientID(txtTOClient.Text))

                            'load combo
                            cmbTOLocation.DisplayMember = "LocationName"
                            cmbTOLocation.ValueMember = "LocationID"
                            cmbTOLocation.DataSource = dsClientLocations.Tables(0)

                            cmbTOLocation.Focus()

                        End If

                        Cursor.Current = Cursors.Default

                End Select

            Case 3

                cnt = pnl3.Controls.IndexOf(ctlActiveControl)

                Select Case cnt

                    Case Me.Controls.IndexOf(txtTOClient)

                        'move the focus
                        btnNext.Focus()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' Builds the TransactionDetail schema that btnAddDetail_Click fills and CreateDocument reads
    ''' by column name; the table name also serves as the grid's table style mapping name.
    ''' </summary>
    Private Sub CreateDetailDataset()

        'clear data
        dsDetail.Clear()

        'declare
        Dim dt As New DataTable
        Dim dcDocID As New DataColumn
        Dim dcPart As New DataColumn
        Dim dcPartName As New DataColumn
        Dim dcQTY As New DataColumn

        'define table
        dt.TableName = "TransactionDetail"

        'define DocumentID
        dcDocID.DataType = System.Type.GetType("System.Double")
        dcDocID.ColumnName = "DocumentID"
        dcDocID.Caption = "DocumentID"
        dt.Columns.Add(dcDocID)

        'define PartID
        dcPart.DataType = System.Type.GetType("System.Double")
        dcPart.ColumnName = "PartID"
        dcPart.Caption = "PartID"
        dt.Columns.Add(dcPart)

        'define PartName
        dcPartName.DataType = System.Type.GetType("System.String")
        dcPartName.ColumnName = "PartName"
        dcPartName.Caption = "PartName"
        dt.Columns.Add(dcPartName)

        'define QTY
        dcQTY.DataType = System.Type.GetType("System.Double")
        dcQTY.ColumnName = "QTY"
        dcQTY.Caption = "QTY"
        dt.Columns.Add(dcQTY)

        'add table to ds
        dsDetail.Tables.Add(dt)

    End Sub

    Private Sub frmCreateTransaction_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        'Format Window
        SystemUtil.FormatWindow(Me)

        'initialize
        intActivePanel = 1
        ' Panel 1 starts visible and the other two are parked off screen; the detail table is
        ' built before anything can add a line to it.
        pnl1.Left = 8
        pnl2.Left = -500
        pnl3.Left = -500

        'create detail data
        CreateDetailDataset()

        'load combos
        LoadDropDownLists()

        'set focus
        cmbDocType.Focus()

        ' Both lookup pictures get the same drawn lookup image.
        picFromFilter.Image = Common.DrawLookup()
        picToFilter.Image = Common.DrawLookup()

    End Sub

    ''' <summary>
    ''' Runs on every close, including Me.Close in CreateDocument and FormEscape; only an unsaved
    ''' transaction prompts, and answering No cancels the close.
    ''' </summary>
    Private Sub frmCreateTransaction_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        If dblActiveTransactionID = -1 Then
            Dim intResult As Int32 = MsgBox("This transaction has not been saved, are you sure you want to exit this screen?", MsgBoxStyle.YesNo Or MsgBoxStyle.Exclamation)

            If intResult = MsgBoxResult.No Then
                e.Cancel = True
            End If

        End If

    End Sub

    ''' <summary>
    ''' The lookup pictures run the full location loader, which, unlike the Enter key handlers,
    ''' opens the client lookup when the typed text is not a client.
    ''' </summary>
    Private Sub picToFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picToFilter.Click

        LoadTOLocationDropDown()

    End Sub

    Private Sub picFromFilter_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picFromFilter.Click

        LoadFROMLocationDropDown()

    End Sub

    ''' <summary>
    ''' Steps back one panel, never below 1. From step 4, after a Finish attempt, it returns to
    ''' panel 3, and every case resets the button text to Next &gt;.
    ''' </summary>
    Private Sub btnBack_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBack.Click

        'hide all panels
        pnl1.Left = -500
        pnl2.Left = -500
        pnl3.Left = -500

        'decrement panel
        intActivePanel = intActivePanel - 1

        'check
        If intActivePanel = 0 Then
            intActivePanel = 1
        End If

        Select Case intActivePanel
            Case 1
                'show panel
                pnl1.Left = 8
                btnNext.Text = "Next >"
            Case 2
                'show panel
                pnl2.Left = 8
                btnNext.Text = "Next >"
            Case 3
                'show panel
                pnl3.Left = 8
                btnNext.Text = "Next >"
            Case 4

        End Select

    End Sub

    Private Sub btnAddDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnAddDetail.Click

        'check field for number
        If Not IsNumeric(numQTY.Text) Then
            ' Text that IsNumeric rejects gets the focus back and the error sound, and no row is
            ' added.
            numQTY.Focus()
            SystemUtil.PlaySound(BAD_SOUND)
            Cursor.Current = Cursors.Default
            Exit Sub
        End If

        Dim dr As DataRow = dsDetail.Tables(0).NewRow

        ' Rows added before saving carry -1 here; CreateDocument sends lines using dblHeaderID,
        ' not this column.
        dr("DocumentID") = dblActiveTransactionID
        ' PartID is the selected part's value, and PartName is the text shown in the combo, which
        ' the grid displays.
        dr("PartID") = cmbPartNumber.SelectedValue
        dr("PartName") = cmbPartNumber.Text
        dr("QTY") = numQTY.Text

        dsDetail.Tables(0).Rows.Add(dr)

        'load grid
        dgPartList.DataSource = dsDetail.Tables(0)
        ' Rebinding and setting the mapping name to TransactionDetail makes the grid's first table
        ' style apply to the detail table.
        dgPartList.TableStyles(0).MappingName = dsDetail.Tables(0).TableName

    End Sub

    Private Sub btnRemoveDetail_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnRemoveDetail.Click

        ' An empty table does nothing; otherwise the row at the grid's current row index is
        ' removed and the grid is rebound.
        If dsDetail.Tables(0).Rows.Count < 1 Then
            Exit Sub
        Else
            dsDetail.Tables(0).Rows.Remove(dsDetail.Tables(0).Rows(dgPartList.CurrentRowIndex))

            'load grid
            dgPartList.DataSource = dsDetail.Tables(0)
            dgPartList.TableStyles(0).MappingName = dsDetail.Tables(0).TableName

        End If

    End Sub

#End Region 'Methods


#Region " EVENTS "

    ''' <summary>
    ''' The vendor and client radio buttons act as a pair: checking one enables its panel, disables
    ''' the other panel and unchecks the other button, whose own handler then does nothing because
    ''' it is no longer checked.
    ''' </summary>
    Private Sub radVendor_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radVendor.CheckedChanged

        If radVendor.Checked Then

            pnlClient.Enabled = False
            pnlVendor.Enabled = True

            radClient.Checked = False

        End If

    End Sub

    Private Sub radClient_CheckedChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles radClient.CheckedChanged

        If radClient.Checked Then

            pnlVendor.Enabled = False
            pnlClient.Enabled = True

            radVendor.Checked = False

        End If

    End Sub


#Region "   KEY PRESS"

    Private Sub cmbDocType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbDocType.KeyPress

        ' Enter moves through the fields in a fixed order, and each handler marks the key as
        ' handled so the control does no default Enter processing.
        If e.KeyChar = ChrW(Keys.Enter) Then

            txtFROMClient.Focus()
            e.Handled = True

        End If

    End Sub

    Sub txtFROMClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFROMClient.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            ' With no FROM client typed, Enter skips to the vendor combo.
            If txtFROMClient.Text = "" Then

                cmbVendor.Focus()
                e.Handled = True

            Else

                Cursor.Current = Cursors.WaitCursor

                ' Unlike LoadFROMLocationDropDown, an unknown client here opens no lookup; the
                ' text stays editable and the focus stays where it is.
                If oClient.IsClient(txtFROMClient.Text) = 0 Then
                    'client not found
                Else
                    'global textbox
                    txtFROMClient.ReadOnly = True
                    picFromFilter.Hide()

                    'get locations by client ID
                    Dim dsClientLocations As DataSet = oClient.LocationList(oClient.GetClientID(txtFROMClient.Text))

                    'load combo
                    cmbFROMLocation.DisplayMember = "LocationName"
                    cmbFROMLocation.ValueMember = "LocationID"
                    cmbFROMLocation.DataSource = dsClientLocations.Tables(0)

                    cmbFROMLocation.Focus()

                End If

                Cursor.Current = Cursors.Default
                e.Handled = True

            End If

        End If

    End Sub

    Private Sub cmbFROMLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbFROMLocation.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            ' btnNext_Click ignores its event arguments, so passing Nothing advances the wizard
            ' just as a button press would.
            btnNext_Click(Nothing, Nothing)
            e.Handled = True

        End If

    End Sub

    Private Sub cmbVendor_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbVendor.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            btnNext_Click(Nothing, Nothing)
            e.Handled = True

        End If

    End Sub

    Sub txtTOClient_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtTOClient.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            Cursor.Current = Cursors.WaitCursor

            ' There is no empty-text check here, so an empty box goes straight to IsClient.
            If oClient.IsClient(txtTOClient.Text) = 0 Then
                'client not found
            Else
                'global textbox
                txtTOClient.ReadOnly = True
                picToFilter.Hide()

                'get locations by client ID
                Dim dsClientLocations As DataSet = oClient.LocationList(oClient.GetClientID(txtTOClient.Text))

                'load combo
                cmbTOLocation.DisplayMember = "LocationName"
                cmbTOLocation.ValueMember = "LocationID"
                cmbTOLocation.DataSource = dsClientLocations.Tables(0)

                cmbTOLocation.Focus()

            End If

            Cursor.Current = Cursors.Default
            e.Handled = True

        End If

    End Sub

    Private Sub cmbTOLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbTOLocation.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            ' After the TO location is chosen, Enter moves on to the customer PO box, whose own
            ' Enter advances to the next panel.
            txtCustomerPO.Focus()
            e.Handled = True

        End If

    End Sub

    Private Sub txtCustomerPO_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomerPO.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            btnNext_Click(Nothing, Nothing)
            e.Handled = True

        End If

    End Sub

    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            numQTY.Focus()
            e.Handled = True

        End If

    End Sub

    Private Sub numQTY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles numQTY.KeyPress

        If e.KeyChar = ChrW(Keys.Enter) Then

            ' Enter in the quantity box adds the line just as the Add button would, including the
            ' numeric check.
            btnAddDetail_Click(Nothing, Nothing)
            e.Handled = True

        End If

    End Sub

#End Region 'KEY PRESS

#End Region ' EVENTS

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        ' Key presses on the form itself are passed, along with this form, to
        ' SystemUtil.CallFormKeyDown.
        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape

        ' Closing here still goes through the Closing handler, so an unsaved transaction prompts
        ' first.
        Me.Close()

    End Sub

End Class
