' Runs a handheld warehouse check-in and check-out screen that moves parts between process bins
' and per-user or per-client holding bins through warehouse web service calls. Load settles the
' location the form works in, loads the bin, user and client lists with a "-- Please Select --"
' row at index 0, and reads the user's locked bin and locked type preferences. The radio buttons
' slide one of two panels into view, and each panel is a chain of combos whose
' SelectedIndexChanged handlers enable and fill the next step, ending in a part picker and an
' entry box. The chosen part's flags set that box's label to lot, serial or quantity mode, and
' doCheckIn and doCheckOut branch on the label text to call MoveLot2, WarehouseMove_AssetSN2 or
' MovePartQTY2. User and client holding bins are named with a USER- or CLIENT- prefix and are
' created by VerifyUserBin before a move when they do not exist yet.
Imports melviRel.WELMETEC_Warehouse

Public Class frmCheckInOut
    Implements frmBaseInterface

#Region "WebService Instantiations"
    ''' <summary>
    ''' Service proxies come from the shared WS object. oWSWH handles every bin, part and move call.
    ''' oInt reads the stored procedure in the unlocated case, oSupport supplies the user list and
    ''' oTrack supplies the client list.
    ''' </summary>
    Dim oWSWH As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Dim oInt As WELMETEC_Integration.integration = WS.Integration
    Dim oSupport As WELMETEC_Support.support = WS.Support
    Dim oTrack As WELMETEC_AssetTracking.AssetTracking = WS.AssetTracking
    Dim oCycle As WELMETEC_Cycle.cycle = WS.Cycle
#End Region

#Region "Local Variables"
    Private bReqSN As Boolean
    Private bReqLOT As Boolean = True
    ''' <summary>
    ''' Location whose bins and users are loaded when RequireLocationID is set. It stays 0 if the
    ''' user has no LocationID and cancels the dialogs. VerifyUserBin also uses it as the location
    ''' for new holding bins and may set it.
    ''' </summary>
    Private ClientLocationID As Integer
    Private RequireLocationID As Boolean = False
    ''' <summary>
    ''' dsCommonLocations feeds InFrom and OutInto when the type is Process Bin, and the copy
    ''' dsCommonLocations2 feeds InIntoBin and OutFromBin. Two combos bound to the same DataTable on
    ''' one form share a single binding position, so the copy keeps the From list and the Into list
    ''' on a panel from moving each other's selection.
    ''' </summary>
    Private dsCommonLocations As DataSet
    Private dsCommonLocations2 As DataSet
    ''' <summary>
    ''' These lists are shared by both panels, and each has a placeholder row at index 0.
    ''' </summary>
    Private dsUsersList As DataSet
    Private dsClientsList As DataSet
    ''' <summary>
    ''' Parts in the bin chosen last, rebuilt by InFrom_SelectedIndexChanged or
    ''' OutInto_SelectedIndexChanged. The part SelectedIndexChanged handlers read it to choose the
    ''' entry mode, and VerifyUserBin reads it to find a location. Row 0 is the placeholder.
    ''' </summary>
    Private dsParts As DataSet
    ''' <summary>
    ''' Set from the user's preferences at load. A locked bin is pinned by name as the check-out
    ''' source (OutFromBin) and the check-in target (InIntoBin), and that combo is then disabled.
    ''' </summary>
    Private bIsBinLocked As Boolean = False
    Private lockedBin As String
    Private lockedBinID As Integer
    ''' <summary>
    ''' A locked type is pinned as both InFromType and OutIntoType, and that combo is then disabled.
    ''' </summary>
    Private bIsTypeLocked As Boolean = False
    Private lockedType As String
    ''' <summary>
    ''' Top menu with only a Close button, handed to PreFormatWindow in the constructor.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
#End Region

#Region "Handles keys pressed by scanner"
    ''' <summary>
    ''' Scanner input arrives as key presses ending in a carriage return. While bKeyPress is True,
    ''' every SelectedIndexChanged handler returns at once, so partial input and programmatic
    ''' rebinding do not cascade. iOriginalIndex holds the scanned combo's selection from the start
    ''' of its scan.
    ''' </summary>
    Private bKeyPress As Boolean = False
    ''' <summary>
    ''' Characters typed since the last Enter. They are trimmed and matched case-insensitively
    ''' against the focused combo's items when Enter arrives.
    ''' </summary>
    Private sKeys As String = String.Empty
    Private iOriginalIndex As Integer = -1
#End Region

#Region "Form Load"

    ''' <summary>
    ''' Runs in this order because the bin and user lists depend on the location chosen first; the
    ''' preferences are read last and applied later by resetFields.
    ''' </summary>
    Private Sub frmCheckInOut_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)
        Me.Width = 242

#Region "Test if this user needs a Bin to work by Location"
        ' The setting is compared in lower case, so "True" and "TRUE" both turn location mode on.
        If Settings.Item("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
            RequireLocationID = True
            Dim bGetClientId As Boolean = True


            ' The user's own LocationID takes precedence; only when it is null are the client and
            ' location dialogs shown.
            If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value Then
                ClientLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
                bGetClientId = False
            End If

            If bGetClientId Then
                'Select Client
                Dim frm As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                frm.ShowDialog()

                If frm.DialogResult = Windows.Forms.DialogResult.OK Then
                    ' The location dialog is shown only after a client is picked, and it is given
                    ' that ClientID so it can offer that client's locations. If either dialog is
                    ' cancelled, ClientLocationID stays 0 and the by-location lists below are
                    ' requested for 0.
                    Dim frm2 As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                    frm2.ClientID = Convert.ToInt32(frm.DynamicInputValue)
                    frm2.ShowDialog()

                    If frm2.DialogResult = Windows.Forms.DialogResult.OK Then
                        ClientLocationID = Convert.ToInt32(frm2.DynamicInputValue)
                    End If
                    frm2.Dispose()
                End If
                frm.Dispose()
            End If
        End If
#End Region

#Region "Load Bin Lists For Both FROM(In)/INTO(Out) UI and for INTO(In)/FROM(Out) UI"
        If RequireLocationID Then
            ' The location is passed as a string here but as an integer to GetUserListByLocation.
            dsCommonLocations = oWSWH.CommonWarehouseListByLocationID(ClientLocationID.ToString)
            ' With no bins, both radio buttons are disabled so neither panel can be opened. The
            ' form stays open showing the message, and the placeholder row is still added below.
            If dsCommonLocations.Tables(0).Rows.Count = 0 Then
                LoadValidationIssue.Text = "There are no bins marked as Process Bin in your location. At least one Process Bin is required to use Check In/Out. Please Close Check In/Out."
                rbCheckIn.Enabled = False
                rbCheckOut.Enabled = False
            End If
        Else
            Dim sFields() As Char
            Dim sCriteria() As String
            Dim iColumns() As Integer
            Dim iCriteria() As Integer
            Dim objParams() As Object
            Dim objValues() As Object
            Dim sProcedure As String

            ' ProcedureRead takes parallel arrays holding one entry per parameter; here there is a
            ' single parameter, @bCommonLocations, with value 1 and field type 'i'.
            ReDim objParams(0)
            ReDim sFields(0)
            ReDim sCriteria(0)
            ReDim iColumns(0)
            ReDim iCriteria(0)

            objParams(0) = 1
            sFields(0) = "i"c
            sCriteria(0) = "@bCommonLocations"
            iColumns(0) = 3
            iCriteria(0) = 1

            sProcedure = "sp_retrieve_WHSLocations"
            dsCommonLocations = oInt.ProcedureRead(sProcedure, objParams, _
                                                        sFields, sCriteria, _
                                                        iColumns, iCriteria, objValues)

            If dsCommonLocations.Tables(0).Rows.Count = 0 Then
                LoadValidationIssue.Text = "There are no bins marked as Process Bin in TopShelf. At least one Process Bin is required to use Check In/Out. Please Close Check In/Out."
                rbCheckIn.Enabled = False
                rbCheckOut.Enabled = False
            End If
        End If

        'Add " Please Select " to Warehouses
        Dim drWHN As DataRow
        ' The placeholder row gets ID -1 and goes in at index 0. Several handlers below skip it by
        ' testing SelectedIndex >= 1 or by comparing the text with "-- Please Select --".
        drWHN = dsCommonLocations.Tables(0).NewRow
        drWHN("WHName") = "-- Please Select --"
        drWHN("WarehouseLocationID") = -1
        dsCommonLocations.Tables(0).Rows.InsertAt(drWHN, 0)

        'Create Another Bin List Copy
        dsCommonLocations2 = dsCommonLocations.Copy

#End Region

#Region "Load User list and Client list"
        'Get Other User List
        If RequireLocationID Then
            ' In location mode only that location's users are offered as Other User.
            dsUsersList = oSupport.GetUserListByLocation(ClientLocationID)
        Else
            dsUsersList = oSupport.GetUserList
        End If

        dsClientsList = oTrack.GetClients

        'Add " Please Select " to Users
        Dim drU As DataRow
        ' The same placeholder pattern is used for users and clients, so index 0 of InFrom or
        ' OutInto is never a real user or client when those types are bound.
        drU = dsUsersList.Tables(0).NewRow
        drU("Name") = "-- Please Select --"
        drU("UserID") = -1
        dsUsersList.Tables(0).Rows.InsertAt(drU, 0)

        'Add " Please Select " to the Clients
        Dim drC As DataRow
        drC = dsClientsList.Tables(0).NewRow
        drC("ClientName") = "-- Please Select --"
        drC("ClientID") = -1
        dsClientsList.Tables(0).Rows.InsertAt(drC, 0)

#End Region

        ' Preferences are looked up by the active user's Username, and only the first returned row
        ' is read.
        Dim drPreferences As DataRow = oWSWH.GetUserCheckInCheckOutPreferences(dsACTIVE_USER.Tables(0).Rows(0)("Username")).Tables(0).Rows(0)

        ' A DBNull WarehouseLocationID means no bin lock. Otherwise the bin's WHName is kept,
        ' because the lock is applied by setting a combo's Text.
        If drPreferences("WarehouseLocationID") IsNot DBNull.Value Then
            bIsBinLocked = True
            lockedBin = drPreferences("WHName")
            lockedBinID = drPreferences("WarehouseLocationID")
        End If

        ' A DBNull CheckIOType means no type lock. Otherwise its text must match one of the type
        ' combo items to select it.
        If drPreferences("CheckIOType") IsNot DBNull.Value Then
            bIsTypeLocked = True
            lockedType = drPreferences("CheckIOType")
        End If

    End Sub
#End Region

#Region "Constructor"
    ''' <summary>
    ''' InitializeComponent must run first, because PreFormatWindow works on the controls it creates
    ''' and on menTop.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        InitializeComponent()
        PreFormatWindow(Me, menTop)
    End Sub
