' Declares the state of a Windows Forms screen: its input controls, three DataGridViews and their
' column objects, navigation and action buttons, four helper-class instances, two SqlDataAdapter
' and SqlCommandBuilder pairs, and five DataTables. Controls are declared WithEvents, so handlers
' elsewhere in this partial class can bind to them with Handles clauses. Every field belongs to
' one form instance, so two open copies of the screen keep separate tables and flags. EditMode
' gives read access to the X flag; X has to be assigned directly because the property has no
' setter.
Imports System.Data.SqlClient
Imports System.Security
Imports CrystalDecisions
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmOrderProductionSort
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    ''' <summary>
    ''' DGVINVOICE, DGVINVOICER and DGVINVOICEE are separate grids. A handler attached to one of
    ''' them does not fire for the other two, so per-grid logic has to be wired to each grid
    ''' separately.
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
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents TxtNote As System.Windows.Forms.TextBox
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Despite its Txt prefix, TxtQtyFill is a Label rather than a TextBox, so users cannot type
    ''' into it and it only shows text that code assigns.
    ''' </summary>
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents RECORDSLABEL As System.Windows.Forms.Label
    Friend WithEvents BtnFirst As System.Windows.Forms.Button
    Friend WithEvents BtnLast As System.Windows.Forms.Button
    Friend WithEvents BtnPrevious As System.Windows.Forms.Button
    Friend WithEvents BtnNext As System.Windows.Forms.Button
    ''' <summary>
    ''' DTInvoice uses the project's own picker type, not the standard DateTimePicker. Its value
    ''' handling therefore comes from that class, not from the framework control.
    ''' </summary>
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents TxtPriceCost As System.Windows.Forms.TextBox
    Friend WithEvents TxtQutNo As System.Windows.Forms.TextBox
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ImageList1 As System.Windows.Forms.ImageList
    Friend WithEvents TabControl1 As System.Windows.Forms.TabControl
    Friend WithEvents TabPage5 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage3 As System.Windows.Forms.TabPage
    Friend WithEvents TabPage1 As System.Windows.Forms.TabPage
    Friend WithEvents DGVINVOICER As System.Windows.Forms.DataGridView
    Friend WithEvents DGVINVOICEE As System.Windows.Forms.DataGridView
    Friend WithEvents DataGridViewTextBoxColumn62 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn63 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn64 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn65 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn66 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbUpdatePrice As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' Grid columns are kept as named fields so code can refer to a column by object instead of by
    ''' position. Renaming or removing one breaks every reference to it.
    ''' </summary>
    Friend WithEvents SC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitIDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNoC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDetailsC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPriceC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetailsC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetDetailsC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItemC As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SE As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPercent As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Ty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Amount As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Notes As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' DelE, DataGridViewImageColumn1 and DataGridViewImageColumn2 are image columns. Their cells
    ''' show pictures rather than text, so reading a value from them returns an image or nothing.
    ''' </summary>
    Friend WithEvents DelE As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents SR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemName As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Unit As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' CmbWarehouse is a DataGridViewTextBoxColumn, not a combo-box column, despite its prefix. Its
    ''' cells behave as plain text.
    ''' </summary>
    Friend WithEvents CmbWarehouse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitIDR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNoR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityBounsR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDetailsR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItemR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPriceR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetailsR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetDetailsR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItemR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OfferItemR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblBrCode As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents PBS As PictureBox

    ''' <summary>
    ''' The helper objects the screen's code calls.
    ''' </summary>
    Private Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' These helpers are created with New when the form object is built, so they exist before any
    ''' load or click handler runs, and each form instance gets its own set.
    ''' </summary>
    Private ClsPer As New Classes.ClsPermissions
    Private ClsPoAcc As New Classes.ClsPostingAcc
    Private ClsCust As New Classes.ClsCustomerData

    Private Ad As SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands from its adapter's SELECT
    ''' statement. Update and delete generation fails unless that result includes a primary key or
    ''' unique column.
    ''' </summary>
    Private cmd As SqlCommandBuilder
    ''' <summary>
    ''' The tables are created in their declarations and are never Nothing. A DataAdapter Fill
    ''' appends rows to an existing table, or merges them when the table has a primary key, so
    ''' reloading one without clearing it can leave earlier rows in place.
    ''' </summary>
    Private TbD As New DataTable
    Private TbE As New DataTable
    Private TbR As New DataTable
    Private TbC As New DataTable
    Private TbU As New DataTable
    Private AdU As SqlDataAdapter
    ''' <summary>
    ''' cmdU belongs with AdU and TbU, just as cmd belongs with Ad. Using the wrong builder for an
    ''' adapter would generate commands against the wrong SELECT.
    ''' </summary>
    Private cmdU As SqlCommandBuilder
    ''' <summary>
    ''' At class level, Dim declares a Private field. A Boolean starts as False, so EditMode reports
    ''' False until X is assigned.
    ''' </summary>
    Dim X As Boolean
    ''' <summary>True while an existing record is being edited (X, set by the edit button and
    ''' cleared by new).</summary>
    Private ReadOnly Property EditMode As Boolean
        Get
            ' The property only reads X and has no setter, so callers cannot change the mode
            ' through it.
            Return X
        End Get
    End Property
    ''' <summary>
    ''' A class-level Dim gives a Private String. It starts as Nothing until assigned, so any
    ''' comparison made before assignment sees Nothing rather than a value.
    ''' </summary>
    Dim UpdatePr As String

    ''' <summary>
    ''' mRecreating starts as False for each new form instance.
    ''' </summary>
    Private mRecreating As Boolean
    ''' <summary>
    ''' DeleteROW is a String and begins as Nothing, so code that reads it before any assignment
    ''' gets Nothing rather than a row value.
    ''' </summary>
    Private DeleteROW As String

End Class
