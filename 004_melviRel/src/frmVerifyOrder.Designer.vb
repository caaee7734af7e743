<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmVerifyOrder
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
        Me.mainMenu1 = New System.Windows.Forms.MainMenu()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.tabWholeOrder = New System.Windows.Forms.TabPage()
        Me.lblWarning_WholeNumber = New System.Windows.Forms.Label()
        Me.btnSubmit_WholeOrder = New System.Windows.Forms.Button()
        Me.txtDocNum_WholeOrder = New System.Windows.Forms.TextBox()
        Me.lblDocNum_WholeOrder = New System.Windows.Forms.Label()
        Me.lblTopMessage_WholeOrder = New System.Windows.Forms.Label()
        Me.lblDocNumValue_WholeOrder = New System.Windows.Forms.Label()
        Me.tabCartons = New System.Windows.Forms.TabPage()
        Me.txtDocNum_Cartons = New System.Windows.Forms.TextBox()
        Me.btnSubmit_Cartons = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.txtCarton_Cartons = New System.Windows.Forms.TextBox()
        Me.lblTopMessage_Cartons = New System.Windows.Forms.Label()
        Me.lblDocNumValue_Cartons = New System.Windows.Forms.Label()
        Me.lblDocNum_Cartons = New System.Windows.Forms.Label()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.TabControl1.SuspendLayout()
        Me.tabWholeOrder.SuspendLayout()
        Me.tabCartons.SuspendLayout()
        Me.SuspendLayout()
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.tabWholeOrder)
        Me.TabControl1.Controls.Add(Me.tabCartons)
        Me.TabControl1.Location = New System.Drawing.Point(3, 3)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        Me.TabControl1.Size = New System.Drawing.Size(232, 255)
        Me.TabControl1.TabIndex = 0
        '
        'tabWholeOrder
        '
        Me.tabWholeOrder.Controls.Add(Me.lblWarning_WholeNumber)
        Me.tabWholeOrder.Controls.Add(Me.btnSubmit_WholeOrder)
        Me.tabWholeOrder.Controls.Add(Me.txtDocNum_WholeOrder)
        Me.tabWholeOrder.Controls.Add(Me.lblDocNum_WholeOrder)
        Me.tabWholeOrder.Controls.Add(Me.lblTopMessage_WholeOrder)
        Me.tabWholeOrder.Controls.Add(Me.lblDocNumValue_WholeOrder)
        Me.tabWholeOrder.Location = New System.Drawing.Point(4, 25)
        Me.tabWholeOrder.Name = "tabWholeOrder"
        Me.tabWholeOrder.Size = New System.Drawing.Size(224, 226)
        Me.tabWholeOrder.Text = "Whole Order"
        '
        'lblWarning_WholeNumber
        '
        Me.lblWarning_WholeNumber.Location = New System.Drawing.Point(4, 153)
        Me.lblWarning_WholeNumber.Name = "lblWarning_WholeNumber"
        Me.lblWarning_WholeNumber.Size = New System.Drawing.Size(215, 47)
        '
        'btnSubmit_WholeOrder
        '
        Me.btnSubmit_WholeOrder.Location = New System.Drawing.Point(63, 112)
        Me.btnSubmit_WholeOrder.Name = "btnSubmit_WholeOrder"
        Me.btnSubmit_WholeOrder.Size = New System.Drawing.Size(72, 20)
        Me.btnSubmit_WholeOrder.TabIndex = 3
        '
        'txtDocNum_WholeOrder
        '
        Me.txtDocNum_WholeOrder.Location = New System.Drawing.Point(46, 83)
        Me.txtDocNum_WholeOrder.Name = "txtDocNum_WholeOrder"
        Me.txtDocNum_WholeOrder.Size = New System.Drawing.Size(173, 23)
        Me.txtDocNum_WholeOrder.TabIndex = 1
        '
        'lblDocNum_WholeOrder
        '
        Me.lblDocNum_WholeOrder.Location = New System.Drawing.Point(4, 83)
        Me.lblDocNum_WholeOrder.Name = "lblDocNum_WholeOrder"
        Me.lblDocNum_WholeOrder.Size = New System.Drawing.Size(50, 20)
        Me.lblDocNum_WholeOrder.Text = "Doc #"
        '
        'lblTopMessage_WholeOrder
        '
        Me.lblTopMessage_WholeOrder.Location = New System.Drawing.Point(4, 4)
        Me.lblTopMessage_WholeOrder.Name = "lblTopMessage_WholeOrder"
        Me.lblTopMessage_WholeOrder.Size = New System.Drawing.Size(217, 75)
        '
        'lblDocNumValue_WholeOrder
        '
        Me.lblDocNumValue_WholeOrder.Location = New System.Drawing.Point(53, 83)
        Me.lblDocNumValue_WholeOrder.Name = "lblDocNumValue_WholeOrder"
        Me.lblDocNumValue_WholeOrder.Size = New System.Drawing.Size(150, 20)
        Me.lblDocNumValue_WholeOrder.Visible = False
        '
        'tabCartons
        '
        Me.tabCartons.Controls.Add(Me.txtDocNum_Cartons)
        Me.tabCartons.Controls.Add(Me.btnSubmit_Cartons)
        Me.tabCartons.Controls.Add(Me.Label1)
        Me.tabCartons.Controls.Add(Me.txtCarton_Cartons)
        Me.tabCartons.Controls.Add(Me.lblTopMessage_Cartons)
        Me.tabCartons.Controls.Add(Me.lblDocNumValue_Cartons)
        Me.tabCartons.Controls.Add(Me.lblDocNum_Cartons)
        Me.tabCartons.Location = New System.Drawing.Point(4, 25)
        Me.tabCartons.Name = "tabCartons"
        Me.tabCartons.Size = New System.Drawing.Size(224, 226)
        Me.tabCartons.Text = "Cartons"
        '
        'txtDocNum_Cartons
        '
        Me.txtDocNum_Cartons.Location = New System.Drawing.Point(46, 83)
        Me.txtDocNum_Cartons.Name = "txtDocNum_Cartons"
        Me.txtDocNum_Cartons.Size = New System.Drawing.Size(173, 23)
        Me.txtDocNum_Cartons.TabIndex = 1
        '
        'btnSubmit_Cartons
        '
        Me.btnSubmit_Cartons.Location = New System.Drawing.Point(69, 161)
        Me.btnSubmit_Cartons.Name = "btnSubmit_Cartons"
        Me.btnSubmit_Cartons.Size = New System.Drawing.Size(72, 20)
        Me.btnSubmit_Cartons.TabIndex = 7
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(4, 109)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(215, 20)
        Me.Label1.Text = "Carton ID or Tracking #"
        '
        'txtCarton_Cartons
        '
        Me.txtCarton_Cartons.Location = New System.Drawing.Point(46, 132)
        Me.txtCarton_Cartons.Name = "txtCarton_Cartons"
        Me.txtCarton_Cartons.Size = New System.Drawing.Size(173, 23)
        Me.txtCarton_Cartons.TabIndex = 3
        '
        'lblTopMessage_Cartons
        '
        Me.lblTopMessage_Cartons.Location = New System.Drawing.Point(4, 4)
        Me.lblTopMessage_Cartons.Name = "lblTopMessage_Cartons"
        Me.lblTopMessage_Cartons.Size = New System.Drawing.Size(217, 75)
        '
        'lblDocNumValue_Cartons
        '
        Me.lblDocNumValue_Cartons.Location = New System.Drawing.Point(53, 83)
        Me.lblDocNumValue_Cartons.Name = "lblDocNumValue_Cartons"
        Me.lblDocNumValue_Cartons.Size = New System.Drawing.Size(150, 20)
        Me.lblDocNumValue_Cartons.Visible = False
        '
        'lblDocNum_Cartons
        '
        Me.lblDocNum_Cartons.Location = New System.Drawing.Point(4, 83)
        Me.lblDocNum_Cartons.Name = "lblDocNum_Cartons"
        Me.lblDocNum_Cartons.Size = New System.Drawing.Size(50, 20)
        Me.lblDocNum_Cartons.Text = "Doc #"
        '
        'lblMessage
        '
        Me.lblMessage.Location = New System.Drawing.Point(3, 261)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 30)
        '
        'frmVerifyOrder
        '
        Me.AutoScaleDimensions = New System.Drawing.SizeF(96.0!, 96.0!)
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Dpi
        Me.AutoScroll = True
        Me.ClientSize = New System.Drawing.Size(238, 295)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.TabControl1)
        Me.KeyPreview = True
        Me.Menu = Me.mainMenu1
        Me.Name = "frmVerifyOrder"
        Me.Text = "Verification"
        Me.TabControl1.ResumeLayout(False)
        Me.tabWholeOrder.ResumeLayout(False)
        Me.tabCartons.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tabWholeOrder As System.Windows.Forms.TabPage
    Friend WithEvents tabCartons As System.Windows.Forms.TabPage
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lblTopMessage_WholeOrder As System.Windows.Forms.Label
    Friend WithEvents txtDocNum_WholeOrder As System.Windows.Forms.TextBox
    Friend WithEvents lblDocNum_WholeOrder As System.Windows.Forms.Label
    Friend WithEvents btnSubmit_WholeOrder As System.Windows.Forms.Button
    Friend WithEvents lblTopMessage_Cartons As System.Windows.Forms.Label
    Friend WithEvents txtDocNum_Cartons As System.Windows.Forms.TextBox
    Friend WithEvents lblDocNum_Cartons As System.Windows.Forms.Label
    Friend WithEvents txtCarton_Cartons As System.Windows.Forms.TextBox
    Friend WithEvents btnSubmit_Cartons As System.Windows.Forms.Button
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblWarning_WholeNumber As System.Windows.Forms.Label
    Friend WithEvents lblDocNumValue_WholeOrder As System.Windows.Forms.Label
    Friend WithEvents lblDocNumValue_Cartons As System.Windows.Forms.Label
End Class