#End Region

#Region "Escape Handler"
    ''' <summary>
    ''' Escape, reached through frmBaseInterface, closes the form.
    ''' </summary>
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
#End Region

#Region "Key Handling Code"
    ''' <summary>
    ''' Form-level key presses go to the shared CallFormKeyDown helper.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub
#End Region

#Region "Form Type Change"
    ''' <summary>
    ''' Both radio buttons share this handler. Switching raises CheckedChanged on the button being
    ''' cleared as well as on the one being checked, so the Checked test lets the body run once, for
    ''' the newly checked button. Panels are swapped by position: the active one sits at Left 4, and
    ''' the other is moved past the 242-wide form, to 249 or 488.
    ''' </summary>
    Private Sub rbCheckIn_CheckedChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles rbCheckIn.CheckedChanged, rbCheckOut.CheckedChanged
        If TypeOf sender Is RadioButton Then
            If CType(sender, RadioButton).Checked Then
                If rbCheckIn.Checked Then
                    pnlCheckOut.Left = 488
                    pnlCheckIn.Left = 4
                    InFromType.Focus()
                Else
                    pnlCheckOut.Left = 4
                    pnlCheckIn.Left = 249

                    'Load Bin List if it is empty someone closed Check In/Out and reopened
                    If OutFromBin.DataSource Is Nothing Then
                        OutFromBin.DataSource = dsCommonLocations2.Tables(0)
                        OutFromBin.DisplayMember = "WHName"
                        OutFromBin.ValueMember = "WarehouseLocationID"
                    End If

                    Call FocusOutFromBin()
                End If

                ' Resetting after the switch clears the previous panel's choices and applies any
                ' locked type or bin to the new panel.
                resetFields()
            End If
        End If
    End Sub
#End Region

#Region "Reset Fields"
    ''' <summary>
    ''' Clears only the entry boxes after each move attempt, so the bins and part stay selected for
    ''' the next scan.
    ''' </summary>
    Private Sub resetSomeFields()
        OutQtySnLot.Text = ""
        OutLotQuantity.Text = ""
        InQtySnLot.Text = ""
        InLotQuantity.Text = ""
    End Sub

    ''' <summary>
    ''' Returns both panels to no selection with the chain disabled past its first step. It then
    ''' applies the lock for the visible panel: a locked type for Check In, a locked bin for Check
    ''' Out.
    ''' </summary>
    Private Sub resetFields()
        InFrom.SelectedIndex = -1
        InFromType.SelectedIndex = -1
        InIntoBin.SelectedIndex = -1
        InPartSmart.SelectedIndex = -1
        InQtySnLot.Text = ""
        InStatus.Text = "Status: n/a"

        OutFromBin.SelectedIndex = -1
        OutInto.SelectedIndex = -1
        OutIntoType.SelectedIndex = -1
        OutPartSmart.SelectedIndex = -1
        OutQtySnLot.Text = ""
        OutStatus.Text = "Status: n/a"

        InFrom.Enabled = False
        InIntoBin.Enabled = False
        InPartSmart.Enabled = False
        InQtySnLot.Enabled = False

        OutInto.Enabled = False
        OutIntoType.Enabled = False
        OutPartSmart.Enabled = False
        OutQtySnLot.Enabled = False

        lblOutLotQuantity.Visible = False
        OutLotQuantity.Visible = False

        If rbCheckIn.Checked Then
            ' Setting Text selects the matching item. Calling the handler directly also makes sure
            ' InFrom is filled for the locked type.
            If bIsTypeLocked Then
                InFromType.Text = lockedType
                InFromType_SelectedIndexChanged(Nothing, Nothing)
                InFromType.Enabled = False
                InFrom.Focus()
            Else
                InFromType.Focus()
            End If
        ElseIf rbCheckOut.Checked Then
            ' This uses the same pattern as above, so the next step is prepared even though the
            ' user never touches the bin combo.
            If bIsBinLocked Then
                OutFromBin.Text = lockedBin
                OutFromBin_SelectedIndexChanged(Nothing, Nothing)
                OutFromBin.Enabled = False
                OutIntoType.Focus()
            Else
                FocusOutFromBin()
            End If
        End If

    End Sub

    ''' <summary>
    ''' Used when Check Out opens and after a BinFromError. With a lock the bin is pinned and focus
    ''' skips ahead to the into-type combo.
    ''' </summary>
    Private Sub FocusOutFromBin()
        If bIsBinLocked Then
            OutFromBin.Text = lockedBin
            OutFromBin.Enabled = False
            OutIntoType.Focus()
        Else
            OutFromBin.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Check-in counterpart for the target bin. With a lock, every check-in lands in the locked bin
    ''' and focus goes straight to the part picker.
    ''' </summary>
    Private Sub FocusInIntoBin()
        If bIsBinLocked Then
            InIntoBin.Text = lockedBin
            InIntoBin.Enabled = False
            InPartSmart.Focus()
        Else
            InIntoBin.Focus()
        End If
    End Sub
