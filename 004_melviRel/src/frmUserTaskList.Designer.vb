<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserTaskList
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
        Me.dgTaskList = New System.Windows.Forms.DataGrid
        Me.btnTaskDetail = New System.Windows.Forms.Button
        Me.btnChangeStatus = New System.Windows.Forms.Button
        Me.openButton = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'dgTaskList
        '
        Me.dgTaskList.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgTaskList.Location = New System.Drawing.Point(1, 3)
        Me.dgTaskList.Name = "dgTaskList"
        Me.dgTaskList.Size = New System.Drawing.Size(237, 254)
        Me.dgTaskList.TabIndex = 0
        '
        'btnTaskDetail
        '
        Me.btnTaskDetail.Location = New System.Drawing.Point(3, 263)
        Me.btnTaskDetail.Name = "btnTaskDetail"
        Me.btnTaskDetail.Size = New System.Drawing.Size(89, 20)
        Me.btnTaskDetail.TabIndex = 1
        Me.btnTaskDetail.Text = "View Details"
        '
        'btnChangeStatus
        '
        Me.btnChangeStatus.Location = New System.Drawing.Point(98, 263)
        Me.btnChangeStatus.Name = "btnChangeStatus"
        Me.btnChangeStatus.Size = New System.Drawing.Size(77, 20)
        Me.btnChangeStatus.TabIndex = 2
        Me.btnChangeStatus.Text = "Set Status"
        '
        'openButton
        '
        Me.openButton.Enabled = False
        Me.openButton.Location = New System.Drawing.Point(190, 263)
        Me.openButton.Name = "openButton"
        Me.openButton.Size = New System.Drawing.Size(45, 20)
        Me.openButton.TabIndex = 3
        Me.openButton.Text = "Open"
        '
        'frmUserTaskList
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 302)
        Me.Controls.Add(Me.openButton)
        Me.Controls.Add(Me.btnChangeStatus)
        Me.Controls.Add(Me.btnTaskDetail)
        Me.Controls.Add(Me.dgTaskList)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmUserTaskList"
        Me.Text = "Open Tasks"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents dgTaskList As System.Windows.Forms.DataGrid
    Friend WithEvents btnTaskDetail As System.Windows.Forms.Button
    Friend WithEvents btnChangeStatus As System.Windows.Forms.Button
    Friend WithEvents openButton As System.Windows.Forms.Button
End Class
