' Declares fields for one part of a Windows form: image and text grid columns, a label, text
' boxes, and two pairs of SQL data adapters and command builders. The grid columns fall into two
' sets: one runs from Delete to NotesItemRe, and one runs from Sr1 to NetInv1 with names ending in
' 1. Nothing is created or linked here, so every field stays Nothing until other code of the class
' assigns it.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods of the class handle these controls' events through Handles clauses,
    ''' and Friend makes each field reachable from anywhere in the same assembly.
    ''' </summary>
    Friend WithEvents Delete As DataGridViewImageColumn
    Friend WithEvents LblBatchNoR As Label
    Friend WithEvents SR As DataGridViewTextBoxColumn
    Friend WithEvents ItemIDR As DataGridViewTextBoxColumn
    Friend WithEvents ItemName As DataGridViewTextBoxColumn
    Friend WithEvents BrSer1 As DataGridViewImageColumn
    Friend WithEvents UnitIDR As DataGridViewTextBoxColumn
    Friend WithEvents Unit As DataGridViewTextBoxColumn
    Friend WithEvents WarehouseIDR As DataGridViewTextBoxColumn
    Friend WithEvents Warehouse As DataGridViewTextBoxColumn
    Friend WithEvents BatchNoR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityBounsR As DataGridViewTextBoxColumn
    Friend WithEvents OtherPriceR As DataGridViewTextBoxColumn
    Friend WithEvents QtyRemainR As DataGridViewTextBoxColumn
    Friend WithEvents QuantityFullR As DataGridViewTextBoxColumn
    Friend WithEvents DeleteMr As DataGridViewImageColumn
    Friend WithEvents SerialNoRe As DataGridViewTextBoxColumn
    Friend WithEvents NotesItemRe As DataGridViewTextBoxColumn
    ''' <summary>
    ''' Every column from here to NetInv1 belongs to the second set of columns.
    ''' </summary>
    Friend WithEvents Sr1 As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceID1 As DataGridViewTextBoxColumn
    Friend WithEvents DateGr1 As DataGridViewTextBoxColumn
    Friend WithEvents TimeIN1 As DataGridViewTextBoxColumn
    Friend WithEvents SalName1 As DataGridViewTextBoxColumn
    Friend WithEvents Type1 As DataGridViewTextBoxColumn
    Friend WithEvents Qty1 As DataGridViewTextBoxColumn
    Friend WithEvents TotalInv1 As DataGridViewTextBoxColumn
    Friend WithEvents DiscountInv1 As DataGridViewTextBoxColumn
    Friend WithEvents TaxAmount1 As DataGridViewTextBoxColumn
    Friend WithEvents NetInv1 As DataGridViewTextBoxColumn
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TxtTypeIdnitityNo As TextBox
    Friend WithEvents TxtCityID As TextBox
    Friend WithEvents TxtCountryID As TextBox
    Friend WithEvents TxtZip As TextBox
    Friend WithEvents TxtDist As TextBox
    Friend WithEvents TxtSubNo As TextBox
    Friend WithEvents TxtBulidNo As TextBox

    ''' <summary>
    ''' Dim at class level makes these fields Private to the form, and every method of one form
    ''' instance sees the same adapters and builders. A SqlCommandBuilder produces insert, update
    ''' and delete commands only after it is tied to an adapter, and these declarations do not tie
    ''' them.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim Ad2 As SqlDataAdapter
    Dim cmd2 As SqlCommandBuilder
End Class
