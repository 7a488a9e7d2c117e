' Declares the controls and fields of a point-of-sale invoice form. It holds text boxes and labels
' for invoice, order and table numbers, combo boxes for item, unit and warehouse entry, boxes for
' totals and discounts, an invoice DataGridView with its columns, and buttons for new, save, close
' and browse actions. Beside the controls it keeps SQL data adapters paired with command builders,
' plus a group of string settings, several of which come as name and value pairs. Every control
' field is declared WithEvents, so handlers on the form can bind to it through Handles clauses.
Imports System.Data.SqlClient
Imports Classes
Imports System.Drawing.Drawing2D
Imports EInvoicing
Imports CrystalDecisions.CrystalReports.Engine
Imports Accounting.FrmJournalEntry
Imports Sales
Imports System.ComponentModel
Imports System.Drawing.Printing
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Because these fields are WithEvents, assigning a different control instance to one moves any
    ''' Handles-bound handlers from the old instance to the new one, and setting a field to Nothing
    ''' detaches them.
    ''' </summary>
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelItem As System.Windows.Forms.Panel
    Friend WithEvents PanelGroup As System.Windows.Forms.Panel
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents RBON As System.Windows.Forms.RadioButton
    Friend WithEvents RBOFF As System.Windows.Forms.RadioButton
    Friend WithEvents BtnCloseInvoice As System.Windows.Forms.Button
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTotals As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    ''' <summary>
    ''' TxtOrderNo and TxtTableNo are Labels despite their prefix, and so is TxtQtyFill, so the user
    ''' cannot type into them and their Text changes only from code.
    ''' </summary>
    Friend WithEvents TxtOrderNo As System.Windows.Forms.Label
    Friend WithEvents TxtTableNo As System.Windows.Forms.Label
    Friend WithEvents BtnBrowseOrder As System.Windows.Forms.Button
    Friend WithEvents BtnBrowseTable As System.Windows.Forms.Button
    Friend WithEvents BtnNew As System.Windows.Forms.Button
    Friend WithEvents Label12 As System.Windows.Forms.Label
    Friend WithEvents CmbUnitName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbWarehoseName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbItemName As System.Windows.Forms.ComboBox
    Friend WithEvents CmbItemNo As System.Windows.Forms.ComboBox
    Friend WithEvents TxtPrice As System.Windows.Forms.TextBox
    Friend WithEvents TxtQty As System.Windows.Forms.TextBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    Friend WithEvents Label32 As System.Windows.Forms.Label
    Friend WithEvents Label29 As System.Windows.Forms.Label
    Friend WithEvents Label18 As System.Windows.Forms.Label
    Friend WithEvents Label13 As System.Windows.Forms.Label
    Friend WithEvents Label19 As System.Windows.Forms.Label
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents TxtNetItems As System.Windows.Forms.TextBox
    Friend WithEvents BtnBrowse As System.Windows.Forms.Button
    Friend WithEvents TxtDiscountItems As System.Windows.Forms.TextBox
    Friend WithEvents Label1 As System.Windows.Forms.Label
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    Friend WithEvents TxtID As System.Windows.Forms.TextBox
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
    Friend WithEvents C9 As System.Windows.Forms.Button
    Friend WithEvents C0 As System.Windows.Forms.Button
    Friend WithEvents CC As System.Windows.Forms.Button
    Friend WithEvents C1 As System.Windows.Forms.Button
    Friend WithEvents C2 As System.Windows.Forms.Button
    Friend WithEvents QuantityS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents St As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SGroNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtDiscountCash As System.Windows.Forms.TextBox
    Friend WithEvents TxtDiscountCashBack As System.Windows.Forms.TextBox
    Friend WithEvents SR As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemNameU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitIDU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitNameU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityU As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyActual As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPriceAverage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QtyActual1 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AttachedCount As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' An image column shows a picture in each cell instead of editable text. A click on it reaches
    ''' the grid's cell click events with this column's index, so a handler has to check the column
    ''' before acting on the row.
    ''' </summary>
    Friend WithEvents AddU As System.Windows.Forms.DataGridViewImageColumn

    ''' <summary>
    ''' When a SqlCommandBuilder is attached to a SqlDataAdapter, it generates the insert, update
    ''' and delete commands from that adapter's select command. It can only do this when the select
    ''' reads a single table that has a primary key or unique column. Changing the select later
    ''' requires RefreshSchema on the builder, or it keeps using commands built from the old query.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim cmd2 As SqlCommandBuilder
    Dim AdG As SqlDataAdapter
    Dim cmdG As SqlCommandBuilder
    Dim AdU As SqlDataAdapter
    Dim cmdU As SqlCommandBuilder
    Dim AdI As SqlDataAdapter
    Dim cmdI As SqlCommandBuilder
    ''' <summary>
    ''' These settings are all Strings rather than numeric or enum types. Any code that turns them
    ''' into typed values has to parse them and cope with text that does not convert.
    ''' </summary>
    Dim ParityNo As String
    Dim DataBit As String
    Dim StopBit As String
    Dim HandShaking As String
    Dim MSGWelcome As String
    Dim PortNo As String
    Dim Speed As String
    Dim LedType As String
    ''' <summary>
    ''' Each of these names has a companion field with the same name plus Value declared below, so
    ''' changing one of the pair without the other leaves them out of step.
    ''' </summary>
    Dim POSFlag As String
    Dim PosCode As String
    Dim TotalPriceCategory As String
    Dim Weight As String
    Dim CheckDigit As String
    Dim WeightTax As String
    Dim POSFlagValue As String
    Dim PosCodeValue As String
    Dim TotalPriceCategoryValue As String
    Dim WeightValue As String
    Dim CheckDigitValue As String

End Class
