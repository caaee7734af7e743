' Records up to four stock discrepancies against one document, each row being a part chosen from
' the document's own part list, a typed quantity and a reason code. The caller supplies the
' document through DocumentDataset before the form loads. Load fills the part and reason combos,
' and the Enter key walks each row from part to quantity to reason and on to the next row's part.
' Saving happens only in the Closing handler. The Save and Close button simply closes, while the
' Close button and FormEscape set bCancel first so Closing exits without writing anything.
Option Explicit On 


Public Class frmDiscrepancy
    Implements frmBaseInterface

    ''' <summary>
    ''' Holds one part entry for a combo. The combos show PartName and return PartID as
    ''' SelectedValue, so these property names must match the DisplayMember and ValueMember strings
    ''' set in Load.
    ''' </summary>
    Private Class PartItem
        Private dPartID As Double
        Private sPartName As String

        Sub New(ByVal strPartName As String, ByVal dblPartID As Double)
            dPartID = dblPartID
            sPartName = strPartName
        End Sub
        Public ReadOnly Property PartName() As String
            Get
                PartName = sPartName
            End Get
        End Property
        Public ReadOnly Property PartID() As Double
            Get
                PartID = dPartID
            End Get
        End Property

    End Class

    ''' <summary>
    ''' menTop is built by its field initializer, which runs after MyBase.New and before the rest of
    ''' this body, so it already exists when passed to PreFormatWindow.
    ''' </summary>
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        PreFormatWindow(Me, menTop)
    End Sub

    ''' <summary>
    ''' Offers only the Close and Save and Close buttons, and their CloseOnly and SaveAndClose
    ''' events are handled at the bottom of the form.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close, TopMenu.Buttons.SaveAndClose)
    Private dsDoc As New DataSet
    ''' <summary>
    ''' Set only by the Close button handler, which FormEscape also calls, and never cleared, so
    ''' once set the form closes without saving.
    ''' </summary>
    Private bCancel As Boolean = False

    ''' <summary>
    ''' Captured once per form instance: oTransaction performs the save and oSupport supplies the
    ''' reason codes.
    ''' </summary>
    Private oTransaction As WELMETEC_Transactions.transactions = WS.Transactions
    Private oSupport As WELMETEC_Support.support = WS.Support

    ''' <summary>
    ''' Must be assigned before the form loads. Load and SaveDiscrepancy expect table 0 to have
    ''' PartName, PartID and DocumentID columns, and DocumentID is read from the first row.
    ''' </summary>
    Public Property DocumentDataset() As DataSet
        Get
            DocumentDataset = dsDoc
        End Get
        Set(ByVal Value As DataSet)
            dsDoc = Value
        End Set
    End Property


    Private Sub frmDiscrepancy_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatWindow(Me)
        Dim drR As DataRow
        Dim dsRC As New DataSet

        'load up the reason codes
        Cursor.Current = Cursors.WaitCursor
        dsRC = oSupport.ReasonCodes

        ' Each reason is added to all four reason combos as plain items, so the four lists stay
        ' independent of each other.
        For Each drR In dsRC.Tables(0).Rows
            cmbReason0.Items.Add(drR.Item("Reason"))
            cmbReason1.Items.Add(drR.Item("Reason"))
            cmbReason2.Items.Add(drR.Item("Reason"))
            cmbReason3.Items.Add(drR.Item("Reason"))
        Next

        ' Each part combo gets its own list because combos bound to the same list object share one
        ' position through the form's binding context, so picking a part in one row would change
        ' every row. The leading "[Select Part]" entry with ID -1 is what Closing checks to skip
        ' an unused row, and with no document rows it is the only choice.
        Dim alPart0 As ArrayList = New ArrayList()
        alPart0.Add(New PartItem("[Select Part]", -1))
        For Each drR In dsDoc.Tables(0).Rows
            alPart0.Add(New PartItem(CStr(drR.Item("PartName")), CDbl(drR.Item("PartID"))))
        Next
        Dim alPart1 As ArrayList = New ArrayList()
        alPart1.Add(New PartItem("[Select Part]", -1))
        For Each drR In dsDoc.Tables(0).Rows
            alPart1.Add(New PartItem(CStr(drR.Item("PartName")), CDbl(drR.Item("PartID"))))
        Next
        Dim alPart2 As ArrayList = New ArrayList()
        alPart2.Add(New PartItem("[Select Part]", -1))
        For Each drR In dsDoc.Tables(0).Rows
            alPart2.Add(New PartItem(CStr(drR.Item("PartName")), CDbl(drR.Item("PartID"))))
        Next
        Dim alPart3 As ArrayList = New ArrayList()
        alPart3.Add(New PartItem("[Select Part]", -1))
        For Each drR In dsDoc.Tables(0).Rows
            alPart3.Add(New PartItem(CStr(drR.Item("PartName")), CDbl(drR.Item("PartID"))))
        Next

        cmbPart0.DisplayMember = "PartName"
        cmbPart0.ValueMember = "PartID"
        cmbPart0.DataSource = alPart0
        cmbPart1.DisplayMember = "PartName"
        cmbPart1.ValueMember = "PartID"
        cmbPart1.DataSource = alPart1
        cmbPart2.DisplayMember = "PartName"
        cmbPart2.ValueMember = "PartID"
        cmbPart2.DataSource = alPart2
        cmbPart3.DisplayMember = "PartName"
        cmbPart3.ValueMember = "PartID"
        cmbPart3.DataSource = alPart3


        Cursor.Current = Cursors.Default
    End Sub

    Private Sub frmDiscrepancy_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' e.Cancel is set to False in both branches, so this handler never blocks the close.
        If bCancel = True Then
            e.Cancel = False
            Exit Sub
        End If

        ' ValidateQTY returns True unconditionally, so every close that reaches here takes the
        ' save branch. A row is saved only if its part is not the -1 entry and its quantity text
        ' is numeric. For example, part ID 42 with quantity "3" and reason "Damaged" calls
        ' SaveDiscrepancy(42, "Damaged", 3), while a row with an empty quantity is skipped without
        ' notice. Rows are tried in order from 0 to 3.
        If ValidateQTY() = True Then
            If cmbPart0.SelectedValue > -1 Then
                If IsNumeric(txtQTY0.Text) Then
                    SaveDiscrepancy(CDbl(cmbPart0.SelectedValue), cmbReason0.Text, CDbl(txtQTY0.Text))
                End If
            End If
            If cmbPart1.SelectedValue > -1 Then
                If IsNumeric(txtQTY1.Text) Then
                    SaveDiscrepancy(CDbl(cmbPart1.SelectedValue), cmbReason1.Text, CDbl(txtQTY1.Text))
                End If
            End If
            If cmbPart2.SelectedValue > -1 Then
                If IsNumeric(txtQTY2.Text) Then
                    SaveDiscrepancy(CDbl(cmbPart2.SelectedValue), cmbReason2.Text, CDbl(txtQTY2.Text))
                End If
            End If
            If cmbPart3.SelectedValue > -1 Then
                If IsNumeric(txtQTY3.Text) Then
                    SaveDiscrepancy(CDbl(cmbPart3.SelectedValue), cmbReason3.Text, CDbl(txtQTY3.Text))
                End If
            End If
        Else
            e.Cancel = False
        End If
    End Sub
    ''' <summary>
    ''' Passes the document's ID, the part ID, the quantity and the reason text to the transactions
    ''' object and returns its result. Any exception is shown in a message box with the VB error
    ''' number and description, and the function returns 0, so one failed row does not stop the
    ''' later rows from being tried.
    ''' </summary>
    Private Function SaveDiscrepancy(ByVal dblPartID As Double, ByVal strReason As String, ByVal dblQTY As Double) As Double
        Try
            Dim dblRes As Double
            dblRes = oTransaction.SaveDiscrepancy(CDbl(dsDoc.Tables(0).Rows(0).Item("DocumentID")), dblPartID, dblQTY, strReason)
            Return dblRes
        Catch Ex As Exception
            MsgBox(Err.Number & "=" & Err.Description)
            Return 0
        End Try
    End Function
    Private Function ValidateQTY() As Boolean
        ValidateQTY = True
    End Function

    ''' <summary>
    ''' The Enter handlers chain focus across each row: part, then quantity, then reason, then the
    ''' next row's part. Handled = True stops the Enter character from reaching the control.
    ''' </summary>
    Private Sub cmbPart0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPart0.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.txtQTY0.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbPart1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPart1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.txtQTY1.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub cmbPart2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPart2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.txtQTY2.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub cmbPart3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbPart3.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.txtQTY3.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub cmbReason0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason0.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbPart1.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbReason1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbPart2.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub cmbReason2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbPart3.Focus()
            e.Handled = True
        End If
    End Sub
    ''' <summary>
    ''' The last reason combo has no next field, so Enter is only swallowed here.
    ''' </summary>
    Private Sub cmbReason3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles cmbReason3.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            e.Handled = True
        End If
    End Sub
    Private Sub txtQTY0_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY0.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbReason0.Focus()
            e.Handled = True
        End If
    End Sub
    Private Sub txtQTY1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY1.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbReason1.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub txtQTY2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY2.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbReason2.Focus()
            e.Handled = True
        End If

    End Sub
    Private Sub txtQTY3_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQTY3.KeyPress
        If e.KeyChar = Microsoft.VisualBasic.ChrW(Keys.Enter) Then
            Me.cmbReason3.Focus()
            e.Handled = True
        End If
    End Sub

    '/---------------------------------------------/
    ' Purpose:		Assigning of System Keydown events to
    '               controls on the form.
    '
    '/---------------------------------------------/
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub
    '/---------------------------------------------/
    ' Purpose:		End of void.
    '
    '/---------------------------------------------/
    '/---------------------------------------------/
    ' Purpose:		Calls the CloseOnly-Void)
    '               Used to externally fire
    '               the click event.
    '
    '           **NEEDS TO BE IN ALL FORMS**
    '/---------------------------------------------/
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Sets bCancel before Close so the Closing handler discards the entries.
        menTop_Close()
        Me.Close()
    End Sub
    '/---------------------------------------------/
    ' Purpose:		End of void.
    '
    '/---------------------------------------------/

    Private Sub menTop_Close() Handles menTop.CloseOnly
        bCancel = True
    End Sub
    ''' <summary>
    ''' There is no save logic here: bCancel is still False, so Close raises Closing, and Closing
    ''' does the saving.
    ''' </summary>
    Private Sub menTop_SaveAndClose() Handles menTop.SaveAndClose
        Me.Close()
    End Sub


End Class
