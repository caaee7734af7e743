''' <summary>
''' This is the object of Rule set by Bin, Qty, etc which is on one line, abstracting the measurement and comparision.
''' </summary>
''' <remarks></remarks>
Public Class Bin_LotGoodComp_Rule
    ''' <summary>
    ''' All five controls start as Nothing and stay that way until something assigns them, so code
    ''' that reads a rule row must allow for missing controls.
    ''' </summary>
    Public Sub New()
        Me.BinNumberDisplay = Nothing
        Me.BinNumber = Nothing
        Me.RuleReference = Nothing
        Me.operator = Nothing
        Me.ComparisionValue = Nothing
    End Sub
    Public Property BinNumberDisplay As Windows.Forms.TextBox
    Public Property BinNumber As Windows.Forms.TextBox
    Public Property RuleReference As Windows.Forms.TextBox
    Public Property [operator] As Windows.Forms.ComboBox
    Public Property ComparisionValue As Windows.Forms.TextBox
End Class
