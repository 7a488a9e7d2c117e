' Declares the fields of a Windows Forms form: text boxes, combo boxes, buttons, panels, picture
' boxes and the DGVINVOICE grid with its typed columns, each held in a Friend WithEvents field so
' Handles clauses can bind to it. Beside the controls are a SqlDataAdapter and SqlCommandBuilder
' pair for table-based database work, a block of private string settings, and two user32 entry
' points that find a top-level window and test whether it is shown. None of these fields gets a
' value here, so each stays Nothing until it is assigned, and any code that reads one must run
' after that.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.Drawing.Printing
Imports System.Runtime.InteropServices
Imports Classes
Imports Classes.ClsMain
Imports Classes.ClsMain.ChangeLanguage
Imports Classes.ClsMain.ClsConnection
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports ECRLIB

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' Friend WithEvents lets any method of the class subscribe through a Handles clause. Assigning
    ''' a different control to one of these fields moves every Handles-bound handler from the old
    ''' instance to the new one, so code that swaps a control at run time keeps its event wiring.
    ''' </summary>
    Friend WithEvents TxtIDDe As TextBox
    Friend WithEvents DGVINVOICE As DataGridView
    Friend WithEvents CmbItemName As ComboBox
    Friend WithEvents TxtQty As TextBox
    Friend WithEvents BtnAddItem As Button
    Friend WithEvents CmbUnitName As ComboBox
    Friend WithEvents CmbWarehoseName As ComboBox
    Friend WithEvents TxtPrice As TextBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtInvoiceNo As TextBox
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNet As TextBox
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents CmbItemNo As ComboBox
    Friend WithEvents Panel2 As Panel
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents LblType As Label
    Friend WithEvents Label4 As Label
    Friend WithEvents Label7 As Label
    Friend WithEvents TxtTotals As TextBox
    Friend WithEvents Label6 As Label
    Friend WithEvents TxtDiscountAmount As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtDiscountPer As TextBox
    Friend WithEvents TxtDiscountItems As TextBox
    Friend WithEvents Label16 As Label
    Friend WithEvents CmbNameSalesman As ComboBox
    Friend WithEvents Label1 As Label
    Friend WithEvents CmbFund As ComboBox
    Friend WithEvents Label17 As Label
    Friend WithEvents TxtInvoiceSalesNo As TextBox
    ''' <summary>
    ''' TxtQtyFill is declared as a Label, not a TextBox, so it only shows text through its Text
    ''' property and cannot take keyboard input or fire TextBox events such as KeyPress.
    ''' </summary>
    Friend WithEvents TxtQtyFill As Label
    Friend WithEvents TxtNetItems As TextBox
    Friend WithEvents Label10 As Label
    Friend WithEvents Label12 As Label
    Friend WithEvents Label19 As Label
    Friend WithEvents Label13 As Label
    Friend WithEvents Label18 As Label
    Friend WithEvents Label29 As Label
    Friend WithEvents Label30 As Label
    Friend WithEvents Label31 As Label
    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents DTInvoice As NullableDateTimePicker2
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnSave As Button
    Friend WithEvents Panel5 As Panel
    Friend WithEvents Panel1 As Panel
    Friend WithEvents TxtQtyTotal As TextBox
    Friend WithEvents Label2 As Label
    Friend WithEvents ImageList1 As ImageList
    Friend WithEvents TxtCustomerName As TextBox
    Friend WithEvents TxtCardNo As TextBox
    Friend WithEvents CmbTypeInvoice As ComboBox
    Friend WithEvents Label15 As Label
    Friend WithEvents CmbNameCustomers As ComboBox
    Friend WithEvents BtnOpenCash As Button
    Friend WithEvents TxtTaxTotal As TextBox
    Friend WithEvents TxtTaxItem As TextBox
    Friend WithEvents Label22 As Label
    Friend WithEvents TxtTaxPerItem As TextBox
    Friend WithEvents BtnDelete As Button
    Friend WithEvents Label9 As Label
    Friend WithEvents TxtTaxPer As TextBox
    Friend WithEvents Panel4 As Panel
    Friend WithEvents Panel3 As Panel
    Friend WithEvents CmbBatchNo As ComboBox
    Friend WithEvents BtnAdd As Button
    Friend WithEvents BtnFav As Button
    Friend WithEvents DataGridViewImageColumn2 As DataGridViewImageColumn
    Friend WithEvents BtnShowOragnal As Button
    Friend WithEvents Label14 As Label
    Friend WithEvents CmbTypePay As ComboBox
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn5 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn6 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn7 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn8 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn9 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn10 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn11 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn12 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn13 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn14 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn15 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn16 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn17 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn18 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn19 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn20 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn21 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn22 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn23 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn24 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn25 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn26 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn27 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn28 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn29 As DataGridViewTextBoxColumn
    Friend WithEvents LblBrCode As Label
    Friend WithEvents LblBrCode1 As Label
    Friend WithEvents TxtVat0 As TextBox
    Friend WithEvents TxtVat1 As TextBox
    ''' <summary>
    ''' TxtMobileNo and TxtMobielNo are two separate controls, so writing a value into one never
    ''' updates the other.
    ''' </summary>
    Friend WithEvents TxtMobileNo As TextBox
    Friend WithEvents Label20 As Label
    Friend WithEvents Label21 As Label
    Friend WithEvents TxtCopenDiscount As TextBox
    Friend WithEvents Label23 As Label
    Friend WithEvents TxtContractDetail As TextBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobielNo As TextBox
    Friend WithEvents PBS As PictureBox
    Friend WithEvents PictureBox1 As PictureBox
    Friend WithEvents PictureBox3 As PictureBox
    Friend WithEvents TxtCostPrice As TextBox
    Friend WithEvents TxtEmailCus As TextBox
    Friend WithEvents TxtPriceSalsman As TextBox
    Friend WithEvents TxtTaxCode As TextBox
    Friend WithEvents CmbCategoryVat As ComboBox
    Friend WithEvents TxtIdNo As TextBox
    ''' <summary>
    ''' Keeping each grid column in its own field lets code address cells by the column object, as
    ''' in row.Cells(Quantity.Index). That lookup stays correct when columns are inserted or moved,
    ''' whereas a hard-coded index would point at the wrong cell.
    ''' </summary>
    Friend WithEvents ID As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceCode As DataGridViewTextBoxColumn
    Friend WithEvents S As DataGridViewTextBoxColumn
    Friend WithEvents ItemID As DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As DataGridViewTextBoxColumn
    ''' <summary>
    ''' A DataGridViewImageColumn shows a default missing-image glyph for a cell whose value is
    ''' Nothing unless its null value style is set, and clicks on it arrive through the grid's
    ''' CellClick or CellContentClick events, not through any event of the column itself.
    ''' </summary>
    Friend WithEvents BrSer As DataGridViewImageColumn
    ''' <summary>
    ''' In a DataGridViewComboBoxColumn each cell value must match an entry in the column's items or
    ''' data source. A value that is not in the list makes the grid raise its DataError event when
    ''' the cell is formatted or painted.
    ''' </summary>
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
    Friend WithEvents TaxDetails As DataGridViewTextBoxColumn
    Friend WithEvents NetDetails As DataGridViewTextBoxColumn
    Friend WithEvents CostPrice As DataGridViewTextBoxColumn
    Friend WithEvents OtherPrice As DataGridViewTextBoxColumn
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents OfferItem As DataGridViewTextBoxColumn
    Friend WithEvents ProductItem As DataGridViewTextBoxColumn
    Friend WithEvents SerialNo As DataGridViewTextBoxColumn
    Friend WithEvents NotesItem As DataGridViewTextBoxColumn
    Friend WithEvents TaxPerItem As DataGridViewTextBoxColumn
    Friend WithEvents EmployeeID As DataGridViewTextBoxColumn
    Friend WithEvents ItemSpID As DataGridViewTextBoxColumn
    Friend WithEvents SNo As DataGridViewTextBoxColumn
    Friend WithEvents PriceS As DataGridViewTextBoxColumn
    Friend WithEvents QuantityS As DataGridViewTextBoxColumn
    Friend WithEvents St As DataGridViewTextBoxColumn
    Friend WithEvents TaxCode As DataGridViewTextBoxColumn
    Friend WithEvents AmountVan As DataGridViewTextBoxColumn
    Friend WithEvents LblBatchNo As Label
    Friend WithEvents DataGridViewTextBoxColumn30 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As DataGridViewTextBoxColumn
    Friend WithEvents BtnBrowsMobile As Button
    Friend WithEvents CmbTypeInvoiceVat As ComboBox
    Friend WithEvents TxtNotes As TextBox
    Friend WithEvents Label24 As Label
    Friend WithEvents TxtTypeIdnitityNo As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtCountryID As TextBox
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents TxtSubNo As TextBox
    Friend WithEvents TxtBulidNo As TextBox

    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands only for the adapter it is
    ''' attached to, and it derives them from that adapter's select command. That command must
    ''' return a primary key or unique column, and it must read from a single table, or the
    ''' generated commands cannot be built.
    ''' </summary>
    Private Ad As SqlDataAdapter
    Private cmd As SqlCommandBuilder

    ''' <summary>
    ''' Dim at class scope declares Private fields, and each of these strings starts as Nothing. In
    ''' Visual Basic the = operator treats a Nothing string as equal to an empty one, but calling a
    ''' method on it, such as Trim, throws a NullReferenceException, so read these through
    ''' comparisons or after they have been assigned.
    ''' </summary>
    Dim ParityNo, DataBit, StopBit, HandShaking As String
    Dim MSGWelcome, PortNo, Speed, LedType As String
    Dim POSFlag, PosCode, TotalPriceCategory, Weight, CheckDigit, WeightTax As String
    ''' <summary>
    ''' Five fields here carry a Value suffix, one for each setting on the line above except
    ''' WeightTax, which has no counterpart.
    ''' </summary>
    Dim POSFlagValue, PosCodeValue, TotalPriceCategoryValue, WeightValue, CheckDigitValue As String

    ''' <summary>
    ''' With CharSet.Auto the marshaller binds to the Unicode FindWindowW entry point on current
    ''' Windows. Passing Nothing for either argument matches any class or any title. The call
    ''' searches top-level windows only and returns IntPtr.Zero when none match, so test the handle
    ''' against IntPtr.Zero before using it.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="FindWindow", CharSet:=CharSet.Auto)>
    Private Shared Function FindWindow(lpClassName As String, lpWindowName As String) As IntPtr
    End Function

    ''' <summary>
    ''' IsWindowVisible checks the window's visible style flag, so it returns True for a window that
    ''' is shown but fully covered by other windows, and False if the window or any of its parents
    ''' is hidden. Passing IntPtr.Zero, such as a failed FindWindow result, returns False, not an
    ''' error.
    ''' </summary>
    <DllImport("user32.dll", EntryPoint:="IsWindowVisible")>
    Private Shared Function IsWindowVisible(hWnd As IntPtr) As Boolean
    End Function
End Class
