''' <summary>
''' Hosts a web viewer whose address is set through SetUrl, rewritten by WS.URLReplaceUri first; key
''' presses go to SystemUtil.CallFormKeyDown, and FormEscape closes the form.
''' </summary>
Public Class frmBrowser
    Implements frmBaseInterface

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, Me.menTop)
        'Add any initialization after the InitializeComponent() call.

    End Sub

    Public Sub SetUrl(ByVal url As String)
        Me.htmlViewer.Url = WS.URLReplaceUri(url)
    End Sub
    Private Sub fromBrowser_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.FormatWindow(Me)
        ' Lets the form see key presses before its child controls, so frm_KeyPress fires even
        ' while the viewer has focus.
        Me.KeyPreview = True
    End Sub
    Protected Sub frm_KeyPress(ByVal sender As Object, _
           ByVal e As System.Windows.Forms.KeyPressEventArgs) _
           Handles MyBase.KeyPress

        SystemUtil.CallFormKeyDown(Me, e)
    End Sub
    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        Me.Close()
    End Sub
    ''' <summary>
    ''' Top menu built with only the Close button.
    ''' </summary>
    Friend WithEvents menTop As New melviRel.TopMenu(TopMenu.Buttons.Close)

End Class
