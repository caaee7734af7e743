' A panel that shows signal and battery levels with two value controls, each with an image control
' to its left, and lays them out again when the panel is resized.
Imports System.Windows.Forms

Public Class Status
    Inherits System.Windows.Forms.Panel
    Public Property Signal() As Integer
        Get
            Return pbSignal.Value
        End Get
        Set(ByVal value As Integer)
            ' Clamps the value into the control's own range before assigning it, so out-of-range
            ' input never reaches it; with a range of 0 to 100, 150 becomes 100 and -5 becomes 0.
            pbSignal.Value = Math.Min(Math.Max(value, pbSignal.Minimum), pbSignal.Maximum)
        End Set
    End Property
    Public Property Battery() As Integer
        Get
            Return pbBattery.Value
        End Get
        Set(ByVal value As Integer)
            pbBattery.Value = Math.Min(Math.Max(value, pbBattery.Minimum), pbBattery.Maximum)
        End Set
    End Property

    Public Shadows Property TabIndex() As Integer
        Get
            Return MyBase.TabIndex
        End Get
        Set(ByVal value As Integer)
            MyBase.TabIndex = value
        End Set
    End Property

    Public Shadows Property Name() As String
        Get
            Return MyBase.Name
        End Get
        Set(ByVal value As String)
            MyBase.Name = value
        End Set
    End Property

    ''' <summary>
    ''' Fixed rows: battery at y 0 and signal at y 22, with images 20 pixels wide at x 0.
    ''' </summary>
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        Dim sliceSize As Integer = CInt(Me.ClientRectangle.Width / 5)
        picBattery.Bounds = New Rectangle(0, 0, 20, 8)
        picSignal.Bounds = New Rectangle(0, 22, 20, 10)

        ' Bars start at x 25 and fill the rest of the width, so a client width of 125 gives bars
        ' 100 wide.
        pbBattery.Bounds = New Rectangle(25, 0, Me.ClientRectangle.Width - 25, 8)
        pbSignal.Bounds = New Rectangle(25, 22, Me.ClientRectangle.Width - 25, 8)
    End Sub
End Class
