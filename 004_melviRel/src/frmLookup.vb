' Lets the user pick a lookup definition from a list, fill in up to four prompted inputs, and run
' it through the custom service object, showing the results in a separate result window. On load,
' the definitions table fills the combo box. Each selection change reads the chosen row's
' procedure name, output flags and parameter names, and shows only as many prompt and textbox
' pairs as the row defines, stopping at the first null parameter name. The lookup click gathers
' the first iPrmCount names and input values into parallel arrays, calls Lookup, and on success
' opens the result as a table, as text, or both. Pressing Enter moves focus down the visible
' inputs and runs the lookup from the last one.
Imports melviRel.WELMETEC_Custom
Public Class frmLookup
    Implements frmBaseInterface

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    ''' <summary>
    ''' Table 0 holds one row per lookup definition, read by the columns LookupID, DisplayName,
    ''' ProcedureName, OutputText, OutputTable and Prm1Name to Prm4Name with their matching Display
    ''' columns.
    ''' </summary>
    Private dsLookups As DataSet
    Private oCustom As custom = WS.Custom()
    ''' <summary>
    ''' Guards cmbLookupType_SelectedIndexChanged, which can fire while DataSource is being assigned
    ''' and before the definitions are ready to read.
    ''' </summary>
    Private bLoaded As Boolean = False
    Private strPrm1Name As String
    Private strPrm2Name As String
    Private strPrm3Name As String
    Private strPrm4Name As String
    ''' <summary>
    ''' Number of leading parameters defined for the selected lookup, from 0 to 4; it sizes the
    ''' arrays in btnLookup_Click, so names past this count are never read even if they still hold
    ''' values from an earlier selection.
    ''' </summary>
    Private iPrmCount As Integer = 0
    Private strProcedureName As String = ""
    Private bTextOutput As Boolean
    Private bTableOutput As Boolean
    ''' <summary>
    ''' Stays true until the first lookup runs; frmLookup_GotFocus uses it to choose between the
    ''' combo box and the first input.
    ''' </summary>
    Private bInitialLoad As Boolean = True

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        PreFormatWindow(Me, menTop)

    End Sub

    Private Sub frmLookup_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)
        dsLookups = oCustom.GetLookups()

        cmbLookupType.DisplayMember = "DisplayName"
        cmbLookupType.ValueMember = "LookupID"

        ' DisplayMember and ValueMember are set before DataSource, so the combo box binds to those
        ' columns from the start.
        cmbLookupType.DataSource = dsLookups.Tables(0)

        bLoaded = True
        ' Called directly because any selection events raised during binding returned early while
        ' bLoaded was false; this sets up the prompts for the initially selected row.
        cmbLookupType_SelectedIndexChanged(Nothing, Nothing)

    End Sub

    ''' <summary>
    ''' Only Good_GREEN gives green text; every other MessageColor value shows red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As MessageColor)
        lblMessage.Text = strMessage
        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = LabelColor.GREEN
        Else
            lblMessage.ForeColor = LabelColor.RED
        End If
    End Sub

    Private Sub cmbLookupType_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles cmbLookupType.SelectedIndexChanged
        If bLoaded = False Then Exit Sub

        Dim oRows As DataRow()
        ' The filter is built by concatenation, so a SelectedValue of 3 gives "LookupID=3".
        oRows = dsLookups.Tables(0).Select("LookupID=" & cmbLookupType.SelectedValue)
        If oRows.Length < 1 Then
            SetMessage("Select Error", MessageColor.Bad_RED)
            Exit Sub
        Else

            strProcedureName = oRows(0)("ProcedureName")
            bTextOutput = oRows(0)("OutputText")
            bTableOutput = oRows(0)("OutputTable")

            ' Prompts are nested: a null PrmN name hides that pair and every later pair. For
            ' example, if Prm1 and Prm2 are set and Prm3 is null, iPrmCount is 2 and only two
            ' inputs show, even if Prm4 is set.
            iPrmCount = 0
            ' get first prompt
            If oRows(0)("Prm1Name") Is System.DBNull.Value Then
                lblPrompt1.Visible = False
                txtInput1.Visible = False
                lblPrompt2.Visible = False
                txtInput2.Visible = False
                lblPrompt3.Visible = False
                txtInput3.Visible = False
                lblPrompt4.Visible = False
                txtInput4.Visible = False
            Else
                lblPrompt1.Visible = True
                txtInput1.Visible = True
                lblPrompt1.Text = oRows(0)("Prm1Display")
                strPrm1Name = oRows(0)("Prm1Name")
                iPrmCount = 1
                ' get 2nd prompt
                If oRows(0)("Prm2Name") Is System.DBNull.Value Then
                    lblPrompt2.Visible = False
                    txtInput2.Visible = False
                    lblPrompt3.Visible = False
                    txtInput3.Visible = False
                    lblPrompt4.Visible = False
                    txtInput4.Visible = False
                Else
                    lblPrompt2.Visible = True
                    txtInput2.Visible = True
                    lblPrompt2.Text = oRows(0)("Prm2Display")
                    strPrm2Name = oRows(0)("Prm2Name")
                    iPrmCount = 2
                    ' get 3rd prompt
                    If oRows(0)("Prm3Name") Is System.DBNull.Value Then
                        lblPrompt3.Visible = False
                        txtInput3.Visible = False
                        lblPrompt4.Visible = False
                        txtInput4.Visible = False
                    Else
                        lblPrompt3.Visible = True
                        txtInput3.Visible = True
                        lblPrompt3.Text = oRows(0)("Prm3Display")
                        strPrm3Name = oRows(0)("Prm3Name")
                        iPrmCount = 3
                        ' get 4th prompt
                        If oRows(0)("Prm4Name") Is System.DBNull.Value Then
                            lblPrompt4.Visible = False
                            txtInput4.Visible = False
                        Else
                            lblPrompt4.Visible = True
                            txtInput4.Visible = True
                            lblPrompt4.Text = oRows(0)("Prm4Display")
                            strPrm4Name = oRows(0)("Prm4Name")
                            iPrmCount = 4
                        End If
                    End If
                End If
            End If
        End If

    End Sub

    Private Sub btnLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLookup.Click
        bInitialLoad = False

        Dim oResult As DataSet
        Dim strErrMsg As String
        ' The upper bound is iPrmCount-1, so a count of 0 gives a bound of -1 and empty arrays; a
        ' lookup without parameters passes zero names and zero values.
        Dim strParamNames(iPrmCount - 1) As String
        Dim strParamValues(iPrmCount - 1) As String

        If iPrmCount > 0 Then
            strParamNames(0) = strPrm1Name
            strParamValues(0) = txtInput1.Text
        End If
        If iPrmCount > 1 Then
            strParamNames(1) = strPrm2Name
            strParamValues(1) = txtInput2.Text
        End If
        If iPrmCount > 2 Then
            strParamNames(2) = strPrm3Name
            strParamValues(2) = txtInput3.Text
        End If
        If iPrmCount > 3 Then
            strParamNames(3) = strPrm4Name
            strParamValues(3) = txtInput4.Text
        End If

        ' strErrMsg is handed to Lookup to fill in; an empty string afterwards is taken as
        ' success.
        oResult = oCustom.Lookup(strParamNames, strParamValues, strProcedureName, strErrMsg)
        If strErrMsg <> "" Then
            SetMessage(strErrMsg, MessageColor.Bad_RED)
            PlaySound(BAD_SOUND)
            Exit Sub
        Else
            SetMessage("Lookup Successful.", MessageColor.Good_GREEN)
            PlaySound(GOOD_SOUND)
            ' Focus goes back to the first input, when it is shown, so the next value can be typed
            ' straight away.
            If txtInput1.Visible = True Then
                txtInput1.Focus()
            End If

            ' One result form instance serves both outputs; when both flags are set, UseTable and
            ' then UseText are called on the same instance, and Show is called after each.
            Dim frmLookupResult As New frmLookupResult()

            If bTableOutput = True Then
                Try
                    frmLookupResult.UseTable(oResult)
                    frmLookupResult.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If

            If bTextOutput = True Then
                Dim bHasPicture As Boolean = False
                Dim strImageColumnName As String
                ' find the column with 'image' in the name
                Dim oDataColumn As DataColumn
                If oResult.Tables.Count > 0 Then
                    For Each oDataColumn In oResult.Tables(0).Columns
                        ' The match is a case-insensitive substring test; if several columns
                        ' contain "image", the last one in column order wins.
                        If oDataColumn.ColumnName.ToLower.IndexOf("image") >= 0 Then
                            bHasPicture = True
                            strImageColumnName = oDataColumn.ColumnName
                        End If
                    Next
                End If

                Dim strImageBase64 As String = ""
                ' generate first image
                If bHasPicture = True AndAlso oResult.Tables.Count > 0 AndAlso oResult.Tables(0).Rows.Count > 0 Then
                    ' Only the first row's value is taken, as text; the string stays empty when
                    ' there is no image column or no rows.
                    strImageBase64 = oResult.Tables(0).Rows.Item(0)(strImageColumnName).ToString
                End If

                ' Exceptions from building the text or showing the form are reported in a message
                ' box instead of propagating. This includes GenerateText indexing a result that
                ' has no tables or no rows.
                Try
                    frmLookupResult.UseText(GenerateText(oResult), strImageBase64)
                    frmLookupResult.Show()
                Catch ex As Exception
                    MsgBox(ex.Message)
                End Try
            End If


        End If

    End Sub

    ''' <summary>
    ''' Formats the first row of the first table as one line per column: the column name padded on
    ''' the right to 18 characters, a colon, then the value, with lines joined by CR LF. A null
    ''' value leaves nothing after the colon. For example, column "Serial" with value 42 gives
    ''' "Serial" plus 12 spaces, then ":42". Names longer than 18 characters are not cut. The method
    ''' needs at least one table and one row, or the indexing throws.
    ''' </summary>
    Public Function GenerateText(ByRef dsResult As DataSet) As String
        Dim strResult As String = ""

        ' do FOR EACH Col IN Table
        Dim oCol As DataColumn
        For Each oCol In dsResult.Tables(0).Columns
            If dsResult.Tables(0).Rows(0).Item(oCol.ColumnName) Is System.DBNull.Value Then
                strResult = strResult & oCol.ColumnName.PadRight(18) & ":" & vbCrLf
            Else
                strResult = strResult & oCol.ColumnName.PadRight(18) & ":" & dsResult.Tables(0).Rows(0).Item(oCol.ColumnName).ToString & vbCrLf
            End If
        Next

        Return strResult

    End Function

    ''' <summary>
    ''' Selecting all the text on focus lets a newly typed value replace the previous one.
    ''' </summary>
    Private Sub txtInput1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput1.GotFocus
        txtInput1.SelectAll()
    End Sub

    Private Sub txtInput2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput2.GotFocus
        txtInput2.SelectAll()
    End Sub

    Private Sub txtInput3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput3.GotFocus
        txtInput3.SelectAll()
    End Sub

    Private Sub txtInput4_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtInput4.GotFocus
        txtInput4.SelectAll()
    End Sub

    Private Sub cmbLookupType_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbLookupType.KeyPress
        ' ChrW(13) is Enter; marking it handled stops the default key processing. Enter moves to
        ' the first input, or runs the lookup at once when the lookup has no parameters.
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If txtInput1.Visible = True Then
                txtInput1.Focus()
            Else
                btnLookup_Click(Nothing, Nothing)
            End If
        End If

    End Sub

    ''' <summary>
    ''' Each input's Enter handler moves to the next visible input, and the last visible one runs
    ''' the lookup, so the chain follows the prompt count set when the lookup type changed.
    ''' </summary>
    Private Sub txtInput1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput1.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If txtInput2.Visible = True Then
                txtInput2.Focus()
            Else
                btnLookup_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtInput2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput2.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If txtInput3.Visible = True Then
                txtInput3.Focus()
            Else
                btnLookup_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtInput3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput3.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            If txtInput4.Visible = True Then
                txtInput4.Focus()
            Else
                btnLookup_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtInput4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput4.KeyPress
        If e.KeyChar = ChrW(13) Then
            e.Handled = True
            btnLookup_Click(Nothing, Nothing)
        End If

    End Sub

    ''' <summary>
    ''' Before the first lookup, focus goes to the combo box. After that it goes to the first input
    ''' with its text selected, ready for a repeat lookup.
    ''' </summary>
    Private Sub frmLookup_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.GotFocus
        If bInitialLoad = True Then
            cmbLookupType.Focus()
        Else
            txtInput1.Focus()
            txtInput1.SelectAll()
        End If
    End Sub

    Private Sub cmdAttributeViewer_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdAttributeViewer.Click
        ' The attribute viewer opens modally, so this form waits until the viewer is closed.
        Dim frmAttributeViewer As New frmAttributeViewer()
        frmAttributeViewer.ShowDialog()
    End Sub

    ''' <summary>
    ''' Key presses at form level are passed to the shared CallFormKeyDown handler.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Closes the form when the base interface's escape action is requested.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
