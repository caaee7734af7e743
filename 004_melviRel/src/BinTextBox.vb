Imports log4net
Imports melviRel.modLogging


''' <summary>
''' Description of BinTextBox.
''' </summary>
Public Class BinTextBox
    Inherits Windows.Forms.TextBox

    Private WithEvents lblMessage As New Label
    ''' <summary>
    ''' Because this starts as checked with a False result, ValidBin reports False without asking
    ''' the filter until the text changes.
    ''' </summary>
    Private bChecked As Boolean = True
    Private bLastCheckedResult As Boolean = False

    Private Const ErrorLabelWidth As Integer = 60

    Const USEDEBUG As Boolean = False
    '----------------------------------------------------------------------------------
    Public Sub New(ByVal old As TextBox)
        'actually a copy constructor
        Me.Size = old.Size
        Me.Location = old.Location
        Me.MaxLength = old.MaxLength
        Me.Font = old.Font
        Me.ReadOnly = old.ReadOnly
        Me.BackColor = old.BackColor
        Me.ForeColor = old.ForeColor
        Me.Text = old.Text

        'instert
        lblMessage.Size = New Size(ErrorLabelWidth, Me.Height)
        lblMessage.Location = New Point(Me.Width - ErrorLabelWidth, 0)
        lblMessage.Text = "BAD BIN"
        lblMessage.Visible = False

        lblMessage.Font = New Font(lblMessage.Font.Name, 6.0F, FontStyle.Bold)
        lblMessage.ForeColor = Color.Red

        'now replace with me
        If old.Parent Is Nothing = False Then
            Dim oPar As Control = old.Parent
            Dim cIndex As Integer = oPar.Controls.IndexOf(old) ' need this index to put the control back in the same place
            oPar.Controls.Remove(old) ' remove the old from it parent
            oPar.Controls.Add(Me)
            ' Putting the box back at the old child index keeps it in the same z-order slot as the
            ' box it replaces.
            oPar.Controls.SetChildIndex(Me, cIndex)
        End If
        ' The label is added to the parent, not to the box, so its offset is moved into parent
        ' coordinates. A box at Left 10, Top 20, Width 100 puts the label at (50, 20).
        If lblMessage.Parent Is Nothing Then
            Dim oLoc As Point = lblMessage.Location
            oLoc.X += Me.Left
            oLoc.Y += Me.Top
            lblMessage.Location = oLoc

            ' A box with no parent here gets its label when it is placed on one.
            If Me.Parent IsNot Nothing Then
                Me.Parent.Controls.Add(lblMessage)
            End If
        End If
    End Sub
    '----------------------------------------------------------------------------------
    Public Sub New()
        ' The blank TextBox has no parent, so the label is added later, in OnParentChanged.
        MyClass.New(New TextBox)
    End Sub

    '----------------------------------------------------------------------------------
    Public Function ValidBin() As Boolean
        ' The filter is only asked again after the text changes. Otherwise the cached result is
        ' returned.
        If bChecked = False Then
            CheckBin()
        End If
        Return bLastCheckedResult
    End Function

    'force a check when text changes
    Protected Overrides Sub OnTextChanged(ByVal e As System.EventArgs)
        MyBase.OnTextChanged(e)

        ' Only marks the result as stale. The actual check waits until ValidBin is called.
        bChecked = False
    End Sub


    '----------------------------------------------------------------------------------
    Private Sub CheckBin()
        bLastCheckedResult = False

        If UserBinFilter.PreValidateBin(Me.Text, False) = True Then
            bLastCheckedResult = True
        End If

        bChecked = True
    End Sub

    ' since the control derives from textbox the focus is on the textbox itself
    ' so the OnLostFocus and OnGotFocus are actually overridden orginal events of the textbox 
    ' we cantake advatage of this...
    Protected Overrides Sub OnLostFocus(ByVal e As System.EventArgs)
        MyBase.OnLostFocus(e)

        ' A valid bin leaves the label as it is. It was already hidden when focus arrived.
        If Me.ValidBin() = False Then
            lblMessage.Visible = True
        End If
    End Sub
    Protected Overrides Sub OnGotFocus(ByVal e As System.EventArgs)
        lblMessage.Visible = False

        'always call the base
        'Pay attention when you're writing your own GotFocus handlers, to always call the 
        'base method in addition to whatever specialized code your application requires. This 
        'is because the base class's GotFocus handler (which is most likely the Control class's 
        'GotFocus event handler) raises the GotFocus event. Without this event being raised, 
        'handlers that other parts of your application attach to your controls will not be 
        'invoked for that control. This could possibly cause significant problems because you 
        'are unintentionally breaking a contract of the base class.

        MyBase.OnGotFocus(e)
    End Sub


    Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaint(e)
    End Sub

    Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        MyBase.OnPaintBackground(e)
    End Sub

    Public Overrides Sub Refresh()
        MyBase.Refresh()
    End Sub

    ' Sent when the control is resized.
    Protected Overrides Sub OnResize(ByVal e As System.EventArgs)
        MyBase.OnResize(e)
        ' relocate the label based on the textBox size
        lblMessage.Size = New Size(ErrorLabelWidth, Me.Height)
        lblMessage.Location = New Point(Me.Left + Me.Width - ErrorLabelWidth, Me.Top)
    End Sub

    ' place the label on the first parent the box is given
    Protected Overrides Sub OnParentChanged(ByVal e As System.EventArgs)
        MyBase.OnParentChanged(e)

        If Me.Parent IsNot Nothing AndAlso lblMessage.Parent Is Nothing Then
            lblMessage.Location = New Point(Me.Left + Me.Width - ErrorLabelWidth, Me.Top)
            Me.Parent.Controls.Add(lblMessage)
        End If
    End Sub

    '----------------------------------------------------------------------------------
    ' keep the label's enabled state in step with the textbox
    Protected Overrides Sub OnEnabledChanged(ByVal e As System.EventArgs)
        MyBase.OnEnabledChanged(e)


        lblMessage.Enabled = Me.Enabled
    End Sub

    '----------------------------------------------------------------------------------
    Private Sub lblMessage_Click(ByVal sender As Object, ByVal e As System.EventArgs) Handles lblMessage.Click
        ' Clicking the warning moves focus back to the box, and OnGotFocus then hides the label.
        Me.Focus()
    End Sub
    '----------------------------------------------------------------------------------
    Public Shared Function PreValidateBin(ByVal txtBin As TextBox) As Boolean
        ' A missing box counts as valid.
        If txtBin Is Nothing Then
            Return True
        End If

        ' This is an exact type match, so a subclass of BinTextBox takes the plain TextBox path
        ' and always passes.
        If txtBin.GetType Is GetType(BinTextBox) Then
            Dim BinTxtBx As BinTextBox = CType(txtBin, BinTextBox)
            Return BinTxtBx.ValidBin
        End If


        ' This only logs. The Try swallows the failure when the box has no top-level control yet.
        Try
            Log.Info("PreValidateBin No Assigned User Location Title: " & txtBin.TopLevelControl.Text)
        Catch ex As Exception
        End Try

        Return True
    End Function
    '----------------------------------------------------------------------------------
    Public Shared Sub HideLabel(ByVal txtBin As TextBox)
        If txtBin Is Nothing Then
            Return
        End If

        If Not txtBin.GetType Is GetType(BinTextBox) Then
            Return
        End If

        ' The label is hidden only for a box that is itself not visible. For a visible box this
        ' does nothing.
        If txtBin.Visible = True Then
            Return
        End If


        Dim BinTxtBx As BinTextBox = CType(txtBin, BinTextBox)
        BinTxtBx.lblMessage.Visible = False
    End Sub
    '----------------------------------------------------------------------------------

    Class TransparentLabel
        Inherits Control  ' needs to be control so we can draw on the parent

        Public Sub New()
        End Sub
        'These will handle the background painting
        Protected Overrides Sub OnPaintBackground(ByVal e As System.Windows.Forms.PaintEventArgs)
        End Sub

        ' We'll need to control the text alignment
        Private bPaintOnce As Boolean = False

        Dim m_TextAlign As ContentAlignment = ContentAlignment.TopLeft

        Public Property TextAlign() As ContentAlignment
            Get
                Return m_TextAlign
            End Get
            Set(ByVal value As ContentAlignment)
                m_TextAlign = value
                Invalidate() ' It will make the control to repaint itself.
            End Set
        End Property

        Protected Overrides Sub OnPaint(ByVal e As System.Windows.Forms.PaintEventArgs)
            ' The first pass hides the control and makes the parent repaint the area beneath it.
            ' Showing it again triggers the second pass, which draws the text over that
            ' background.
            If bPaintOnce = False Then
                bPaintOnce = True

                Me.Visible = False
                Parent.Invalidate(Bounds)
                Parent.Update()
                Me.Visible = True
            Else
                bPaintOnce = False

                Dim g As Graphics = e.Graphics
                Dim drawFont As Font = Me.Font
                Dim solidBrush As New SolidBrush(Me.ForeColor)

                ' Only TopRight and TopCenter measure the text. Every other alignment draws into
                ' the client rectangle from the top left.
                If Me.TextAlign = ContentAlignment.TopRight OrElse Me.TextAlign = ContentAlignment.TopCenter Then

                    Dim gTmp As Graphics = Me.CreateGraphics()
                    Dim sMeasure As SizeF = gTmp.MeasureString(Me.Text, Me.Font)

                    gTmp.Dispose()
                    If Me.TextAlign = ContentAlignment.TopCenter Then
                        ' x ((width - sizeText) / 2) 
                        g.DrawString(Me.Text, drawFont, solidBrush, ((Me.Width - CInt(sMeasure.Width)) \ 2), 0)
                    Else
                        g.DrawString(Me.Text, drawFont, solidBrush, (Me.Width - CInt(sMeasure.Width)), 0)
                    End If
                Else
                    Dim textRect As RectangleF
                    textRect = New RectangleF(ClientRectangle.X, ClientRectangle.Y, ClientRectangle.Width, ClientRectangle.Height)

                    g.DrawString(Me.Text, drawFont, solidBrush, textRect)
                End If
                solidBrush.Dispose()
            End If
        End Sub

    End Class

End Class
