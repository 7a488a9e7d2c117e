' Declares part of a Windows Forms order form. It holds the grid column fields, a helper object
' and a permissions object, an adapter and command-builder pair, two DataTables, and a Boolean
' flag X exposed read-only as EditMode. The constructor only calls InitializeComponent.
Imports System.Data.SqlClient

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmComplexOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    Friend WithEvents CmbUnitD As DataGridViewComboBoxColumn
    Friend WithEvents CmbWare As DataGridViewComboBoxColumn
    Friend WithEvents UnitID As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseID As DataGridViewTextBoxColumn
    Friend WithEvents BatchNo As DataGridViewTextBoxColumn
    Friend WithEvents Quantity As DataGridViewTextBoxColumn
    Friend WithEvents QuantityBouns As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As DataGridViewTextBoxColumn
    Friend WithEvents Price As DataGridViewTextBoxColumn
    Friend WithEvents TotalDetails As DataGridViewTextBoxColumn
    Friend WithEvents DiscountDetails As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As DataGridViewTextBoxColumn
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents rowguid As DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    ''' <summary>
    ''' From here on the columns carry an R suffix and repeat the item, unit, warehouse, quantity,
    ''' batch, product and offer fields of the columns above.
    ''' </summary>
    Friend WithEvents SR As DataGridViewTextBoxColumn
    Friend WithEvents ItemIDR As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents UnitIDR As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDR As DataGridViewTextBoxColumn
    Friend WithEvents Warehouse As DataGridViewTextBoxColumn
    Friend WithEvents QuantityR As DataGridViewTextBoxColumn
    Friend WithEvents BatchNoR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullR As DataGridViewTextBoxColumn
    Friend WithEvents ProductItemR As DataGridViewTextBoxColumn
    Friend WithEvents OfferItemR As DataGridViewTextBoxColumn
    Friend WithEvents LblBrCode As Label
    Friend WithEvents PBS As PictureBox

    ''' <summary>
    ''' Field initializers run before the body of New, so each form instance has its own Clsmain and
    ''' ClsPer objects before InitializeComponent is called.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    ''' <summary>
    ''' X starts True, so EditMode reports True until some code sets X to False.
    ''' </summary>
    Dim X As Boolean = True
    ''' <summary>True while an existing order is being edited (X, set by the edit button).</summary>
    Private ReadOnly Property EditMode As Boolean
        Get
            Return X
        End Get
    End Property
    ''' <summary>
    ''' A SqlCommandBuilder attached to an adapter derives insert, update and delete commands from
    ''' the adapter's select command.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Both tables are created empty with the form, so they can be filled or cleared without a
    ''' Nothing check.
    ''' </summary>
    Dim TbD As New DataTable
    Dim TbR As New DataTable
    ''' <summary>
    ''' Starts as an empty string rather than Nothing, so string methods can be called on it before
    ''' any assignment.
    ''' </summary>
    Dim DeleteROW As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

End Class
