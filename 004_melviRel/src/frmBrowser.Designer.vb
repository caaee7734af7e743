Partial Class frmBrowser
    Inherits System.Windows.Forms.Form

    Friend WithEvents htmlViewer As System.Windows.Forms.WebBrowser

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer. 
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.htmlViewer = New System.Windows.Forms.WebBrowser
        '
        'htmlViewer
        '
        Me.htmlViewer.Size = New System.Drawing.Size(240, 296)
        Me.htmlViewer.Url = New System.Uri("about:blank")
        '
        'frmBrowser
        '
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.htmlViewer)
        Me.MinimizeBox = False
        Me.Text = "Browser"

    End Sub
End Class
