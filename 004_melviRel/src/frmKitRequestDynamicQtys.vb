' Builds a dialog that lists each part's dynamic quantity for one kit request, as fetched from the
' asset-tracking service, with one stacked label-and-textbox row per part. The constructor fetches
' the quantities, and Load lays out a 45-pixel row per part, pushing the Done button down with
' each row. Done checks every box against its optional min and max and closes with OK only if all
' pass. The caller then calls SaveAndGetQtys to write each value back and get the values keyed by
' part ID. Escape closes with Cancel without saving.
Partial Public Class frmKitRequestDynamicQtys
    Implements frmBaseInterface

    Private oWS As WELMETEC_AssetTracking.AssetTracking
    Private oPart As WELMETEC_Parts.parts
    Private _kitRequestID As Integer
    ''' <summary>
    ''' Top-left of the next row; it starts at (0,0) and moves down 45 pixels for each part added.
    ''' </summary>
    Private _drawingAtPoint As System.Drawing.Point
    Private _lstDynQtys() As WELMETEC_AssetTracking.DynamicQtyInfo
    Private _lstTxtBoxes As List(Of TextBox)
    Private btnDone As System.Windows.Forms.Button

    Public Sub New(ByVal KitRequestID As Integer)
        InitializeComponent()
        menTop = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
        oWS = WS.AssetTracking()
        _kitRequestID = KitRequestID
        _lstDynQtys = oWS.GetAllKitPartDynamicQtys(KitRequestID)
        _lstTxtBoxes = New List(Of TextBox)
    End Sub

    Private Sub frmKitRequestDynamicQtys_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        SystemUtil.PreFormatWindow(Me, menTop)

        'the button
        btnDone = New Button
        With btnDone
            .Text = "Done"
            ' The button is placed before any rows exist, 65 pixels below the drawing point (a
            ' 45-pixel row plus a 20-pixel gap). AddControls then moves it down 45 per row, so
            ' with three parts it ends at Y 200.
            .Location = New System.Drawing.Point(60, _drawingAtPoint.Y + 45 + 20)
            .Size = New System.Drawing.Size(120, 35)
        End With
        Me.Controls.Add(btnDone)
        AddHandler btnDone.Click, AddressOf btnDone_Click

        ' A null or empty list leaves only the Done button, which then closes with OK at once
        ' because there are no boxes to check.
        If (Not _lstDynQtys Is Nothing AndAlso _lstDynQtys.Length > 0) Then
            For Each dynQty As WELMETEC_AssetTracking.DynamicQtyInfo In _lstDynQtys
                AddControls(dynQty)
            Next
        End If

        Cursor.Current = Cursors.Default
    End Sub

    Private Sub AddControls(ByVal QtyInfo As WELMETEC_AssetTracking.DynamicQtyInfo)
        Dim panel As New Panel
        With panel
            .Location = _drawingAtPoint
            .Size = New Drawing.Size(200, 45)
        End With
        Me.Controls.Add(panel)


        Dim lblPartName As New Label
        lblPartName.Text = QtyInfo.PartName
        If (QtyInfo.HasMinQty OrElse QtyInfo.HasMaxQty) Then
            lblPartName.Text &= " ("
            If (QtyInfo.HasMinQty) Then
                lblPartName.Text &= String.Format(" Min: {0}", QtyInfo.MinQty)
            End If

            If (QtyInfo.HasMaxQty) Then
                lblPartName.Text &= String.Format(" Max: {0}", QtyInfo.MaxQty)
            End If
            lblPartName.Text &= " )"
        End If

        With lblPartName
            .Location = New Point(0, 0)
            .Size = New Size(200, 18)
        End With
        panel.Controls.Add(lblPartName)

        Dim txtBox As New TextBox
        ' A previously chosen quantity wins over the usual one. If neither exists, the box stays
        ' empty and fails the numeric check until it is filled.
        If (QtyInfo.HasChosenQty) Then
            txtBox.Text = CStr(QtyInfo.ChosenQty)
        ElseIf (QtyInfo.HasUsualQty) Then
            txtBox.Text = CStr(QtyInfo.UsualQty)
        End If

        With txtBox
            .Location = New Point(0, 20)
            .Size = New Drawing.Size(200, 23)
        End With
        txtBox.Name = "txt" & CStr(QtyInfo.PartID)
        ' The Tag carries the part's info so validation and saving can read the part ID and limits
        ' from the box itself.
        txtBox.Tag = QtyInfo
        panel.Controls.Add(txtBox)

        _lstTxtBoxes.Add(txtBox)

        _drawingAtPoint.Offset(0, 45)

        btnDone.Location = New System.Drawing.Point(btnDone.Location.X, btnDone.Location.Y + 45)

    End Sub

    ''' <summary>
    ''' Assumes every box holds a number, as ValidateQty enforces before OK, because CDec and
    ''' Double.Parse throw on non-numeric text.
    ''' </summary>
    Public Function SaveAndGetQtys() As Hashtable
        Cursor.Current = Cursors.WaitCursor

        Dim htQtys As New Hashtable

        Dim qtyInfo As WELMETEC_AssetTracking.DynamicQtyInfo
        For Each txtBox As TextBox In _lstTxtBoxes
            qtyInfo = CType(txtBox.Tag, WELMETEC_AssetTracking.DynamicQtyInfo)
            ' Each value is sent to the service one call at a time, in row order, and then stored
            ' in the table as a Double keyed by part ID.
            oWS.SetKitRequestDynamicQty(_kitRequestID, qtyInfo.PartID, CDec(txtBox.Text))
            htQtys(qtyInfo.PartID) = Double.Parse(txtBox.Text)
        Next
        Cursor.Current = Cursors.Default
        Return htQtys
    End Function

    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        DialogResult = Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub

    Private Sub btnDone_Click(ByVal sender As Object, ByVal e As System.EventArgs)
        For Each txtBox As TextBox In _lstTxtBoxes
            ' Stops at the first invalid box, after its message has shown, and leaves the dialog
            ' open for correction.
            If (Not ValidateQty(txtBox)) Then
                Exit Sub
            End If
        Next

        DialogResult = Windows.Forms.DialogResult.OK
        Me.Close()
    End Sub

    Private Function ValidateQty(ByVal txt As TextBox) As Boolean
        Dim qtyInfo As WELMETEC_AssetTracking.DynamicQtyInfo = CType(txt.Tag, WELMETEC_AssetTracking.DynamicQtyInfo)

        If (Not IsNumeric(txt.Text)) Then
            MsgBox(String.Format("Qty of {0} must be numeric!", qtyInfo.PartName))
            Return False
        End If

        Dim qty As Double = Double.Parse(txt.Text)
        ' Bounds are inclusive: with MinQty 2, entering 2 passes and 1 is rejected.
        If (qtyInfo.HasMinQty AndAlso qty < qtyInfo.MinQty) Then
            MsgBox(String.Format("Qty of {0} must be greater than {1}!", qtyInfo.PartName, qtyInfo.MinQty))
            Return False
        End If

        If (qtyInfo.HasMaxQty AndAlso qty > qtyInfo.MaxQty) Then
            MsgBox(String.Format("Qty of {0} must be less than {1}!", qtyInfo.PartName, qtyInfo.MaxQty))
            Return False
        End If

        Return True
    End Function

End Class
