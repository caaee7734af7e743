' Shows one attribute of a record in an edit form and writes the user's new value back through the
' support service. Each constructor only stores the object type, attribute ID and record IDs. The
' Load handler then fetches the record's attribute rows, finds the row for that attribute ID and
' shows a check box, drop-down or text box according to that row's flags. The row index and the
' Required and ConfirmLeaveBlank flags stay in fields, so SaveAndCloseMe can validate, read the
' visible control and then either insert a new value or update the existing one.
Option Explicit On 

Imports System.Windows.Forms

''' <summary>
'''   UI to edit the value of a single attribute on an object
''' </summary>
''' <remarks></remarks>
Public Class frmAttributeEditor
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

#Region "Variable Declarations"
    ''' <summary>
    ''' Top menu with only a Close button; its CloseOnly event closes the form without saving.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(TopMenu.Buttons.Close)
    Private myObjectName As String
    Private myAttributeID As Integer
    Private myRecordID As String
    ''' <summary>
    ''' Chooses the attribute query in Load: Nothing or empty uses GetAttributes2, any other value
    ''' uses GetAttributes3. It is also the record ID passed when a new value is inserted.
    ''' </summary>
    Private myDetailRecordID As String
    Private myAlternativeName As String

    ''' <summary>
    ''' Filled in Load and read again by SaveAndCloseMe, whose choice between insert and update
    ''' depends on the same row.
    ''' </summary>
    Private dsAttributes As DataSet
    ''' <summary>
    ''' Set only for drop-down and text attributes; a check box attribute leaves this and
    ''' ConfirmLeaveBlank False.
    ''' </summary>
    Private IsRequired As Boolean = False
    Private ConfirmLeaveBlank As Boolean = False
    ''' <summary>
    ''' Position in dsAttributes.Tables(0) of the row for myAttributeID; it keeps its default of 0
    ''' when no row matches.
    ''' </summary>
    Private iAttributeSelectedRowIndex As Integer

    Private oSupport As WELMETEC_Support.support = WS.Support
    Private mySelectedObjectType As AttributeReference.ObjectType

#End Region

