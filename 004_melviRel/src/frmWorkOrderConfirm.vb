Imports OpenNETCF.Windows.Forms

''' <summary>
''' Signature confirmation dialog. The caller reads DialogResult and, after OK, the bytes field.
''' </summary>
Public Class frmWorkOrderConfirm
    Implements frmBaseInterface

    'New is pretty much the first thing that gets called when the form is created.
    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        'Format the form and its menu.
        Call PreFormatWindow(Me, menTop)

    End Sub

    Public Property Title() As String
        Get
            Return Me.Text
        End Get
        Set(ByVal Value As String)
            Me.Text = Value
            Me.menTop.SetTitle(Value)
        End Set
    End Property
    Public Property MainLabelText() As String
        Get
            Return Label1.Text
        End Get
        Set(ByVal Value As String)
            'change label in the designer view when form is opened.
            Me.Label1.Text = Value
        End Set
    End Property

    ''' <summary>
    ''' Filled only by the OK button with the saved image file's contents. It stays Nothing after
    ''' Cancel, Escape or menu close.
    ''' </summary>
    Friend bytes() As Byte


    Private Sub frmCntConfirm_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Format the form.
        Call FormatWindow(Me)
        ' The drawing box is created at load, not in InitializeComponent. It sits in Panel1 at
        ' (8,8), above the Clear button at y=120.
        pictureBox1 = New PictureBoxEx()
        pictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Controls.Add(Me.pictureBox1)

    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click

        ' 1 is DialogResult.OK. It is set before Close so that Closing does not turn it into
        ' Cancel.
        Me.DialogResult = 1

        ' The signature goes through a file named temp.bmp, which each OK overwrites.
        pictureBox1.SaveImage("temp.bmp")
        Dim finfo As New System.IO.FileInfo("temp.bmp")
        Dim stmstr As IO.FileStream = finfo.OpenRead()
        ReDim bytes(CInt(finfo.Length) - 1)
        stmstr.Read(bytes, 0, CInt(finfo.Length))
        stmstr.Close()

        'Close the form.
        Me.Close()

    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click

        'The user has provided a negative response.  throw back a value of DialogResult.Cancel
        Me.DialogResult = 2

        'Close the form.
        Me.Close()

    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        'the user has pressed the clear button. Clear the drawing space.
        Me.pictureBox1.Clear()
        ' OK starts disabled in the designer and is disabled again here, so only a touched pad can
        ' be confirmed.
        Me.cmdOK.Enabled = False
    End Sub

    Private Sub pictureBox1_MouseDown(ByVal sender As System.Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureBox1.MouseDown
        Me.cmdOK.Enabled = True
    End Sub

    Private Sub pictureBox1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles pictureBox1.Click
        Me.cmdOK.Enabled = True
    End Sub
    Private Sub frmCntConfirm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing

        ' Any close that set no result, such as Escape or the top menu, reaches the caller as
        ' Cancel.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If

    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        'User clicked escape in this form- esc is the "hard" cancel key, so go with that.
        Me.Close()
    End Sub
End Class
