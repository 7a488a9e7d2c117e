Imports System.Data.SqlClient
Imports Classes
Imports System.ComponentModel
Imports System.Runtime.InteropServices
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms Designer writes these declarations when the form is saved in the designer,
    ''' so hand edits here can be overwritten. WithEvents lets Handles clauses in the other parts of
    ''' this partial class bind to the controls. Assigning a new control to one of these fields
    ''' moves those handlers to the new instance.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The grid does not copy a cell being edited into that cell's Value until editing ends,
    ''' through EndEdit, CommitEdit or moving to another cell. Totals read from the grid while a
    ''' cell is still in edit mode use the old value. When AllowUserToAddRows is True, Rows also
    ''' holds the blank new row, so loops bounded by Rows.Count visit that row too.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' Once a DataSource is assigned, Items cannot be changed directly, and Add or Remove throws
    ''' ArgumentException. SelectedValue reflects ValueMember only after DataSource and ValueMember
    ''' are both set, and assigning DataSource can raise SelectedIndexChanged before any item is
    ''' chosen.
    ''' </summary>
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Text is always a String, so quantities must be converted before arithmetic. Val stops at the
    ''' first character it cannot read and returns 0 when nothing numeric leads, while CDec or CInt
    ''' throw InvalidCastException on the same text. The two give different results for input such
    ''' as "3x".
    ''' </summary>
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    ''' <summary>
    ''' The DataSource rules noted for CmbItemName apply here as well. SelectedIndex is -1 whenever
    ''' no item is chosen, and reading SelectedItem then yields Nothing.
    ''' </summary>
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' The field name keeps its spelling as declared. Any code that refers to it must use the same
    ''' spelling, because the Handles clauses and references bind by this name.
    ''' </summary>
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Label5 As System.Windows.Forms.Label
    Friend WithEvents Label11 As System.Windows.Forms.Label
    ''' <summary>
    ''' Setting Text from code raises TextChanged just as typing does. Any TextChanged handler bound
    ''' through WithEvents therefore also runs when the number is filled in programmatically.
    ''' </summary>
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    ''' <summary>
    ''' The same TextChanged rule applies to the net and total boxes. A handler on one box that
    ''' writes to another box raises that box's own TextChanged in turn, so chained recalculations
    ''' can run more than once for a single edit.
    ''' </summary>
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTotals As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountPer As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    ''' <summary>
    ''' When DropDownStyle is DropDown, the user can type text that matches no item. Text then holds
    ''' the typed value while SelectedIndex stays -1 and SelectedValue is Nothing.
    ''' </summary>
    Friend WithEvents CmbFund As System.Windows.Forms.ComboBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' TxtQtyFill is declared as a Label, not a TextBox, despite its prefix. It displays text but
    ''' accepts no typing.
    ''' </summary>
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents TxtNetItems As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountItems As System.Windows.Forms.TextBox
    Friend WithEvents Panel3 As System.Windows.Forms.Panel
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    ''' <summary>
    ''' Summary boxes like this hold formatted text. Reading them back for a later calculation needs
    ''' the same conversion care as TxtQty, because a number formatted with group separators may not
    ''' parse under every culture.
    ''' </summary>
    Friend WithEvents TxtQtyTotal As System.Windows.Forms.TextBox
    Friend WithEvents CmbNameSalesman As System.Windows.Forms.ComboBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtCardNo As System.Windows.Forms.TextBox
    Friend WithEvents Label9 As System.Windows.Forms.Label
    Friend WithEvents BtnCashier As System.Windows.Forms.Button
    ''' <summary>
    ''' A ToolTip keeps its text per control through SetToolTip and GetToolTip. The text is not a
    ''' property of the target control, so copying or replacing that control does not carry the tip
    ''' with it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents BtnBrows As System.Windows.Forms.Button
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    ''' <summary>
    ''' SelectedIndexChanged fires for changes made in code as well as by the user. Setting
    ''' SelectedIndex during loading runs the same handler as a user choice would.
    ''' </summary>
    Friend WithEvents CmbTypeInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents Label15 As System.Windows.Forms.Label
    ''' <summary>
    ''' Typed text that matches no item leaves SelectedValue as Nothing even though Text is not
    ''' empty. Code that needs a real selection should check SelectedIndex rather than Text.
    ''' </summary>
    Friend WithEvents CmbNameCustomers As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Two StatusStrip fields exist, this one and StatusStrip below. Each is a separate control
    ''' with its own Items collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As System.Windows.Forms.StatusStrip
    ''' <summary>
    ''' A ToolStripStatusLabel is a ToolStripItem, not a Control. It has no window handle and is
    ''' absent from the form's Controls collection. It is reached only through its strip's Items, so
    ''' loops over Me.Controls never touch these labels.
    ''' </summary>
    Friend WithEvents ToolStripStatusLabel2 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' TxtCustomerBalance is a status strip label, so its Text is for display only. The same
    ''' applies to TxtPerCu.
    ''' </summary>
    Friend WithEvents TxtCustomerBalance As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel12 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsMaxCreditCustomers As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsPeriodCustomer As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TxtPerCu As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents BtnOpenCash As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents TxtTaxItem As System.Windows.Forms.TextBox
    Friend WithEvents Label22 As System.Windows.Forms.Label
    Friend WithEvents TxtTaxPerItem As System.Windows.Forms.TextBox
    Friend WithEvents TxtTaxTotal As System.Windows.Forms.TextBox
    ''' <summary>
    ''' This button and the Delete grid column are separate members that share no events. A click on
    ''' the column arrives through the grid's cell events, not through this button's Click.
    ''' </summary>
    Friend WithEvents BtnDelete As System.Windows.Forms.Button
    Friend WithEvents Label31 As System.Windows.Forms.Label
    Friend WithEvents TxtTaxPer As System.Windows.Forms.TextBox
    ''' <summary>
    ''' A column whose DataGridView property is Nothing belongs to no grid, and its Index is then
    ''' -1. Declaring a column field does not by itself place the column in any grid.
    ''' </summary>
    Friend WithEvents DataGridViewTextBoxColumn1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The DropDown-style rules noted for CmbFund hold here as well. A typed price that is not in
    ''' the list is visible only through Text, never through SelectedItem.
    ''' </summary>
    Friend WithEvents CmbPrice As System.Windows.Forms.ComboBox
    Friend WithEvents TxtSeachInNo As System.Windows.Forms.TextBox
    Friend WithEvents Label17 As System.Windows.Forms.Label
    ''' <summary>
    ''' Assigning a new Image to a PictureBox does not dispose the previous one. Replacing images
    ''' repeatedly without disposing the old ones holds their GDI resources until garbage collection
    ''' reclaims them.
    ''' </summary>
    Friend WithEvents PictureBox2 As System.Windows.Forms.PictureBox
    Friend WithEvents BtnReturnInvoice As System.Windows.Forms.Button
    Friend WithEvents BtnAdd As System.Windows.Forms.Button
    Friend WithEvents CmbBatchNo As System.Windows.Forms.ComboBox
    Friend WithEvents BtnReturnAmount As System.Windows.Forms.Button
    Friend WithEvents LblBrCode As System.Windows.Forms.Label
    Friend WithEvents TxtVat0 As System.Windows.Forms.TextBox
    Friend WithEvents TxtVat1 As System.Windows.Forms.TextBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents PBS As System.Windows.Forms.PictureBox
    Friend WithEvents LblType As System.Windows.Forms.Label
    Friend WithEvents PictureBox3 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtCopenDiscount As System.Windows.Forms.TextBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents PictureBox1 As System.Windows.Forms.PictureBox
    Friend WithEvents TxtContractDetail As System.Windows.Forms.TextBox
    Friend WithEvents TxtTaxNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtAddress As System.Windows.Forms.TextBox
    Friend WithEvents TxtMobielNo As System.Windows.Forms.TextBox
    Friend WithEvents TsBranchName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsInOld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsUserName As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsNetOld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel1 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsPayOld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel3 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TsRemOld As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel4 As System.Windows.Forms.ToolStripStatusLabel
    Friend WithEvents TSQtyOld As System.Windows.Forms.ToolStripStatusLabel
    ''' <summary>
    ''' This field has the same name as its type. Inside this class the unqualified name StatusStrip
    ''' resolves to the field, not to the type, which is why every declaration here spells out
    ''' System.Windows.Forms in full.
    ''' </summary>
    Friend WithEvents StatusStrip As System.Windows.Forms.StatusStrip
    Friend WithEvents BtnFav As System.Windows.Forms.Button
    Friend WithEvents TxtWaybillNo As System.Windows.Forms.TextBox
    Friend WithEvents txtCarNo As System.Windows.Forms.TextBox
    Friend WithEvents CmbCategoryVat As System.Windows.Forms.ComboBox
    Friend WithEvents TxtCostPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtPriceSalsman As System.Windows.Forms.TextBox
    Friend WithEvents TxtTaxCode As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmailCus As System.Windows.Forms.TextBox
    Friend WithEvents TxtIdNo As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewTextBoxColumn24 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Columns fetched by string, as in Columns("ID"), are matched on the column's Name property,
    ''' which is separate from this field name. Renaming the field does not rename the column, and
    ''' the reverse holds too.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Despite the Cmb prefix, this is a text box column. Its cells hold a plain value and show no
    ''' drop-down list.
    ''' </summary>
    Friend WithEvents CmbItemNameD As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A null value in an image column cell shows the default missing-image glyph unless
    ''' DefaultCellStyle.NullValue is set. This applies to Delete as well.
    ''' </summary>
    Friend WithEvents BrSer As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' A cell value that is not in the combo column's items or DataSource raises
    ''' DataGridView.DataError when the cell is displayed or formatted.
    ''' </summary>
    Friend WithEvents CmbUnitD As System.Windows.Forms.DataGridViewComboBoxColumn
    ''' <summary>
    ''' The column's DataSource, DisplayMember and ValueMember apply to every cell in it. A single
    ''' DataGridViewComboBoxCell can override them with its own, and the cell's Value must then
    ''' match that cell's list.
    ''' </summary>
    Friend WithEvents CmbWare As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents UnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' A cell's Value is an Object that can be Nothing for new rows or DBNull when the grid is
    ''' bound to data. Arithmetic on the quantity, price, total and tax columns needs an explicit
    ''' check or conversion, since CDec throws on both.
    ''' </summary>
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Within this class, an unqualified Price, CostPrice, Quantity or ID refers to these column
    ''' fields. A local variable with the same name hides the field inside its method.
    ''' </summary>
    Friend WithEvents Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicking an image cell raises CellClick and CellContentClick. Each carries this column's
    ''' Index in ColumnIndex, and comparing against it is how a handler tells a click here apart
    ''' from other columns.
    ''' </summary>
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantitySpFull As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComisEmp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents St As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SGroNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblBatchNo As System.Windows.Forms.Label
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents CmbTypeInvoiceVat As System.Windows.Forms.ComboBox
    Friend WithEvents TxtDiscountCash As System.Windows.Forms.TextBox
    Friend WithEvents TxtDiscountCashBack As System.Windows.Forms.TextBox
    Friend WithEvents TxtNotes As System.Windows.Forms.TextBox
    Friend WithEvents Label20 As System.Windows.Forms.Label
    Friend WithEvents TxtBulidNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtSubNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtDist As System.Windows.Forms.TextBox
    Friend WithEvents TxtZip As System.Windows.Forms.TextBox
    Friend WithEvents TxtCountryID As System.Windows.Forms.TextBox
    Friend WithEvents TxtCityID As System.Windows.Forms.TextBox
    Friend WithEvents TxtTypeIdnitityNo As System.Windows.Forms.TextBox

    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' SqlCommandBuilder derives INSERT, UPDATE and DELETE commands from its adapter's SELECT. It
    ''' can do this only when that query reads a single table and returns a primary key or unique
    ''' column; otherwise Update throws once it needs one of those commands.
    ''' </summary>
    Private cmd As SqlCommandBuilder
    ''' <summary>
    ''' These settings are held as String, so any numeric use needs a conversion. CInt and similar
    ''' calls throw InvalidCastException on an empty or non-numeric value, so the fields must be
    ''' filled before they are converted.
    ''' </summary>
    Private ParityNo As String
    ''' <summary>
    ''' Until they are assigned, these fields hold Nothing rather than an empty string. The VB =
    ''' operator treats Nothing as equal to "", but calling an instance method such as Trim on
    ''' Nothing throws NullReferenceException.
    ''' </summary>
    Private DataBit As String
    Private StopBit As String
    Private HandShaking As String
    Private MSGWelcome As String
    Private PortNo As String
    Private Speed As String
    Private LedType As String
    ''' <summary>
    ''' POSFlag, PosCode, TotalPriceCategory, Weight and CheckDigit each have a companion field with
    ''' the Value suffix below. WeightTax has no such companion. Keep each pair in step when adding
    ''' or renaming.
    ''' </summary>
    Private POSFlag As String
    Private PosCode As String
    Private TotalPriceCategory As String
    Private Weight As String
    Private CheckDigit As String
    Private WeightTax As String
    ''' <summary>
    ''' Each member of a pair is an independent variable. Assigning POSFlag leaves POSFlagValue
    ''' unchanged, so both must be set wherever one is read in place of the other.
    ''' </summary>
    Private POSFlagValue As String
    Private PosCodeValue As String
    Private TotalPriceCategoryValue As String
    Private WeightValue As String
    Private CheckDigitValue As String
    ''' <summary>
    ''' Also unbounded, so bIC is Nothing until it is assigned, and indexing it before that throws.
    ''' </summary>
    Private bIC() As Byte

    ''' <summary>
    ''' FindWindow searches only top-level windows and returns IntPtr.Zero when none matches.
    ''' Passing Nothing for either argument lets that argument match any value.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto)> _
    Private Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function

    ''' <summary>
    ''' Returns True only when the window and each of its parents carry the visible style. A covered
    ''' or off-screen window still reports True, while IntPtr.Zero or a destroyed handle reports
    ''' False.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="IsWindowVisible")> _
    Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function

End Class
