<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class dynGridLookup
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        If disposing AndAlso components IsNot Nothing Then
            components.Dispose()
        End If
        MyBase.Dispose(disposing)
    End Sub

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer
    Private mainMenu1 As System.Windows.Forms.MainMenu
    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.dgLookup = New System.Windows.Forms.DataGrid
        Me.lblTitle = New System.Windows.Forms.Label
        Me.btnOpen = New System.Windows.Forms.Button
        Me.btnCancel = New System.Windows.Forms.Button
        Me.txtSearch = New System.Windows.Forms.TextBox
        Me.lblSearch = New System.Windows.Forms.Label
        Me.lblSearchError = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'dgLookup
        '
        Me.dgLookup.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgLookup.Location = New System.Drawing.Point(3, 92)
        Me.dgLookup.Name = "dgLookup"
        Me.dgLookup.Size = New System.Drawing.Size(232, 174)
        Me.dgLookup.TabIndex = 0
        '
        'lblTitle
        '
        Me.lblTitle.Location = New System.Drawing.Point(3, 9)
        Me.lblTitle.Name = "lblTitle"
        Me.lblTitle.Size = New System.Drawing.Size(228, 25)
        '
        'btnOpen
        '
        Me.btnOpen.Location = New System.Drawing.Point(19, 272)
        Me.btnOpen.Name = "btnOpen"
        Me.btnOpen.Size = New System.Drawing.Size(72, 20)
        Me.btnOpen.TabIndex = 2
        Me.btnOpen.Text = "Open"
        '
        'btnCancel
        '
        Me.btnCancel.Location = New System.Drawing.Point(139, 272)
        Me.btnCancel.Name = "btnCancel"
        Me.btnCancel.Size = New System.Drawing.Size(72, 20)
        Me.btnCancel.TabIndex = 4
        Me.btnCancel.Text = "Cancel"
        '
        'txtSearch
        '
        Me.txtSearch.Location = New System.Drawing.Point(77, 37)
        Me.txtSearch.Name = "txtSearch"
        Me.txtSearch.Size = New System.Drawing.Size(158, 23)
        Me.txtSearch.TabIndex = 6
        '
        'lblSearch
        '
        Me.lblSearch.Location = New System.Drawing.Point(3, 41)
        Me.lblSearch.Name = "lblSearch"
        Me.lblSearch.Size = New System.Drawing.Size(80, 20)
        '
        'lblSearchError
        '
        Me.lblSearchError.ForeColor = System.Drawing.Color.Red
        Me.lblSearchError.Location = New System.Drawing.Point(3, 67)
        Me.lblSearchError.Name = "lblSearchError"
        Me.lblSearchError.Size = New System.Drawing.Size(232, 25)
        Me.lblSearchError.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'dynGridLookup
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.btnCancel)
        Me.Controls.Add(Me.btnOpen)
        Me.Controls.Add(Me.dgLookup)
        Me.Controls.Add(Me.lblTitle)
        Me.Controls.Add(Me.txtSearch)
        Me.Controls.Add(Me.lblSearch)
        Me.Controls.Add(Me.lblSearchError)
        Me.Menu = Me.mainMenu1
        Me.Name = "dynGridLookup"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgLookup As System.Windows.Forms.DataGrid
    Friend WithEvents lblTitle As System.Windows.Forms.Label
    Friend WithEvents btnOpen As System.Windows.Forms.Button
    Friend WithEvents btnCancel As System.Windows.Forms.Button
    Friend WithEvents txtSearch As System.Windows.Forms.TextBox
    Friend WithEvents lblSearch As System.Windows.Forms.Label
    Friend WithEvents lblSearchError As System.Windows.Forms.Label

End Class
