Partial Public Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsCust As New Classes.ClsCustomerData
    Dim TbD As New DataTable
    Dim TbE As New DataTable
    Dim TbR As New DataTable
    Dim TbC As New DataTable
    Dim X As Boolean = True
    ''' <summary>True while an existing record is being edited (X, set by the edit button and
    ''' cleared by new).</summary>
    Private ReadOnly Property ActionRecord As Boolean
        Get
            Return X
        End Get
    End Property
    Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim DeleteROW As String = ""

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Skipped when called from the finalizer, or when the designer created no components.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' In Finally so the base form is released even if disposing the components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
