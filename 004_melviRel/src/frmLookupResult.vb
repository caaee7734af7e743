''' <summary>
''' Shows a lookup result either as read-only text, optionally with a button that opens an image
''' viewer, or as a data grid. A caller picks one mode by calling UseText or UseTable after
''' construction. Each of these hides the controls the other mode uses and lays out its own control
''' from the form's current size. UseText stores the image URL for the button's click handler to
''' read. The text box's key handlers close the form only after a keypress has armed it.
''' </summary>
Public Class frmLookupResult
    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SystemUtil.PreFormatWindow(Me, Me.menTop)
    End Sub

    ''' <summary>
    ''' Stays False until the text box receives a KeyPress, so a KeyUp arriving without a prior
    ''' KeyPress in the text box does not close the form.
    ''' </summary>
    Private bArmed As Boolean = False
    Private imgUrl As String = ""

    Public Property TextWrap() As Boolean
        Get
            Return txtResult.WordWrap
        End Get
        Set(ByVal Value As Boolean)
            txtResult.WordWrap = Value
        End Set
    End Property
    Public Sub UseText(ByVal strText As String, ByVal tempImgUrl As String)
        imgUrl = tempImgUrl

        ' With no image, the text box fills the area below the top 22 pixels. With an image, it
        ' starts at 44, leaving the band above for the image button. For a 300-pixel-high form,
        ' that gives a height of 260 at top 22, or 238 at top 44.
        If String.IsNullOrEmpty(imgUrl) = True Then
            txtResult.Width = Me.Width - 4
            txtResult.Height = Me.Height - 40
            txtResult.Top = 22
            txtResult.Left = 1
            Me.dgResult.Visible = False
            Me.vwImgButton.Visible = False
            Me.txtResult.Text = strText
            Me.txtResult.ReadOnly = True
        Else
            txtResult.Width = Me.Width - 4
            txtResult.Height = Me.Height - 62
            txtResult.Top = 44
            txtResult.Left = 1
            Me.dgResult.Visible = False
            Me.txtResult.Text = strText
            Me.txtResult.ReadOnly = True

            vwImgButton.Top = 22
            vwImgButton.Left = 1
        End If

    End Sub
    Public Sub UseTable(ByVal dsTable As DataSet)
        dgResult.Width = Me.Width - 4
        dgResult.Height = Me.Height - 40
        dgResult.Top = 22
        dgResult.Left = 1

        Me.txtResult.Visible = False
        Me.vwImgButton.Visible = False

        ' Only the first table is shown. If a second table has rows, its first row's gridSettings
        ' column drives the grid layout; otherwise the designer's default table style is added.
        dgResult.DataSource = dsTable.Tables(0)

        If dsTable.Tables.Count > 1 AndAlso dsTable.Tables(1).Rows.Count > 0 Then
            Dim dRow As DataRow
            Dim gridSettings As String

            dRow = dsTable.Tables(1).Rows(0)
            gridSettings = CType(dRow("gridSettings"), String)
            SystemUtil.FormatDatagrid2("frmLookupResult", gridSettings, dgResult, New ArrayList, -1, dsTable.Tables(0).TableName, Nothing, Nothing)
        Else
            dgResult.TableStyles.Add(DataGridTableStyle1)
        End If

    End Sub
    Private Sub frmLookupResult_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        Me.txtResult.Focus()
    End Sub

    Private Sub txtResult_KeyUp(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles txtResult.KeyUp
        If Not bArmed Then
            Exit Sub
        End If

        ' Enter, Escape and Backspace each close the form once it is armed.
        If e.KeyData = System.Windows.Forms.Keys.Enter OrElse _
        e.KeyData = System.Windows.Forms.Keys.Escape Then

            e.Handled = True

            Me.Close()

        ElseIf e.KeyData = Keys.Back Then
            e.Handled = True

            Me.Close()

        End If
    End Sub

    Private Sub txtResult_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtResult.KeyPress
        bArmed = True
    End Sub

    Private Sub vwImg_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles vwImgButton.Click
        ' Returns early when UseText was given no image URL.
        If String.IsNullOrEmpty(imgUrl) = True Then
            Exit Sub
        End If

        Dim frm As New frmViewPic
        frm.usePic(imgUrl)
        frm.Show()

    End Sub
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
End Class
