Imports Classes

Partial Public Class FrmSalesInvoicesReturnPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Private Clsmain As New ClsClasses
    Private ClsPer As New ClsPermissions
    Private ClsTlv As New Classes.ClsTLV
    Private ClsItem As New ClsItemsUnitPrice
    Private CLsYear As New ClsFinancialYear
    Private ClsCom As New ClsCompanyInfo

    Private ClsReturn As New ClsInvoiceReturnItems
    Private ClsPoAcc As New ClsPostingAcc
    Private ClsXml As New ClsInvoiceXml
    Private ClsZCsr As New ClsSettingZacat
    Private ClsCust As New ClsCustomerData

    Private ClsZactSend As New ClsSendDataToZacat


    Private TbD As New DataTable
    Private TbG As New DataTable

    Private TbU As New DataTable

    Private TbI As New DataTable

    Private Report As New CrystalDecisions.CrystalReports.Engine.ReportDocument
    Private DSJ As New DataSet

    Private BarCodeAdd As String = ""
    ''' <summary>
    ''' These flags are strings that start as "False", not Boolean values.
    ''' </summary>
    Private RoomNo As String = "False"
    Private SMSSend As String = "False"
    Private BranchProTax As Integer = 1

    Private PointPerDiscount As String = ""


    ''' <summary>
    ''' A VB array bound is the highest index, so this array holds six elements, 0 through 5.
    ''' </summary>
    Private ObOffer(5) As Object

    Private CloseOrder As String = ""
    Private PrintAuto As String = ""

    Private NameComPrint As String = ""
    Private DeleteROW As String = ""
    Private CloseOrderPos As String = "False"

    ''' <summary>
    ''' These boxes start at "0", so an ID read before it is set gives "0" rather than empty text.
    ''' </summary>
    Private TxtCountryID As New TextBox With {.Text = "0"}
    Private TxtCityID As New TextBox With {.Text = "0"}
    Private TxtDist As New TextBox
    Private TxtBulidNo As New TextBox
    Private TxtSubNo As New TextBox

    Private TxtZip As New TextBox

    Private TxtTypeIdnitityNo As New TextBox With {.Text = "0"}

    Private WareID As String = ""
    Private RWG As Integer = 0
    Private RUG As Integer = 0
    Private RWI As Integer = 0
    Private RUI As Integer = 0

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block makes the base Form dispose run even if disposing the components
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
