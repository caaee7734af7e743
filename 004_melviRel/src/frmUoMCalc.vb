''' <summary>
''' Converts a quantity entered in a chosen unit of measure for one part into a total by multiplying
''' it by that unit's multiplier. The first constructor resolves the part and, when a document name
''' and detail ID are given, reads the ordered and shipped quantities for that detail line. On load
''' the form fetches the part's units of measure, with a default unit when ActionType is set, binds
''' them to the grid and preselects the default unit or the only unit. It then runs
''' dgUOMs_CurrentCellChanged, which sets the multiplier and prefills the remaining quantity.
''' btnCalc stores the converted quantity in dUOM_Qty and closes the form; Enter in txtQty triggers
''' the calculation and Escape cancels.
''' </summary>
Public Class frmUoMCalc
#Region "Declarations"
    Implements frmBaseInterface
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
    Private oPart As WELMETEC_Parts.parts = WS.Parts
    Private oDetail As WELMETEC_Transactions.transactions = WS.Transactions
    ''' <summary>
    ''' -1 means no unit has been selected yet; btnCalc refuses to convert while the value is zero
    ''' or less.
    ''' </summary>
    Private dUomMultiplier As Decimal = -1
    Private iPartID As Integer
    Private sPartName As String
    Private iDocDetailID As Integer
    Private QuantityOrdered As Decimal
    Private QuantityPicked As Decimal
    Public Enum UoMActions
        OrderPick = 0
        Receiving = 1
        BinMove = 2
        AddInv = 3
        RemInv = 4
        LabelPrint = 5
        KitPick = 6
        KitBuild = 7
        WorkOrder = 8
    End Enum
    ''' <summary>
    ''' Only the name-based constructor sets this. The PartId constructor leaves it empty, so Load
    ''' calls the plain unit lookup with no default.
    ''' </summary>
    Private ActionType As System.Nullable(Of UoMActions)
