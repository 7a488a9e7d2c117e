' Declares the fields of a sales invoice form shown at the cashier: grid column objects, two
' discount text boxes, a SQL data adapter with a command builder, groups of string settings, and
' two user32 window functions. The columns named with a trailing D mirror six of the unsuffixed
' columns, so the two sets can be addressed separately. Drag state is kept in two separate sets of
' cursor coordinates and flags. Enumerations give names to the permission and audit numbers.
Imports System.Data.SqlClient
Imports ECRLIB
Imports System.Drawing.Printing
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Runtime.InteropServices
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmSalesInvoicesCashierDisplay
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Mirrors ItemSpID, SNo, QuantityS, PriceS, St and SGroNo below, with a trailing D, so each of
    ''' these six columns exists twice under distinct names.
    ''' </summary>
    Friend WithEvents ItemSpIDD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantitySD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceSD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SGroNoD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As System.Windows.Forms.DataGridViewTextBoxColumn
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
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents rowguid As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents OfferItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSpID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PriceS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents St As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SGroNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemTaxCode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents TxtDiscountCashBack As System.Windows.Forms.TextBox
    Friend WithEvents TxtDiscountCash As System.Windows.Forms.TextBox

    ''' <summary>
    ''' A SqlCommandBuilder derives insert, update and delete commands from an adapter's
    ''' single-table select, which needs a primary key or unique column, so cmd can only supply them
    ''' once it is built over an adapter such as Ad.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Every communication setting is held as a string, so numeric uses such as the port number or
    ''' speed need a conversion first.
    ''' </summary>
    Dim ParityNo, DataBit, StopBit, HandShaking, MSGWelcome, PortNo, Speed, LedType As String
    ''' <summary>
    ''' For each of these names except WeightTax, a field with Value appended is declared below;
    ''' WeightTax has no such partner.
    ''' </summary>
    Dim POSFlag, PosCode, TotalPriceCategory, Weight, CheckDigit, WeightTax As String
    Dim SecBg As String
    Dim POSFlagValue, PosCodeValue, TotalPriceCategoryValue, WeightValue, CheckDigitValue As String
    ''' <summary>
    ''' Starts as Nothing, so any reader must handle the unassigned case before indexing it.
    ''' </summary>
    Dim bIC As Byte()

#Region "SearchWind"
    ''' <summary>
    ''' Each of the two drag states has its own coordinates and flag, so one drag never overwrites
    ''' the other.
    ''' </summary>
    Dim cursorX, CursorY As Integer
    Dim Dragging As Boolean
    Dim cursorX1, CursorY1 As Integer
    Dim Dragging1 As Boolean
    ''' <summary>
    ''' Returns the handle of a top-level window matching the class and title, or IntPtr.Zero when
    ''' none matches; passing Nothing for either argument matches any value.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto)>
    Private Shared Function FindWindow(ByVal lpClassName As String, ByVal lpWindowName As String) As IntPtr
    End Function
    ''' <summary>
    ''' True only when the window and all its parents have the visible style set, which does not
    ''' mean the window is unobscured on screen.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="IsWindowVisible")>
    Private Shared Function IsWindowVisible(ByVal hWnd As IntPtr) As Boolean
    End Function
#End Region

    ''' <summary>The permission numbers this screen checks, as the cashier screen checks them.</summary>
    Private Enum Permission
        ChangeTypeSales = 497
        CashierPOS = 590
    End Enum
    ''' <summary>The audit trail's document type (16: sales invoice) and operation (0: add).</summary>
    Private Enum FrmTransactionUserValue
        Sales = 16
    End Enum
    Private Enum FrmStatusValue
        Add = 0
    End Enum
End Class
