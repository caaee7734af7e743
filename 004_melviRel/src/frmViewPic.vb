''' <summary>
''' Shows a picture obtained for a URL, scaled to fit the form, or an error label if it cannot be
''' loaded. usePic gets the image bytes and builds a Bitmap over a MemoryStream. It keeps both in
''' fields until the next picture replaces them or the form is disposed. Key presses go to
''' CallFormKeyDown, and FormEscape closes the form.
''' </summary>
Public Class frmViewPic
    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()
        InitializeComponent()

        'preset window formatting
        PreFormatWindow(Me, Me.menTop)
    End Sub

    Dim oCustom As WELMETEC_Custom.custom = WS.Custom

    ' Picture currently shown and the stream it was read from.
    Private picBmp As Bitmap
    ''' <summary>
    ''' A GDI+ Bitmap built from a stream needs that stream open for its whole lifetime, so the
    ''' stream is kept alongside it.
    ''' </summary>
    Private picStream As IO.MemoryStream

    Private Sub frmViewPic_Disposed(ByVal sender As Object, ByVal e As System.EventArgs) Handles Me.Disposed
        If picBmp IsNot Nothing Then
            picBmp.Dispose()
            picBmp = Nothing
        End If
        If picStream IsNot Nothing Then
            picStream.Dispose()
            picStream = Nothing
        End If
    End Sub

    Private Sub frmViewPic_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
       

    End Sub

    Public Sub usePic(ByRef imgUrl As String)
        If Not String.IsNullOrEmpty(imgUrl) Then

            Try
                ' The size passed here matches the picture box bounds set below.
                Dim imgArr() As Byte = oCustom.GetFormattedPictureFromUrl(imgUrl, Me.Width - 4, Me.Height - 40)
                Dim ms As New IO.MemoryStream(imgArr)
                Dim bmp As New Bitmap(ms)

                picBox.Image = bmp
                ' The old bitmap is disposed only after the box shows the new one, so the box
                ' never holds a disposed image.
                If picBmp IsNot Nothing Then picBmp.Dispose()
                If picStream IsNot Nothing Then picStream.Dispose()
                picBmp = bmp
                picStream = ms
                picBox.Visible = True
                ErrorLabel.Visible = False


                picBox.SizeMode = PictureBoxSizeMode.Normal
                picBox.Width = Me.Width - 4
                picBox.Height = Me.Height - 40
                picBox.Top = 22
                picBox.Left = 1
            Catch ex As Exception
                picBox.Visible = False
                ErrorLabel.Visible = True
                ErrorLabel.Text = "Unable to view the image"
            End Try
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub


End Class
