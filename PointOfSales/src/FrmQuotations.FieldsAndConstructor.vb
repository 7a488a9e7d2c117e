' Declares form-level helper objects, data tables and flag fields, builds the designer controls in
' the constructor, and disposes designer components when the form is disposed.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes
Partial Public Class FrmQuotations
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ClsPer As New ClsPermissions
    Dim Clsmain As New ClsClasses
    Dim ClsUser As New ClsUserPerm
    Dim ClsCust As New ClsCustomerData
    Dim ClsItem As New ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim X As Boolean = True
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim DeleteROW As String = ""
    Dim PrintBala As String = ""
    ''' <summary>
    ''' These flags are held as text such as "0" and "False", so any comparison must match those
    ''' exact strings.
    ''' </summary>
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
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Components are released only on explicit disposal, not during finalization.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Placing this in Finally lets the base Form still release its resources if disposing
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
