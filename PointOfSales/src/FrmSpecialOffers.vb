Imports System.Data.SqlClient
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' The Windows Forms designer maintains these WithEvents fields. Any handler that names one in
    ''' a Handles clause stops compiling if the field is renamed or removed here by hand, so rename
    ''' controls through the designer.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' Its column fields are declared further down, but the grid's own Columns collection sets the
    ''' order on screen, not the order of these declarations. WithEvents here ties every Handles
    ''' clause for grid events to this one field.
    ''' </summary>
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Like the other text boxes here, its Text is a String that stays empty until the user types.
    ''' Reading it as a number needs a conversion that copes with empty or non-numeric text: Val
    ''' returns 0 for both "" and "abc", while CDec throws on either.
    ''' </summary>
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents BtnAddItem As System.Windows.Forms.Button
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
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
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtNameSp As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents CmbTypeInvoice As System.Windows.Forms.ComboBox
    Friend WithEvents Label14 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountItems As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Despite its Txt prefix, this is declared as a Label, so the user cannot type into it and its
    ''' Text changes only when code assigns it. TxtQtySpFill is the same.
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
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents BtnPrevious As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    ''' <summary>
    ''' DTInvoice and DTTo share the NullableDateTimePicker2 type from the Classes namespace, so a
    ''' change to that type's members affects both fields and every handler tied to either of them.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents LisNo As System.Windows.Forms.ListBox
    ''' <summary>
    ''' One ToolTip component serves many controls, because SetToolTip stores a separate text for
    ''' each control passed to it.
    ''' </summary>
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents BtnSearch As System.Windows.Forms.Button
    Friend WithEvents DTTo As Classes.NullableDateTimePicker2
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents TxtQtyBouns As System.Windows.Forms.TextBox
    Friend WithEvents CmbItemSpNo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbItemSpName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbUnitSpName As System.Windows.Forms.ComboBox
    Friend WithEvents TxtQtySpFill As System.Windows.Forms.Label
    Friend WithEvents LblBatchNo As System.Windows.Forms.Label
    Friend WithEvents CmbBatchNo As System.Windows.Forms.ComboBox
    Friend WithEvents CmbBatchNoSp As System.Windows.Forms.ComboBox
    Friend WithEvents CmbPrice As System.Windows.Forms.ComboBox
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtPriceIn As System.Windows.Forms.TextBox
    Friend WithEvents TxtQtyIn As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents LblBrCode As System.Windows.Forms.Label
    ''' <summary>
    ''' Despite the Txt prefix, TxtTime and TxtToTime are NullableDateTimePicker5 controls rather
    ''' than text boxes. Code reading them can use only that type's members and those it inherits,
    ''' not members that TextBox alone defines, such as SelectionStart.
    ''' </summary>
    Friend WithEvents TxtTime As Classes.NullableDateTimePicker5
    Friend WithEvents TxtToTime As Classes.NullableDateTimePicker5
    ''' <summary>
    ''' Each grid column is also a field, so code can reach it directly rather than by a string
    ''' index. A name here, such as ItemID or Price, belongs to the column, not to the combo box or
    ''' text box of similar name above.
    ''' </summary>
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' In a DataGridViewComboBoxColumn, each cell value must match one of the column's items, or a
    ''' DataSource value through ValueMember when one is set. A cell holding any other value makes
    ''' the grid raise DataError when it formats that cell. CmbUnitD below follows the same rule.
    ''' </summary>
    Friend WithEvents CmbWare As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CmbUnitD As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Cells in these text box columns hold Object values, and a cell that neither code nor the
    ''' user has filled holds Nothing. Any sum over Price, TotalDetails, DiscountDetails and
    ''' NetDetails must therefore convert and check each cell before adding it.
    ''' </summary>
    Friend WithEvents Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' The Sp-suffixed columns ItemSpID, UnitSpID, QuantitySpFull, BatchNoSp and ItemNameSp are
    ''' separate from ItemID, UnitID, QuantityFull, BatchNo and ItemName, so one grid row carries a
    ''' value for each set side by side.
    ''' </summary>
    Friend WithEvents ItemSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantitySpFull As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNoSp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameSp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Image column cells hold no editable value. A click on one raises the grid's cell click
    ''' events, and only comparing the event's ColumnIndex with this column's Index tells that click
    ''' apart from a click elsewhere in the row.
    ''' </summary>
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents BtnPrintBarcodeOffer As System.Windows.Forms.Button

    ''' <summary>
    ''' A SqlCommandBuilder derives insert, update and delete commands from its adapter's select
    ''' command. This works only when that select reads a single table and returns a primary key or
    ''' unique column. If it does not, Update raises an exception instead of saving the changed
    ''' rows.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' Dim at class level makes this field Private, so this builder and the adapter above it are
    ''' visible only inside FrmSpecialOffers and its other partial parts. The builder produces
    ''' commands only after its DataAdapter property is set to that adapter, and it builds them from
    ''' the select text at that moment. If the select text changes later, RefreshSchema must be
    ''' called before the next Update.
    ''' </summary>
    Dim cmd As SqlCommandBuilder

End Class
