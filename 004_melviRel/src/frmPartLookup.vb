''' <summary>
''' Dialog that looks up a part by its ref through the parts web service. On OK it writes the part's
''' ID or name into ctlResult and returns DialogResult OK. Otherwise it returns Cancel.
''' </summary>
Public Class frmPartLookup : Inherits Form : Implements frmBaseInterface

    '******************************************
    '*******   this form will be passed a control object to
    '*******   place the lookup result into.

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    '***  variable to hold the control that this form will send results to
    Public ctlResult As Control

    '***   tinker to add receiving a partID only

    Public bUsePartID As Boolean = False
    ''' <summary>
    ''' If both flags are set, PartName wins because it is written second. If neither is set,
    ''' ctlResult is left untouched even on OK.
    ''' </summary>
    Public bUsePartName As Boolean = False


    ''' <summary>
    ''' Nothing until the first lookup reaches the service. btnOK_Click reads only the first row.
    ''' </summary>
    Private dsResult As DataSet

    Private oWSPart As WELMETEC_Parts.parts = WS.Parts


    Public Sub New()
        MyBase.new()

        'This call is required by the Windows Form Designer.
        InitializeComponent()


        '  we call the PreFormatWindow method, telling it we want the close menu option.
        SystemUtil.PreFormatWindow(Me, menTop)
    End Sub

    ''' <summary>
    ''' Any colour other than Good_GREEN is shown red.
    ''' </summary>
    Private Sub SetMessage(ByVal strMessage As String, ByVal iColor As modCommonVariables.MessageColor)
        lblMessage.Text = strMessage

        If iColor = MessageColor.Good_GREEN Then
            lblMessage.ForeColor = modCommonVariables.LabelColor.GREEN
        Else
            lblMessage.ForeColor = modCommonVariables.LabelColor.RED
        End If
    End Sub

    Private Sub frmPartLookup_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load

        '  we want to apply the consistent form class configuration, so we call the
        '  FormatDialog method of SystemUtil
        SystemUtil.FormatDialog(Me)


        txtRef.Focus()  '****   set the cursor focus

    End Sub


    Private Sub btnLookup_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnLookup.Click

        txtPartName.Text = ""  '***  clear display
        ' An empty ref never reaches the web service.
        If txtRef.Text = "" Then
            '***  message box says first enter something in the ref box
            SetMessage("Invalid ref.", MessageColor.Bad_RED)
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            txtRef.Focus()
            Exit Sub
        End If

        ' Starts empty. Nothing or empty after the call is read as success.
        Dim strError As String = ""

        '*******  go to webservice and look for part 

        dsResult = oWSPart.PartLookup(txtRef.Text, strError)

        '******   we will get back an empty dataset if no records were found, 
        '******          and possibly an error_flag set in the error parm
        If strError Is Nothing Or strError = "" Then
            '****  no error passed back, so we have a result
            '***  fill and display part name

            If dsResult.Tables(0).Rows.Count < 1 Then
                SetMessage("No part found.", MessageColor.Bad_RED)
                SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
                txtRef.Focus()
                Exit Sub
            End If

            txtPartName.Text = dsResult.Tables(0).Rows(0)("PartName")
            SetMessage("Part Found", MessageColor.Good_GREEN)
            SystemUtil.PlaySound(modCommonVariables.GOOD_SOUND)
        Else
            '*********   if error found, display the error message and 
            '******      return false (part not found)

            SetMessage(strError, MessageColor.Bad_RED)
            SystemUtil.PlaySound(modCommonVariables.BAD_SOUND)
            txtRef.Focus()

        End If
    End Sub


    ''' <summary>
    ''' OK with no lookup, or with zero rows, closes the dialog as Cancel rather than leaving it
    ''' open.
    ''' </summary>
    Private Sub btnOK_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnOK.Click
        '****  when this button is clicked, check to see if a part was found
        '****    and OK the form. if not, alert the user that they must 
        '****     Cancel or deliver a valid part.

        If dsResult Is Nothing Then
            MsgBox("No part found.", MsgBoxStyle.OkOnly)

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()

            Exit Sub
        End If


        If dsResult.Tables(0).Rows.Count < 1 Then

            MsgBox("No part found.", MsgBoxStyle.OkOnly)

            Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
            Me.Close()
            Exit Sub
        End If


        If bUsePartID Then ctlResult.Text = dsResult.Tables(0).Rows(0)("PartID")
        If bUsePartName Then ctlResult.Text = dsResult.Tables(0).Rows(0)("PartName")

        '*****   finally close the form and return true
        Me.DialogResult = System.Windows.Forms.DialogResult.OK
        Me.Close()

    End Sub


    Private Sub btnCancel_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles btnCancel.Click
        Me.DialogResult = System.Windows.Forms.DialogResult.Cancel
        Me.Close()
    End Sub



    Private Sub txtRef_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtRef.KeyPress
        ' Enter in the ref box runs the lookup. Handled keeps the key's default handling from
        ' running.
        If e.KeyChar = Chr(Keys.Enter) Then
            ' The handler uses neither sender nor e, so Nothing is passed for both.
            btnLookup_Click(Nothing, Nothing)
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' KeyPreview is on, so keys typed in any control reach this first.
    ''' </summary>
    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
        SystemUtil.CallFormKeyDown(Me, e)
    End Sub

    ''' <summary>
    ''' Escape takes the same path as the Cancel button.
    ''' </summary>
    Public Sub FormEscape() Implements frmBaseInterface.FormEscape
        btnCancel_Click(Nothing, Nothing)
    End Sub

End Class