#End Region

    Private Sub btnCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.Close()
    End Sub

    Private Sub btnCalc_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles btnCalc.Click
        ' The trimmed text is written back so that CDec parses the same text that IsNumeric
        ' checked.
        Me.txtQty.Text = Me.txtQty.Text.Trim
        If Not IsNumeric(Me.txtQty.Text) Then
            MsgBox("Quantity must be a number.", MsgBoxStyle.Information)
        Else
            If Me.dgUOMs.VisibleRowCount > 0 Then
                If dUomMultiplier <= 0 Then
                    MsgBox("Please Select a UoM to convert to.", MsgBoxStyle.Information)
                    Exit Sub
                End If
            Else
                'There are no UoMs so cancel
                MsgBox("There are no units of measure for this part to convert to.", MsgBoxStyle.Information)
                Exit Sub
            End If
            ' For example, entering 3 with a selected multiplier of 12 stores 36 in dUOM_Qty.
            dUOM_Qty = CDec(Me.txtQty.Text) * dUomMultiplier
            Me.Close()
        End If
    End Sub

    Private Sub frmUoMCalc_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        'Format the window
        SystemUtil.FormatWindow(Me)

        'Show the part name
        Me.lblPartName.Text = sPartName

        'Bind the UoM grid
        Dim dsPartUoms As DataSet

        If ActionType.HasValue Then
            ' Nullable ToString yields the enum member name, for example "Receiving", rather than
            ' its number.
            dsPartUoms = oPart.GetPartUnitOfMeasuresWithDefault(iPartID, ActionType.ToString, iDocDetailID)
        Else
            dsPartUoms = oPart.GetPartUnitOfMeasures(iPartID)
        End If

        If dsPartUoms.Tables.Count > 0 Then
            dgUOMs.DataSource = dsPartUoms.Tables(0)
            ' dgUOMs_CurrentCellChanged reads grid column index 2 as the multiplier, which is the
            ' third entry, UnitMultiplier, in this layout.
            SystemUtil.FormatDatagrid2("frmUoMCalc", "Table|RowNum:Line:30,UnitOfMeasure:UoMName:160,UnitMultiplier:Quantity:50", dgUOMs, Nothing, 50, Nothing, Nothing, Nothing)
        End If

        ' The second table's first row names the default unit. Every matching row in the first
        ' table is selected in turn, so if several match, the last one stays current.
        If ActionType.HasValue AndAlso dsPartUoms.Tables.Count >= 2 AndAlso dsPartUoms.Tables(1).Rows.Count >= 1 Then
            Dim defaultUoM As String = Nothing

            defaultUoM = dsPartUoms.Tables(1).Rows(0).Item("UnitOfMeasure")
            For i As Integer = 0 To dsPartUoms.Tables(0).Rows.Count - 1
                Dim currentRow As DataRow = dsPartUoms.Tables(0).Rows(i)
                If currentRow.Item("UnitOfMeasure") = defaultUoM Then
                    dgUOMs.Focus()
                    dgUOMs.CurrentRowIndex = i
                End If
            Next
        ElseIf dsPartUoms.Tables(0).Rows.Count = 1 Then
            dgUOMs.CurrentRowIndex = 0
        End If

        ' Called directly so the multiplier and prefilled quantity reflect the initial selection
        ' even if no cell-change event fired.
        dgUOMs_CurrentCellChanged(Nothing, Nothing)

        Me.txtQty.Focus()
        Me.txtQty.SelectAll()
    End Sub

    Public Sub New(ByVal PartName As String, Optional ByVal iDocumentName As String = Nothing, Optional ByVal iDocumentDetailID As Integer = -1, Optional ByVal ActionType As UoMActions = UoMActions.OrderPick)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        SystemUtil.PreFormatWindow(Me, menTop)

        iPartID = oPart.PartID(PartName)
        sPartName = PartName
        Me.ActionType = ActionType

        ' The default detail ID of -1 skips the lookup. In that case iDocDetailID stays 0, so
        ' dgUOMs_CurrentCellChanged never prefills txtQty.
        If iDocumentName <> Nothing And iDocumentDetailID >= 0 Then
            iDocDetailID = iDocumentDetailID
            'Get the document to display
            Dim dsTemp As DataSet = oDetail.SalesOrderDocument(iDocumentName)

            If dsTemp.Tables.Count > 0 Then
                For Each dr As DataRow In dsTemp.Tables(0).Rows
                    ' If several rows share the detail ID, the quantities from the last one are
                    ' kept.
                    If CType(dr.Item("DocumentDetailID"), Integer) = iDocumentDetailID Then
                        QuantityOrdered = CDec(dr.Item("QTY"))
                        QuantityPicked = CDec(dr.Item("QTYShipped"))
                    End If
                Next
            End If
        End If
    End Sub

    ''' <summary>
    ''' Unlike the other constructor, this one neither calls PreFormatWindow nor sets ActionType or
    ''' document quantities.
    ''' </summary>
    Public Sub New(ByVal PartId As Integer)
        ' This call is required by the Windows Form Designer.
        Me.InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.
        iPartID = PartId
        sPartName = oPart.PartName(PartId)
    End Sub

    Private Sub dgUOMs_CurrentCellChanged(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles dgUOMs.CurrentCellChanged
        If Me.dgUOMs.VisibleRowCount > 0 Then
            dUomMultiplier = CDec(Me.dgUOMs.Item(Me.dgUOMs.CurrentRowIndex, 2).ToString.Trim)
            'Get the correct amount of this part to pick
            If iDocDetailID > 0 Then
                If QuantityOrdered - QuantityPicked > 0 Then
                    ' The remaining quantity is expressed in whole selected units, rounded down.
                    ' For example, ordered 50, picked 14 and multiplier 12 gives 36 / 12 = 3.
                    Me.txtQty.Text = CInt(Math.Floor(CDbl((QuantityOrdered - QuantityPicked) / dUomMultiplier))).ToString
                Else
                    Me.txtQty.Text = "0"
                End If
            End If
        End If
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape behaves exactly like pressing Cancel.
        Call Me.btnCancel_Click(Nothing, Nothing)
    End Sub

    Private Sub txtQty_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtQty.KeyPress
        'If user press the Enter key or Return key
        If e.KeyChar = ChrW(Keys.Return) Then
            ' Marking the key as handled keeps the Enter character out of the text box before the
            ' calculation runs.
            e.Handled = True
            Call btnCalc_Click(Nothing, Nothing)
        End If
    End Sub
End Class
