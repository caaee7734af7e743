Partial Class frmBlindCount
    Inherits System.Windows.Forms.Form

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)
    End Sub

    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ckContinue As System.Windows.Forms.CheckBox
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents menTop As melviRel.TopMenu = New melviRel.TopMenu(New melviRel.TopMenu.Buttons() {melviRel.TopMenu.Buttons.Close})
    Friend WithEvents menTopGuided As melviRel.TopMenu = New melviRel.TopMenu(New melviRel.TopMenu.Buttons() {melviRel.TopMenu.Buttons.LeaveInprogress})

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtBin = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.pnlDetail = New System.Windows.Forms.Panel
        Me.btnSave = New System.Windows.Forms.Button
        Me.cmdDone = New System.Windows.Forms.Button
        Me.lvDetail = New System.Windows.Forms.ListView
        Me.chPart = New System.Windows.Forms.ColumnHeader
        Me.chQTY = New System.Windows.Forms.ColumnHeader
        Me.txtQty = New System.Windows.Forms.TextBox
        Me.Label4 = New System.Windows.Forms.Label
        Me.txtPN = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.ckContinue = New System.Windows.Forms.CheckBox
        Me.pnlDetail.SuspendLayout()
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(2, 2)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(80, 20)
        Me.Label1.Text = "Blind Count"
        Me.Label1.TextAlign = System.Drawing.ContentAlignment.TopCenter
        '
        'txtBin
        '
        Me.txtBin.Location = New System.Drawing.Point(40, 24)
        Me.txtBin.Name = "txtBin"
        Me.txtBin.Size = New System.Drawing.Size(184, 23)
        Me.txtBin.TabIndex = 0
        '
        'Label2
        '
        Me.Label2.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label2.Location = New System.Drawing.Point(8, 24)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(40, 16)
        Me.Label2.Text = "Bin :"
        '
        'pnlDetail
        '
        Me.pnlDetail.Controls.Add(Me.btnSave)
        Me.pnlDetail.Controls.Add(Me.cmdDone)
        Me.pnlDetail.Controls.Add(Me.lvDetail)
        Me.pnlDetail.Controls.Add(Me.txtQty)
        Me.pnlDetail.Controls.Add(Me.Label4)
        Me.pnlDetail.Controls.Add(Me.txtPN)
        Me.pnlDetail.Controls.Add(Me.Label3)
        Me.pnlDetail.Location = New System.Drawing.Point(0, 48)
        Me.pnlDetail.Name = "pnlDetail"
        Me.pnlDetail.Size = New System.Drawing.Size(232, 240)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(162, 26)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(62, 23)
        Me.btnSave.TabIndex = 6
        Me.btnSave.Text = "Save"
        '
        'cmdDone
        '
        Me.cmdDone.Location = New System.Drawing.Point(40, 215)
        Me.cmdDone.Name = "cmdDone"
        Me.cmdDone.Size = New System.Drawing.Size(155, 20)
        Me.cmdDone.TabIndex = 0
        Me.cmdDone.Text = "Finished Counting Bin"
        '
        'lvDetail
        '
        Me.lvDetail.Columns.Add(Me.chPart)
        Me.lvDetail.Columns.Add(Me.chQTY)
        Me.lvDetail.HeaderStyle = System.Windows.Forms.ColumnHeaderStyle.Nonclickable
        Me.lvDetail.Location = New System.Drawing.Point(0, 50)
        Me.lvDetail.Name = "lvDetail"
        Me.lvDetail.Size = New System.Drawing.Size(232, 160)
        Me.lvDetail.TabIndex = 1
        Me.lvDetail.View = System.Windows.Forms.View.Details
        '
        'chPart
        '
        Me.chPart.Text = "Part"
        Me.chPart.Width = 155
        '
        'chQTY
        '
        Me.chQTY.Text = "QTY"
        Me.chQTY.Width = 50
        '
        'txtQty
        '
        Me.txtQty.Location = New System.Drawing.Point(40, 26)
        Me.txtQty.Name = "txtQty"
        Me.txtQty.Size = New System.Drawing.Size(122, 23)
        Me.txtQty.TabIndex = 2
        '
        'Label4
        '
        Me.Label4.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label4.Location = New System.Drawing.Point(8, 26)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(40, 16)
        Me.Label4.Text = "Qty:"
        '
        'txtPN
        '
        Me.txtPN.Location = New System.Drawing.Point(40, 2)
        Me.txtPN.Name = "txtPN"
        Me.txtPN.Size = New System.Drawing.Size(184, 23)
        Me.txtPN.TabIndex = 4
        '
        'Label3
        '
        Me.Label3.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.Label3.Location = New System.Drawing.Point(8, 2)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(40, 16)
        Me.Label3.Text = "PN :"
        '
        'ckContinue
        '
        Me.ckContinue.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Regular)
        Me.ckContinue.Location = New System.Drawing.Point(86, 1)
        Me.ckContinue.Name = "ckContinue"
        Me.ckContinue.Size = New System.Drawing.Size(140, 20)
        Me.ckContinue.TabIndex = 4
        Me.ckContinue.Text = "Continue Last Count"
        '
        'frmBlindCount
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 288)
        Me.Controls.Add(Me.ckContinue)
        Me.Controls.Add(Me.txtBin)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.pnlDetail)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmBlindCount"
        Me.Text = "Blind Count"
        Me.pnlDetail.ResumeLayout(False)
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents cmdDone As System.Windows.Forms.Button
    Friend WithEvents txtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtPN As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents pnlDetail As System.Windows.Forms.Panel
    Friend WithEvents chPart As System.Windows.Forms.ColumnHeader
    Friend WithEvents chQTY As System.Windows.Forms.ColumnHeader
    Friend WithEvents lvDetail As System.Windows.Forms.ListView
End Class
