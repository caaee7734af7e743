' Turns a scanned document into a FedEx shipment. The constructor loads the document's shipping
' row, Load and the shipper selection fill the combos and the address boxes, and the Create button
' builds and sends the requests. CreateShipment sends a master request for package 1, then one
' child request for each further package, tied to the master's tracking number. Every request is
' built by the same chain: SetFedExShipmentDetails calls SetSender, SetRecipient, SetPayment,
' SetLabelDetails and, when needed, customs, and SetPackageLineItems then adds the package and
' COD. These steps share dsDocShipInfo, dsAccountInfo, dvSelectedAccount and FedExMasterRequest,
' so the account view and the master request must be set before any child is built. Master labels
' are stored and printed, child labels are only printed.
Option Explicit On

Imports System.Text
Imports System.Web.Services.Protocols

Public Class frmCreateShipment : Inherits System.Windows.Forms.Form : Implements frmBaseInterface

    ''' <summary>
    ''' The top menu offers only a Close button and is passed to SystemUtil.PreFormatWindow in the
    ''' constructor.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)

    ''' <summary>
    ''' Set only in CreateShipment's FedEx branch. It is kept so CreateChildShipmentRequest can
    ''' reuse its authentication, client detail and version for every child request.
    ''' </summary>
    Private FedExMasterRequest As Ship_FedEx.ProcessShipmentRequest

    'Database object variables...    
    Private oShipping As WELMETEC_Shipping.shipping = WS.Shipping
    ' Dataset holds the Available Shipers/Accounts info...
    Dim dsAccountInfo As System.Data.DataSet
    ' Row info for the selected Shipping Account
    Dim dvSelectedAccount As DataView
    ' Document name from the barcode passed in...
    Private sDocName As String
    ''' <summary>
    ''' Document id taken from the first row of dsDocShipInfo. InsertCartonWithLbl receives it so
    ''' stored cartons attach to this document. It stays 0 if the constructor fails.
    ''' </summary>
    Private iDocId As Integer
    ''' <summary>
    ''' Table 0, row 0 supplies the ship type, contact, client name and address. The constructor,
    ''' Load and the shipper handler all read row 0 directly.
    ''' </summary>
    Private dsDocShipInfo As DataSet
    ''' <summary>
    ''' Starts at 1 and is overwritten from the quantity box at the start of CreateShipment. It
    ''' sizes the child reply array and bounds the child loop.
    ''' </summary>
    Private TotalQtyOfPackages As Integer = 1

    ''' <summary>
    ''' Looks up the document's shipping row by name before the form is shown. If the lookup fails
    ''' or returns no row, Rows(0) throws, a message box reports it, and the form still opens with
    ''' iDocId at 0.
    ''' </summary>
    Public Sub New(ByVal DocName As String)

        MyBase.New()
        InitializeComponent()

        Try
            SystemUtil.PreFormatWindow(Me, menTop)
            sDocName = DocName
            dsDocShipInfo = oShipping.GetDocShippingInfo(sDocName)
            iDocId = CInt(dsDocShipInfo.Tables(0).Rows(0).Item("DocumentID"))
            Me.Height = 312

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.New(): " & ex.Message)

        End Try
    End Sub

    Private Sub frmCreateShipment_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        Try
            SystemUtil.FormatWindow(Me)
            Me.lblDocNumber.Text = Me.sDocName

            Dim dsShipp As DataSet = oShipping.GetShippers()
            ' Bind the Shippers to the Shipper combo box
            cmbShipper.DisplayMember = "ShipperName"
            cmbShipper.ValueMember = "ShipperId"
            ' DisplayMember and ValueMember are set before DataSource, so the combo shows shipper
            ' names while SelectedValue returns ShipperId. The shipper handler needs that id to
            ' filter accounts.
            cmbShipper.DataSource = dsShipp.Tables(0)

            If (Me.dsDocShipInfo.Tables(0).Rows.Count > 0) Then
                ' CStr throws on DBNull, so a missing ship type leaves the label with its designer
                ' text instead of failing Load.
                If (Not (Me.dsDocShipInfo.Tables(0).Rows(0).Item("ShipType") Is System.DBNull.Value)) Then
                    Me.lblShipType.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("ShipType"))
                End If
            End If

            ' This text matches no explicit Case in SetLabelDetails, so it falls to Case Else and
            ' requests STOCK_4X675_LEADING_DOC_TAB.
            Me.cmbLabelType.Text = "4X6.75 LEADING TAB"

            ' CStr throws on a DBNull contact, and the empty Catch leaves both boxes as they were.
            ' The phone is read first, so a null phone also skips the name, while a null name
            ' keeps the phone already set.
            Try
                txtPhone.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("ContactPhone"))
                txtAttn.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("ContactName"))
            Catch exInner As Exception
                'most response dont have a contact info, but if they do, use it
            End Try

            ' The ship date defaults to today; SetFedExShipmentDetails sends it as ShipTimestamp.
            dtShipDate.Value = Date.Today

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.Load(): " & ex.Message)

        End Try
    End Sub

    ''' <summary>
    ''' The phone must be non-blank after trimming before anything is sent. The dialog result is OK
    ''' whenever CreateShipment returns without throwing, even if it showed FedEx error messages. It
    ''' is Abort when CreateShipment throws, for example on a non-numeric quantity. The form closes
    ''' in every case.
    ''' </summary>
    Private Sub cmdCreate_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCreate.Click

        If txtPhone.Text.Trim.Length = 0 Then
            MsgBox("Phone is Required.")
            Exit Sub
        End If

        Try
            CreateShipment()
            Me.DialogResult = DialogResult.OK

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.cmdCreate_Click() - CreateShipment() call: " & ex.Message)
            Me.DialogResult = DialogResult.Abort

        End Try

        Me.Close()

    End Sub

    ''' <summary>
    ''' Also reached through FormEscape with Nothing for both arguments, which this handler never
    ''' reads.
    ''' </summary>
    Private Sub cmdCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Checking COD enables the amount box with 0.00, so SetCOD's CDec has a number to parse unless
    ''' the user changes it. Unchecking clears and disables the box.
    ''' </summary>
    Private Sub cbCOD_CheckStateChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cbCOD.CheckStateChanged

        If (cbCOD.Checked) Then
            txtCodAmount.Enabled = True
            txtCodAmount.Text = "0.00"
        Else
            txtCodAmount.Enabled = False
            txtCodAmount.Text = String.Empty
        End If

    End Sub

    ''' <summary>
    ''' Runs each time a shipper is chosen. It reloads the whole account table, filters it to that
    ''' shipper, and for FedEx fills the service and packaging combos from fixed tables. It then
    ''' copies the client name and address from the document row and enables those boxes and the
    ''' Create button. If any of those columns is DBNull, CStr throws, and the outer Catch leaves
    ''' the later boxes and Create disabled.
    ''' </summary>
    Private Sub cmbShipper_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbShipper.SelectedValueChanged

        Try

            ' Get the Accounts available for this shipper...
            Dim dvShiperAccounts As DataView
            ' Nothing is loaded while no shipper name is shown in the combo.
            If (Me.cmbShipper Is Nothing) OrElse (Me.cmbShipper.Text Is Nothing) OrElse (Me.cmbShipper.Text = "") Then
                Exit Try
            End If

            ' The full table is kept in dsAccountInfo because CreateShipment filters it again by
            ' account id when building the request.
            Me.dsAccountInfo = Me.oShipping.GetAvailableShippersAndAccountInfo()
            ' With no account rows, the shipper's controls stay disabled and nothing below runs,
            ' including the address fill.
            If (Me.dsAccountInfo.Tables(0).Rows.Count = 0) Then
                MsgBox("There are no accounts setup for this shipper in topShelf.", MsgBoxStyle.Exclamation)
                Exit Try
            Else
                cmbShipMethod.Enabled = True
                cmbPackaging.Enabled = True
                cmbAccount.Enabled = True
                dtShipDate.Enabled = True
                txtPackageQunatity.Enabled = True
            End If
            ' The row filter is built from SelectedValue; for example, ShipperId 2 gives the
            ' filter "ShipperId = 2", so only that shipper's accounts reach the account combo.
            dvShiperAccounts = New DataView(Me.dsAccountInfo.Tables(0), ("ShipperId = " + Me.cmbShipper.SelectedValue.ToString), "", DataViewRowState.CurrentRows)

            Me.cmbAccount.DisplayMember = "ShipperAccountName"
            Me.cmbAccount.ValueMember = "ShipperAccountId"
            Me.cmbAccount.DataSource = dvShiperAccounts

            ' Bind the Shipping Methods(Service types) to the Shipping Mehtod combobox
            Try
                Me.cmbShipMethod.Items.Clear()
                Select Case Me.cmbShipper.Text
                    Case "FedEx"
                        ' Each row pairs a service name with the text of a value later cast to
                        ' Ship_FedEx.ServiceType in SetFedExShipmentDetails. SetRecipient treats
                        ' 8, GROUND_HOME_DELIVERY here, as a residential address.
                        ' SetPackageLineItems switches to freight mode when the name contains
                        ' FREIGHT.
                        Dim dtFedExShipMethods As New DataTable("ShipMethods")
                        dtFedExShipMethods.Columns.Add(New DataColumn("Name"))
                        dtFedExShipMethods.Columns.Add(New DataColumn("iValue"))

                        Dim drTemp As DataRow
                        Dim drTemp1 As DataRow
                        Dim drTemp2 As DataRow
                        Dim drTemp3 As DataRow
                        Dim drTemp4 As DataRow
                        Dim drTemp5 As DataRow
                        Dim drTemp6 As DataRow
                        Dim drTemp7 As DataRow
                        Dim drTemp8 As DataRow

                        drTemp = dtFedExShipMethods.NewRow()
                        drTemp1 = dtFedExShipMethods.NewRow()
                        drTemp2 = dtFedExShipMethods.NewRow()
                        drTemp3 = dtFedExShipMethods.NewRow()
                        drTemp4 = dtFedExShipMethods.NewRow()
                        drTemp5 = dtFedExShipMethods.NewRow()
                        drTemp6 = dtFedExShipMethods.NewRow()
                        drTemp7 = dtFedExShipMethods.NewRow()
                        drTemp8 = dtFedExShipMethods.NewRow()


                        drTemp("Name") = "FEDEX_GROUND"
                        drTemp("iValue") = "6"
                        dtFedExShipMethods.Rows.Add(drTemp)

                        drTemp1("Name") = "PRIORITY_OVERNIGHT"
                        drTemp1("iValue") = "15"
                        dtFedExShipMethods.Rows.Add(drTemp1)

                        drTemp2("Name") = "FIRST_OVERNIGHT"
                        drTemp2("iValue") = "7"
                        dtFedExShipMethods.Rows.Add(drTemp2)

                        drTemp3("Name") = "STANDARD_OVERNIGHT"
                        drTemp3("iValue") = "17"
                        dtFedExShipMethods.Rows.Add(drTemp3)

                        drTemp4("Name") = "FEDEX_2_DAY"
                        drTemp4("iValue") = "2"
                        dtFedExShipMethods.Rows.Add(drTemp4)

                        drTemp5("Name") = "FEDEX_EXPRESS_SAVER"
                        drTemp5("iValue") = "5"
                        dtFedExShipMethods.Rows.Add(drTemp5)

                        drTemp6("Name") = "GROUND_HOME_DELIVERY"
                        drTemp6("iValue") = "8"
                        dtFedExShipMethods.Rows.Add(drTemp6)

                        drTemp7("Name") = "FEDEX_1_DAY_FREIGHT"
                        drTemp7("iValue") = "1"
                        dtFedExShipMethods.Rows.Add(drTemp7)

                        drTemp8("Name") = "FEDEX_2_DAY_FREIGHT"
                        drTemp8("iValue") = "3"
                        dtFedExShipMethods.Rows.Add(drTemp8)

                        Dim drTemp9 As DataRow
                        drTemp9 = dtFedExShipMethods.NewRow()
                        drTemp9("Name") = "FEDEX_3_DAY_FREIGHT"
                        drTemp9("iValue") = "4"
                        dtFedExShipMethods.Rows.Add(drTemp9)

                        Me.cmbShipMethod.DisplayMember = "Name"
                        Me.cmbShipMethod.ValueMember = "iValue"
                        Me.cmbShipMethod.DataSource = dtFedExShipMethods

                    ' UPS and USPS bind no services here; CreateShipment answers those shippers
                    ' with a message instead of building a request.
                    Case "UPS"
                        'not supported yet

                    Case "USPS"
                        'not supported yet

                End Select
            Catch exInner As Exception
                ' A failure while binding services is reported but does not stop the packaging and
                ' address setup below.
                MsgBox("Error In frmCreateShipment.cmbShipper_SelectedValueChanged(): (While binding ShipMethods) " & exInner.Message)
            End Try

            ' Bind the Packaging to the Packaging Combo
            Me.cmbPackaging.Items.Clear()
            Select Case Me.cmbShipper.Text
                Case "FedEx"
                    ' Packaging iValue is cast to Ship_FedEx.PackagingType in
                    ' SetFedExShipmentDetails, so each number is read as a value of that enum.
                    ' YOUR_PACKAGING is the first row added.
                    Dim dtFedExPackaging As New DataTable("Packaging")
                    dtFedExPackaging.Columns.Add(New DataColumn("Name"))
                    dtFedExPackaging.Columns.Add(New DataColumn("iValue"))

                    Dim drTemp As DataRow
                    Dim drTemp1 As DataRow
                    Dim drTemp2 As DataRow
                    Dim drTemp3 As DataRow
                    Dim drTemp4 As DataRow
                    Dim drTemp5 As DataRow
                    Dim drTemp6 As DataRow

                    drTemp = dtFedExPackaging.NewRow()
                    drTemp1 = dtFedExPackaging.NewRow()
                    drTemp2 = dtFedExPackaging.NewRow()
                    drTemp3 = dtFedExPackaging.NewRow()
                    drTemp4 = dtFedExPackaging.NewRow()
                    drTemp5 = dtFedExPackaging.NewRow()
                    drTemp6 = dtFedExPackaging.NewRow()

                    drTemp("Name") = "YOUR_PACKAGING"
                    drTemp("iValue") = "6"
                    dtFedExPackaging.Rows.Add(drTemp)

                    drTemp1("Name") = "FEDEX_10KG_BOX"
                    drTemp1("iValue") = "0"
                    dtFedExPackaging.Rows.Add(drTemp1)

                    drTemp2("Name") = "FEDEX_25KG_BOX"
                    drTemp2("iValue") = "1"
                    dtFedExPackaging.Rows.Add(drTemp2)

                    drTemp3("Name") = "FEDEX_BOX"
                    drTemp3("iValue") = "2"
                    dtFedExPackaging.Rows.Add(drTemp3)

                    drTemp4("Name") = "FEDEX_ENVELOPE"
                    drTemp4("iValue") = "3"
                    dtFedExPackaging.Rows.Add(drTemp4)

                    drTemp5("Name") = "FEDEX_PAK"
                    drTemp5("iValue") = "4"
                    dtFedExPackaging.Rows.Add(drTemp5)

                    drTemp6("Name") = "FEDEX_TUBE"
                    drTemp6("iValue") = "5"
                    dtFedExPackaging.Rows.Add(drTemp6)

                    Me.cmbPackaging.DataSource = dtFedExPackaging
                    Me.cmbPackaging.DisplayMember = "Name"
                    Me.cmbPackaging.ValueMember = "iValue"

                Case "UPS"
                    'not supported yet

                Case "USPS"
                    'not supported yet

            End Select

            ' The client and address come from document row 0 but stay editable. The request uses
            ' whatever text the user leaves in these boxes.
            Me.txtClient.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("ClientName"))
            Me.txtClient.Enabled = True

            ' Any failure reading a sender phone from dvSelectedAccount is ignored, and the phone
            ' box keeps its current text.
            Try
                Me.txtPhone.Text = dvSelectedAccount(0)("SenderPhone").ToString()
            Catch
            End Try
            Me.txtPhone.Enabled = True
            Me.txtAttn.Enabled = True

            Me.txtStreet1.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("Address1"))
            Me.txtStreet1.Enabled = True
            Me.txtStreet2.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("Address2"))
            Me.txtStreet2.Enabled = True
            Me.txtCity.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("City"))
            Me.txtCity.Enabled = True
            Me.txtStateProvence.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("State"))
            Me.txtStateProvence.Enabled = True
            Me.txtZip.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("Zip"))
            Me.txtZip.Enabled = True
            Me.txtCountry.Text = CStr(Me.dsDocShipInfo.Tables(0).Rows(0).Item("Country"))
            Me.txtCountry.Enabled = True

            ' Create is enabled only after every step above has run without an exception.
            cmdCreate.Enabled = True


        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.cmbShipper_SelectedValueChanged(): " & ex.Message)

        End Try

    End Sub

#Region "Create Shipment Routines"
    ''' <summary>
    ''' Builds and sends the FedEx master request for package 1, then one child request for each
    ''' further package, then stores and prints the labels. Other shippers only get a message.
    ''' Errors while sending are shown in message boxes and not rethrown. Only failures outside that
    ''' inner Try, such as a non-numeric quantity, a missing account or a commodity parse error,
    ''' reach cmdCreate_Click.
    ''' </summary>
    Private Sub CreateShipment()

        ' CInt throws on empty or non-numeric text before any request is built.
        TotalQtyOfPackages = CInt(Me.txtPackageQunatity.Text)

        Select Case Me.cmbShipper.Text

            Case "FedEx"

                ' Narrows the account table to the chosen account id. Every setter reads row 0 of
                ' this view, so it must be set before SetFedExShipmentDetails runs.
                Me.dvSelectedAccount = New DataView(Me.dsAccountInfo.Tables(0), ("ShipperAccountId = " & Me.cmbAccount.SelectedValue), "", DataViewRowState.CurrentRows)

                FedExMasterRequest = New Ship_FedEx.ProcessShipmentRequest()

                'Build base request..
                FedExMasterRequest.WebAuthenticationDetail = New melviRel.Ship_FedEx.WebAuthenticationDetail()
                FedExMasterRequest.WebAuthenticationDetail.UserCredential = New melviRel.Ship_FedEx.WebAuthenticationCredential()
                ' Account columns are used as follows: Value3 is the credential key, Value4 the
                ' password, Value1 the account number and Value2 the meter number. Value1 is also
                ' the payor for shipping charges and duties.
                FedExMasterRequest.WebAuthenticationDetail.UserCredential.Key = Me.dvSelectedAccount(0)("Value3").ToString()
                FedExMasterRequest.WebAuthenticationDetail.UserCredential.Password = Me.dvSelectedAccount(0)("Value4").ToString()

                FedExMasterRequest.ClientDetail = New melviRel.Ship_FedEx.ClientDetail()
                FedExMasterRequest.ClientDetail.AccountNumber = Me.dvSelectedAccount(0)("Value1").ToString()
                FedExMasterRequest.ClientDetail.MeterNumber = Me.dvSelectedAccount(0)("Value2").ToString()

                FedExMasterRequest.TransactionDetail = New melviRel.Ship_FedEx.TransactionDetail()
                ' Transaction ids label each request. For a document named D1, the master is "D1 -
                ' Master 1" and child 2 is "D1 - Child 2".
                FedExMasterRequest.TransactionDetail.CustomerTransactionId = sDocName + " - Master 1"

                FedExMasterRequest.Version = New Ship_FedEx.VersionId()

                'Set master request UP TO Package Line Items Level...
                Me.SetFedExShipmentDetails(FedExMasterRequest)
                ' Package 1 always belongs to the master request, so its line item has sequence
                ' "1". The package details dialog shown inside is for that first package.
                Me.SetPackageLineItems(FedExMasterRequest, "1", cbCOD.Checked)

                Dim isCodShipment As Boolean = (cbCOD.Checked)

                Dim shipService As New melviRel.Ship_FedEx.ShipService()

                Try
                    ' MASTER [First Package] : Process Master Shipment...
                    Dim replyMaster As Ship_FedEx.ProcessShipmentReply = shipService.processShipment(FedExMasterRequest)

                    ' Any severity other than ERROR or FAILURE counts as success. Otherwise every
                    ' notification is shown and no child requests or labels follow.
                    If (replyMaster.HighestSeverity <> Ship_FedEx.NotificationSeverityType.ERROR) And (replyMaster.HighestSeverity <> Ship_FedEx.NotificationSeverityType.FAILURE) Then

                        ' Without a first completed package, there is no master tracking number to
                        ' give children, so the whole FedEx case is left.
                        If replyMaster.CompletedShipmentDetail.CompletedPackageDetails(0) Is Nothing Then
                            Exit Select
                        End If

                        ' Holds one slot per child. A quantity of 3 gives upper bound 1, which
                        ' means slots 0 and 1. A quantity of 1 gives upper bound -1, an empty
                        ' array, and the child loop below does not run.
                        Dim replyCollection(Me.TotalQtyOfPackages - 2) As Ship_FedEx.ProcessShipmentReply

                        ' CHILDREN [2 ... X] : Iterate and submit each subsequent child  shipment 
                        For intChildNumber As Integer = 1 To (Me.TotalQtyOfPackages - 1)

                            ' Child n is package n+1 and its reply goes in slot n-1. A Nothing
                            ' request leaves its slot empty. A child with ERROR or FAILURE
                            ' severity shows its notifications but does not stop the remaining
                            ' children.
                            Dim requestChild As Ship_FedEx.ProcessShipmentRequest = CreateChildShipmentRequest(replyMaster, isCodShipment, intChildNumber)
                            If requestChild Is Nothing Then Continue For

                            Dim replyChild As Ship_FedEx.ProcessShipmentReply = shipService.processShipment(requestChild)
                            replyCollection(intChildNumber - 1) = replyChild
                            If (replyChild.HighestSeverity <> Ship_FedEx.NotificationSeverityType.ERROR) And (replyChild.HighestSeverity <> Ship_FedEx.NotificationSeverityType.FAILURE) Then
                                ' DO NOTHING
                            Else

                                For Each notificationChild As Ship_FedEx.Notification In replyChild.Notifications
                                    MsgBox("Error: " + notificationChild.Message, MsgBoxStyle.Exclamation)
                                Next

                            End If

                        Next

                        'INSERT THE CARTON WITH LABEL INTO ShipBOSS
                        Dim PRINT As cPrint = New cPrint(SystemConstants.PrinterIP)
                        ' Only master packages are recorded through InsertCartonWithLbl against
                        ' iDocId. Each label image is decoded to text, stored with its tracking
                        ' number, and sent to the portable printer.
                        Dim cp As Ship_FedEx.CompletedPackageDetail
                        Dim sLabel As String = ""
                        Dim sTrackingNumber As String = ""
                        For Each cp In replyMaster.CompletedShipmentDetail.CompletedPackageDetails
                            sLabel = ""
                            sTrackingNumber = ""

                            ' Packages without a label image are neither stored nor printed, and
                            ' their tracking number is not recorded.
                            If Not cp.Label.Parts(0).Image Is Nothing Then
                                sTrackingNumber = cp.TrackingIds(0).TrackingNumber
                                sLabel = ByteArrayToStr(cp.Label.Parts(0).Image)
                                oShipping.InsertCartonWithLbl(sTrackingNumber, Me.iDocId, "Created from TopShelf's Integration with " & Me.cmbShipper.Text, sLabel)
                                PRINT.PrintLabel(PRINT.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                            End If
                        Next

                        'Print all the other labels (without inserting them into ShipBOSS)
                        Dim reply As Ship_FedEx.ProcessShipmentReply
                        ' Child replies are printed only. Empty slots and replies with ERROR or
                        ' FAILURE severity are skipped.
                        For Each reply In replyCollection
                            If (reply IsNot Nothing) AndAlso ((reply.HighestSeverity <> Ship_FedEx.NotificationSeverityType.ERROR) And (reply.HighestSeverity <> Ship_FedEx.NotificationSeverityType.FAILURE)) Then
                                Dim pack As Ship_FedEx.CompletedPackageDetail
                                For Each pack In reply.CompletedShipmentDetail.CompletedPackageDetails

                                    sLabel = ""
                                    sTrackingNumber = ""

                                    If Not pack.Label.Parts(0).Image Is Nothing Then
                                        sTrackingNumber = pack.TrackingIds(0).TrackingNumber
                                        sLabel = ByteArrayToStr(pack.Label.Parts(0).Image)
                                        PRINT.PrintLabel(PRINT.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                                    End If
                                Next
                            End If
                        Next

                    Else
                        ' A rejected master shows each notification separately, so the user may
                        ' see several boxes in a row.
                        For Each notification As melviRel.Ship_FedEx.Notification In replyMaster.Notifications
                            MsgBox("Error In frmCreateShipment.CreateShipment()[reply notification]: " + notification.Message)
                        Next

                    End If

                Catch ex As SoapException
                    ' SoapException carries the service fault in Detail, so its inner text is
                    ' shown instead of the exception message.
                    MsgBox("Error In frmCreateShipment.CreateShipment()[soap ex]: " + ex.Detail.InnerText)

                Catch ex As Exception
                    MsgBox("Error In frmCreateShipment.CreateShipment(): " & ex.Message)

                End Try

            Case "UPS"
                MsgBox("UPS Shipper Not Supported by Device Software Version.", MsgBoxStyle.Exclamation)

            Case "USPS"
                MsgBox("USPS Shipper Not Supported by Device Software Version.", MsgBoxStyle.Exclamation)

            ' Any other shipper name, including an empty selection, ends here without sending
            ' anything.
            Case Else
                MsgBox("Shipper Not Supported by Device Software Version.", MsgBoxStyle.Exclamation)

        End Select

    End Sub

    ''' <summary>
    ''' Fills RequestedShipment from the form, then adds sender, recipient, payment and label
    ''' details, and customs when needed. It runs for the master and again for every child. Each
    ''' child therefore repeats the country check and, when customs apply, the commodity dialog. A
    ''' failure in the first block is shown, but the later setters still run against whatever
    ''' RequestedShipment holds.
    ''' </summary>
    Public Sub SetFedExShipmentDetails(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try

            request.RequestedShipment = New Ship_FedEx.RequestedShipment()
            request.RequestedShipment.ShipTimestamp = CDate(Me.dtShipDate.Value)
            ' SelectedValue holds iValue text such as "6", which is converted to the matching
            ' Ship_FedEx.ServiceType value; packaging is converted the same way on the next line.
            request.RequestedShipment.ServiceType = CType(Me.cmbShipMethod.SelectedValue, Ship_FedEx.ServiceType)
            request.RequestedShipment.PackagingType = CType(Me.cmbPackaging.SelectedValue, Ship_FedEx.PackagingType)
            request.RequestedShipment.RateRequestTypes = New Ship_FedEx.RateRequestType(0) {Ship_FedEx.RateRequestType.ACCOUNT}
            ' PackageCount is the full quantity on the master and on every child alike, while each
            ' request carries only one line item.
            request.RequestedShipment.PackageCount = CInt(Me.txtPackageQunatity.Text)

            ' PackageDetailSpecified must be True for the XML serializer to send PackageDetail.
            ' The other Specified flags in this file work the same way.
            request.RequestedShipment.PackageDetail = Ship_FedEx.RequestedPackageDetailType.INDIVIDUAL_PACKAGES
            request.RequestedShipment.PackageDetailSpecified = True


        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetFedExShipmentDetails()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetFedExShipmentDetails(): " & ex.Message)

        End Try

        Me.SetSender(request)
        Me.SetRecipient(request)
        Me.SetPayment(request)
        Me.SetLabelDetails(request)
        ' A service name containing INTERNATIONAL always gets customs. Otherwise the countries are
        ' compared trimmed and upper-cased, so "us " matches "US". A mismatch such as CA against
        ' US asks the user, and Yes adds customs.
        If Me.cmbShipMethod.Text.IndexOf("INTERNATIONAL") >= 0 Then
            'This is an INTL shipping service
            Me.SetCustomsClearanceDetails(request)
        Else
            'check the Ship To: address, if does not match the Sender country, have end user choose
            If Not (Me.txtCountry.Text.Trim.ToUpper = Me.dvSelectedAccount(0)("SenderCountry").ToString().Trim.ToUpper) Then
                If (MsgBox("Your Sender Country Code (" & Me.dvSelectedAccount(0)("SenderCountry").ToString().Trim.ToUpper & _
                    ") does not match the Recipient's Country Code (" & Me.txtCountry.Text.Trim.ToUpper & _
                    "). Is this an International shipment?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes) Then
                    Me.SetCustomsClearanceDetails(request)
                End If
            End If
        End If


    End Sub

    ''' <summary>
    ''' Builds the shipper party from the selected account row's Sender columns, with a single
    ''' street line. A missing column is reported, and the rest of the party is left unset.
    ''' </summary>
    Public Sub SetSender(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try
            'Sender information...
            request.RequestedShipment.Shipper = New melviRel.Ship_FedEx.Party()
            request.RequestedShipment.Shipper.Contact = New melviRel.Ship_FedEx.Contact()
            request.RequestedShipment.Shipper.Contact.PersonName = Me.dvSelectedAccount(0)("SenderName").ToString()
            request.RequestedShipment.Shipper.Contact.CompanyName = Me.dvSelectedAccount(0)("SenderCompany").ToString()
            request.RequestedShipment.Shipper.Contact.PhoneNumber = Me.dvSelectedAccount(0)("SenderPhone").ToString()
            request.RequestedShipment.Shipper.Address = New melviRel.Ship_FedEx.Address()
            request.RequestedShipment.Shipper.Address.StreetLines = New String(0) {Me.dvSelectedAccount(0)("SenderAddress").ToString()}
            request.RequestedShipment.Shipper.Address.City = Me.dvSelectedAccount(0)("SenderCity").ToString()
            request.RequestedShipment.Shipper.Address.StateOrProvinceCode = Me.dvSelectedAccount(0)("SenderState").ToString()
            request.RequestedShipment.Shipper.Address.PostalCode = Me.dvSelectedAccount(0)("SenderPostal").ToString()
            request.RequestedShipment.Shipper.Address.CountryCode = Me.dvSelectedAccount(0)("SenderCountry").ToString()

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetSender()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetSender(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Builds the recipient from the form's boxes rather than the document row, so user edits are
    ''' sent. Both street lines are always sent, even when the second is empty.
    ''' </summary>
    Public Sub SetRecipient(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try
            request.RequestedShipment.Recipient = New melviRel.Ship_FedEx.Party()
            request.RequestedShipment.Recipient.Contact = New melviRel.Ship_FedEx.Contact()
            request.RequestedShipment.Recipient.Contact.PersonName = Me.txtAttn.Text
            request.RequestedShipment.Recipient.Contact.CompanyName = Me.txtClient.Text
            request.RequestedShipment.Recipient.Contact.PhoneNumber = Me.txtPhone.Text
            request.RequestedShipment.Recipient.Address = New melviRel.Ship_FedEx.Address()
            request.RequestedShipment.Recipient.Address.StreetLines = New String(1) {Me.txtStreet1.Text, Me.txtStreet2.Text}
            request.RequestedShipment.Recipient.Address.City = Me.txtCity.Text
            request.RequestedShipment.Recipient.Address.StateOrProvinceCode = Me.txtStateProvence.Text
            request.RequestedShipment.Recipient.Address.PostalCode = Me.txtZip.Text
            request.RequestedShipment.Recipient.Address.CountryCode = Me.txtCountry.Text
            ' Set whether the service type is Home Delivery. .
            If CInt(Me.cmbShipMethod.SelectedValue) = 8 Then
                request.RequestedShipment.Recipient.Address.Residential = True
                request.RequestedShipment.Recipient.Address.ResidentialSpecified = True
            End If
        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetRecipient()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetRecipient(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Shipping charges are billed to the sender, using the account number in Value1 and the
    ''' sender's country.
    ''' </summary>
    Public Sub SetPayment(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try
            request.RequestedShipment.ShippingChargesPayment = New melviRel.Ship_FedEx.Payment()
            request.RequestedShipment.ShippingChargesPayment.PaymentType = melviRel.Ship_FedEx.PaymentType.SENDER
            request.RequestedShipment.ShippingChargesPayment.Payor = New melviRel.Ship_FedEx.Payor()
            request.RequestedShipment.ShippingChargesPayment.Payor.AccountNumber = Me.dvSelectedAccount(0)("Value1").ToString()
            request.RequestedShipment.ShippingChargesPayment.Payor.CountryCode = Me.dvSelectedAccount(0)("SenderCountry").ToString()

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetPayment()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetPayment(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Labels are requested as ZPLII image bytes, which CreateShipment decodes to text and sends to
    ''' the label printer.
    ''' </summary>
    Public Sub SetLabelDetails(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try
            request.RequestedShipment.LabelSpecification = New melviRel.Ship_FedEx.LabelSpecification()
            request.RequestedShipment.LabelSpecification.ImageType = Ship_FedEx.ShippingDocumentImageType.ZPLII
            request.RequestedShipment.LabelSpecification.ImageTypeSpecified = True
            request.RequestedShipment.LabelSpecification.LabelFormatType = Ship_FedEx.LabelFormatType.COMMON2D
            ' The label type text chooses the stock. Any text not listed here, including the
            ' form's default 4X6.75 LEADING TAB, gives STOCK_4X675_LEADING_DOC_TAB.
            Select Case Me.cmbLabelType.Text
                Case "STOCK 4X6"
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X6
                Case "4X6.75 TRAILING TAB"
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X675_TRAILING_DOC_TAB
                Case "STOCK 4X8"
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X8
                Case "4X9 LEADING TAB"
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X9_LEADING_DOC_TAB
                Case "4X9 TRAILING TAB"
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X9_TRAILING_DOC_TAB
                Case Else
                    request.RequestedShipment.LabelSpecification.LabelStockType = Ship_FedEx.LabelStockType.STOCK_4X675_LEADING_DOC_TAB
            End Select
            request.RequestedShipment.LabelSpecification.LabelStockTypeSpecified = True
            request.RequestedShipment.LabelSpecification.LabelPrintingOrientation = Ship_FedEx.LabelPrintingOrientationType.BOTTOM_EDGE_OF_TEXT_FIRST
            request.RequestedShipment.LabelSpecification.LabelPrintingOrientationSpecified = True

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetLabelDetails()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetLabelDetails(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Creates a new customs detail on every call, replacing any earlier one on the request. Duties
    ''' are billed to the sender's Value1 account. Unlike the other setters it has no Try, so
    ''' errors, including those from the commodity step, go to the caller.
    ''' </summary>
    Public Sub SetCustomsClearanceDetails(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        ' IMPORTANT: believe it or not, you would put you package contents here
        request.RequestedShipment.CustomsClearanceDetail = New Ship_FedEx.CustomsClearanceDetail()

        'Who pays duties and taxes?
        request.RequestedShipment.CustomsClearanceDetail.DutiesPayment = New Ship_FedEx.Payment()
        request.RequestedShipment.CustomsClearanceDetail.DutiesPayment.PaymentType = Ship_FedEx.PaymentType.SENDER
        request.RequestedShipment.CustomsClearanceDetail.DutiesPayment.Payor = New Ship_FedEx.Payor()
        request.RequestedShipment.CustomsClearanceDetail.DutiesPayment.Payor.AccountNumber = Me.dvSelectedAccount(0)("Value1").ToString
        request.RequestedShipment.CustomsClearanceDetail.DutiesPayment.Payor.CountryCode = Me.dvSelectedAccount(0)("SenderCountry").ToString

        'I would rather use DOCUMENTS but send NON_DOCUMENTS because going to create a pdf invoice. 
        'Use of FedExDocuments would require a lot of Windows Forms work
        request.RequestedShipment.CustomsClearanceDetail.DocumentContent = Ship_FedEx.InternationalDocumentContentType.NON_DOCUMENTS

        'Only populated if declaredValue field is populated in items and if not a document
        'set to US Dollars
        request.RequestedShipment.CustomsClearanceDetail.CustomsValue = New Ship_FedEx.Money()
        ' The 1000 USD customs value remains only if the commodity dialog is cancelled; otherwise
        ' SetCommodityDetails replaces it with the commodity total.
        request.RequestedShipment.CustomsClearanceDetail.CustomsValue.Amount = 1000
        request.RequestedShipment.CustomsClearanceDetail.CustomsValue.Currency = "USD"

        Me.SetCommodityDetails(request)

    End Sub

    ''' <summary>
    ''' Shows the commodity dialog, then reads sShippingPackageDetails as five '|' fields: weight,
    ''' description, quantity, unit price and total value. For example, "2.5|Gauges|4|25|100" gives
    ''' 2.5 LB, 4 EA at 25 USD each, and a value of 100 USD. Cancel adds no commodity. A non-numeric
    ''' field or too few fields throws to the caller.
    ''' </summary>
    Public Sub SetCommodityDetails(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Dim frmCommodity As New frmCreateShipmentDetailsINTL
        If (frmCommodity.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then Exit Sub


        Dim sCommDetails() As String = sShippingPackageDetails.Split(CChar("|"))
        Dim iWeight As Decimal = CDec(sCommDetails(0))
        Dim sDesc As String = CStr(sCommDetails(1))
        Dim iQty As String = CStr(sCommDetails(2))
        Dim iUnitPrice As Decimal = CDec(sCommDetails(3))
        Dim iTotalValue As Decimal = CDec(sCommDetails(4))
        Dim iCurrentItemIndex As Integer = 0

        ' Array can be 0-based in VB, so need to check!!!!
        If request.RequestedShipment.CustomsClearanceDetail.Commodities Is Nothing Then
            'first time in here
            request.RequestedShipment.CustomsClearanceDetail.Commodities = New Ship_FedEx.Commodity(0) {New Ship_FedEx.Commodity()}
            ' The first commodity's total replaces the amount set in SetCustomsClearanceDetails; a
            ' later commodity adds its total to the running amount.
            request.RequestedShipment.CustomsClearanceDetail.CustomsValue.Amount = iTotalValue
        Else
            'get current length of array, and redim preserve it (+1 elem)
            iCurrentItemIndex = request.RequestedShipment.CustomsClearanceDetail.Commodities.Length
            ReDim Preserve request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex)
            request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex) = New Ship_FedEx.Commodity
            request.RequestedShipment.CustomsClearanceDetail.CustomsValue.Amount = request.RequestedShipment.CustomsClearanceDetail.CustomsValue.Amount + iTotalValue
        End If
        ' Quantity is passed as the text entered in the dialog, both as NumberOfPieces here and as
        ' Quantity below.
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).NumberOfPieces = iQty

        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).Description = sDesc

        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).CountryOfManufacture = "US"

        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).Weight = New Ship_FedEx.Weight()
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).Weight.Value = iWeight

        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).Weight.Units = Ship_FedEx.WeightUnits.LB
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).Quantity = iQty
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).QuantityUnits = "EA"

        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).UnitPrice = New Ship_FedEx.Money()
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).UnitPrice.Amount = iUnitPrice
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).UnitPrice.Currency = "USD"
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).CustomsValue = New Ship_FedEx.Money()
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).CustomsValue.Amount = iTotalValue
        request.RequestedShipment.CustomsClearanceDetail.Commodities(iCurrentItemIndex).CustomsValue.Currency = "USD"

    End Sub

    ''' <summary>
    ''' Builds the request for one extra package. It reuses the master's authentication, client
    ''' detail and version, and rebuilds the shipment from the form. MasterTrackingId links it to
    ''' the master's first package, and its line item gets sequence child+1, so child 1 is package
    ''' 2. Any exception is shown and the function returns Nothing, which CreateShipment skips.
    ''' </summary>
    Public Function CreateChildShipmentRequest(ByRef masterReply As Ship_FedEx.ProcessShipmentReply, ByVal isCodShipment As Boolean, ByVal iChildNumber As Integer) As Ship_FedEx.ProcessShipmentRequest


        Dim request As Ship_FedEx.ProcessShipmentRequest
        Try

            request = New Ship_FedEx.ProcessShipmentRequest()

            request.WebAuthenticationDetail = Me.FedExMasterRequest.WebAuthenticationDetail

            request.ClientDetail = Me.FedExMasterRequest.ClientDetail

            request.TransactionDetail = New Ship_FedEx.TransactionDetail()
            request.TransactionDetail.CustomerTransactionId = sDocName + " - Child " & iChildNumber

            request.Version = Me.FedExMasterRequest.Version

            SetFedExShipmentDetails(request)

            request.RequestedShipment.MasterTrackingId = New Ship_FedEx.TrackingId()
            ' The master tracking number is the first tracking id of the master reply's first
            ' completed package, already checked in CreateShipment.
            request.RequestedShipment.MasterTrackingId.TrackingNumber = masterReply.CompletedShipmentDetail.CompletedPackageDetails(0).TrackingIds(0).TrackingNumber
            SetPackageLineItems(request, CStr(iChildNumber + 1), isCodShipment)

            Return request

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.CreateChildShipmentRequest()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.CreateChildShipmentRequest(): " & ex.Message)

        End Try

    End Function

    ''' <summary>
    ''' Shows the package dialog for this sequence number, in freight mode when the FedEx service
    ''' name contains FREIGHT, as in FEDEX_2_DAY_FREIGHT. It then reads sShippingPackageDetails.
    ''' More than two fields are read as weight, length, width, height and goods flag; two fields as
    ''' weight and goods flag. For example, "12|10|8|6|NONE" gives 12 LB, 10x8x6 IN and no dangerous
    ''' goods. Cancel returns with no line item set.
    ''' </summary>
    Public Sub SetPackageLineItems(ByRef request As Ship_FedEx.ProcessShipmentRequest, ByRef sequenceNumber As String, ByVal isCodShipment As Boolean)
        Try

            Dim useWeightAndDimensions As Boolean
            Dim sLen As String
            Dim sHgt As String
            Dim sWdth As String
            Dim bIsFreight As Boolean = False
            If (Me.cmbShipper.Text = "FedEx") AndAlso (Me.cmbShipMethod.Text.IndexOf("FREIGHT") >= 0) Then
                bIsFreight = True
            End If

            Dim fm As New frmCreateShippmentDetails(CInt(sequenceNumber), bIsFreight)
            If (fm.ShowDialog() = Windows.Forms.DialogResult.Cancel) Then Exit Sub

            useWeightAndDimensions = False
            Dim sCommDetails() As String = sShippingPackageDetails.Split(CChar("|"))
            Dim iWeight As Decimal = CDec(sCommDetails(0))
            Dim sGeneralDetails As String
            ' More than two fields is taken as the five-field form that carries dimensions in
            ' inches.
            If sCommDetails.Length > 2 Then
                'use dimensions
                useWeightAndDimensions = True
                sLen = CStr(sCommDetails(1))
                sWdth = CStr(sCommDetails(2))
                sHgt = CStr(sCommDetails(3))
                sGeneralDetails = CStr(sCommDetails(4))
            Else
                'do not use dimensions
                sGeneralDetails = CStr(sCommDetails(1))
            End If

            ' Each request carries exactly one line item, so a multi-package shipment is sent as
            ' one master and several child requests, one package each.
            request.RequestedShipment.RequestedPackageLineItems = New Ship_FedEx.RequestedPackageLineItem(0) {New Ship_FedEx.RequestedPackageLineItem()}
            request.RequestedShipment.RequestedPackageLineItems(0).SequenceNumber = sequenceNumber

            ' Any flag other than NONE marks the package as dangerous goods with
            ' hazardous-materials options. ACCESSIBLE gives the accessible type; every other value
            ' gives inaccessible. The emergency number and offeror come from the selected account
            ' row.
            If Not sGeneralDetails = "NONE" Then
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested = New melviRel.Ship_FedEx.PackageSpecialServicesRequested()
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.SpecialServiceTypes = New Ship_FedEx.PackageSpecialServiceType(0) {Ship_FedEx.PackageSpecialServiceType.DANGEROUS_GOODS}

                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail = New melviRel.Ship_FedEx.DangerousGoodsDetail()
                If sGeneralDetails = "ACCESSIBLE" Then
                    request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.Accessibility = melviRel.Ship_FedEx.DangerousGoodsAccessibilityType.ACCESSIBLE
                Else
                    request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.Accessibility = melviRel.Ship_FedEx.DangerousGoodsAccessibilityType.INACCESSIBLE
                End If
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.AccessibilitySpecified = True
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.Options = New Ship_FedEx.HazardousCommodityOptionType(0) {Ship_FedEx.HazardousCommodityOptionType.HAZARDOUS_MATERIALS}

                Dim dgc As New Ship_FedEx.HazardousCommodityContent()
                dgc.Description = New Ship_FedEx.HazardousCommodityDescription()

                Dim pkg As New Ship_FedEx.HazardousCommodityPackagingDetail()
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.Packaging = pkg
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.EmergencyContactNumber = Me.dvSelectedAccount(0)("SenderPhone").ToString()
                request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.DangerousGoodsDetail.Offeror = Me.dvSelectedAccount(0)("SenderCompany").ToString()
            End If

            request.RequestedShipment.RequestedPackageLineItems(0).Weight = New Ship_FedEx.Weight()
            request.RequestedShipment.RequestedPackageLineItems(0).Weight.Value = iWeight
            request.RequestedShipment.RequestedPackageLineItems(0).Weight.Units = Ship_FedEx.WeightUnits.LB

            If useWeightAndDimensions Then
                request.RequestedShipment.RequestedPackageLineItems(0).Dimensions = New Ship_FedEx.Dimensions()
                request.RequestedShipment.RequestedPackageLineItems(0).Dimensions.Length = sLen
                request.RequestedShipment.RequestedPackageLineItems(0).Dimensions.Width = sWdth
                request.RequestedShipment.RequestedPackageLineItems(0).Dimensions.Height = sHgt
                request.RequestedShipment.RequestedPackageLineItems(0).Dimensions.Units = melviRel.Ship_FedEx.LinearUnits.IN
            End If

            ' Three customer references of fixed types and values are attached to every package,
            ' master and child alike.
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences = New Ship_FedEx.CustomerReference(2) {New Ship_FedEx.CustomerReference(), New Ship_FedEx.CustomerReference(), New Ship_FedEx.CustomerReference()}
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(0).CustomerReferenceType = Ship_FedEx.CustomerReferenceType.CUSTOMER_REFERENCE
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(0).Value = "GR4567892"
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(1).CustomerReferenceType = Ship_FedEx.CustomerReferenceType.INVOICE_NUMBER
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(1).Value = "INV4567892"
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(2).CustomerReferenceType = Ship_FedEx.CustomerReferenceType.P_O_NUMBER
            request.RequestedShipment.RequestedPackageLineItems(0).CustomerReferences(2).Value = "PO4567892"

            ' SetCOD adds COD to any SpecialServicesRequested built above, keeping the
            ' dangerous-goods settings. Keep this call after that block, or the COD
            ' detail would be overwritten instead.
            If (isCodShipment) Then
                SetCOD(request)
            End If

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetPackageLineItems()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetPackageLineItems(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Adds COD to the line item's special services. With no service list, it creates one holding
    ''' only COD. With an existing list such as [DANGEROUS_GOODS], it grows the list to
    ''' [DANGEROUS_GOODS, COD]. Collection is guaranteed funds in USD for the amount box. CDec
    ''' throws on non-numeric text, which is reported here.
    ''' </summary>
    Public Sub SetCOD(ByRef request As Ship_FedEx.ProcessShipmentRequest)

        Try
            Dim ssr As melviRel.Ship_FedEx.PackageSpecialServicesRequested = request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested
            ' An existing services object with no type list is reused, so any dangerous-goods
            ' detail on it is kept while COD becomes its only type.
            If ssr Is Nothing OrElse ssr.SpecialServiceTypes Is Nothing Then
                If ssr Is Nothing Then
                    ssr = New melviRel.Ship_FedEx.PackageSpecialServicesRequested()
                    request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested = ssr
                End If
                ssr.SpecialServiceTypes = New Ship_FedEx.PackageSpecialServiceType(0) {Ship_FedEx.PackageSpecialServiceType.COD}
            Else
                Dim iTypeCount As Integer = ssr.SpecialServiceTypes.Length
                ReDim Preserve ssr.SpecialServiceTypes(iTypeCount)
                ssr.SpecialServiceTypes(iTypeCount) = Ship_FedEx.PackageSpecialServiceType.COD
            End If

            request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.CodDetail = New melviRel.Ship_FedEx.CodDetail()
            request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.CodDetail.CollectionType = melviRel.Ship_FedEx.CodCollectionType.GUARANTEED_FUNDS
            request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.CodDetail.CodCollectionAmount = New melviRel.Ship_FedEx.Money()
            request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.CodDetail.CodCollectionAmount.Amount = CDec(Me.txtCodAmount.Text)
            request.RequestedShipment.RequestedPackageLineItems(0).SpecialServicesRequested.CodDetail.CodCollectionAmount.Currency = "USD"

        Catch ex As SoapException
            MsgBox("Error In frmCreateShipment.SetCOD()[soap ex]: " + ex.Detail.InnerText)

        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.SetCOD(): " & ex.Message)

        End Try

    End Sub

    ''' <summary>
    ''' Decodes label bytes as UTF-8 text for storing and printing. On a failure, such as a Nothing
    ''' array, it shows a message and returns Nothing.
    ''' </summary>
    Public Function ByteArrayToStr(ByVal byteArray() As Byte) As String
        Try
            Dim encoding As New UTF8Encoding
            Return encoding.GetString(byteArray, 0, byteArray.Length)
        Catch ex As Exception
            MsgBox("Error In frmCreateShipment.ByteArrayToStr(): " & ex.Message)
        End Try
    End Function
#End Region

    ''' <summary>
    ''' Form key presses are passed to SystemUtil.CallFormKeyDown along with this form.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape handling through frmBaseInterface ends the form exactly as the Cancel button does,
    ''' with a Cancel result.
    ''' </summary>
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        cmdCancel_Click(Nothing, Nothing)
    End Sub

End Class
