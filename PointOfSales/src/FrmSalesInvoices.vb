Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.ReportSource
Imports ECRLIB
Imports EInvoiceZatca
Imports CrystalDecisions.Shared
Imports System.DateTime
Imports Classes
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Declares the fields behind the sales invoice form: WithEvents references to its text boxes,
    ''' combo boxes, buttons, menu items, status labels, tab pages, picture boxes and the item grid
    ''' with its columns. It also declares two SqlDataAdapter and SqlCommandBuilder pairs and two
    ''' negative warehouse display ids. Every control field is Friend, so code anywhere in the same
    ''' assembly can read or set these controls directly. Each adapter is paired with the builder
    ''' declared after it, and that builder's commands follow the adapter's SELECT. The components
    ''' field is typed as the IContainer interface and holds Nothing until something assigns it.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms designer maintains this file and rewrites it when the form is saved there,
    ''' so hand edits to these control fields can be lost. WithEvents lets Handles clauses bind to
    ''' the control, and assigning a different control to the field moves those handlers to the new
    ''' one.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' The column fields declared further down are objects separate from this grid. A
    ''' DataGridViewColumn can belong to only one grid's Columns collection at a time, and adding it
    ''' to a second grid throws InvalidOperationException.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    ''' <summary>
    ''' A ComboBox raises SelectedIndexChanged when its selection changes through code as well as
    ''' through the user, including when its DataSource or SelectedIndex is set. Any handler bound
    ''' to this field therefore also runs while the list is being filled.
    ''' </summary>
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Text is always a String. CDbl or CInt throw InvalidCastException when it holds something
    ''' that is not a number, while Double.TryParse returns False instead, so quantity arithmetic
    ''' must pick one of these deliberately.
    ''' </summary>
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' This combo box and the grid's CmbWare column keep separate item lists, so filling or
    ''' selecting in one does not fill or move the other.
    ''' </summary>
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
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
    ''' <summary>
    ''' CmbItemNo and CmbItemName are independent controls. If both are bound to the same DataSource
    ''' object under the form's BindingContext, they share one CurrencyManager and move together;
    ''' with separate sources, selecting in one leaves the other where it was.
    ''' </summary>
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents LblType As System.Windows.Forms.Label
    Friend WithEvents CmbPrice As System.Windows.Forms.ComboBox
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTotals As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Label8 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountPer As System.Windows.Forms.TextBox
    Friend WithEvents CmbTypeInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountItems As System.Windows.Forms.TextBox
    Friend WithEvents Label16 As System.Windows.Forms.Label
    Friend WithEvents CmbPayments As System.Windows.Forms.ComboBox
    Friend WithEvents CmbFund As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents CmbNameSalesman As System.Windows.Forms.ComboBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Despite its prefix this is a Label, so it has Text but none of the TextBox editing members
    ''' such as ReadOnly or SelectionStart. Code that treats every Txt field as a TextBox will not
    ''' build against this one.
    ''' </summary>
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents TxtNetItems As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents RECORDSLABEL As System.Windows.Forms.Label
    ''' <summary>
    ''' BtnFirst, BtnLast, BtnPrevious and BtnNext are ordinary Buttons. Their Click events reach
    ''' code only through Handles clauses on these fields or through AddHandler.
    ''' </summary>
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents BtnPrevious As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    Friend WithEvents BtnBrows As System.Windows.Forms.Button
    ''' <summary>
    ''' This picker is typed NullableDateTimePicker2, while DTSalesman, DTDue and DtSupply use
    ''' NullableDateTimePicker1. Code that handles all the date pickers alike must treat the two
    ''' types separately unless they share a base type.
    ''' </summary>
    Friend WithEvents DTInvoice As NullableDateTimePicker2
    Friend WithEvents LblBranchCus As System.Windows.Forms.Label
    Friend WithEvents LisNo As System.Windows.Forms.ListBox
    Friend WithEvents BtnCashier As System.Windows.Forms.Button
    Friend WithEvents Label9 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents CmbNameCustomers As ComboBox
    Friend WithEvents Panel1 As Panel
    ''' <summary>
    ''' Entries on a MenuStrip are ToolStripItems rather than controls. They are absent from the
    ''' form's Controls collection, so a loop over Controls never reaches them.
    ''' </summary>
    Friend WithEvents MenuStrip1 As MenuStrip
    ''' <summary>
    ''' BtnOption is a ToolStripMenuItem despite its prefix. The sender passed to its Click handler
    ''' is therefore a ToolStripMenuItem, and casting that sender to Button throws
    ''' InvalidCastException.
    ''' </summary>
    Friend WithEvents BtnOption As ToolStripMenuItem
    Friend WithEvents BtnRepetInvoice As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As ToolStripSeparator
    Friend WithEvents ExpInvoice As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator1 As ToolStripSeparator
    ''' <summary>
    ''' A ToolTip is a component, not a control. Its text is attached per control with SetToolTip,
    ''' and one instance can serve every control on the form.
    ''' </summary>
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents TxtSalesmanNo As TextBox
    Friend WithEvents ToolStripMenuItem1 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents ToolStripMenuItem2 As ToolStripMenuItem
    Friend WithEvents ToolStripMenuItem3 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator5 As ToolStripSeparator
    Friend WithEvents LabelCostCenter As Label
    Friend WithEvents CmbCostCenter As ComboBox
    Friend WithEvents CmbBranchCustomer As ComboBox
    Friend WithEvents TxtExAmount As TextBox
    Friend WithEvents Label23 As Label
    ''' <summary>
    ''' TsMaxCreditCustomers, TsPeriodCustomer and TxtPerCu are ToolStripStatusLabel items on this
    ''' strip. Setting their Text updates the strip, and, like menu items, they are not in the
    ''' form's Controls collection.
    ''' </summary>
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel12 As ToolStripStatusLabel
    Friend WithEvents TsMaxCreditCustomers As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents TsPeriodCustomer As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As ToolStripStatusLabel
    Friend WithEvents ToolStripSeparator6 As ToolStripSeparator
    Friend WithEvents TxtCostPrice As TextBox
    Friend WithEvents TxtPriceSalsman As TextBox
    Friend WithEvents TxtQutNo As TextBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    ''' <summary>
    ''' A control that shows images by ImageIndex refers to a position in this list. Inserting or
    ''' reordering images changes which picture each such control shows, whereas lookups by ImageKey
    ''' survive reordering.
    ''' </summary>
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TxtPerCu As ToolStripStatusLabel
    Friend WithEvents CmbCarName As ComboBox
    Friend WithEvents TxtBounsQty As TextBox
    Friend WithEvents ToolStripMenuItem4 As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    ''' <summary>
    ''' FrmArchive is a menu item, not a form, despite its prefix. FrmInvoiceSendEmail and
    ''' FrmCashierSendEmail are menu items in the same way.
    ''' </summary>
    Friend WithEvents FrmArchive As ToolStripMenuItem
    Friend WithEvents TxtTaxTotal As TextBox
    Friend WithEvents TxtTaxItem As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtTaxPerItem As TextBox
    Friend WithEvents TxtTypeClose As TextBox
    Friend WithEvents TxtTypePOS As TextBox
    Friend WithEvents TxtTablePos As TextBox
    Friend WithEvents TxtOrderPOs As TextBox
    Friend WithEvents TxtDepID As TextBox
    Friend WithEvents TxtBookID As TextBox
    Friend WithEvents LblPerTax As Label
    Friend WithEvents Label24 As Label
    Friend WithEvents TxtTaxPer As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents LblSecurityInNo As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents LblCopyNo As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LblCustomerBalance As Label
    Friend WithEvents Label42 As Label
    Friend WithEvents LblReturnInNo As Label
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
    ''' <summary>
    ''' The numbered column fields are declared apart from the named item-grid columns. Each is only
    ''' a reference and shows nothing until it is added to some grid's Columns collection.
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
    Friend WithEvents Label28 As Label
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents BtnBrowseGaid As Button
    Friend WithEvents LblQtyUnit As Label
    Friend WithEvents Label17 As Label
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
    Friend WithEvents FrmInvoiceSendEmail As ToolStripMenuItem
    Friend WithEvents FrmCashierSendEmail As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As ToolStripSeparator
    Friend WithEvents LblBrCode As Label
    Friend WithEvents TxtVat0 As TextBox
    Friend WithEvents TxtVat1 As TextBox
    Friend WithEvents PBS As PictureBox
    Friend WithEvents DataGridViewTextBoxColumn32 As DataGridViewTextBoxColumn
    Friend WithEvents CmbCarrirGoods As ComboBox
    Friend WithEvents Label20 As Label
    Friend WithEvents TxtPurchaseOrderNo As TextBox
    Friend WithEvents Label35 As Label
    Friend WithEvents TxtRefNo As TextBox
    Friend WithEvents CmbPolicy As ComboBox
    Friend WithEvents Label37 As Label
    Friend WithEvents BtnAddContract As Button
    Friend WithEvents TxtContractNo As TextBox
    Friend WithEvents Label39 As Label
    Friend WithEvents CmbTypeInvoiceVat As ComboBox
    Friend WithEvents Label41 As Label
    Friend WithEvents Label43 As Label
    Friend WithEvents CmbTaxExempReason As ComboBox
    Friend WithEvents Label44 As Label
    Friend WithEvents TxtContractDetail As TextBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobielNo As TextBox
    Friend WithEvents CmbCategoryVat As ComboBox
    ''' <summary>
    ''' Controls placed on a TabPage sit in that page's Controls collection. A loop over the form's
    ''' own Controls reaches TabControl1 but not those controls unless it recurses through each
    ''' control's Controls.
    ''' </summary>
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents TabPage5 As TabPage
    Friend WithEvents TabPage2 As TabPage
    Friend WithEvents TabPage1 As TabPage
    Friend WithEvents TabPage3 As TabPage
    ''' <summary>
    ''' The index rule given for ImageList1 applies to this list on its own terms: each list numbers
    ''' its images from zero, independently of the other.
    ''' </summary>
    Friend WithEvents ImageList2 As ImageList
    Friend WithEvents LblDocType As Label
    Friend WithEvents TxtPreparaNo As TextBox
    Friend WithEvents DTSalesman As NullableDateTimePicker1
    ''' <summary>
    ''' Setting Image on a PictureBox does not dispose the image it replaces. An image created for
    ''' each shown invoice stays alive until code disposes it or it is collected.
    ''' </summary>
    Friend WithEvents PCQR As PictureBox
    Friend WithEvents LblUUID As Label
    Friend WithEvents Label49 As Label
    Friend WithEvents LblHashXML As Label
    Friend WithEvents Label45 As Label
    Friend WithEvents TxtBookAmount As TextBox
    Friend WithEvents TxtAmountPoint As TextBox
    Friend WithEvents TxtAmountReplace As TextBox
    Friend WithEvents TxtAmoutBank As TextBox
    Friend WithEvents TxtAmountCash As TextBox
    Friend WithEvents TxtCouponNo As TextBox
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents TxtPoint As TextBox
    Friend WithEvents Label60 As Label
    Friend WithEvents Label61 As Label
    Friend WithEvents TxtReturnNo As TextBox
    Friend WithEvents TxtBookNo As TextBox
    Friend WithEvents Label57 As Label
    Friend WithEvents Label59 As Label
    Friend WithEvents Label62 As Label
    Friend WithEvents Label54 As Label
    Friend WithEvents Label58 As Label
    Friend WithEvents Label53 As Label
    Friend WithEvents TxtCashNotes As TextBox
    Friend WithEvents TxtVisaNote As TextBox
    Friend WithEvents Label51 As Label
    Friend WithEvents Label50 As Label
    Friend WithEvents LbLTypeRound As Label
    Friend WithEvents Label52 As Label
    Friend WithEvents TxtNoteRound As TextBox
    Friend WithEvents TxtRoundAmount As TextBox
    Friend WithEvents TxtCommTax As TextBox
    Friend WithEvents TxtCommAmount As TextBox
    Friend WithEvents TxtRemainStatus As TextBox
    Friend WithEvents Label56 As Label
    Friend WithEvents TxtRemain As TextBox
    Friend WithEvents DTDue As NullableDateTimePicker1
    Friend WithEvents TxtWaybillNo As TextBox
    Friend WithEvents Label55 As Label
    Friend WithEvents TxtBefNet As TextBox
    Friend WithEvents TxtTaxCode As TextBox
    Friend WithEvents TxtEmailCus As TextBox
    Friend WithEvents DataGridViewTextBoxColumn33 As DataGridViewTextBoxColumn
    Friend WithEvents TxtIdNo As TextBox
    Friend WithEvents Label31 As Label
    Friend WithEvents DtSupply As NullableDateTimePicker1
    Friend WithEvents lblStatus As Label
    Friend WithEvents DataGridViewTextBoxColumn34 As DataGridViewTextBoxColumn
    Friend WithEvents LblRecieNo As Label
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells can be addressed by column Name or by Index. An Index shifts when columns are inserted
    ''' before it in the Columns collection, while the Name stays the same.
    ''' </summary>
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' When a cell in an image column has no value, the grid draws the column's placeholder image
    ''' unless DefaultCellStyle.NullValue is set to something else.
    ''' </summary>
    Friend WithEvents BrSer As DataGridViewImageColumn
    ''' <summary>
    ''' A combo box column raises the grid's DataError event when a cell value is not among the
    ''' column's items or data source values. Every unit value loaded into a line must therefore
    ''' exist in the list bound to this column.
    ''' </summary>
    Friend WithEvents CmbUnitD As DataGridViewComboBoxColumn
    ''' <summary>
    ''' The same rule applies to warehouse values. A value absent from this column's list raises
    ''' DataError when the row is painted or edited.
    ''' </summary>
    Friend WithEvents CmbWare As DataGridViewComboBoxColumn
    ''' <summary>
    ''' This plain text column sits beside CmbUnitD, but the column types do not keep the id here in
    ''' step with the unit shown there. Code that changes one must set the other.
    ''' </summary>
    Friend WithEvents UnitID As DataGridViewTextBoxColumn
    ''' <summary>
    ''' The same applies to this column and CmbWare: nothing in either column type copies a
    ''' warehouse value from one to the other.
    ''' </summary>
    Friend WithEvents WarehouseID As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A text box column stores whatever object is assigned to a cell. Unless the column's
    ''' ValueType is set, a value the user types comes back as a String, so arithmetic over these
    ''' cells must convert each value first.
    ''' </summary>
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
    Friend WithEvents Price As DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Clicks on image column cells raise the same CellClick and CellContentClick events as other
    ''' columns. Handlers tell this column apart by the event's ColumnIndex.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents CostPrice As DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As DataGridViewTextBoxColumn
    Friend WithEvents ComisEmp As DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As DataGridViewTextBoxColumn
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents PriceS As DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As DataGridViewTextBoxColumn
    Friend WithEvents St As DataGridViewTextBoxColumn
    Friend WithEvents SGroNo As DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As DataGridViewTextBoxColumn
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents LblQtyBouns As Label
    Friend WithEvents LblPriceSalesman As Label
    Friend WithEvents TxtDiscountCash As TextBox
    Friend WithEvents TxtDiscountCashBack As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TxtTypeIdnitityNo As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtCountryID As TextBox
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents TxtSubNo As TextBox
    ''' <summary>
    ''' TxtBulidNo, TxtSubNo, TxtDist, TxtZip, TxtCountryID and TxtCityID are TextBoxes, so each
    ''' value they hold is a String, ids included. Numeric comparisons against them need a
    ''' conversion first.
    ''' </summary>
    Friend WithEvents TxtBulidNo As TextBox


    ''' <summary>
    ''' Fill and Update open a closed connection and close it again afterwards. A connection that is
    ''' already open is left open.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' SqlCommandBuilder derives the INSERT, UPDATE and DELETE commands for the adapter it was
    ''' built on from that adapter's SELECT. The SELECT must return a primary key or unique column,
    ''' or Update fails for modified and deleted rows. If the adapter's SelectCommand text is
    ''' changed later, call RefreshSchema, or the generated commands keep the old shape.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' A Dim at class level is Private, so these adapters and builders are reachable only from this
    ''' class's code, unlike the Friend controls above.
    ''' </summary>
    Dim Ad2 As SqlDataAdapter
    ''' <summary>
    ''' The same rules apply here. A builder only serves the adapter it was constructed with, and
    ''' its generated commands follow that adapter's SELECT.
    ''' </summary>
    Dim cmd2 As SqlCommandBuilder
    ''' <summary>
    ''' Both ids are negative and differ from each other, so neither can equal the other wherever a
    ''' warehouse id is compared. Keep them distinct if either value changes, and keep both outside
    ''' the range that real warehouse ids take, or a real warehouse would be mistaken for one of
    ''' these entries.
    ''' </summary>
    Private Const OutStockDisbursementWarehouseDisplayId As Integer = -1
    ''' <summary>
    ''' A Const cannot be reassigned at run time, and being Private it is visible only inside this
    ''' class.
    ''' </summary>
    Private Const SalesmanWarehouseDisplayId As Integer = -2
End Class
