' Holds part of a Windows Forms sales-invoice form's state: text boxes for customer and shipping
' details, SQL Server data adapters each paired with command builders, and a set of string
' settings.
Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmSalesInvoicesLocalPos
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' WithEvents lets methods in this partial class handle these text boxes' events through
    ''' Handles clauses.
    ''' </summary>
    Friend WithEvents TxtWaybillNo As TextBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents TxtIdNo As TextBox
    Friend WithEvents TxtEmailCus As TextBox
    Friend WithEvents TxtAddress As TextBox
    Friend WithEvents TxtMobielNo As TextBox
    Friend WithEvents TextBox1 As TextBox
    Friend WithEvents TextBox2 As TextBox

    ''' <summary>
    ''' A SqlCommandBuilder generates insert, update and delete commands from an adapter's select
    ''' command, so that select must be set before an update.
    ''' </summary>
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    Dim cmd2 As SqlCommandBuilder
    Dim AdG As SqlDataAdapter
    Dim cmdG As SqlCommandBuilder
    Dim AdU As SqlDataAdapter
    Dim cmdU As SqlCommandBuilder
    Dim AdI As SqlDataAdapter
    Dim cmdI As SqlCommandBuilder

    ''' <summary>
    ''' These String fields start as Nothing until assigned, so any code that reads them must handle
    ''' Nothing.
    ''' </summary>
    Dim ParityNo As String
    Dim DataBit As String
    Dim StopBit As String
    Dim HandShaking As String
    Dim MSGWelcome As String
    Dim PortNo As String
    Dim Speed As String
    Dim LedType As String
    Dim POSFlag As String
    Dim PosCode As String
    Dim TotalPriceCategory As String
    Dim Weight As String
    Dim CheckDigit As String
    Dim WeightTax As String
    Dim POSFlagValue As String
    Dim PosCodeValue As String
    Dim TotalPriceCategoryValue As String
    Dim WeightValue As String
    Dim CheckDigitValue As String

End Class
