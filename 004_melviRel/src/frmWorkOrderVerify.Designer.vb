Option Strict Off
Option Explicit On

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmWorkOrderVerify
    Inherits System.Windows.Forms.Form
#Region "Windows Form Designer generated code "
	<System.Diagnostics.DebuggerNonUserCode()> Protected Overloads Overrides Sub Dispose(ByVal Disposing As Boolean)
		If Disposing Then
			If Not components Is Nothing Then
				components.Dispose()
			End If
		End If
		MyBase.Dispose(Disposing)
	End Sub
	'Required by the Windows Form Designer
	Private components As System.ComponentModel.IContainer
	Private mainMenu1 As System.Windows.Forms.MainMenu
	'NOTE: The following procedure is required by the Windows Form Designer
	'It can be modified using the Windows Form Designer.
	'Do not modify it using the code editor.
	<System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.mainMenu1 = New System.Windows.Forms.MainMenu
        Me.lblWorkOrderName = New System.Windows.Forms.Label
        Me.txtWorkOrderName = New System.Windows.Forms.TextBox
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.lblMessage = New System.Windows.Forms.Label
        Me.lblTopMessage = New System.Windows.Forms.Label
        Me.lblWarning = New System.Windows.Forms.Label
        Me.lblWorkOrderNameValue = New System.Windows.Forms.Label
        Me.SuspendLayout()
        '
        'lblWorkOrderName
        '
        Me.lblWorkOrderName.Location = New System.Drawing.Point(6, 90)
        Me.lblWorkOrderName.Name = "lblWorkOrderName"
        Me.lblWorkOrderName.Size = New System.Drawing.Size(49, 20)
        Me.lblWorkOrderName.Text = "WO#"
        '
        'txtWorkOrderName
        '
        Me.txtWorkOrderName.Location = New System.Drawing.Point(48, 90)
        Me.txtWorkOrderName.Name = "txtWorkOrderName"
        Me.txtWorkOrderName.Size = New System.Drawing.Size(184, 23)
        Me.txtWorkOrderName.TabIndex = 1
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(79, 126)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(72, 20)
        Me.btnSubmit.TabIndex = 2
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(6, 218)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(226, 65)
        '
        'lblTopMessage
        '
        Me.lblTopMessage.Location = New System.Drawing.Point(6, 11)
        Me.lblTopMessage.Name = "lblTopMessage"
        Me.lblTopMessage.Size = New System.Drawing.Size(226, 67)
        '
        'lblWarning
        '
        Me.lblWarning.Location = New System.Drawing.Point(6, 151)
        Me.lblWarning.Name = "lblWarning"
        Me.lblWarning.Size = New System.Drawing.Size(226, 50)
        '
        'lblWorkOrderNameValue
        '
        Me.lblWorkOrderNameValue.Location = New System.Drawing.Point(48, 90)
        Me.lblWorkOrderNameValue.Name = "lblWorkOrderNameValue"
        Me.lblWorkOrderNameValue.Size = New System.Drawing.Size(184, 20)
        Me.lblWorkOrderNameValue.Visible = False
        '
        'fmWorkOrderVerify
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblWarning)
        Me.Controls.Add(Me.lblTopMessage)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.txtWorkOrderName)
        Me.Controls.Add(Me.lblWorkOrderName)
        Me.Controls.Add(Me.lblWorkOrderNameValue)
        Me.Menu = Me.mainMenu1
        Me.Name = "fmWorkOrderVerify"
        Me.Text = "Verification"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents lblWorkOrderName As System.Windows.Forms.Label
    Friend WithEvents txtWorkOrderName As System.Windows.Forms.TextBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblTopMessage As System.Windows.Forms.Label
    Friend WithEvents lblWarning As System.Windows.Forms.Label
    Friend WithEvents lblWorkOrderNameValue As System.Windows.Forms.Label
    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})
#End Region
End Class
