' Resolves an entered order number to a sales order and loads the picking screen from it. It also
' builds XML line items for posting, and shows or hides the bin list depending on which field has
' focus. LookupSalesOrder runs in this order: in alt mode it maps a reserved bin name to its
' document, expands a master document into one sub document, checks that the order exists and is
' fully pre-picked, then fills the grid, part combo, serial list, source location and pick/bin
' data. The AddLineItems methods append to the shared strLineItems using the current
' strDocumentDetailID, and SOTransactionEvent closes that string and sends it. Focus handlers
' record ctlActiveControl before deciding on bins.
Imports OpenNETCF.Windows.Forms
Imports System.Data.SqlClient
Imports OpenNETCF.WindowsCE
Imports PartLookUpBox
Imports System.Collections.Generic
Imports System.ComponentModel

Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Variables"

#End Region

    ''' <summary>
    ''' Returns True only when loading reaches the end with no early exit and no exception. Each
    ''' failure path sets a message and refocuses and selects txtORD so the user can rescan.
    ''' bIsClosing mutes the sound for an unknown order and skips location selection and bin
    ''' loading. bIsFirstOpen only decides whether the pick list may open automatically.
    ''' </summary>
    Protected Function LookupSalesOrder(ByVal bIsFirstOpen As Boolean, ByVal bIsClosing As Boolean) As Boolean

        ' Exit Function inside the Try skips the reset after End Try, so every early exit below
        ' restores the default cursor itself.
        Cursor.Current = Cursors.WaitCursor

        Try
        'Check if Alt Modes are in effects
            If bUseAltWPMode Then
                ' If the entry is a reserved bin name that maps to a document, txtORD becomes that
                ' document number and the scanned text is kept in AltWPModeBinName. Otherwise
                ' txtORD is left as typed.
                Dim tmpDocNumber As String = txtORD.Text
                Dim tmpMasterDocNumber As String = oShipping.DocNumberFromReservedBinName(tmpDocNumber)
                If Not String.IsNullOrEmpty(tmpMasterDocNumber) Then
                    txtORD.Text = tmpMasterDocNumber
                    AltWPModeBinName = tmpDocNumber
                End If
            End If


            'check if this a master doc a number input
            Dim lngMasterDocumentID As Int32 = oTransaction.MasterDocumentID(txtORD.Text)

            ' A negative id means the entry is not a master document, and lookup goes straight to
            ' the sales order with txtORD unchanged.
            If Not lngMasterDocumentID < 0 Then
                Dim subDocs As DataSet = Nothing

                ' Get Active User DefautLocationID which is the same as PARENT Location ID
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                    ' When locations are required and the active user has one, only sub documents
                    ' at that location are offered.
                    subDocs = oTransaction.OpenSubDocumentsOfMasterDocumentByLocation2(lngMasterDocumentID, False, Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID")))
                Else
                    subDocs = oTransaction.OpenSubDocumentsOfMasterDocument2(lngMasterDocumentID, False)
                End If

                ' A null dataset, a dataset with no tables, or an empty first table is all
                ' reported as an empty master document.
                If (Not subDocs Is Nothing) AndAlso (subDocs.Tables.Count > 0) AndAlso (subDocs.Tables(0).Rows.Count > 0) Then
                    Dim tblDocs As DataTable = subDocs.Tables(0)
                    ' A single row is used without asking. A single row that lacks a DocNumber
                    ' column still goes to the dialog.
                    If tblDocs.Rows.Count = 1 AndAlso tblDocs.Columns.Contains("DocNumber") Then
                        'One subDoc so, set that docNumber as the workDocNumber
                        txtORD.Text = Convert.ToString(tblDocs.Rows(0)("DocNumber"))
                    Else
                        'Need to show let user select sub doc
                        Dim keyFields As New ArrayList

                        keyFields.Add("DocNumber") 'docid 
                        ' The dialog lists the sub document table with DocNumber as its key field,
                        ' and its title quotes the master number.
                        Dim dynamicGrid As New dynGridLookup("Select Sub Document of """ + txtORD.Text + """", subDocs.Tables(0), keyFields, "PICKSUBDOCUMENTS_DYNGRIDLOOKUP", "Table|DocNumber:Doc:100,FromClientName:FromClient:100,FromLocationName:FromLoc:100,ToClientName:ToClient:100,ToLocationName:ToLoc:100,StatusName:Status:100", True, True)

                        'External ExtForm Input Parameters
                        dynamicGrid.externalFormInput_ReturnDataTableField = "DocNumber"
                        ' The chosen DocNumber is set up to be returned into txtORD, so the sales
                        ' order lookup below reads the sub document number.
                        dynamicGrid.externalFormOutput_ReturnControl = txtORD

                        ' Each display text here has a paired setting key alongside it.
                        dynamicGrid.externalFormInput_searchLabelText = "Doc Number"
                        dynamicGrid.externalFormInput_searchLabelTextSetting = "PICKSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHTEXT"
                        dynamicGrid.externalFormInput_searchFields.Add("DocNumber")
                        dynamicGrid.externalFormInput_searchFieldsSetting = "PICKSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHFIELDS"
                        dynamicGrid.externalFormInput_searchNoResult = "Invalid search. Sub doc not found"
                        dynamicGrid.externalFormInput_searchNoResultSetting = "PICKSUBDOCUMENTS_DYNGRIDLOOKUP_SEARCHNORESULT"
                        dynamicGrid.externalFormInput_HideGridSetting = "PICKSUBDOCUMENTS_DYNGRIDLOOKUP_HIDEGRID"


                        ' Only Cancel aborts. Any other result goes on with whatever txtORD holds.
                        If dynamicGrid.ShowDialog() = Windows.Forms.DialogResult.Cancel Then
                            Cursor.Current = Cursors.Default
                            SetMessage("User aborted.", MessageColor.Info_Black)
                            LookupSalesOrder = False
                            txtORD.Focus()
                            txtORD.SelectAll()
                            Exit Function
                        End If
                    End If

                Else
                    Cursor.Current = Cursors.Default
                    SetMessage("Empty Master Doc", MessageColor.Bad_RED)
                    PlaySound(BAD_SOUND)
                    LookupSalesOrder = False
                    txtORD.Focus()
                    txtORD.SelectAll()
                    Exit Function
                End If
            End If

            ' Check the Order Type
            dsResult = oTransaction.SalesOrderDocument(txtORD.Text)

            ' An unknown order plays the bad sound only when the form is not closing.
            If dsResult.Tables(0).Rows.Count = 0 Then
                Cursor.Current = Cursors.Default
                If bIsClosing = False Then
                    PlaySound(BAD_SOUND)
                End If
                SetMessage("Bad Sales Order", MessageColor.Bad_RED)
                LookupSalesOrder = False
                txtORD.Focus()
                txtORD.SelectAll()
                Exit Function
            Else

                ' An order that is only partly pre-picked is rejected before anything is loaded.
                If oTransaction.OrderIsPrePickedOrPreReceivedIncomplete(txtORD.Text) = True Then

                    Cursor.Current = Cursors.Default
                    PlaySound(BAD_SOUND)
                    SetMessage("The transaction needs to be fully Pre-Picked before it can be picked.", MessageColor.Bad_RED)
                    LookupSalesOrder = False
                    txtORD.Focus()
                    txtORD.SelectAll()
                    Exit Function

                End If

                LoadCartonList()

                lblClientName.Text = CStr(dsResult.Tables(0).Rows(0)("ClientName"))
                lblClientLoc.Text = CStr(dsResult.Tables(0).Rows(0)("LocationName"))
                ' Load Grid
                dgSalesDetail.DataSource = dsResult.Tables(0)
                ' The grid's table style applies only when its MappingName matches the bound
                ' table's name.
                dgSalesDetail.TableStyles(0).MappingName = dsResult.Tables(0).TableName

                ' Load Comboboxes
                cmbPartNumber.DisplayMember = "PartName"
                ' The value is the detail line id, not the part, so two lines with the same part
                ' stay separately selectable.
                cmbPartNumber.ValueMember = "DocumentDetailID"
                cmbPartNumber.DataSource = dsResult.Tables(0)
                aPartExistsOnMultipleLines = False

                ' Sets the flag when any part name is on more than one detail line. For example,
                ' lines A, B, A give distinct names A and B, and COUNT for A is 2, so the flag
                ' becomes True.
                Dim dvDistinctParts As DataView = New DataView(dsResult.Tables(0))
                Dim dtDistinctParts As DataTable = dvDistinctParts.ToTable(True, "PartName")
                For Each row As DataRow In dtDistinctParts.Rows
                    ' Single quotes are doubled so a part name containing an apostrophe does not
                    ' break the Compute filter.
                    If Convert.ToInt32(dsResult.Tables(0).Compute("COUNT(DocumentDetailID)", "PartName = '" & Replace(CStr(row("PartName")), "'", "''") & "'")) > 1 Then
                        aPartExistsOnMultipleLines = True
                    End If

                Next


                ' Add custom Part Xrefs if any exist
                If Settings("LOAD_PART_XREF").ToLower = "true" Then

                    cmbPartNumber.UseXrefs = True
                    ' In the third table, column 0 holds the part name and every later non-empty
                    ' column is an xref for it.
                    For Each partxrefrow As DataRow In dsResult.Tables(2).Rows
                        For ndx As Integer = 1 To partxrefrow.Table.Columns.Count - 1
                            If Not partxrefrow(ndx) Is DBNull.Value AndAlso partxrefrow(ndx).ToString <> "" Then
                                ' e.g. Name = partxrefrow(0), Xref = partxrefrow(ndx)
                                cmbPartNumber.AddXref(CStr(partxrefrow(0)), CStr(partxrefrow(ndx)))
                            End If
                        Next
                    Next


                End If

                ' Load Serial Number Array
                Dim totalQty As Integer = 0
                ' The summed QTY is only the starting capacity of the list. For example, lines of
                ' 3 and 2 give a capacity of 5, but the list starts empty and is filled from the
                ' serial table.
                For Each rowQty As DataRow In dsResult.Tables(0).Rows
                    totalQty += rowQty("QTY")
                Next
                aSerialNumber = New ArrayList(totalQty)

                For Each rowsn As DataRow In dsResult.Tables(1).Rows
                    If Not rowsn("SerialNumber") Is DBNull.Value Then
                        ' Serials are stored uppercased with trailing spaces removed, so later
                        ' comparisons must normalise the same way. Null serials are skipped.
                        aSerialNumber.Add("" & rowsn("SerialNumber").ToString.ToUpper.TrimEnd)
                    End If
                Next

                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" AndAlso bIsClosing = False Then

                    ' When the order carries its own source location, FromLocationID is cleared to
                    ' -1 so the block below re-reads it instead of keeping a value from an earlier
                    ' order. Without one, an existing positive FromLocationID is kept.
                    If dsResult.Tables(0).Columns.Contains("FROMLocationID") AndAlso (Not dsResult.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value) Then
                        FromLocationID = -1
                    End If

                    If FromLocationID <= 0 Then

                        ' The order's location takes precedence over the user's. If both exist and
                        ' differ, the user is only warned and the order's location stays.
                        Dim bGetClientAndLocation As Boolean = True
                        If dsResult.Tables(0).Columns.Contains("FROMLocationID") AndAlso (Not dsResult.Tables(0).Rows(0)("FROMLocationID") Is DBNull.Value) Then
                            FromLocationID = Convert.ToInt32(dsResult.Tables(0).Rows(0)("FROMLocationID"))
                            bGetClientAndLocation = False
                        End If

                        If Not dsACTIVE_USER.Tables(0).Rows(0)("LocationID") Is DBNull.Value Then
                            If bGetClientAndLocation Then
                                FromLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                                bGetClientAndLocation = False
                            Else
                                If Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID")) <> FromLocationID Then
                                    MsgBox("Warning! This order is meant to be filled by a different warehouse!", MsgBoxStyle.OkOnly + MsgBoxStyle.Information)
                                End If
                            End If
                        End If

                        ' Location Changed?
                        ' Select Client
                        If bGetClientAndLocation Then


                            ' When neither the order nor the user supplies a location, the user
                            ' picks a client and then a location filtered by that client.
                            ' Cancelling either dialog shows a message but loading continues with
                            ' FromLocationID still not positive.
                            Dim frmClientName As New frmDynamicInput("Client Name", "Enter Client Name", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                            frmClientName.ShowDialog()
                            If frmClientName.DialogResult = Windows.Forms.DialogResult.OK Then
                                Dim ClientSelectedValue As String = frmClientName.DynamicInputValue()

                                ' Select LOCATION
                                Dim frmLocation As New frmDynamicInput("Depot Location", "Enter Depot Location Name", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                                ' A non-numeric client value throws here and is handled by the
                                ' outer Catch.
                                frmLocation.ClientID = Convert.ToInt32(ClientSelectedValue)

                                frmLocation.ShowDialog()
                                If frmLocation.DialogResult = Windows.Forms.DialogResult.OK Then
                                    Dim LocationSelectedValue As String = frmLocation.DynamicInputValue()
                                    FromLocationID = Convert.ToInt32(LocationSelectedValue)
                                Else


                                    MessageBox.Show("Client & Location Required Based On Settings")

                                End If


                            Else

                                MessageBox.Show("Client & Location Required Based On Settings")

                            End If
                        End If
                    End If

                    'Set Location in BinList File
                    UserBinFilter.Enable(FromLocationID)

                End If


                ' Load Bin List Data

                If bLoadBins AndAlso bIsClosing = False Then

                    ' Detailed bin data is loaded when the setting asks for it or the document has
                    ' pre-document lines.
                    bLoadBinsDetail = bLoadBinsDetailSettingVal OrElse oTransaction.HasPreDocumentLinesByDocument(Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID")))
                    ' Four variants: with or without detail, and filtered by FromLocationID or
                    ' not. Each is keyed on the DocumentID of the first order line.
                    If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                        If bLoadBinsDetail Then
                            dsPickAndBins = oTransaction.OrderPickLineAndBinListWithDetailByLocation(Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID")), FromLocationID)
                        Else
                            dsPickAndBins = oTransaction.OrderPickLineAndBinListByLocation(Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID")), FromLocationID)
                        End If
                    Else
                        If bLoadBinsDetail Then
                            dsPickAndBins = oTransaction.OrderPickLineAndBinListWithDetail(Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID")))
                        Else
                            dsPickAndBins = oTransaction.OrderPickLineAndBinList(Convert.ToInt32(dsResult.Tables(0).Rows(0)("DocumentID")))
                        End If

                    End If
                    ' Open pick up grid if clicked
                    'Check setting
                    If bIsFirstOpen Then

                        ' A missing setting is treated as False, so the pick list does not open.
                        Dim cfgOrderPickListOnOpen As String = Settings("ORDER_PICK_BINS_LIST_ON_OPEN")
                        If String.IsNullOrEmpty(cfgOrderPickListOnOpen) Then
                            cfgOrderPickListOnOpen = Convert.ToString(False)
                        End If

                        If Convert.ToBoolean(cfgOrderPickListOnOpen) Then
                            OpenPickList()
                        End If

                    End If
                End If

                'Load Cartons dropdown
                ToggleCartonsDisplay()
            End If

            ' Reached only when no failure path exited earlier.
            LookupSalesOrder = True
        Catch ex As Exception
            Cursor.Current = Cursors.Default
            ' Shows the error number and description. The result is False and txtORD is not
            ' refocused.
            MsgBox(Err.Number & "=" & Err.Description)
            LookupSalesOrder = False
        End Try

        ' Runs after success and after the Catch, but not after an early Exit Function.
        Cursor.Current = Cursors.Default
    End Function


    ''' <summary>
    ''' Each line is tagged with the current strDocumentDetailID, so the caller must set it before
    ''' appending.
    ''' </summary>
    Private Sub AddLineItemsQty(ByVal quantity As String, ByVal partName As String, ByVal whName As String)
        strLineItems &= "<QTYLine><DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID><QTY>" & quantity & "</QTY><PartName>" & XmlText(partName) & "</PartName><WH>" & XmlText(whName) & "</WH></QTYLine>"
    End Sub

    Private Sub AddLineItemsLot(ByVal quantity As String, ByVal partName As String, ByVal whName As String, ByVal lot As String)
        strLineItems &= "<LotLine><DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID><QTY>" & quantity & "</QTY><PartName>" & XmlText(partName) & "</PartName><WH>" & XmlText(whName) & "</WH><Lot>" & XmlText(lot) & "</Lot></LotLine>"
    End Sub

    ''' <summary>
    ''' Serial lines always carry a QTY of 1, one line per serial.
    ''' </summary>
    Private Sub AddLineItemsSerial(ByVal partName As String, ByVal whName As String, ByVal serial As String)
        strLineItems &= "<SerialLine><DocumentDetailID>" & strDocumentDetailID & "</DocumentDetailID><QTY>1</QTY><PartName>" & XmlText(partName) & "</PartName><WH>" & XmlText(whName) & "</WH><Serial>" & XmlText(serial) & "</Serial></SerialLine>"
    End Sub

    ''' <summary>
    ''' &amp; is replaced first so the entities added for &lt; and &gt; are not escaped again. For
    ''' example, "A&amp;B&lt;1&gt;" becomes "A&amp;amp;B&amp;lt;1&amp;gt;". Nothing becomes an empty
    ''' string.
    ''' </summary>
    Private Function XmlText(ByVal value As String) As String
        If value Is Nothing Then Return String.Empty
        Return value.Replace("&", "&amp;").Replace("<", "&lt;").Replace(">", "&gt;")
    End Function

    ''' <summary>
    ''' The closing tag is appended only once, so calling this again after a send neither re-closes
    ''' nor resends the same content.
    ''' </summary>
    Private Sub SOTransactionEvent()
        If Not strLineItems.EndsWith("</etrack>") Then
            strLineItems &= "</etrack>"

            oNotification.ETrackEvent("SO Transaction", "SOTransaction", strLineItems)
        End If
    End Sub

    ''' <summary>
    ''' Reloads as neither a first open nor a close, so the pick list does not open automatically.
    ''' </summary>
    Private Sub picRefresh_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRefresh.Click
        LookupSalesOrder(False, False)
    End Sub

    Private Sub txtORD_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtORD.GotFocus
        ctlActiveControl = txtORD

        ' Hide Bins
        HideBins()
    End Sub


    Private Sub txtPartNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbPartNumber.GotFocus
        ctlActiveControl = cmbPartNumber
        HideBins()
    End Sub

    ''' <summary>
    ''' Bins show when bins are loaded and a serial is required, or when a lot is required in
    ''' lot-serialized mode.
    ''' </summary>
    Private Sub txtSerialNumber_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtSerialNumber.GotFocus

        ctlActiveControl = txtSerialNumber

        ' Show Bins
        If bLoadBins AndAlso bReqSN Then
            ShowBins()

            ' OR Show Bins if scanning using LOT
        ElseIf bReqLOT AndAlso bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) Then
            ShowBins()
        Else
            HideBins()
        End If
    End Sub

    ''' <summary>
    ''' In lot-serialized lot mode bins are not hidden here either, so they stay as the previous
    ''' field left them.
    ''' </summary>
    Private Sub txtWHSLocation_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtWHSLocation.GotFocus
        ctlActiveControl = txtWHSLocation

        ' Show Bins
        If (bReqLOT AndAlso bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction)) = False Then
            ShowBins()
        End If
    End Sub

    ''' <summary>
    ''' Bins show for the lot field only in lot-serialized mode.
    ''' </summary>
    Private Sub txtLot_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtLot.GotFocus
        ctlActiveControl = txtLot
        If bLOT_SERIALIZED_MODE(LotSerializedModeFunction.DefaultFunction) Then
            ShowBins()
        Else
            HideBins()
        End If
    End Sub


    ''' <summary>
    ''' Save moves on to the next control rather than posting directly.
    ''' </summary>
    Private Sub btnSave_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnSave.Click
        NextControl()
    End Sub

End Class
