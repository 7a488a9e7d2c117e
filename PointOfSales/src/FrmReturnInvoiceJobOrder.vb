' Declares part of a Windows Forms form: data grid columns, text boxes for customer and address
' fields, and two SQL Server data adapters, each paired with a command builder. The Friend
' WithEvents fields let the form's methods handle control events through Handles clauses. The
' adapter and builder fields are private state shared across the whole form.
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Security.Cryptography
Imports System.Data.OleDb
Imports Classes
Imports ECRLIB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each column reachable from anywhere in the same assembly, and WithEvents lets
    ''' its events be handled declaratively.
    ''' </summary>
    Friend WithEvents CmbUnitD As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents CmbWare As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents UnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents SpeciaQty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' Delete is an image column rather than a text column, so its cells show a picture instead of
    ''' editable text.
    ''' </summary>
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Each text box field holds Nothing until a control is assigned to it, so reading its Text
    ''' before that assignment raises a NullReferenceException.
    ''' </summary>
    Friend WithEvents TextBox1 As System.Windows.Forms.TextBox
    Friend WithEvents TxtTypeIdnitityNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtCityID As System.Windows.Forms.TextBox
    Friend WithEvents TxtCountryID As System.Windows.Forms.TextBox
    Friend WithEvents TxtZip As System.Windows.Forms.TextBox
    Friend WithEvents TxtDist As System.Windows.Forms.TextBox
    Friend WithEvents TxtSubNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtBulidNo As System.Windows.Forms.TextBox
    Friend WithEvents TxtEmailCus As System.Windows.Forms.TextBox

    ''' <summary>
    ''' At class level, Dim makes these fields Private, and each stays Nothing until assigned.
    ''' </summary>
    Dim Ad As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder derives insert, update and delete commands for its adapter from that
    ''' adapter's select command. This works only when the select returns a primary key or unique
    ''' column.
    ''' </summary>
    Dim cmd As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Ad2 and cmd2 are a second adapter and builder pair, independent of the first, so a second
    ''' table can be filled and written back separately.
    ''' </summary>
    Dim Ad2 As SqlClient.SqlDataAdapter
    Dim cmd2 As SqlClient.SqlCommandBuilder
End Class
