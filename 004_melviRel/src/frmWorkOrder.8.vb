' Handles keyboard navigation and focus-time positioning for a block of optional custom entry
' fields on the work order form. Pressing Enter in a field moves focus to the first later field
' that is visible at that moment. The order is fixed: txtCustom5 through txtCustom20, then
' txtCustomNumber1 through txtCustomNumber4, and finally btnSaveInfo when no field remains. Each
' field reached this way also has its text selected. Each GotFocus handler passes MoveOnFocus the
' top of the field's caption label and the bottom of its box. Visibility is read on every key
' press, so showing or hiding fields at run time changes the route without further work.
Option Strict Off
Option Explicit On
Imports topEat.CustomControls
Imports OpenNETCF.Net
Imports OpenNETCF.Net.NetworkInformation
Imports OpenNETCF
Imports OpenNETCF.Net.Configuration
Imports agsXMPP.protocol.client
Imports agsXMPP

Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface


    ''' <summary>
    ''' Enter in txtCustom4 starts the chain at txtCustom5. Each later handler repeats this cascade
    ''' with its leading cases removed. A field added to the sequence therefore has to be inserted
    ''' at the matching position in every earlier handler, or Enter will jump past it.
    ''' </summary>
    Private Sub txtCustom4_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom4.KeyPress
        ' KeyChar 13 is the carriage return that the Enter key produces. Every other key skips
        ' this block and reaches the text box as normal typing.
        If Asc(e.KeyChar) = 13 Then
            ' Select Case True tests the cases from top to bottom and runs only the first one
            ' whose expression is True, so the case order is the navigation order and hidden
            ' fields are skipped. Example: with txtCustom5 and txtCustom6 hidden and txtCustom7
            ' shown, the tests give False, False, True and txtCustom7 gets focus.
            Select Case True
                Case txtCustom5.Visible
                    txtCustom5.Focus()
                    ' SelectAll after Focus highlights the value the field already holds, so
                    ' typing replaces a loaded value instead of adding to it.
                    txtCustom5.SelectAll()
                Case txtCustom6.Visible
                    txtCustom6.Focus()
                    txtCustom6.SelectAll()
                Case txtCustom7.Visible
                    txtCustom7.Focus()
                    txtCustom7.SelectAll()
                Case txtCustom8.Visible
                    txtCustom8.Focus()
                    txtCustom8.SelectAll()
                Case txtCustom9.Visible
                    txtCustom9.Focus()
                    txtCustom9.SelectAll()
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                ' This branch runs only when every later text and number field is hidden. The save
                ' button gets focus and needs no SelectAll because it has no editable text.
                Case Else
                    btnSaveInfo.Focus()
            End Select
            ' Marking the key handled consumes the carriage return here, so the text box does not
            ' apply its own default handling to it. It is set after End Select so that every
            ' branch consumes the key, including the fallback to the save button.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' The call receives the span from the top of lblCustom5 down to the bottom of txtCustom5,
    ''' covering both label and input rather than the box alone. Both edges are read when focus
    ''' arrives, so they reflect where the controls currently sit.
    ''' </summary>
    Private Sub txtCustom5_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom5.GotFocus
        MoveOnFocus(lblCustom5.Top, txtCustom5.Bottom)
    End Sub

    ''' <summary>
    ''' This is the txtCustom4 cascade without its first case, since a field never targets itself or
    ''' anything above it. Example: with txtCustom6 through txtCustom20 all hidden and
    ''' txtCustomNumber1 shown, Enter passes fifteen False cases and lands on txtCustomNumber1.
    ''' </summary>
    Private Sub txtCustom5_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom5.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustom6.Visible
                    txtCustom6.Focus()
                    txtCustom6.SelectAll()
                Case txtCustom7.Visible
                    txtCustom7.Focus()
                    txtCustom7.SelectAll()
                Case txtCustom8.Visible
                    txtCustom8.Focus()
                    txtCustom8.SelectAll()
                Case txtCustom9.Visible
                    txtCustom9.Focus()
                    txtCustom9.SelectAll()
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                ' Same fallback as in every handler: with nothing visible after txtCustom5, Enter
                ' leaves the fields and rests on btnSaveInfo.
                Case Else
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Each GotFocus handler pairs one field's own label with its own box. When copying a handler
    ''' for a new field, change both names together, or the span of a different field will be
    ''' passed.
    ''' </summary>
    Private Sub txtCustom6_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom6.GotFocus
        MoveOnFocus(lblCustom6.Top, txtCustom6.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom7. Text fields are always tried before any number field, so a
    ''' visible txtCustom20 wins over a visible txtCustomNumber1 wherever the two appear on screen.
    ''' </summary>
    Private Sub txtCustom6_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom6.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustom7.Visible
                    txtCustom7.Focus()
                    txtCustom7.SelectAll()
                Case txtCustom8.Visible
                    txtCustom8.Focus()
                    txtCustom8.SelectAll()
                Case txtCustom9.Visible
                    txtCustom9.Focus()
                    txtCustom9.SelectAll()
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' GotFocus fires however focus arrives: by Enter from an earlier field, by a tap, or by a
    ''' direct Focus call. MoveOnFocus therefore runs on every arrival, not only during Enter
    ''' navigation.
    ''' </summary>
    Private Sub txtCustom7_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom7.GotFocus
        MoveOnFocus(lblCustom7.Top, txtCustom7.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom8. Example: with every field hidden except txtCustomNumber4,
    ''' Enter tests txtCustom8 through txtCustom20 and txtCustomNumber1 through txtCustomNumber3,
    ''' sixteen False cases, then focuses txtCustomNumber4.
    ''' </summary>
    Private Sub txtCustom7_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom7.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustom8.Visible
                    txtCustom8.Focus()
                    txtCustom8.SelectAll()
                Case txtCustom9.Visible
                    txtCustom9.Focus()
                    txtCustom9.SelectAll()
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Top and Bottom are measured within each control's parent container. The two values can only
    ''' be compared as one span when lblCustom8 and txtCustom8 share the same container.
    ''' </summary>
    Private Sub txtCustom8_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom8.GotFocus
        MoveOnFocus(lblCustom8.Top, txtCustom8.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom9 and has one case fewer than the txtCustom7 handler. The
    ''' trailing number-field cases and the save-button fallback are the same in every text-field
    ''' handler.
    ''' </summary>
    Private Sub txtCustom8_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom8.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustom9.Visible
                    txtCustom9.Focus()
                    txtCustom9.SelectAll()
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same label-to-box span for the txtCustom9 pair. The label's top edge is used so the caption
    ''' is included along with the input.
    ''' </summary>
    Private Sub txtCustom9_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustom9.GotFocus
        MoveOnFocus(lblCustom9.Top, txtCustom9.Bottom)
    End Sub

    ''' <summary>
    ''' The chain starts at txtCustom10. Eleven text-field cases remain, followed by the four number
    ''' fields.
    ''' </summary>
    Private Sub txtCustom9_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustom9.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustom10.Visible
                    txtCustom10.Focus()
                    txtCustom10.SelectAll()
                Case txtCustom11.Visible
                    txtCustom11.Focus()
                    txtCustom11.SelectAll()
                Case txtCustom12.Visible
                    txtCustom12.Focus()
                    txtCustom12.SelectAll()
                Case txtCustom13.Visible
                    txtCustom13.Focus()
                    txtCustom13.SelectAll()
                Case txtCustom14.Visible
                    txtCustom14.Focus()
                    txtCustom14.SelectAll()
                Case txtCustom15.Visible
                    txtCustom15.Focus()
                    txtCustom15.SelectAll()
                Case txtCustom16.Visible
                    txtCustom16.Focus()
                    txtCustom16.SelectAll()
                Case txtCustom17.Visible
                    txtCustom17.Focus()
                    txtCustom17.SelectAll()
                Case txtCustom18.Visible
                    txtCustom18.Focus()
                    txtCustom18.SelectAll()
                Case txtCustom19.Visible
                    txtCustom19.Focus()
                    txtCustom19.SelectAll()
                Case txtCustom20.Visible
                    txtCustom20.Focus()
                    txtCustom20.SelectAll()
                Case txtCustomNumber1.Visible
                    txtCustomNumber1.Focus()
                    txtCustomNumber1.SelectAll()
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                ' Example: with txtCustom10 through txtCustom20 and all four number fields hidden,
                ' every case is False and Enter goes straight to btnSaveInfo, skipping any field
                ' placed above txtCustom9.
                Case Else
                    btnSaveInfo.Focus()
            End Select
            ' As in each handler, the key is consumed whichever branch ran, so Enter never reaches
            ' txtCustom9's own key handling.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same span rule for the first number field: lblCustomNumber1's top edge and
    ''' txtCustomNumber1's bottom edge.
    ''' </summary>
    Private Sub txtCustomNumber1_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomNumber1.GotFocus
        MoveOnFocus(lblCustomNumber1.Top, txtCustomNumber1.Bottom)
    End Sub

    ''' <summary>
    ''' The number fields chain only among themselves. Enter here never goes back to a txtCustom
    ''' field, because the number fields come last in the order.
    ''' </summary>
    Private Sub txtCustomNumber1_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomNumber1.KeyPress
        If Asc(e.KeyChar) = 13 Then
            ' Example: with txtCustomNumber2 hidden and txtCustomNumber3 shown, the first case is
            ' False and the second is True, so focus and selection move to txtCustomNumber3.
            Select Case True
                Case txtCustomNumber2.Visible
                    txtCustomNumber2.Focus()
                    txtCustomNumber2.SelectAll()
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                ' When none of the remaining number fields is visible, txtCustomNumber1 is the
                ' last active field and Enter moves to btnSaveInfo.
                Case Else
                    btnSaveInfo.Focus()
            End Select
            ' Consuming the carriage return after the Select keeps Enter from being handled again
            ' by the box that has just lost focus.
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same span rule for the txtCustomNumber2 pair. Edges are read at focus time, not stored, so
    ''' layout changes after loading are respected.
    ''' </summary>
    Private Sub txtCustomNumber2_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomNumber2.GotFocus
        MoveOnFocus(lblCustomNumber2.Top, txtCustomNumber2.Bottom)
    End Sub

    ''' <summary>
    ''' Only txtCustomNumber3 and txtCustomNumber4 can follow. Example: with txtCustomNumber3 hidden
    ''' and txtCustomNumber4 shown, focus goes to txtCustomNumber4.
    ''' </summary>
    Private Sub txtCustomNumber2_KeyPress(ByVal sender As Object, ByVal e As System.Windows.Forms.KeyPressEventArgs) Handles txtCustomNumber2.KeyPress
        If Asc(e.KeyChar) = 13 Then
            Select Case True
                Case txtCustomNumber3.Visible
                    txtCustomNumber3.Focus()
                    txtCustomNumber3.SelectAll()
                Case txtCustomNumber4.Visible
                    txtCustomNumber4.Focus()
                    txtCustomNumber4.SelectAll()
                Case Else
                    ' When both later number fields are hidden, Enter here goes straight to
                    ' btnSaveInfo.
                    btnSaveInfo.Focus()
            End Select
            e.Handled = True
        End If
    End Sub

    ''' <summary>
    ''' Same span rule for the txtCustomNumber3 pair: the top of its label down to the bottom of its
    ''' box.
    ''' </summary>
    Private Sub txtCustomNumber3_GotFocus(ByVal sender As Object, ByVal e As System.EventArgs) Handles txtCustomNumber3.GotFocus
        MoveOnFocus(lblCustomNumber3.Top, txtCustomNumber3.Bottom)
    End Sub

End Class