#End Region

#Region "Key handling for control"
    ''' <summary>
    ''' Turns scanner keystrokes into a combo selection. Printable characters are buffered, and
    ''' Enter selects the first item whose display text equals the buffer, ignoring case; for
    ''' example, scanning "bin-a" followed by Enter selects the item "BIN-A". The matching step
    ''' handler is then called directly.
    ''' </summary>
    Private Sub KeyPressHandler(ByVal sender As Object, ByVal e As KeyPressEventArgs) Handles InFromType.KeyPress, InFrom.KeyPress, InIntoBin.KeyPress, OutFromBin.KeyPress, OutIntoType.KeyPress, OutInto.KeyPress
        Dim cboControl As ComboBox = CType(sender, ComboBox)

        If e.KeyChar = Chr(13) Then

            sKeys = sKeys.Trim

            Dim iIndex As Integer
            Dim sText As String
            Dim iLimit As Integer

            If sKeys <> "" Then
                ' -100 marks "not found"; -1 cannot be used because it is a valid SelectedIndex
                ' meaning no selection.
                iIndex = -100

                If cboControl.Items.Count > 0 Then
                    iLimit = cboControl.Items.Count - 1

                    For i = 0 To iLimit
                        sText = cboControl.Items(i).ToString
                        ' Items of a data-bound combo are DataRowView objects whose ToString is
                        ' the type name, so GetItemText is needed to read the DisplayMember value.
                        If sText = "System.Data.DataRowView" Then
                            sText = cboControl.GetItemText(cboControl.Items(i))
                        End If
                        If sText.ToLower = sKeys.ToLower Then
                            iIndex = i
                            Exit For
                        End If
                    Next
                End If

                If iIndex = -100 Then
                    MsgBox(sKeys & " was not found in the dropdown.  Please retry.")
                    ' Restores the combo's selection from before the scan and discards the scan, so
                    ' a bad barcode does not leave a partial selection.
                    cboControl.SelectedIndex = iOriginalIndex
                    sKeys = String.Empty
                    bKeyPress = False
                    Exit Sub
                Else
                    ' bKeyPress is still True here, so the SelectedIndexChanged raised by this
                    ' assignment returns at once. The flag is cleared next and the handler is run
                    ' explicitly by the Select Case below.
                    If iIndex <> cboControl.SelectedIndex Then
                        cboControl.SelectedIndex = iIndex
                    End If
                    bKeyPress = False
                    sKeys = String.Empty
                End If
            End If

            ' This runs even when the buffer was empty, so pressing Enter on a combo re-runs its
            ' step for the current selection.
            Select Case cboControl.Name
                Case "InFromType"
                    InFromType_SelectedIndexChanged(Nothing, Nothing)
                Case "InFrom"
                    InFrom_SelectedIndexChanged(Nothing, Nothing)
                Case "InIntoBin"
                    InIntoBin_SelectedIndexChanged(Nothing, Nothing)
                Case "OutFromBin"
                    OutFromBin_SelectedIndexChanged(Nothing, Nothing)
                Case "OutIntoType"
                    OutIntoType_SelectedIndexChanged(Nothing, Nothing)
                Case "OutInto"
                    OutInto_SelectedIndexChanged(Nothing, Nothing)
            End Select

            ' Marks Enter as handled so the combo does not process it further.
            e.Handled = True

        ElseIf e.KeyChar = Chr(8) Then
            If sKeys.Length > 0 Then
                sKeys = sKeys.Remove(sKeys.Length - 1, 1)
            End If
        Else
            ' The first character of a scan records the selection to restore if the scan fails.
            ' Every printable character sets bKeyPress, so selection changes from the combo's own
            ' type-ahead do not run the step handlers.
            If Not Char.IsControl(e.KeyChar) Then
                If sKeys.Length = 0 Then iOriginalIndex = cboControl.SelectedIndex
                sKeys = sKeys & e.KeyChar.ToString
                bKeyPress = True
            End If
        End If
    End Sub
#End Region

#Region "DROP DOWN SelIndex Changes"

