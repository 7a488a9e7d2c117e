' Holds the state of the return sales invoice cashier form: helper objects created once for each
' form instance, a report document, two data tables and scalar defaults that the form's other
' partial files read and change, plus a constructor that builds the designer controls and a
' Dispose override.
Imports BasicData
Imports System.Data
Imports System.Data.SqlClient
Imports Accounting
Imports Classes
Imports Inventory_Stocks
Imports CrystalDecisions.CrystalReports.Engine
Imports ECRLIB
Imports EInvoiceZatca

Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    Private ClsTlv As New ClsTLV
    Private ClsCust As New ClsCustomerData
    Private ClsItem As New ClsItemsUnitPrice
    Private CLsYear As New ClsFinancialYear
    Private ClsCom As New ClsCompanyInfo
    Private ClsReturn As New ClsInvoiceReturnItems


    Private ClsPoAcc As New ClsPostingAcc
    Private ClsXml As New ClsInvoiceXml
    Private ClsZCsr As New ClsSettingZacat
    Private ClsZactSend As New ClsSendDataToZacat


    Private Report As New ReportDocument
    Private Tb As New DataTable
    Private TbD As New DataTable
    Dim BarCodeAdd As String = ""
    Dim PrintInvoice As String = ""

    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    ''' <summary>
    ''' Declared with upper bound 6, so the array holds seven elements, at indexes 0 through 6.
    ''' </summary>
    Dim ObOffer(6) As Object
    Dim PointPerDiscount As String = ""
    Dim NameComPrint As String = ""
    Dim RetSMS As String = ""

    Dim TaxPerOld As Decimal = 0.00
    Dim DeleteROW As String = ""


    Dim SalesInvoicePreparationID As Integer = 0
    Dim T0 As String = "0"
    Dim T1 As String = "0"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' The component list is released only on an explicit dispose, not when disposing is
            ' False.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placed in Finally so the base form is still disposed even if disposing the component
            ' list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
