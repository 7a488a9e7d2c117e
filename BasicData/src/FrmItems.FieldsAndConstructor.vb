' Keeps the form's shared state: a report document, helper class instances, seven data tables,
' string settings and a barcode generator, plus construction and disposal. The constructor builds
' the designer controls; disposal frees the component container before the base form.
Imports Classes
Imports BarcodeLib
Imports CrystalDecisions.CrystalReports.Engine
Partial Public Class FrmItems
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Report As ReportDocument = New ReportDocument
    Dim Clsmain As New ClsClasses
    Dim X As Boolean = True

    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Each name in this list gets its own new DataTable, not one shared instance.
    ''' </summary>
    Dim Tb, Tb1, TbW, TbWB, TbBR, TbJ, TbA As New DataTable
    Dim ITE As String = ""
    Dim ItemAuto As String = ""
    Dim ItemGroupAuto As String = ""
    Dim TaxPer As String = ""
    Dim ShowTax As String = "False"
    Dim ExDayNo As String = ""
    Dim ActiveBatchNo As String = ""
    Dim SerialBatchNo As String = ""
    Dim ActiveExDate As String = ""
    Dim RequstQty As String = ""
    Dim BranchTaxble As String = ""
    Dim DeleteROW As String = ""
    Dim RU As String = ""
    Dim RQ As String = ""
    Dim b As New Barcode '     declare a new variable 

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Sits in Finally so the base form is disposed even if freeing components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