#Region "In From Type"
    ''' <summary>
    ''' Chooses what the check-in comes from and refills InFrom to match. InFrom is emptied through
    ''' Items.Clear only when it is unbound, because Items cannot be changed while a DataSource is
    ''' set; a bound InFrom is cleared by unbinding it instead.
    ''' </summary>
    Private Sub InFromType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InFromType.SelectedIndexChanged

        If bKeyPress Then
            Exit Sub
        End If

        iOriginalIndex = InFromType.SelectedIndex

        If InFromType.SelectedIndex >= 0 Then
            InFrom.Enabled = True

            If InFrom.DataSource Is Nothing Then
                InFrom.Items.Clear()
            Else
                InFrom.DataSource = Nothing
                InFrom.DisplayMember = ""
                InFrom.ValueMember = ""
            End If

            InIntoBin.Enabled = False
            Select Case InFromType.SelectedItem.ToString()
                ' "Me" needs no choice: the active username is the only item and is selected and
                ' locked. Selecting index 0 runs InFrom_SelectedIndexChanged, which accepts it
                ' through its "Me" test and loads the user's parts.
                Case "Me"
                    InFrom.Items.Add(dsACTIVE_USER.Tables(0).Rows(0)("Username"))
                    InFrom.SelectedIndex = 0
                    InFrom.Enabled = False
                    InIntoBin.Enabled = True
                    Call FocusInIntoBin()
                Case "Other User"
                    ' bKeyPress is raised while binding so the SelectedIndexChanged raised by
                    ' setting DataSource does not run InFrom's handler with the placeholder row.
                    bKeyPress = True
                    InFrom.DataSource = dsUsersList.Tables(0)
                    InFrom.DisplayMember = "Name"
                    InFrom.ValueMember = "username"
                    InFrom.Focus()
                    bKeyPress = False
                Case "Client"
                    bKeyPress = True
                    InFrom.DataSource = dsClientsList.Tables(0)
                    InFrom.DisplayMember = "ClientName"
                    InFrom.ValueMember = "ClientID"
                    InFrom.Focus()
                    bKeyPress = False
                Case "Process Bin"
                    bKeyPress = True
                    InFrom.DisplayMember = "WHName"
                    InFrom.ValueMember = "WarehouseLocationID"
                    InFrom.DataSource = dsCommonLocations.Tables(0)
                    bKeyPress = False
                    InFrom.Focus()
                ' Any item other than the four handled types only shows a message, and InFrom
                ' stays enabled and empty.
                Case Else
                    MsgBox("From Type Not Implemented: " & InFromType.SelectedItem.ToString)
            End Select

        End If
    End Sub
#End Region

#Region "In From Bin"
    ''' <summary>
    ''' Loads the parts held by the chosen source and readies the target bin list. Index 0 is
    ''' skipped as the placeholder, except for "Me", whose single item is at index 0. The bin name
    ''' comes from the displayed text: a user shown as X is read from "USER-X", a client shown as X
    ''' from "CLIENT-X", and a process bin by its own name.
    ''' </summary>
    Private Sub InFrom_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InFrom.SelectedIndexChanged

        If bKeyPress Then
            Exit Sub
        End If

        iOriginalIndex = InFrom.SelectedIndex

        If InFrom.SelectedIndex >= 1 Or InFromType.Text = "Me" Then
            InIntoBin.Enabled = True

            ' The target bin list is bound once and then kept, so a chosen target survives a
            ' change of source.
            If InIntoBin.DataSource Is Nothing Then
                InIntoBin.DataSource = dsCommonLocations2.Tables(0)
                InIntoBin.DisplayMember = "WHName"
                InIntoBin.ValueMember = "WarehouseLocationID"
            End If

            If InFromType.Text = "Other User" Or InFromType.Text = "Me" Then
                dsParts = oWSWH.GetPartsInBin("USER-" & InFrom.Text)
            ElseIf InFromType.Text = "Client" Then
                dsParts = oWSWH.GetPartsInBin("CLIENT-" & InFrom.Text)
            Else
                dsParts = oWSWH.GetPartsInBin(InFrom.Text)
            End If

            'Add " Please Select " to Parts if there are multiple parts in the bin
            Dim drP As DataRow
            ' The placeholder part row is added at index 0 of the freshly fetched table.
            drP = dsParts.Tables(0).NewRow
            drP("PartName") = "-- Please Select --"
            drP("PartID") = -1
            dsParts.Tables(0).Rows.InsertAt(drP, 0)

            If Not dsParts Is Nothing AndAlso dsParts.Tables.Count > 0 Then

                If dsParts.Tables(0).Rows.Count > 0 Then
                    InPartSmart.DataSource = dsParts.Tables(0)
                    InPartSmart.DisplayMember = "PartName"
                    InPartSmart.ValueMember = "PartID"


                    ' When the setting is on, each non-blank Custom2, Custom3 and Custom4 value of
                    ' a real part row is passed to AddXref together with the part name. The
                    ' placeholder row is skipped.
                    If Settings.Item("LOAD_PART_XREF").ToLower = "true" Then
                        InPartSmart.UseXrefs = True
                        For Each dr As DataRow In dsParts.Tables(0).Rows

                            If dr("PartName") = "-- Please Select --" Then
                                Continue For
                            End If

                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom2").ToString.Trim <> "" Then
                                InPartSmart.AddXref(dr("PartName"), dr("Custom2"))
                            End If
                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom3").ToString.Trim <> "" Then
                                InPartSmart.AddXref(dr("PartName"), dr("Custom3"))
                            End If
                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom4").ToString.Trim <> "" Then
                                InPartSmart.AddXref(dr("PartName"), dr("Custom4"))
                            End If
                        Next
                    End If
                Else
                    MsgBox("There are no Parts found in the selected Bin")
                End If
            Else
                MsgBox("There was no data in the query")
            End If
            ' Moves focus on to the target bin, or to the part picker when the bin is locked.
            Call FocusInIntoBin()
        End If

    End Sub
#End Region

#Region "In Into Bin"
    ''' <summary>
    ''' Index 0 is the placeholder, so only a real target bin enables the part picker.
    ''' </summary>
    Private Sub InIntoBin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InIntoBin.SelectedIndexChanged

        If bKeyPress Then
            Exit Sub
        End If

        iOriginalIndex = InIntoBin.SelectedIndex

        If InIntoBin.SelectedIndex >= 1 Then
            InPartSmart.Enabled = True

            Me.InPartSmart.Focus()
        End If

    End Sub
#End Region

