' Lets a user view and edit the weight, length, width, height and four custom text values of one
' shipping carton in a document, then saves them through the shipping service. The constructor
' keeps the document number and carton ID. On load, LoadData fetches the document's carton list
' and fills the boxes from the row whose CartonID matches. Enter in each box moves focus along a
' fixed chain that ends at Save, and Enter on Save runs the same path as a click. Save checks that
' the four measures are numeric, sends all eight values to UpdateCartonAttributes and closes only
' if that call succeeds.
Partial Public Class frmShippingCartonAttributes
    Implements frmBaseInterface

    ''' <summary>
    ''' Created when the form is built and shared by LoadData, which reads the carton, and the save
    ''' handler, which writes it.
    ''' </summary>
    Private oShipping As WELMETEC_Shipping.shipping = WS.Shipping()

    Private iCartonID As Integer
    ''' <summary>
    ''' Filled from the matched row's DocumentID column when that column is not null.
    ''' </summary>
    Private iDocID As Integer
    Private sDocNumber As String

    Public Sub New(ByVal DocNumber As String, ByVal CartonID As Integer)
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SystemUtil.PreFormatWindow(Me, menTop)
        ' The document number selects which carton list is fetched, and it also appears in the
        ' carton label.
        sDocNumber = DocNumber
        iCartonID = CartonID
    End Sub

    Private Sub frmShippingCartonAttributes_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        ' The data loads before focus is set, so SelectAll highlights the loaded weight rather
        ' than an empty box.
        LoadData()
        txtWeight.Focus()
        txtWeight.SelectAll()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSave_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSave.Click
        ' Because Or does not short-circuit, all four boxes are tested. A blank or non-numeric
        ' entry such as "12a" fails, while "12.5" passes. The four custom boxes are sent as free
        ' text and are never checked.
        If Not IsNumeric(txtWeight.Text) Or Not IsNumeric(txtLength.Text) Or Not IsNumeric(txtWidth.Text) Or Not IsNumeric(txtHeight.Text) Then
            MsgBox("Invalid: Weight, Length, Width and Height MUST be numbers only.")
            Exit Sub
        End If
        Try
            oShipping.UpdateCartonAttributes(iCartonID, CDbl(txtWeight.Text), CDbl(txtLength.Text), CDbl(txtWidth.Text), CDbl(txtHeight.Text), txtC1.Text, txtC2.Text, txtC3.Text, txtC4.Text)
        Catch ex As Exception
            ' The form stays open with the user's entries intact, so the save can be tried again.
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox("Save Failed: " + ex.Message)
            Exit Sub
        End Try
        ' The form closes only here, after UpdateCartonAttributes has returned without throwing.
        SystemUtil.PlaySound(GOOD_SOUND)
        Me.Close()
    End Sub


#Region " Methods "

    Private Sub LoadData()
        Cursor.Current = Cursors.WaitCursor
        ' Returns every carton for the document, and the loop below picks out this form's carton
        ' by its ID.
        Dim ds As DataSet = oShipping.ReturnCartonList(sDocNumber)
        Cursor.Current = Cursors.Default

        ' The message shows only when no DataSet or no table comes back. If a table arrives
        ' without a matching row, the boxes stay as they are and no message shows.
        If Not ds Is Nothing AndAlso ds.Tables.Count > 0 Then
            For Each Row As DataRow In ds.Tables(0).Rows
                ' The first row whose ID matches is used, and Exit For stops the search there.
                If CInt(Row.Item("CartonID")) = iCartonID Then
                    ' For example, CartonNumber 2 and CartonTotal 5 on document SO123 give the
                    ' label "2 of 5 for:SO123".
                    lblCartonName.Text = Row.Item("CartonNumber").ToString + " of " + Row.Item("CartonTotal").ToString + " for:" + sDocNumber
                    ' Each column is copied only when it is not DBNull, so a null column leaves
                    ' its box with its designer text.
                    If Row.Item("dWeight") IsNot System.DBNull.Value Then txtWeight.Text = Row.Item("dWeight").ToString
                    If Row.Item("dLength") IsNot System.DBNull.Value Then txtLength.Text = Row.Item("dLength").ToString
                    If Row.Item("dWidth") IsNot System.DBNull.Value Then txtWidth.Text = Row.Item("dWidth").ToString
                    If Row.Item("dHeight") IsNot System.DBNull.Value Then txtHeight.Text = Row.Item("dHeight").ToString
                    If Row.Item("Custom01") IsNot System.DBNull.Value Then txtC1.Text = Row.Item("Custom01").ToString
                    If Row.Item("Custom02") IsNot System.DBNull.Value Then txtC2.Text = Row.Item("Custom02").ToString
                    If Row.Item("Custom03") IsNot System.DBNull.Value Then txtC3.Text = Row.Item("Custom03").ToString
                    If Row.Item("Custom04") IsNot System.DBNull.Value Then txtC4.Text = Row.Item("Custom04").ToString
                    If Row.Item("DocumentID") IsNot System.DBNull.Value Then iDocID = CInt(Row.Item("DocumentID"))
                    Exit For
                End If
            Next
        Else
            MsgBox("Carton Data Not Found!")
        End If
    End Sub

    ''' <summary>
    ''' Maps a control name to the next stop in the Enter chain: weight, length, width, height, C1
    ''' to C4, then Save. A name not listed does nothing.
    ''' </summary>
    Private Sub AdvanceNextControl(ByVal CtrlName As String)
        Select Case CtrlName
            Case "txtWeight"
                txtLength.Focus()
                txtLength.SelectAll()
            Case "txtLength"
                txtWidth.Focus()
                txtWidth.SelectAll()
            Case "txtWidth"
                txtHeight.Focus()
                txtHeight.SelectAll()
            Case "txtHeight"
                txtC1.Focus()
                txtC1.SelectAll()
            Case "txtC1"
                txtC2.Focus()
                txtC2.SelectAll()
            Case "txtC2"
                txtC3.Focus()
                txtC3.SelectAll()
            Case "txtC3"
                txtC4.Focus()
                txtC4.SelectAll()
            Case "txtC4"
                ' The button only takes focus, with no SelectAll, because it has no text to
                ' select.
                cmdSave.Focus()
        End Select
    End Sub

#End Region

#Region " Key Press Events "
    Private Sub txtWeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWeight.KeyPress
        ' Enter moves to the next field, and Handled stops the keystroke from being processed any
        ' further.
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtWeight")
            e.Handled = True
        End If
    End Sub
    Private Sub txtLength_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtLength.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtLength")
            e.Handled = True
        End If
    End Sub
    Private Sub txtWidth_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtWidth.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtWidth")
            e.Handled = True
        End If
    End Sub
    Private Sub txtHeight_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtHeight.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtHeight")
            e.Handled = True
        End If
    End Sub
    Private Sub txtC1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC1.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtC1")
            e.Handled = True
        End If
    End Sub
    Private Sub txtC2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC2.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtC2")
            e.Handled = True
        End If
    End Sub
    Private Sub txtC3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC3.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtC3")
            e.Handled = True
        End If
    End Sub
    Private Sub txtC4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtC4.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            AdvanceNextControl("txtC4")
            e.Handled = True
        End If
    End Sub
    Private Sub cmdSave_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmdSave.KeyPress
        If e.KeyChar = ChrW(Keys.Return) Then
            ' The sender and args are passed as Nothing, which is fine because the save handler
            ' never reads them.
            cmdSave_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

#End Region

#Region " Form Navigation "
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Every key press on the form is passed to the shared SystemUtil handler.
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    ''' <summary>
    ''' Escape closes the form through Cancel, so any unsaved edits are dropped.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        'keycode already handled from base class and passed to this child function
        cmdCancel_Click(Nothing, Nothing)
    End Sub
#End Region


End Class
