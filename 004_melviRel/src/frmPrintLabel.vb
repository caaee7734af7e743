' Prints labels from four tabs: part labels by part type, warehouse bin labels, part-number labels
' and free-text labels. Each print handler checks its label-count box if visible, asks cPrint to
' build a label string, and sends it to the portable printer through PrintLabel. Settings decide
' which count boxes are shown. Enter keys move focus from field to field and end by calling the
' click handlers directly with Nothing arguments. The bin lookup box glkBin is created when
' cmbLocation first changes selection and is later retargeted, so bin printing depends on a
' location having been selected.
Imports melviRel.SystemConstants
Imports melviRel.SystemUtil
Imports melviRel.cPrint
Imports melviRel.WS

Public Class frmPrintLabel
    Implements frmBaseInterface

    Dim ds As DataSet
    ''' <summary>
    ''' The top menu carries only a Close button and is handed to PreFormatWindow and
    ''' FormatTabControl in the constructor.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    ''' <summary>
    ''' Declared WithEvents, so glkBin_KeyPress starts handling keys once
    ''' cmbLocation_SelectedIndexChanged assigns a box here; until then it is Nothing.
    ''' </summary>
    Friend WithEvents glkBin As PartLookUpBox.GenericLookupBox

    Dim oClient As WELMETEC_Client.client_location
    Private oWarehouse As WELMETEC_Warehouse.warehouse

    Sub New()
        MyBase.New()
        ' The service objects are obtained before the designer controls are built; Load later
        ' reads the location list through oClient.
        oClient = WS.Client()
        oWarehouse = WS.Warehouse()

        InitializeComponent()


        ' Both formatting helpers work on controls that InitializeComponent creates, so they must
        ' run after it.
        PreFormatWindow(Me, menTop)
        FormatTabControl(TabControl1, menTop)

    End Sub

    ''' <summary>
    ''' First tab. The part type returned by the parts service picks the cPrint builder. Asset takes
    ''' the SN text unchecked, Item needs a numeric quantity, and Lot also needs a lot that belongs
    ''' to the part. Every builder gets the user name from the first row of dsACTIVE_USER.
    ''' </summary>
    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        Dim oPrint As New cPrint(PrinterIP)
        Dim sLabel As String
        Dim PN As Double
        Dim enumPartType As WELMETEC_Parts.PartType
        Dim sPOnumber As String
        Dim oParts As WELMETEC_Parts.parts
        Dim sLabelQty As String

        ' An empty PO box prints as NO INFO on the label.
        If txtPO.Text <> "" Then
            sPOnumber = txtPO.Text
        Else
            sPOnumber = "NO INFO"
        End If

        oParts = WS.Parts()
        ' PartID turns the typed part text into an ID, and PartRequires maps that ID to Asset,
        ' Item or Lot, which chooses the Select Case branch below.
        PN = oParts.PartID(PartLookupBox1.Text)
        enumPartType = oParts.PartRequires(PN)

        ' iLabelQty only receives the TryParse result; the print call converts sLabelQty again
        ' with Convert.ToInt32. For example, text "3" passes both checks and 3 is passed to
        ' PrintLabel.
        Dim iLabelQty As Integer
        sLabelQty = txtLabelQty.Text
        If txtLabelQty.Visible Then
            ' OrElse stops the TryParse call from running on text IsNumeric rejects. The same
            ' check guards all four label-count boxes, and only while the box is visible.
            If Not IsNumeric(sLabelQty) OrElse Not Integer.TryParse(sLabelQty, iLabelQty) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                txtLabelQty.Focus()
                txtLabelQty.SelectAll()
                Exit Sub
            End If
        End If

        ' Quantity is checked with IsNumeric only for Item and Lot, because the Asset field holds
        ' a serial number rather than a count.
        Select Case enumPartType
            Case WELMETEC_Parts.PartType.Asset
                sLabel = oPrint.AssetLabel(PartLookupBox1.Text, txtSerialNumberQTY.Text, sPOnumber, dsACTIVE_USER.Tables(0).Rows(0)("username"), "", cPrint.PrinterType.PORTABLE)
            Case WELMETEC_Parts.PartType.Item
                If Not IsNumeric(txtSerialNumberQTY.Text) Then
                    MsgBox("Quantity must be a number", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                sLabel = oPrint.PartQTYLabel(PartLookupBox1.Text, txtSerialNumberQTY.Text, sPOnumber, dsACTIVE_USER.Tables(0).Rows(0)("username"), "", cPrint.PrinterType.PORTABLE)
            Case WELMETEC_Parts.PartType.Lot
                If Not IsNumeric(txtSerialNumberQTY.Text) Then
                    MsgBox("Quantity must be a number", MsgBoxStyle.Critical)
                    Exit Sub
                End If
                ' The lot must exist for this part ID. On failure the lot text is selected, so the
                ' next scan or keystroke replaces it.
                If Not oParts.LotExistForPart(PN, txtLotNumber.Text) Then
                    MsgBox("LotNumber is invalid for Selected Part", MsgBoxStyle.Critical)
                    txtLotNumber.SelectAll()
                    txtLotNumber.Focus()
                    Exit Sub
                End If
                sLabel = oPrint.LotLabel(PartLookupBox1.Text, txtLotNumber.Text, txtSerialNumberQTY.Text, sPOnumber, dsACTIVE_USER.Tables(0).Rows(0)("username"), "", cPrint.PrinterType.PORTABLE)
        End Select
        ' A visible count box sends True with the parsed count. A hidden box sends False with -1.
        ' All four print handlers use this same pattern.
        If txtLabelQty.Visible Then
            oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(sLabelQty), "Label QTY")
        Else
            oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
        End If


        ' Focus returns to the first input of whichever tab is showing, ready for the next scan.
        Select Case TabControl1.SelectedIndex
            Case 0
                PartLookupBox1.Focus()
            Case 1
                cmbLocation.Focus()
            Case 2
                PartLookupBox2.Focus()
            Case 3
                txtOther.Focus()
        End Select
    End Sub


    Private Sub frmPrintLabel_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Closed


    End Sub

    ''' <summary>
    ''' The form is positioned at the splash screen's coordinates and the PO field is hidden. The
    ''' location list is bound, and three settings decide the count boxes on the bin, part and other
    ''' tabs.
    ''' </summary>
    Private Sub frmPrintLabel_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        txtPO.Visible = False
        Label4.Visible = False
        Me.Top = frmSplash._Top
        Me.Left = frmSplash._Left
        Cursor.Current = Cursors.WaitCursor

        Dim bShowFields As Boolean
        Dim dsParts As New DataSet

        If Settings("LOAD_PART_XREF").ToLower = "true" Then
        End If


        'loads locations
        cmbLocation.DisplayMember = "LocationName"
        ' DisplayMember and ValueMember are set before DataSource. The combo then shows
        ' LocationName, and SelectedValue yields the LocationID that
        ' cmbLocation_SelectedIndexChanged passes to BinLookupMethod.
        cmbLocation.ValueMember = "LocationID"

        ' A positive user location ID locks the combo to a one-row table holding that ID,
        ' displayed as "Locked". Bin lookups then search only that location. Otherwise every
        ' location from LocationsWithWH is listed.
        If UserBinFilter.BinLookupMethod.UserLocationID > 0 Then
            'Create table so that users can only use their codes to print
            Dim dt As New DataTable("Locked")
            dt.Columns.Add("LocationName", GetType(String))
            dt.Columns.Add("LocationID", GetType(Integer))
            dt.Rows.Add("Locked", UserBinFilter.BinLookupMethod.UserLocationID)

            cmbLocation.DataSource = dt
            cmbLocation.Enabled = False
        Else
            cmbLocation.DataSource = oClient.LocationsWithWH.Tables(0)
        End If


        Cursor.Current = Cursors.Default

        Select Case TabControl1.SelectedIndex
            Case 0
                PartLookupBox1.Focus()
            Case 1
                cmbLocation.Focus()
            Case 2
                PartLookupBox2.Focus()
            Case 3
                txtOther.Focus()
        End Select

        ' Each setting hides its tab's count box only when it reads "true" in any letter case; any
        ' other value shows it. The first tab's count box is decided per part type in
        ' PartLookupBox1_SelectedIndexChanged.
        bShowFields = Not Settings("BIN_HIDE_QTY_LABELS_FIELD").ToLower = "true"
        txtLabelQty2.Visible = bShowFields
        lblLabelQty2.Visible = bShowFields

        bShowFields = Not Settings("PART_HIDE_QTY_LABELS_FIELD").ToLower = "true"
        txtLabelQty3.Visible = bShowFields
        lblLabelQty3.Visible = bShowFields

        bShowFields = Not Settings("OTHER_HIDE_QTY_LABELS_FIELD").ToLower = "true"
        txtLabelQty4.Visible = bShowFields
        lblLabelQty4.Visible = bShowFields

    End Sub

    ''' <summary>
    ''' The bin text is uppercased before WHLabel builds the label. When WHLabel returns Nothing,
    ''' the label goes through the local printing web service instead, and the count box plays no
    ''' part there.
    ''' </summary>
    Private Sub btnPrintWHLocation_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintWHLocation.Click
        If Not glkBin.Valid Then
            MessageBox.Show("Invalid Bin")
            glkBin.Focus()
            Exit Sub
        End If

        Dim sLabelQty As String = txtLabelQty2.Text
        Dim iLabelQty As Integer
        If txtLabelQty2.Visible Then
            ' The count is validated only after the bin check, so an invalid bin is reported
            ' first.
            If Not IsNumeric(sLabelQty) OrElse Not Integer.TryParse(sLabelQty, iLabelQty) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                txtLabelQty2.Focus()
                txtLabelQty2.SelectAll()
                Exit Sub
            End If
        End If
        Dim prt As New cPrint(PrinterIP)
        Dim sLabel As String = prt.WHLabel(glkBin.Text.ToUpper)

        If sLabel IsNot Nothing Then
            If txtLabelQty2.Visible Then
                prt.PrintLabel(prt.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(sLabelQty), "Label QTY")
            Else
                prt.PrintLabel(prt.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
            End If
            glkBin.Focus()

        Else
            ' Fallback path: the service address is built from WHPrintingURL, and PrintWHLocation
            ' receives only the uppercased bin.
            Dim oPrint As New LOCAL_Printing.Service1
            oPrint.Url = "http://" & WHPrintingURL & "/Printing.asmx"
            oPrint.PrintWHLocation(glkBin.Text.ToUpper)
            glkBin.Focus()
        End If
    End Sub

    ''' <summary>
    ''' Third tab. The count box is validated before the part lookup, so a bad count is reported
    ''' before a bad part. A PartID of -1 is treated as an unknown part.
    ''' </summary>
    Private Sub btnPrintPart_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintPart.Click
        Dim sLabelQty As String = txtLabelQty3.Text
        Dim iLabelQty As Integer
        If txtLabelQty3.Visible Then
            If Not IsNumeric(sLabelQty) OrElse Not Integer.TryParse(sLabelQty, iLabelQty) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                txtLabelQty3.Focus()
                txtLabelQty3.SelectAll()
                Exit Sub
            End If
        End If

        Dim oPrint As New cPrint(PrinterIP)
        Dim oParts As WELMETEC_Parts.parts = WS.Parts()
        Dim PN As Double = oParts.PartID(PartLookupBox2.Text)
        Dim sLabel As String
        If PN <> -1 Then
            sLabel = oPrint.PartLabel(PN)
            ' If PartLabel returns Nothing, nothing prints, but focus still returns to the part
            ' box.
            If sLabel IsNot Nothing Then
                If txtLabelQty3.Visible Then
                    oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(sLabelQty), "Label QTY")
                Else
                    oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
                End If


            End If
            PartLookupBox2.Focus()

        Else
            MsgBox("Invalid Part!", MsgBoxStyle.Critical)
            PartLookupBox2.Focus()
        End If


    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs)

    End Sub

    ''' <summary>
    ''' Enter in the location combo moves on to the bin field's position.
    ''' </summary>
    Private Sub cmbLocation_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLocation.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            cmbWHLoc.Focus()
        End If
    End Sub

    Private Sub cmbWHLoc_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbWHLoc.KeyPress
    End Sub

    ''' <summary>
    ''' On the first call the bin lookup box is created with a filter for the selected location. It
    ''' takes cmbWHLoc's location and width and is added to the same parent. Later calls keep that
    ''' box and swap in a new location filter through ReplaceMethod.
    ''' </summary>
    Private Sub cmbLocation_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLocation.SelectedIndexChanged
        If glkBin Is Nothing Then
            glkBin = New PartLookUpBox.GenericLookupBox(New UserBinFilter.BinLookupMethod(cmbLocation.SelectedValue))
            glkBin.Location = cmbWHLoc.Location
            glkBin.Width = cmbWHLoc.Width
            cmbWHLoc.Parent.Controls.Add(glkBin)
            glkBin.Focus()
        Else
            glkBin.ReplaceMethod(New UserBinFilter.BinLookupMethod(cmbLocation.SelectedValue))
            glkBin.Focus()
        End If

    End Sub

    ''' <summary>
    ''' Setting Handled keeps Enter from reaching the box. A valid bin then moves to the count box,
    ''' or prints at once when that box is hidden.
    ''' </summary>
    Private Sub glkBin_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles glkBin.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            If glkBin.Valid Then
                If txtLabelQty2.Visible Then
                    txtLabelQty2.Focus()
                    txtLabelQty2.SelectAll()
                Else
                    btnPrintWHLocation_Click(Nothing, Nothing)
                End If


            End If
        End If

    End Sub

    Private Sub glkBin_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles glkBin.KeyDown

    End Sub

    ''' <summary>
    ''' Fourth tab. The count is checked first, then the text: it must be non-empty, contain no
    ''' caret and be at most 25 characters. It is then filled into the "Number" parameter of the
    ''' "OtherLabel" template.
    ''' </summary>
    Private Sub btnPrintOther_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrintOther.Click
        Dim oPrint As New cPrint(PrinterIP)
        Dim sLabel As String
        Dim sLabelQty As String = txtLabelQty4.Text
        Dim iLabelQty As Integer
        If txtLabelQty4.Visible Then
            If Not IsNumeric(sLabelQty) OrElse Not Integer.TryParse(sLabelQty, iLabelQty) Then
                PlaySound(BAD_SOUND)
                MsgBox("Invalid Label Qty", MsgBoxStyle.Exclamation)
                txtLabelQty4.Focus()
                txtLabelQty4.SelectAll()
                Exit Sub
            End If
        End If

        If txtOther.Text = "" Then
            MsgBox("You must have input. ", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtOther.Text.IndexOf("^") >= 0 Then
            MsgBox("Caret character is not allowed!", MsgBoxStyle.Critical)
            Exit Sub
        ElseIf txtOther.Text.Length >= 26 Then
            MsgBox("25 characters or less!", MsgBoxStyle.Critical)
            Exit Sub
        Else
            sLabel = oPrint.GenericParameterTemplate("OtherLabel", "Number", txtOther.Text)
        End If

        If txtLabelQty4.Visible Then
            oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, True, Convert.ToInt32(sLabelQty), "Label QTY")
        Else
            oPrint.PrintLabel(oPrint.PORT_PRINT_ADDRESS, sLabel, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")
        End If

        txtOther.Focus()
        txtOther.SelectAll()
    End Sub

    ''' <summary>
    ''' Enter in the lot field moves to the quantity field, the order a lot label is entered in.
    ''' </summary>
    Private Sub txtLotNumber_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLotNumber.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            txtSerialNumberQTY.SelectAll()
            txtSerialNumberQTY.Focus()

        End If
    End Sub

    ''' <summary>
    ''' Enter in the quantity goes to the count box when it is visible; otherwise it prints straight
    ''' away.
    ''' </summary>
    Private Sub txtSerialNumberQTY_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtSerialNumberQTY.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            If txtLabelQty.Visible Then
                txtLabelQty.Focus()
                txtLabelQty.SelectAll()
            Else
                btnPrint_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub PartLookupBox1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartLookupBox1.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter reruns the selection handler, so a typed part gets the same field setup as one
            ' picked from the list.
            PartLookupBox1_SelectedIndexChanged(Nothing, Nothing)
        End If
    End Sub

    Private Sub PartLookupBox2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles PartLookupBox2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            If txtLabelQty3.Visible Then
                txtLabelQty3.Focus()
                txtLabelQty3.SelectAll()
            Else
                btnPrintPart_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtOther_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtOther.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True

            If txtLabelQty4.Visible Then
                txtLabelQty4.Focus()
                txtLabelQty4.SelectAll()
            Else
                btnPrintOther_Click(Nothing, Nothing)
            End If
        End If
    End Sub


    ''' <summary>
    ''' The part type sets the caption of the serial/quantity field, its default value, whether the
    ''' lot fields show, and which setting controls the count box. For example, Item builds the key
    ''' ITEM_HIDE_QTY_LABELS_FIELD. The lot fields are hidden first so only Lot parts show them.
    ''' </summary>
    Private Sub PartLookupBox1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles PartLookupBox1.SelectedIndexChanged
        Dim PN As Double
        Dim enumPartType As WELMETEC_Parts.PartType

        Dim oParts As WELMETEC_Parts.parts = WS.Parts()

        PN = oParts.PartID(PartLookupBox1.Text)
        enumPartType = oParts.PartRequires(PN)

        LotLabel.Visible = False
        txtLotNumber.Visible = False
        ' If the type matches none of the three cases, the key stays as the bare suffix.
        Dim sLabelSetting As String = "_HIDE_QTY_LABELS_FIELD"

        Select Case enumPartType
            Case WELMETEC_Parts.PartType.Asset
                sLabelSetting = "ASSET" & sLabelSetting
                Label1.Text = "SN"
                txtSerialNumberQTY.SelectAll()
                txtSerialNumberQTY.Focus()
            Case WELMETEC_Parts.PartType.Item
                sLabelSetting = "ITEM" & sLabelSetting
                Label1.Text = "QTY"
                txtSerialNumberQTY.Text = "1"
                txtSerialNumberQTY.SelectAll()
                txtSerialNumberQTY.Focus()
            Case WELMETEC_Parts.PartType.Lot
                sLabelSetting = "LOT" & sLabelSetting
                Label1.Text = "QTY"
                ' Lot parts take their default quantity from a setting, and focus goes to the lot
                ' number first because it is entered before the quantity.
                txtSerialNumberQTY.Text = Settings("DEFAULT_LOT_QTY_VALUE")
                LotLabel.Visible = True
                txtLotNumber.Visible = True
                txtLotNumber.SelectAll()
                txtLotNumber.Focus()
        End Select

        ' The count label follows the count box, so both show or hide together.
        txtLabelQty.Visible = Not Settings(sLabelSetting).ToLower = "true"
        lblLabelQty.Visible = txtLabelQty.Visible

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Form-level key presses are passed to the shared CallFormKeyDown handler.
        CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape handling for the shared form interface simply closes this form.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

    Private Sub txtLabelQty_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelQty.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter in the count box prints directly; btnPrint_Click validates the count again.
            btnPrint_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub TabControl1_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles TabControl1.SelectedIndexChanged

        ' Switching to tabs 0 or 1 leaves focus alone, while tabs 2 and 3 focus their input.
        Select Case TabControl1.SelectedIndex
            Case 0
            Case 1
            Case 2
                PartLookupBox2.Focus()
            Case 3
                txtOther.Focus()
                txtOther.SelectAll()
        End Select

    End Sub

    Private Sub cmbWHLoc_SelectedIndexChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmbWHLoc.SelectedIndexChanged
        ' A valid selection here moves to the count box, or prints directly when that box is
        ' hidden.
        If cmbWHLoc.isValid Then
            If txtLabelQty2.Visible Then
                txtLabelQty2.Focus()
                txtLabelQty2.SelectAll()
            Else
                btnPrintWHLocation_Click(Nothing, Nothing)

            End If

        End If
    End Sub

    Private Sub txtLabelQty2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelQty2.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            ' Enter in each tab's count box runs that tab's print handler, which repeats the count
            ' check.
            btnPrintWHLocation_Click(Nothing, Nothing)
        End If
    End Sub

    Private Sub txtLabelQty3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelQty3.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            btnPrintPart_Click(Nothing, Nothing)
        End If
    End Sub
    Private Sub txtLabelQty4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLabelQty4.KeyPress
        If e.KeyChar = Chr(Keys.Enter) Then
            e.Handled = True
            btnPrintOther_Click(Nothing, Nothing)
        End If
    End Sub
End Class
