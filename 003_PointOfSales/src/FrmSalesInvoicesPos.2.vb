Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Classes.ClsMain.clsConnection
Imports Classes.ClsMain
Imports Classes.ClsMain.ClsDGV
Imports ECRLIB.SpsNetworkLib
Imports ECRLIB.cls
Imports ECRLIB
Imports System.Security.Cryptography
Imports CrystalDecisions.Shared
Imports CrystalDecisions.CrystalReports.Engine
Imports DGVPrinterHelper
Imports System.Xml.Serialization
Imports EInvoiceZatca
Imports System.Data.SqlTypes

Partial Public Class FrmSalesInvoicesPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim Clsmain As New Classes.ClsClasses
    Dim ClsPer As New Classes.ClsPermissions
    Dim ClsTlv As New Classes.ClsTLV
    Dim ClsItem As New Classes.ClsItemsUnitPrice
    Dim CLsYear As New Classes.ClsFinancialYear
    Dim ClsCom As New Classes.ClsCompanyInfo
    Dim ClsPoAcc As New Classes.ClsPostingAcc
    Dim ClsXml As New Classes.ClsInvoiceXml
    Dim ClsZCsr As New Classes.ClsSettingZacat
    Dim ClsCust As New Classes.ClsCustomerData
    Dim ClsZactSend As New ClsSendDataToZacat

    Dim TbD As New DataTable
    Dim TbG As New DataTable
    Dim TbU As New DataTable
    Dim TbI As New DataTable
    Dim DSJ As New DataSet




    Dim Report As New ReportDocument

    ''' <summary>
    ''' VB gives the upper bound, so this array holds three slots, indexes 0 to 2.
    ''' </summary>
    Dim ObOffer(2) As Object


    ''' <summary>
    ''' These boxes are created in code, not by the designer. The ID fields start at "0" so they
    ''' read as numeric zero before any value is set.
    ''' </summary>
    Dim TxtCountryID As New TextBox With {.Text = "0"}
    Dim TxtCityID As New TextBox With {.Text = "0"}
    Dim TxtDist As New TextBox
    Dim TxtBulidNo As New TextBox
    Dim TxtSubNo As New TextBox
    Dim TxtZip As New TextBox
    Dim TxtTypeIdnitityNo As New TextBox With {.Text = "0"}
    Dim ShowDep As String = ""
    Dim TypeCloseOrder As String = "0"
    Dim BarCodeAdd As String = ""
    Dim PrintAuto As String = ""
    ''' <summary>
    ''' This and similar flags are strings, not Booleans, defaulting to "False" or "0".
    ''' </summary>
    Dim SMSSend As String = "False"
    Dim SelectMobile As String = ""
    Dim CloseOrder As String = ""
    Dim MinInvoiceDiscount As String = ""
    Dim PointInvoiceDiscount As String = ""
    Dim CloseOrderPos As String = "False"
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim CustOffer As String = "0"
    Public SitNo As String = "0"
    Public PerNo As String = "0"
    Dim RoomNo As String = "False"
    Dim NameComPrint As String = ""
    Dim DeleteROW As String = ""
    Public TransferOrderCode As String = ""
    Public TransferOrderID As String = ""
    Dim TransferOrderPayType As Integer = 0
    Dim SkipOffersOnTransfer As Boolean = False

    Dim RWG As Integer = 0
    Dim RUG As Integer = 0
    Dim RWI As Integer = 0
    Dim RUI As Integer = 0
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()> _
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' disposing is False when called from the finalizer, where managed objects must not be
            ' touched; components stays Nothing when the designer created no container.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            ' Runs in Finally so the base form still releases its handle even if disposing the
            ' components throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
