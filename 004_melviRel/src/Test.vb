' Provides a form whose buttons exercise parts of the application by hand: host lookup, timing
' labels, a confirmation form, the splash entry point and a lookup box control. Loading the form
' builds the lookup box at once, and each rebuild replaces the previous box. The timing handlers
' read two Stopwatch timestamps and show the difference in seconds.
Imports PartLookUpBox

Public Class Test

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call

    End Sub

    Private Sub Button1_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button1.Click

        WS.GetHost()

        ComboBox1.DataSource = Nothing
        ComboBox1.DisplayMember = ""

        Dim sw As New OpenNETCF.Diagnostics.Stopwatch
        OpenNETCF.Diagnostics.Stopwatch.StartNew()

        Dim time As Long = OpenNETCF.Diagnostics.Stopwatch.GetTimestamp
        ' Elapsed ticks divided by Frequency give seconds; with nothing between the two reads, the
        ' labels show values near zero.
        lblGet.Text = CStr((OpenNETCF.Diagnostics.Stopwatch.GetTimestamp - time) / OpenNETCF.Diagnostics.Stopwatch.Frequency)

        time = OpenNETCF.Diagnostics.Stopwatch.GetTimestamp
        lblAll.Text = CStr((OpenNETCF.Diagnostics.Stopwatch.GetTimestamp - time) / OpenNETCF.Diagnostics.Stopwatch.Frequency)
    End Sub
    Private Sub Button2_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button2.Click
        ComboBox1.DataSource = Nothing
        ComboBox1.DisplayMember = "PartName"

        Dim sw As New OpenNETCF.Diagnostics.Stopwatch
        OpenNETCF.Diagnostics.Stopwatch.StartNew()

        Dim time As Long = OpenNETCF.Diagnostics.Stopwatch.GetTimestamp
        lblGet.Text = CStr((OpenNETCF.Diagnostics.Stopwatch.GetTimestamp - time) / OpenNETCF.Diagnostics.Stopwatch.Frequency)

        time = OpenNETCF.Diagnostics.Stopwatch.GetTimestamp
        lblAll.Text = CStr((OpenNETCF.Diagnostics.Stopwatch.GetTimestamp - time) / OpenNETCF.Diagnostics.Stopwatch.Frequency)

    End Sub

    Private Sub btnClear_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnClear.Click
        ComboBox1.DataSource = Nothing
        lblAll.Text = ""
        lblGet.Text = ""
        ' Collecting after the data source is dropped lets its data be reclaimed right away.
        System.GC.Collect()

    End Sub

    Private Sub Button3_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSignTest.Click

        Dim f1 As New frmCntConfirm

        f1.Show()

    End Sub

    Private Sub btnSplash_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnSplash.Click
        Dim args(0) As String
        ' The one-element array is replaced by an empty one, so Main receives no arguments.
        args = New String() {}
        frmSplash.Main(args)
    End Sub

    Private Sub Test_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        ' Builds the lookup box when the form loads, without a button press.
        Button3_Click_1(Nothing, Nothing)
    End Sub

    Dim lookupBox As GenericLookupBox


    Private Sub Button3_Click_1(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles Button3.Click

        ' Any previous box is removed from Controls and disposed before its replacement is
        ' created, so repeated clicks leave only one on the form.
        If Not lookupBox Is Nothing Then
            Controls.Remove(lookupBox)
            lookupBox.Dispose()
        End If

        lookupBox = New GenericLookupBox(New UserBinFilter.BinLookupMethod())
        lookupBox.Location = New System.Drawing.Point(24, 80)
        lookupBox.Size = New System.Drawing.Size(100, 100)
        Controls.Add(lookupBox)

    End Sub
End Class
