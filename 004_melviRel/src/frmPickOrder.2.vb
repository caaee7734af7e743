' Sets up the order-picking form on load by formatting the grid and window and drawing the refresh
' and lookup icons. It then reads settings into flags that decide which buttons show and how
' picking behaves. Settings read through Try blocks leave the flag or button unchanged if the
' lookup throws. A passed-in document number is put into the order box.
Imports melviRel.SystemUtil

Partial Public Class frmPickOrder
    Inherits System.Windows.Forms.Form ' 2006031
    Implements frmBaseInterface

    Private Sub frmPickOrder_Load(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Load
        FormatDatagrid(Me.GetType.Name, dgSalesDetail)
        FormatWindow(Me)
        txtORD.Focus()
        ' 2006031
        picRefresh.Image = Common.DrawRefresh()
        picLookup.Image = Common.DrawLookup()
        picORDLookup.Image = Common.DrawLookup()
        ' 2006031
        Dim bADD_SOL_LINE As Boolean = False
        Try
            If Settings("APP_ALLOW_ADD_SOLINE").ToLower = "true" Then
                bADD_SOL_LINE = True
            End If
        Catch ex As Exception

        End Try
        Try
            ' The detail button is hidden unless the setting equals "true" in any letter case.
            If Settings("SHOW_ORDER_PICK_DET_BUTTON").ToLower <> "true" Then
                btnDetail.Visible = False
            End If
        Catch ex As Exception

        End Try
        ' 2006024
        Try
            If Settings("ALLOW_PICK_TO_CONTAINER").ToLower = "true" Then
                bALLOW_PICK_TO_CONTAINER = True
            End If
        Catch ex As Exception

        End Try
        ' 2006024
        If bADD_SOL_LINE = True Then
            btnAddLine.Visible = True
        End If
        bALLOW_CUSTOM_ALLOW_CARTONS = Settings.GetAsBoolean("ALLOW_CUSTOM_ALLOW_CARTONS", False)
        bORDER_PICK_PRINT_ALL_CARTONS = Settings.GetAsBoolean("ORDER_PICK_PRINT_ALL_CARTONS", False)

        ToggleCartonsDisplay()


        If String.IsNullOrEmpty(DocNumber) = False Then
            txtORD.Text = DocNumber
            txtORD.Focus()
        End If

        Dim sTmp As String = Settings("ORDER_PICK_LOAD_BINS")
        ' An empty value means bins are loaded by default.
        If String.IsNullOrEmpty(sTmp) = True Then sTmp = System.Convert.ToString(True)
        bLoadBins = System.Convert.ToBoolean(sTmp)

        Dim sTmp2 As String = Settings("ORDER_PICK_LOAD_BINS_DETAIL")
        ' An empty value leaves bin-detail loading off.
        If String.IsNullOrEmpty(sTmp2) = True Then sTmp2 = System.Convert.ToString(False)
        bLoadBinsDetailSettingVal = System.Convert.ToBoolean(sTmp2)

        Dim stmp3 As String = Settings("REQUIRE_CARTON")
        ' An empty value means no carton is required.
        If String.IsNullOrEmpty(stmp3) = True Then stmp3 = System.Convert.ToString(False)
        bRequireCarton = System.Convert.ToBoolean(stmp3)

        ' Any value other than "true", in any case, turns the scan requirement off.
        ORDERPICK_REQUIRE_SCAN = (Settings("ORDERPICK_REQUIRE_SCAN").ToLower = "true")

        dirtyPart = True

    End Sub

End Class
