' Declares the fields of the item form's partial class: its controls and data-grid columns, the
' SQL data-access objects and the printing state. The controls and columns are Friend WithEvents,
' so handlers anywhere in the partial class can attach to their events with Handles clauses. Seven
' SqlDataAdapter and seven SqlCommandBuilder fields are declared. A command builder generates
' insert, update and delete commands for the adapter it is bound to, so that adapter needs a
' select command that returns a key column before updates can run. A bitmap, a print document and
' a native BitBlt import support printing.
Imports Classes
Imports System.Data.SqlClient
Imports BarcodeLib
Imports Accounting
Imports Inventory_Stocks
Imports Purchases
Imports Microsoft.VisualBasic.FileIO
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Drawing.Printing
Imports System.ComponentModel
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents CmbCurrency As System.Windows.Forms.ComboBox
    ''' <summary>
    ''' A MaskedTextBox exposes its value as text, not as a DateTime, so any expiry date read from
    ''' it has to be parsed from Text.
    ''' </summary>
    Friend WithEvents DtExpireData As System.Windows.Forms.MaskedTextBox
    Friend WithEvents ImageList2 As System.Windows.Forms.ImageList
    Friend WithEvents DataGridViewTextBoxColumn29 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn30 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn31 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn32 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn33 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn34 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn35 As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents PBFav As System.Windows.Forms.PictureBox
    Friend WithEvents Panel5 As System.Windows.Forms.Panel
    Friend WithEvents ChFav As System.Windows.Forms.CheckBox
    Friend WithEvents Panel1 As System.Windows.Forms.Panel
    ''' <summary>
    ''' Columns for one grid of items: a row number, an item ID and name, notes, and an image column
    ''' that acts as a per-row delete button.
    ''' </summary>
    Friend WithEvents DataGridViewImageColumn4 As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents SS As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDA As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameAlter As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents AlterNotes As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents DeleteAlter As System.Windows.Forms.DataGridViewImageColumn
    ''' <summary>
    ''' Columns for another item grid, which adds a unit, a batch number, a quantity and a full
    ''' quantity to each item row; the two HidePrice columns hold per-row values kept alongside the
    ''' visible data.
    ''' </summary>
    Friend WithEvents S As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ItemIDJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbItemNameD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitIDJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbUnitD As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents BatchNoJ As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Quantity As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityFull As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Delete As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents HidePriceJoin As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents HidePriceMain As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Panel2 As System.Windows.Forms.Panel
    Friend WithEvents ChActiveItems As System.Windows.Forms.CheckBox
    Friend WithEvents Label33 As System.Windows.Forms.Label
    ''' <summary>
    ''' Columns for a unit grid: each row pairs a unit with its quantity, its cost, average, sales,
    ''' minimum-sales and wholesale prices, a barcode, a default-unit checkbox and a delete image.
    ''' </summary>
    Friend WithEvents UnitID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbUnit As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents Qty As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPriceCostOpen As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPriceCost As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitPriceAverage As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitSalesPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitMinSalesPrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitWholePrice As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitBarcode As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents UnitDefaut As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DeleteU As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents BtnStopItems As System.Windows.Forms.Button
    ''' <summary>
    ''' Columns for a warehouse grid: quantities per warehouse, request point and quantity, size,
    ''' colour, batch and expiry details, and a status checkbox.
    ''' </summary>
    Friend WithEvents WareHouseID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents CmbWarehouse As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityInW As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents QuantityAvW As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RequestPoint As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents RequestQuantity As System.Windows.Forms.DataGridViewTextBoxColumn
    ''' <summary>
    ''' SizeName and ColorName are combo box columns, so a cell value that matches no entry in the
    ''' column's items or data source makes the grid raise a DataError; SizeID and ColorID sit in
    ''' separate columns.
    ''' </summary>
    Friend WithEvents SizeName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents ColorName As System.Windows.Forms.DataGridViewComboBoxColumn
    Friend WithEvents BatchNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpireDate As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ExpireDayNo As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents ColorID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents SizeID As System.Windows.Forms.DataGridViewTextBoxColumn
    Friend WithEvents StatusItem As System.Windows.Forms.DataGridViewCheckBoxColumn
    Friend WithEvents DeleteW As System.Windows.Forms.DataGridViewImageColumn
    Friend WithEvents CmbTaxExempReason As System.Windows.Forms.ComboBox
    Friend WithEvents LblTaxbleBranch As System.Windows.Forms.Label

    ''' <summary>
    ''' Dim fields in a class are private. A SqlCommandBuilder only generates commands for a
    ''' SqlDataAdapter it is attached to.
    ''' </summary>
    Dim Ad, Ad1, AdW, AdWB, AdBR, AdJ, AdA As SqlDataAdapter
    Dim cmd, cmd1, cmdW, cmdWB, cmdBR, cmdJ, cmdA As SqlCommandBuilder
    ''' <summary>
    ''' The standard GDI raster operation that copies source pixels to the destination unchanged,
    ''' for use as BitBlt's dwRop argument.
    ''' </summary>
    Private Const SRCCOPY As Integer = &HCC0020
    Dim m_PrintBitmap As Bitmap
    ''' <summary>
    ''' WithEvents allows handlers for this document's events, such as PrintPage, to be bound with
    ''' Handles.
    ''' </summary>
    Dim WithEvents m_PrintDocument As PrintDocument

    ''' <summary>
    ''' BitBlt copies an nWidth by nHeight block of pixels from the source device context at (nXSrc,
    ''' nYSrc) to the destination at (nXDest, nYDest), combining them by dwRop. It returns False
    ''' when the copy fails.
    ''' </summary>
    Private Declare Auto Function BitBlt Lib "gdi32.dll" (ByVal hdcDest As IntPtr, ByVal nXDest As Integer, ByVal nYDest As Integer, ByVal nWidth As Integer, ByVal nHeight As Integer, ByVal hdcSrc As IntPtr, ByVal nXSrc As Integer, ByVal nYSrc As Integer, ByVal dwRop As Integer) As Boolean

End Class
