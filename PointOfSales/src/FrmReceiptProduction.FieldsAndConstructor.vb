' Declares the receipt production form's shared state (helper objects, data tables, a report
' document and an edit flag) and builds and disposes its designer controls.
Imports System.Data.OleDb
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Imports Classes
Partial Public Class FrmReceiptProduction
    Inherits System.Windows.Forms.Form

    'Windows 窗体设计器所必需的

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsCust As New ClsCustomerData
    Dim TbU As New DataTable
    Dim UpdatePr As String = "False"
    Dim Report As New ReportDocument

    Public ProdDocNo As String = ""
    ''' <summary>
    ''' Starts as True, so Edit reports True until other code clears it.
    ''' </summary>
    Dim X As Boolean = True
    ''' <summary>True while an existing record is being edited (X, set by the edit button and
    ''' cleared by new).</summary>
    Private ReadOnly Property Edit As Boolean
        Get
            Return X
        End Get
    End Property

    Dim TbD As New DataTable
    Dim DeleteROW As String = ""
    Dim WareID As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base form dispose even if releasing the components throws;
        ' when disposing is False, only the base call runs.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
