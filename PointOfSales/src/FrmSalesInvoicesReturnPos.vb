' Declares the state of a Windows Forms point-of-sale form: its controls, several SqlDataAdapter
' and SqlCommandBuilder fields, and a group of string settings held at form level. The controls
' are Friend WithEvents fields, so any method with a Handles clause can bind to their events, and
' other code in the same assembly can reach them. The adapter and builder fields start as Nothing
' and must be assigned before they are used. Every setting is a plain String, so any numeric use
' needs an explicit conversion.
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Data.SqlClient
Imports Accounting
Imports System.ComponentModel

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Declaring a control WithEvents is what lets handler methods name it in a Handles clause;
    ''' assigning a new instance to the field moves those handlers to the new control.
    ''' </summary>
    Friend WithEvents TxtInvoiceNo As System.Windows.Forms.TextBox
    Friend WithEvents Label3 As System.Windows.Forms.Label
    Friend WithEvents TxtNet As System.Windows.Forms.TextBox
    Friend WithEvents BtnExit As System.Windows.Forms.Button
    Friend WithEvents BtnSave As System.Windows.Forms.Button
    Friend WithEvents DataGridViewImageColumn1 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents BtnPrint As System.Windows.Forms.Button
    Friend WithEvents ToolTip1 As System.Windows.Forms.ToolTip
    Friend WithEvents PanelItem As System.Windows.Forms.Panel
    Friend WithEvents PanelGroup As System.Windows.Forms.Panel
    Friend WithEvents Label2 As System.Windows.Forms.Label
    Friend WithEvents DataGridViewImageColumn2 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents Label7 As System.Windows.Forms.Label
    Friend WithEvents TxtTotals As System.Windows.Forms.TextBox
    Friend WithEvents Label6 As System.Windows.Forms.Label
    Friend WithEvents TxtDiscountAmount As System.Windows.Forms.TextBox
    Friend WithEvents Panel4 As System.Windows.Forms.Panel
    Friend WithEvents Label4 As System.Windows.Forms.Label
    Friend WithEvents TxtOrderNo As System.Windows.Forms.Label
    Friend WithEvents TxtTableNo As System.Windows.Forms.Label
    Friend WithEvents BtnBrowseOrder As System.Windows.Forms.Button
    Friend WithEvents BtnBrowseTable As System.Windows.Forms.Button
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
    Friend WithEvents TxtIDDe As TextBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Panel2 As Panel
    ''' <summary>
    ''' The grid's columns are declared as fields too, so code can address cells through the column
    ''' objects rather than by index or header text, and keeps working if columns are reordered.
    ''' </summary>
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents C9 As Button
    Friend WithEvents C0 As Button
    Friend WithEvents CC As Button
    Friend WithEvents C1 As Button
    Friend WithEvents C2 As Button
    Friend WithEvents C3 As Button
    Friend WithEvents C4 As Button
    Friend WithEvents C5 As Button
    Friend WithEvents C6 As Button
    Friend WithEvents C7 As Button
    Friend WithEvents C8 As Button
    Friend WithEvents TxtQtyNo As TextBox
    ''' <summary>
    ''' A column declared here appears in DGVINVOICE only after it is added to the grid's Columns
    ''' collection.
    ''' </summary>
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As DataGridViewTextBoxColumn
    Friend WithEvents UnitSpID As DataGridViewTextBoxColumn
    Friend WithEvents QuantitySpFull As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As DataGridViewTextBoxColumn
    Friend WithEvents ComisEmp As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents PriceS As DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As DataGridViewTextBoxColumn
    Friend WithEvents St As DataGridViewTextBoxColumn
    Friend WithEvents SGroNo As DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As DataGridViewTextBoxColumn

    Private Ad As SqlClient.SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder generates the insert, update and delete commands for the single
    ''' SqlDataAdapter it is attached to, based on that adapter's select command; the select must
    ''' return a primary key or unique column, or Update fails for changed rows.
    ''' </summary>
    Private cmd As SqlClient.SqlCommandBuilder
    Private cmd2 As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' Adapters and builders are declared in pairs, since each builder serves only one adapter.
    ''' </summary>
    Private AdG As SqlClient.SqlDataAdapter
    Private cmdG As SqlClient.SqlCommandBuilder
    Private AdU As SqlClient.SqlDataAdapter
    Private cmdU As SqlClient.SqlCommandBuilder
    Private AdI As SqlClient.SqlDataAdapter
    Private cmdI As SqlClient.SqlCommandBuilder
    ''' <summary>
    ''' These String fields have no initial value, so each is Nothing until assigned; any numeric
    ''' use, for example reading a Speed of "9600" as 9600, needs an explicit conversion.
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
    ''' Each of these five names has a matching field with a Value suffix below; both halves are
    ''' String and start as Nothing.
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
