' Declares, as one part of the partial Form class FrmOrderProduction, the form's controls, menu
' items and grid column objects, plus a data adapter, a command builder and a query string
' property. Every control field is WithEvents, so any method of the class can handle that
' control's events through a Handles clause. Reassigning such a field moves those handlers to the
' new object.
Imports System.Data.SqlClient
Imports EInvoiceZatca
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Each WithEvents field starts as Nothing, and handlers tied to it by Handles receive events
    ''' only once an object is assigned.
    ''' </summary>
    Friend WithEvents TxtIDDe As TextBox
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents CmbItemName As ComboBox
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents BtnAddItem As Button
    Friend WithEvents CmbUnitName As ComboBox
    Friend WithEvents CmbWarehoseName As ComboBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtInvoiceNo As TextBox
    Friend WithEvents BtnFind As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents CmbItemNo As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents CmbStats As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    ''' <summary>
    ''' TxtQtyFill is a Label, not a TextBox, so users cannot type into it and only code sets its
    ''' Text.
    ''' </summary>
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    ''' <summary>
    ''' DTInvoice is a NullableDateTimePicker2, while DTStart and DtEnd are NullableDateTimePicker1;
    ''' these are distinct types, so changing a field's type means checking every member used on it.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents Panel1 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents BtnOption As ToolStripMenuItem
    Friend WithEvents BtnRepetInvoice As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TSDeliveryReport As ToolStripMenuItem
    Friend WithEvents TxtPriceCost As TextBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents DtEnd As Classes.NullableDateTimePicker1
    Friend WithEvents Label1 As Label
    Friend WithEvents DTStart As Classes.NullableDateTimePicker1
    Friend WithEvents Label20 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents ProductItemC As DataGridViewTextBoxColumn
    Friend WithEvents BtnBrowseGaid As Button
    Friend WithEvents LblCo As Label
    Friend WithEvents TxtNet As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents BtbJobOrderNo As Button
    ''' <summary>
    ''' SE through CostStats are column objects declared on their own; which grid shows them, and in
    ''' what order, depends on how they are added to a Columns collection, not on their order here.
    ''' </summary>
    Friend WithEvents SE As DataGridViewTextBoxColumn
    Friend WithEvents CostNo As DataGridViewTextBoxColumn
    Friend WithEvents CostName As DataGridViewTextBoxColumn
    Friend WithEvents CostPercent As DataGridViewTextBoxColumn
    Friend WithEvents Ty As DataGridViewTextBoxColumn
    Friend WithEvents Amount As DataGridViewTextBoxColumn
    Friend WithEvents Notes As DataGridViewTextBoxColumn
    Friend WithEvents DelE As DataGridViewImageColumn
    Friend WithEvents CostStats As DataGridViewTextBoxColumn
    Friend WithEvents LblQtyUnit As Label
    Friend WithEvents Label28 As Label
    Friend WithEvents LblBrCode As Label
    Friend WithEvents PBS As PictureBox
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents PrintBarcode As ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, FrmReciveProduction is a menu item, not a form.
    ''' </summary>
    Friend WithEvents FrmReciveProduction As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator3 As ToolStripSeparator
    ''' <summary>
    ''' SR through DeleteMr are a second set of column objects; DeleteMr, like DelE, is an image
    ''' column, so its cells hold images rather than text.
    ''' </summary>
    Friend WithEvents SR As DataGridViewTextBoxColumn
    Friend WithEvents ItemIDR As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents UnitIDR As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDR As DataGridViewTextBoxColumn
    Friend WithEvents Warehouse As DataGridViewTextBoxColumn
    Friend WithEvents BatchNoR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityR As DataGridViewTextBoxColumn
    Friend WithEvents QtyAv As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullR As DataGridViewTextBoxColumn
    Friend WithEvents PriceR As DataGridViewTextBoxColumn
    Friend WithEvents TotalDetailsR As DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetailsR As DataGridViewTextBoxColumn
    Friend WithEvents NetDetailsR As DataGridViewTextBoxColumn
    Friend WithEvents ProductItemR As DataGridViewTextBoxColumn
    Friend WithEvents OfferItemR As DataGridViewTextBoxColumn
    Friend WithEvents OtherPriceR As DataGridViewTextBoxColumn
    Friend WithEvents DeleteMr As DataGridViewImageColumn

    ''' <summary>
    ''' Ad and cmd are not WithEvents, so their events can be handled only through AddHandler.
    ''' </summary>
    Dim Ad As System.Data.SqlClient.SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands for the adapter it is
    ''' attached to from that adapter's select command. That command must return a key or unique
    ''' column for those commands to be built.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Auto-implemented public property that holds Nothing until set.
    ''' </summary>
    Property Sql As String
    Dim mRecreating As Boolean
End Class