#Region "Constructors"
    Public Sub New(ByVal AttbObjectName As String, _
                   ByVal AttbObjectType As AttributeReference.ObjectType, _
                   ByVal AttributeID As Integer, _
                   ByVal RecordID As String)

        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Add any initialization after the InitializeComponent() call.
        myObjectName = AttbObjectName
        mySelectedObjectType = AttbObjectType
        myAttributeID = AttributeID
        myRecordID = RecordID
        ' The Integer -1 becomes the string "-1", which is not empty, so a form built with this
        ' constructor loads through GetAttributes3 with "-1" as the detail ID.
        myDetailRecordID = -1
    End Sub
    Public Sub New(ByVal AttbObjectName As String, _
               ByVal AttbObjectType As AttributeReference.ObjectType, _
               ByVal AttributeID As Integer, _
               ByVal RecordID As String, _
               ByVal DetailRecordID As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Add any initialization after the InitializeComponent() call.
        myObjectName = AttbObjectName
        mySelectedObjectType = AttbObjectType
        myAttributeID = AttributeID
        myRecordID = RecordID
        myDetailRecordID = DetailRecordID
    End Sub
    Public Sub New(ByVal AttbObjectName As String, _
               ByVal AttbObjectType As AttributeReference.ObjectType, _
               ByVal AttributeID As Integer, _
               ByVal RecordID As String, _
               ByVal DetailRecordID As String, _
               ByVal AlternativeName As String)
        ' This call is required by the Windows Form Designer.
        InitializeComponent()
        SystemUtil.PreFormatWindow(Me, menTop)
        ' Add any initialization after the InitializeComponent() call.
        myObjectName = AttbObjectName
        mySelectedObjectType = AttbObjectType
        myAttributeID = AttributeID
        myRecordID = RecordID
        myDetailRecordID = DetailRecordID
        ' Only this constructor sets the alternative name, which Load shows instead of the object
        ' name for Wave objects.
        myAlternativeName = AlternativeName
    End Sub
#End Region

#Region "Form Events"
    Private Sub frmAttributeEditor_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
        Cursor.Current = Cursors.WaitCursor
        Try
            SystemUtil.FormatWindow(Me)

            If (String.IsNullOrEmpty(myDetailRecordID)) Then
                dsAttributes = oSupport.GetAttributes2(mySelectedObjectType.ToString(), myRecordID)
            Else
                dsAttributes = oSupport.GetAttributes3(mySelectedObjectType.ToString, myRecordID, myDetailRecordID)
            End If

            'Identify the index where the current item exists in the array
            Dim counter As Integer = 0

            ' For Each gives no index, so counter tracks the row position. If the third row
            ' matches, counter is 2 at that point and the loop exits with that index.
            For Each itemRow As DataRow In dsAttributes.Tables(0).Rows
                If (CInt(itemRow("AttributeID")) = myAttributeID) Then
                    iAttributeSelectedRowIndex = counter
                    Exit For
                Else
                    counter = counter + 1
                End If
            Next

            'Find the attribute matching the given AttributeID [myAttributeID]
            lblAttributeName.Text = dsAttributes.Tables(0).Rows(iAttributeSelectedRowIndex)("Attb Name").ToString()
            If mySelectedObjectType = AttributeReference.ObjectType.Wave Then
                lblObjectName.Text = myAlternativeName
            Else
                lblObjectName.Text = myObjectName
            End If


            'Define attribute edit box, depending on type of the attribute object
            With dsAttributes.Tables(0).Rows(iAttributeSelectedRowIndex)
                ' The flags are tested in order: IsCheckBox, then IsDropDown, then the text box
                ' for everything else. A row flagged as both check box and drop-down therefore
                ' shows the check box. ReadOnly only disables the control; the stored value is
                ' still shown.
                If (CBool(.Item("IsCheckBox"))) Then
                    If (CBool(.Item("ReadOnly"))) Then
                        cbAttribute.Enabled = False
                    Else
                        cbAttribute.Enabled = True
                    End If
                    cbAttribute.Text = lblAttributeName.Text
                    cbAttribute.Visible = True
                    cbAttribute.BringToFront()
                    If Not (.Item("Attb Value") Is DBNull.Value) Then
                        Try
                            ' Relies on converting the stored text, such as "True", to Boolean.
                            ' Text that does not convert shows its error and leaves the check box
                            ' as it was.
                            cbAttribute.Checked = .Item("Attb Value").ToString
                        Catch ex As Exception
                            MsgBox(ex.Message)
                        End Try
                    End If

                ElseIf (CBool(.Item("IsDropDown"))) Then
                    If (CBool(.Item("ReadOnly"))) Then
                        ddAttribute.Enabled = False
                    Else
                        ddAttribute.Enabled = True
                    End If
                    ddAttribute.Visible = True
                    ddAttribute.BringToFront()
                    ConfirmLeaveBlank = CBool(.Item("ConfirmLeaveBlank"))
                    IsRequired = CBool(.Item("Required"))

                    ' Options come from a separate query for this attribute. ValueMember is the
                    ' AttributeValueID that a save stores, and DisplayMember is the text the user
                    ' sees.
                    Dim attributeValueDataSet As DataSet = oSupport.GetAttributeDDValues(myAttributeID)
                    ddAttribute.DataSource = attributeValueDataSet.Tables(0)
                    ddAttribute.ValueMember = "AttributeValueID"
                    ddAttribute.DisplayMember = "ValueOption"

                    Try
                        If Not (.Item("Attb Value") Is DBNull.Value) Then
                            ' A stored value is matched by its display text. When none is stored,
                            ' the default value ID selects the option by ID instead.
                            ddAttribute.Text = .Item("Attb Value").ToString
                        ElseIf Not (.Item("DefaultAttributeValueID") Is DBNull.Value) Then
                            ddAttribute.SelectedValue = CType(.Item("DefaultAttributeValueID"), Integer)
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                Else
                    If (CBool(.Item("ReadOnly"))) Then
                        txtAttribute.Enabled = False
                    Else
                        txtAttribute.Enabled = True
                    End If
                    txtAttribute.Visible = True
                    txtAttribute.BringToFront()
                    ConfirmLeaveBlank = CBool(.Item("ConfirmLeaveBlank"))
                    IsRequired = CBool(.Item("Required"))
                    Try
                        If Not (.Item("Attb Value") Is DBNull.Value) Then
                            txtAttribute.Text = .Item("Attb Value").ToString
                        End If
                    Catch ex As Exception
                        MsgBox(ex.Message)
                    End Try
                End If
            End With
        Catch ex As Exception
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(ex.Message)
        Finally
            Cursor.Current = Cursors.Default
        End Try
    End Sub
#End Region

#Region "Helper Events"
    Private Sub cmdCancel_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdCancel.Click
        Me.Close()
    End Sub

    Private Sub cmdSaveValue_Click(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles cmdSaveValue.Click
        SaveAndCloseMe()
    End Sub



    Private Sub SaveAndCloseMe()
        Cursor.Current = Cursors.WaitCursor
        ' A value counts as missing only when both the drop-down text and the text box text are
        ' empty. Both are tested whichever control is visible.
        Try
            'Check Validations First
            If (IsRequired AndAlso (ddAttribute.Text.Length = 0 And txtAttribute.Text.Length = 0)) Then
                MsgBox("Value Is Required")
                Exit Sub
            End If
            If (ConfirmLeaveBlank AndAlso (ddAttribute.Text.Length = 0 And txtAttribute.Text.Length = 0)) Then
                ' Answering No returns before anything is saved, so the user can keep editing.
                If (MsgBox("Value is blank, are you sure?", MsgBoxStyle.YesNo) = MsgBoxResult.No) Then Exit Sub
            End If
            Dim strNewValue As String = ""
            ' -1 means no drop-down value. Only a value of 0 or more is saved through the value-ID
            ' arguments; otherwise strNewValue is saved as text.
            Dim intNewValue As Integer = -1

            'Get the new value depending on the object type
            If cbAttribute.Visible Then
                If (cbAttribute.Checked = True) Then
                    strNewValue = "True"
                Else
                    strNewValue = "False"
                End If
            ElseIf txtAttribute.Visible Then
                ' Longer text is cut to its first 255 characters; 300 typed characters are saved
                ' as characters 0 to 254.
                If txtAttribute.Text.Length > 255 Then
                    strNewValue = txtAttribute.Text.Substring(0, 255)
                Else
                    strNewValue = txtAttribute.Text
                End If
            Else
                ' SelectedValue holds an AttributeValueID from the bound table. With nothing
                ' selected, intNewValue stays -1 and the empty strNewValue is saved as text.
                If ddAttribute.SelectedValue IsNot Nothing Then intNewValue = ddAttribute.SelectedValue
            End If

            'Now save to the current AttributeValueID, if it exists
            If dsAttributes.Tables(0).Rows(iAttributeSelectedRowIndex).Item("Attb Value") Is DBNull.Value Then
                'Do an insert
                If (intNewValue >= 0) Then
                    ' A DBNull Attb Value in the loaded row means no value record exists yet, so
                    ' one is inserted under myDetailRecordID. A value ID goes in the last argument
                    ' with Nothing as text, and a text value is passed with 0 as the ID.
                    oSupport.AttributeDetailsValueInsert(myAttributeID, myDetailRecordID, Nothing, intNewValue)
                Else
                    oSupport.AttributeDetailsValueInsert(myAttributeID, myDetailRecordID, strNewValue, 0)
                End If

            Else
                'Just do the update
                Dim lngAttributeDetailID As Integer = dsAttributes.Tables(0).Rows(iAttributeSelectedRowIndex).Item("AttributeDetailID")
                ' An existing value is updated through the row's AttributeDetailID, so the row
                ' chosen in Load decides which record changes.
                If (intNewValue >= 0) Then
                    oSupport.AttributeDetailsValueUpdate(lngAttributeDetailID, Nothing, intNewValue)
                Else
                    oSupport.AttributeDetailsValueUpdate(lngAttributeDetailID, strNewValue, 0)
                End If
            End If

        Catch ex As Exception
            SystemUtil.PlaySound(BAD_SOUND)
            MsgBox(ex.Message)
            Exit Sub
        Finally
            Cursor.Current = Cursors.Default
        End Try
        ' Runs after the Try block, so the form closes only when the save succeeds. The
        ' validation exits and a failed save leave it open.
        Me.Close()
    End Sub

#End Region

    Private Sub txtAttribute_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtAttribute.GotFocus
        ' Selecting all text on focus lets new typing replace the old value at once.
        txtAttribute.SelectAll()
    End Sub

    Private Sub txtAttribute_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtAttribute.KeyPress
        ' Enter (character 13) saves and closes, and setting Handled keeps the key from reaching
        ' the text box.
        If (e.KeyChar = ChrW(13)) Then SaveAndCloseMe() : e.Handled = True
    End Sub


    Private Sub menTop_CloseOnly() Handles menTop.CloseOnly
        Me.Close()
    End Sub

    Protected Sub frm_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles Me.KeyPress
        ' Form key presses are passed to SystemUtil.CallFormKeyDown with the form cast to
        ' frmBaseInterface.
        SystemUtil.CallFormKeyDown(CType(Me, frmBaseInterface), e)
    End Sub

    Protected Sub FormEscape() Implements frmBaseInterface.FormEscape
        ' Escape closes through the same handler as the menu's Close button, so both exits leave
        ' without saving.
        menTop_CloseOnly()
    End Sub


End Class
