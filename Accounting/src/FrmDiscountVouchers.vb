' Declares the controls and helper objects of a voucher form and gives it two constructors. The
' parameterless constructor builds the designer layout, and the kind fields keep their
' discount-voucher defaults. The protected constructor first runs that layout, then overwrites the
' kind fields and adds a fund picker and a lines grid in code. On the plain discount screen
' CmbFund and DGVLines therefore stay Nothing, so any code that touches them must check for that
' first. Dispose releases the designer's component container before the base form cleans up.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports Classes

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()>
Partial Public Class FrmDiscountVouchers
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    Friend WithEvents DataGridViewImageColumn1 As DataGridViewImageColumn
    Friend WithEvents Label3 As Label
    Friend WithEvents TxtNet As TextBox
    Friend WithEvents Label9 As Label
    Friend WithEvents LblLetterAmount As TextBox
    Friend WithEvents Label7 As Label
    Friend WithEvents Label1 As Label
    Friend WithEvents TxtNote As TextBox
    Friend WithEvents Label8 As Label
    Friend WithEvents TxtTime As TextBox
    Friend WithEvents BtnFind As Button
    Friend WithEvents BtnPrint As Button
    Friend WithEvents BtnUndo As Button
    Friend WithEvents BtnExit As Button
    Friend WithEvents BtnNew As Button
    Friend WithEvents BtnDelete As Button
    Friend WithEvents BtnEdit As Button
    Friend WithEvents BtnSave As Button
    Friend WithEvents Label5 As Label
    Friend WithEvents Label11 As Label
    Friend WithEvents TxtEntryNo As TextBox
    Friend WithEvents TxtID As TextBox
    Friend WithEvents TxtIDDe As TextBox
    Friend WithEvents RECORDSLABEL As Label
    Friend WithEvents BtnFirst As Button
    Friend WithEvents BtnLast As Button
    Friend WithEvents BtnPrevious As Button
    Friend WithEvents BtnNext As Button
    Friend WithEvents Label2 As Label
    Friend WithEvents TxtBalanceFrom As TextBox
    Friend WithEvents DTInvoice As Classes.NullableDateTimePicker2
    Friend WithEvents CmbNameSalesman As ComboBox
    Friend WithEvents Label16 As Label
    Friend WithEvents ToolTip1 As ToolTip
    Friend WithEvents BtnBrowse As Button
    Friend WithEvents TxtInvoiceNo As TextBox
    Friend WithEvents Label17 As Label
    Friend WithEvents DTSalesman As Classes.NullableDateTimePicker1
    Friend WithEvents TxtSalesmanNo As TextBox
    Friend WithEvents BtnArchive As Button
    Friend WithEvents Label4 As Label
    Friend WithEvents TxtPerTax As TextBox
    Friend WithEvents TxtNetTax As TextBox
    Friend WithEvents DataGridViewTextBoxColumn1 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn2 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn3 As DataGridViewTextBoxColumn
    Friend WithEvents DataGridViewTextBoxColumn4 As DataGridViewTextBoxColumn
    Friend WithEvents Label6 As Label
    Friend WithEvents Panel2 As Panel
    Friend WithEvents ChAddTax As CheckBox
    Friend WithEvents TxtTaxNo As TextBox
    Friend WithEvents Panel5 As Panel
    Friend WithEvents LblCountNo As Label
    Friend WithEvents Label34 As Label
    Friend WithEvents LblSecurityInNo As Label
    Friend WithEvents Label48 As Label
    Friend WithEvents LblCopyNo As Label
    Friend WithEvents Label46 As Label
    Friend WithEvents LblID As Label
    Friend WithEvents Label44 As Label
    Friend WithEvents LblUserNo As Label
    Friend WithEvents Label38 As Label
    Friend WithEvents Label25 As Label
    Friend WithEvents LblGaidNo As Label
    Friend WithEvents Label27 As Label
    Friend WithEvents LisNo As ListBox
    Friend WithEvents BtnBrowseGaid As Button
    Friend WithEvents DataGridView2 As DataGridView
    Friend WithEvents TxtAccountNo As Classes.UserControl2
    Friend WithEvents BtnBrowseAcc As Button
    Friend WithEvents CmbCostCenter As ComboBox
    Friend WithEvents LabelCostCenter As Label
    Friend WithEvents LblBrCode As Label
    Friend WithEvents Label10 As Label
    Friend WithEvents CmbTypeDoc As ComboBox
    Friend WithEvents LblUUID As Label
    Friend WithEvents TxtNetInvoice As TextBox
    Friend WithEvents TxtCountNo As TextBox
    Friend WithEvents Sr As DataGridViewTextBoxColumn
    Friend WithEvents InvoiceID As DataGridViewTextBoxColumn
    Friend WithEvents PCName As DataGridViewTextBoxColumn
    Friend WithEvents NetTotal As DataGridViewTextBoxColumn
    Friend WithEvents Label41 As Label
    Friend WithEvents CmbTypeInvoiceVat As ComboBox
    Friend WithEvents TxtRefNo As TextBox
    Friend WithEvents Label20 As Label

    Dim Clsmain As New ClsClasses
    Dim ClsPer As New ClsPermissions
    Dim ClsPoAcc As New ClsPostingAcc
    Dim ClsCom As New ClsCompanyInfo
    Dim CLsYear As New ClsFinancialYear
    Dim ClsXml As New ClsInvoiceXml()
    Dim ClsZCsr As New ClsSettingZacat
    Dim ClsTlv As New ClsTLV

    Dim ClsCust As New ClsCustomerData
    Dim Tb As New DataTable
    Dim Tb1 As New DataTable
    Dim X As Boolean = True
    Dim adjuR As String = ""
    Dim DeleteROW As String = ""

    ''' <summary>
    ''' The kind of voucher the screen keeps: its AllVouchers.FrmValueVoucher (2 discount, 1 receipt, 0
    ''' payment), the GaneralType of its journal entry (17, 15, 14), the title's message and the report
    ''' it prints. A receipt or payment also has its fund (CmbFund, whose account is the voucher's
    ''' FromAccID) and the list of its lines (DGVLines); the discount voucher has neither.
    ''' </summary>
    Protected KindVoucher As Integer = 2
    ''' <summary>
    ''' These initial values describe the discount voucher. The protected constructor replaces all
    ''' four with the values a derived screen passes in.
    ''' </summary>
    Protected KindGaid As Integer = 17
    Protected KindTitle As String = "VochersDiscount"
    Protected KindReport As String = "DiscountVouchers"
    ''' <summary>
    ''' Both start as Nothing. Only the protected constructor creates them, so they exist only on
    ''' receipt and payment screens.
    ''' </summary>
    Protected CmbFund As ComboBox
    Protected DGVLines As DataGridView

    ''' <summary>
    ''' InitializeComponent must run here, because the protected constructor reads properties of
    ''' Label4, CmbNameSalesman and DataGridView2, which the designer code creates.
    ''' </summary>
    Public Sub New()
        InitializeComponent()
    End Sub

    ''' <summary>
    ''' The screen for receipt and payment vouchers (FrmReceiptVouchers, FrmPaymentVouchers): the fund
    ''' beside the balance, in a panel so that New keeps the fund last shown (CLEARDATA clears only the
    ''' form's own boxes), and the voucher's lines beside the invoice list. The journal entry gives the
    ''' fund its side by the type: 15 debits it and credits the account, 14 the reverse.
    ''' </summary>
    Protected Sub New(ByVal Kind As Integer, ByVal KindGaidNo As Integer, ByVal Title As String, ByVal Report As String)
        ' Chaining to the parameterless constructor builds the designer controls first. Without
        ' it, Label4 and the other controls copied below would still be Nothing.
        Me.New()
        KindVoucher = Kind
        KindGaid = KindGaidNo
        KindTitle = Title
        KindReport = Report
        ' The window caption replaces the designer's text with the message looked up under the
        ' given title key.
        Me.Text = Clsmain.GetMsg(Title)
        ' The panel is 280 wide. The label sits at x 0 and the combo at x 64 with width 216, so 64
        ' + 216 = 280 and the combo ends exactly at the panel's right edge.
        Dim PanelFund As New Panel With {.Name = "PanelFund", .Location = New Point(650, 158), .Size = New Size(280, 28)}
        ' The label copies Label4's size, border, colours and font so it looks like the designer's
        ' labels beside it.
        Dim LabelFund As New Label With {.Name = "LabelFund", .Text = Clsmain.GetMsg("Fund"), .Location = New Point(0, 2), .Size = Label4.Size,
            .BorderStyle = Label4.BorderStyle, .BackColor = Label4.BackColor, .ForeColor = Label4.ForeColor, .Font = Label4.Font}
        ' DropDownList lets the user only pick a listed fund, never type free text. The font and
        ' colour come from the salesman combo so the two match.
        CmbFund = New ComboBox With {.Name = "CmbFund", .Location = New Point(64, 2), .Size = New Size(216, 24),
            .DropDownStyle = ComboBoxStyle.DropDownList, .Font = CmbNameSalesman.Font, .ForeColor = CmbNameSalesman.ForeColor}
        PanelFund.Controls.AddRange(New Control() {LabelFund, CmbFund})
        ' Dropping the Right anchor and fixing the width at 460 keeps the invoice grid on the left
        ' half. Without this it would stretch under the new lines grid when the form resizes.
        DataGridView2.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left
        DataGridView2.Width = 460
        ' The lines grid starts at x 479, to the right of the invoice grid, with the same width of
        ' 460. It takes the invoice grid's top, bottom and left anchors plus Right, so it
        ' stretches as the form widens. It is read-only with no row adding or deleting, so it only
        ' displays lines, and Fill shares its width among the columns.
        DGVLines = New DataGridView With {.Name = "DGVLines", .Location = New Point(479, 372), .Size = New Size(460, 262),
            .Anchor = DataGridView2.Anchor Or AnchorStyles.Right, .ReadOnly = True, .AllowUserToAddRows = False,
            .AllowUserToDeleteRows = False, .RowHeadersVisible = False, .BackgroundColor = DataGridView2.BackgroundColor,
            .AutoSizeColumnsMode = DataGridViewAutoSizeColumnsMode.Fill}
        ' Both new controls are added straight to the form's own Controls collection, not to any
        ' designer container.
        Controls.AddRange(New Control() {PanelFund, DGVLines})
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' Try/Finally makes the base form's Dispose run even if disposing the component container
        ' throws.
        Try
            ' The container is released only on an explicit Dispose call and only when the
            ' designer created one.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub
End Class
