Partial Class frmWorkOrder
    Inherits System.Windows.Forms.Form

    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents btnAddProcessNotes As System.Windows.Forms.Button
    Friend WithEvents lblInProcessNotes As System.Windows.Forms.Label
    Friend WithEvents btnSignature As System.Windows.Forms.Button
    Friend WithEvents Label15 As System.Windows.Forms.Label
    Friend WithEvents btnLoadWO As System.Windows.Forms.Button
    Friend WithEvents lblWONumber As System.Windows.Forms.Label
    Friend WithEvents lblLocationName As System.Windows.Forms.Label
    Friend WithEvents dgWorkOrderLines As System.Windows.Forms.DataGrid
    Friend WithEvents txtCustom9 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom9 As System.Windows.Forms.Label
    Friend WithEvents pbMapPlaceholder As System.Windows.Forms.PictureBox
    Friend WithEvents pnlCustoms As System.Windows.Forms.Panel
    Friend WithEvents lblCustomNumber4 As System.Windows.Forms.Label
    Friend WithEvents lblCustomNumber3 As System.Windows.Forms.Label
    Friend WithEvents lblCustomNumber1 As System.Windows.Forms.Label
    Friend WithEvents lblCustomNumber2 As System.Windows.Forms.Label
    Friend WithEvents txtCustomNumber4 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomNumber1 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomNumber2 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustomNumber3 As System.Windows.Forms.TextBox
    Friend WithEvents btnSetStatus As System.Windows.Forms.Button
    Friend WithEvents DataGridTableStyle1 As System.Windows.Forms.DataGridTableStyle
    Friend WithEvents lblHours As System.Windows.Forms.Label
    Friend WithEvents btnSaveInfo As System.Windows.Forms.Button
    Friend WithEvents lblSN As System.Windows.Forms.Label
    Friend WithEvents txtLot As System.Windows.Forms.TextBox
    Friend WithEvents DataGridTextBoxColumn1 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn3 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents DataGridTextBoxColumn4 As System.Windows.Forms.DataGridTextBoxColumn
    Friend WithEvents picRefresh As System.Windows.Forms.PictureBox
    Friend WithEvents picRefreshAll As System.Windows.Forms.PictureBox

End Class
