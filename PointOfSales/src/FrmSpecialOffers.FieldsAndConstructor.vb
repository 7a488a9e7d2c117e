Imports Classes

Partial Public Class FrmSpecialOffers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

#Region "Defines"
    Private Clsmain As ClsClasses = New ClsClasses()
    Private ClsPer As ClsPermissions = New ClsPermissions()
    Private ClsItem As Classes.ClsItemsUnitPrice = New Classes.ClsItemsUnitPrice()
    Private CLsYear As ClsFinancialYear = New ClsFinancialYear()
    Dim TbD As DataTable = New DataTable()

#End Region

#Region "Functions"
    Dim X As Boolean = True
    ''' <summary>True while an existing record is being edited (X, set by the edit button and
    ''' cleared by new).</summary>
    Private ReadOnly Property Update_Mode As Boolean
        Get
            Return X
        End Get
    End Property
    Private DeleteROW As String = ""

#Region "Report"
    Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
#End Region

    Private WareID As String = ""

#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally makes the base form's Dispose run even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call. When disposing is False,
            ' they must not be touched, because they may already be finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
