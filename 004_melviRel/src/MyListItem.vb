''' <summary>
''' Pairs a display string with a separate value string, both fixed at construction and read-only
''' afterwards.
''' </summary>
Public Class MyListItem
    Private mText As String
    Private mValue As String

    Public Sub New(ByVal pText As String, ByVal pValue As String)
        mText = pText
        mValue = pValue
    End Sub

    Public ReadOnly Property Text() As String
        Get
            Return Me.mText
        End Get
    End Property

    Public ReadOnly Property Value() As String
        Get
            Return Me.mValue
        End Get
    End Property

    ''' <summary>
    ''' Returns the text rather than the value, so controls that display items through ToString show
    ''' Text.
    ''' </summary>
    Public Overrides Function ToString() As String
        Return Me.mText
    End Function

End Class
