Imports System.Data.SqlClient
Imports Classes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReturnOrderComplex
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' These fields are declared WithEvents, so handlers elsewhere can bind with Handles clauses.
    ''' Renaming or removing one breaks those clauses at compile time.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Friend access lets any code in the same assembly reach this grid directly, not just the
    ''' form's own methods.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    ''' <summary>
    ''' An image column shows a picture in each cell and has no text editing, so a click on one of
    ''' its cells reaches code only through the grid's cell click events, with this column's index.
    ''' </summary>
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    ''' <summary>
    ''' TxtQtyFill is a Label, not a TextBox, despite its prefix, so the user cannot type into it
    ''' and code can only set its Text.
    ''' </summary>
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    ''' <summary>
    ''' DTInvoice is typed as Classes.NullableDateTimePicker2, not the framework DateTimePicker, so
    ''' the properties and events that Handles clauses can bind to come from that class.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents LisNo As ListBox
    ''' <summary>
    ''' A ToolTip is a component, not a control, so it never appears in the form's Controls
    ''' collection; tip text is tied to each control through SetToolTip.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    ''' <summary>
    ''' Items on a StatusStrip are ToolStripItems, not controls, so they are reached through
    ''' StatusStrip1.Items and not through the form's Controls collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As ToolStripStatusLabel
    ''' <summary>
    ''' TxtCustomerBalance is a ToolStripStatusLabel on StatusStrip1, not a TextBox, so it has no
    ''' edit events or validation of its own.
    ''' </summary>
    Friend WithEvents TxtCustomerBalance As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel12 As ToolStripStatusLabel
    Friend WithEvents TsMaxCreditCustomers As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents TsPeriodCustomer As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As ToolStripStatusLabel
    Friend WithEvents TxtPriceCost As TextBox
    Friend WithEvents TxtQutNo As TextBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    ''' <summary>
    ''' Controls that use an ImageList refer to its pictures by index or key, so reordering or
    ''' renaming its images changes which picture those controls show.
    ''' </summary>
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents DGVINVOICER As DataGridView
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents BtnPrintDe As Button
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents ImageList2 As ImageList
    ''' <summary>
    ''' Declaring each grid column as a field lets code name the column object directly, such as
    ''' Quantity.Index or Quantity.Name, instead of relying on a literal column position.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a combo box column, every cell value must match one of the column's items or data source
    ''' values; a value with no match makes the grid raise its DataError event when the cell is
    ''' formatted or drawn.
    ''' </summary>
    Friend WithEvents CmbUnitD As DataGridViewComboBoxColumn
    Friend WithEvents CmbWare As DataGridViewComboBoxColumn
    Friend WithEvents UnitID As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
    Friend WithEvents Price As DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Because Delete is an image column, its cells hold pictures rather than text, so code acting
    ''' on a click here must check the clicked column index, as for any image column.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents rowguid As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The columns from SR to OfferItemR are a second group of text columns; the R suffix keeps
    ''' their field names distinct from the similar columns above.
    ''' </summary>
    Friend WithEvents SR As DataGridViewTextBoxColumn
    Friend WithEvents ItemIDR As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents UnitIDR As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDR As DataGridViewTextBoxColumn
    Friend WithEvents Warehouse As DataGridViewTextBoxColumn
    Friend WithEvents QuantityR As DataGridViewTextBoxColumn
    Friend WithEvents BatchNoR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullR As DataGridViewTextBoxColumn
    Friend WithEvents ProductItemR As DataGridViewTextBoxColumn
    Friend WithEvents OfferItemR As DataGridViewTextBoxColumn
    Friend WithEvents LblBrCode As Label
    ''' <summary>
    ''' A PictureBox only displays an image and has no text of its own, so any barcode or picture
    ''' shown here must be set through its Image property.
    ''' </summary>
    Friend WithEvents PBS As PictureBox

    ''' <summary>
    ''' A class-level Dim is Private, so only this class can reach the adapter. Its Fill loads rows
    ''' into a DataTable, and its Update sends the table's added, changed and deleted rows back
    ''' through the adapter's commands.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder only fills in insert, update and delete commands for the adapter it is
    ''' attached to. The select must return a primary key or unique column, or generating the update
    ''' and delete commands fails.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Like every Boolean field in Visual Basic, mRecreating starts as False and keeps that value
    ''' until a method of this class assigns it.
    ''' </summary>
    Dim mRecreating As Boolean
End Class
