' Declares the form's helper class instances, a Crystal Reports document, a working data table and
' setting fields with their starting values, then builds the form through InitializeComponent and
' releases its component container on disposal.
Imports EInvoiceZatca.EInvoiceZatcaCode
Imports EInvoiceZatca.SendToZatca.ReceiveInvoice

Partial Public Class FrmSalesInvoicesCashierDisplay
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
    Dim ClsZactSend As New ClsSendDataToZacat
    Dim Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Dim TbD As New DataTable

    Dim BarCodeAdd As String = ""
    ''' <summary>
    ''' Flag-like settings here are held as strings such as "0" or "True" rather than Booleans, so
    ''' comparisons must use the same text.
    ''' </summary>
    Dim OfferItems As String = "0"
    Dim PrintInvoice As String = ""
    Dim PrintBala As String = ""
    Dim SelectMobile As String = ""
    Dim DeleteROW As String = ""
    Dim ShowPa As String = "True"
    Dim MinInvoiceDiscount As String = ""
    Dim PointInvoiceDiscount As String = ""
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim CustOffer As String = "0"
    Dim NameComPrint As String = ""
    Dim TaxPerOld As Decimal = 0
    ''' <summary>
    ''' VB array bounds are inclusive, so this holds three elements, indexes 0 to 2.
    ''' </summary>
    Dim ObOffer(2) As Object

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Finally guarantees the base form is disposed even if disposing the components throws.
        Try
            ' Components are disposed only on an explicit Dispose call, and only when a container
            ' exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