#Region "In Part Smart"
    ''' <summary>
    ''' Enter moves on to the entry box only for a valid, non-placeholder part. Enter is marked
    ''' handled either way.
    ''' </summary>
    Private Sub InPartSmart_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles InPartSmart.KeyUp

        If e.KeyCode = Keys.Enter Then
            If InPartSmart.Text <> "-- Please Select --" Then
                If InPartSmart.isValid Then
                    Me.InQtySnLot.Focus()
                End If
            End If
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The matching dsParts row decides the entry mode, and the label text it sets is the mode flag
    ''' that the key handlers and doCheckIn read. RequiresLot is tested before RequiresSerialNumber,
    ''' so a part with both flags is handled as a lot. In quantity mode the box is prefilled with
    ''' the row's QTY and selected, so typing replaces it and Enter moves everything.
    ''' </summary>
    Private Sub InPartSmart_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles InPartSmart.SelectedIndexChanged
        If InPartSmart.SelectedIndex >= 1 AndAlso InPartSmart.Text <> "-- Please Select --" Then
            InQtySnLot.Enabled = True

            For Each dr As DataRow In dsParts.Tables(0).Rows
                If dr("PartID") = InPartSmart.SelectedValue Then
                    If dr("RequiresLot") = True Then
                        lblQtySn.Text = "Lot#:"

                        lblInLotQuantity.Visible = True
                        InLotQuantity.Visible = True
                        InLotQuantity.Text = ""
                    ElseIf dr("RequiresSerialNumber") = True Then
                        lblQtySn.Text = "SN#:"

                        lblInLotQuantity.Visible = False
                        InLotQuantity.Visible = False
                        InLotQuantity.Text = ""
                    Else
                        lblQtySn.Text = "Quantity:"
                        InQtySnLot.Text = dr("QTY")
                        InQtySnLot.SelectAll()
                        InCheckInBtn.Enabled = True

                        lblInLotQuantity.Visible = False
                        InLotQuantity.Visible = False
                        InLotQuantity.Text = ""
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "In Qty Sn Lot KeyUp"
    ''' <summary>
    ''' In lot mode, Enter on the lot number moves to the lot quantity instead of saving. Otherwise
    ''' Enter saves. Other keys enable the button whenever the box has text, except in lot mode,
    ''' where InLotQuantity_KeyUp does this.
    ''' </summary>
    Private Sub InQtySnLot_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InQtySnLot.KeyUp
        If e.KeyCode = 13 Then
            If lblQtySn.Text = "Lot#:" Then
                InLotQuantity.Focus()
            Else
                doCheckIn()
            End If
            e.Handled = True
        Else
            If lblQtySn.Text <> "Lot#:" Then
                If InQtySnLot.Text.Length > 0 Then
                    InCheckInBtn.Enabled = True
                Else
                    InCheckInBtn.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' Enter saves the lot move. Other keys enable the button based on the lot number box
    ''' (InQtySnLot), not on this quantity box; the quantity itself is checked in doCheckIn.
    ''' </summary>
    Private Sub InLotQuantity_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles InLotQuantity.KeyUp
        If e.KeyCode = 13 Then
            doCheckIn()
            e.Handled = True
        Else
            If InQtySnLot.Text.Length > 0 Then
                InCheckInBtn.Enabled = True
            Else
                InCheckInBtn.Enabled = False
            End If
        End If
    End Sub

    Private Sub InCheckInBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles InCheckInBtn.Click
        doCheckIn()
    End Sub
#End Region

#Region "Out From Bin"
    ''' <summary>
    ''' Any selection, the placeholder at index 0 included, enables the next step. A locked type is
    ''' pinned and focus skips to OutInto.
    ''' </summary>
    Private Sub OutFromBin_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutFromBin.SelectedIndexChanged

        If bKeyPress Then
            Exit Sub
        End If

        iOriginalIndex = OutFromBin.SelectedIndex

        If OutFromBin.SelectedIndex >= 0 Then
            If bIsTypeLocked Then
                ' Filling OutInto for the locked type depends on the SelectedIndexChanged raised
                ' on OutIntoType when this Text assignment changes its selection.
                OutIntoType.Text = lockedType
                OutIntoType.Enabled = False
                OutInto.Focus()
            Else
                OutIntoType.Enabled = True
                OutIntoType.Focus()
            End If
        End If

    End Sub
#End Region

#Region "Out Into Type"
    ''' <summary>
    ''' Chooses what the check-out goes into and refills OutInto. It mirrors
    ''' InFromType_SelectedIndexChanged, including clearing OutInto through Items only while it is
    ''' unbound.
    ''' </summary>
    Private Sub OutIntoType_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutIntoType.SelectedIndexChanged

        If bKeyPress Then
            Exit Sub
        End If

        iOriginalIndex = OutIntoType.SelectedIndex

        If OutIntoType.SelectedIndex >= 0 Then
            If OutInto.DataSource Is Nothing Then
                OutInto.Items.Clear()
            Else
                OutInto.DataSource = Nothing
                OutInto.DisplayMember = ""
                OutInto.ValueMember = ""
            End If

            OutInto.Enabled = True

            Select Case OutIntoType.SelectedItem.ToString()
                ' Selecting index 0 runs OutInto_SelectedIndexChanged, which loads the parts from
                ' the source bin and enables the part picker.
                Case "Me"
                    OutInto.Items.Add(dsACTIVE_USER.Tables(0).Rows(0)("Username"))
                    OutInto.SelectedIndex = 0
                    OutInto.SelectedValue = dsACTIVE_USER.Tables(0).Rows(0)("Username")
                    OutInto.Enabled = False
                    OutPartSmart.Focus()
                Case "Other User"
                    ' bKeyPress suppresses OutInto's handler while the placeholder row becomes
                    ' selected by the binding.
                    bKeyPress = True
                    OutInto.DisplayMember = "Name"
                    OutInto.ValueMember = "username"
                    OutInto.DataSource = dsUsersList.Tables(0)
                    OutInto.Focus()
                    bKeyPress = False
                Case "Client"
                    bKeyPress = True
                    OutInto.DisplayMember = "ClientName"
                    OutInto.ValueMember = "ClientID"
                    OutInto.DataSource = dsClientsList.Tables(0)
                    OutInto.Focus()
                    bKeyPress = False
                Case "Process Bin"
                    bKeyPress = True
                    OutInto.DisplayMember = "WHName"
                    OutInto.ValueMember = "WarehouseLocationID"
                    OutInto.DataSource = dsCommonLocations.Tables(0)
                    OutInto.Focus()
                    bKeyPress = False
                Case Else
                    MsgBox("From Type Not Implemented: " & OutIntoType.SelectedItem.ToString)
            End Select
        End If
    End Sub
#End Region

#Region "Out Into"
    ''' <summary>
    ''' The placeholder is skipped by its text, and a negative index exits through the Case Else.
    ''' </summary>
    Private Sub OutInto_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutInto.SelectedIndexChanged

        If bKeyPress Or OutInto.Text = "-- Please Select --" Then
            Exit Sub
        End If

        Select Case OutInto.SelectedIndex
            Case Is >= 0
                GoTo TrackOutSelIndex
            Case Else
                Exit Sub
        End Select

TrackOutSelIndex:
        iOriginalIndex = OutInto.SelectedIndex

        If OutInto.SelectedIndex >= 0 Then
            OutPartSmart.Enabled = True

            ' Check-out takes parts from the source bin, so the part list comes from OutFromBin
            ' even though this handler runs when the destination changes.
            dsParts = oWSWH.GetPartsInBin(OutFromBin.Text)

            'Add " Please Select " to Parts if there are multiple parts in the bin
            Dim drP As DataRow
            drP = dsParts.Tables(0).NewRow
            drP("PartName") = "-- Please Select --"
            drP("PartID") = -1
            dsParts.Tables(0).Rows.InsertAt(drP, 0)

            If Not dsParts Is Nothing AndAlso dsParts.Tables.Count > 0 Then

                If dsParts.Tables(0).Rows.Count > 0 Then
                    OutPartSmart.DataSource = dsParts.Tables(0)
                    OutPartSmart.DisplayMember = "PartName"
                    OutPartSmart.ValueMember = "PartID"


                    ' Same cross-reference loading as on the check-in side.
                    If Settings.Item("LOAD_PART_XREF").ToLower = "true" Then
                        OutPartSmart.UseXrefs = True
                        For Each dr As DataRow In dsParts.Tables(0).Rows

                            If dr("PartName") = "-- Please Select --" Then
                                Continue For
                            End If

                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom2").ToString.Trim <> "" Then
                                OutPartSmart.AddXref(dr("PartName"), dr("Custom2"))
                            End If
                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom3").ToString.Trim <> "" Then
                                OutPartSmart.AddXref(dr("PartName"), dr("Custom3"))
                            End If
                            If dr("PartName") IsNot DBNull.Value AndAlso dr("Custom4").ToString.Trim <> "" Then
                                OutPartSmart.AddXref(dr("PartName"), dr("Custom4"))
                            End If
                        Next
                    End If
                Else
                    MsgBox("There are no Parts found in the selected Bin")
                End If
            Else
                MsgBox("There was no data in the query")
            End If
            OutPartSmart.Focus()
        End If
    End Sub
#End Region

#Region "Out Part"
    ''' <summary>
    ''' Same Enter handling as InPartSmart_KeyUp, for the check-out entry box.
    ''' </summary>
    Private Sub OutPartSmart_KeyUp(sender As Object, e As System.Windows.Forms.KeyEventArgs) Handles OutPartSmart.KeyUp

        If e.KeyCode = Keys.Enter Then
            If OutPartSmart.Text <> "-- Please Select --" Then
                If Me.OutPartSmart.isValid Then
                    Me.OutQtySnLot.Focus()
                End If
            End If
            e.Handled = True
        End If

    End Sub

    ''' <summary>
    ''' The placeholder sits at index 0 here too and is excluded by the text test. Modes are chosen
    ''' as on the check-in side, but the label being set is lblOutQtySnLot.
    ''' </summary>
    Private Sub OutPartSmart_SelectedIndexChanged(sender As Object, e As System.EventArgs) Handles OutPartSmart.SelectedIndexChanged
        If OutPartSmart.SelectedIndex >= 0 AndAlso OutPartSmart.Text <> "-- Please Select --" Then
            OutQtySnLot.Enabled = True

            For Each dr As DataRow In dsParts.Tables(0).Rows
                If dr("PartID") = OutPartSmart.SelectedValue Then
                    If dr("RequiresLot") = True Then
                        lblOutQtySnLot.Text = "Lot#:"

                        lblOutLotQuantity.Visible = True
                        OutLotQuantity.Visible = True
                        OutLotQuantity.Text = ""
                    ElseIf dr("RequiresSerialNumber") = True Then
                        lblOutQtySnLot.Text = "SN#:"

                        lblOutLotQuantity.Visible = False
                        OutLotQuantity.Visible = False
                        OutLotQuantity.Text = ""
                    Else
                        lblOutQtySnLot.Text = "Quantity:"
                        OutQtySnLot.Text = dr("QTY")
                        OutQtySnLot.SelectAll()
                        OutCheckOutBtn.Enabled = True

                        lblOutLotQuantity.Visible = False
                        OutLotQuantity.Visible = False
                        OutLotQuantity.Text = ""
                    End If
                    Exit For
                End If
            Next
        End If
    End Sub
