' Lets the user pick a client from a filtered list and writes the chosen name back into a text box
' on the transaction form. The caller sets the target text box and the calling form before showing
' it. Load seeds the filter from that text box and fills the grid, and Enter in the filter box
' queries again. OK copies the selected row's first column to the target, then replays an Enter
' key press on the matching caller field so its own handling runs.
Option Explicit On

Imports CustomControls

Public Class frmClientFilter
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region " Class-Level Variables "

    Dim frmCaller As frmCreateTransaction
    Dim oClient As WELMETEC_Client.client_location = WS.Client
    ''' <summary>
    ''' Target text box owned by the caller; it must be assigned through SetSenderResultTextBox
    ''' before Load, which reads its text.
    ''' </summary>
    Dim txtResult As TextBox

#End Region

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

#End Region

    Public WriteOnly Property SetSenderResultTextBox() As TextBox
        Set(ByVal Value As TextBox)
            txtResult = Value
        End Set
    End Property

    Public WriteOnly Property SetCaller() As frmCreateTransaction
        Set(ByVal value As frmCreateTransaction)
            frmCaller = value
        End Set
    End Property

    Private Sub frmClientFilter_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)

        Dim ds As DataSet

        Cursor.Current = Cursors.WaitCursor

        ds = New DataSet

        'send current value to text, so if they hit enter this propagates to the transaction form
        txtFilter.Text = txtResult.Text


        ' The grid binds to the first table of the returned DataSet; unlike Filter, this query
        ' runs even when the seeded text is empty.
        ds = oClient.FilteredClientList(txtFilter.Text)

        dgClientNames.DataSource = ds.Tables(0)
        Cursor.Current = Cursors.Default
    End Sub

    Private Sub Filter()
        Cursor.Current = Cursors.WaitCursor
        ' An empty filter skips the query, keeps the current grid contents and prompts the user
        ' instead.
        If txtFilter.Text = "" Then
            labErrorMsg.Text = "Enter a Filter String"
            txtFilter.Focus()
            Cursor.Current = Cursors.Default
        Else
            labErrorMsg.Text = ""
            Cursor.Current = Cursors.WaitCursor
            Dim ds As DataSet = oClient.FilteredClientList(txtFilter.Text)
            dgClientNames.DataSource = ds.Tables(0)
            Cursor.Current = Cursors.Default
        End If

    End Sub

    Private Sub btnOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnOK.Click
        Cursor.Current = Cursors.WaitCursor
        Try
            ' Column 0 of the current row becomes the result; if this throws, the form stays open
            ' with focus on the filter.
            txtResult.Text = dgClientNames.Item(dgClientNames.CurrentRowIndex, 0)
        Catch ex As Exception
            Me.txtFilter.Focus()
            Cursor.Current = Cursors.Default
            Exit Sub
        End Try
        Cursor.Current = Cursors.Default
        txtResult.Focus()


        ' A reference comparison picks the target field, and a Chr(13) key press runs that field's
        ' Enter handling as if typed; a target matching neither field gets no call.
        If txtResult Is frmCaller.txtFROMClient Then
            Call frmCaller.txtFROMClient_KeyPress(Nothing, New KeyPressEventArgs(Chr(13)))
        ElseIf txtResult Is frmCaller.txtTOClient Then
            Call frmCaller.txtTOClient_KeyPress(Nothing, New KeyPressEventArgs(Chr(13)))
        End If

        Me.Close()
    End Sub

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub txtFilter_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtFilter.KeyPress
        If e.KeyChar = Chr(13) Then
            Filter()
            e.Handled = True
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        btnCancel_Click(Nothing, Nothing)
    End Sub

End Class
