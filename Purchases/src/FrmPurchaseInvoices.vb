Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports Classes.ClsMain.ClsConnection
Imports System.ComponentModel
Imports System.Drawing.Printing

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets Handles clauses in this class attach to these controls. Assigning a
    ''' new object to one of these fields detaches its handlers from the old object and attaches
    ''' them to the new one. Setting a field to Nothing leaves those events unhandled.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Columns are reached through the grid's Columns collection. A cell read as Row.Cells("Price")
    ''' is looked up by column Name, so a renamed column breaks that lookup only at run time. A cell
    ''' read as Row.Cells(Price.Index) follows the column field instead, and fails at compile time
    ''' if the field is renamed.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' With a DataSource bound, SelectedValue returns the ValueMember field of the chosen row, or
    ''' Nothing when SelectedIndex is -1. If DataSource is assigned before ValueMember,
    ''' SelectedIndexChanged and SelectedValueChanged fire while SelectedValue is still the whole
    ''' DataRowView. A handler that converts SelectedValue to a number can then throw during loading
    ''' unless it guards against that.
    ''' </summary>
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Text is always a string holding whatever was typed. CDec or Decimal.Parse throws on
    ''' non-numeric entry such as "1,2x", while Decimal.TryParse returns False and yields 0.
    ''' Quantities, prices and discounts read from these boxes therefore need a checked conversion
    ''' before arithmetic.
    ''' </summary>
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtQtyFill As System.Windows.Forms.TextBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents BtnFind As System.Windows.Forms.Button
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents BtnUndo As System.Windows.Forms.Button
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents BtnEdit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    ''' <summary>
    ''' From here on, fields use bare type names such as TextBox and Label beside the fully
    ''' qualified System.Windows.Forms names above, and both forms name the same types. The file has
    ''' no Imports line for System.Windows.Forms, so the bare names resolve through a project-level
    ''' import, and removing that import breaks these declarations.
    ''' </summary>
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents LblType As Label
    Friend WithEvents CmbNameProvider As ComboBox
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtTotals As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDiscountAmount As TextBox
    Friend WithEvents TxtDiscountPer As TextBox
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtDiscountItems As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents CmbFund As ComboBox
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtNetItems As TextBox
    Friend WithEvents Label25 As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label9 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtProvNo As TextBox
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents groupBox2 As Panel
    Friend WithEvents barcode As PictureBox
    Friend WithEvents TxtImageLog As TextBox
    Friend WithEvents lblEncodingTime As Label
    Friend WithEvents TXTBarcode As TextBox
    Friend WithEvents txtEncoded As Label
    Friend WithEvents CmbPayments As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents BtnBrows As Button
    ''' <summary>
    ''' DTInvoice is a NullableDateTimePicker2, while DtProvdDate, DtCheck and DTDue are
    ''' NullableDateTimePicker1. These are two distinct types in Classes, so code written against
    ''' one picker's members can't be assumed to compile or behave the same on the other.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents DtProvdDate As Classes.NullableDateTimePicker1
    ''' <summary>
    ''' Items holds plain Objects and shows each one's ToString unless DisplayMember is set. When no
    ''' line is selected, SelectedItem is Nothing and SelectedIndex is -1, so that case has to be
    ''' handled before reading SelectedItem.
    ''' </summary>
    Friend WithEvents LisNo As ListBox
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' Menu item and button clicks reach their handlers only through Handles clauses that name
    ''' these WithEvents fields. Moving a control between menus or panels keeps its handler, but
    ''' renaming a field without its Handles clauses is a compile error.
    ''' </summary>
    Friend WithEvents BtnOption As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ExpInvoice As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents LabelCostCenter As Label
    Friend WithEvents CmbCostCenter As ComboBox
    Friend WithEvents BtnEditPrice As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtExAmount As TextBox
    ''' <summary>
    ''' One ToolTip component serves many controls. Each text is attached with SetToolTip(control,
    ''' text), and calling SetToolTip again on the same control replaces its earlier text.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents Label27 As Label
    Friend WithEvents CmbCurr As ComboBox
    Friend WithEvents Label26 As Label
    Friend WithEvents TxtPriceCurr As TextBox
    Friend WithEvents TxtPriceTransfer As TextBox
    Friend WithEvents DtCheck As Classes.NullableDateTimePicker1
    Friend WithEvents Label21 As Label
    Friend WithEvents TxtCheckNo As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtNetCurr As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents CmbUpdatePrice As System.Windows.Forms.ComboBox
    Friend WithEvents TxtOrderNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtBounsQty As System.Windows.Forms.TextBox
    Friend WithEvents LblQtyBouns As System.Windows.Forms.Label
    Friend WithEvents ToolStripSeparator3 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripMenuItem5 As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmArchive As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtTaxPerItem As TextBox
    Friend WithEvents TxtTaxItem As TextBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtTaxTotal As TextBox
    Friend WithEvents Label30 As Label
    Friend WithEvents LblPerTax As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents TxtTaxPer As TextBox
    Friend WithEvents ToolStripSeparator7 As ToolStripSeparator
    Friend WithEvents FrmQuotation As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents FrmSalsInvoice As ToolStripMenuItem
    Friend WithEvents FrmOutcoming As ToolStripMenuItem
    Friend WithEvents FrmTransferBranch As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator9 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator10 As ToolStripSeparator
    Friend WithEvents Panel4 As Panel
    Friend WithEvents LblSecurityInNo As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents LblCopyNo As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LblID As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents LblProviderBalance As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents LblReturnInNo As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents LblUserNo As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents LblCountNo As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents LbLItemQty As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents LblGaidNo As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsMaxCreditProvider As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsPeriodProvider As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' TxtPerCu is a ToolStripStatusLabel inside StatusStrip1, not a TextBox, despite its prefix.
    ''' Like TsMaxCreditProvider and TsPeriodProvider it only displays Text set from code, and the
    ''' user can't type into it.
    ''' </summary>
    Friend WithEvents TxtPerCu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents FrmEditPrice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents MenuStrip1 As MenuStrip
    Friend WithEvents ToolStripMenuItem6 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem7 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem8 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem9 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem10 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator15 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem11 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem12 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator17 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem13 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem14 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem15 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator20 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem16 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator21 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem17 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator22 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem18 As ToolStripMenuItem
    Friend WithEvents BtnBrowseGaid As Button
    ''' <summary>
    ''' Setting Checked from code raises CheckedChanged just as a click does. Code that fills
    ''' ChkBons or ChPayTax from stored data therefore also runs their handlers, unless it detaches
    ''' them first or the handlers test a loading flag.
    ''' </summary>
    Friend WithEvents ChkBons As CheckBox
    Friend WithEvents LblQtyUnit As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents LblBrCode As Label
    Friend WithEvents TxtVat0 As TextBox
    Friend WithEvents TxtVat1 As TextBox
    ''' <summary>
    ''' Assigning a new Image to a PictureBox doesn't dispose the old one. A bitmap replaced in PBS
    ''' or barcode stays in memory until it is disposed separately.
    ''' </summary>
    Friend WithEvents PBS As PictureBox
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobielNo As TextBox
    Friend WithEvents TxtContractDetail As TextBox
    Friend WithEvents BtnAddContract As Button
    Friend WithEvents TxtContractNo As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtRefNo As TextBox
    Friend WithEvents DTDue As Classes.NullableDateTimePicker1
    Friend WithEvents Label15 As Label
    Friend WithEvents TxtBefNet As TextBox
    ''' <summary>
    ''' Controls placed on TabPage1, TabPage2, TabPage3 and TabPage5 stay members of this form
    ''' whichever page is selected, and their values can be read and set while their page is hidden.
    ''' Visible returns False for a control whose page isn't showing, so Visible can't be used to
    ''' test whether it holds data.
    ''' </summary>
    Friend WithEvents TabControl2 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents Panel3 As Panel
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents Label41 As Label
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents Label36 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents Panel7 As Panel
    Friend WithEvents TxtCostPrice As TextBox
    Friend WithEvents TxtTaxCode As TextBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents ChPayTax As CheckBox
    ''' <summary>
    ''' Cells are typed Object. A bound row gives DBNull.Value for a database null, and an unbound
    ''' new cell gives Nothing. Reading an ID, quantity or price from a row therefore needs both
    ''' cases checked before conversion.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    ''' <summary>
    ''' CmbItemNameD is a text box column despite its prefix. Unlike CmbUnitD and CmbWare it keeps
    ''' no item list, so it shows any value put in it and raises no DataError for unknown ones.
    ''' </summary>
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    Friend WithEvents BrSer As DataGridViewImageColumn
    ''' <summary>
    ''' A DataGridViewComboBoxColumn only shows values found in its own items or data source. A
    ''' bound row whose value isn't there raises the grid's DataError event instead of showing the
    ''' value. So the unit list has to be loaded before rows that use it.
    ''' </summary>
    Friend WithEvents CmbUnitD As DataGridViewComboBoxColumn
    ''' <summary>
    ''' The warehouse column follows the same rule as CmbUnitD. A row's warehouse value must already
    ''' be among the column's items when the row is shown.
    ''' </summary>
    Friend WithEvents CmbWare As DataGridViewComboBoxColumn
    Friend WithEvents UnitID As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Values stored as strings in these cells sort as text when the grid is sorted by a column
    ''' header, so "10" comes before "9". Storing numeric values in the cells keeps numeric order.
    ''' </summary>
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
    Friend WithEvents Price As DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on image cells arrive through the grid's CellClick or CellContentClick with
    ''' e.ColumnIndex equal to this column's Index. A header click reports e.RowIndex as -1, so a
    ''' handler must check e.RowIndex &gt;= 0 before reading Rows(e.RowIndex).
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents PriceF As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As DataGridViewTextBoxColumn

    ''' <summary>
    ''' Fill opens the select connection if it is closed and closes it again afterward. Update walks
    ''' the table's rows and runs the insert, update or delete command that matches each row's
    ''' RowState, then accepts that row's changes. A row left Unchanged is never sent, and a second
    ''' Update over the same rows sends nothing.
    ''' </summary>
    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' SqlCommandBuilder creates the insert, update and delete commands for Ad from its
    ''' SelectCommand alone. That select must return a primary key or unique column, or update and
    ''' delete commands can't be made and Ad.Update fails on modified or deleted rows. Changing the
    ''' select text needs RefreshSchema so the commands are rebuilt.
    ''' </summary>
    Private cmd As SqlCommandBuilder
    ''' <summary>
    ''' Ad2 with cmd2 and AdU with cmdU follow the same rules as Ad with cmd. Each builder generates
    ''' commands only for the adapter it was constructed with, and only from a single-table select.
    ''' A select that joins tables leaves update and delete commands ungenerated.
    ''' </summary>
    Private Ad2 As SqlDataAdapter
    Private cmd2 As SqlCommandBuilder
    Private AdU As SqlDataAdapter
    Private cmdU As SqlCommandBuilder

    ''' <summary>
    ''' -1 is fixed at compile time and can't be reassigned at run time. Use this name rather than
    ''' the literal -1 in warehouse comparisons, so that every check stays tied to this one value.
    ''' </summary>
    Private Const InStockReceiptWarehouseDisplayId As Integer = -1

End Class
