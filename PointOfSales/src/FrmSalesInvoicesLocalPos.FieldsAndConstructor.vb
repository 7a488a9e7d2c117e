' Holds the state of the local point-of-sale invoice form: helper objects, four data tables, a
' Crystal Reports document and settings kept as strings. It also provides the constructor and the
' disposal of the form's components.
Imports Classes
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared
Partial Public Class FrmSalesInvoicesLocalPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    Private ClsItem As New ClsItemsUnitPrice
    Private CLsYear As New ClsFinancialYear
    Private ClsCom As New ClsCompanyInfo
    Private TbD As New DataTable
    Private TbG As New DataTable
    Private TbU As New DataTable
    Private TbI As New DataTable
    Private Report As New ReportDocument
    ''' <summary>
    ''' The upper bound of 2 gives three slots, indexed 0 to 2.
    ''' </summary>
    Dim ObOffer(2) As Object
    Private CloseOrder As String = ""
    Private PrintAuto As String = ""
    Private ShowDep As String = ""
    Private NameComPrint As String = ""
    Private BarCodeAdd As String = ""
    ''' <summary>
    ''' Unlike the other string settings, this one starts as the text "False" rather than empty.
    ''' </summary>
    Private RoomNo As String = "False"
    Private DeleteROW As String = ""
    Private BranchProTax As Integer = 1
    ''' <summary>
    ''' These are String fields set from the integer 0, so they begin as the text "0" by implicit
    ''' conversion.
    ''' </summary>
    Public SitNo As String = 0
    Public PerNo As String = 0

#Region "GroupID .......UnitID"
    Dim RWG As Integer = 0
    Dim RUG As Integer = 0
    Dim RWI As Integer = 0
    Dim RUI As Integer = 0
#End Region

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Dispose run even if disposing the component container
        ' throws.
        Try
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
