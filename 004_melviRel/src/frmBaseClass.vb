''' <summary>
''' Form base that passes itself to SystemUtil.ApplyScreenSecurity.
''' </summary>
Public Class frmBaseClass
    Inherits System.Windows.Forms.Form

    Public Sub ApplyScreenSecurity()
        SystemUtil.ApplyScreenSecurity(Me)
    End Sub

End Class
