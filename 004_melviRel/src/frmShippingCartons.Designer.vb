<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Class frmShippingCartons
    Inherits System.Windows.Forms.Form

#Region " Windows Form Designer generated code "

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

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.Label1 = New System.Windows.Forms.Label
        Me.txtName = New System.Windows.Forms.TextBox
        Me.Label2 = New System.Windows.Forms.Label
        Me.txtTracking = New System.Windows.Forms.TextBox
        Me.Label3 = New System.Windows.Forms.Label
        Me.txtNotes = New System.Windows.Forms.TextBox
        Me.dgLines = New System.Windows.Forms.DataGrid
        Me.Label4 = New System.Windows.Forms.Label
        Me.Label5 = New System.Windows.Forms.Label
        Me.ddPart = New System.Windows.Forms.ComboBox
        Me.txtQTY = New System.Windows.Forms.TextBox
        Me.cmdAdd = New System.Windows.Forms.Button
        Me.cmdAddAll = New System.Windows.Forms.Button
        Me.cmdSave = New System.Windows.Forms.Button
        Me.Label6 = New System.Windows.Forms.Label
        Me.lblStatus = New System.Windows.Forms.Label
        Me.Label7 = New System.Windows.Forms.Label
        Me.lblOrdQty = New System.Windows.Forms.Label
        Me.cmdUpdate = New System.Windows.Forms.Button
        Me.cmdDelete = New System.Windows.Forms.Button
        Me.btnUoM = New System.Windows.Forms.Button
        Me.cmdAttributes = New System.Windows.Forms.Button
        Me.btnPrint = New System.Windows.Forms.Button
        Me.SuspendLayout()
        '
        'Label1
        '
        Me.Label1.Location = New System.Drawing.Point(3, 6)
        Me.Label1.Name = "Label1"
        Me.Label1.Size = New System.Drawing.Size(100, 20)
        Me.Label1.Text = "Name:"
        '
        'txtName
        '
        Me.txtName.Location = New System.Drawing.Point(64, 3)
        Me.txtName.Name = "txtName"
        Me.txtName.ReadOnly = True
        Me.txtName.Size = New System.Drawing.Size(173, 23)
        Me.txtName.TabIndex = 1
        '
        'Label2
        '
        Me.Label2.Location = New System.Drawing.Point(3, 32)
        Me.Label2.Name = "Label2"
        Me.Label2.Size = New System.Drawing.Size(100, 20)
        Me.Label2.Text = "Tracking:"
        '
        'txtTracking
        '
        Me.txtTracking.Location = New System.Drawing.Point(64, 29)
        Me.txtTracking.Name = "txtTracking"
        Me.txtTracking.Size = New System.Drawing.Size(173, 23)
        Me.txtTracking.TabIndex = 3
        '
        'Label3
        '
        Me.Label3.Location = New System.Drawing.Point(3, 58)
        Me.Label3.Name = "Label3"
        Me.Label3.Size = New System.Drawing.Size(100, 20)
        Me.Label3.Text = "Notes:"
        '
        'txtNotes
        '
        Me.txtNotes.Location = New System.Drawing.Point(64, 55)
        Me.txtNotes.Name = "txtNotes"
        Me.txtNotes.Size = New System.Drawing.Size(173, 23)
        Me.txtNotes.TabIndex = 5
        '
        'dgLines
        '
        Me.dgLines.BackgroundColor = System.Drawing.Color.FromArgb(CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer), CType(CType(128, Byte), Integer))
        Me.dgLines.Location = New System.Drawing.Point(3, 120)
        Me.dgLines.Name = "dgLines"
        Me.dgLines.Size = New System.Drawing.Size(234, 99)
        Me.dgLines.TabIndex = 6
        '
        'Label4
        '
        Me.Label4.Location = New System.Drawing.Point(3, 228)
        Me.Label4.Name = "Label4"
        Me.Label4.Size = New System.Drawing.Size(100, 20)
        Me.Label4.Text = "Part:"
        '
        'Label5
        '
        Me.Label5.Location = New System.Drawing.Point(3, 251)
        Me.Label5.Name = "Label5"
        Me.Label5.Size = New System.Drawing.Size(100, 20)
        Me.Label5.Text = "QTY:"
        '
        'ddPart
        '
        Me.ddPart.Location = New System.Drawing.Point(41, 225)
        Me.ddPart.Name = "ddPart"
        Me.ddPart.Size = New System.Drawing.Size(196, 23)
        Me.ddPart.TabIndex = 9
        '
        'txtQTY
        '
        Me.txtQTY.Location = New System.Drawing.Point(41, 248)
        Me.txtQTY.Name = "txtQTY"
        Me.txtQTY.Size = New System.Drawing.Size(40, 23)
        Me.txtQTY.TabIndex = 10
        '
        'cmdAdd
        '
        Me.cmdAdd.Location = New System.Drawing.Point(184, 251)
        Me.cmdAdd.Name = "cmdAdd"
        Me.cmdAdd.Size = New System.Drawing.Size(53, 20)
        Me.cmdAdd.TabIndex = 11
        Me.cmdAdd.Text = "Add"
        '
        'cmdAddAll
        '
        Me.cmdAddAll.Location = New System.Drawing.Point(3, 79)
        Me.cmdAddAll.Name = "cmdAddAll"
        Me.cmdAddAll.Size = New System.Drawing.Size(150, 20)
        Me.cmdAddAll.TabIndex = 12
        Me.cmdAddAll.Text = "ADD ALL ORDER LINES"
        '
        'cmdSave
        '
        Me.cmdSave.Location = New System.Drawing.Point(165, 79)
        Me.cmdSave.Name = "cmdSave"
        Me.cmdSave.Size = New System.Drawing.Size(72, 20)
        Me.cmdSave.TabIndex = 13
        Me.cmdSave.Text = "SAVE"
        '
        'Label6
        '
        Me.Label6.Location = New System.Drawing.Point(3, 106)
        Me.Label6.Name = "Label6"
        Me.Label6.Size = New System.Drawing.Size(234, 20)
        Me.Label6.Text = "Container Items:"
        '
        'lblStatus
        '
        Me.lblStatus.Location = New System.Drawing.Point(3, 284)
        Me.lblStatus.Name = "lblStatus"
        Me.lblStatus.Size = New System.Drawing.Size(234, 20)
        Me.lblStatus.Text = "Ready..."
        '
        'Label7
        '
        Me.Label7.Location = New System.Drawing.Point(124, 251)
        Me.Label7.Name = "Label7"
        Me.Label7.Size = New System.Drawing.Size(47, 20)
        Me.Label7.Text = "of"
        '
        'lblOrdQty
        '
        Me.lblOrdQty.Location = New System.Drawing.Point(140, 251)
        Me.lblOrdQty.Name = "lblOrdQty"
        Me.lblOrdQty.Size = New System.Drawing.Size(84, 20)
        Me.lblOrdQty.Text = "1"
        '
        'cmdUpdate
        '
        Me.cmdUpdate.Location = New System.Drawing.Point(184, 251)
        Me.cmdUpdate.Name = "cmdUpdate"
        Me.cmdUpdate.Size = New System.Drawing.Size(53, 20)
        Me.cmdUpdate.TabIndex = 23
        Me.cmdUpdate.Text = "Update"
        '
        'cmdDelete
        '
        Me.cmdDelete.Location = New System.Drawing.Point(184, 268)
        Me.cmdDelete.Name = "cmdDelete"
        Me.cmdDelete.Size = New System.Drawing.Size(53, 20)
        Me.cmdDelete.TabIndex = 24
        Me.cmdDelete.Text = "Delete"
        '
        'btnUoM
        '
        Me.btnUoM.Location = New System.Drawing.Point(81, 248)
        Me.btnUoM.Name = "btnUoM"
        Me.btnUoM.Size = New System.Drawing.Size(37, 23)
        Me.btnUoM.TabIndex = 34
        Me.btnUoM.Text = "UoM"
        '
        'cmdAttributes
        '
        Me.cmdAttributes.Location = New System.Drawing.Point(165, 98)
        Me.cmdAttributes.Name = "cmdAttributes"
        Me.cmdAttributes.Size = New System.Drawing.Size(72, 20)
        Me.cmdAttributes.TabIndex = 44
        Me.cmdAttributes.Text = "Attributes"
        '
        'btnPrint
        '
        Me.btnPrint.Location = New System.Drawing.Point(134, 268)
        Me.btnPrint.Name = "btnPrint"
        Me.btnPrint.Size = New System.Drawing.Size(50, 20)
        Me.btnPrint.TabIndex = 54
        Me.btnPrint.Text = "Print"
        '
        'frmShippingCartons
        '
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Inherit
        Me.ClientSize = New System.Drawing.Size(240, 312)
        Me.ControlBox = False
        Me.Controls.Add(Me.btnPrint)
        Me.Controls.Add(Me.cmdAttributes)
        Me.Controls.Add(Me.btnUoM)
        Me.Controls.Add(Me.cmdDelete)
        Me.Controls.Add(Me.cmdUpdate)
        Me.Controls.Add(Me.cmdAdd)
        Me.Controls.Add(Me.lblOrdQty)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.cmdSave)
        Me.Controls.Add(Me.cmdAddAll)
        Me.Controls.Add(Me.txtQTY)
        Me.Controls.Add(Me.ddPart)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.dgLines)
        Me.Controls.Add(Me.txtNotes)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.txtTracking)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.txtName)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.lblStatus)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.None
        Me.KeyPreview = True
        Me.MaximizeBox = False
        Me.MinimizeBox = False
        Me.Name = "frmShippingCartons"
        Me.Text = "Cartons"
        Me.ResumeLayout(False)

    End Sub
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents txtName As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents txtTracking As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents txtNotes As System.Windows.Forms.TextBox
    Friend WithEvents dgLines As System.Windows.Forms.DataGrid
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents ddPart As System.Windows.Forms.ComboBox
    Friend WithEvents txtQTY As System.Windows.Forms.TextBox
    Friend WithEvents cmdAdd As System.Windows.Forms.Button
    Friend WithEvents cmdAddAll As System.Windows.Forms.Button
    Friend WithEvents cmdSave As System.Windows.Forms.Button
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblStatus As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents lblOrdQty As System.Windows.Forms.Label
    Friend WithEvents cmdUpdate As System.Windows.Forms.Button
    Friend WithEvents cmdDelete As System.Windows.Forms.Button
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents cmdAttributes As System.Windows.Forms.Button
    Friend WithEvents btnPrint As System.Windows.Forms.Button
#End Region

End Class
