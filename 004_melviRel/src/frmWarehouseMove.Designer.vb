Partial Class frmWarehouseMove
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

    'Form overrides dispose to clean up the component list.
    Protected Overloads Overrides Sub Dispose(ByVal disposing As Boolean)
        MyBase.Dispose(disposing)

    End Sub

    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents txtSerialNumber As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents lblFROMLocation As System.Windows.Forms.Label
    Friend WithEvents btnSave As System.Windows.Forms.Button
    Friend WithEvents txtWHSLocation As System.Windows.Forms.TextBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents lstWHOptions As System.Windows.Forms.ListBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents chkMultiMove As System.Windows.Forms.CheckBox
    Friend WithEvents btnNewBin As System.Windows.Forms.Button
    Friend WithEvents btnDetail As System.Windows.Forms.Button
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents lblCount As System.Windows.Forms.Label
    Friend WithEvents txtList As System.Windows.Forms.TextBox
    Friend WithEvents btnHideList As System.Windows.Forms.Button

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> Private Sub InitializeComponent()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.txtSerialNumber = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.lblFROMLocation = New System.Windows.Forms.Label()
        Me.btnSave = New System.Windows.Forms.Button()
        Me.txtWHSLocation = New System.Windows.Forms.TextBox()
        Me.lblMessage = New System.Windows.Forms.Label()
        Me.lstWHOptions = New System.Windows.Forms.ListBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.chkMultiMove = New System.Windows.Forms.CheckBox()
        Me.btnDetail = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.lblCount = New System.Windows.Forms.Label()
        Me.txtList = New System.Windows.Forms.TextBox()
        Me.btnHideList = New System.Windows.Forms.Button()
        Me.btnNewBin = New System.Windows.Forms.Button()
        Me.SuspendLayout()
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(8, 8)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(24, 24)
        Me.Label4.Text = "SN"
        '
        'txtSerialNumber
        '
        Me.txtSerialNumber.Location = New System.Drawing.Point(32, 8)
        Me.txtSerialNumber.Name = "txtSerialNumber"
        Me.txtSerialNumber.Size = New System.Drawing.Size(168, 23)
        Me.txtSerialNumber.TabIndex = 14
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(8, 32)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(64, 16)
        Me.Label1.Text = "From Bin"
        '
        'lblFROMLocation
        '
        Me.lblFROMLocation.Location = New System.Drawing.Point(80, 32)
        Me.lblFROMLocation.Name = "lblFROMLocation"
        Me.lblFROMLocation.Size = New System.Drawing.Size(152, 16)
        '
        'btnSave
        '
        Me.btnSave.Location = New System.Drawing.Point(152, 148)
        Me.btnSave.Name = "btnSave"
        Me.btnSave.Size = New System.Drawing.Size(80, 24)
        Me.btnSave.TabIndex = 10
        Me.btnSave.Text = "Save"
        '
        'txtWHSLocation
        '
        Me.txtWHSLocation.Location = New System.Drawing.Point(144, 88)
        Me.txtWHSLocation.Name = "txtWHSLocation"
        Me.txtWHSLocation.Size = New System.Drawing.Size(88, 23)
        Me.txtWHSLocation.TabIndex = 9
        '
        'lblMessage
        '
        Me.lblMessage.Font = New System.Drawing.Font("Tahoma", 9.0!, System.Drawing.FontStyle.Bold)
        Me.lblMessage.Location = New System.Drawing.Point(8, 198)
        Me.lblMessage.Name = "lblMessage"
        Me.lblMessage.Size = New System.Drawing.Size(224, 90)
        '
        'lstWHOptions
        '
        Me.lstWHOptions.Location = New System.Drawing.Point(48, 80)
        Me.lstWHOptions.Name = "lstWHOptions"
        Me.lstWHOptions.Size = New System.Drawing.Size(96, 34)
        Me.lstWHOptions.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(8, 88)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(48, 16)
        Me.Label2.Text = "To Bin"
        '
        'chkMultiMove
        '
        Me.chkMultiMove.Enabled = False
        Me.chkMultiMove.Location = New System.Drawing.Point(16, 150)
        Me.chkMultiMove.Name = "chkMultiMove"
        Me.chkMultiMove.Size = New System.Drawing.Size(96, 16)
        Me.chkMultiMove.TabIndex = 6
        Me.chkMultiMove.Text = "Multi Move"
        Me.chkMultiMove.Visible = False
        '
        'btnDetail
        '
        Me.btnDetail.Location = New System.Drawing.Point(200, 8)
        Me.btnDetail.Name = "btnDetail"
        Me.btnDetail.Size = New System.Drawing.Size(40, 20)
        Me.btnDetail.TabIndex = 5
        Me.btnDetail.Text = "Det."
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(16, 174)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(48, 16)
        Me.Label3.Text = "Count:"
        '
        'lblCount
        '
        Me.lblCount.Location = New System.Drawing.Point(64, 174)
        Me.lblCount.Name = "lblCount"
        Me.lblCount.Size = New System.Drawing.Size(48, 16)
        '
        'txtList
        '
        Me.txtList.Location = New System.Drawing.Point(4, 35)
        Me.txtList.Multiline = True
        Me.txtList.Name = "txtList"
        Me.txtList.ReadOnly = True
        Me.txtList.ScrollBars = System.Windows.Forms.ScrollBars.Vertical
        Me.txtList.Size = New System.Drawing.Size(224, 256)
        Me.txtList.TabIndex = 0
        Me.txtList.Visible = False
        '
        'btnHideList
        '
        Me.btnHideList.Location = New System.Drawing.Point(1, 1)
        Me.btnHideList.Name = "btnHideList"
        Me.btnHideList.Size = New System.Drawing.Size(232, 32)
        Me.btnHideList.TabIndex = 2
        Me.btnHideList.Text = "Hide Detail"
        Me.btnHideList.Visible = False
        '
        'btnNewBin
        '
        Me.btnNewBin.Location = New System.Drawing.Point(160, 117)
        Me.btnNewBin.Name = "btnNewBin"
        Me.btnNewBin.Size = New System.Drawing.Size(72, 20)
        Me.btnNewBin.TabIndex = 15
        Me.btnNewBin.TabStop = False
        Me.btnNewBin.Text = "New Bin"
        '
        'frmWarehouseMove
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(234, 295)
        Me.Controls.Add(Me.txtList)
        Me.Controls.Add(Me.btnNewBin)
        Me.Controls.Add(Me.lstWHOptions)
        Me.Controls.Add(Me.btnHideList)
        Me.Controls.Add(Me.lblCount)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.btnDetail)
        Me.Controls.Add(Me.chkMultiMove)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.lblMessage)
        Me.Controls.Add(Me.txtWHSLocation)
        Me.Controls.Add(Me.btnSave)
        Me.Controls.Add(Me.lblFROMLocation)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.txtSerialNumber)
        Me.KeyPreview = True
        Me.MinimizeBox = False
        Me.Name = "frmWarehouseMove"
        Me.Text = "Asset Move"
        Me.ResumeLayout(False)

    End Sub

#End Region
End Class
