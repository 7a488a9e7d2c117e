' Holds the sales invoice form's working state: helper class instances, a Crystal Reports
' document, two data tables, and settings and flag values that start at fixed defaults. The
' constructor builds the designer controls, and Dispose releases the designer's component
' container before the base form cleans up.
Imports System.Data.SqlClient
Imports System.ComponentModel
Imports System.Net.Security
Imports System.Drawing.Imaging
Imports System.Diagnostics.Eventing
Imports System.Windows.Forms.VisualStyles.VisualStyleElement
Imports CrystalDecisions.CrystalReports.Engine
Imports System.Reflection.Emit
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.ListView
Imports System.Windows.Forms.VisualStyles.VisualStyleElement.TrackBar
Imports System.Security.Cryptography
Imports EInvoiceZatca
Imports SpanapiWrapper
Imports Microsoft.VisualBasic.ApplicationServices
Imports Inventory_Stocks
Partial Public Class FrmSalesInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsTlv As New Classes.ClsTLV
    Dim ClsUser As New Classes.ClsUserPerm
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Dim CLsYear As New Classes.ClsFinancialYear
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim ClsAcc As New Classes.ClsMainAccounts
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsXml As New Classes.ClsInvoiceXml
    Dim ClsZCsr As New Classes.ClsSettingZacat
    Dim ClsZactSend As New ClsSendDataToZacat
    Private Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim MinInvoiceDiscount As String = ""
    Dim PointInvoiceDiscount As String = ""
    Dim X As Boolean = True

    Dim TypeIn As Short = 0
    Dim TypeInPay As Short = 0
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim PrintInvoice As String = ""
    Dim TaxPerOld As Decimal = 0D
    Dim PrintBala As String = ""
    Dim DeleteROW As String = ""
    ''' <summary>
    ''' This flag is kept as text, so it is read by comparing against the string "False", not as a
    ''' Boolean.
    ''' </summary>
    Dim PrintBranch As String = "False"
    Dim CustOffer As String = "0"
    ''' <summary>
    ''' These Booleans start False, so each confirmation or skip behaviour is off until something
    ''' sets it.
    ''' </summary>
    Dim ConfirmOutStockDisbursementMismatch As Boolean = False
    Dim HasOutStockDisbursementPreparationOrder As Boolean = False
    Dim SkipClosePrompt As Boolean = False
    Dim ProfitAllItems As String = ""
    Dim T0 As String = "0"
    Dim T1 As String = "0"
    Dim SaID As String = ""

    ''' <summary>
    ''' InitializeComponent creates the designer's controls, so any code that touches controls has
    ''' to run after it.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' When disposing is False the call comes from finalization, so the managed components
            ' are left alone.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Running this in Finally means the base form still releases its resources even if
            ' component disposal throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
