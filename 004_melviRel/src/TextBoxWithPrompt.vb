' Extends TextBox to show a gray italic prompt while empty and unfocused, and the Text property
' reports an empty string during that time. The private UsePrompt flag drives both the styling and
' what Text returns. The focus events and the Text setter switch that flag on and off.
Imports System.Windows.Forms

Public Class TextBoxWithPrompt
    Inherits System.Windows.Forms.TextBox
    Private m_textPrompt As String = ""
    Private m_usePrompt As Boolean

    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        MyBase.OnGotFocus(e)
        If UsePrompt Then
            ' The flag is cleared first; because the box is focused, the setter then stores the
            ' empty text instead of showing the prompt again.
            UsePrompt = False
            Text = String.Empty
        End If
    End Sub

    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        ' Typed text equal to the prompt is treated as empty and switched back to prompt mode.
        If TextLength = 0 OrElse Text = TextPrompt Then
            UsePrompt = True
            Text = TextPrompt
        End If
        MyBase.OnLostFocus(e)
    End Sub

    Public Property TextPrompt() As String
        Get
            Return m_textPrompt
        End Get
        Set(ByVal value As String)
            m_textPrompt = value
            If UsePrompt AndAlso Not String.IsNullOrEmpty(m_textPrompt) Then
                Me.Text = value
            End If
        End Set
    End Property


    Private Property UsePrompt() As Boolean
        Get
            Return m_usePrompt
        End Get
        Set(ByVal value As Boolean)
            m_usePrompt = value
            If m_usePrompt Then
                Me.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Italic)
                Me.ForeColor = Color.Gray
            Else
                Me.Font = New Font(Me.Font.Name, Me.Font.Size, FontStyle.Regular)
                Me.ForeColor = Color.Black
            End If
        End Set
    End Property

    Protected Overrides Sub OnParentChanged(ByVal e As EventArgs)
        If String.IsNullOrEmpty(Me.Text) Then
            UsePrompt = True
            Me.Text = TextPrompt
        End If
        MyBase.OnParentChanged(e)
    End Sub

    Public Overrides Property Text() As String
        Get
            If UsePrompt Then
                Return String.Empty
            Else
                Return MyBase.Text
            End If
        End Get
        Set(ByVal value As String)
            If UsePrompt AndAlso Not String.IsNullOrEmpty(value) AndAlso value <> TextPrompt Then
                UsePrompt = False
            End If

            ' Setting "" while unfocused with prompt "Search" turns prompt mode on and calls this
            ' setter again with "Search". That value stays in prompt mode and is written to the
            ' base text.
            If String.IsNullOrEmpty(value) AndAlso Not Me.Focused AndAlso Not String.IsNullOrEmpty(m_textPrompt) Then
                UsePrompt = True
                Me.Text = TextPrompt
            Else
                MyBase.Text = value
            End If

        End Set
    End Property

End Class
