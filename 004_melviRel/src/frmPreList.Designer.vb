<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPreList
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
        Me.PreListDataGrid = New System.Windows.Forms.DataGrid
        Me.BinsDataGrid = New System.Windows.Forms.DataGrid
        Me.OkButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'PreListDataGrid
        '
        Me.PreListDataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.PreListDataGrid.Location = New System.Drawing.Point(15, 9)
        Me.PreListDataGrid.Name = "PreListDataGrid"
        Me.PreListDataGrid.Size = New System.Drawing.Size(210, 120)
        Me.PreListDataGrid.TabIndex = 0
        '
        'BinsDataGrid
        '
        Me.BinsDataGrid.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.BinsDataGrid.Location = New System.Drawing.Point(15, 135)
        Me.BinsDataGrid.Name = "BinsDataGrid"
        Me.BinsDataGrid.Size = New System.Drawing.Size(210, 120)
        Me.BinsDataGrid.TabIndex = 1
        '
        'OkButton
        '
        Me.OkButton.Location = New System.Drawing.Point(73, 261)
        Me.OkButton.Name = "OkButton"
        Me.OkButton.Size = New System.Drawing.Size(91, 31)
        Me.OkButton.TabIndex = 2
        Me.OkButton.Text = "Ok"
        '
        'frmPreList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.OkButton)
        Me.Controls.Add(Me.BinsDataGrid)
        Me.Controls.Add(Me.PreListDataGrid)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmPreList"
        Me.Text = "PreList"
        Me.ResumeLayout(False)

    End Sub

    Friend WithEvents PreListDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents BinsDataGrid As System.Windows.Forms.DataGrid
    Friend WithEvents OkButton As System.Windows.Forms.Button
#Region " Custom Sizing Close Button "

    Friend WithEvents menTop As TopMenu

#End Region ' Custom Sizing Close Button
End Class
