' Runs a kit build screen in two panels: the operator opens a kit request, moves component stock
' into a chosen WIP bin, then builds kits from that bin. LoadRequest resolves the request ID when
' a request is opened, reloads detail for the selected WIP bin, refills the per-part hashtables
' and computes how many kits the bin can supply. MoveToWip and BuildKit both rerun it after they
' succeed, and BuildKit also runs it first so the build is checked against fresh stock. BuildKit
' branches on the kit part type that LoadRequest records: serialized kits one per server call, lot
' kits through a retrying lot dialog, item kits in one call.
Partial Public Class frmBuildKits

    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        ' Turns the bin text box into a bin-scanning field; MoveToWip later checks this same box
        ' with BinTextBox.PreValidateBin before any move.
        UserBinFilter.ConvertTextFieldToBinTextField(txtWHSLocation)

        ' Window formatting happens in two steps: this pre-format step runs here with the menu,
        ' and SystemUtil.FormatWindow runs again on Load after the width is fixed at 240.
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    ''' <summary>
    ''' Top menu with a single Close button; it is passed to PreFormatWindow in the constructor.
    ''' </summary>
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' Kit part type of the open request. LoadRequest overwrites it from the request header, and
    ''' BuildKit branches on it to choose the extra prompts, the server build call and the label
    ''' type.
    ''' </summary>
    Dim _kitPartType As WELMETEC_Parts.PartType = WELMETEC_Parts.PartType.Item
    ''' <summary>
    ''' True when the kit part uses strict kitting; LoadRequest uses it to block lot or serialized
    ''' requests that are partly built.
    ''' </summary>
    Dim _kitStrict As Boolean = False
    ''' <summary>
    ''' Part ID of the kit being built, read from the request header; the lot receive prompt and the
    ''' lot dialog both need it.
    ''' </summary>
    Dim _kitPartID As Integer
    ''' <summary>
    ''' -1 means no request ID has been resolved yet; LoadRequest looks the ID up by request number
    ''' while it is -1 or when a new request is opened.
    ''' </summary>
    Dim _kitRequestID As Integer = -1

    'collection of partIDs->most restrictive wip qty pairs
    Dim htPartIDWIPQTY As New Collections.Hashtable
    ''' <summary>
    ''' Part ID to part name, used to name the part in the dynamic quantity prompt.
    ''' </summary>
    Dim htPartIDPartName As New Collections.Hashtable
    ''' <summary>
    ''' Part ID to per-kit quantity for parts whose KitQty is not a positive number. LoadRequest
    ''' resets each such part to 0, BuildKit fills in the chosen quantities, and the whole table is
    ''' serialized into the build call once any quantity has been set.
    ''' </summary>
    Dim htDynamicPartQTYs As New Collections.Hashtable
    ''' <summary>
    ''' Part ID to the part's tracking type (serialized, lot or item), read by the PartType property
    ''' to decide how the materials panel moves the selected component.
    ''' </summary>
    Dim htPartIDRequires As New Collections.Hashtable

    'Dynamic kit part qty logic
    Dim alDynamicPartIDs As New ArrayList

    ''' <summary>
    ''' Lot dialog kept as a field because BuildKit shows the same instance again when the server
    ''' rejects lot details, and after the build its LotNumber and LotQTY feed the label and the
    ''' child bin move.
    ''' </summary>
    Private _frmLotAdd As frmLotAdd

    'public inputs
    Private ClientLocationID As Double
    ''' <summary>
    ''' Set on Load from the INVENTORY_REQUIRE_LOCATION setting; when True the bin list and each
    ''' move call are scoped to ClientLocationID.
    ''' </summary>
    Private RequireLocationID As Boolean = False
    ''' <summary>
    ''' Receiving service, used only for the lot check that runs before a lot kit build.
    ''' </summary>
    Private oReceiving As WELMETEC_Receiving.receiving = WS.Receiving
    Private oShipping As WELMETEC_Shipping.shipping = WS.Shipping
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions

    ''' <summary>
    ''' Request number the caller sets before the form loads; when it is not empty, Load opens that
    ''' request directly.
    ''' </summary>
    Public RequestNumber As String = String.Empty

    Private bHideLabelQty As Boolean            'Indicates whether to hide the kit builder's ask for number of labels to print.

    ''' <summary>
    ''' Asset tracking service, used to read and store the dynamic kit quantities of a request.
    ''' </summary>
    Private oWS As WELMETEC_AssetTracking.AssetTracking = WS.AssetTracking()
    ''' <summary>
    ''' Warehouse service used for child bin creation and for the build-to-child-bin moves.
    ''' </summary>
    Private oWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()

    'Form Constants
    Private Const BuildToChildBinNotes As String = "Auto moved by kit build process"
    ''' <summary>
    ''' Notes and user name stamped on the automatic moves into a child bin, so those moves are
    ''' recorded under the system name instead of the operator's.
    ''' </summary>
    Private Const BuildToChildBinUserName As String = "System"

    ''' <summary>
    ''' Resolves the client location when required, fills the WIP bin list, applies the print and
    ''' child bin defaults and opens RequestNumber if one was passed. The location step must come
    ''' before LoadCommonLocations, which reads ClientLocationID to pick the bin list.
    ''' </summary>
    Private Sub frmBuildKits_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Fixed at 240 because the two panels are swapped by placing one at Left 0 and the other
        ' at Left 240, just outside the visible width.
        Me.Width = 240
        SystemUtil.FormatWindow(Me)

        'load picture images_click
        picBinLookup.Image = Common.DrawLookup
        picReqLookup.Image = Common.DrawLookup

        'check INVENTORY_REQUIRE_LOCATION setting
        If settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            RequireLocationID = True
            'check ACTIVE_USER's Location
            Dim bForm As Boolean = True
            ' A user whose record holds a LocationID skips the client and location prompts.
            If dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") IsNot DBNull.Value Then
                ClientLocationID = Convert.ToDouble(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"))
                bForm = False
            End If

            'launch client/location form if required
            If bForm Then
                'get client id for the location filter
                Dim frmClient As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                ' The location prompt needs the chosen client ID, so it runs only after the client
                ' dialog returns OK; if either dialog is cancelled, ClientLocationID keeps its
                ' default of 0.
                frmClient.ShowDialog()
                If frmClient.DialogResult = DialogResult.OK Then
                    Dim frmLocation As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    frmLocation.ClientID = Convert.ToInt32(frmClient.DynamicInputValue)
                    frmLocation.ShowDialog()
                    If frmLocation.DialogResult = DialogResult.OK Then
                        ClientLocationID = Convert.ToDouble(frmLocation.DynamicInputValue)
                    End If
                    frmLocation.Dispose()
                End If
                frmClient.Dispose()
            End If
        End If

        ' Runs after the location step because the bin list source depends on RequireLocationID
        ' and ClientLocationID.
        LoadCommonLocations()

        If settings.Item("KIT_BUILD_PRINT_DEFAULT").ToLower = "true" Then
            chkPrint.Checked = True
        End If

        'If RequestNumber passed at launch then open that request on start
        Try
            If String.IsNullOrEmpty(RequestNumber) = False Then
                Dim wsTrans As WELMETEC_Transactions.transactions = WS.Transactions()
                ' The first two columns of the first row fill the request number and kit part
                ' labels; LoadRequest then looks the request ID up again from that label.
                Dim dsKCR As DataSet = wsTrans.KitRequestByNumber(RequestNumber)
                If dsKCR.Tables.Count > 0 AndAlso dsKCR.Tables(0).Rows.Count > 0 Then
                    lblReqNum.Text = dsKCR.Tables(0).Rows(0)(0).ToString
                    lblKitPN.Text = dsKCR.Tables(0).Rows(0)(1).ToString
                    ' True marks a new request, so LoadRequest re-resolves _kitRequestID and
                    ' switches the view to the materials panel.
                    LoadRequest(True)
                End If
            End If
        Catch ex As Exception
            ' A failure while opening the passed request is only reported; the form still finishes
            ' loading.
            System.Windows.Forms.MessageBox.Show(ex.Message)
        End Try

        ' The child bin checkbox stays hidden unless the setting enables it, and the
        ' DoBuildToChildBin methods do nothing while it is hidden.
        chkBuildToChild.Visible = settings.Item("KIT_BUILD_ENABLE_BUILD_TO_CHILD_BIN").ToLower = "true"
        chkBuildToChild.Checked = settings.Item("KIT_BUILD_TO_CHILD_BIN_DEFAULT").ToLower = "true"

        txtReqNumScan.Focus()

    End Sub

    ''' <summary>
    ''' Swaps the visible panel by trading Left values of 0 and 240, and flips the button between
    ''' Next and Back. The button text is the panel state: other code checks it for Next to tell
    ''' which panel is showing, and calling this handler directly toggles whichever panel is up.
    ''' </summary>
    Private Sub btnNav_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNav.Click
        If btnNav.Text.IndexOf("Next") >= 0 Then
            btnNav.Left = 0
            btnNav.Text = "<< Back"
            pnlGetMaterials.Left = 240
            pnlBuildKits.Left = 0
        Else
            btnNav.Left = 160
            btnNav.Text = "Next >>"
            pnlBuildKits.Left = 240
            pnlGetMaterials.Left = 0
        End If

    End Sub

    ''' <summary>
    ''' Steps the build quantity down by one. ValidateBuildQty checks the candidate and resets the
    ''' text itself when it fails, so pressing at 0 gives -1, which fails and leaves the text at 0.
    ''' </summary>
    Private Sub btnDown_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnDown.Click
        If IsNumeric(txtBuildQty.Text) = True Then
            Dim newQty As String = CType(CType(txtBuildQty.Text, Decimal) - 1, String)
            If ValidateBuildQty(newQty) Then
                txtBuildQty.Text = newQty
            End If
        End If

    End Sub

    ''' <summary>
    ''' Steps the build quantity up by one within the can-build limit: with 3 kits buildable, a
    ''' press at 3 gives 4, which fails validation and sets the text back to 3.
    ''' </summary>
    Private Sub btnUp_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUp.Click
        If IsNumeric(txtBuildQty.Text) = True Then
            Dim newQty As String = CType(CType(txtBuildQty.Text, Decimal) + 1, String)
            If ValidateBuildQty(newQty) Then
                txtBuildQty.Text = newQty
            End If
        End If

    End Sub
    Private Sub txtBuildQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtBuildQty.KeyPress
        ' Enter moves focus to the Build button instead of being typed; when that button loses
        ' focus, ValidateBuildQty runs again.
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            e.Handled = True
            btnBuild.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Validates each time a key is released, but an empty box is allowed so the operator can clear
    ''' it before typing.
    ''' </summary>
    Private Sub txtBuildQty_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtBuildQty.KeyUp
        If String.IsNullOrEmpty(txtBuildQty.Text) = False Then
            ValidateBuildQty()
        End If
    End Sub
    Private Sub btnBuild_LostFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnBuild.LostFocus
        ValidateBuildQty()
    End Sub
    ''' <summary>
    ''' Checks a candidate build quantity, or the text box when none is given, against the can-build
    ''' label. On failure it plays the error sound, writes a corrected value into the text box and
    ''' returns False: non-numeric input falls back to 0 or to the can-build figure depending on
    ''' KIT_BUILD_DEFAULT_QTY_ZERO, a negative value becomes 0, and a value above the limit is
    ''' clamped, so 5 against a limit of 3.5 becomes 3.5.
    ''' </summary>
    Private Function ValidateBuildQty(Optional ByVal value As String = Nothing) As Boolean
        If value Is Nothing Then
            value = txtBuildQty.Text
        End If

        If IsNumeric(value) = False Then
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("The Build Quantity must be a number!")
            If settings.Item("KIT_BUILD_DEFAULT_QTY_ZERO").ToLower = "true" Then
                txtBuildQty.Text = "0"
            Else
                txtBuildQty.Text = lblTotalCanBuild.Text
            End If
            Return False
        End If

        Dim dVal As Decimal = CType(value, Decimal)


        If dVal < 0 Then
            SystemUtil.PlaySound(BAD_SOUND)
            txtBuildQty.Text = "0"
            Return False
        End If


        ' The upper limit applies only when the can-build label holds a number.
        If IsNumeric(lblTotalCanBuild.Text) Then
            Dim dTotalCanBuild As Decimal = CType(lblTotalCanBuild.Text, Decimal)
            If dVal > dTotalCanBuild Then
                SystemUtil.PlaySound(BAD_SOUND)
                MsgBox("The WIP Locaion only has contents to build " & lblTotalCanBuild.Text & " kits.")
                txtBuildQty.Text = CStr(dTotalCanBuild)
                Return False
            End If
        End If

        Return True
    End Function

    Private Sub picReqLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picReqLookup.Click
        Cursor.Current = Cursors.WaitCursor
        Dim lookup As New frmLookupKitRequests(Me)
        lookup.ShowDialog()
    End Sub

    Private Sub btnBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnBuild.Click
        BuildKit()
    End Sub

    ''' <summary>
    ''' Builds dBuildQty kits from the selected WIP bin. The steps run in this order: confirm,
    ''' reload the request so the quantity is checked against current stock, resolve dynamic part
    ''' quantities, gather lot details, call the build service for the kit part type, print labels,
    ''' move the output into a child bin, and reload to show the new totals. Each cancel or failure
    ''' returns before the success message, and the Finally block restores the cursor on every path.
    ''' </summary>
    Private Sub BuildKit()
        Try
            Dim bHasDynQty As Boolean

            'trim and verify BuildQty
            Dim dBuildQty As Decimal = CType(txtBuildQty.Text.Trim, Decimal)

            'test if they are sure about this
            If MsgBox("Are you sure you want to build " & dBuildQty & " kits?", MsgBoxStyle.YesNo) = MsgBoxResult.No Then
                Return
            End If

            Cursor.Current = Cursors.WaitCursor

            'reload request data
            If LoadRequest(False) = False Then
                ' Toggles the panels; Build sits on the build panel, so this returns the operator
                ' to the materials panel.
                btnNav_Click(Nothing, Nothing)
                SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                Return
            End If

            'check qty againts total can build
            If dBuildQty > CType(lblTotalCanBuild.Text, Decimal) Then
                SetMessage("Material Validation Error", MessageColor.Bad_RED)
                MsgBox("There is no longer enough material in the WIP Location to build " & dBuildQty & " kits.")
                Return
            End If

            bHasDynQty = False     'we need the dynamic qtys only once, but there needs to be some indicator of it as input

            'get the dynamic qtys for this kit (not all components need to be built with all stock material)
            Dim infos() As WELMETEC_AssetTracking.DynamicQtyInfo = oWS.GetAllKitPartDynamicQtys(_kitRequestID)
            Dim unresolvedQtys As New List(Of WELMETEC_AssetTracking.DynamicQtyInfo)
            If (Not infos Is Nothing AndAlso infos.Length > 0) Then
                Dim info As WELMETEC_AssetTracking.DynamicQtyInfo
                For Each info In infos
                    If info.HasChosenQty Then
                        htDynamicPartQTYs(info.PartID) = info.ChosenQty
                        bHasDynQty = True
                    Else
                        unresolvedQtys.Add(info)
                    End If
                Next
            End If
            ' for each part that we are required to prompt for
            For Each info As WELMETEC_AssetTracking.DynamicQtyInfo In unresolvedQtys
                Dim partName As String = CStr(htPartIDPartName(info.PartID))
                ' Upper bound for the entry: the part's on-hand quantity in the WIP bin, as cached
                ' by LoadRequest.
                Dim quantityAvailible As Decimal = CDec(htPartIDWIPQTY(info.PartID))
                Do
                    Dim keepGoing As Boolean = True
                    ' get the dynamic qty
                    Dim formSettings As New BuildKitsDynamicQty(info)
                    Dim frm As New frmDynamicInput("Dynamic Quantity", "Please enter the quantity of " & partName & " used in this build.", True, frmDynamicInput.InputMode.KitDynamicQty, 0, formSettings)
                    frm.ShowDialog()
                    If (frm.DialogResult = Windows.Forms.DialogResult.Cancel) Then
                        'operator canceled the build
                        SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                        Return
                    End If
                    If Not IsNumeric(frm.DynamicInputValue) Then
                        keepGoing = False
                        'bad qty
                        If (MsgBox("Invalid quantity '" & frm.DynamicInputValue & "'. Please try again.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
                            SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                            Return
                        End If
                    ElseIf (CDec(frm.DynamicInputValue)) > quantityAvailible Then
                        keepGoing = False
                        If (MsgBox("The quantity you entered of " & frm.DynamicInputValue & " is greater than the quantity of " & quantityAvailible & " availible in the WIP Location. Please try again.", MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel) Then
                            SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                            Return
                        End If
                    End If
                    If keepGoing Then
                        ' The accepted value is a per-kit quantity. The server call records it
                        ' against the request, and if it returns a message, that message is shown
                        ' in the status label while the build carries on.
                        htDynamicPartQTYs.Item(info.PartID) = CDec(frm.DynamicInputValue)
                        'store qty on server for audit trail
                        Dim setQtyMsg As String = oWS.SetKitRequestDynamicQty(_kitRequestID, info.PartID, CDec(frm.DynamicInputValue))
                        If String.IsNullOrEmpty(setQtyMsg) = False Then
                            SetMessage(String.Format("Error: {0}", setQtyMsg), MessageColor.Bad_RED, True)
                        End If
                        Exit Do
                    End If
                Loop
                ' Marks that the dynamic part list must be sent with the build.
                bHasDynQty = True
            Next

            Dim LotInfo As WELMETEC_Parts.LotReceiveInformation = Nothing

            'check if user needs to confirm lotinfo
            Dim resultSN As String = Nothing
            ' Only lot kits need extra input at this point; serialized kits are prompted unit by
            ' unit during the build, and item kits need nothing more.
            Select Case _kitPartType
                Case WELMETEC_Parts.PartType.Asset

                Case WELMETEC_Parts.PartType.Item

                Case WELMETEC_Parts.PartType.Lot
                    'prompt the user for a LotNumber 

                    Dim LotNumber As String = Nothing
                    Dim DynamicSubmit As New frmDynamicInput("Enter LotNumber", "Enter LotNumber to be built:", True, frmDynamicInput.InputMode.GenericText, "", Nothing)
                    DynamicSubmit.ShowDialog()
                    LotNumber = DynamicSubmit.DynamicInputValue

                    ' A cancelled dialog or a blank lot number both stop the build.
                    If DynamicSubmit.DialogResult = Windows.Forms.DialogResult.Cancel OrElse LotNumber Is Nothing OrElse LotNumber = "" Then
                        SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                        MsgBox("Invalid LotNumber")
                        Return
                    End If

                    ' The receiving service checks the lot number for the kit part in the WIP bin
                    ' before the lot dialog opens; the result carries hard errors and up to three
                    ' warnings the operator can confirm.
                    Dim ReceiveResult As WELMETEC_Receiving.LotReceivePrompt = oReceiving.ReceiveLotPrompt(-1, _kitPartID, cmbWipLoc.Text, LotNumber)

                    ' Bin or lot errors end the build at once, while the three prompts are
                    ' warnings the operator may accept.
                    If ReceiveResult.BinError IsNot Nothing Then
                        SetMessage(ReceiveResult.BinError, MessageColor.Bad_RED, True)
                        MsgBox(ReceiveResult.BinError)
                        Return
                    ElseIf ReceiveResult.LotError IsNot Nothing Then
                        SetMessage(ReceiveResult.LotError, MessageColor.Bad_RED, True)
                        MsgBox(ReceiveResult.LotError)
                        Return
                    Else
                        ' Each non-empty warning is shown, even after an earlier Cancel, and the
                        ' build stops afterwards if any of them was cancelled.
                        Dim bHasErrors As Boolean = False
                        If ReceiveResult.ErrorPrompt1 IsNot Nothing Then
                            If MsgBox(ReceiveResult.ErrorPrompt1, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                SetMessage(ReceiveResult.ErrorPrompt1, MessageColor.Bad_RED, True)
                                bHasErrors = True
                            End If
                        End If
                        If ReceiveResult.ErrorPrompt2 IsNot Nothing Then
                            If MsgBox(ReceiveResult.ErrorPrompt2, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                SetMessage(ReceiveResult.ErrorPrompt2, MessageColor.Bad_RED, True)
                                bHasErrors = True
                            End If
                        End If
                        If ReceiveResult.ErrorPrompt3 IsNot Nothing Then
                            If MsgBox(ReceiveResult.ErrorPrompt3, MsgBoxStyle.OkCancel) = MsgBoxResult.Cancel Then
                                SetMessage(ReceiveResult.ErrorPrompt3, MessageColor.Bad_RED, True)
                                bHasErrors = True
                            End If
                        End If

                        If bHasErrors Then
                            Exit Sub
                        End If

                    End If

                    ' The lot dialog opens in input-only mode with its quantity locked to the
                    ' build quantity, so the lot details match what will be built.
                    _frmLotAdd = New frmLotAdd(ReceiveResult, LotNumber, -1, _kitPartID, cmbWipLoc.Text)
                    _frmLotAdd.InputOnly = True
                    _frmLotAdd.txtQty.Text = dBuildQty
                    _frmLotAdd.txtQty.Enabled = False

                    Select Case _frmLotAdd.ShowDialog
                        Case Windows.Forms.DialogResult.OK
                            ' The dialog holds its lot information in the receiving service type,
                            ' so it is copied field by field into the parts service type that
                            ' BuildKitPartsLot4 accepts.
                            LotInfo = ConvertWSObject(_frmLotAdd.LotReceiveInformation, GetType(WELMETEC_Parts.LotReceiveInformation))
                        Case Else
                            'Server action Aborted or Canceled
                            SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                            Exit Sub

                    End Select

            End Select


            Dim ps As WELMETEC_Parts.parts = WS.Parts()

            Dim DynamicPartIDs As String = Nothing      'names of kit components that have dynamic qty... indicates Dynamic qty logic
            Dim DynamicPartQTYs As String = Nothing     'Actual Part Qty per-kit used in the build


            ' With no dynamic quantity, both strings stay Nothing and the build uses static kit
            ' quantities only.
            If bHasDynQty = True Then
                ' The two arrays are filled in the same pass over the hashtable keys, so position
                ' i in the ID list matches position i in the quantity list. Example: parts 12 and
                ' 15 at 2 and 0.5 per kit, building 4 item kits, give IDs 12,15 and quantities
                ' 8,2; the key order follows the hashtable and may differ.
                Dim dAPartIDQTY(htDynamicPartQTYs.Count - 1) As String
                Dim dAPartQTY(htDynamicPartQTYs.Count - 1) As String
                Dim i As Integer = 0
                Dim iPartID As Integer
                For Each iPartID In htDynamicPartQTYs.Keys
                    dAPartIDQTY(i) = iPartID
                    ' For item and lot kits the stored value is multiplied by the build count
                    ' before it is sent: 2.5 with a build of 4 sends 10 for that part. Serialized
                    ' kits are built one per call, so they send the stored value.
                    dAPartQTY(i) = CType(htDynamicPartQTYs.Item(iPartID), Decimal) * If(_kitPartType = WELMETEC_Parts.PartType.Asset, 1D, dBuildQty)
                    i += 1
                Next

                DynamicPartIDs = String.Join(",", dAPartIDQTY)
                DynamicPartQTYs = String.Join(",", dAPartQTY)
            End If


            'build the kit
            Try

                Select Case _kitPartType
                    Case WELMETEC_Parts.PartType.Asset
                        ' Serialized kits are built one unit per server call, each with its own
                        ' serial number, and cnt drops by one per successful build, so a build of
                        ' 3 needs three accepted serial numbers.
                        Dim cnt As Decimal = dBuildQty
                        Dim serialNumbers As New List(Of String)
                        Do Until cnt <= 0

                            Dim DynamicSubmit As New frmDynamicInput("Enter SerialNumber", "Enter SerialNumber to be built", False, frmDynamicInput.InputMode.GenericText, "", Nothing)
                            DynamicSubmit.ShowDialog()
                            resultSN = DynamicSubmit.DynamicInputValue

                            ' With AUTO_GENERATE_SN_WHEN_BLANK on, a blank entry becomes "." and
                            ' is sent to the server as the serial number value.
                            If String.IsNullOrEmpty(resultSN) AndAlso settings.Item("AUTO_GENERATE_SN_WHEN_BLANK").ToLower = "true" Then
                                resultSN = "."
                            End If

                            ' Cancel stops only the remaining units. Units already built stay
                            ' built, and their child bin move is skipped because that move runs
                            ' after the loop.
                            If DynamicSubmit.DialogResult = Windows.Forms.DialogResult.Cancel Then
                                SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                                Exit Sub

                            ElseIf String.IsNullOrEmpty(resultSN) Then
                                MsgBox("Invalid SerialNumber")

                            Else

                                Cursor.Current = Cursors.WaitCursor

                                ' The returned integer is used to fetch the serial number the
                                ' server stored, so the label and the child bin move use that
                                ' value rather than the typed text.
                                Dim iResult As Integer = ps.BuildKitParts2(_kitRequestID, 1.0, cmbWipLoc.SelectedValue, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), DynamicPartIDs, DynamicPartQTYs, resultSN)

                                Dim ws2 As WELMETEC_Support.support = WS.Support
                                resultSN = ws2.GetSerialNumber(iResult)
                                serialNumbers.Add(resultSN)

                                cnt -= 1

                                ' A printing failure is reported but does not stop the remaining
                                ' units.
                                Try
                                    If chkPrint.Checked = True Then

                                        'Test 5: Make sure labels are printing expected QTY
                                        Dim cpPrint As New cPrint(SystemConstants.PrinterIP)
                                        Dim strPrint As String
                                        strPrint = cpPrint.AssetLabel(lblKitPN.Text, resultSN, lblReqNum.Text, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), cmbWipLoc.Text, cPrint.PrinterType.PORTABLE)
                                        ' The Not bHideLabelQty argument controls whether the
                                        ' printer asks for a label count; the flag comes from the
                                        ' per-type setting that LoadRequest reads.
                                        cpPrint.PrintLabel(cpPrint.PORT_PRINT_ADDRESS, strPrint, cPrint.PrinterType.PORTABLE, Not bHideLabelQty, -1, "Label QTY")
                                    End If
                                Catch ex As Exception
                                    MsgBox(ex.Message)
                                End Try

                                Cursor.Current = Cursors.Default

                            End If
                        Loop

                        ' When build-to-child is on, moves all serial numbers built in this run
                        ' into one new child bin.
                        DoBuildToChildBinAsset(cmbWipLoc.Text, lblKitPN.Text, serialNumbers)

                    Case WELMETEC_Parts.PartType.Lot

                        ' Lot builds repeat until the server reports no lot issue. Each rejected
                        ' result is handed back to the lot dialog, which shows the problems and
                        ' collects corrected lot details for the next attempt; cancelling that
                        ' dialog ends the build.
                        Dim bHasLotIssue As Boolean = False
                        Dim result As WELMETEC_Parts.LotReceiveResult
                        Do
                            bHasLotIssue = False

                            Dim selectedWIPID As Integer = cmbWipLoc.SelectedValue
                            result = ps.BuildKitPartsLot4(_kitRequestID, dBuildQty, selectedWIPID, _
                                                                               dsACTIVE_USER.Tables(0).Rows(0).Item("username"), _
                                                                               DynamicPartIDs, DynamicPartQTYs, _
                                                                               _frmLotAdd.LotNumber, _
                                                                               LotInfo)

                            ' An Info of "-1" or any non-empty error field marks the result as
                            ' rejected.
                            If (result IsNot Nothing AndAlso result.Info = "-1") OrElse result.Custom1Error IsNot Nothing OrElse result.Custom2Error IsNot Nothing OrElse result.Custom3Error IsNot Nothing OrElse result.Custom4Error IsNot Nothing OrElse result.ExpiresError IsNot Nothing OrElse result.QTYError IsNot Nothing OrElse result.OtherError IsNot Nothing Then
                                bHasLotIssue = True
                            End If


                            If bHasLotIssue Then


                                ' The parts service result is copied into the receiving service
                                ' type that the lot dialog accepts.
                                _frmLotAdd.CompleteProcess(ConvertWSObject(result, GetType(WELMETEC_Receiving.LotReceiveResult)))

                                Select Case _frmLotAdd.ShowDialog
                                    Case Windows.Forms.DialogResult.OK
                                        LotInfo = ConvertWSObject(_frmLotAdd.LotReceiveInformation, GetType(WELMETEC_Parts.LotReceiveInformation))

                                    Case Else
                                        'Server action Aborted or Canceled
                                        SetMessage("Build Canceled", MessageColor.Bad_RED, True)
                                        Exit Sub

                                End Select

                            End If

                        Loop While bHasLotIssue = True

                        ' A lot number of "." is replaced by the lot number the server stored for
                        ' the new LotID, so the label and the child bin move use the stored lot.
                        If _frmLotAdd.LotNumber = "." Then _frmLotAdd.LotNumber = ps.LotNumberByLotID(result.LotID)
                        Try
                            If chkPrint.Checked = True Then
                                Dim objPrint As New cPrint(SystemConstants.PrinterIP)
                                Dim strPrint As String = objPrint.LotLabel(lblKitPN.Text, _frmLotAdd.LotNumber, _frmLotAdd.LotQTY, lblReqNum.Text, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), cmbWipLoc.Text, cPrint.PrinterType.PORTABLE)
                                objPrint.PrintLabel(objPrint.PORT_PRINT_ADDRESS, strPrint, cPrint.PrinterType.PORTABLE, Not bHideLabelQty, -1, "Label QTY")
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                        ' When build-to-child is on, moves the full build quantity of the lot into
                        ' a new child bin.
                        DoBuildToChildBinLot(cmbWipLoc.Text, lblKitPN.Text, CType(dBuildQty, Double), _frmLotAdd.LotNumber)


                    Case WELMETEC_Parts.PartType.Item
                        ' Item kits are built in one call for the whole quantity, with no serial
                        ' number. Unlike the other two types, the child bin move runs here before
                        ' printing.
                        ps.BuildKitParts2(_kitRequestID, CType(dBuildQty, Double), cmbWipLoc.SelectedValue, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), DynamicPartIDs, DynamicPartQTYs, Nothing)
                        DoBuildToChildBinItem(cmbWipLoc.Text, lblKitPN.Text, CType(dBuildQty, Double))

                        Try
                            If chkPrint.Checked = True Then
                                'Test 5: Make sure labels are printing expected QTY
                                Dim cpPrint As New cPrint(SystemConstants.PrinterIP)
                                Dim strPrint As String
                                strPrint = cpPrint.PartQTYLabel(lblKitPN.Text, CType(dBuildQty, Double), lblReqNum.Text, dsACTIVE_USER.Tables(0).Rows(0).Item("username"), cmbWipLoc.Text, cPrint.PrinterType.PORTABLE)
                                cpPrint.PrintLabel(cpPrint.PORT_PRINT_ADDRESS, strPrint, cPrint.PrinterType.PORTABLE, Not bHideLabelQty, -1, "Label QTY")
                            End If
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try

                End Select


            Catch ex As Exception
                ' An exception from any build call ends the method here without a reload, so the
                ' screen keeps its pre-build totals.
                SetMessage("Build Failed", MessageColor.Bad_RED, True)
                MsgBox(ex.Message)
                Return
            End Try

            SetMessage("Build succeeded", MessageColor.Good_GREEN, True)

            ' The reload refreshes the built, left and can-build totals; its result is ignored
            ' because the build has already happened.
            LoadRequest(False)
            btnNav.Enabled = True

        Finally
            Cursor.Current = Cursors.Default
        End Try

    End Sub

    ''' <summary>
    ''' Moves a built lot from the WIP bin into a new child bin. Each DoBuildToChildBin method does
    ''' nothing unless the child bin checkbox is visible, enabled and checked.
    ''' </summary>
    Private Sub DoBuildToChildBinLot(ByVal ParentBinName As String, ByVal KitPartName As String, ByVal QTY As Double, ByVal LotNumber As String)
        If Not chkBuildToChild.Visible OrElse Not chkBuildToChild.Enabled Then Return
        If Not chkBuildToChild.Checked Then Return

        ' A new child bin is created on each call, so each build lands in its own bin.
        Dim ChildBinName As String = CreateChildBin(ParentBinName)

        Dim lmi As New WELMETEC_Warehouse.LotMoveInformation
        lmi.Notes = BuildToChildBinNotes
        lmi.UserName = BuildToChildBinUserName
        ' The move is recorded with the system notes and user name, not the operator's name.
        oWH.MoveLot2(KitPartName, ParentBinName, ChildBinName, LotNumber, QTY, lmi)

    End Sub

    ''' <summary>
    ''' Moves each built serial number into one shared child bin; the move call takes only the
    ''' serial number and the target bin.
    ''' </summary>
    Private Sub DoBuildToChildBinAsset(ByVal ParentBinName As String, ByVal KitPartName As String, ByVal SerialNumbers As List(Of String))
        If Not chkBuildToChild.Visible OrElse Not chkBuildToChild.Enabled Then Return
        If Not chkBuildToChild.Checked Then Return

        Dim ChildBinName As String = CreateChildBin(ParentBinName)

        For Each sn As String In SerialNumbers
            oWH.WarehouseMove_AssetSN3(sn, ChildBinName, BuildToChildBinNotes, BuildToChildBinUserName)
        Next

    End Sub

    ''' <summary>
    ''' Moves the built item quantity from the WIP bin into a new child bin; the quantity is passed
    ''' as text.
    ''' </summary>
    Private Sub DoBuildToChildBinItem(ByVal ParentBinName As String, ByVal KitPartName As String, ByVal QTY As Double)
        If Not chkBuildToChild.Visible OrElse Not chkBuildToChild.Enabled Then Return
        If Not chkBuildToChild.Checked Then Return

        Dim ChildBinName As String = CreateChildBin(ParentBinName)

        oWH.MovePartQTY3(KitPartName, ParentBinName, ChildBinName, QTY.ToString(), BuildToChildBinNotes, BuildToChildBinUserName)

    End Sub

    ''' <summary>
    ''' Creates a new warehouse pallet under the parent bin and returns its name from the WHName of
    ''' the first row. When printing is on, it prints the bin barcode: it asks for the label count
    ''' when BUILD_KIT_CHILD_BIN_PROMPT_LABEL_QTY is true, otherwise it prints a single label.
    ''' </summary>
    Private Function CreateChildBin(ByVal ParentBinName As String) As String

        Dim ds2 As DataSet = oWH.CreateWarehousePallet(ParentBinName)
        Dim dr2 As DataRow = ds2.Tables(0).Rows(0)
        Dim BinName As String = Convert.ToString(dr2.Item("WHName"))

        'Print Bin Barcode
        If chkPrint.Checked Then
            Dim objPrint As New cPrint(SystemConstants.PrinterIP)
            Dim strPrint As String = objPrint.WHLabel(BinName)
            If settings.Item("BUILD_KIT_CHILD_BIN_PROMPT_LABEL_QTY").ToLower = "true" Then
                objPrint.PrintLabel(objPrint.PORT_PRINT_ADDRESS, strPrint, cPrint.PrinterType.PORTABLE, True, -1, "Enter QTY of Child Bin Label")
            Else
                objPrint.PrintLabel(objPrint.PORT_PRINT_ADDRESS, strPrint, cPrint.PrinterType.PORTABLE, True, 1, "Label QTY")
            End If
        End If

        Return BinName

    End Function

    ''' <summary>
    ''' Loads the request detail for the selected WIP bin and rebuilds all per-part state. It
    ''' returns False when the request number is unknown (the form then closes), when the detail has
    ''' no component table, or when strict kitting blocks a partly built request; BuildKit stops on
    ''' False. On success it refreshes the totals, the can-build figure, the default build quantity,
    ''' the part list and the grid.
    ''' </summary>
    Friend Function LoadRequest(ByVal bNewRequestLoaded As Boolean) As Boolean
        Cursor.Current = Cursors.WaitCursor
        Dim ps As WELMETEC_Parts.parts = WS.Parts()

        'get the kit request id for queries
        If bNewRequestLoaded OrElse _kitRequestID = -1 Then
            Dim wsTrans As WELMETEC_Transactions.transactions = WS.Transactions()
            Dim dsKCR As DataSet = wsTrans.KitRequestByNumber(lblReqNum.Text)
            If dsKCR.Tables.Count > 0 AndAlso dsKCR.Tables(0).Rows.Count > 0 Then
                _kitRequestID = dsKCR.Tables(0).Rows(0)(0)
            Else
                'invalid kit request
                MsgBox("Bad Kit Request")
                Me.Close()
                Return False
            End If
        End If

        ' Table 0 of the result holds the component rows and table 1 the kit header; a single
        ' table means no components came back.
        Dim ds As DataSet = ps.KitRequestDetailInfo(_kitRequestID, cmbWipLoc.SelectedValue)

        If ds.Tables.Count = 1 Then
            'user has scanned the label from the request sheet and loaded the part number from the DB without any components.
            MsgBox("There is no component inventory to pick from. Make sure all component inventory is located in Non-Common Bins.", MsgBoxStyle.Information)
            Return False
        End If

        ' A newly opened request always starts on the materials panel: when the button lacks the
        ' Next text, the build panel is showing, so the toggle switches back.
        If bNewRequestLoaded AndAlso btnNav.Text.IndexOf("Next") < 0 Then
            btnNav_Click(Nothing, Nothing)
        End If

        Dim dt2 As DataTable = ds.Tables(1)
        Dim sHideLabelQtyKey As String = "_HIDE_QTY_LABELS_FIELD"
        ' Serialized takes precedence over lot. The type also picks the label setting key, for
        ' example BUILDKITLOT_HIDE_QTY_LABELS_FIELD for a lot kit.
        If dt2.Rows(0).Item("RequiresSerialNumber") = True Then
            _kitPartType = WELMETEC_Parts.PartType.Asset
            sHideLabelQtyKey = "BUILDKITASSET" & sHideLabelQtyKey
        ElseIf dt2.Rows(0).Item("RequiresLot") = True Then
            _kitPartType = WELMETEC_Parts.PartType.Lot
            sHideLabelQtyKey = "BUILDKITLOT" & sHideLabelQtyKey
        Else
            _kitPartType = WELMETEC_Parts.PartType.Item
            sHideLabelQtyKey = "BUILDKITITEM" & sHideLabelQtyKey
        End If
        Me.bHideLabelQty = settings.Item(sHideLabelQtyKey).ToLower = "true"
        If dt2.Rows(0).Item("IsStrictKitting") = True Then
            _kitStrict = True
        Else
            _kitStrict = False
        End If

        ' A strict lot or serialized kit can only be built from a request that is either untouched
        ' or complete: with 10 requested, 4 built blocks the request, while 0 or 10 built does
        ' not.
        If (_kitPartType = WELMETEC_Parts.PartType.Lot Or _kitPartType = WELMETEC_Parts.PartType.Asset) AndAlso _kitStrict AndAlso dt2.Rows(0).Item("QTYBuilt") > 0 AndAlso dt2.Rows(0).Item("QTYBuilt") <> dt2.Rows(0).Item("QTY") Then
            MsgBox("This kit request cannot be used as it has been partialy fulfilled and the kit part is set to strict kitting.")
            pnlBuildKits.Enabled = False
            cmbWipLoc.Enabled = False
            btnNav.Enabled = False
            Cursor.Current = Cursors.Default
            'Bad Kit Request
            Return False
        End If

        _kitPartID = dt2.Rows(0).Item("PartID")

        Dim dtMaterial As DataTable = ds.Tables(0)

        lblTotalReq.Text = dt2.Rows(0).Item("QTY").ToString
        lblTotalBuilt.Text = dt2.Rows(0).Item("QTYBuilt").ToString
        ' Example: 10 requested and 4 built leave 6.
        lblTotalLeft.Text = (CType(lblTotalReq.Text, Decimal) - CType(lblTotalBuilt.Text, Decimal)).ToString

        htDynamicPartQTYs.Clear()
        htPartIDWIPQTY.Clear()
        htPartIDPartName.Clear()
        alDynamicPartIDs.Clear()
        htPartIDRequires.Clear()

        ' The can-build figure starts at the total requested, not at the amount left, and each
        ' static component lowers it to what its WIP stock supports.
        Dim maxCanBuild As Decimal = CDec(lblTotalReq.Text)
        Dim drow As DataRow
        ' The blank bin row has ID -1, so while no WIP bin is chosen the materials panel is
        ' disabled and the can-build figure is 0.
        If CInt(cmbWipLoc.SelectedValue) > 0 Then
            For Each drow In dtMaterial.Rows()

                'this is the on hand qty of this part in the wip bin
                Dim wipQty As Decimal = 0
                'IF IT COMES NULL WE CAN ASSUME THERE IS NONE AVAILIBLE
                If drow.Table.Columns.Contains("WIP Loc Qty") Then
                    ' When the column is missing, the part counts as having no stock in the WIP
                    ' bin.
                    wipQty = drow.Item("WIP Loc Qty")
                End If
                Dim PartID As Integer = drow.Item("PartID")

                ' A positive numeric KitQty is a fixed per-kit quantity. Any other value marks a
                ' dynamic part whose quantity is entered at build time, and such a part does not
                ' limit the can-build figure.
                If IsNumeric(drow.Item("KitQty")) AndAlso CDec(drow.Item("KitQty")) > 0 Then
                    'this is the quantity of this part that it takes to build the kit (static qty)
                    Dim AmtCanBuild As Decimal = wipQty / CDec(drow.Item("KitQty"))       'amount available qty / amount needed per kit qty

                    If drow.Item("RequiresSerialNumber") Then
                        'special case serialized qtys are per-item, no partial kits happen
                        AmtCanBuild = Math.Floor(CDbl(AmtCanBuild))
                    End If
                    If AmtCanBuild < maxCanBuild Then
                        maxCanBuild = AmtCanBuild
                    End If

                    ' End of static qty case
                Else
                    'begin dynamic qty case
                    htDynamicPartQTYs.Add(PartID, 0)      'actual qty used in build (to be entered by the user)
                    alDynamicPartIDs.Add(CInt(drow.Item("PartID")))       'list of PartIDs that are dynamic parts for the Dynamic Qty  logic
                    'end dynamic qty case
                End If

                ' Hashtable.Add throws if a PartID appears in two component rows.
                htPartIDWIPQTY.Add(PartID, wipQty)       'part->WIPQTY
                htPartIDPartName.Add(PartID, CStr(drow.Item("PartName")))
                If drow.Item("RequiresSerialNumber") Then
                    htPartIDRequires.Add(PartID, WELMETEC_Parts.PartType.Asset)
                ElseIf drow.Item("RequiresLot") Then
                    htPartIDRequires.Add(PartID, WELMETEC_Parts.PartType.Lot)
                Else
                    htPartIDRequires.Add(PartID, WELMETEC_Parts.PartType.Item)
                End If

            Next
            pnlGetMaterials.Enabled = True
        Else
            pnlGetMaterials.Enabled = False
            maxCanBuild = 0
        End If

        'end of material/part loop
        'update form

        If maxCanBuild > 0 Then
            btnBuild.Enabled = True
            btnNav.Enabled = True
        Else
            btnBuild.Enabled = False
            btnNav.Enabled = False
        End If

        ' Even with stock in the bin, Build stays disabled once nothing is left to build on the
        ' request.
        If CType(lblTotalLeft.Text, Decimal) <= 0 Then btnBuild.Enabled = False

        lblTotalCanBuild.Text = maxCanBuild.ToString
        ' The build quantity defaults to 0 or to the can-build figure, depending on
        ' KIT_BUILD_DEFAULT_QTY_ZERO.
        If settings.Item("KIT_BUILD_DEFAULT_QTY_ZERO").ToLower = "true" Then
            txtBuildQty.Text = "0"
        Else
            txtBuildQty.Text = maxCanBuild.ToString
        End If

        ' The component list also serves as the part picker for MoveToWip; its PartID value is
        ' what the PartType property looks up.
        cmbPartNumber.DisplayMember = "PartName"
        cmbPartNumber.ValueMember = "PartID"
        cmbPartNumber.DataSource = dtMaterial

        SystemUtil.AutoDataGridColumns(dgRequests, dtMaterial)
        dgRequests.DataSource = dtMaterial

        cmbWipLoc.Enabled = True

        Cursor.Current = Cursors.Default
        Return True
    End Function

    ''' <summary>
    ''' Fills the WIP bin combo. With RequireLocationID it lists common bins for ClientLocationID,
    ''' otherwise it runs sp_retrieve_WHSLocations with one parameter. The list is filtered to the
    ''' user's bins, given a blank entry with ID -1 and sorted by name, and the
    ''' KIT_BUILD_DEFAULT_WIP_BIN setting, if set, selects the matching bin.
    ''' </summary>
    Private Sub LoadCommonLocations()
        Cursor.Current = Cursors.WaitCursor
        Dim wsInt As WELMETEC_Integration.integration = WS.Integration()

        Dim dt As DataTable
        Dim returnData As Object() = Nothing
        Try
            ' The procedure call takes parallel arrays of value, command, name, type and size,
            ' each with one entry for the single @bCommonLocations parameter.
            Dim data As Object() = New Object(0) {}
            Dim cmd As Char() = New Char(0) {}
            Dim name As String() = New String(0) {}
            Dim type As Integer() = New Integer(0) {}
            Dim size As Integer() = New Integer(0) {}
            data(0) = 1
            cmd(0) = "i"c
            name(0) = "@bCommonLocations"
            type(0) = 3
            size(0) = 1

            If RequireLocationID Then
                Dim ws2 As WELMETEC_Warehouse.warehouse = WS.Warehouse()
                dt = ws2.CommonWarehouseListByLocationID(ClientLocationID.ToString).Tables(0)
            Else
                dt = wsInt.ProcedureRead("sp_retrieve_WHSLocations", data, cmd, name, type, size, returnData).Tables(0)
            End If

            'filter datatable by userbins - remove locations that aren't actually common if not in list
            UserBinFilter.FilterDataTable(dt, "WHName")

            'add a blank row
            Dim r As DataRow = dt.NewRow
            r.Item("WHName") = ""
            r.Item("WarehouseLocationID") = -1
            dt.Rows.Add(r)

            Dim dv As New DataView(dt)
            dv.Sort = "WHName"

            cmbWipLoc.DataSource = dv
            cmbWipLoc.DisplayMember = "WHName"
            cmbWipLoc.ValueMember = "WarehouseLocationID"

            'find specific default if set
            Dim sKitBuildDefaultWIPBin As String = settings.Item("KIT_BUILD_DEFAULT_WIP_BIN")
            ' The match is on the exact bin name; when nothing matches, the current selection is
            ' kept.
            If String.IsNullOrEmpty(sKitBuildDefaultWIPBin) = False Then
                Dim i As Integer
                For i = 0 To cmbWipLoc.Items.Count - 1
                    Dim drv As DataRowView = CType(cmbWipLoc.Items(i), DataRowView)
                    If drv.Item("WHName") = sKitBuildDefaultWIPBin Then
                        cmbWipLoc.SelectedIndex = i
                        Exit For
                    End If
                Next
            End If
        Catch ex As Exception
            MsgBox(ex.ToString())
            MsgBox("SCOUTINT URL" & wsInt.Url)
            Throw ex
        End Try

        Cursor.Current = Cursors.Default
    End Sub


    ''' <summary>
    ''' Changing the WIP bin reloads the request against the new bin, but only for a real bin and
    ''' only once a request is open.
    ''' </summary>
    Private Sub cmbWipLoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWipLoc.SelectedIndexChanged
        If IsNumeric(cmbWipLoc.SelectedValue) AndAlso cmbWipLoc.SelectedValue > 0 AndAlso lblReqNum.Text.Length > 0 Then
            LoadRequest(False)
        End If
    End Sub

    ''' <summary>
    ''' Opens the item lookup for the selected component and returns focus to the bin box. The
    ''' location filter comes from ClientLocationID when locations are required, otherwise from the
    ''' user's own LocationID when that is set and not negative.
    ''' </summary>
    Private Sub picBinLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picBinLookup.Click
        Dim lookup As New frmLookupItem(False)
        lookup.partID = cmbPartNumber.SelectedValue.ToString
        lookup.ctlReturnFocus = txtWHSLocation
        If settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            lookup.ClientLocationID = CInt(ClientLocationID)
        ElseIf Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is Nothing AndAlso Not dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID") Is DBNull.Value AndAlso CType(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"), Integer) >= 0 Then
            lookup.ClientLocationID = CType(dsACTIVE_USER.Tables(0).Rows(0).Item("LocationID"), Integer)
        End If
        lookup.ShowDialog()
    End Sub

    ''' <summary>
    ''' Enter in the part picker moves to the bin box and selects its text, ready for a scan.
    ''' </summary>
    Private Sub cmbPartNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPartNumber.KeyPress
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            txtWHSLocation.Focus()
            txtWHSLocation.SelectAll()
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Relabels the quantity field by the selected component's type; the label text in turn decides
    ''' whether the unit-of-measure button is enabled.
    ''' </summary>
    Private Sub cmbPartNumber_SelectedValueChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPartNumber.SelectedValueChanged
        Select Case PartType
            Case WELMETEC_Parts.PartType.Asset
                lblSN.Text = "SN"
            Case WELMETEC_Parts.PartType.Item
                lblSN.Text = "QTY"
            Case WELMETEC_Parts.PartType.Lot
                lblSN.Text = "Lot"
        End Select
    End Sub

    ''' <summary>
    ''' Tracking type of the component picked on the materials panel, taken from htPartIDRequires;
    ''' with no selection it logs the case and falls back to Item.
    ''' </summary>
    Private ReadOnly Property PartType() As WELMETEC_Parts.PartType
        Get
            If cmbPartNumber.SelectedValue Is Nothing Then
                modLogging.Log.Info("Failed to get selected value of cmbPartNumber in frmBuildKits")
                Return WELMETEC_Parts.PartType.Item
            Else
                Dim selectedPartType As WELMETEC_Parts.PartType = CType(htPartIDRequires.Item(CInt(cmbPartNumber.SelectedValue)), WELMETEC_Parts.PartType)
                modLogging.Log.Info("Selected " & selectedPartType.ToString & " in frmBuildKits")
                Return selectedPartType
            End If
        End Get
    End Property

    ''' <summary>
    ''' Enter submits the move. For item components only digits, the decimal point and backspace are
    ''' accepted; serial and lot entries take any character.
    ''' </summary>
    Private Sub txtSerialNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumber.KeyPress
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            MoveToWip()
            e.Handled = True

        Else
            Select Case PartType
                Case WELMETEC_Parts.PartType.Asset

                Case WELMETEC_Parts.PartType.Item
                    If Not (IsNumeric(e.KeyChar) Or e.KeyChar = CType(".", Char)) Then
                        e.Handled = True
                    End If

                    If e.KeyChar = CType(ChrW(Keys.Back), Char) Then
                        e.Handled = False
                    End If
                Case WELMETEC_Parts.PartType.Lot
            End Select

        End If

    End Sub
    ''' <summary>
    ''' Moves the selected component from the scanned bin into the WIP bin, using the call for its
    ''' tracking type and the location-scoped call when RequireLocationID is set. Each failure sets
    ''' a red message and returns. Only a full success shows the green message and reloads the
    ''' request, so the WIP quantities and the can-build figure include the new stock.
    ''' </summary>
    Private Sub MoveToWip()

        If BinTextBox.PreValidateBin(txtWHSLocation) = False Then
            SystemUtil.PlaySound(BAD_SOUND)
            SetMessage("Error - Check Bin", MessageColor.Bad_RED)
            txtWHSLocation.Focus()
            txtWHSLocation.SelectAll()
            Exit Sub
        End If

        Dim wsWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()
        Dim WIPLOC As String = cmbWipLoc.Text
        txtSerialNumber.Text = txtSerialNumber.Text.Trim

        Select Case PartType
            Case WELMETEC_Parts.PartType.Asset
                ' The asset move returns an empty string on success; messages longer than 50
                ' characters go to a message box, shorter ones to the status label.
                Dim strRes As String = ""
                Try
                    If RequireLocationID = True Then
                        strRes = wsWH.WarehouseMove_AssetSN2ToLocation(txtSerialNumber.Text, WIPLOC, ClientLocationID, String.Empty)
                    Else
                        strRes = wsWH.WarehouseMove_AssetSN(txtSerialNumber.Text, WIPLOC)
                    End If
                Catch ex As Exception
                    SetMessage("Move Failed.", MessageColor.Bad_RED, True)
                    MsgBox(ex.ToString) : Exit Sub
                End Try

                If strRes <> "" Then
                    If strRes.Length > 50 Then
                        SetMessage("Error Moving Asset.", MessageColor.Bad_RED, True)
                        MsgBox(strRes, MsgBoxStyle.Exclamation)
                    Else
                        SetMessage(strRes, MessageColor.Bad_RED, True)
                    End If
                    Exit Sub
                End If
            Case WELMETEC_Parts.PartType.Item
                ' Characters from the qtyCharsRemove setting are stripped from the quantity before
                ' the numeric check.
                If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
                    txtSerialNumber.Text = txtSerialNumber.Text.Replace(Common.qtyCharsRemove, String.Empty)
                End If
                If IsNumeric(txtSerialNumber.Text) = True Then
                    Try
                        Dim success As Boolean
                        If (RequireLocationID = True) Then
                            success = wsWH.MovePartQTY2AtLocation(cmbPartNumber.Text, txtWHSLocation.Text, WIPLOC, ClientLocationID, txtSerialNumber.Text, String.Empty)
                        Else
                            success = wsWH.MovePartQTY(cmbPartNumber.Text, txtWHSLocation.Text, WIPLOC, txtSerialNumber.Text)
                        End If
                        If success = False Then
                            SetMessage("Move Failed.", MessageColor.Bad_RED, True) : Exit Sub
                        End If
                    Catch ex As Exception
                        SetMessage("Move Failed.", MessageColor.Bad_RED, True)
                        MsgBox(ex.ToString) : Exit Sub
                    End Try
                Else
                    SetMessage("Qty Was Not Numeric.", MessageColor.Bad_RED, True)
                    MsgBox("Error: Qty field must be a number.")
                    Exit Sub
                End If
            Case WELMETEC_Parts.PartType.Lot
                'Check warning setting to advise the user which lot needs to be issued based on lifo/fifo setting
                If settings.Item("WARN_LOT_LIFO_FIFO").ToLower() = "true" Then
                    Dim RecLot As String = oShipping.VerifyLotNumber(cmbPartNumber.SelectedValue, txtSerialNumber.Text)
                    If String.Compare(RecLot, txtSerialNumber.Text) <> 0 Then
                        System.Windows.Forms.MessageBox.Show("Use Lot: " & RecLot & " First. Based On FIFO or LIFO Settings")
                        If (settings.Item("FORCE_LOT_LIFO_FIFO").ToLower() = "true") Then
                            SetMessage("Not Saved !!!", MessageColor.Bad_RED)
                            Exit Sub
                        End If
                    End If
                End If
                Dim DynamicSubmit As New frmDynamicInput("LOT QTY", "Enter Lot QTY", False, frmDynamicInput.InputMode.BuildKitLotQty, "0", Nothing)
                Dim resulDialog As Windows.Forms.DialogResult = DynamicSubmit.ShowDialog()
                Dim resultQty As String
                Dim BuildQTY As Decimal
                If resulDialog = Windows.Forms.DialogResult.OK Then
                    resultQty = DynamicSubmit.DynamicInputValue
                    ' The lot quantity must be a number above 0; cancelling the prompt returns
                    ' without a message.
                    If IsNumeric(resultQty) AndAlso Decimal.Parse(resultQty) > 0 Then
                        BuildQTY = Decimal.Parse(resultQty)
                    Else
                        SetMessage("Move Failed.", MessageColor.Bad_RED, True)
                        MsgBox("Error: Invalid Lot Qty")
                        Exit Sub
                    End If
                Else : Exit Sub
                End If

                Try
                    'Need to pass username
                    Dim LMI As New WELMETEC_Warehouse.LotMoveInformation
                    LMI.UserName = dsACTIVE_USER.Tables(0).Rows(0).Item("username")

                    Dim result As WELMETEC_Warehouse.LotMoveResult
                    If RequireLocationID = True Then
                        result = wsWH.MoveLot2AtLocation(cmbPartNumber.Text, txtWHSLocation.Text, WIPLOC, ClientLocationID, txtSerialNumber.Text, CType(BuildQTY, Double), LMI)
                    Else
                        result = wsWH.MoveLot2(cmbPartNumber.Text, txtWHSLocation.Text, WIPLOC, txtSerialNumber.Text, CType(BuildQTY, Double), LMI)
                    End If

                    ' All error fields of the lot move result are collected so the operator sees
                    ' every problem in one message box.
                    Dim sb As New Text.StringBuilder
                    Dim bError As Boolean = False
                    If result.PartError IsNot Nothing Then bError = True : sb.Append(result.PartError & vbNewLine)
                    If result.BinFromError IsNot Nothing Then bError = True : sb.Append(result.BinFromError & vbNewLine)
                    If result.BinToError IsNot Nothing Then bError = True : sb.Append(result.BinToError & vbNewLine)
                    If result.LotError IsNot Nothing Then bError = True : sb.Append(result.LotError & vbNewLine)
                    If result.QTYError IsNot Nothing Then bError = True : sb.Append(result.QTYError & vbNewLine)
                    If bError Then
                        SetMessage("Move Failed.", MessageColor.Bad_RED, True)
                        MsgBox(sb.ToString())
                        Exit Sub
                    End If

                Catch ex As Exception
                    SetMessage("Move Failed.", MessageColor.Bad_RED, True)
                    MsgBox(ex.ToString())
                    Exit Sub
                End Try
        End Select

        SetMessage("Move Successful.", MessageColor.Good_GREEN, True)

        LoadRequest(False)
        ' Focus goes back to the part picker for the next component.
        cmbPartNumber.Focus()

    End Sub

    ''' <summary>
    ''' Shows a status line in green for success and in red for anything else, and plays the
    ''' matching sound only when asked.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor, Optional ByVal bPlaySound As Boolean = False)
        lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
            If bPlaySound Then
                SystemUtil.PlaySound(GOOD_SOUND)
            End If
        Else
            lblMessage.ForeColor = LabelColor.RED
            If bPlaySound Then
                SystemUtil.PlaySound(BAD_SOUND)
            End If
        End If

    End Sub

    Private Sub btnSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSave.Click
        MoveToWip()

    End Sub

    ''' <summary>
    ''' Enter checks that the bin exists before moving on to the quantity or serial field; an
    ''' unknown bin keeps focus here with the text selected.
    ''' </summary>
    Private Sub txtWHSLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWHSLocation.KeyPress
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
                Dim wsWH As WELMETEC_Warehouse.warehouse = WS.Warehouse()
                Cursor.Current = Cursors.WaitCursor
                If wsWH.WarehouseLocationExists(txtWHSLocation.Text) = True Then
                    Cursor.Current = Cursors.Default
                    txtSerialNumber.Focus()
                    txtSerialNumber.SelectAll()
                Else
                    Cursor.Current = Cursors.Default
                    txtWHSLocation.SelectAll()
                    SetMessage("Bin Location was not found.", MessageColor.Bad_RED, True)
                End If
                e.Handled = True
            End If
        End If

    End Sub
    ''' <summary>
    ''' Copies same-named fields from one web service object into a new instance of type t, bridging
    ''' classes that different service proxies define for the same data. The target type needs a
    ''' public parameterless constructor. Source fields with no public target field of the same name
    ''' are skipped, and a field that fails to copy is reported while the rest are still copied.
    ''' </summary>
    Private Function ConvertWSObject(ByVal obj As Object, ByVal t As Type) As Object
        ' Source fields include non-public ones, but target fields are public only, so a private
        ' source field is copied only when the target has a public field with the same name.
        Dim fieldsSource As System.Reflection.FieldInfo() = obj.GetType.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public Or Reflection.BindingFlags.NonPublic)
        Dim fieldsTarget As System.Reflection.FieldInfo() = t.GetFields(Reflection.BindingFlags.Instance Or Reflection.BindingFlags.Public)

        Dim htTarget As New Collections.Hashtable(fieldsTarget.Length)

        For Each finfo As System.Reflection.FieldInfo In fieldsTarget
            htTarget.Add(finfo.Name, finfo)
        Next

        Dim objTarget As Object = t.GetConstructor(New Type() {}).Invoke(Nothing)

        For Each fInfoSource As System.Reflection.FieldInfo In fieldsSource
            Try
                Dim fInfoTarget As System.Reflection.FieldInfo = CType(htTarget(fInfoSource.Name), System.Reflection.FieldInfo)
                If Not fInfoTarget Is Nothing Then
                    fInfoTarget.SetValue(objTarget, fInfoSource.GetValue(obj))
                End If
            Catch ex As Exception
                MsgBox(ex.ToString)
            End Try
        Next

        Return objTarget
    End Function

    ''' <summary>
    ''' Opens the unit-of-measure calculator for the selected component. A positive dUOM_Qty after
    ''' the dialog goes into the quantity field, and the shared value is then reset to -1 so a later
    ''' dialog cannot pick up this result.
    ''' </summary>
    Private Sub btnUoM_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoM.Click
        Dim frmUoM As New frmUoMCalc(cmbPartNumber.Text, Nothing, 0, frmUoMCalc.UoMActions.KitPick)
        frmUoM.ShowDialog()
        If dUOM_Qty > 0 Then
            txtSerialNumber.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        txtSerialNumber.Focus()

    End Sub

    ''' <summary>
    ''' The unit-of-measure button is enabled only while the field label contains QTY, which
    ''' cmbPartNumber_SelectedValueChanged sets for item components; the check runs each time the
    ''' text changes.
    ''' </summary>
    Private Sub txtSerialNumber_TextChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.TextChanged
        If lblSN.Text.ToLower.IndexOf("qty") >= 0 Then
            btnUoM.Enabled = True
        Else
            btnUoM.Enabled = False
        End If

    End Sub

    ''' <summary>
    ''' Form-level key presses go to the shared key handler; FormEscape below is the
    ''' frmBaseInterface hook that closes the form.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    ''' <summary>
    ''' Enter in the label count box turns printing on and moves focus to Build.
    ''' </summary>
    Private Sub txtLabelQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs)
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            chkPrint.Checked = True
            btnBuild.Focus()
            e.Handled = True

        End If
    End Sub

    ''' <summary>
    ''' Opens the dynamic quantity editor for the current request and, on OK, replaces the local
    ''' dynamic quantity table. BuildKit reloads the request before building, which clears that
    ''' table, so the build reads the chosen quantities back from GetAllKitPartDynamicQtys.
    ''' </summary>
    Private Sub btnSetDynQtys_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSetDynQtys.Click
        Cursor.Current = Cursors.WaitCursor
        Using frmDynQtys As New frmKitRequestDynamicQtys(Me._kitRequestID)
            If (frmDynQtys.ShowDialog = System.Windows.Forms.DialogResult.OK) Then
                htDynamicPartQTYs = frmDynQtys.SaveAndGetQtys
            End If
        End Using
    End Sub

    ''' <summary>
    ''' Settings passed to the dynamic input dialog when a dynamic part quantity is prompted. They
    ''' carry the part's usual, minimum, maximum and chosen quantities; each Has flag says whether
    ''' its value applies, and -1 marks a value that is not set.
    ''' </summary>
    Public Class BuildKitsDynamicQty
        Inherits frmDynamicInput.DynamicInputSettings

        Public HasUsualQty As Boolean = False
        Public HasMinQty As Boolean = False
        Public HasMaxQty As Boolean = False
        Public HasChosenQty As Boolean = False

        Public UsualQty As Double = -1
        Public MinQty As Double = -1
        Public MaxQty As Double = -1
        Public ChosenQty As Double = -1

        Public PartID As Integer = -1

        ''' <summary>
        ''' Create a dynamic qty object with params initalized to defaults, not yet useful
        ''' </summary>
        Public Sub New()
            MyBase.New()
        End Sub

        ''' <summary>
        ''' Create a dynamic qty object initialized with the contents of the dynamic qty object
        ''' </summary>
        ''' <param name="info"></param>
        Public Sub New(ByVal info As WELMETEC_AssetTracking.DynamicQtyInfo)
            Me.HasChosenQty = info.HasChosenQty
            Me.ChosenQty = info.ChosenQty
            Me.HasMaxQty = info.HasMaxQty
            Me.MaxQty = info.MaxQty
            Me.HasMinQty = info.HasMinQty
            Me.MinQty = info.MinQty
            Me.HasUsualQty = info.HasUsualQty
            Me.UsualQty = info.UsualQty
            Me.PartID = info.PartID
        End Sub
    End Class
    ''' <summary>
    ''' Enter in the scan box opens the request, just as the Open button does.
    ''' </summary>
    Private Sub txtReqNumScan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtReqNumScan.KeyPress
        If e.KeyChar = CType(ChrW(Keys.Enter), Char) Then
            btnOpenKR_Click(Nothing, Nothing)
        End If
    End Sub
    ''' <summary>
    ''' Opens the scanned request. Any failure to read the kit part name, including no matching row,
    ''' reports an invalid number and stops before LoadRequest.
    ''' </summary>
    Private Sub btnOpenKR_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOpenKR.Click
        Dim krText As String = txtReqNumScan.Text
        lblReqNum.Text = krText

        Try
            lblKitPN.Text = Convert.ToString(oTransaction.KitRequestByNumber(krText).Tables(0).Rows(0)("PartName"))
        Catch ex As Exception
            MsgBox("Invalid Kit Request Number!")
            Exit Sub
        End Try

        ' True forces the request ID to be looked up again for the new number.
        LoadRequest(True)

        Cursor.Current = Cursors.Default
    End Sub

    ''' <summary>
    ''' Same unit-of-measure flow as btnUoM_Click, but for the kit part, and the result fills the
    ''' build quantity.
    ''' </summary>
    Private Sub btnUoMBuild_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnUoMBuild.Click
        Dim frmUoM As New frmUoMCalc(lblKitPN.Text, Nothing, 0, frmUoMCalc.UoMActions.KitBuild)
        frmUoM.ShowDialog()
        If dUOM_Qty > 0 Then
            txtBuildQty.Text = dUOM_Qty.ToString
        End If
        dUOM_Qty = -1
        txtBuildQty.Focus()
    End Sub
End Class
