<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmPOReceive2
    Inherits System.Windows.Forms.Form

    Friend WithEvents menTop As TopMenu = New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close})

    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtRecBin As System.Windows.Forms.TextBox
    Friend WithEvents txtInput As System.Windows.Forms.TextBox
    Friend WithEvents lblInstruction As System.Windows.Forms.Label
    Friend WithEvents lblPartDesc As System.Windows.Forms.Label
    Friend WithEvents pnlQtyInfo As System.Windows.Forms.Panel
    Friend WithEvents lblQtyReceived As System.Windows.Forms.Label
    Friend WithEvents lblQtyOnOrder As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents btnPartList As System.Windows.Forms.Button
    Friend WithEvents cbUoM As System.Windows.Forms.ComboBox
    Friend WithEvents lblUoM As System.Windows.Forms.Label
    Friend WithEvents lblInstruction2 As System.Windows.Forms.Label
    Friend WithEvents chkPrint As System.Windows.Forms.CheckBox
    Friend WithEvents btnSubmit As System.Windows.Forms.Button
    Friend WithEvents picRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.lblMessage = New System.Windows.Forms.Label
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtRecBin = New System.Windows.Forms.TextBox
        Me.txtInput = New System.Windows.Forms.TextBox
        Me.lblInstruction = New System.Windows.Forms.Label
        Me.lblPartDesc = New System.Windows.Forms.Label
        Me.pnlQtyInfo = New System.Windows.Forms.Panel
        Me.lblQtyReceived = New System.Windows.Forms.Label
        Me.lblQtyOnOrder = New System.Windows.Forms.Label
        Me.Label3 = New System.Windows.Forms.Label
        Me.Label2 = New System.Windows.Forms.Label
        Me.btnPartList = New System.Windows.Forms.Button
        Me.cbUoM = New System.Windows.Forms.ComboBox
        Me.lblUoM = New System.Windows.Forms.Label
        Me.lblInstruction2 = New System.Windows.Forms.Label
        Me.chkPrint = New System.Windows.Forms.CheckBox
        Me.btnSubmit = New System.Windows.Forms.Button
        Me.picRefresh = New System.Windows.Forms.PictureBox
        Me.pnlQtyInfo.SuspendLayout()
        Me.SuspendLayout()
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Location = New System.Drawing.Point(2, 267)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(232, 29)
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 4)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(234, 20)
        Me.Label1.Text = "Receive to Bin:"
        '
        'txtRecBin
        '
        Me.txtRecBin.Location = New System.Drawing.Point(3, 22)
        Me.txtRecBin.Name = "txtRecBin"
        Me.txtRecBin.Size = New System.Drawing.Size(127, 23)
        Me.txtRecBin.TabIndex = 2
        '
        'txtInput
        '
        Me.txtInput.Location = New System.Drawing.Point(2, 89)
        Me.txtInput.Multiline = True
        Me.txtInput.Name = "txtInput"
        Me.txtInput.Size = New System.Drawing.Size(235, 24)
        Me.txtInput.TabIndex = 11
        '
        'lblInstruction
        '
        Me.lblInstruction.Location = New System.Drawing.Point(1, 49)
        Me.lblInstruction.Name = "lblInstruction"
        Me.lblInstruction.Size = New System.Drawing.Size(238, 20)
        '
        'lblPartDesc
        '
        Me.lblPartDesc.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.lblPartDesc.Location = New System.Drawing.Point(4, 158)
        Me.lblPartDesc.Name = "lblPartDesc"
        Me.lblPartDesc.Size = New System.Drawing.Size(232, 47)
        '
        'pnlQtyInfo
        '
        Me.pnlQtyInfo.Controls.Add(Me.lblQtyReceived)
        Me.pnlQtyInfo.Controls.Add(Me.lblQtyOnOrder)
        Me.pnlQtyInfo.Controls.Add(Me.Label3)
        Me.pnlQtyInfo.Controls.Add(Me.Label2)
        Me.pnlQtyInfo.Location = New System.Drawing.Point(1, 115)
        Me.pnlQtyInfo.Name = "pnlQtyInfo"
        Me.pnlQtyInfo.Size = New System.Drawing.Size(238, 43)
        Me.pnlQtyInfo.Visible = False
        '
        'lblQtyReceived
        '
        Me.lblQtyReceived.Location = New System.Drawing.Point(90, 20)
        Me.lblQtyReceived.Name = "lblQtyReceived"
        Me.lblQtyReceived.Size = New System.Drawing.Size(100, 20)
        '
        'lblQtyOnOrder
        '
        Me.lblQtyOnOrder.Location = New System.Drawing.Point(90, 2)
        Me.lblQtyOnOrder.Name = "lblQtyOnOrder"
        Me.lblQtyOnOrder.Size = New System.Drawing.Size(100, 20)
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 20)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(99, 20)
        Me.Label3.Text = "Qty Received:"
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 2)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Qty On Order: "
        '
        'btnPartList
        '
        Me.btnPartList.Location = New System.Drawing.Point(4, 243)
        Me.btnPartList.Name = "btnPartList"
        Me.btnPartList.Size = New System.Drawing.Size(106, 21)
        Me.btnPartList.TabIndex = 15
        Me.btnPartList.Text = "Part List"
        '
        'cbUoM
        '
        Me.cbUoM.Location = New System.Drawing.Point(113, 89)
        Me.cbUoM.Name = "cbUoM"
        Me.cbUoM.Size = New System.Drawing.Size(124, 23)
        Me.cbUoM.TabIndex = 21
        Me.cbUoM.Visible = False
        '
        'lblUoM
        '
        Me.lblUoM.Location = New System.Drawing.Point(80, 92)
        Me.lblUoM.Name = "lblUoM"
        Me.lblUoM.Size = New System.Drawing.Size(32, 20)
        Me.lblUoM.Text = "UoM"
        Me.lblUoM.Visible = False
        '
        'lblInstruction2
        '
        Me.lblInstruction2.Location = New System.Drawing.Point(1, 68)
        Me.lblInstruction2.Name = "lblInstruction2"
        Me.lblInstruction2.Size = New System.Drawing.Size(238, 20)
        '
        'chkPrint
        '
        Me.chkPrint.Location = New System.Drawing.Point(113, 244)
        Me.chkPrint.Name = "chkPrint"
        Me.chkPrint.Size = New System.Drawing.Size(100, 20)
        Me.chkPrint.TabIndex = 27
        Me.chkPrint.Text = "Print Labels"
        '
        'btnSubmit
        '
        Me.btnSubmit.Location = New System.Drawing.Point(3, 216)
        Me.btnSubmit.Name = "btnSubmit"
        Me.btnSubmit.Size = New System.Drawing.Size(106, 21)
        Me.btnSubmit.TabIndex = 35
        Me.btnSubmit.Text = "Submit"
        Me.btnSubmit.Visible = False
        '
        'picRefresh
        '
        Me.picRefresh.Location = New System.Drawing.Point(216, 4)
        Me.picRefresh.Name = "picRefresh"
        Me.picRefresh.Size = New System.Drawing.Size(23, 23)
        '
        'frmPOReceive2
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 295)
        Me.Controls.Add(Me.picRefresh)
        Me.Controls.Add(Me.btnSubmit)
        Me.Controls.Add(Me.chkPrint)
        Me.Controls.Add(Me.lblInstruction2)
        Me.Controls.Add(Me.lblUoM)
        Me.Controls.Add(Me.cbUoM)
        Me.Controls.Add(Me.btnPartList)
        Me.Controls.Add(Me.pnlQtyInfo)
        Me.Controls.Add(Me.lblPartDesc)
        Me.Controls.Add(Me.txtInput)
        Me.Controls.Add(Me.lblInstruction)
        Me.Controls.Add(Me.txtRecBin)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.lblMessage)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmPOReceive2"
        Me.Text = "Receiving"
        Me.pnlQtyInfo.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub

End Class
