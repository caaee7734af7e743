''' <summary>
''' Shows an error message and an action text, both set through SetInfo. It offers one button that
''' either ends the whole application or just closes the dialog, depending on the Exit property.
''' Escape runs the same button logic.
''' </summary>
Public Class frmErrorDialog
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Public Sub SetInfo(ByVal message As String, ByVal action As String)

        Me.txtError.Text = message
        Me.lblAction.Text = action

    End Sub

    ''' <summary>
    ''' This defaults to True, so the button exits the application unless Exit is set to False. The
    ''' caption changes only when the property is set.
    ''' </summary>
    Private bExit As Boolean = True

    Public Property [Exit]() As Boolean
        Get

            Return bExit

        End Get
        Set(ByVal Value As Boolean)

            'Allow setting after form creation
            bExit = Value

            If [Value] = True Then

                btnExit.Text = "Exit topShelf"

            Else

                btnExit.Text = "Continue"

            End If

        End Set
    End Property

    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click

        If bExit = True Then

            Application.Exit()

        Else

            Me.Close()

        End If

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress

        SystemUtil.CallFormKeyDown(Me, e)

    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape

        ' The click handler reads neither argument, so Escape acts exactly like pressing the
        ' button.
        btnExit_Click(Nothing, Nothing)

    End Sub

End Class
