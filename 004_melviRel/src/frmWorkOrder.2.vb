Imports System.Windows.Forms
Imports System.Math

Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' WS.WorkOrder() is called once per form instance. It runs when the field initializers do,
    ''' after MyBase.New() and before InitializeComponent.
    ''' </summary>
    Private oWorkOrder As WELMETEC_WorkOrder.work_orders = WS.WorkOrder()
    Private WorkOrderID As Integer = -1
    Private iCurrentWorkOrderStatusID As Integer = -1
    Private iPreviousScrollValue As Integer = 0

    ''' <summary>
    ''' Loads the order by name and fills the form. Any exception from retrieving or setting up is
    ''' shown as an information message and not rethrown, so callers never see a failure and the
    ''' form is not closed here.
    ''' </summary>
    Public Sub Open(ByVal WorkOrderName As String)
        Try
            ' If the retrieval throws, SetupForm is not called and the controls keep whatever they
            ' held before.
            SetupForm(oWorkOrder.RetrieveWorkOrderData(WorkOrderName))
        Catch ex As Exception
            modCommonVariables.MsgBox(ex.Message, MsgBoxStyle.Information)
        End Try
    End Sub

#Region " Windows Form Designer generated code "

    Public Sub New()
        MyBase.New()

        'This call is required by the Windows Form Designer.
        InitializeComponent()

        'Add any initialization after the InitializeComponent() call
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

#End Region
End Class
