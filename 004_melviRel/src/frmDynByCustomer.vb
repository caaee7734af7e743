''' <summary>
''' Action screen whose prompts depend on the instance and action type given at construction. Only
''' Lorsavex with WavePickBindersEmail shows inputs; any other pair leaves both hidden with just
''' Submit showing.
''' </summary>
Public Class frmDynByCustomer
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' The instance and type are stored before InitializeComponent, so that the Load handler and
    ''' SubmitForm can read them later. Only the Lorsavex and WavePickBindersEmail pair changes the
    ''' caption and Name here, and any other pair keeps the designer's values.
    ''' </summary>
    Public Sub New(ByVal instance As WELMETEC_Support.InstanceType, ByVal type As WELMETEC_Support.ActionType)

        MyBase.New()

        Me.instance = instance
        Me.type = type

        InitializeComponent()

        Select Case instance

            Case WELMETEC_Support.InstanceType.Lorsavex

                Select Case type

                    Case WELMETEC_Support.ActionType.WavePickBindersEmail

                        Me.Text = "Print Binders"
                        Me.Name = "Print Binders"
                        Me.Update()

                End Select

        End Select

        SystemUtil.PreFormatWindow(Me, Me.menTop)

    End Sub

    ''' <summary>
    ''' Besides choosing which prompts the Load handler shows, these two values are copied into
    ''' every request that SubmitForm sends.
    ''' </summary>
    Private instance As WELMETEC_Support.InstanceType
    Private type As WELMETEC_Support.ActionType

    ''' <summary>
    ''' Labels and boxes are hidden in the designer and made visible only here. Focus starts on
    ''' txtInput1 so that the first Enter key press moves through NextControl.
    ''' </summary>
    Private Sub frmDynByCustomer_Load(ByVal sender As Object, ByVal e As System.EventArgs) _
        Handles MyBase.Load

        Select Case instance

            Case WELMETEC_Support.InstanceType.Lorsavex

                Select Case type

                    Case WELMETEC_Support.ActionType.WavePickBindersEmail

                        Me.Text = "Print Binders"

                        lblInput1.Text = "Wave Pick Number"
                        lblInput1.Visible = True
                        txtInput1.Visible = True

                        lblInput2.Text = "Printer"
                        lblInput2.Visible = True
                        txtInput2.Visible = True

                        btnSubmit.Visible = True

                        txtInput1.Focus()

                End Select

        End Select

    End Sub

    ''' <summary>
    ''' This tells NextControl which text box the Enter key came from. Its members are named after
    ''' the text boxes but are separate values.
    ''' </summary>
    Private Enum ControlType
        txtInput1
        txtInput2
    End Enum

    Private Sub menTop_Done() Handles menTop.Done

        Me.Close()

    End Sub

#Region "Functions"

    ''' <summary>
    ''' When Enter is pressed in txtInput1, focus moves to txtInput2 if that box is visible. If it
    ''' is hidden, the method calls itself as if Enter came from txtInput2, which submits. For
    ''' example, a screen with only the first box shown submits on the first Enter.
    ''' </summary>
    Private Sub NextControl(ByVal currentControl As ControlType)

        Select Case currentControl

            Case ControlType.txtInput1

                If txtInput2.Visible = True Then

                    txtInput2.Focus()
                    txtInput2.SelectAll()

                Else

                    NextControl(ControlType.txtInput2)

                End If

            Case ControlType.txtInput2

                SubmitForm()

        End Select

    End Sub

    Private Sub SubmitForm()

        ' The previous result is cleared first, so a message left on screen always belongs to this
        ' submit.
        ClearError()

        Dim support As WELMETEC_Support.support
        Dim objRequest As WELMETEC_Support.clsDynByCustomer

        support = WS.Support()

        objRequest = New WELMETEC_Support.clsDynByCustomer

        ' Both box texts are always sent, even when a box is hidden. The server receives the
        ' stored instance and type and decides what to do with the inputs.
        objRequest.instance = Me.instance
        objRequest.type = Me.type
        objRequest.input1 = Me.txtInput1.Text
        objRequest.input2 = Me.txtInput2.Text

        Dim R As WELMETEC_Support.DataResult

        R = support.dynByCustomer(objRequest)

        ' bIsError alone selects the outcome: a red message with the bad sound, or a green message
        ' with the good sound. Either way, R.message is shown.
        If R.bIsError = True Then

            SetError(R.message)
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)

        Else 'Process the results

            SetSuccessMessage(R.message)
            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)

        End If

        ' Both inputs are emptied whatever the outcome, and focus returns to the first visible
        ' box, ready for the next entry.
        txtInput1.Text = String.Empty
        txtInput2.Text = String.Empty

        If txtInput1.Visible = True Then

            txtInput1.Focus()

        ElseIf txtInput2.Visible = True Then

            txtInput2.Focus()

        End If

    End Sub

    ''' <summary>
    ''' SetError, SetMessage and SetSuccessMessage all write to lblError and differ only in colour.
    ''' ClearError hides the label again.
    ''' </summary>
    Public Sub SetError(ByVal message As String)

        Me.lblError.Text = message
        Me.lblError.Visible = True
        Me.lblError.ForeColor = Color.Red

    End Sub

    Public Sub SetMessage(ByVal message As String)

        Me.lblError.Text = message
        Me.lblError.Visible = True
        Me.lblError.ForeColor = Color.Black

    End Sub

    Public Sub SetSuccessMessage(ByVal message As String)

        Me.lblError.Text = message
        Me.lblError.Visible = True
        Me.lblError.ForeColor = Color.Green

    End Sub

    Public Sub ClearError()

        Me.lblError.Text = String.Empty
        Me.lblError.Visible = False

    End Sub

#End Region

    ''' <summary>
    ''' Both branches close the form, because menTop_Done itself only calls Close.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape

        If SystemUtil.DONE_ON_ESCAPE = True Then

            menTop_Done()

        Else

            'Submit nothing
            Me.Close()

        End If

    End Sub

#Region "Events"

    Private Sub txtInput1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput1.KeyPress

        ' Any key press clears the old message, so it disappears once the user starts typing
        ' again.
        ClearError()

        If ChrW(Keys.Enter) = e.KeyChar Then

            ' The Enter key is marked as handled, so the box never receives it as a character
            ' before focus moves.
            e.Handled = True

            NextControl(ControlType.txtInput1)

        End If

    End Sub

    Private Sub txtInput2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtInput2.KeyPress

        ClearError()

        If ChrW(Keys.Enter) = e.KeyChar Then

            e.Handled = True

            NextControl(ControlType.txtInput2)

        End If

    End Sub

    Private Sub btnSubmit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSubmit.Click

        Me.SubmitForm()

    End Sub

    ''' <summary>
    ''' Key presses on the form itself are passed to SystemUtil.CallFormKeyDown.
    ''' </summary>
    Private Sub frmDynByCustomer_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

#End Region

End Class
