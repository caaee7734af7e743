' Captures a signature drawn on a picture box and hands it to the caller as the bytes of a bitmap
' file, reporting the outcome through DialogResult. When the CYCLE_COUNT_NO_SIGN setting is true,
' the dialog closes at once with OK and no drawing. On Cancel, bytes is not filled.
Option Explicit On

Imports CustomControls

Public Class frmCntConfirm
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    Friend bytes() As Byte


#End Region
        
    Private Sub frmCntConfirm_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load

        ' ToLower makes the check case-insensitive; ReDim bytes(1) yields a two-element array, not
        ' image data.
        If modCommonVariables.Settings("CYCLE_COUNT_NO_SIGN").ToLower = "true" Then
            ReDim bytes(1)
            Me.DialogResult = DialogResult.OK
            Me.Close()
            Exit Sub
        End If

        SystemUtil.FormatWindow(Me)

        ' The drawing surface is created here, not by the designer; assigning the field binds the
        ' Handles clauses below to this instance.
        Me.pictureBox1 = New PictureBoxEx
        Me.pictureBox1.Location = New System.Drawing.Point(8, 8)
        Me.Panel1.Controls.Add(Me.pictureBox1)
    End Sub

    Private Sub cmdOK_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdOK.Click
        Dim fsr As System.IO.FileStream
        Dim file As System.IO.FileInfo

        Cursor.Current = Cursors.WaitCursor

        Me.DialogResult = Windows.Forms.DialogResult.OK
        ' The image goes to temp.bmp in the working directory, overwritten on each OK, and is then
        ' read back into bytes.
        Me.pictureBox1.SaveImage("temp.bmp")

        file = New System.IO.FileInfo("temp.bmp")

        fsr = file.OpenRead
        ' The upper bound is one less than the file length, so a 1000-byte file gives 1000 elements.
        ReDim Me.bytes(CInt(file.Length) - 1)
        fsr.Read(Me.bytes, 0, CInt(file.Length))
        fsr.Close()

        Cursor.Current = Cursors.Default

        Me.Close()
    End Sub

    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub cmdClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdClear.Click
        Me.pictureBox1.Clear()
        ' After a clear, only a new mouse down or click on the drawing surface enables OK again.
        Me.cmdOK.Enabled = False
    End Sub

    Private Sub pictureBox1_MouseDown(ByVal sender As Object, ByVal e As System.Windows.Forms.MouseEventArgs) Handles pictureBox1.MouseDown
        Me.cmdOK.Enabled = True
    End Sub

    Private Sub pictureBox1_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles pictureBox1.Click
        Me.cmdOK.Enabled = True
    End Sub

    Private Sub frmCntConfirm_Closing(ByVal sender As Object, ByVal e As System.ComponentModel.CancelEventArgs) Handles MyBase.Closing
        ' Closing other than through the buttons leaves DialogResult at None, which becomes Cancel
        ' so the caller sees a cancel.
        If Me.DialogResult = Windows.Forms.DialogResult.None Then
            Me.DialogResult = Windows.Forms.DialogResult.Cancel
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        cmdCancel_Click(Nothing, Nothing)
    End Sub

End Class
