''' <summary>
''' Walks the user through each part reported as not found and records a decision for each one. On
''' load it picks a location, fetches the not-found rows into a list and chooses which
''' cross-reference field names parts. StartReview always shows the head of that list. The user must
''' scan the matching bin before the part panel appears, unless the previous line was in the same
''' bin. Yes calls InventoryNotFoundClear and No calls InventoryNotFoundCommit; each removes the
''' line and re-enters StartReview until the list is empty and the form closes.
''' </summary>
Public Class frmNotFoundReview
    Implements frmBaseInterface

    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private oWare As WELMETEC_Warehouse.warehouse = WS.Warehouse
    Private lstLines As List(Of NotFoundLineEntity)
    Private atLine As NotFoundLineEntity
    Private previousLine As NotFoundLineEntity
    ''' <summary>
    ''' -1 means no location was chosen, and load then fetches not-found parts across all locations
    ''' rather than one.
    ''' </summary>
    Private FromLocationID As Integer = -1
    Private username As String = CStr(dsACTIVE_USER.Tables(0).Rows(0)("username"))
    Private bUseXRrefs As Boolean
    ''' <summary>
    ''' Index into DisplayNames: 0 is PartName and 1 to 3 are Custom2 to Custom4. It stays 0 unless
    ''' LOAD_PART_XREF is "true".
    ''' </summary>
    Private XrefDisplayFieldIndex As Integer = 0

    ''' <summary>
    ''' Copy of one not-found row, taken once at load, so later changes on the server are not seen
    ''' during the review.
    ''' </summary>
    Private Class NotFoundLineEntity
        Public BinName As String
        Public BinID As Integer
        Public PartName As String
        Public PartID As Integer
        Public LotNumber As String
        Public dtNotFound As DateTime
        Public NotFoundBy As String
        Public Custom2 As String
        Public Custom3 As String
        Public Custom4 As String
        Public DisplayNames As String()
        Public PartDescription As String

        Public Sub New(ByVal row As DataRow)
            Me.BinName = Convert.ToString(row.Item("WHName"))
            Me.BinID = Convert.ToInt32(row.Item("WarehouseLocationID"))
            Me.PartName = Convert.ToString(row.Item("PartName"))
            Me.PartID = Convert.ToInt32(row.Item("PartID"))
            Me.LotNumber = Convert.ToString(row.Item("LotNumber"))
            Me.dtNotFound = Convert.ToDateTime(row.Item("dtNotFound"))
            Me.NotFoundBy = Convert.ToString(row.Item("NotFoundBy"))
            Me.Custom2 = Convert.ToString(row.Item("Custom2"))
            Me.Custom3 = Convert.ToString(row.Item("Custom3"))
            Me.Custom4 = Convert.ToString(row.Item("Custom4"))
            ' Without this column PartDescription stays Nothing, and the description label shows
            ' empty.
            If row.Table.Columns.Contains("PartDescription") Then
                Me.PartDescription = Convert.ToString(row.Item("PartDescription"))
            End If
            ' The order must match the XrefDisplayFieldIndex mapping: XREF_DISPLAY_FIELD "custom3"
            ' gives index 2, which picks Custom3 here.
            Me.DisplayNames = New String() {Me.PartName, Me.Custom2, Me.Custom3, Me.Custom4}
        End Sub

        Public Shared Function TableToList(ByVal dt As DataTable) As List(Of NotFoundLineEntity)
            Dim lst As New List(Of NotFoundLineEntity)
            For Each row As DataRow In dt.Rows
                lst.Add(New NotFoundLineEntity(row))
            Next
            Return lst
        End Function
    End Class

    Private Sub frmNotFoundReview_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Try
            Call PreFormatWindow(Me, menTop)

            ' A location on the active user's row wins; the dialogs below only run when it is
            ' null.
            If dsACTIVE_USER.Tables(0).Rows(0)("LocationID") IsNot DBNull.Value Then
                FromLocationID = Convert.ToInt32(dsACTIVE_USER.Tables(0).Rows(0)("LocationID"))
            Else
                ' When this setting is not "true", or either dialog is cancelled, FromLocationID
                ' stays -1 and load goes on with all locations after the message.
                If Settings("INVENTORY_REQUIRE_LOCATION").ToLower = "true" Then
                    Dim var As String
                    Dim frmClient As New frmDynamicInput("Client Name", "Enter Client Name", True, frmDynamicInput.InputMode.DepotClientSelect, String.Empty, Nothing)
                    frmClient.ShowDialog()
                    If frmClient.DialogResult = Windows.Forms.DialogResult.OK Then
                        var = frmClient.DynamicInputValue
                        Dim frmLocation As New frmDynamicInput("Depot Location", "Enter Depot Location Name", True, frmDynamicInput.InputMode.DepotLocationSelect, String.Empty, Nothing)
                        ' The client dialog value is converted as a client ID; a non-numeric value
                        ' throws, and the catch closes the form.
                        frmLocation.ClientID = Convert.ToInt32(var)
                        frmLocation.ShowDialog()
                        If frmLocation.DialogResult = Windows.Forms.DialogResult.OK Then
                            var = frmLocation.DynamicInputValue
                            FromLocationID = Convert.ToInt32(var)
                        Else
                            MessageBox.Show("Client & Location Required Based On Settings")
                        End If
                    Else
                        MessageBox.Show("Client & Location Required Based On Settings")
                    End If
                End If
            End If

            If FromLocationID > -1 Then
                lstLines = NotFoundLineEntity.TableToList(oWare.GetPartsNotFoundByLocation(FromLocationID).Tables(0))
            Else
                lstLines = NotFoundLineEntity.TableToList(oWare.GetPartsNotFound.Tables(0))
            End If

            ' Cross-reference settings are only read when there is work; an empty list closes the
            ' form at once.
            If lstLines.Count > 0 Then
                bUseXRrefs = (Settings("LOAD_PART_XREF").ToLower = "true")
                If bUseXRrefs Then
                    Dim sXrefDisplayField As String = Settings("XREF_DISPLAY_FIELD")
                    ' Any other value, including an empty one, falls back to index 0, so parts
                    ' show by PartName.
                    Select Case sXrefDisplayField.ToLower
                        Case "custom2"
                            XrefDisplayFieldIndex = 1
                        Case "custom3"
                            XrefDisplayFieldIndex = 2
                        Case "custom4"
                            XrefDisplayFieldIndex = 3
                        Case Else
                            XrefDisplayFieldIndex = 0
                    End Select
                End If
                Call StartReview()
            Else
                MsgBox("No parts have been reported as not found")
                Me.Close()
            End If

        Catch ex As Exception
            ' Any failure during load, including a bad location conversion or a failed fetch, is
            ' shown and the form closes.
            MsgBox(ex.Message)
            Me.Close()
        End Try
    End Sub

    ''' <summary>
    ''' Shows the head of lstLines; callers must remove the answered line first, or the same line is
    ''' shown again. The progress count includes the line now shown.
    ''' </summary>
    Private Sub StartReview()
        lblProgress.Text = String.Format("Part reviews remaining : {0}", lstLines.Count)
        pnlPart.Visible = False
        pnlBin.Enabled = False
        If lstLines.Count = 0 Then
            MsgBox("Not found review completed")
            Me.Close()
        Else
            atLine = lstLines(0)
            ' Skips the bin scan when consecutive lines share a bin: with two lines in bin A-01,
            ' the first needs a scan and the second shows its part at once. This check is
            ' case-sensitive, unlike the scan check.
            If previousLine IsNot Nothing AndAlso previousLine.BinName = atLine.BinName Then
                pnlPart.Visible = True
                If String.IsNullOrEmpty(atLine.LotNumber) Then
                    lblPart2.Text = GetPartDisplayName(atLine)
                Else
                    lblPart2.Text = String.Format("{0} (Lot# {1})", GetPartDisplayName(atLine), atLine.LotNumber)
                End If
                lblDescription.Text = atLine.PartDescription
            Else
                pnlPart.Visible = False
                pnlBin.Enabled = True
                lblBin2.Text = atLine.BinName
                ' Focus goes back to the scan box so the next bin can be scanned without touching
                ' the screen.
                txtScan.Focus()
                txtScan.SelectAll()
            End If
        End If

    End Sub

    Private Sub txtScan_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtScan.KeyPress
        ' Whitespace-only text ignores every key, Return included, so an empty scan is never
        ' checked against the bin.
        If String.IsNullOrEmpty(txtScan.Text.Trim) Then
            Exit Sub
        ElseIf e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Return) Then
            SetMessage("", MessageColor.Info_Black)
            Dim var As String = txtScan.Text.ToLower.Trim
            ' Trimmed, case-insensitive match: scanning " a-01 " accepts bin "A-01".
            If var <> atLine.BinName.ToLower.Trim Then
                SetMessage("Incorrect bin!", MessageColor.Bad_RED)
            Else
                ' Disabling the bin panel stops further scans until StartReview enables it for a
                ' new bin.
                pnlBin.Enabled = False
                pnlPart.Visible = True
                If String.IsNullOrEmpty(atLine.LotNumber) Then
                    lblPart2.Text = GetPartDisplayName(atLine)
                Else
                    lblPart2.Text = String.Format("{0} (Lot# {1})", GetPartDisplayName(atLine), atLine.LotNumber)
                End If
                lblDescription.Text = atLine.PartDescription
            End If
        End If
    End Sub

    Private Sub btnYes_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnYes.Click
        Try
            ' The server call comes before removal; if it throws, the line stays at the head and
            ' the message lets the user try again.
            oWare.InventoryNotFoundClear(atLine.PartID, atLine.BinID, atLine.LotNumber, username)
            ' previousLine drives the same-bin skip in StartReview.
            previousLine = atLine
            lstLines.Remove(atLine)
            Call StartReview()
        Catch ex As Exception
            SetMessage(ex.Message, MessageColor.Bad_RED)
        End Try
    End Sub

    Private Sub btnNo_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnNo.Click
        Try
            ' Same order as the Yes path, but records the line through InventoryNotFoundCommit
            ' instead of clearing it.
            oWare.InventoryNotFoundCommit(atLine.PartID, atLine.BinID, atLine.LotNumber, username)
            previousLine = atLine
            lstLines.Remove(atLine)
            Call StartReview()
        Catch ex As Exception
            SetMessage(ex.Message, MessageColor.Bad_RED)
        End Try
    End Sub

    ''' <summary>
    ''' Falls back to PartName when the chosen cross-reference field is empty, e.g. index 1 with a
    ''' blank Custom2.
    ''' </summary>
    Private Function GetPartDisplayName(ByVal line As NotFoundLineEntity) As String
        Dim strPartDisplayName As String = line.DisplayNames(Me.XrefDisplayFieldIndex)
        If String.IsNullOrEmpty(strPartDisplayName) Then
            Return line.PartName
        Else
            Return strPartDisplayName
        End If
    End Function

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    ''' <summary>
    ''' Green plays GOOD_SOUND and red plays BAD_SOUND; any other colour is shown in black with no
    ''' sound.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
            PlaySound(GOOD_SOUND)
        ElseIf iColor = MessageColor.Bad_RED Then
            lblMessage.ForeColor = LabelColor.RED
            PlaySound(BAD_SOUND)
        Else
            lblMessage.ForeColor = LabelColor.BLACK
        End If
    End Sub

End Class
