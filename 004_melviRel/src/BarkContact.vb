''' <summary>
''' Holds a contact's UserJid, UserNick and online flag, plus an optional Index that stays Nothing
''' unless assigned.
''' </summary>
Public Class BarkContact
    Public UserJid As String = String.Empty
    Public UserNick As String = String.Empty
    Public Online As Boolean = False

    Public Index As Integer?

    Public Sub New()

    End Sub

    Public Sub New(ByVal userJid As String, ByVal userNick As String, ByVal online As Boolean)
        Me.UserJid = userJid
        Me.UserNick = userNick
        Me.Online = online
    End Sub

End Class
