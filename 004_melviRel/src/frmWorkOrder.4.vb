' Drives the work order form's load, toolbar Done and refresh-all events. On load it positions the
' form, draws the picture buttons and optionally shows the add-line button. It then opens the
' named work order or runs the load-work-order button handler.
Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region " Windows Form Designer generated code "

#End Region

#Region "Declarations"
#End Region

#Region "Form Events"
    Private Sub frmWorkOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Top = frmSplash._Top
        Left = frmSplash._Left
        btnLoadWO.Top = 286

        picLookup.Image = DrawLookup()
        picRefresh.Image = DrawRefresh()
        picRefreshAll.Image = DrawRefresh()

        ' Only the exact spellings "True" and "true" show the button; any other value leaves it
        ' hidden.
        If Settings("APP_ALLOW_ADD_WOLINE") = "True" OrElse Settings("APP_ALLOW_ADD_WOLINE") = "true" Then
            btnAddDetail.Visible = True
        End If

        If Not String.IsNullOrEmpty(WorkOrderName) Then
            Open(WorkOrderName)
        Else
            ' The click handler is invoked directly, with Nothing for both sender and event args.
            Me.btnLoadWO_Click(Nothing, Nothing)
        End If

    End Sub

    Private Sub menTop_Done() Handles menTop.Done
        ' Done closes the form only while the tab control is disabled; otherwise it stays open and
        ' is reset through SetupForm(Nothing).
        If Not TabControl1.Enabled Then
            Close()
        Else
            SetupForm(Nothing)
        End If
    End Sub

    Private Sub picRefreshALL_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles picRefreshAll.Click
        ' Refetches the data for the current WorkOrderName and rebuilds the form from it.
        SetupForm(oWorkOrder.RetrieveWorkOrderData(WorkOrderName))

    End Sub

#End Region


End Class
