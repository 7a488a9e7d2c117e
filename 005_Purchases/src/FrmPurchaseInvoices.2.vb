Imports System.Data.OleDb
Imports Classes
Imports BasicData.ClsBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ClsPer As New ClsPermissions
    Dim Clsmain As New ClsClasses
    Dim ClsCust As New ClsCustomerData
    Dim ClsItem As New ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim ClsUser As New ClsUserPerm
    Dim ClsPoAcc As New ClsPostingAcc
    Dim Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim TbU As New DataTable
    Dim X As Boolean = True
    Dim TypeIn As Int16 = 0
    Dim UpdatePr As String = "False"
    Dim ProTax As Int32 = 1
    Dim DeleteROW As String = ""
    Dim TaxPerOld As Decimal = 0D
    Dim PrintBranch As String = "False"

    Dim ConfirmInStockReceiptMismatch As Boolean = False
    Dim HasInStockReceiptPurchaseOrder As Boolean = False
    Dim SkipClosePrompt As Boolean = False
    Dim T0 As String = "0"
    Dim T1 As String = "0"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose still runs if disposing the components throws,
        ' so the form's own resources are released.
        Try
            ' The components are disposed only on an explicit Dispose call. During finalization,
            ' other managed objects may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
