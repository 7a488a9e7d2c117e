' Declares the shared state and lifetime of a partial Windows form: the constructor builds the
' designer controls, and the fields hold helper class instances, a report document, working data
' tables, tax flags and an SMTP client. Dispose releases the designer-created components.
Imports System.Data.SqlClient

Imports System.Data.OleDb

Imports CrystalDecisions.CrystalReports.Engine

Imports CrystalDecisions.Shared

Imports System.Math



Imports System.Net.Security

Imports System.Security.Cryptography.X509Certificates



Imports Classes
Imports BasicData
Imports EInvoiceZatca
Imports ECRLIB

Imports System.Net.Mail


Partial Public Class FrmReturnInvoiceJobOrder
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' InitializeComponent must run before any other code touches the form's controls.
    ''' </summary>
    Public Sub New()

        ' This call is required by the designer.
        InitializeComponent()

        ' Add any initialization after the InitializeComponent() call.

    End Sub
    Dim ClsPer As New ClsPermissions
    Dim Clsmain As New ClsClasses
    Dim ClsUser As New ClsUserPerm
    Dim ClsCust As New ClsCustomerData
    Dim ClsItem As New ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsCom As New ClsCompanyInfo
    Dim Report As New ReportDocument

    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim ProTax As Integer = 1
    Dim BranchProTax As Integer = 1
    Dim X As Boolean = True
    Dim DeleteROW As String = ""
    ''' <summary>
    ''' WithEvents lets other parts of this partial class handle the client's events through Handles
    ''' clauses.
    ''' </summary>
    Private WithEvents SmtpServer As New System.Net.Mail.SmtpClient()
    ''' <summary>
    ''' New Object(6) allocates seven slots, indexed 0 through 6.
    ''' </summary>
    Dim ObOffer() As Object = New Object(6) {}

    Dim SaID As String = ""

    '''<summary>
    '''Clean up any resources being used.
    '''</summary>
    '''<param name="disposing">true if managed resources should be disposed; otherwise, false.</param>
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            ' Managed components are released only on an explicit Dispose, not from the finalizer
            ' path, and only when the container exists.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

End Class
