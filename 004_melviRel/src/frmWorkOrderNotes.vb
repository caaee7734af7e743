''' <summary>
''' Shows notes read-only or editable. Saving writes the text straight into the calling frmWorkOrder
''' label picked by Usage.
''' </summary>
Public Class frmWorkOrderNotes
    Implements frmBaseInterface

    'New is pretty much the first thing that gets called when the form is created.
    Public Sub New(ByVal bReadOnly As Boolean, ByVal sValue As String, ByVal frmCaller As System.Windows.Forms.Form, ByVal Purpose As Usage)
        MyBase.New()

        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        'Format the form and its menu.
        Call PreFormatWindow(Me, menTop)

        If bReadOnly = False Then
            bEditable = True
        Else
            bEditable = False
        End If

        ' Nothing keeps the empty-string default, so the later Replace calls always have a string.
        If sValue IsNot Nothing Then sInitialValue = sValue

        fCaller = frmCaller
        fUsage = Purpose
    End Sub

    'Usage declaration tells whether the form is instantiated for work order notes or process notes.
    Public Enum Usage
        WorkOrderTypeNotes = 0
        WorkOrderProcessNotes = 1
    End Enum

    Dim bEditable As Boolean 'tells whether the textbox shall be editable
    Dim sInitialValue As String = "" 'Holds initial Value
    Dim fCaller As Windows.Forms.Form 'holds form which initiated the notes change
    Dim fUsage As Usage 'Holds the usage type

    Private Sub frmWorkOrderNotes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Call FormatWindow(Me)

        If bEditable = False Then
            'Set as readonly
            Me.txtNotes.ReadOnly = True
            Me.btnExit.Visible = False
            Me.btnSaveClose.Visible = False
            Me.btnClose.Visible = True
        Else
            Me.txtNotes.ReadOnly = False
            Me.btnExit.Visible = True
            Me.btnSaveClose.Visible = True
            Me.btnClose.Visible = False
        End If

        ' Stored text may use bare LF, and the multiline TextBox needs CRLF to break lines. Every
        ' comparison below applies the same conversion.
        Me.txtNotes.Text = sInitialValue.Replace(vbLf, vbCrLf)
    End Sub


    Private Sub btnExit_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnExit.Click
        If Me.txtNotes.Text <> sInitialValue.Replace(vbLf, vbCrLf) Then
            ' No leaves the form open with the edits kept. Yes saves and closes, then Abort
            ' overwrites the OK or Ignore result that the save set.
            If MsgBox("This form is closing, but the text was changed. Save changes?", MsgBoxStyle.YesNo Or MsgBoxStyle.Question) = MsgBoxResult.Yes Then
                btnSaveClose_Click(Nothing, Nothing)
                DialogResult = Windows.Forms.DialogResult.Abort
                Me.Close()
            Else 'Do not close
                Exit Sub
            End If

        Else
            'We are closing without any activity- restore and close.
            Me.txtNotes.Text = sInitialValue.Replace(vbLf, vbCrLf)
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
            Me.Close()
        End If

    End Sub

    Private Sub btnClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClose.Click
        'Undo the changes, && restore
        Me.txtNotes.Text = sInitialValue.Replace(vbLf, vbCrLf)
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnSaveClose_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSaveClose.Click

        'Based on the usage, save value to calling form
        Select Case fUsage
            Case Usage.WorkOrderTypeNotes
                ' fCaller must be a frmWorkOrder for both usages, or the cast throws.
                Dim fWOF As frmWorkOrder = CType(fCaller, frmWorkOrder)
                fWOF.lblTaskNotes.Text = txtNotes.Text
                Exit Select
            Case Usage.WorkOrderProcessNotes
                Dim fWOF As frmWorkOrder = CType(fCaller, frmWorkOrder)
                fWOF.lblInProcessNotes.Text = txtNotes.Text
        End Select

        ' OK means the text changed and Ignore means it did not. The label is written in both
        ' cases.
        If Me.txtNotes.Text <> sInitialValue.Replace(vbLf, vbCrLf) Then
            'Value was changed, return OK
            Me.DialogResult = Windows.Forms.DialogResult.OK

        Else
            'Value was unchanged, return Ignore
            Me.DialogResult = Windows.Forms.DialogResult.Ignore

        End If
        Me.Close()
    End Sub

    Private Sub menTop_Done() Handles menTop.Done
        Call btnSaveClose_Click(Nothing, Nothing)
    End Sub

    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        ' A visible Close button means read-only mode, so there is no save prompt. Otherwise the
        ' Exit path may ask to save.
        If Me.btnClose.Visible = True Then
            btnClose_Click(Nothing, Nothing)
        Else
            btnExit_Click(Nothing, Nothing)
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' DONE_ON_ESCAPE decides whether Escape saves or only closes.
        If DONE_ON_ESCAPE Then
            menTop_Done()
        Else
            menTop_CloseOnly()
        End If
    End Sub
End Class
