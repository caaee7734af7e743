' Fills the work order screen from a DataSet whose first table's first row holds one work order.
' SetupForm binds the status list, then clears and hides every custom text and number field. With
' no row, it disables the tabs and shows the load button. With a row, it fills the header, status,
' due date, notes and hours, and hands each custom field to CustomCtrlLoader, passing one shared
' ctrlTop variable in field order. It then decides whether the build button shows, resolves
' ClientLocationID when the inventory setting asks for it, and finally calls LookupSalesOrder.
' WorkOrderID, WorkOrderName, iCurrentWorkOrderStatusID, the finished-good fields and
' ClientLocationID are form state set here for the rest of the class.
Imports log4net.Appender
Imports melviRel.modCommonVariables

Partial Public Class frmWorkOrder
    Inherits Form
    Implements frmBaseInterface

#Region "Form Support Functions"
    ''' <summary>
    ''' Only Tables(0).Rows(0) is read, and any other rows are ignored. Null or empty input, no
    ''' tables, or a table with no rows all take the "no work order" branch. Otherwise the row must
    ''' have every column named below. WorkOrderID, WorkOrderName and ClientName must be non-null,
    ''' because CInt and CStr throw on DBNull.
    ''' </summary>
    Private Sub SetupForm(ByVal _WorkOrderData As DataSet)
        'populate the status dropdown
        ddStatus.ValueMember = "WorkOrderStatusID"
        ' ValueMember and DisplayMember are set before DataSource so the list binds with these
        ' members at once. The binding must come before ddStatus.Text is assigned further down,
        ' because that assignment can only select a status the list already holds.
        ddStatus.DisplayMember = "WorkOrderStatusName"
        ddStatus.DataSource = oWorkOrder.GetWorkOrderStatuses.Tables(0)

        'set the custom fields
        lblCustom1.Text = "" : lblCustom1.Visible = False
        ' Every custom label and text box is blanked and hidden first, so nothing from an earlier
        ' work order stays on screen. After this, only CustomCtrlLoader can show a field again,
        ' and the empty-data branch leaves all of them hidden.
        txtCustom1.Text = "" : txtCustom1.Visible = False
        lblCustom2.Text = "" : lblCustom2.Visible = False
        txtCustom2.Text = "" : txtCustom2.Visible = False
        lblCustom3.Text = "" : lblCustom3.Visible = False
        txtCustom3.Text = "" : txtCustom3.Visible = False
        lblCustom4.Text = "" : lblCustom4.Visible = False
        txtCustom4.Text = "" : txtCustom4.Visible = False
        lblCustom5.Text = "" : lblCustom5.Visible = False
        txtCustom5.Text = "" : txtCustom5.Visible = False
        lblCustom6.Text = "" : lblCustom6.Visible = False
        txtCustom6.Text = "" : txtCustom6.Visible = False
        lblCustom7.Text = "" : lblCustom7.Visible = False
        txtCustom7.Text = "" : txtCustom7.Visible = False
        lblCustom8.Text = "" : lblCustom8.Visible = False
        txtCustom8.Text = "" : txtCustom8.Visible = False
        lblCustom9.Text = "" : lblCustom9.Visible = False
        txtCustom9.Text = "" : txtCustom9.Visible = False
        lblCustom10.Text = "" : lblCustom10.Visible = False
        txtCustom10.Text = "" : txtCustom10.Visible = False
        lblCustom11.Text = "" : lblCustom11.Visible = False
        txtCustom11.Text = "" : txtCustom11.Visible = False
        lblCustom12.Text = "" : lblCustom12.Visible = False
        txtCustom12.Text = "" : txtCustom12.Visible = False
        lblCustom13.Text = "" : lblCustom13.Visible = False
        txtCustom13.Text = "" : txtCustom13.Visible = False
        lblCustom14.Text = "" : lblCustom14.Visible = False
        txtCustom14.Text = "" : txtCustom14.Visible = False
        lblCustom15.Text = "" : lblCustom15.Visible = False
        txtCustom15.Text = "" : txtCustom15.Visible = False
        lblCustom16.Text = "" : lblCustom16.Visible = False
        txtCustom16.Text = "" : txtCustom16.Visible = False
        lblCustom17.Text = "" : lblCustom17.Visible = False
        txtCustom17.Text = "" : txtCustom17.Visible = False
        lblCustom18.Text = "" : lblCustom18.Visible = False
        txtCustom18.Text = "" : txtCustom18.Visible = False
        lblCustom19.Text = "" : lblCustom19.Visible = False
        txtCustom19.Text = "" : txtCustom19.Visible = False
        lblCustom20.Text = "" : lblCustom20.Visible = False
        txtCustom20.Text = "" : txtCustom20.Visible = False
        'for the number customs
        lblCustomNumber1.Text = "" : lblCustomNumber1.Visible = False
        ' The four numeric custom fields get the same reset. Each pair stays hidden unless its
        ' loader call below turns it back on.
        txtCustomNumber1.Text = "" : txtCustomNumber1.Visible = False
        lblCustomNumber2.Text = "" : lblCustomNumber2.Visible = False
        txtCustomNumber2.Text = "" : txtCustomNumber2.Visible = False
        lblCustomNumber3.Text = "" : lblCustomNumber3.Visible = False
        txtCustomNumber3.Text = "" : txtCustomNumber3.Visible = False
        lblCustomNumber4.Text = "" : lblCustomNumber4.Visible = False
        txtCustomNumber4.Text = "" : txtCustomNumber4.Visible = False

        'disable stuff and set the defaults
        If _WorkOrderData Is Nothing OrElse _WorkOrderData.Tables.Count = 0 OrElse _WorkOrderData.Tables(0).Rows.Count = 0 Then
            'disable the stuff we dont want being used without a workorder
            tpMain.Focus()
            ' Without a work order, the user gets the load button and every tab is disabled.
            ' WorkOrderID = -1 and WorkOrderName = Nothing are what other code sees as "no work
            ' order loaded".
            btnLoadWO.Visible = True
            TabControl1.Enabled = False
            WorkOrderID = -1
            WorkOrderName = Nothing

        Else
            ' ID and name are taken from the single row first, so later steps in this branch
            ' already see the loaded work order.
            WorkOrderID = CInt(_WorkOrderData.Tables(0).Rows(0)("WorkOrderID"))
            WorkOrderName = CStr(_WorkOrderData.Tables(0).Rows(0)("WorkOrderName"))

            'there might be additional logic needed here
            lblWONumber.Text = CStr(_WorkOrderData.Tables(0).Rows(0)("WorkOrderName"))
            lblClientName.Text = CStr(_WorkOrderData.Tables(0).Rows(0)("ClientName"))
            ' The location label is built as a block: location name, Address1, an optional
            ' Address2, then "City, State" and Zip on separate lines. Only Address2 is checked for
            ' DBNull, so a missing second line adds no blank line. The result is four or five
            ' lines.
            lblLocationName.Text = _WorkOrderData.Tables(0).Rows(0)("LocationName") & vbCrLf
            lblLocationName.Text += _WorkOrderData.Tables(0).Rows(0)("Address1") & vbCrLf
            If Not _WorkOrderData.Tables(0).Rows(0)("Address2") Is DBNull.Value Then _
                lblLocationName.Text += _WorkOrderData.Tables(0).Rows(0)("Address2") & vbCrLf
            lblLocationName.Text += _WorkOrderData.Tables(0).Rows(0)("City") & ", "
            lblLocationName.Text += _WorkOrderData.Tables(0).Rows(0)("State") & vbCrLf
            lblLocationName.Text += _WorkOrderData.Tables(0).Rows(0)("Zip")

            ' Assigning the status name to ddStatus.Text selects the bound item whose display text
            ' matches. SelectedValue then gives that item's WorkOrderStatusID, which is kept in
            ' iCurrentWorkOrderStatusID.
            If Not _WorkOrderData.Tables(0).Rows(0)("WorkOrderStatusName") Is DBNull.Value Then
                ddStatus.Text = CStr(_WorkOrderData.Tables(0).Rows(0)("WorkOrderStatusName"))
                iCurrentWorkOrderStatusID = CInt(ddStatus.SelectedValue)
            Else
                ' A null status clears the selection. -1 marks "no current status" in
                ' iCurrentWorkOrderStatusID.
                ddStatus.SelectedItem = Nothing
                iCurrentWorkOrderStatusID = -1
            End If

            If Not _WorkOrderData.Tables(0).Rows(0)("ScheduledDate") Is DBNull.Value Then
                Dim oDateString As Date
                oDateString = CDate(_WorkOrderData.Tables(0).Rows(0)("ScheduledDate"))
                ' In a .NET custom format, "/" is replaced by the current culture's date
                ' separator. The output is a zero-padded two-digit month and day with a four-digit
                ' year, and the time part is dropped.
                lblDueDate.Text = oDateString.ToString("MM/dd/yyyy")
            Else
                ' The placeholder text is shown instead of a date when ScheduledDate is null.
                lblDueDate.Text = "Not Specified"
            End If

            If Not _WorkOrderData.Tables(0).Rows(0)("Notes") Is DBNull.Value Then
                ' Null task notes and null in-process notes both show as an empty label, not as
                ' text.
                lblTaskNotes.Text = CStr(_WorkOrderData.Tables(0).Rows(0)("Notes"))
            Else
                lblTaskNotes.Text = ""
            End If

            If Not _WorkOrderData.Tables(0).Rows(0)("InProcessNotes") Is DBNull.Value Then
                lblInProcessNotes.Text = CStr(_WorkOrderData.Tables(0).Rows(0)("InProcessNotes"))
            Else
                lblInProcessNotes.Text = ""
            End If

            If Not _WorkOrderData.Tables(0).Rows(0)("Hours") Is DBNull.Value Then
                ' "0.00" always shows two decimals and rounds beyond that, so 2.5 shows as "2.50"
                ' and 1.234 shows as "1.23". A null Hours value shows the same zero text.
                lblHours.Text = CDbl(_WorkOrderData.Tables(0).Rows(0)("Hours")).ToString("0.00")
            Else
                lblHours.Text = "0.00"
            End If

            'initialize the component locations
            Dim ctrlTop As Integer = 8

            'load the custom components' acceptability
            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom1IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom1IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom1Description"), "Custom1", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom1"), _
                             ctrlTop, lblCustom1, txtCustom1)

            ' Each call passes the field's enabled flag, required flag, description, column name,
            ' current value, the shared ctrlTop variable, and its own label and text box. The
            ' calls run in order: text fields 1 to 20, then number fields 1 to 4. The 8 set above
            ' is the value handed to the first call.
            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom2IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom2IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom2Description"), "Custom2", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom2"), _
                             ctrlTop, lblCustom2, txtCustom2)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom3IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom3IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom3Description"), "Custom3", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom3"), _
                             ctrlTop, lblCustom3, txtCustom3)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom4IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom4IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom4Description"), "Custom4", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom4"), _
                             ctrlTop, lblCustom4, txtCustom4)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom5IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom5IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom5Description"), "Custom5", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom5"), _
                             ctrlTop, lblCustom5, txtCustom5)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom6IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom6IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom6Description"), "Custom6", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom6"), _
                             ctrlTop, lblCustom6, txtCustom6)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom7IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom7IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom7Description"), "Custom7", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom7"), _
                             ctrlTop, lblCustom7, txtCustom7)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom8IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom8IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom8Description"), "Custom8", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom8"), _
                             ctrlTop, lblCustom8, txtCustom8)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom9IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom9IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom9Description"), "Custom9", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom9"), _
                             ctrlTop, lblCustom9, txtCustom9)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom10IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom10IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom10Description"), "Custom10", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom10"), _
                             ctrlTop, lblCustom10, txtCustom10)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom11IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom11IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom11Description"), "Custom11", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom11"), _
                             ctrlTop, lblCustom11, txtCustom11)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom12IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom12IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom12Description"), "Custom12", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom12"), _
                             ctrlTop, lblCustom12, txtCustom12)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom13IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom13IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom13Description"), "Custom13", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom13"), _
                             ctrlTop, lblCustom13, txtCustom13)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom14IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom14IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom14Description"), "Custom14", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom14"), _
                             ctrlTop, lblCustom14, txtCustom14)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom15IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom15IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom15Description"), "Custom15", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom15"), _
                             ctrlTop, lblCustom15, txtCustom15)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom16IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom16IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom16Description"), "Custom16", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom16"), _
                             ctrlTop, lblCustom16, txtCustom16)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom17IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom17IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom17Description"), "Custom17", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom17"), _
                             ctrlTop, lblCustom17, txtCustom17)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom18IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom18IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom18Description"), "Custom18", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom18"), _
                             ctrlTop, lblCustom18, txtCustom18)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom19IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom19IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom19Description"), "Custom19", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom19"), _
                             ctrlTop, lblCustom19, txtCustom19)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("Custom20IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom20IsRequired"), _
                             _WorkOrderData.Tables(0).Rows(0)("Custom20Description"), "Custom20", _
                             _WorkOrderData.Tables(0).Rows(0)("Custom20"), _
                             ctrlTop, lblCustom20, txtCustom20)

            'and for the number customs
            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("CustomNumber1IsEnabled"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber1IsRequired"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber1Description"), "CustomNumber1", _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber1"), _
                            ctrlTop, lblCustomNumber1, txtCustomNumber1)

            ' The number fields use the same loader and the same ctrlTop variable as the text
            ' fields, and their calls come after all twenty text fields.
            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("CustomNumber2IsEnabled"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber2IsRequired"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber2Description"), "CustomNumber2", _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber2"), _
                            ctrlTop, lblCustomNumber2, txtCustomNumber2)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("CustomNumber3IsEnabled"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber3IsRequired"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber3Description"), "CustomNumber3", _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber3"), _
                            ctrlTop, lblCustomNumber3, txtCustomNumber3)

            CustomCtrlLoader(_WorkOrderData.Tables(0).Rows(0)("CustomNumber4IsEnabled"), _
                             _WorkOrderData.Tables(0).Rows(0)("CustomNumber4IsRequired"), _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber4Description"), "CustomNumber4", _
                            _WorkOrderData.Tables(0).Rows(0)("CustomNumber4"), _
                            ctrlTop, lblCustomNumber4, txtCustomNumber4)

            ' The save button's vertical position is read from ctrlTop only after every loader
            ' call has run. Whatever value the sequence leaves there places the button.
            btnSaveInfo.Top = ctrlTop
            ' The build button is considered only when the order names a finished-good part. If it
            ' doesn't, the button is hidden and the part name and needed quantity are cleared. FinishedGoodsQtyCreated
            ' and FinishedGoodQty must then be non-null, since Convert.ToDecimal fails on DBNull.
            If Not _WorkOrderData.Tables(0).Rows(0)("FinishedGoodPartID") Is DBNull.Value Then
                Dim FinishedGoodQtyCreated As Decimal = Convert.ToDecimal(_WorkOrderData.Tables(0).Rows(0)("FinishedGoodsQtyCreated"))
                Dim FinishedGoodQty As Decimal = Convert.ToDecimal(_WorkOrderData.Tables(0).Rows(0)("FinishedGoodQty"))
                _finishedGoodPartName = Convert.ToString(_WorkOrderData.Tables(0).Rows(0)("FinishedGoodPartName"))
                ' Needed = ordered minus already created. For example, FinishedGoodQty 10 with 4
                ' created gives 6 and the button shows. 10 created gives 0 and 12 created gives
                ' -2, and the button is hidden in both cases.
                _finishedGoodQtyNeeded = FinishedGoodQty - FinishedGoodQtyCreated
                btnBuildGood.Visible = (_finishedGoodQtyNeeded > 0D)
            Else
                ' Without a finished-good part, the name and needed quantity are reset. Values
                ' from a previously loaded work order cannot carry over.
                _finishedGoodPartName = String.Empty
                _finishedGoodQtyNeeded = 0D
                btnBuildGood.Visible = False
            End If

            ' Only a setting equal to "true" turns on the location check. Any other value skips it
            ' and leaves ClientLocationID unchanged.
            If Settings("INVENTORY_REQUIRE_LOCATION") = "true" Then

                Dim ClientLocationIDMissing As Boolean = True

                ' If the table has a FROMLocationID column, that column alone decides. When its
                ' value is null, the code goes to the dialogs below, not to the user's location.
                ' The active user's LocationID, from the first row of dsACTIVE_USER, is used only
                ' when the column is absent.
                If _WorkOrderData.Tables(0).Columns.Contains("FROMLocationID") Then
                    If Not _WorkOrderData.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value Then
                        ClientLocationID = Convert.ToDouble(_WorkOrderData.Tables(0).Rows(0)("FROMLocationID"))
                        ClientLocationIDMissing = False
                    End If
                ElseIf Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                    ClientLocationID = Convert.ToDouble(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                    ClientLocationIDMissing = False
                End If

                ' The client is picked first, and its ID fixes which locations the second dialog
                ' offers. ClientLocationID is set only if both dialogs end with OK. A cancel at
                ' either step leaves it as it was, and SetupForm still goes on to the sales order
                ' lookup.
                If ClientLocationIDMissing Then
                    Dim Dialog As frmDynamicInput = New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                    Dialog.ShowDialog()
                    If Dialog.DialogResult = DialogResult.OK Then
                        Dim LocationDialog As frmDynamicInput = New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                        ' The client dialog's result is converted to an Int32 client ID before the
                        ' location dialog is shown. A value that is not numeric would throw here.
                        LocationDialog.ClientID = Convert.ToInt32(Dialog.DynamicInputValue)
                        LocationDialog.ShowDialog()
                        If LocationDialog.DialogResult = DialogResult.OK Then
                            ClientLocationID = Convert.ToDouble(LocationDialog.DynamicInputValue)
                        End If
                        ' Forms shown with ShowDialog are not disposed when they close, so each
                        ' dialog is disposed here once its result has been read.
                        LocationDialog.Dispose()
                    End If
                    ' The client dialog is disposed whatever its result, including when the user
                    ' cancelled and no location dialog was shown.
                    Dialog.Dispose()
                End If
            End If

            'gets the sales order for this work order
            If Not LookupSalesOrder() Then
                ' The sales order lookup runs last, after the header, custom fields, finished-good
                ' values and location have all been set. Its False result only returns early from
                ' a point where nothing else in SetupForm is left to run.
                Return
            End If

        End If

    End Sub
#End Region


End Class
