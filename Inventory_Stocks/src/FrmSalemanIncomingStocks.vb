Imports System.Data.SqlClient
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalemanIncomingStocks
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these controls are declared WithEvents, assigning a different control to one of them
    ''' moves every Handles-bound handler to the new control and detaches the old one.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Rows of this DataGridView are edited through the typed columns declared further down.
    ''' Handlers bound with Handles run for both user edits and edits made in code.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' SelectedIndexChanged on a ComboBox also fires when code sets SelectedIndex, SelectedValue or
    ''' DataSource, not only when the user picks an item. Any Handles-bound handler here can
    ''' therefore run while the list is still being loaded.
    ''' </summary>
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtTotal As System.Windows.Forms.TextBox
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Hiding or disabling this Panel does the same to every control placed inside it.
    ''' </summary>
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents CmbPrice As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' SelectedValue returns Nothing until a data source with a ValueMember is bound and an item is
    ''' selected. Code reading it must therefore allow for Nothing.
    ''' </summary>
    Friend WithEvents CmbNameSalesman As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents Label25 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    ''' <summary>
    ''' Although the name starts with Txt, this is a Label, so it only displays text that code
    ''' assigns and never accepts typing.
    ''' </summary>
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents TxtNetItems As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Declared WithEvents like the other controls. Its type is neither a TextBox nor a ComboBox,
    ''' so the members described for those do not apply to it.
    ''' </summary>
    Friend WithEvents DTInvoice As NullableDateTimePicker2
    Friend WithEvents LabelCostCenter As System.Windows.Forms.Label
    Friend WithEvents CmbCostCenter As System.Windows.Forms.ComboBox
    Friend WithEvents CmbAccountName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbTypeOutStock As System.Windows.Forms.ComboBox
    Friend WithEvents LblPreparationNo As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields hold the grid's columns. Reading a cell through a column's index stays correct
    ''' even if the columns are reordered in the designer.
    ''' </summary>
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' When a cell value is null, an image column shows its DefaultCellStyle.NullValue, which by
    ''' default is a placeholder bitmap rather than an empty cell.
    ''' </summary>
    Friend WithEvents BrSer As DataGridViewImageColumn
    ''' <summary>
    ''' A combo box cell raises the grid's DataError event when its value matches none of the
    ''' column's items or data source values. For example, a row loaded with a unit the list lacks
    ''' triggers it when the cell is formatted.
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
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents rowguid As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents Label8 As Label
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Not declared WithEvents, so its RowUpdating and RowUpdated events can be handled only
    ''' through AddHandler. Fill opens a closed connection and closes it again. Update sends each
    ''' changed DataRow through the matching insert, update or delete command and throws when a
    ''' needed command is missing.
    ''' </summary>
    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder derives insert, update and delete commands from its adapter's select
    ''' command. It derives update and delete only when that select returns a primary key or unique
    ''' column.
    ''' </summary>
    Private cmd As SqlCommandBuilder
End Class
