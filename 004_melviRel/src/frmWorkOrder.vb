Imports melviRel.WELMETEC_WorkOrder

Partial Public Class frmWorkOrder
    Inherits System.Windows.Forms.Form
    Implements frmBaseInterface

    ''' <summary>
    ''' The controls declared as WithEvents start as Nothing and only raise events into this form's
    ''' handlers once an instance is assigned to them; assigning a new instance later moves the
    ''' handlers to that instance.
    ''' </summary>
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents tpMain As System.Windows.Forms.TabPage
    Friend WithEvents tpClient As System.Windows.Forms.TabPage
    Friend WithEvents tpCustom As System.Windows.Forms.TabPage
    Friend WithEvents tpMaterials As System.Windows.Forms.TabPage
    Friend WithEvents tpLabor As System.Windows.Forms.TabPage
    ''' <summary>
    ''' Unlike the other controls here, the top menu is created as a field initializer, so it exists
    ''' as soon as the form is constructed, before the constructor body runs, and it is built with
    ''' exactly two buttons, Close and Done.
    ''' </summary>
    Friend WithEvents menTop As New TopMenu(New TopMenu.Buttons() {TopMenu.Buttons.Close, TopMenu.Buttons.Done})
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents lblCustom8 As System.Windows.Forms.Label
    Friend WithEvents txtCustom8 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom7 As System.Windows.Forms.Label
    Friend WithEvents txtCustom7 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom4 As System.Windows.Forms.Label
    Friend WithEvents txtCustom4 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom5 As System.Windows.Forms.Label
    Friend WithEvents txtCustom5 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom6 As System.Windows.Forms.Label
    Friend WithEvents txtCustom6 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom3 As System.Windows.Forms.Label
    Friend WithEvents txtCustom3 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom2 As System.Windows.Forms.Label
    Friend WithEvents txtCustom2 As System.Windows.Forms.TextBox
    Friend WithEvents ScrollInfo As System.Windows.Forms.VScrollBar
    Friend WithEvents txtCustom1 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom1 As System.Windows.Forms.Label

    ''' <summary>
    ''' A public field rather than a property, so any code holding the form can read or overwrite it
    ''' without validation.
    ''' </summary>
    Public WorkOrderName As String

    ''' <summary>
    ''' String fields default to Nothing, not an empty string, until they are assigned.
    ''' </summary>
    Private _finishedGoodPartName As String
    ''' <summary>
    ''' A Decimal defaults to 0, so a zero here cannot be told apart from a value that was never
    ''' set.
    ''' </summary>
    Private _finishedGoodQtyNeeded As Decimal

    ''' <summary>
    ''' Held as a Double, so whole-number IDs assigned here are widened and must be converted back
    ''' before they are used where an integer type is expected.
    ''' </summary>
    Private ClientLocationID As Double

    ''' <summary>
    ''' An untyped ArrayList stores each entry as Object, so every read needs a cast and a wrong
    ''' item type only fails at that cast.
    ''' </summary>
    Private aSerialNumber As Collections.ArrayList
    ''' <summary>
    ''' Nothing until a DataSet is assigned, so members that read it must not run before that.
    ''' </summary>
    Private dsResultWOItems As DataSet

    Private strPartID As String
    ''' <summary>
    ''' Both Boolean flags default to False.
    ''' </summary>
    Private bReqSN As Boolean
    Private bReqLOT As Boolean

    Private strWorkOrderLineID As String

    ''' <summary>
    ''' Protected, so forms derived from this one can read or replace the tracked control.
    ''' </summary>
    Protected ctlActiveControl As Control

    Friend WithEvents btnAddDetail As System.Windows.Forms.Button
    Friend WithEvents btnUoM As System.Windows.Forms.Button
    Friend WithEvents lblCustom14 As System.Windows.Forms.Label
    Friend WithEvents txtCustom14 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom13 As System.Windows.Forms.Label
    Friend WithEvents txtCustom13 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom12 As System.Windows.Forms.Label
    Friend WithEvents txtCustom12 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom11 As System.Windows.Forms.Label
    Friend WithEvents txtCustom11 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom10 As System.Windows.Forms.Label
    Friend WithEvents txtCustom10 As System.Windows.Forms.TextBox
    Friend WithEvents txtCustom18 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom17 As System.Windows.Forms.Label
    Friend WithEvents txtCustom17 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom16 As System.Windows.Forms.Label
    Friend WithEvents txtCustom16 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom15 As System.Windows.Forms.Label
    Friend WithEvents txtCustom15 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom18 As System.Windows.Forms.Label
    Friend WithEvents lblCustom20 As System.Windows.Forms.Label
    Friend WithEvents txtCustom20 As System.Windows.Forms.TextBox
    Friend WithEvents lblCustom19 As System.Windows.Forms.Label
    Friend WithEvents txtCustom19 As System.Windows.Forms.TextBox
    Friend WithEvents btnVerifyWO As System.Windows.Forms.Button
    Friend WithEvents btnBuildGood As System.Windows.Forms.Button
    Friend WithEvents printWorkOrder As System.Windows.Forms.Button

    ''' <summary>
    ''' Like the other string fields, this is Nothing until it is assigned.
    ''' </summary>
    Private strLineItems As String

    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents ddStatus As System.Windows.Forms.ComboBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents lblClientName As System.Windows.Forms.Label
    Friend WithEvents lblTaskNotes As System.Windows.Forms.Label
    Friend WithEvents cmbPartNumber As System.Windows.Forms.SmartComboBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents picLookup As System.Windows.Forms.PictureBox
    Friend WithEvents lblMessage As System.Windows.Forms.Label
    Friend WithEvents btnPrint As System.Windows.Forms.Button
    Friend WithEvents txtQtySN As System.Windows.Forms.TextBox
    Friend WithEvents txtBin As System.Windows.Forms.TextBox
    Friend WithEvents btnSaveItemsToWO As System.Windows.Forms.Button
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents txtHours As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents btnHoursPlus As System.Windows.Forms.Button
    Friend WithEvents btnHoursMinus As System.Windows.Forms.Button
    Friend WithEvents btnAddLabor As System.Windows.Forms.Button
    Friend WithEvents btnViewAllTaskNotes As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents lblDueDate As System.Windows.Forms.Label

End Class
