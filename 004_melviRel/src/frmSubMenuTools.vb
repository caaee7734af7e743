' Shows a tools submenu whose list items open child forms, with a highlight label that tracks the
' keyboard row. Selecting an item first tries to refocus the child form already held in frm; only
' when that fails (frm is Nothing) does the Catch block look up the item by its text and open a
' new form. Up and Down move iMenuPosition and the label, and Enter copies it into the list's
' selection, which runs the same selection handler. The frm.Closed handler clears frm so the next
' selection opens a form again.
Partial Public Class frmSubMenuTools
  Implements frmBaseInterface

  Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
  ''' <summary>
  ''' Child form opened from this menu; it is Nothing when none is open.
  ''' </summary>
  Friend WithEvents frm As System.Windows.Forms.Form
  ''' <summary>
  ''' Zero-based row of the highlight label, kept between 0 and the last item index by the arrow
  ''' keys.
  ''' </summary>
  Private iMenuPosition As Int32 = 0

  Public Sub New()
    MyBase.New()
    InitializeComponent()

    SystemUtil.PreFormatWindow(Me, menTop)
    SetMenuPosition()
    Me.BackColor = Color.FromArgb(99, 100, 102)
  End Sub


  Private Sub frmSubMenuTools_Load(ByVal sender As System.Object, ByVal e As System.EventArgs) Handles MyBase.Load
    ' Lets the form see arrow and Enter keys before the list handles them.
    Me.KeyPreview = True
    SystemUtil.FormatWindow(Me)
    ApplyScreenSecurity()
    ListItem1.ForeColor = Color.White

  End Sub
  Private Sub listBoxMenu_SelectedIndexChanged(ByVal sender As Object, ByVal e As System.EventArgs) Handles listBoxMenu.SelectedIndexChanged
    Cursor.Current = Cursors.WaitCursor

    'Exit Here if nothing selected
    If listBoxMenu.SelectedIndex < 0 Then
      Cursor.Current = Cursors.Default
      Return
    End If


    Try
      ' Throws when frm is Nothing, so the Catch below does the real menu dispatch, while an open
      ' child is only brought forward.
      frm.Focus()
      Dim bkColor As Color = frm.BackColor
      ' Resets the selection so the same item can be picked again; a negative index leaves at the
      ' guard above.
      listBoxMenu.SelectedIndex = -2
      Cursor.Current = Cursors.Default
    Catch ex As Exception
      'This should probably done better, but it works for now
      If listBoxMenu.SelectedIndex >= 0 Then

        'sometimes page gets called twice (works fine otherwise), thus if the user clicks it the second time,
        'the form has already changed in the frm_Close handler (the frm object will be null ), and thus the index is off.

        If listBoxMenu.SelectedIndex >= listBoxMenu.Items.Count Then
          listBoxMenu.SelectedIndex = -2
          Cursor.Current = Cursors.Default
          Return
        End If


        iMenuPosition = listBoxMenu.SelectedIndex
        SetMenuPosition()
        Dim thisListItem As ListItem = CType(listBoxMenu.Items(listBoxMenu.SelectedIndex), ListItem)

        'don't want to allow anything that is not defined (disabled) to stop Updating here
        If (thisListItem.ForeColor.R = Color.Gray.R AndAlso _
          thisListItem.ForeColor.G = Color.Gray.G AndAlso _
          thisListItem.ForeColor.B = Color.Gray.B) Then
          listBoxMenu.SelectedIndex = -2
          Cursor.Current = Cursors.Default
          Return
        End If

        ' Matching is on the exact item text, so text that matches no case just resets the
        ' selection.
        Select Case thisListItem.Text
          Case "Return To Last Menu"
            Cursor.Current = Cursors.Default
            Me.Close()
            Return

          Case "Label Printing"
            ' Assigning the WithEvents field hooks this form's Closed event to frm_Closed.
            frm = New frmPrintLabel()
            frm.Show()
          Case "Mass Label Printing"
            frm = New frmSubMenuMassPrint()
            frm.Show()

          Case "Lookup"
            frm = New frmLookup()
            frm.Show()
          Case "Settings"
            frm = New frmPrinterSettings()
            frm.Show()
          Case "Device Update"
            If MsgBox("Check for updates?", MsgBoxStyle.YesNo) = MsgBoxResult.Yes Then
              Common.Update2()
              If IsDisposed Then Return ' the install ended the program: its forms are gone
            End If
        End Select

        'set selection
        listBoxMenu.SelectedIndex = -2
      End If
      Cursor.Current = Cursors.Default
    End Try
  End Sub
  Private Sub frmSubMenuTools_Activated(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Activated
    Try
      ' The empty Catch swallows the error raised when no child form is open.
      If Me.Focused Then
        frm.BringToFront()
      End If
    Catch
    End Try
  End Sub

  Private Sub frm_Closed(ByVal sender As Object, ByVal e As System.EventArgs) Handles frm.Closed
    ' Clearing frm makes the next selection go through the Catch dispatch and open a new form.
    frm = Nothing
  End Sub

  Private Sub SetMenuPosition()
    Me.lblSelect.Visible = True
    ' Rows are 40 pixels apart below a 60-pixel offset, so row 2 sits at 140.
    Me.lblSelect.Top = 40 * iMenuPosition + 60
    Me.lblSelect.Left = 0
  End Sub
  Private Sub frmSubMenuTools_KeyDown(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyEventArgs) Handles MyBase.KeyDown
    If e.KeyCode = Keys.Down Then
      iMenuPosition = iMenuPosition + 1
      ' With five items, Down at row 4 gives 5, which plays the sound and returns to 4.
      If iMenuPosition > listBoxMenu.Items.Count - 1 Then
        SystemUtil.PlaySound(BAD_SOUND)
        iMenuPosition = iMenuPosition - 1
      End If
      SetMenuPosition()
      e.Handled = True

    ElseIf e.KeyCode = Keys.Up Then
      iMenuPosition = iMenuPosition - 1
      If iMenuPosition < 0 Then
        SystemUtil.PlaySound(BAD_SOUND)
        iMenuPosition = 0
      End If
      SetMenuPosition()
      e.Handled = True

    ElseIf e.KeyCode = Keys.Enter Then
      If iMenuPosition = -1 Then
        SystemUtil.PlaySound(BAD_SOUND)
      End If
      ' Setting the index raises SelectedIndexChanged, which opens the highlighted item.
      listBoxMenu.SelectedIndex = iMenuPosition
    End If
  End Sub

  Private Sub frmSubMenuTools_Deactivate(ByVal sender As Object, ByVal e As System.EventArgs) Handles MyBase.Deactivate

  End Sub

  Protected Sub frm_KeyPress(ByVal sender As System.Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles MyBase.KeyPress
    ' Hands key presses to the shared form key handler.
    SystemUtil.CallFormKeyDown(Me, e)
  End Sub


  Public Sub FormEscape() Implements frmBaseInterface.FormEscape


    Me.Close()
  End Sub

End Class
