Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports System.Data.OleDb
Imports ECRLIB
Imports Reports


Partial Public Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private ClsPer As New ClsPermissions
    Private Clsmain As New ClsClasses
    Dim ClsUser As New Classes.ClsUserPerm
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Private CLsYear As New ClsFinancialYear
    Private Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable

    Dim TypeIn As Short = 0
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim X As Boolean = True
    ''' <summary>True while an existing record is being edited (X, set by the edit button and
    ''' cleared by new).</summary>
    Private ReadOnly Property Edit As Boolean
        Get
            Return X
        End Get
    End Property
    Dim TaxPerOld As Decimal = 0
    Dim DeleteROW As String = ""
    Dim CustOffer As String = "0"
    Dim PrintBranch As String = "False"
    Dim ProfitAllItems As String = ""

    Dim T0 As String = "0"
    Dim T1 As String = "0"
    Dim SaID As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are touched only on an explicit Dispose, not from the finalizer,
            ' and the list is Nothing when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its window handle even if disposing
            ' the component list throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
