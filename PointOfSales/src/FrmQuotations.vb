' Declares the quotations form's controls and its data-access state. The controls are an invoice
' grid with its typed columns, combo boxes and text boxes for entering an item, boxes for totals
' and discounts, and action buttons. Two SQL data adapters, each paired with a command builder,
' plus one decimal field, hold state that every member of this partial class shares. Each control
' is declared WithEvents, so any method in the class can bind to its events with a Handles clause
' instead of AddHandler.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend scope lets other code in the same assembly read or set these controls directly.
    ''' WithEvents re-wires any Handles-clause handlers whenever a field is assigned a new control.
    ''' </summary>
    Friend WithEvents TxtIDDe As System.Windows.Forms.TextBox
    Friend WithEvents DGVINVOICE As System.Windows.Forms.DataGridView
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
    Friend WithEvents TxtTime As System.Windows.Forms.TextBox
    Friend WithEvents Label2 As System.Windows.Forms.Label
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
    Friend WithEvents Label30 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' TxtQtyFill is a Label despite its prefix, so it only displays text and the user cannot type
    ''' into it.
    ''' </summary>
    Friend WithEvents TxtQtyFill As System.Windows.Forms.Label
    Friend WithEvents TxtNetItems As System.Windows.Forms.TextBox
    Friend WithEvents Label10 As System.Windows.Forms.Label
    Friend WithEvents Label12 As System.Windows.Forms.Label
    ''' <summary>
    ''' Each grid column is held in its own field. Code can therefore reach a column through the
    ''' field rather than by name or index, and reordering the columns does not break that access.
    ''' </summary>
    Friend WithEvents Price As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpeciaQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' These declarations use short type names. They compile only because System.Windows.Forms is
    ''' imported for the project, since this file imports just the SqlClient and Crystal Reports
    ''' namespaces.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents LblPerTax As Label
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents LblQtyBouns As Label
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TxtTypeIdnitityNo As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtCountryID As TextBox
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents TxtSubNo As TextBox
    Friend WithEvents TxtBulidNo As TextBox

    ''' <summary>
    ''' Ad with cmd and Ad2 with cmd2 form two independent adapter and builder pairs. A
    ''' SqlCommandBuilder generates Insert, Update and Delete commands only for the adapter it was
    ''' given. It can do so only when that adapter's select command returns a primary key or unique
    ''' column, otherwise Update fails.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim Ad2 As SqlDataAdapter
    Dim cmd2 As SqlCommandBuilder

    ''' <summary>
    ''' A Decimal is used so percentage values keep exact base-10 digits. Until something assigns
    ''' it, the field holds 0.
    ''' </summary>
    Dim TaxPerOld As Decimal

End Class
