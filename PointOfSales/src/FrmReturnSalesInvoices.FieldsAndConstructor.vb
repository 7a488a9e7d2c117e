' Declares the per-form state for returning sales invoices: helper objects created once for each
' form instance, two data tables and scalar settings, plus a constructor that builds the designer
' controls and a disposal routine that releases them.
Imports BasicData
Imports Classes
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports EInvoiceZatca
Imports ECRLIB
Partial Public Class FrmReturnSalesInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsTlv As New ClsTLV
    Dim ClsUser As New ClsUserPerm
    Dim ClsCust As New ClsCustomerData
    Dim ClsItem As New ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim ClsCom As New ClsCompanyInfo
    Dim ClsAcc As New ClsMainAccounts
    Dim ClsReturn As New ClsInvoiceReturnItems
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsXml As New ClsInvoiceXml
    Dim ClsZCsr As New ClsSettingZacat
    Dim ClsZactSend As New ClsSendDataToZacat
    Dim Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim PointPerDiscount As String = ""
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim TaxPerOld As Decimal = 0
    Dim PrintInvoice As String = ""
    Dim X As Boolean = True
    Dim DeleteROW As String = ""
    ''' <summary>
    ''' Kept as text, so any comparison with it must match the string "False" rather than a Boolean.
    ''' </summary>
    Dim PrintBranch As String = "False"
    Dim SalesInvoicePreparationID As Integer = 0
    Dim ProfitAllItems As String = ""

    Dim T0 As String = "0"
    Dim T1 As String = "0"
    ''' <summary>
    ''' In Visual Basic the bound 6 is the upper index, so the array holds seven slots, indexes 0
    ''' through 6.
    ''' </summary>
    Dim ObOffer(6) As Object

    Dim SaID As String = ""

    ''' <summary>
    ''' InitializeComponent creates the controls, so it must run before any control is touched.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if releasing the components throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
