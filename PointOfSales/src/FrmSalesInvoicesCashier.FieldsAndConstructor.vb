' Holds the per-instance state of the cashier sales invoice form: helper class instances, a
' working DataTable, a Crystal Reports document, and settings kept mostly as strings. Because the
' class is partial, these fields are visible to its other partial files. The constructor only
' builds the designer controls, and Dispose frees the designer component container before the base
' form cleans up.
Imports System.Data.SqlClient
Imports Classes.ClsMain
Imports System.Runtime.InteropServices
Imports Accounting

Partial Public Class FrmSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsTlv As New Classes.ClsTLV
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Dim CLsYear As New Classes.ClsFinancialYear
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsXml As New Classes.ClsInvoiceXml
    Dim ClsZCsr As New Classes.ClsSettingZacat
    Dim ClsZactSend As New ClsSendDataToZacat()
    Dim TbD As New DataTable
    Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim MinInvoiceDiscount As String = ""
    Dim PointInvoiceDiscount As String = ""
    ''' <summary>
    ''' A VB array bound of 3 gives four slots, indexes 0 through 3.
    ''' </summary>
    Dim ObOffer(3) As Object


    Dim BarCodeAdd As String = ""
    Dim PrintInvoice As String = ""
    Dim PrintBala As String = ""
    Dim SelectMobile As String = ""
    ''' <summary>
    ''' This flag is stored as the text "True" rather than as a Boolean.
    ''' </summary>
    Dim ShowPa As String = "True"
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim CustOffer As String = "0"
    Dim NameComPrint As String = ""
    Dim DeleteROW As String = ""
    Dim TaxPerOld As Decimal = 0.0

    ''' <summary>
    ''' These two are Public, so code outside the form can set them.
    ''' </summary>
    Public TransferOrderCode As String = ""
    Public TransferOrderID As String = ""
    Dim TransferOrderPayType As Integer = 0
    Dim SkipOffersOnTransfer As Boolean = False
    Dim T0 As String = "0"
    Dim T1 As String = "0"

    ''' <summary>
    ''' InitializeComponent must run before anything else uses the form's controls, because it is
    ''' what creates them.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes sure the base form's Dispose still runs if releasing the
        ' components throws.
        Try
            ' Components are released only on an explicit Dispose, when disposing is True, and
            ' only if the container was ever created.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
