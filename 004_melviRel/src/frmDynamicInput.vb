' Shows a modal prompt that collects one value from the user through a text box, a scan box or a
' drop-down list, depending on the InputMode passed to the constructor. The constructor shows the
' matching control and seeds it with the default. LoadDD fills the lists from web services: for
' bin types and queues it runs during construction, and for bins, clients, locations and task
' statuses it runs in Load, which then reapplies the stored default. Enter in an entry control and
' the OK button both lead to validateOk, which checks the entry, stores it in DynamicInputValue,
' may print a label and closes with OK. Callers open the form with ShowDialog and read
' DynamicInputValue afterwards.
Imports agsXMPP.protocol.client
Imports System.Drawing.Printing
Imports melviRel.WELMETEC_Client
Imports melviRel.WELMETEC_Integration
Imports melviRel.WELMETEC_Support
Imports melviRel.WELMETEC_Warehouse

Public Class frmDynamicInput


    ''' <summary>
    ''' Set only in KitDynamicQty mode and only when InputSettings is exactly a
    ''' frmBuildKits.BuildKitsDynamicQty; validateOk reads it again for the min/max checks.
    ''' </summary>
    Friend _settings As DynamicInputSettings

    ''' <summary>
    ''' Lets callers pass mode-specific settings through the constructor. Only
    ''' frmBuildKits.BuildKitsDynamicQty is recognised, and the check compares exact types, so a
    ''' subclass of it would be ignored.
    ''' </summary>
    Public MustInherit Class DynamicInputSettings
        Public Sub New()
        End Sub
    End Class

    ''' <summary>
    ''' Picks the one visible entry control for Mode, records the choice in the *Visible flags for
    ''' Load to use, and seeds the default. Most Try blocks exist because DefaultValue may be
    ''' Nothing, and calling ToString on Nothing throws. For ClientID and LocationID to affect the
    ''' lists, set them after construction and before ShowDialog, because their lists are bound in
    ''' Load.
    ''' </summary>
    Public Sub New(ByVal Title As String, ByVal Prompt As String, ByVal EntryRequired As Boolean, ByVal Mode As InputMode, Optional ByVal DefaultValue As Object = "", Optional ByVal InputSettings As DynamicInputSettings = Nothing)
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, Nothing)
        ' Starts empty so that a caller reading the value after any close gets an empty string
        ' rather than Nothing.
        DynamicInputValue = ""
        Me.Text = Title
        lblPrompt.Text = Prompt
        bRequiredEntry = EntryRequired
        MyInputMode = Mode
        ' Kept for Load. In the BinSelect, Depot and UserTaskStatus modes the list is not yet
        ' bound here, so the constructor's own SelectedValue attempt has nothing to match.
        _cmbDefault = DefaultValue
        txtEntryVisible = False
        scanEntryVisible = False


        Select Case Mode
            ' Plain quantity text entry. validateOk later requires a number above zero.
            Case InputMode.BuildKitLotQty
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False
                Try
                    txtEntry.Text = DefaultValue.ToString
                Catch
                End Try
            ' The queue list is bound immediately so that the default can be matched. The value is
            ' tried first and the item itself second, because the SelectedValue setter throws when
            ' no ValueMember has been set, for example if LoadDD failed.
            Case InputMode.QueueSelection
                txtEntry.Visible = False
                txtEntryVisible = False
                cmbEntry.Visible = True
                cmbEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False
                LoadDD()
                'try to set default
                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch
                    Try
                        cmbEntry.SelectedItem = DefaultValue
                    Catch
                    End Try
                End Try
                'try to set default
                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch ex As Exception
                    SystemUtil.LogError(Me, ex, True, "Issue with Queue Dropdown: Contact Support: ")
                End Try
            ' Text entry plus the print controls. The checkbox and the label quantity field take
            ' their starting state from two settings, and validateOk reads that state when OK is
            ' pressed.
            Case InputMode.WPTote
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True

                scanEntry.Visible = False
                scanEntryVisible = False
                'show print check box
                ckPrint.Visible = True
                lblPrint.Visible = True
                lblPrint.Text = "Print SO"
                txtLabelQty.Visible = True
                lblLabelQty.Visible = True
                ' Any setting value other than "true" (in any case) leaves the print box checked.
                If (Settings("PRINT_TOTE_DEFAULT_UNCHECKED").ToLower = "true") Then
                    ckPrint.Checked = False
                Else
                    ckPrint.Checked = True

                    txtLabelQty.Visible = True
                    lblLabelQty.Visible = True

                End If

                ' Hiding the quantity field also switches validateOk to the print call that passes
                ' no count (-1) and skips the quantity check.
                If (Settings("PRINT_TOTE_HIDE_QTY_LABELS_FIELD").ToLower = "true") Then
                    txtLabelQty.Visible = False


                    lblLabelQty.Visible = txtLabelQty.Visible
                End If

                Try
                    txtEntry.Text = DefaultValue.ToString
                Catch
                End Try
            ' LoadDD preselects the " Select All " row (-1). A non-empty default replaces it,
            ' tried as an item first and then as a value, the reverse of the order used for
            ' QueueSelection.
            Case InputMode.WPBinType
                txtEntry.Visible = False
                txtEntryVisible = False
                cmbEntry.Visible = True
                cmbEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False
                LoadDD()
                If Not DefaultValue Is Nothing Then
                    If DefaultValue.ToString <> String.Empty Then
                        Try
                            cmbEntry.SelectedItem = DefaultValue
                        Catch
                            Try
                                cmbEntry.SelectedValue = DefaultValue
                            Catch
                            End Try
                        End Try
                    End If
                End If
            ' validateOk checks the typed bin against the warehouse service, so the service is
            ' created here if none was assigned.
            Case InputMode.WPMassMove
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False
                Try
                    txtEntry.Text = DefaultValue.ToString
                Catch
                End Try
                If oWSWhs Is Nothing Then
                    oWSWhs = WS.Warehouse
                End If
            ' Seeds the text and extends the prompt with the kit limits. For example, with MinQty
            ' 1 and MaxQty 10 a prompt "Qty" becomes "Qty ( Minimum: 1 Maximum: 10)". A Nothing
            ' default throws before the settings are stored, so _settings then stays Nothing and
            ' validateOk applies no limits.
            Case InputMode.KitDynamicQty
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False
                Try
                    txtEntry.Text = DefaultValue.ToString
                    If Not (InputSettings Is Nothing) AndAlso InputSettings.GetType() Is GetType(frmBuildKits.BuildKitsDynamicQty) Then
                        _settings = InputSettings
                        ' Under late binding, CObj lets the base-typed field be assigned to the
                        ' derived variable. The exact-type check above ensures the conversion
                        ' succeeds.
                        Dim bkDynamicSettings As frmBuildKits.BuildKitsDynamicQty = CObj(_settings)
                        If bkDynamicSettings.HasUsualQty Then
                            txtEntry.Text = bkDynamicSettings.UsualQty
                        End If
                        If bkDynamicSettings.HasMinQty OrElse bkDynamicSettings.HasMaxQty Then
                            lblPrompt.Text &= " ("
                            If bkDynamicSettings.HasMinQty Then
                                lblPrompt.Text &= " Minimum: " & bkDynamicSettings.MinQty
                            End If
                            If bkDynamicSettings.HasMaxQty Then
                                lblPrompt.Text &= " Maximum: " & bkDynamicSettings.MaxQty
                            End If
                            lblPrompt.Text &= ")"
                        End If
                        If bkDynamicSettings.HasUsualQty Then
                            txtEntry.Text = bkDynamicSettings.UsualQty
                        End If
                    End If
                Catch
                End Try
            ' Convert.ToString returns an empty string for Nothing instead of throwing.
            Case InputMode.GenericText
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False

                Try
                    txtEntry.Text = Convert.ToString(DefaultValue)
                Catch
                End Try
            ' Uses only the scan box. Its KeyPress handlers update WasScanned on each key so that
            ' validateOk can tell a scanned entry from a typed one.
            Case InputMode.ScanVerification
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = False
                txtEntryVisible = False
                scanEntry.Visible = True
                scanEntryVisible = True
                Try
                    scanEntry.Text = Convert.ToString(DefaultValue)
                Catch
                End Try
            Case InputMode.GenericQTY
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False

                Try
                    txtEntry.Text = Convert.ToString(DefaultValue)
                Catch
                End Try
            ' Adds the lookup picture, which opens frmLookupTransaction, and the next-order
            ' button, which fetches an order number and confirms it at once.
            Case InputMode.SalesOrderLookup, InputMode.PuchaseOrderLookup
                cmbEntry.Visible = False
                cmbEntryVisible = False
                txtEntry.Visible = True
                txtEntryVisible = True
                scanEntry.Visible = False
                scanEntryVisible = False

                picORDLookup.Visible = True
                picORDLookup.Image = Common.DrawLookup()
                btnNextOrder.Visible = True


                Try
                    txtEntry.Text = DefaultValue.ToString
                Catch
                End Try

            ' Only the warehouse service is prepared here. The list is bound in Load, using
            ' LocationID when it is above zero, and the default is reapplied after binding.
            Case InputMode.BinSelect
                cmbEntry.Visible = True
                cmbEntryVisible = True
                txtEntry.Visible = False
                txtEntryVisible = False
                scanEntry.Visible = False
                scanEntryVisible = False

                If oWSWhs Is Nothing Then
                    oWSWhs = WS.Warehouse
                End If
                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch ex As Exception

                End Try

            ' The client service is needed by LoadDD, which binds the client list in Load.
            Case InputMode.DepotClientSelect
                cmbEntry.Visible = True
                cmbEntryVisible = True
                txtEntry.Visible = False
                txtEntryVisible = False
                scanEntry.Visible = False
                scanEntryVisible = False

                If clientLocWs Is Nothing Then
                    clientLocWs = WS.Client
                End If
                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch ex As Exception
                End Try

            ' LoadDD binds the locations for the public ClientID field, so that field must be set
            ' before the form loads.
            Case InputMode.DepotLocationSelect
                cmbEntry.Visible = True
                cmbEntryVisible = True
                txtEntry.Visible = False
                txtEntryVisible = False
                scanEntry.Visible = False
                scanEntryVisible = False

                If clientLocWs Is Nothing Then
                    clientLocWs = WS.Client
                End If
                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch ex As Exception
                End Try

            ' Task statuses come from the support service, which is bound in Load like the other
            ' late-bound lists.
            Case InputMode.UserTaskStatus
                cmbEntry.Visible = True
                cmbEntryVisible = True
                txtEntry.Visible = False
                txtEntryVisible = False
                scanEntry.Visible = False
                scanEntryVisible = False

                If supportWs Is Nothing Then
                    supportWs = WS.Support()
                End If

                Try
                    cmbEntry.SelectedValue = DefaultValue
                Catch ex As Exception
                End Try

        End Select
    End Sub

    'Activate below to disable manual barcode input.
    Public Shared WasScanned As Boolean
    Public Shared firstPress As Boolean
    Public Shared time As Date

    ''' <summary>
    ''' Warehouse service. It is created only in the WPMassMove and BinSelect modes, and only those
    ''' modes use it.
    ''' </summary>
    Private oWSWhs As WELMETEC_Warehouse.warehouse
    ''' <summary>
    ''' Fixed at construction. It selects the branch taken in LoadDD, Load and validateOk.
    ''' </summary>
    Private MyInputMode As InputMode
    ''' <summary>
    ''' When True, validateOk refuses to continue until the visible entry control holds something.
    ''' </summary>
    Private bRequiredEntry As Boolean
    Private _cmbDefault As Object
    ''' <summary>
    ''' Each member selects the entry control, any data source and the validation rules, through
    ''' matching cases in the constructor, LoadDD and validateOk.
    ''' </summary>
    Public Enum InputMode
        WPTote
        WPBinType
        WPMassMove
        KitDynamicQty
        BuildKitLotQty
        GenericText
        ScanVerification
        BinSelect
        DepotClientSelect
        DepotLocationSelect
        UserTaskStatus
        SalesOrderLookup
        PuchaseOrderLookup
        GenericQTY
        QueueSelection
    End Enum
    Public Event KeyDown As KeyEventHandler
    Private _DynamicInputValue As String
    Private clientLocWs As WELMETEC_Client.client_location
    Private supportWs As WELMETEC_Support.support

    ''' <summary>
    ''' Read by LoadDD for DepotLocationSelect (ClientID) and BinSelect (LocationID, used only when
    ''' above zero). Because LoadDD runs in Load, set these before ShowDialog.
    ''' </summary>
    Public ClientID As Integer
    Public LocationID As Integer
    ''' <summary>
    ''' Passed to cPrint.GenericParameterTemplate when a label is printed. An empty or Nothing
    ''' PrintFieldValue is replaced by the confirmed DynamicInputValue.
    ''' </summary>
    Public PrintLabelName As String
    Public PrintFieldName As String
    Public PrintFieldValue As String
    ''' <summary>
    ''' When True, no label is printed even if the print box is checked.
    ''' </summary>
    Public BlockPrinting As Boolean
    Public txtEntryVisible As Boolean
    Public scanEntryVisible As Boolean

    Public cmbEntryVisible As Boolean
    ''' <summary>
    ''' Read in QueueSelection. When it is Nothing, the dialog opens a new frmWavePick2 itself;
    ''' otherwise it only updates the shared queue name and ID.
    ''' </summary>
    Public frmCaller As Form

    ''' <summary>
    ''' Clears the value before closing so that a cancelled dialog always returns an empty string.
    ''' </summary>
    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        DynamicInputValue = ""
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    ''' <summary>
    ''' Every confirmation path (button, Enter keys, next-order) goes through validateOk, so the
    ''' validation rules live in one place.
    ''' </summary>
    Friend Sub btnOk_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOk.Click
        validateOk()
    End Sub

    Private Sub txtEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtEntry.KeyPress
        ' Enter confirms. Marking the key handled keeps the text box from processing the character
        ' further.
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            validateOk()
            e.Handled = True
        End If
    End Sub

    Private Sub scanEntry_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles scanEntry.KeyPress
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            validateOk()
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Runs the generic required-entry check, then the checks for the current mode. Every failure
    ''' shows a message and uses Exit Sub, which leaves the dialog open for correction. Only a full
    ''' pass sets DialogResult OK and closes. The required check tests the text box, then the combo,
    ''' then the scan box, and examines only the first of them that is visible.
    ''' </summary>
    Private Sub validateOk()
        If bRequiredEntry Then
            If txtEntry.Visible Then
                If txtEntry.Text.Trim = "" Then
                    MsgBox("You must enter a value!")
                    Exit Sub
                End If
            ElseIf cmbEntry.Visible Then
                ' SelectedValue is Nothing when the list is empty or unbound. The -1 placeholder
                ' rows pass this check, so the modes that use them reject them separately.
                If cmbEntry.SelectedValue Is Nothing Then
                    MsgBox("You must select a value!")
                    Exit Sub
                End If
            Else
                If scanEntry.Text.Trim = "" Then
                    MsgBox("You must enter a value!")
                    Exit Sub
                End If
            End If
        End If
        Select Case MyInputMode
            Case InputMode.QueueSelection
                    Try
                        ' Both placeholder rows from LoadDD carry -1; " Select One " is rejected by
                        ' its text, while "Leave Current Queue" exits the current queue, returns an
                        ' empty value and shows the not-assigned message.
                        If cmbEntry.Text = " Select One " Then
                            MsgBox("You must select a value!")
                            Exit Sub
                        End If
                        If cmbEntry.SelectedValue < 0 Then
                            ' A failure to exit the old queue is only logged, and the dialog
                            ' continues with an empty value.
                            Try
                                Dim oExitForm As frmWavePick2 = New frmWavePick2()
                                oExitForm.ExitQueue(UserName, frmWavePick2.QueueName)
                            Catch ex As Exception
                                SystemUtil.LogError(Me, ex, True, "")
                            End Try
                            DynamicInputValue = String.Empty
                        Else
                            DynamicInputValue = cmbEntry.SelectedValue
                        End If
                        ' Only a real queue is registered with the server, by its display text. An
                        ' empty value falls through to the not-assigned message and still closes
                        ' with OK.
                        If Not String.IsNullOrEmpty(DynamicInputValue) Then
                            ' Set cursor as hourglass
                            Cursor.Current = Cursors.WaitCursor
                            Try
                                supportWs.Queues_SetQueue(UserName, cmbEntry.Text)
                                ' Set cursor back to default
                                Cursor.Current = Cursors.Default
                                ' The shared QueueName and QueueID are set in both branches. A new
                                ' wave-picking form is shown only when no caller form was
                                ' supplied.
                                If frmCaller Is Nothing Then
                                    Dim oWavePicking As frmWavePick2 = New frmWavePick2()
                                    ' set the static queue name and ID for subsequent
                                    ' logins from this machine
                                    frmWavePick2.QueueName = cmbEntry.Text
                                    frmWavePick2.QueueID = cmbEntry.SelectedValue
                                    oWavePicking.Show()
                                Else
                                    ' set the static queue name and ID for subsequent
                                    ' logins from this machine
                                    frmWavePick2.QueueName = cmbEntry.Text
                                    frmWavePick2.QueueID = cmbEntry.SelectedValue
                                End If
                            Catch ex As Exception
                                SystemUtil.LogError(Me, ex, True, "")
                                ' If the server call fails, the dialog stays open so that the user
                                ' can pick again.
                                Exit Sub
                            End Try
                        Else
                            MsgBox("You are not assigned to a queue.")
                        End If
                    Catch ex As Exception
                        MsgBox("An error has occured.")
                        SystemUtil.LogError(Me, ex, True, "Issue with Queue Dropdown: Contact Support: ")
                    End Try
            Case InputMode.BuildKitLotQty
                ' Removes every occurrence of the configured string before parsing. If it held
                ' ",", for example, "1,250" would become "1250".
                If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
                    txtEntry.Text = txtEntry.Text.Replace(Common.qtyCharsRemove, String.Empty)
                End If
                ' "0" and "-3" are rejected by the <= 0 test, "abc" by IsNumeric, and "2.5" is
                ' accepted.
                If Not IsNumeric(txtEntry.Text.Trim) Then
                    MsgBox("Please enter a number greater than zero.")
                    Exit Sub
                Else
                    If CDec(txtEntry.Text.Trim) <= 0 Then
                        MsgBox("Please enter a number greater than zero.")
                        Exit Sub
                    End If
                End If
                ' Stores the trimmed text, not the parsed number.
                DynamicInputValue = txtEntry.Text.Trim

            Case InputMode.WPTote
                DynamicInputValue = txtEntry.Text.Trim


            Case InputMode.WPBinType
                ' The " Select All " placeholder (-1) returns an empty string. Any other row
                ' returns its BinTypeID.
                If cmbEntry.SelectedValue < 0 Then
                    DynamicInputValue = String.Empty
                Else
                    DynamicInputValue = cmbEntry.SelectedValue
                End If

            Case InputMode.WPMassMove
                ' The bin must exist on the server before the dialog can close. The text is
                ' checked and returned without trimming.
                If Not oWSWhs.WarehouseLocationExists(txtEntry.Text) Then
                    MsgBox("Bin was not found.")
                    Exit Sub
                Else
                    DynamicInputValue = txtEntry.Text
                End If
            Case InputMode.KitDynamicQty
                If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
                    txtEntry.Text = txtEntry.Text.Replace(Common.qtyCharsRemove, String.Empty)
                End If
                ' Only numeric form is checked here, so zero and negatives pass unless a minimum
                ' is set.
                If Not IsNumeric(txtEntry.Text.Trim) Then
                    MsgBox("Please enter a number greater than or equal to zero.")
                    Exit Sub
                End If
                If Not (_settings Is Nothing) AndAlso _settings.GetType() Is GetType(frmBuildKits.BuildKitsDynamicQty) Then
                    Dim bkDynamicSettings As frmBuildKits.BuildKitsDynamicQty = CObj(_settings)
                    Dim parseResult As Double = Double.Parse(txtEntry.Text.Trim())
                    ' Both bounds are inclusive. With MinQty 2, "1" is rejected and "2" is
                    ' accepted; with MaxQty 10, "10" is accepted and "11" is rejected.
                    If bkDynamicSettings.HasMinQty AndAlso (parseResult < bkDynamicSettings.MinQty) Then
                        MsgBox("Quantity must be greater than " & bkDynamicSettings.MinQty)
                        Exit Sub
                    End If
                    If bkDynamicSettings.HasMaxQty AndAlso (parseResult > bkDynamicSettings.MaxQty) Then
                        MsgBox("Quantity must be less than " & bkDynamicSettings.MaxQty)
                        Exit Sub
                    End If
                End If
                DynamicInputValue = txtEntry.Text.Trim


            Case InputMode.GenericText
                DynamicInputValue = txtEntry.Text.Trim
            Case InputMode.ScanVerification
                ' WasScanned is shared across all instances and reflects the last key handled by
                ' scanEntry_KeyDown.
                If WasScanned = False Then
                    MsgBox("Manual Entry has been Disabled. Please Scan Instead.")
                End If
                DynamicInputValue = scanEntry.Text.Trim
            Case InputMode.SalesOrderLookup, InputMode.PuchaseOrderLookup
                DynamicInputValue = txtEntry.Text.Trim
            Case InputMode.BinSelect
                ' Returns the displayed warehouse name, not the WarehouseLocationID, unlike the
                ' other list modes.
                DynamicInputValue = cmbEntry.Text

            Case InputMode.DepotClientSelect
                Try
                    ' ToString on a Nothing SelectedValue throws, so an empty selection becomes an
                    ' empty string.
                    DynamicInputValue = cmbEntry.SelectedValue.ToString
                Catch
                    DynamicInputValue = String.Empty
                End Try

            Case InputMode.DepotLocationSelect
                Try
                    DynamicInputValue = cmbEntry.SelectedValue.ToString
                Catch
                    DynamicInputValue = String.Empty
                End Try

            Case InputMode.UserTaskStatus
                Try
                    DynamicInputValue = cmbEntry.SelectedValue.ToString
                Catch
                    DynamicInputValue = String.Empty
                End Try
            ' Same cleanup and greater-than-zero rule as BuildKitLotQty.
            Case InputMode.GenericQTY
                If Not String.IsNullOrEmpty(Common.qtyCharsRemove) Then
                    txtEntry.Text = txtEntry.Text.Replace(Common.qtyCharsRemove, String.Empty)
                End If
                If Not IsNumeric(txtEntry.Text.Trim) Then
                    MsgBox("Please enter a number greater than zero.")
                    Exit Sub
                Else
                    If CDec(txtEntry.Text.Trim) <= 0 Then
                        MsgBox("Please enter a number greater than zero.")
                        Exit Sub
                    End If
                End If
                DynamicInputValue = txtEntry.Text.Trim
        End Select
        ' The constructor shows the print box only in WPTote mode. Printing happens after the
        ' value is fixed and before the dialog closes.
        If ckPrint.Checked Then

            If Not BlockPrinting Then
                Dim qty As String

                qty = txtLabelQty.Text

                If txtLabelQty.Visible Then
                    ' Integer.TryParse rejects inputs that IsNumeric accepts, such as "2.5", so
                    ' only whole counts get through.
                    If Not IsNumeric(qty) OrElse Not Integer.TryParse(qty, Nothing) Then
                        SystemUtil.PlaySound(BAD_SOUND)
                        MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                        txtLabelQty.Focus()
                        txtLabelQty.SelectAll()
                        Exit Sub
                    End If
                End If

                ' An empty value (for example "" from WPTote) blocks printing and keeps the dialog
                ' open.
                If DynamicInputValue.Length = 0 Then
                    SystemUtil.PlaySound(BAD_SOUND)
                    MsgBox("Unable to print label.  Value is empty.")
                    Exit Sub
                End If
                Try
                    If PrintFieldValue Is Nothing OrElse PrintFieldValue = "" Then
                        PrintFieldValue = DynamicInputValue
                    End If

                    ' Prints to the configured printer address through the portable printer type.
                    Dim objPrint As New cPrint(SystemConstants.PrinterIP)
                    Dim ObjTemplate As String = objPrint.GenericParameterTemplate(PrintLabelName, PrintFieldName, PrintFieldValue)
                    If txtLabelQty.Visible Then
                        ' With the quantity field shown, the parsed count and True are passed;
                        ' otherwise False and -1 are passed.
                        objPrint.PrintLabel(objPrint.PORT_PRINT_ADDRESS, ObjTemplate, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(qty), "Label QTY")
                    Else
                        objPrint.PrintLabel(objPrint.PORT_PRINT_ADDRESS, ObjTemplate, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                    End If

                Catch ex As Exception
                    Throw ex
                End Try


            End If
        End If
        Me.DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub
    ''' <summary>
    ''' Binds cmbEntry for the list modes; the other modes do nothing here. WPBinType and
    ''' QueueSelection run from the constructor, and the other four run from Load. Where the service
    ''' returns no table, the combo stays unbound and its SelectedValue stays Nothing.
    ''' </summary>
    Private Sub LoadDD()
        Select Case MyInputMode
            Case InputMode.WPBinType
                Dim integrationWs As WELMETEC_Integration.integration = WS.Integration
                Dim ds As DataSet
                ds = integrationWs.GetAvailibleBinTypes
                Dim dr As DataRow
                ' The " Select All " row is appended after the server rows and then selected. The
                ' DataRow converts the "-1" text to the column's type.
                dr = ds.Tables(0).NewRow
                dr("BinTypeName") = " Select All "
                dr("BinTypeID") = "-1"
                ds.Tables(0).Rows.Add(dr)
                cmbEntry.DataSource = ds.Tables(0)
                cmbEntry.DisplayMember = "BinTypeName"
                cmbEntry.ValueMember = "BinTypeID"
                cmbEntry.SelectedValue = "-1"
            Case InputMode.QueueSelection
                    Try

                        If supportWs Is Nothing Then
                            supportWs = WS.Support()
                        End If


                        ' Takes the username from the first row of dsACTIVE_USER. If that row is
                        ' missing, the Catch below logs the error, shows a message and closes the
                        ' form.
                        Dim uname As Object = Convert.ToString(dsACTIVE_USER.Tables(0).Rows(0).Item("username"))
                        Dim ds As DataSet

                        ds = supportWs.Queues_GetByCustomer(uname)

                        Dim dr As DataRow
                        ' The two placeholder rows are appended after the server rows and share
                        ' the value -1, so validateOk tells them apart by their text.
                        dr = ds.Tables(0).NewRow
                        dr("GroupName") = " Select One "
                        dr("TSGroupID") = "-1"
                        ds.Tables(0).Rows.Add(dr)
                        Dim dr2 As DataRow
                        dr2 = ds.Tables(0).NewRow
                        dr2("GroupName") = "Leave Current Queue"
                        dr2("TSGroupID") = "-1"
                        ds.Tables(0).Rows.Add(dr2)
                        cmbEntry.DataSource = ds.Tables(0)
                        cmbEntry.DisplayMember = "GroupName"
                        cmbEntry.ValueMember = "TSGroupID"
                        cmbEntry.SelectedValue = "-1"
                    Catch ex As Exception
                        SystemUtil.LogError(Me, ex, True, "")
                        MsgBox("An Error has occurred.")
                        Me.Close()
                    End Try
            Case InputMode.BinSelect
                Dim ds2Bind As DataSet = Nothing
                ' Uses the location-filtered warehouse list only when LocationID is above zero;
                ' otherwise lists every warehouse.
                If LocationID > 0 Then
                    ds2Bind = oWSWhs.WarehouseListByLocationID(LocationID.ToString)
                Else
                    ds2Bind = oWSWhs.WarehouseList()
                End If

                If ds2Bind.Tables.Count > 0 Then
                    ' Display and value members are set before DataSource, so the combo binds once
                    ' with the right columns.
                    cmbEntry.DisplayMember = "WHName"
                    cmbEntry.ValueMember = "WarehouseLocationID"
                    cmbEntry.DataSource = ds2Bind.Tables(0)
                End If
            Case InputMode.DepotClientSelect
                Dim ds2Bind As DataSet = clientLocWs.ClientsWithWH

                If ds2Bind.Tables.Count > 0 Then
                    cmbEntry.DisplayMember = "ClientName"
                    cmbEntry.ValueMember = "ClientID"
                    cmbEntry.DataSource = ds2Bind.Tables(0)
                End If

            Case InputMode.DepotLocationSelect
                ' Filters by the public ClientID field, which is 0 unless the caller set it.
                Dim ds2Bind As DataSet = clientLocWs.LocationList(Me.ClientID)

                If ds2Bind.Tables.Count > 0 Then
                    cmbEntry.DisplayMember = "LocationName"
                    cmbEntry.ValueMember = "LocationID"
                    cmbEntry.DataSource = ds2Bind.Tables(0)
                End If

            Case InputMode.UserTaskStatus
                ' This service returns a DataTable directly, so the guard checks for Nothing
                ' rather than counting tables.
                Dim ds2Bind As DataTable = supportWs.GetUserTaskStatusList

                If Not ds2Bind Is Nothing Then
                    cmbEntry.DisplayMember = "StatusName"
                    cmbEntry.ValueMember = "GUID"
                    cmbEntry.DataSource = ds2Bind
                End If

        End Select
    End Sub



    ''' <summary>
    ''' Enter on the focused OK button runs the same path as a click.
    ''' </summary>
    Private Sub btnOk_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnOk.KeyPress
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            btnOk_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Enter on the focused Cancel button cancels in the same way as a click.
    ''' </summary>
    Private Sub btnCancel_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles btnCancel.KeyPress
        If e.KeyChar = System.Convert.ToChar(Keys.Enter) Then
            btnCancel_Click(sender, e)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Gives focus to the control chosen by the constructor. The text box is checked after the scan
    ''' box, so it would win if both flags were set. Load then binds the late lists.
    ''' </summary>
    Private Sub frmDynamicInput_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Me.Load
        SystemUtil.FormatWindow(Me)
        If scanEntryVisible Then
            scanEntry.Focus()
            scanEntry.SelectAll() 'Selects the Text on Focus to help Scanners
        End If
        If txtEntryVisible Then
            txtEntry.Focus()
            txtEntry.SelectAll() 'Selects the Text on Focus to help Scanners
        End If
        If cmbEntry.Visible Then
            cmbEntry.Focus()
        End If

        Select Case MyInputMode
            Case InputMode.BinSelect
                LoadDD() 'This is called because when called in the onFocus is too late. This will render bindings correctly by this point.
            Case InputMode.DepotClientSelect
                LoadDD() 'This is called because when called in the onFocus is too late. This will render bindings correctly by this point.
            Case InputMode.DepotLocationSelect
                LoadDD() 'This is called because when called in the onFocus is too late. This will render bindings correctly by this point.
            Case InputMode.UserTaskStatus
                LoadDD() 'This is called because when called in the onFocus is too late. This will render bindings correctly by this point.
        End Select
        ' Lists bound in Load take their default once bound.
        Select Case MyInputMode
            Case InputMode.BinSelect, InputMode.DepotClientSelect, InputMode.DepotLocationSelect, InputMode.UserTaskStatus
                ' Only a non-empty default is applied. A value that cannot be matched is ignored.
                If Not _cmbDefault Is Nothing AndAlso _cmbDefault.ToString <> String.Empty Then
                    Try
                        cmbEntry.SelectedValue = _cmbDefault
                    Catch
                    End Try
                End If
        End Select
    End Sub
    ''' <summary>
    ''' The result read by the caller after ShowDialog. It is "" after Cancel and the confirmed text
    ''' after OK.
    ''' </summary>
    Public Property DynamicInputValue() As String
        Get
            Return _DynamicInputValue
        End Get
        Set(ByVal Value As String)
            _DynamicInputValue = Value
        End Set
    End Property
    ''' <summary>
    ''' SetError, SetMessage and SetSuccess share lblMessage and differ only in colour. The last
    ''' call wins.
    ''' </summary>
    Public Overloads Sub SetError(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Red
        lblMessage.Visible = True
    End Sub
    Public Overloads Sub SetMessage(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Black
        lblMessage.Visible = True
    End Sub
    Public Overloads Sub SetSuccess(ByVal message As String)
        lblMessage.Text = message
        lblMessage.ForeColor = Color.Green
        lblMessage.Visible = True
    End Sub
    ''' <summary>
    ''' Obsolete with error set to True makes a direct call to Show a compile error. The dialog must
    ''' be modal so that DialogResult and DynamicInputValue can be read when ShowDialog returns.
    ''' </summary>
    <Obsolete("Use ShowDialog", True)> _
    Overloads Sub Show()
        Throw New NotSupportedException("Please use Form.ShowDialog For DynamicInput")
    End Sub

    ''' <summary>
    ''' The combo confirms on KeyDown, while the text and scan boxes confirm on KeyPress.
    ''' </summary>
    Private Sub cmbEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles cmbEntry.KeyDown
        If e.KeyCode = Keys.Enter Then
            validateOk()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' Opens the transaction lookup modeless, with this dialog passed as its frmCaller.
    ''' </summary>
    Private Sub picORDLookup_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles picORDLookup.Click
        Cursor.Current = Cursors.WaitCursor
        Dim frmLookup As frmLookupTransaction = New frmLookupTransaction()
        frmLookup.frmCaller = Me
        frmLookup.Show()
    End Sub


    ''' <summary>
    ''' Fetches the next open order, restricted to the active user's LocationID when it is set and
    ''' above zero. It then confirms immediately through btnOk_Click, so the normal validation and
    ''' closing still apply.
    ''' </summary>
    Private Sub btnNextOrder_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNextOrder.Click
        Try
            Dim locID As Integer

            locID = 0
            ' A DBNull LocationID leaves locID at 0, which selects the unfiltered lookup.
            If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                locID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            End If
            If locID > 0 Then
                txtEntry.Text = WS.Transactions.NextOpenTransactionByLocation(locID)
            Else
                txtEntry.Text = WS.Transactions.NextOpenTransaction()
            End If
            If String.IsNullOrEmpty(txtEntry.Text) Then
                MsgBox("No open orders found")
            Else
                btnOk_Click(Nothing, Nothing)
            End If
        Catch ex As Exception
            ' Reports the error through the VB Err object rather than through ex.
            MsgBox(Err.Number & "=" & Err.Description)
        End Try
    End Sub

    ''' <summary>
    ''' Despite its name, this handles KeyPress on the scan box. CustomObjects.ScanInputOnly.Verify
    ''' judges each key, so WasScanned reflects only the most recent key.
    ''' </summary>
    Private Sub scanEntry_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles scanEntry.KeyPress
        If CustomObjects.ScanInputOnly.Verify(scanEntry, e) Then
            WasScanned = True
        Else
            WasScanned = False
        End If
    End Sub
End Class
