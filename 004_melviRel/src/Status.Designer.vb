Partial Class Status
    Inherits System.Windows.Forms.Panel

    Private pnlStatus As Panel
    Private WithEvents picBattery As New PictureBox
    Private WithEvents picSignal As New PictureBox
    Friend WithEvents pbBattery As New ProgressBar
    Private WithEvents pbSignal As New ProgressBar

    Public Sub New()

        MyBase.New()

        Me.picBattery.Parent = Me
        Me.picSignal.Parent = Me

        Me.pbBattery.Parent = Me
        Me.pbSignal.Parent = Me

        pnlStatus = New Panel
        pnlStatus.Parent = Me

    End Sub

End Class
