' Form partial that builds its designer controls on construction, frees designer components on
' disposal, and declares the class-level helper objects, report document, data tables and state
' values used by the rest of the form.
Imports Classes
Imports System.ComponentModel
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class FrmInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block runs the base Dispose even if disposing the components throws.
        Try
            ' Components are only released when disposing is True, and only if any exist.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    'Required by the Windows Form Designer

#Region "New Code"
    Dim ClsPer As New Classes.ClsPermissions
    Dim Clsmain As New Classes.ClsClasses
    Dim ClsUser As New ClsUserPerm
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim Report As New ReportDocument
    ''' <summary>
    ''' All four tables are created empty with the form, so they are never Nothing.
    ''' </summary>
    Dim TbD As New DataTable
    Dim TbI As New DataTable
    Dim TbR As New DataTable
    Dim Tb2 As New DataTable
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim CloseOrder As String = ""
    Dim X As Boolean = True
    Dim TaxPerOld As Decimal = 0
    Dim DeleteROW As String = ""
    Dim SaID As String = ""

#End Region


End Class
