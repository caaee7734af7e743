''' <summary>
''' Collects up to two optional text inputs, merges them into a key/value map, asks a notification
''' web service how many labels match a label set and those inputs, then fetches the labels page by
''' page and sends each one to a portable printer with retries. Callers fill the public fields
''' (message, label set, input map, custom field label/key pairs, confirmation flag) before the form
''' loads, because Load reads them once to set up the controls. Load also reads the page size and
''' retry limit from Settings, and the print handler relies on both. Pressing Enter in a text box
''' either moves focus or runs the same print handler.
''' </summary>
Public Class frmDynamicMassLabelPrint
    Implements frmBaseInterface

    Public printMessage As String
    Public labelsSet As String
    Public inputMap As New Dictionary(Of String, String)

    Public custom1TextFieldLabel As String
    Public custom1TextFieldKeyName As String
    Public custom2TextFieldLabel As String
    Public custom2TextFieldKeyName As String

    Public bValidatePrint As Boolean = True

    ''' <summary>
    ''' Number of labels requested per MassLabels call; falls back to 20 when the setting is empty
    ''' or is not a valid integer.
    ''' </summary>
    Private MASS_PRINT_MAX_LIST_SIZE As Integer
    ''' <summary>
    ''' How many extra print attempts a failed label gets; falls back to 10 in the same way.
    ''' </summary>
    Private MASS_PRINT_MAX_RETRY As Integer

    Private bCustom1Enabled As Boolean = False
    Private bCustom2Enabled As Boolean = False

    Public Sub New()
        ' Required for Windows Form Designer support
        Me.InitializeComponent()

        SystemUtil.PreFormatWindow(CType(Me, Form), menTop)
    End Sub

    Private Sub frmDynamicMassLabelPrint_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        lblPrintMessage.Text = printMessage
        lblPrintMessage.Visible = True

        Const DEFAULT_MASS_PRINT_MAX_LIST_SIZE As Integer = 20
        If String.IsNullOrEmpty(Settings.Item("MASS_PRINT_MAX_LIST_SIZE")) Then
            MASS_PRINT_MAX_LIST_SIZE = DEFAULT_MASS_PRINT_MAX_LIST_SIZE
        Else
            Try
                ' Convert.ToInt32 throws on non-numeric or out-of-range text, and the Catch below
                ' turns that into the default.
                MASS_PRINT_MAX_LIST_SIZE = Convert.ToInt32(Settings.Item("MASS_PRINT_MAX_LIST_SIZE"))
            Catch ex As Exception
                'Default to Safe value
                MASS_PRINT_MAX_LIST_SIZE = DEFAULT_MASS_PRINT_MAX_LIST_SIZE
            End Try
        End If

        'Added retry logic to help prevent skipped labels
        Const DEFAULT_MASS_PRINT_MAX_RETRY As Integer = 10
        If String.IsNullOrEmpty(Settings.Item("MASS_PRINT_MAX_RETRY")) Then
            MASS_PRINT_MAX_RETRY = DEFAULT_MASS_PRINT_MAX_RETRY
        Else
            Try
                MASS_PRINT_MAX_RETRY = Convert.ToInt32(Settings.Item("MASS_PRINT_MAX_RETRY"))
            Catch ex As Exception
                'Default to Safe value
                MASS_PRINT_MAX_RETRY = DEFAULT_MASS_PRINT_MAX_RETRY
            End Try
        End If

        ' A custom field is shown only when both its caption and its map key are given, and the
        ' first enabled box takes the initial focus.
        If Not String.IsNullOrEmpty(custom1TextFieldLabel) AndAlso Not String.IsNullOrEmpty(custom1TextFieldKeyName) Then
            bCustom1Enabled = True
            lblCustom1.Text = custom1TextFieldLabel
            lblCustom1.Visible = True
            txtCustom1.Visible = True

            txtCustom1.Focus()
            txtCustom1.SelectAll()
        End If

        If Not String.IsNullOrEmpty(custom2TextFieldLabel) AndAlso Not String.IsNullOrEmpty(custom2TextFieldKeyName) Then
            bCustom2Enabled = True
            lblCustom2.Text = custom2TextFieldLabel
            lblCustom2.Visible = True
            txtCustom2.Visible = True

            ' Box 2 takes focus only when box 1 is hidden, so box 1 keeps the focus it was given
            ' above.
            If bCustom1Enabled = False Then
                txtCustom2.Focus()
                txtCustom2.SelectAll()
            End If
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub btnPrint_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnPrint.Click
        ' OrElse short-circuits, so no confirmation prompt appears when bValidatePrint is False.
        If bValidatePrint = False OrElse MsgBox("Are you sure you would like to print?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
            Cursor.Current = Cursors.WaitCursor

            'Add custom fields to map if enabled
            If bCustom1Enabled Then
                ' The value is overwritten rather than added, because Dictionary.Add would throw
                ' on a second print with the same key; the current text always wins.
                If inputMap.ContainsKey(custom1TextFieldKeyName) Then
                    inputMap.Item(custom1TextFieldKeyName) = txtCustom1.Text
                Else
                    inputMap.Add(custom1TextFieldKeyName, txtCustom1.Text)
                End If
            End If

            If bCustom2Enabled Then
                If inputMap.ContainsKey(custom2TextFieldKeyName) Then
                    inputMap.Item(custom2TextFieldKeyName) = txtCustom2.Text
                Else
                    inputMap.Add(custom2TextFieldKeyName, txtCustom2.Text)
                End If
            End If

            Dim inputFields() As String
            ' Keys and Values enumerate in matching order, so inputFields(n) pairs with
            ' inputValues(n) in the service calls.
            inputFields = CType(New ArrayList(inputMap.Keys).ToArray(GetType(String)), String())
            Dim inputValues() As String
            inputValues = CType(New ArrayList(inputMap.Values).ToArray(GetType(String)), String())

            Try
            Dim notifyService As melviRel.WELMETEC_Notification.notification = WS.Notification()

            Dim printer As New cPrint(SystemConstants.PrinterIP)

            ' The total is fetched first so that the progress bar maximum and the number of pages
            ' are known before any label is requested.
            Dim count As Integer = notifyService.massLabelsCount(Me.labelsSet, inputFields, inputValues)
            If count > 0 Then
                Me.prgLabelsPrint.Maximum = count
                Me.prgLabelsPrint.Minimum = 0
                Me.prgLabelsPrint.Visible = True
                Dim retrieveCount As Integer
                Dim i As Integer = 0
                Me.prgLabelsPrint.Value = i

                ' The / operator divides as Double, so 45 labels with a page size of 20 give
                ' Ceiling(2.25) = 3 pages, and k runs 1 to 3.
                retrieveCount = Convert.ToInt32(Math.Ceiling(count / MASS_PRINT_MAX_LIST_SIZE))
                For k = 1 To retrieveCount
                    Dim labelList() As String = notifyService.MassLabels(Me.labelsSet, inputFields, inputValues, MASS_PRINT_MAX_LIST_SIZE, k)
                    For Each label As String In labelList
                        Dim retry As Integer = 1

                        ' Error popups stay off during retries unless retries are disabled (limit
                        ' below 1).
                        printer.bDisplayErrorOnPrintFail = (MASS_PRINT_MAX_RETRY < 1)
                        ' PrintLabel runs on every check. With a limit of 10, retry climbs from 1
                        ' to 11, which gives 11 attempts, and popups are switched on once retry
                        ' reaches 10. With a limit of 0 there is one attempt.
                        While Not (printer.PrintLabel(printer.PORT_PRINT_ADDRESS, label, cPrint.PrinterType.PORTABLE, False, -1, "Label QTY")) And (retry <= MASS_PRINT_MAX_RETRY)
                            retry += 1
                            If retry >= MASS_PRINT_MAX_RETRY Then
                                printer.bDisplayErrorOnPrintFail = True
                            End If
                        End While


                        ' The counter advances whether or not the label finally printed, so the
                        ' progress bar and the message below count attempts.
                        i = i + 1   'update i as successful or not
                        prgLabelsPrint.Value = i
                    Next
                Next

                ' Singular and two-label cases get their own wording; any other positive total
                ' uses the general message.
                If i = 1 Then
                    lblErrorSuccess.Text = String.Format("The label was sent to the printer", i)
                    lblErrorSuccess.ForeColor = Color.Green
                ElseIf i = 2 Then
                    lblErrorSuccess.Text = String.Format("The 2 labels were sent to the printer", i)
                    lblErrorSuccess.ForeColor = Color.Green
                Else
                    lblErrorSuccess.Text = String.Format("All {0} labels were sent to the printer", i)
                    lblErrorSuccess.ForeColor = Color.Green
                End If
            Else
                lblErrorSuccess.Text = "There were no labels to print"
                lblErrorSuccess.ForeColor = Color.Red
            End If
            Catch ex As Exception
                ' Any exception from the service or the printer ends the run with this message,
                ' and labels already sent are not undone.
                lblErrorSuccess.Text = "The labels could not be printed"
                lblErrorSuccess.ForeColor = Color.Red
            End Try

            ' Focus returns to the first enabled input so the next value can be entered straight
            ' away.
            If bCustom1Enabled Then
                txtCustom1.Focus()
                txtCustom1.SelectAll()
            ElseIf bCustom2Enabled Then
                txtCustom2.Focus()
                txtCustom2.SelectAll()
            End If

            Cursor.Current = Cursors.Default
        End If
    End Sub

    Private Sub txtCustom1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom1.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            If bCustom2Enabled = True Then
                txtCustom2.Focus()
                txtCustom2.SelectAll()
            Else
                ' The handler ignores sender and e, so it can be called directly with Nothing.
                btnPrint_Click(Nothing, Nothing)
            End If
        End If
    End Sub

    Private Sub txtCustom2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom2.KeyPress
        If e.KeyChar = ChrW(Keys.Enter) Then
            btnPrint_Click(Nothing, Nothing)
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        ' Form-level key presses go to the shared handler for forms that implement
        ' frmBaseInterface.
        SystemUtil.CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub

End Class