#End Region

#Region "Out Qty Sn Lot KeyUp"
    ''' <summary>
    ''' Check-out counterpart of InQtySnLot_KeyUp, keyed on lblOutQtySnLot.
    ''' </summary>
    Private Sub OutQtySN_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OutQtySnLot.KeyUp
        If e.KeyCode = 13 Then
            If lblOutQtySnLot.Text = "Lot#:" Then
                OutLotQuantity.Focus()
            Else
                doCheckOut()
            End If
            e.Handled = True
        Else
            If lblOutQtySnLot.Text <> "Lot#:" Then
                If OutQtySnLot.Text.Length > 0 Then
                    OutCheckOutBtn.Enabled = True
                Else
                    OutCheckOutBtn.Enabled = False
                End If
            End If
        End If
    End Sub

    ''' <summary>
    ''' As on the check-in side, the button state follows the lot number box and not the quantity.
    ''' </summary>
    Private Sub OutLotQuantity_KeyUp(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles OutLotQuantity.KeyUp
        If e.KeyCode = 13 Then
            doCheckOut()
            e.Handled = True
        Else
            If OutQtySnLot.Text.Length > 0 Then
                OutCheckOutBtn.Enabled = True
            Else
                OutCheckOutBtn.Enabled = False
            End If
        End If
    End Sub

    Private Sub OutCheckOutBtn_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles OutCheckOutBtn.Click
        doCheckOut()
    End Sub
#End Region

#End Region

#Region "Check In and Out Code"

#Region "Check In Code"
    ''' <summary>
    ''' Saves one check-in in the mode given by lblQtySn. Lot mode needs a numeric quantity above
    ''' zero: "abc", "0" and "-2" are all rejected before any service call. Every early Exit Sub
    ''' also skips resetSomeFields, so the user's entries stay in place for correction.
    ''' </summary>
    Private Sub doCheckIn()

        Try
            Cursor.Current = Cursors.WaitCursor
            If lblQtySn.Text = "Lot#:" Then
                If Not IsNumeric(InLotQuantity.Text) Then
                    PlaySound(BAD_SOUND)
                    InStatus.Text = "Qty must be a number."
                    InLotQuantity.ForeColor = Color.Black
                    InLotQuantity.Focus()
                    InLotQuantity.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    InLotQuantity.ForeColor = Color.Black
                End If

                If CDec(InLotQuantity.Text) <= 0 Then
                    PlaySound(BAD_SOUND)
                    InStatus.Text = "Qty must be greater than zero."
                    InLotQuantity.ForeColor = Color.Black
                    InLotQuantity.Focus()
                    InLotQuantity.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                ' The user name and the note "CHECK-IN" travel with the lot move.
                Dim objLMInfo As New LotMoveInformation
                Dim objLMRes As New LotMoveResult

                objLMInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0)("username")
                objLMInfo.Notes = "CHECK-IN"

                ' A user or client source must exist as a holding bin before anything moves out of
                ' it, so VerifyUserBin runs first; process bins are not checked.
                If InFromType.Text = "Other User" Or InFromType.Text = "Me" Then
                    VerifyUserBin("USER-" & InFrom.Text)

                    objLMRes = oWSWH.MoveLot2(InPartSmart.Text, "USER-" & InFrom.Text, InIntoBin.Text, InQtySnLot.Text, CDec(InLotQuantity.Text), objLMInfo)
                ElseIf InFromType.Text = "Client" Then
                    VerifyUserBin("CLIENT-" & InFrom.Text)

                    objLMRes = oWSWH.MoveLot2(InPartSmart.Text, "CLIENT-" & InFrom.Text, InIntoBin.Text, InQtySnLot.Text, CDec(InLotQuantity.Text), objLMInfo)
                Else
                    objLMRes = oWSWH.MoveLot2(InPartSmart.Text, InFrom.Text, InIntoBin.Text, InQtySnLot.Text, CDec(InLotQuantity.Text), objLMInfo)
                End If

                ' Each error the result reports is appended to the status text and turns its label
                ' red. bSetFocus is set by the first error found, so focus lands on the first
                ' failing field in the order part, lot, quantity, source, target. OtherError has
                ' no field of its own and only counts as a failure.
                Dim sErrors As String = ""
                Dim bSetFocus As Boolean = False

                If objLMRes.PartError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.PartError & vbNewLine
                    lblInPart.ForeColor = Color.Red
                    If Not bSetFocus Then
                        InPartSmart.Focus()
                    End If
                    bSetFocus = True
                Else : lblInPart.ForeColor = Color.Black
                End If

                If objLMRes.LotError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.LotError & vbNewLine
                    lblQtySn.ForeColor = Color.Red
                    If Not bSetFocus Then
                        InQtySnLot.Focus()
                        InQtySnLot.SelectAll()
                    End If
                    bSetFocus = True
                Else : lblQtySn.ForeColor = Color.Black
                End If

                If objLMRes.QTYError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.QTYError & vbNewLine
                    lblInLotQuantity.ForeColor = Color.Red
                    If Not bSetFocus Then
                        InLotQuantity.Focus()
                        InLotQuantity.SelectAll()
                    End If
                    bSetFocus = True
                Else : lblInLotQuantity.ForeColor = Color.Black
                End If

                If objLMRes.BinFromError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.BinFromError & vbNewLine
                    lblInFromBin.ForeColor = Color.Red
                    If Not bSetFocus Then
                        InFrom.Focus()
                    End If
                    bSetFocus = True
                Else : lblInFromBin.ForeColor = Color.Black
                End If

                If objLMRes.BinToError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.BinToError & vbNewLine
                    lblInIntoBin.ForeColor = Color.Red
                    If Not bSetFocus Then
                        FocusInIntoBin()
                    End If
                    bSetFocus = True
                Else : lblInIntoBin.ForeColor = Color.Black
                End If

                If objLMRes.OtherError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.OtherError & vbNewLine
                    bSetFocus = True
                End If

                ' On any reported error the method leaves before the good sound and before the
                ' entry boxes are cleared.
                If bSetFocus Then
                    PlaySound(BAD_SOUND)
                    InStatus.Text = sErrors
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    InStatus.Text = objLMRes.Info
                End If
            ElseIf lblQtySn.Text = "SN#:" Then
                ' A serial move names only the serial number and the target bin, so no source bin
                ' is verified. The returned text is shown as the status, and only the exact text
                ' "Bad Serial Number" counts as a failure.
                Dim sResult As String = oWSWH.WarehouseMove_AssetSN2(InQtySnLot.Text, InIntoBin.Text, "CHECK-IN")
                InStatus.Text = sResult

                If sResult = "Bad Serial Number" Then
                    Cursor.Current = Cursors.Default
                    PlaySound(BAD_SOUND)
                    lblQtySn.ForeColor = Color.Red
                    InQtySnLot.SelectAll()
                    InQtySnLot.Focus()
                    Exit Sub
                Else
                    lblQtySn.ForeColor = Color.Black
                End If
            ElseIf lblQtySn.Text = "Quantity:" Then
                ' Quantity mode uses the same validation as lot mode. MovePartQTY2 gets the text
                ' as typed, its return value is not inspected, and "Saved..." is shown whenever no
                ' exception is raised.
                If Not IsNumeric(InQtySnLot.Text) Then
                    PlaySound(BAD_SOUND)
                    InStatus.Text = "Qty must be a number."
                    InQtySnLot.ForeColor = Color.Black
                    InQtySnLot.Focus()
                    InQtySnLot.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                If CDec(InQtySnLot.Text) <= 0 Then
                    PlaySound(BAD_SOUND)
                    InStatus.Text = "Qty must be greater than zero."
                    InQtySnLot.ForeColor = Color.Black
                    InQtySnLot.Focus()
                    InQtySnLot.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                If InFromType.Text = "Other User" Or InFromType.Text = "Me" Then
                    VerifyUserBin("USER-" & InFrom.Text)

                    oWSWH.MovePartQTY2(InPartSmart.Text, "USER-" & InFrom.Text, InIntoBin.Text, InQtySnLot.Text, "CHECK-IN")
                ElseIf InFromType.Text = "Client" Then
                    VerifyUserBin("CLIENT-" & InFrom.Text)

                    oWSWH.MovePartQTY2(InPartSmart.Text, "CLIENT-" & InFrom.Text, InIntoBin.Text, InQtySnLot.Text, "CHECK-IN")
                Else
                    oWSWH.MovePartQTY2(InPartSmart.Text, InFrom.Text, InIntoBin.Text, InQtySnLot.Text, "CHECK-IN")
                End If
                InStatus.Text = "Saved... " & InQtySnLot.Text & " of " & InPartSmart.Text & " TO: " & InIntoBin.Text
            Else
                ' This is reached only if the label is in none of the three modes, for example
                ' before a part has been chosen.
                MsgBox("Could not determine the Type of part to move.")
            End If

            ' Every successful path reaches this point, and resetSomeFields then clears the entry
            ' boxes for the next item.
            PlaySound(GOOD_SOUND)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            PlaySound(BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            InStatus.Text = Err.Description
        End Try

        'Reset Qty Lot and Sn
        resetSomeFields()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Check Out Code"
    ''' <summary>
    ''' Saves one check-out, mirroring doCheckIn with the prefixes on the destination instead of the
    ''' source. It differs in that serial mode also verifies and prefixes the destination bin, and
    ''' the rejection text says "positive".
    ''' </summary>
    Private Sub doCheckOut()
        Try
            Cursor.Current = Cursors.WaitCursor

            If lblOutQtySnLot.Text = "Lot#:" Then
                If Not IsNumeric(OutLotQuantity.Text) Then
                    PlaySound(BAD_SOUND)
                    OutStatus.Text = "Qty must be a number."
                    OutLotQuantity.ForeColor = Color.Black
                    OutLotQuantity.Focus()
                    OutLotQuantity.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    OutLotQuantity.ForeColor = Color.Black
                End If
                If CDec(OutLotQuantity.Text) <= 0 Then
                    PlaySound(BAD_SOUND)
                    OutStatus.Text = "Qty must be positive."
                    OutLotQuantity.ForeColor = Color.Black
                    OutLotQuantity.Focus()
                    OutLotQuantity.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If

                Dim objLMInfo As New LotMoveInformation
                Dim objLMRes As New LotMoveResult

                objLMInfo.UserName = dsACTIVE_USER.Tables(0).Rows(0)("username")
                objLMInfo.Notes = "CHECK-OUT"

                ' The destination is verified first because a USER- or CLIENT- bin may not exist
                ' until something is checked out to it.
                If OutIntoType.Text = "Other User" Or OutIntoType.Text = "Me" Then
                    VerifyUserBin("USER-" & OutInto.Text)

                    objLMRes = oWSWH.MoveLot2(OutPartSmart.Text, OutFromBin.Text, "USER-" & OutInto.Text, OutQtySnLot.Text, CDec(OutLotQuantity.Text), objLMInfo)
                ElseIf OutIntoType.Text = "Client" Then
                    VerifyUserBin("CLIENT-" & OutInto.Text)

                    objLMRes = oWSWH.MoveLot2(OutPartSmart.Text, OutFromBin.Text, "CLIENT-" & OutInto.Text, OutQtySnLot.Text, CDec(OutLotQuantity.Text), objLMInfo)
                Else
                    objLMRes = oWSWH.MoveLot2(OutPartSmart.Text, OutFromBin.Text, OutInto.Text, OutQtySnLot.Text, CDec(OutLotQuantity.Text), objLMInfo)
                End If

                ' Errors are collected and focused the same way as in doCheckIn, but against the
                ' check-out labels and fields.
                Dim sErrors As String = ""
                Dim bSetFocus As Boolean = False

                If objLMRes.PartError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.PartError & vbNewLine
                    lblOutPart.ForeColor = Color.Red
                    If Not bSetFocus Then
                        OutPartSmart.Focus()
                    End If
                    bSetFocus = True
                Else : lblOutPart.ForeColor = Color.Black
                End If

                If objLMRes.LotError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.LotError & vbNewLine
                    lblOutQtySnLot.ForeColor = Color.Red
                    If Not bSetFocus Then
                        OutQtySnLot.Focus()
                        OutQtySnLot.SelectAll()
                    End If
                    bSetFocus = True
                Else : lblOutQtySnLot.ForeColor = Color.Black
                End If

                If objLMRes.QTYError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.QTYError & vbNewLine
                    lblOutLotQuantity.ForeColor = Color.Red
                    If Not bSetFocus Then
                        OutLotQuantity.Focus()
                        OutLotQuantity.SelectAll()
                    End If
                    bSetFocus = True
                Else : lblOutLotQuantity.ForeColor = Color.Black
                End If

                If objLMRes.BinFromError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.BinFromError & vbNewLine
                    lblOutFromBin.ForeColor = Color.Red
                    If Not bSetFocus Then
                        FocusOutFromBin()
                    End If
                    bSetFocus = True
                Else : lblOutFromBin.ForeColor = Color.Black
                End If

                If objLMRes.BinToError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.BinToError & vbNewLine
                    lblOutInto.ForeColor = Color.Red
                    If Not bSetFocus Then
                        OutInto.Focus()
                    End If
                    bSetFocus = True
                Else : lblOutInto.ForeColor = Color.Black
                End If

                If objLMRes.OtherError IsNot Nothing Then
                    sErrors = sErrors & objLMRes.OtherError & vbNewLine
                    bSetFocus = True
                End If

                If bSetFocus Then
                    PlaySound(BAD_SOUND)
                    OutStatus.Text = sErrors
                    Cursor.Current = Cursors.Default
                    Exit Sub
                Else
                    OutStatus.Text = objLMRes.Info
                End If

            ElseIf lblOutQtySnLot.Text = "SN#:" Then
                ' Unlike a check-in, a serial check-out names a destination, so user and client
                ' targets are verified and prefixed.
                Dim sResult As String
                If OutIntoType.Text = "Other User" Or OutIntoType.Text = "Me" Then
                    VerifyUserBin("USER-" & OutInto.Text)

                    sResult = oWSWH.WarehouseMove_AssetSN2(OutQtySnLot.Text, "USER-" & OutInto.Text, "CHECK-OUT")
                ElseIf OutIntoType.Text = "Client" Then
                    VerifyUserBin("CLIENT-" & OutInto.Text)

                    sResult = oWSWH.WarehouseMove_AssetSN2(OutQtySnLot.Text, "CLIENT-" & OutInto.Text, "CHECK-OUT")
                Else
                    sResult = oWSWH.WarehouseMove_AssetSN2(OutQtySnLot.Text, OutInto.Text, "CHECK-OUT")
                End If
                OutStatus.Text = sResult
                ' STOP This process if the SN was not found
                If sResult = "Bad Serial Number" Then
                    Cursor.Current = Cursors.Default
                    PlaySound(BAD_SOUND)
                    lblOutQtySnLot.ForeColor = Color.Red
                    OutQtySnLot.SelectAll()
                    OutQtySnLot.Focus()
                    Exit Sub
                Else
                    lblOutQtySnLot.ForeColor = Color.Black
                End If

            ElseIf lblOutQtySnLot.Text = "Quantity:" Then
                If Not IsNumeric(OutQtySnLot.Text) Then
                    PlaySound(BAD_SOUND)
                    OutStatus.Text = "Qty must be a number."
                    OutQtySnLot.ForeColor = Color.Black
                    OutQtySnLot.Focus()
                    OutQtySnLot.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                If CDec(OutQtySnLot.Text) <= 0 Then
                    PlaySound(BAD_SOUND)
                    OutStatus.Text = "Qty must be positive."
                    OutQtySnLot.ForeColor = Color.Black
                    OutQtySnLot.Focus()
                    OutQtySnLot.SelectAll()
                    Cursor.Current = Cursors.Default
                    Exit Sub
                End If
                ' Quantity moves name the source bin as shown and the destination with its prefix,
                ' if any.
                If OutIntoType.Text = "Other User" Or OutIntoType.Text = "Me" Then
                    VerifyUserBin("USER-" & OutInto.Text)

                    oWSWH.MovePartQTY2(OutPartSmart.Text, OutFromBin.Text, "USER-" & OutInto.Text, OutQtySnLot.Text, "CHECK-OUT")
                ElseIf OutIntoType.Text = "Client" Then
                    VerifyUserBin("CLIENT-" & OutInto.Text)

                    oWSWH.MovePartQTY2(OutPartSmart.Text, OutFromBin.Text, "CLIENT-" & OutInto.Text, OutQtySnLot.Text, "CHECK-OUT")
                Else
                    oWSWH.MovePartQTY2(OutPartSmart.Text, OutFromBin.Text, OutInto.Text, OutQtySnLot.Text, "CHECK-OUT")
                End If
                OutStatus.Text = "Saved... " & OutQtySnLot.Text & " of " & OutPartSmart.Text & " TO: " & OutInto.Text
            Else
                MsgBox("Could not determine the Type of part to move.")
            End If

            ' Good sound and clearing of the entry boxes, as in doCheckIn.
            PlaySound(GOOD_SOUND)

        Catch ex As Exception
            Cursor.Current = Cursors.Default
            PlaySound(BAD_SOUND)
            MsgBox(Err.Number & "=" & Err.Description)
            OutStatus.Text = Err.Description
        End Try

        'Reset Qty Lot and Sn
        resetSomeFields()
        Cursor.Current = Cursors.Default
    End Sub
#End Region

#Region "Verify user-bin exists, if not create it"
    ''' <summary>
    ''' Creates a missing holding bin as a hidden device bin under a location ID, which is resolved
    ''' in order. The ID comes from ClientLocationID; if that is not positive, from the LocationID
    ''' of the dsParts row named like InPartSmart, where the last match wins; failing both, from the
    ''' dialogs. For example, with ClientLocationID 0 and a part row LocationID of 7, the ID becomes
    ''' 7. The client dialog is still shown because its test reads ClientLocationID, but the
    ''' location dialog is skipped because 7 &gt; 0, so the bin is created at 7.
    ''' </summary>
    Private Sub VerifyUserBin(ByVal UserBinName As String)
        If Not oWSWH.WarehouseLocationExists(UserBinName) Then
            Dim iWarehouseLocationID As Integer = ClientLocationID

            Dim NeedBinLocID As Boolean = False
            If iWarehouseLocationID <= 0 Then
                NeedBinLocID = True
            End If

            If NeedBinLocID Then
                'Try to get it from the part in the warehouselocation
                For Each dr As DataRow In dsParts.Tables(0).Rows
                    If dr("PartName") = InPartSmart.Text Then
                        iWarehouseLocationID = dr("LocationID")
                    End If
                Next
            End If

            ' A location chosen below is stored in ClientLocationID and kept for the rest of the
            ' form's life, so once one is chosen these prompts are not shown again.
            Dim iClientID As Integer = 0
            If ClientLocationID <= 0 Then
                'Select Client
                Dim frm As New frmDynamicInput("Client Select", "Select Client", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                frm.ShowDialog()
                If frm.DialogResult = Windows.Forms.DialogResult.OK Then iClientID = Convert.ToInt32(frm.DynamicInputValue)
                frm.Dispose()
            End If

            ' The location dialog appears only when a client was picked and no positive ID was
            ' found. If it is cancelled, the bin is still created below with the ID found so far.
            If iClientID > 0 And iWarehouseLocationID <= 0 Then

                Dim frm2 As New frmDynamicInput("Location Select", "Select Location", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                frm2.ClientID = iClientID
                frm2.ShowDialog()
                If frm2.DialogResult = Windows.Forms.DialogResult.OK Then
                    iWarehouseLocationID = Convert.ToInt32(frm2.DynamicInputValue)
                    ClientLocationID = iWarehouseLocationID
                End If
                frm2.Dispose()
            End If
            'Create the warehouselocation
            oWSWH.CreateWarehouseLocationDeviceHidden(UserBinName, iWarehouseLocationID)
        End If
    End Sub
#End Region

#End Region

End Class
