Imports System.Data.SqlClient
Imports System.Drawing.Imaging
Imports System.ComponentModel
Imports Classes
Imports ECRLIB

Imports SpanapiWrapper
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Every control field here is declared Friend WithEvents. Friend lets any code in the same
    ''' assembly reach the control directly. WithEvents makes Visual Basic wrap the field in a
    ''' property, so every read or write goes through an accessor instead of a plain field access.
    ''' Handles clauses stay bound to whichever instance the field holds.
    ''' </summary>
    Friend WithEvents TxtIDDe As TextBox
    ''' <summary>
    ''' Declared WithEvents so Handles clauses can bind to it. Assigning a different grid instance
    ''' to this field moves those handlers to the new instance and detaches them from the old one.
    ''' </summary>
    Friend WithEvents DGVINVOICE As DataGridView
    ''' <summary>
    ''' Reading SelectedValue or SelectedItem of these combo boxes gives Nothing when no entry is
    ''' selected, and SelectedIndex is then -1. Code that converts the selection to a number or key
    ''' must handle that case before converting.
    ''' </summary>
    Friend WithEvents CmbItemName As ComboBox
    ''' <summary>
    ''' TxtQty, TxtPrice and the other amount boxes hold strings, not numbers. CDbl or Decimal.Parse
    ''' throws on empty or non-numeric text. Val returns 0 for empty text and reads only a leading
    ''' number, so Val("12abc") gives 12 and Val("") gives 0.
    ''' </summary>
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents BtnAddItem As Button
    Friend WithEvents CmbUnitName As ComboBox
    Friend WithEvents CmbWarehoseName As ComboBox
    Friend WithEvents TxtPrice As TextBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtInvoiceNo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNet As TextBox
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
    Friend WithEvents LblType As Label
    Friend WithEvents CmbPrice As ComboBox
    Friend WithEvents CmbNameCustomers As ComboBox
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtTotals As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDiscountAmount As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtDiscountPer As TextBox
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label14 As Label
    Friend WithEvents TxtDiscountItems As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents CmbNameSalesman As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbFund As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtInvoiceSalesNo As TextBox
    Friend WithEvents CmbTypeReturn As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents LblCu As Label
    ''' <summary>
    ''' TxtQtyFill is declared as a Label, not a TextBox, despite its prefix. The user cannot type
    ''' into it, and it raises no text-box input events, so its Text changes only through code.
    ''' </summary>
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents TxtNetItems As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents CmbBranchCustomer As ComboBox
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    ''' <summary>
    ''' DTInvoice is declared with a different picker type from the Classes namespace than
    ''' DTSalesman and DtSupply, which share a type. Code written against the members of one type is
    ''' not guaranteed to compile against the other.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents DTSalesman As Classes.NullableDateTimePicker1
    Friend WithEvents TxtSalesmanNo As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents LblBranchCus As Label
    Friend WithEvents LabelCostCenter As Label
    Friend WithEvents CmbCostCenter As ComboBox
    ''' <summary>
    ''' A single ToolTip instance serves many controls. Text is attached per control through
    ''' SetToolTip, so one field can carry hints for every button on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    ''' <summary>
    ''' ImageList images are addressed by index or by key. Removing or inserting an image shifts the
    ''' indexes of later images, so a control that uses ImageIndex would then show a different
    ''' picture, while ImageKey references keep pointing at the same image.
    ''' </summary>
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents CmbCarName As ComboBox
    Friend WithEvents Label21 As Label
    Friend WithEvents BtnCashier As Button
    Friend WithEvents CmbTypePay As ComboBox
    Friend WithEvents TxtTaxTotal As TextBox
    Friend WithEvents TxtTaxItem As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtTaxPerItem As TextBox
    Friend WithEvents LblPerTax As Label
    Friend WithEvents BtnBrows As Button
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtTaxPer As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents LblSecurityInNo As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents LblCopyNo As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LblCustomerBalance As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents LblSalesInNo As Label
    Friend WithEvents Label40 As Label
    Friend WithEvents LblUserNo As Label
    Friend WithEvents LblProfit As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label36 As Label
    Friend WithEvents LblCountNo As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents LbLItemQty As Label
    Friend WithEvents Label26 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents LblGaidNo As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents LisNo As ListBox
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents TxtBounsQty As TextBox
    Friend WithEvents LblQtyBouns As Label
    Friend WithEvents BtnBrowseGaid As Button
    Friend WithEvents LblQtyUnit As Label
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtPoint As TextBox
    ''' <summary>
    ''' A column field only holds a reference to a column object. The column appears in a grid only
    ''' once it is in that grid's Columns collection, and declaring the field alone does not add it.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn
    Friend WithEvents Panel1 As Panel
    Friend WithEvents MenuStrip1 As MenuStrip
    ''' <summary>
    ''' BtnOption is a ToolStripMenuItem, not a Button. Handles clauses for it bind to menu item
    ''' events such as Click, and its submenu entries live in its DropDownItems collection.
    ''' </summary>
    Friend WithEvents BtnOption As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    ''' <summary>
    ''' FrmQrCode, FrmInvoiceSendEmail, FrmCashierSendEmail and FrmInventortEditQty are
    ''' ToolStripMenuItem fields, not forms. Handles clauses that name them bind to menu item
    ''' events.
    ''' </summary>
    Friend WithEvents FrmQrCode As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents FrmInvoiceSendEmail As ToolStripMenuItem
    Friend WithEvents FrmCashierSendEmail As ToolStripMenuItem
    Friend WithEvents LblBrCode As Label
    Friend WithEvents LblBrCode1 As Label
    Friend WithEvents TxtVat0 As TextBox
    Friend WithEvents TxtVat1 As TextBox
    Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
    Friend WithEvents PBS As PictureBox
    Friend WithEvents TxtContractDetail As TextBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobielNo As TextBox
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents BtnAddContract As Button
    Friend WithEvents TxtContractNo As TextBox
    Friend WithEvents CmbWhyRet As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents CmbTypeInvoiceVat As ComboBox
    Friend WithEvents Label28 As Label
    Friend WithEvents TxtPurchaseOrderNo As TextBox
    Friend WithEvents CmbCategoryVat As ComboBox
    Friend WithEvents Label43 As Label
    Friend WithEvents FrmInventortEditQty As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    Friend WithEvents TxtEmailCus As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents TxtBefNet As TextBox
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents TabPage3 As TabPage
    Friend WithEvents Label75 As Label
    Friend WithEvents LblHashXML As Label
    Friend WithEvents Label76 As Label
    Friend WithEvents LblUUID As Label
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the image it showed before. Replacing
    ''' the picture repeatedly without disposing the old one keeps those bitmaps in memory until
    ''' they are collected.
    ''' </summary>
    Friend WithEvents PCQR As PictureBox
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents Label54 As Label
    Friend WithEvents TabPage5 As TabPage
    ''' <summary>
    ''' A TabPage field can exist without being shown. Only pages present in TabControl1.TabPages
    ''' are displayed, and removing a page from that collection hides it while the field still
    ''' refers to it.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents CmbCarrirGoods As ComboBox
    Friend WithEvents Label24 As Label
    Friend WithEvents Label35 As Label
    Friend WithEvents Label37 As Label
    Friend WithEvents CmbPolicy As ComboBox
    Friend WithEvents TxtRefNo As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtTaxCode As TextBox
    Friend WithEvents TxtCostPrice As TextBox
    Friend WithEvents TxtPriceSalsman As TextBox
    Friend WithEvents TxtIdNo As TextBox
    Friend WithEvents Label33 As Label
    Friend WithEvents DtSupply As Classes.NullableDateTimePicker1
    Friend WithEvents DataGridViewTextBoxColumn33 As DataGridViewTextBoxColumn
    Friend WithEvents lblStatus As Label
    ''' <summary>
    ''' Cells can be read as row.Cells(column.Index) or by the column's Name. Index is -1 while the
    ''' column is not in a grid, and it changes whenever a column before it is inserted or removed,
    ''' so code that stores index numbers breaks when the column order changes.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on cells of an image column raise the grid's CellClick and CellContentClick events.
    ''' The event arguments carry ColumnIndex, so a handler tells BrSer apart from other columns by
    ''' comparing that value with BrSer.Index.
    ''' </summary>
    Friend WithEvents BrSer As DataGridViewImageColumn
    ''' <summary>
    ''' A combo-box cell whose value is not in its column's item list raises the grid's DataError
    ''' event. Any unit value written into these cells must already be one of CmbUnitD's items, and
    ''' the same holds for CmbWare.
    ''' </summary>
    Friend WithEvents CmbUnitD As DataGridViewComboBoxColumn
    Friend WithEvents CmbWare As DataGridViewComboBoxColumn
    Friend WithEvents UnitID As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cell values are typed Object. A new unbound cell holds Nothing, and a bound cell with no
    ''' data holds DBNull.Value. CDbl(Nothing) returns 0, but CDbl(DBNull.Value) throws, so code
    ''' that sums Quantity, Price or the detail totals must handle both empty forms.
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
    ''' Delete is an image column. Its cells show a picture rather than text, so a click on it is
    ''' detected through ColumnIndex in the grid's click events, not through any button behaviour of
    ''' the column.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As DataGridViewTextBoxColumn
    Friend WithEvents ComisEmp As DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As DataGridViewTextBoxColumn
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As DataGridViewTextBoxColumn
    Friend WithEvents PriceS As DataGridViewTextBoxColumn
    Friend WithEvents St As DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As DataGridViewTextBoxColumn
    ''' <summary>
    ''' LblBatchNo is a Label, so its text is display only and is set from code. It is declared
    ''' separately from the BatchNo grid column and the CmbBatchNo combo box, which are distinct
    ''' objects.
    ''' </summary>
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents TxtWaybillNo As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TxtTypeIdnitityNo As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtCountryID As TextBox
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents TxtSubNo As TextBox
    Friend WithEvents TxtBulidNo As TextBox

    ''' <summary>
    ''' Ad and cmd work as a pair with TbD. The SqlCommandBuilder builds the insert, update and
    ''' delete statements from Ad's select command. That select must read a single table and return
    ''' its primary key or a unique column, or Ad.Update throws once rows have changed.
    ''' </summary>
    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' The builder generates its commands lazily, on the first Update or GetInsertCommand-style
    ''' call, from the schema of Ad's select command at that moment. If Ad's SelectCommand text is
    ''' changed afterwards, cmd.RefreshSchema must be called, or the statements built for the old
    ''' select stay in use.
    ''' </summary>
    Private cmd As SqlCommandBuilder

    ''' <summary>
    ''' Tb2 uses the same arrangement with its own adapter and builder, so its changes are saved
    ''' apart from TbD's.
    ''' </summary>
    Private Ad2 As SqlDataAdapter
    ''' <summary>
    ''' By default the builder's update and delete statements compare the original values of the
    ''' searchable columns in their WHERE clause. If another session changed or removed the row
    ''' after it was read, the statement affects zero rows and Ad2.Update throws
    ''' DBConcurrencyException. The same applies to Ad with cmd.
    ''' </summary>
    Private cmd2 As SqlCommandBuilder



End Class
