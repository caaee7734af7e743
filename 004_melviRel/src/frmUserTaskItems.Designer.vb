<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmUserTaskItems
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
        Me.lblTaskNameCap = New System.Windows.Forms.Label
        Me.lblTaskName = New System.Windows.Forms.Label
        Me.lblTaskDateCap = New System.Windows.Forms.Label
        Me.lblTaskDueDate = New System.Windows.Forms.Label
        Me.lblTaskPriorityCap = New System.Windows.Forms.Label
        Me.lblTaskPriority = New System.Windows.Forms.Label
        Me.dgTaskRelatedRecords = New System.Windows.Forms.DataGrid
        Me.btnOpenTaskItem = New System.Windows.Forms.Button
        Me.lblTaskNotesCap = New System.Windows.Forms.Label
        Me.txtTaskNotes = New System.Windows.Forms.TextBox
        Me.SuspendLayout()
        '
        'lblTaskNameCap
        '
        Me.lblTaskNameCap.Location = New System.Drawing.Point(3, 11)
        Me.lblTaskNameCap.Name = "lblTaskNameCap"
        Me.lblTaskNameCap.Size = New System.Drawing.Size(58, 20)
        Me.lblTaskNameCap.Text = "Subject:"
        '
        'lblTaskName
        '
        Me.lblTaskName.Location = New System.Drawing.Point(78, 11)
        Me.lblTaskName.Name = "lblTaskName"
        Me.lblTaskName.Size = New System.Drawing.Size(157, 20)
        '
        'lblTaskDateCap
        '
        Me.lblTaskDateCap.Location = New System.Drawing.Point(4, 35)
        Me.lblTaskDateCap.Name = "lblTaskDateCap"
        Me.lblTaskDateCap.Size = New System.Drawing.Size(67, 20)
        Me.lblTaskDateCap.Text = "Due Date:"
        '
        'lblTaskDueDate
        '
        Me.lblTaskDueDate.Location = New System.Drawing.Point(78, 34)
        Me.lblTaskDueDate.Name = "lblTaskDueDate"
        Me.lblTaskDueDate.Size = New System.Drawing.Size(157, 20)
        '
        'lblTaskPriorityCap
        '
        Me.lblTaskPriorityCap.Location = New System.Drawing.Point(4, 59)
        Me.lblTaskPriorityCap.Name = "lblTaskPriorityCap"
        Me.lblTaskPriorityCap.Size = New System.Drawing.Size(67, 20)
        Me.lblTaskPriorityCap.Text = "Priority: "
        '
        'lblTaskPriority
        '
        Me.lblTaskPriority.Location = New System.Drawing.Point(78, 58)
        Me.lblTaskPriority.Name = "lblTaskPriority"
        Me.lblTaskPriority.Size = New System.Drawing.Size(157, 20)
        '
        'dgTaskRelatedRecords
        '
        Me.dgTaskRelatedRecords.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgTaskRelatedRecords.Location = New System.Drawing.Point(3, 135)
        Me.dgTaskRelatedRecords.Name = "dgTaskRelatedRecords"
        Me.dgTaskRelatedRecords.Size = New System.Drawing.Size(232, 118)
        Me.dgTaskRelatedRecords.TabIndex = 6
        '
        'btnOpenTaskItem
        '
        Me.btnOpenTaskItem.Location = New System.Drawing.Point(49, 262)
        Me.btnOpenTaskItem.Name = "btnOpenTaskItem"
        Me.btnOpenTaskItem.Size = New System.Drawing.Size(135, 20)
        Me.btnOpenTaskItem.TabIndex = 13
        Me.btnOpenTaskItem.Text = "Open Selected Item"
        '
        'lblTaskNotesCap
        '
        Me.lblTaskNotesCap.Location = New System.Drawing.Point(4, 83)
        Me.lblTaskNotesCap.Name = "lblTaskNotesCap"
        Me.lblTaskNotesCap.Size = New System.Drawing.Size(67, 20)
        Me.lblTaskNotesCap.Text = "Notes:"
        '
        'txtTaskNotes
        '
        Me.txtTaskNotes.Location = New System.Drawing.Point(77, 83)
        Me.txtTaskNotes.Multiline = True
        Me.txtTaskNotes.Name = "txtTaskNotes"
        Me.txtTaskNotes.ReadOnly = True
        Me.txtTaskNotes.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtTaskNotes.Size = New System.Drawing.Size(157, 46)
        Me.txtTaskNotes.TabIndex = 21
        '
        'frmUserTaskItems
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 302)
        Me.Controls.Add(Me.txtTaskNotes)
        Me.Controls.Add(Me.lblTaskNotesCap)
        Me.Controls.Add(Me.btnOpenTaskItem)
        Me.Controls.Add(Me.dgTaskRelatedRecords)
        Me.Controls.Add(Me.lblTaskPriority)
        Me.Controls.Add(Me.lblTaskPriorityCap)
        Me.Controls.Add(Me.lblTaskDueDate)
        Me.Controls.Add(Me.lblTaskDateCap)
        Me.Controls.Add(Me.lblTaskName)
        Me.Controls.Add(Me.lblTaskNameCap)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmUserTaskItems"
        Me.Text = "Task Details"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblTaskNameCap As System.Windows.Forms.Label
    Friend WithEvents lblTaskName As System.Windows.Forms.Label
    Friend WithEvents lblTaskDateCap As System.Windows.Forms.Label
    Friend WithEvents lblTaskDueDate As System.Windows.Forms.Label
    Friend WithEvents lblTaskPriorityCap As System.Windows.Forms.Label
    Friend WithEvents lblTaskPriority As System.Windows.Forms.Label
    Friend WithEvents dgTaskRelatedRecords As System.Windows.Forms.DataGrid
    Friend WithEvents btnOpenTaskItem As System.Windows.Forms.Button
    Friend WithEvents lblTaskNotesCap As System.Windows.Forms.Label
    Friend WithEvents txtTaskNotes As System.Windows.Forms.TextBox
End Class
