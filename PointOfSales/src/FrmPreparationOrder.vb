' Declares the fields of a Windows Forms window for entering an order. It holds item, unit,
' warehouse, price and fund pickers, quantity and price boxes, a DataGridView with extra typed
' text columns, and total, discount and note boxes. It also holds Save, Edit, Delete, New, Undo,
' Find, Print and Exit buttons and a set of address-style text boxes. Two adapter and
' command-builder pairs keep SQL Server data access state at form level, so one method can fill a
' table and another can write it back.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents makes each control reachable from code in the same assembly and lets
    ''' methods declared with Handles on the field receive its events. Assigning a new control to
    ''' the field moves those handlers to it.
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
    Friend WithEvents CmbFund As System.Windows.Forms.ComboBox
    Friend WithEvents Label30 As System.Windows.Forms.Label
    ''' <summary>
    ''' These fields are DataGridView column objects, not controls. Holding them as fields lets code
    ''' refer to a column through the field instead of through its name string.
    ''' </summary>
    Friend WithEvents CostPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ComisEmp As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SpeciaQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents LblPerTax As System.Windows.Forms.Label
    Friend WithEvents LblCustomerBalance As System.Windows.Forms.Label
    Friend WithEvents TxtQutNo As System.Windows.Forms.TextBox
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTypeIdnitityNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtCityID As System.Windows.Forms.TextBox
    Friend WithEvents TxtCountryID As System.Windows.Forms.TextBox
    Friend WithEvents TxtZip As System.Windows.Forms.TextBox
    Friend WithEvents TxtDist As System.Windows.Forms.TextBox
    Friend WithEvents TxtSubNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtBulidNo As System.Windows.Forms.TextBox

    ''' <summary>
    ''' The SqlCommandBuilder generates INSERT, UPDATE and DELETE commands from the adapter's SELECT
    ''' text, so Update can save edited rows. This needs the SELECT to return one table with a
    ''' primary key or unique column. Keeping both as fields keeps the builder attached to the same
    ''' adapter between Fill and Update.
    ''' </summary>
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder

    ''' <summary>
    ''' The second pair keeps separate SELECT and generated commands, so a second table can be
    ''' filled and saved on its own without replacing the first adapter's commands.
    ''' </summary>
    Private Ad2 As SqlDataAdapter
    Private cmd2 As SqlCommandBuilder


End Class
