' Declares the fields of a Windows Forms form class that is marked as designer-generated: its
' input controls, grid, buttons, navigation controls, status-strip labels and date pickers, plus
' an ADO.NET data adapter, a command builder and a Boolean flag. Being Partial, the class can be
' spread across several declarations that together make up one form. Fields declared WithEvents
' let any method of the class bind to their events through Handles clauses.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmOrderProductionPlan
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend makes each control reachable from anywhere in the assembly, and because of
    ''' WithEvents, assigning a new control to one of these fields moves any Handles-bound handlers
    ''' to the new instance.
    ''' </summary>
    Friend WithEvents TxtIDDe As TextBox
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents CmbItemName As ComboBox
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents BtnAddItem As Button
    Friend WithEvents CmbUnitName As ComboBox
    Friend WithEvents CmbWarehoseName As ComboBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents TxtInvoiceNo As TextBox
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
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label4 As Label
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label32 As Label
    Friend WithEvents Label33 As Label
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents LisNo As ListBox
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents StatusStrip1 As StatusStrip
    Friend WithEvents ToolStripStatusLabel2 As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel8 As ToolStripStatusLabel
    Friend WithEvents TxtCustomerBalance As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel12 As ToolStripStatusLabel
    Friend WithEvents TsMaxCreditCustomers As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel10 As ToolStripStatusLabel
    Friend WithEvents TsPeriodCustomer As ToolStripStatusLabel
    Friend WithEvents ToolStripStatusLabel19 As ToolStripStatusLabel
    Friend WithEvents TxtPriceCost As TextBox
    Friend WithEvents TxtQutNo As TextBox
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents DtEnd As Classes.NullableDateTimePicker1
    Friend WithEvents Label1 As Label
    Friend WithEvents DTStart As Classes.NullableDateTimePicker1
    Friend WithEvents Label20 As Label
    Friend WithEvents TabControl1 As TabControl
    Friend WithEvents OfferItemR As DataGridViewTextBoxColumn
    Friend WithEvents LblBrCode As Label
    Friend WithEvents PBS As PictureBox

    ''' <summary>
    ''' A plain Dim at class level is Private, so this adapter and the builder below are visible
    ''' only inside this form class.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands from its adapter's select
    ''' command, and it needs that select to return a key column.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' A Boolean field starts as False until code in the class sets it.
    ''' </summary>
    Private mRecreating As Boolean
End Class
