Imports System.Data.OleDb
Imports Classes
Imports BasicData.ClsBasic
Imports CrystalDecisions.CrystalReports.Engine
Imports CrystalDecisions.Shared

Partial Public Class FrmPurchaseInvoices
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer

    Dim ClsPer As New ClsPermissions
    ''' <summary>
    ''' Shared helper for the item and provider lookups, combo fills, batch lists and messages that
    ''' this form's handlers use.
    ''' </summary>
    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' GetProviderData calls GetAccountsTree and then reads the provider's status, balance, period,
    ''' limit, discount percent, tax type and account from this object, so its properties hold the
    ''' last provider looked up.
    ''' </summary>
    Dim ClsCust As New ClsCustomerData
    Dim ClsItem As New ClsItemsUnitPrice
    Dim CLsYear As New ClsFinancialYear
    Dim ClsUser As New ClsUserPerm
    Dim ClsPoAcc As New ClsPostingAcc
    Dim Report As New ReportDocument
    Dim TbD As New DataTable
    Dim Tb2 As New DataTable
    Dim TbU As New DataTable
    ''' <summary>
    ''' Starts True, so when a position cashier is set, GetDateTypeIn overwrites the fund only while
    ''' the fund is still empty.
    ''' </summary>
    Dim X As Boolean = True
    Dim TypeIn As Int16 = 0
    Dim UpdatePr As String = "False"
    ''' <summary>
    ''' Starts at 1, so lines are taxed until GetProviderData loads a provider. Only 0 makes
    ''' TaxTypeAmount clear every row's tax and set the code to Z.
    ''' </summary>
    Dim ProTax As Int32 = 1
    Dim DeleteROW As String = ""
    Dim TaxPerOld As Decimal = 0D
    Dim PrintBranch As String = "False"

    Dim ConfirmInStockReceiptMismatch As Boolean = False
    Dim HasInStockReceiptPurchaseOrder As Boolean = False
    Dim SkipClosePrompt As Boolean = False
    Dim T0 As String = "0"
    Dim T1 As String = "0"

    Public Sub New()
        InitializeComponent()
    End Sub

    'Form overrides dispose to clean up the component list.
    <System.Diagnostics.DebuggerNonUserCode()>
    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        ' The Finally block ensures MyBase.Dispose still runs if disposing the components throws,
        ' so the form's own resources are released.
        Try
            ' The components are disposed only on an explicit Dispose call. During finalization,
            ' other managed objects may already have been finalized.
            If disposing AndAlso components IsNot Nothing Then
                components.Dispose()
            End If
        Finally
            MyBase.Dispose(disposing)
        End Try
    End Sub

    ''' <summary>
    ''' The screen's controls. The designer's layout is not in the files: the controls are made
    ''' here with the names, kinds and grid columns the code uses, each label beside its field in
    ''' rows over the item grid (header, item line, buttons, totals), the menu entries in the
    ''' drop-downs of MenuStrip1 and the status labels in StatusStrip1.
    ''' </summary>
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.TxtIDDe = New System.Windows.Forms.TextBox()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.CmbItemName = New System.Windows.Forms.ComboBox()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.CmbUnitName = New System.Windows.Forms.ComboBox()
        Me.CmbWarehoseName = New System.Windows.Forms.ComboBox()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.TxtQtyFill = New System.Windows.Forms.TextBox()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.CmbItemNo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.TxtTime = New TextBox()
        Me.LblType = New Label()
        Me.CmbNameProvider = New ComboBox()
        Me.TxtNote = New TextBox()
        Me.Label4 = New Label()
        Me.Label7 = New Label()
        Me.TxtTotals = New TextBox()
        Me.Label6 = New Label()
        Me.TxtDiscountAmount = New TextBox()
        Me.TxtDiscountPer = New TextBox()
        Me.CmbTypeInvoice = New ComboBox()
        Me.Label14 = New Label()
        Me.TxtDiscountItems = New TextBox()
        Me.Label16 = New Label()
        Me.CmbFund = New ComboBox()
        Me.DataGridViewImageColumn1 = New DataGridViewImageColumn()
        Me.Label20 = New Label()
        Me.TxtNetItems = New TextBox()
        Me.Label25 = New Label()
        Me.Label24 = New Label()
        Me.Label19 = New Label()
        Me.Label13 = New Label()
        Me.Label9 = New Label()
        Me.Label12 = New Label()
        Me.Label10 = New Label()
        Me.Label18 = New Label()
        Me.Label2 = New Label()
        Me.TxtProvNo = New TextBox()
        Me.RECORDSLABEL = New Label()
        Me.BtnFirst = New Button()
        Me.BtnLast = New Button()
        Me.BtnPrevious = New Button()
        Me.BtnNext = New Button()
        Me.groupBox2 = New Panel()
        Me.barcode = New PictureBox()
        Me.TxtImageLog = New TextBox()
        Me.lblEncodingTime = New Label()
        Me.TXTBarcode = New TextBox()
        Me.txtEncoded = New Label()
        Me.CmbPayments = New ComboBox()
        Me.Label1 = New Label()
        Me.BtnBrows = New Button()
        Me.DTInvoice = New Classes.NullableDateTimePicker2()
        Me.DtProvdDate = New Classes.NullableDateTimePicker1()
        Me.LisNo = New ListBox()
        Me.Panel1 = New Panel()
        Me.BtnOption = New ToolStripMenuItem()
        Me.ToolStripMenuItem1 = New ToolStripMenuItem()
        Me.ToolStripSeparator2 = New ToolStripSeparator()
        Me.ExpInvoice = New ToolStripMenuItem()
        Me.ToolStripSeparator1 = New ToolStripSeparator()
        Me.ToolStripMenuItem2 = New ToolStripMenuItem()
        Me.ToolStripSeparator4 = New ToolStripSeparator()
        Me.ToolStripMenuItem3 = New ToolStripMenuItem()
        Me.ToolStripSeparator5 = New ToolStripSeparator()
        Me.ToolStripMenuItem4 = New ToolStripMenuItem()
        Me.LabelCostCenter = New Label()
        Me.CmbCostCenter = New ComboBox()
        Me.BtnEditPrice = New Button()
        Me.Label23 = New Label()
        Me.TxtExAmount = New TextBox()
        Me.ToolTip1 = New ToolTip(Me.components)
        Me.Label27 = New Label()
        Me.CmbCurr = New ComboBox()
        Me.Label26 = New Label()
        Me.TxtPriceCurr = New TextBox()
        Me.TxtPriceTransfer = New TextBox()
        Me.DtCheck = New Classes.NullableDateTimePicker1()
        Me.Label21 = New Label()
        Me.TxtCheckNo = New TextBox()
        Me.Label8 = New Label()
        Me.TxtNetCurr = New TextBox()
        Me.Label17 = New Label()
        Me.CmbUpdatePrice = New System.Windows.Forms.ComboBox()
        Me.TxtOrderNo = New System.Windows.Forms.TextBox()
        Me.TxtBounsQty = New System.Windows.Forms.TextBox()
        Me.LblQtyBouns = New System.Windows.Forms.Label()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.ToolStripMenuItem5 = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator6 = New System.Windows.Forms.ToolStripSeparator()
        Me.FrmArchive = New System.Windows.Forms.ToolStripMenuItem()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.TxtTaxPerItem = New TextBox()
        Me.TxtTaxItem = New TextBox()
        Me.Label28 = New Label()
        Me.TxtTaxTotal = New TextBox()
        Me.Label30 = New Label()
        Me.LblPerTax = New Label()
        Me.Label31 = New Label()
        Me.TxtTaxPer = New TextBox()
        Me.ToolStripSeparator7 = New ToolStripSeparator()
        Me.FrmQuotation = New ToolStripMenuItem()
        Me.ToolStripSeparator8 = New ToolStripSeparator()
        Me.FrmSalsInvoice = New ToolStripMenuItem()
        Me.FrmOutcoming = New ToolStripMenuItem()
        Me.FrmTransferBranch = New ToolStripMenuItem()
        Me.ToolStripSeparator9 = New ToolStripSeparator()
        Me.ToolStripSeparator10 = New ToolStripSeparator()
        Me.Panel4 = New Panel()
        Me.LblSecurityInNo = New Label()
        Me.Label48 = New Label()
        Me.LblCopyNo = New Label()
        Me.Label46 = New Label()
        Me.LblID = New Label()
        Me.Label44 = New Label()
        Me.LblProviderBalance = New Label()
        Me.Label42 = New Label()
        Me.LblReturnInNo = New Label()
        Me.Label40 = New Label()
        Me.LblUserNo = New Label()
        Me.Label38 = New Label()
        Me.LblCountNo = New Label()
        Me.Label34 = New Label()
        Me.LbLItemQty = New Label()
        Me.Label32 = New Label()
        Me.Label33 = New Label()
        Me.LblGaidNo = New Label()
        Me.Label35 = New Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel12 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsMaxCreditProvider = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel10 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TsPeriodProvider = New System.Windows.Forms.ToolStripStatusLabel()
        Me.ToolStripStatusLabel19 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TxtPerCu = New System.Windows.Forms.ToolStripStatusLabel()
        Me.FrmEditPrice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator11 = New ToolStripSeparator()
        Me.LblBatchNo = New Label()
        Me.CmbBatchNo = New ComboBox()
        Me.MenuStrip1 = New MenuStrip()
        Me.ToolStripMenuItem6 = New ToolStripMenuItem()
        Me.ToolStripMenuItem7 = New ToolStripMenuItem()
        Me.ToolStripSeparator12 = New ToolStripSeparator()
        Me.ToolStripMenuItem8 = New ToolStripMenuItem()
        Me.ToolStripSeparator13 = New ToolStripSeparator()
        Me.ToolStripMenuItem9 = New ToolStripMenuItem()
        Me.ToolStripSeparator14 = New ToolStripSeparator()
        Me.ToolStripMenuItem10 = New ToolStripMenuItem()
        Me.ToolStripSeparator15 = New ToolStripSeparator()
        Me.ToolStripMenuItem11 = New ToolStripMenuItem()
        Me.ToolStripSeparator16 = New ToolStripSeparator()
        Me.ToolStripMenuItem12 = New ToolStripMenuItem()
        Me.ToolStripSeparator17 = New ToolStripSeparator()
        Me.ToolStripMenuItem13 = New ToolStripMenuItem()
        Me.ToolStripSeparator18 = New ToolStripSeparator()
        Me.ToolStripMenuItem14 = New ToolStripMenuItem()
        Me.ToolStripSeparator19 = New ToolStripSeparator()
        Me.ToolStripMenuItem15 = New ToolStripMenuItem()
        Me.ToolStripSeparator20 = New ToolStripSeparator()
        Me.ToolStripMenuItem16 = New ToolStripMenuItem()
        Me.ToolStripSeparator21 = New ToolStripSeparator()
        Me.ToolStripMenuItem17 = New ToolStripMenuItem()
        Me.ToolStripSeparator22 = New ToolStripSeparator()
        Me.ToolStripMenuItem18 = New ToolStripMenuItem()
        Me.BtnBrowseGaid = New Button()
        Me.ChkBons = New CheckBox()
        Me.LblQtyUnit = New Label()
        Me.Label29 = New Label()
        Me.LblBrCode = New Label()
        Me.TxtVat0 = New TextBox()
        Me.TxtVat1 = New TextBox()
        Me.PBS = New PictureBox()
        Me.TxtCardNo = New TextBox()
        Me.TxtTaxNo = New TextBox()
        Me.TxtAddress = New TextBox()
        Me.TxtMobielNo = New TextBox()
        Me.TxtContractDetail = New TextBox()
        Me.BtnAddContract = New Button()
        Me.TxtContractNo = New TextBox()
        Me.Label22 = New Label()
        Me.TxtRefNo = New TextBox()
        Me.DTDue = New Classes.NullableDateTimePicker1()
        Me.Label15 = New Label()
        Me.TxtBefNet = New TextBox()
        Me.TabControl2 = New TabControl()
        Me.TabPage5 = New TabPage()
        Me.Panel3 = New Panel()
        Me.TabPage1 = New TabPage()
        Me.Label41 = New Label()
        Me.TabPage3 = New TabPage()
        Me.ImageList2 = New ImageList(Me.components)
        Me.Label36 = New Label()
        Me.Label37 = New Label()
        Me.Panel7 = New Panel()
        Me.TxtCostPrice = New TextBox()
        Me.TxtTaxCode = New TextBox()
        Me.TabPage2 = New TabPage()
        Me.ChPayTax = New CheckBox()
        Me.ID = New DataGridViewTextBoxColumn()
        Me.InvoiceCode = New DataGridViewTextBoxColumn()
        Me.S = New DataGridViewTextBoxColumn()
        Me.ItemID = New DataGridViewTextBoxColumn()
        Me.CmbItemNameD = New DataGridViewTextBoxColumn()
        Me.BrSer = New DataGridViewImageColumn()
        Me.CmbUnitD = New DataGridViewComboBoxColumn()
        Me.CmbWare = New DataGridViewComboBoxColumn()
        Me.UnitID = New DataGridViewTextBoxColumn()
        Me.WarehouseID = New DataGridViewTextBoxColumn()
        Me.BatchNo = New DataGridViewTextBoxColumn()
        Me.Quantity = New DataGridViewTextBoxColumn()
        Me.QuantityBouns = New DataGridViewTextBoxColumn()
        Me.QuantityFull = New DataGridViewTextBoxColumn()
        Me.Price = New DataGridViewTextBoxColumn()
        Me.TotalDetails = New DataGridViewTextBoxColumn()
        Me.DiscountDetails = New DataGridViewTextBoxColumn()
        Me.TaxDetails = New DataGridViewTextBoxColumn()
        Me.NetDetails = New DataGridViewTextBoxColumn()
        Me.CostPrice = New DataGridViewTextBoxColumn()
        Me.OtherPrice = New DataGridViewTextBoxColumn()
        Me.Delete = New DataGridViewImageColumn()
        Me.PriceF = New DataGridViewTextBoxColumn()
        Me.OfferItem = New DataGridViewTextBoxColumn()
        Me.ProductItem = New DataGridViewTextBoxColumn()
        Me.SerialNo = New DataGridViewTextBoxColumn()
        Me.NotesItem = New DataGridViewTextBoxColumn()
        Me.TaxPerItem = New DataGridViewTextBoxColumn()
        Me.TaxCode = New DataGridViewTextBoxColumn()
        Me.AmountVan = New DataGridViewTextBoxColumn()
        Me.ItemTaxCode = New DataGridViewTextBoxColumn()
        Me.SuspendLayout()
        Me.TxtIDDe.Name = "TxtIDDe"
        Me.TxtIDDe.Location = New Point(60, 266)
        Me.TxtIDDe.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtIDDe)
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.CmbItemName.Name = "CmbItemName"
        Me.CmbItemName.Location = New Point(244, 110)
        Me.CmbItemName.Size = New Size(190, 23)
        Me.Controls.Add(Me.CmbItemName)
        Me.TxtQty.Name = "TxtQty"
        Me.TxtQty.Location = New Point(816, 110)
        Me.TxtQty.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtQty)
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.Text = "Add item"
        Me.BtnAddItem.Location = New Point(1160, 110)
        Me.BtnAddItem.Size = New Size(80, 23)
        Me.Controls.Add(Me.BtnAddItem)
        Me.CmbUnitName.Name = "CmbUnitName"
        Me.CmbUnitName.Location = New Point(486, 82)
        Me.CmbUnitName.Size = New Size(90, 23)
        Me.Panel1.Controls.Add(Me.CmbUnitName)
        Me.CmbWarehoseName.Name = "CmbWarehoseName"
        Me.CmbWarehoseName.Location = New Point(658, 82)
        Me.CmbWarehoseName.Size = New Size(110, 23)
        Me.Panel1.Controls.Add(Me.CmbWarehoseName)
        Me.TxtPrice.Name = "TxtPrice"
        Me.TxtPrice.Location = New Point(1076, 110)
        Me.TxtPrice.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtPrice)
        Me.TxtQtyFill.Name = "TxtQtyFill"
        Me.TxtQtyFill.Location = New Point(114, 266)
        Me.TxtQtyFill.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtQtyFill)
        Me.TxtID.Name = "TxtID"
        Me.TxtID.Location = New Point(6, 266)
        Me.TxtID.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtID)
        Me.Label5.Name = "Label5"
        Me.Label5.Text = "Time"
        Me.Label5.Location = New Point(336, 32)
        Me.Label5.Size = New Size(34, 23)
        Me.Controls.Add(Me.Label5)
        Me.Label11.Name = "Label11"
        Me.Label11.Text = "Invoice no"
        Me.Label11.Location = New Point(6, 32)
        Me.Label11.Size = New Size(70, 23)
        Me.Controls.Add(Me.Label11)
        Me.TxtInvoiceNo.Name = "TxtInvoiceNo"
        Me.TxtInvoiceNo.Location = New Point(80, 32)
        Me.TxtInvoiceNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtInvoiceNo)
        Me.Label3.Name = "Label3"
        Me.Label3.Text = "Net"
        Me.Label3.Location = New Point(286, 214)
        Me.Label3.Size = New Size(30, 23)
        Me.Controls.Add(Me.Label3)
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.Location = New Point(320, 214)
        Me.TxtNet.Size = New Size(100, 23)
        Me.Controls.Add(Me.TxtNet)
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.Text = "Find"
        Me.BtnFind.Location = New Point(401, 162)
        Me.BtnFind.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnFind)
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.Text = "Print"
        Me.BtnPrint.Location = New Point(480, 162)
        Me.BtnPrint.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnPrint)
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.Text = "Undo"
        Me.BtnUndo.Location = New Point(243, 162)
        Me.BtnUndo.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnUndo)
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.Text = "Exit"
        Me.BtnExit.Location = New Point(638, 162)
        Me.BtnExit.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnExit)
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.Text = "New"
        Me.BtnNew.Location = New Point(6, 162)
        Me.BtnNew.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnNew)
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.Text = "Delete"
        Me.BtnDelete.Location = New Point(322, 162)
        Me.BtnDelete.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnDelete)
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.Text = "Edit"
        Me.BtnEdit.Location = New Point(85, 162)
        Me.BtnEdit.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnEdit)
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.Text = "Save"
        Me.BtnSave.Location = New Point(164, 162)
        Me.BtnSave.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnSave)
        Me.CmbItemNo.Name = "CmbItemNo"
        Me.CmbItemNo.Location = New Point(62, 110)
        Me.CmbItemNo.Size = New Size(100, 23)
        Me.Controls.Add(Me.CmbItemNo)
        Me.Panel2.Name = "Panel2"
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.Location = New Point(374, 32)
        Me.TxtTime.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtTime)
        Me.LblType.Name = "LblType"
        Me.LblType.Text = "Fund"
        Me.LblType.Location = New Point(548, 58)
        Me.LblType.Size = New Size(80, 23)
        Me.Controls.Add(Me.LblType)
        Me.CmbNameProvider.Name = "CmbNameProvider"
        Me.CmbNameProvider.Location = New Point(1044, 32)
        Me.CmbNameProvider.Size = New Size(170, 23)
        Me.Controls.Add(Me.CmbNameProvider)
        Me.TxtNote.Name = "TxtNote"
        Me.TxtNote.Location = New Point(704, 214)
        Me.TxtNote.Size = New Size(330, 23)
        Me.Controls.Add(Me.TxtNote)
        Me.Label4.Name = "Label4"
        Me.Label4.Text = "Note"
        Me.Label4.Location = New Point(666, 214)
        Me.Label4.Size = New Size(34, 23)
        Me.Controls.Add(Me.Label4)
        Me.Label7.Name = "Label7"
        Me.Label7.Text = "Totals"
        Me.Label7.Location = New Point(6, 188)
        Me.Label7.Size = New Size(46, 23)
        Me.Controls.Add(Me.Label7)
        Me.TxtTotals.Name = "TxtTotals"
        Me.TxtTotals.Location = New Point(56, 188)
        Me.TxtTotals.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtTotals)
        Me.Label6.Name = "Label6"
        Me.Label6.Text = "Discount"
        Me.Label6.Location = New Point(160, 188)
        Me.Label6.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label6)
        Me.TxtDiscountAmount.Name = "TxtDiscountAmount"
        Me.TxtDiscountAmount.Location = New Point(222, 188)
        Me.TxtDiscountAmount.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtDiscountAmount)
        Me.TxtDiscountPer.Name = "TxtDiscountPer"
        Me.TxtDiscountPer.Location = New Point(296, 188)
        Me.TxtDiscountPer.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtDiscountPer)
        Me.CmbTypeInvoice.Name = "CmbTypeInvoice"
        Me.CmbTypeInvoice.Location = New Point(554, 4)
        Me.CmbTypeInvoice.Size = New Size(90, 23)
        Me.Panel1.Controls.Add(Me.CmbTypeInvoice)
        Me.Label14.Name = "Label14"
        Me.Label14.Text = "Discount items"
        Me.Label14.Location = New Point(360, 188)
        Me.Label14.Size = New Size(94, 23)
        Me.Controls.Add(Me.Label14)
        Me.TxtDiscountItems.Name = "TxtDiscountItems"
        Me.TxtDiscountItems.Location = New Point(458, 188)
        Me.TxtDiscountItems.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtDiscountItems)
        Me.Label16.Name = "Label16"
        Me.Label16.Text = "Fund"
        Me.Label16.Location = New Point(376, 58)
        Me.Label16.Size = New Size(34, 23)
        Me.Controls.Add(Me.Label16)
        Me.CmbFund.Name = "CmbFund"
        Me.CmbFund.Location = New Point(414, 30)
        Me.CmbFund.Size = New Size(120, 23)
        Me.Panel1.Controls.Add(Me.CmbFund)
        Me.Label20.Name = "Label20"
        Me.Label20.Text = "Net items"
        Me.Label20.Location = New Point(542, 188)
        Me.Label20.Size = New Size(64, 23)
        Me.Controls.Add(Me.Label20)
        Me.TxtNetItems.Name = "TxtNetItems"
        Me.TxtNetItems.Location = New Point(610, 188)
        Me.TxtNetItems.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtNetItems)
        Me.Label25.Name = "Label25"
        Me.Label25.Text = "Unit"
        Me.Label25.Location = New Point(448, 110)
        Me.Label25.Size = New Size(34, 23)
        Me.Controls.Add(Me.Label25)
        Me.Label24.Name = "Label24"
        Me.Label24.Text = "Warehouse"
        Me.Label24.Location = New Point(590, 110)
        Me.Label24.Size = New Size(64, 23)
        Me.Controls.Add(Me.Label24)
        Me.Label19.Name = "Label19"
        Me.Label19.Text = "Provider"
        Me.Label19.Location = New Point(982, 32)
        Me.Label19.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label19)
        Me.Label13.Name = "Label13"
        Me.Label13.Text = "Item no"
        Me.Label13.Location = New Point(6, 110)
        Me.Label13.Size = New Size(52, 23)
        Me.Controls.Add(Me.Label13)
        Me.Label9.Name = "Label9"
        Me.Label9.Text = "Price"
        Me.Label9.Location = New Point(1032, 110)
        Me.Label9.Size = New Size(40, 23)
        Me.Controls.Add(Me.Label9)
        Me.Label12.Name = "Label12"
        Me.Label12.Text = "Qty"
        Me.Label12.Location = New Point(782, 110)
        Me.Label12.Size = New Size(30, 23)
        Me.Controls.Add(Me.Label12)
        Me.Label10.Name = "Label10"
        Me.Label10.Text = "Tax"
        Me.Label10.Location = New Point(272, 136)
        Me.Label10.Size = New Size(30, 23)
        Me.Controls.Add(Me.Label10)
        Me.Label18.Name = "Label18"
        Me.Label18.Text = "Item name"
        Me.Label18.Location = New Point(176, 110)
        Me.Label18.Size = New Size(64, 23)
        Me.Controls.Add(Me.Label18)
        Me.Label2.Name = "Label2"
        Me.Label2.Text = "Provider no"
        Me.Label2.Location = New Point(818, 32)
        Me.Label2.Size = New Size(76, 23)
        Me.Controls.Add(Me.Label2)
        Me.TxtProvNo.Name = "TxtProvNo"
        Me.TxtProvNo.Location = New Point(898, 32)
        Me.TxtProvNo.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtProvNo)
        Me.RECORDSLABEL.Name = "RECORDSLABEL"
        Me.RECORDSLABEL.Text = "Records"
        Me.RECORDSLABEL.Location = New Point(1038, 162)
        Me.RECORDSLABEL.Size = New Size(120, 23)
        Me.Controls.Add(Me.RECORDSLABEL)
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.Text = "First"
        Me.BtnFirst.Location = New Point(737, 162)
        Me.BtnFirst.Size = New Size(70, 23)
        Me.Controls.Add(Me.BtnFirst)
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.Text = "Last"
        Me.BtnLast.Location = New Point(964, 162)
        Me.BtnLast.Size = New Size(70, 23)
        Me.Controls.Add(Me.BtnLast)
        Me.BtnPrevious.Name = "BtnPrevious"
        Me.BtnPrevious.Text = "Previous"
        Me.BtnPrevious.Location = New Point(811, 162)
        Me.BtnPrevious.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnPrevious)
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.Text = "Next"
        Me.BtnNext.Location = New Point(890, 162)
        Me.BtnNext.Size = New Size(70, 23)
        Me.Controls.Add(Me.BtnNext)
        Me.groupBox2.Name = "groupBox2"
        Me.barcode.Name = "barcode"
        Me.barcode.Location = New Point(1051, 266)
        Me.barcode.Size = New Size(60, 23)
        Me.Controls.Add(Me.barcode)
        Me.TxtImageLog.Name = "TxtImageLog"
        Me.TxtImageLog.Location = New Point(740, 266)
        Me.TxtImageLog.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtImageLog)
        Me.lblEncodingTime.Name = "lblEncodingTime"
        Me.lblEncodingTime.Text = "Encoding time"
        Me.lblEncodingTime.Location = New Point(888, 266)
        Me.lblEncodingTime.Size = New Size(95, 23)
        Me.Controls.Add(Me.lblEncodingTime)
        Me.TXTBarcode.Name = "TXTBarcode"
        Me.TXTBarcode.Location = New Point(804, 266)
        Me.TXTBarcode.Size = New Size(80, 23)
        Me.Controls.Add(Me.TXTBarcode)
        Me.txtEncoded.Name = "txtEncoded"
        Me.txtEncoded.Text = "Encoded"
        Me.txtEncoded.Location = New Point(987, 266)
        Me.txtEncoded.Size = New Size(60, 23)
        Me.Controls.Add(Me.txtEncoded)
        Me.CmbPayments.Name = "CmbPayments"
        Me.CmbPayments.Location = New Point(714, 4)
        Me.CmbPayments.Size = New Size(90, 23)
        Me.Panel1.Controls.Add(Me.CmbPayments)
        Me.Label1.Name = "Label1"
        Me.Label1.Text = "Date"
        Me.Label1.Location = New Point(174, 32)
        Me.Label1.Size = New Size(34, 23)
        Me.Controls.Add(Me.Label1)
        Me.BtnBrows.Name = "BtnBrows"
        Me.BtnBrows.Text = "Browse"
        Me.BtnBrows.Location = New Point(559, 162)
        Me.BtnBrows.Size = New Size(75, 23)
        Me.Controls.Add(Me.BtnBrows)
        Me.DTInvoice.Name = "DTInvoice"
        Me.DTInvoice.Location = New Point(212, 32)
        Me.DTInvoice.Size = New Size(110, 23)
        Me.Controls.Add(Me.DTInvoice)
        Me.DtProvdDate.Name = "DtProvdDate"
        Me.DtProvdDate.Location = New Point(98, 58)
        Me.DtProvdDate.Size = New Size(110, 23)
        Me.Controls.Add(Me.DtProvdDate)
        Me.LisNo.Name = "LisNo"
        Me.LisNo.Location = New Point(1159, 266)
        Me.LisNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.LisNo)
        Me.Panel1.Name = "Panel1"
        Me.BtnOption.Name = "BtnOption"
        Me.BtnOption.Text = "Options"
        Me.ToolStripMenuItem1.Name = "ToolStripMenuItem1"
        Me.ToolStripMenuItem1.Text = "Repeat invoice"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripMenuItem1)
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator2)
        Me.ExpInvoice.Name = "ExpInvoice"
        Me.ExpInvoice.Text = "Expenses"
        Me.BtnOption.DropDownItems.Add(Me.ExpInvoice)
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator1)
        Me.ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        Me.ToolStripMenuItem2.Text = "Purchase prices"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripMenuItem2)
        Me.ToolStripSeparator4.Name = "ToolStripSeparator4"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator4)
        Me.ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        Me.ToolStripMenuItem3.Text = "Sales prices"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripMenuItem3)
        Me.ToolStripSeparator5.Name = "ToolStripSeparator5"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator5)
        Me.ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        Me.ToolStripMenuItem4.Text = "Print barcode"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripMenuItem4)
        Me.LabelCostCenter.Name = "LabelCostCenter"
        Me.LabelCostCenter.Text = "Cost center"
        Me.LabelCostCenter.Location = New Point(1026, 58)
        Me.LabelCostCenter.Size = New Size(76, 23)
        Me.Controls.Add(Me.LabelCostCenter)
        Me.CmbCostCenter.Name = "CmbCostCenter"
        Me.CmbCostCenter.Location = New Point(1106, 30)
        Me.CmbCostCenter.Size = New Size(120, 23)
        Me.Panel1.Controls.Add(Me.CmbCostCenter)
        Me.BtnEditPrice.Name = "BtnEditPrice"
        Me.BtnEditPrice.Text = "Edit price"
        Me.BtnEditPrice.Location = New Point(920, 136)
        Me.BtnEditPrice.Size = New Size(85, 23)
        Me.Controls.Add(Me.BtnEditPrice)
        Me.Label23.Name = "Label23"
        Me.Label23.Text = "Expenses"
        Me.Label23.Location = New Point(714, 188)
        Me.Label23.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label23)
        Me.TxtExAmount.Name = "TxtExAmount"
        Me.TxtExAmount.Location = New Point(776, 188)
        Me.TxtExAmount.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtExAmount)
        Me.Label27.Name = "Label27"
        Me.Label27.Text = "Currency"
        Me.Label27.Location = New Point(6, 84)
        Me.Label27.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label27)
        Me.CmbCurr.Name = "CmbCurr"
        Me.CmbCurr.Location = New Point(68, 56)
        Me.CmbCurr.Size = New Size(100, 23)
        Me.Panel1.Controls.Add(Me.CmbCurr)
        Me.Label26.Name = "Label26"
        Me.Label26.Text = "Price"
        Me.Label26.Location = New Point(6, 136)
        Me.Label26.Size = New Size(40, 23)
        Me.Controls.Add(Me.Label26)
        Me.TxtPriceCurr.Name = "TxtPriceCurr"
        Me.TxtPriceCurr.Location = New Point(50, 136)
        Me.TxtPriceCurr.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtPriceCurr)
        Me.TxtPriceTransfer.Name = "TxtPriceTransfer"
        Me.TxtPriceTransfer.Location = New Point(172, 84)
        Me.TxtPriceTransfer.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtPriceTransfer)
        Me.DtCheck.Name = "DtCheck"
        Me.DtCheck.Location = New Point(902, 58)
        Me.DtCheck.Size = New Size(110, 23)
        Me.Controls.Add(Me.DtCheck)
        Me.Label21.Name = "Label21"
        Me.Label21.Text = "Check no"
        Me.Label21.Location = New Point(756, 58)
        Me.Label21.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label21)
        Me.TxtCheckNo.Name = "TxtCheckNo"
        Me.TxtCheckNo.Location = New Point(818, 58)
        Me.TxtCheckNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtCheckNo)
        Me.Label8.Name = "Label8"
        Me.Label8.Text = "Net"
        Me.Label8.Location = New Point(434, 214)
        Me.Label8.Size = New Size(30, 23)
        Me.Controls.Add(Me.Label8)
        Me.TxtNetCurr.Name = "TxtNetCurr"
        Me.TxtNetCurr.Location = New Point(468, 214)
        Me.TxtNetCurr.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtNetCurr)
        Me.Label17.Name = "Label17"
        Me.Label17.Text = "Update price"
        Me.Label17.Location = New Point(246, 84)
        Me.Label17.Size = New Size(82, 23)
        Me.Controls.Add(Me.Label17)
        Me.CmbUpdatePrice.Name = "CmbUpdatePrice"
        Me.CmbUpdatePrice.Location = New Point(332, 56)
        Me.CmbUpdatePrice.Size = New Size(110, 23)
        Me.Panel1.Controls.Add(Me.CmbUpdatePrice)
        Me.TxtOrderNo.Name = "TxtOrderNo"
        Me.TxtOrderNo.Location = New Point(518, 84)
        Me.TxtOrderNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtOrderNo)
        Me.TxtBounsQty.Name = "TxtBounsQty"
        Me.TxtBounsQty.Location = New Point(958, 110)
        Me.TxtBounsQty.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtBounsQty)
        Me.LblQtyBouns.Name = "LblQtyBouns"
        Me.LblQtyBouns.Text = "Bonus qty"
        Me.LblQtyBouns.Location = New Point(890, 110)
        Me.LblQtyBouns.Size = New Size(64, 23)
        Me.Controls.Add(Me.LblQtyBouns)
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator3)
        Me.ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        Me.ToolStripMenuItem5.Text = "Item image"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripMenuItem5)
        Me.ToolStripSeparator6.Name = "ToolStripSeparator6"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator6)
        Me.FrmArchive.Name = "FrmArchive"
        Me.FrmArchive.Text = "Archive"
        Me.BtnOption.DropDownItems.Add(Me.FrmArchive)
        Me.TxtTaxPerItem.Name = "TxtTaxPerItem"
        Me.TxtTaxPerItem.Location = New Point(208, 136)
        Me.TxtTaxPerItem.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtTaxPerItem)
        Me.TxtTaxItem.Name = "TxtTaxItem"
        Me.TxtTaxItem.Location = New Point(306, 136)
        Me.TxtTaxItem.Size = New Size(70, 23)
        Me.Controls.Add(Me.TxtTaxItem)
        Me.Label28.Name = "Label28"
        Me.Label28.Text = "Tax total"
        Me.Label28.Location = New Point(114, 214)
        Me.Label28.Size = New Size(64, 23)
        Me.Controls.Add(Me.Label28)
        Me.TxtTaxTotal.Name = "TxtTaxTotal"
        Me.TxtTaxTotal.Location = New Point(182, 214)
        Me.TxtTaxTotal.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtTaxTotal)
        Me.Label30.Name = "Label30"
        Me.Label30.Text = "Payment"
        Me.Label30.Location = New Point(658, 32)
        Me.Label30.Size = New Size(52, 23)
        Me.Controls.Add(Me.Label30)
        Me.LblPerTax.Name = "LblPerTax"
        Me.LblPerTax.Text = "Item tax %"
        Me.LblPerTax.Location = New Point(134, 136)
        Me.LblPerTax.Size = New Size(70, 23)
        Me.Controls.Add(Me.LblPerTax)
        Me.Label31.Name = "Label31"
        Me.Label31.Text = "Tax %"
        Me.Label31.Location = New Point(6, 214)
        Me.Label31.Size = New Size(40, 23)
        Me.Controls.Add(Me.Label31)
        Me.TxtTaxPer.Name = "TxtTaxPer"
        Me.TxtTaxPer.Location = New Point(50, 214)
        Me.TxtTaxPer.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtTaxPer)
        Me.ToolStripSeparator7.Name = "ToolStripSeparator7"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator7)
        Me.FrmQuotation.Name = "FrmQuotation"
        Me.FrmQuotation.Text = "To quotation"
        Me.BtnOption.DropDownItems.Add(Me.FrmQuotation)
        Me.ToolStripSeparator8.Name = "ToolStripSeparator8"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator8)
        Me.FrmSalsInvoice.Name = "FrmSalsInvoice"
        Me.FrmSalsInvoice.Text = "To sales invoice"
        Me.BtnOption.DropDownItems.Add(Me.FrmSalsInvoice)
        Me.FrmOutcoming.Name = "FrmOutcoming"
        Me.FrmOutcoming.Text = "To stock out"
        Me.BtnOption.DropDownItems.Add(Me.FrmOutcoming)
        Me.FrmTransferBranch.Name = "FrmTransferBranch"
        Me.FrmTransferBranch.Text = "To branch transfer"
        Me.BtnOption.DropDownItems.Add(Me.FrmTransferBranch)
        Me.ToolStripSeparator9.Name = "ToolStripSeparator9"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator9)
        Me.ToolStripSeparator10.Name = "ToolStripSeparator10"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator10)
        Me.Panel4.Name = "Panel4"
        Me.LblSecurityInNo.Name = "LblSecurityInNo"
        Me.LblSecurityInNo.Text = "Security"
        Me.LblSecurityInNo.Location = New Point(1140, 240)
        Me.LblSecurityInNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.LblSecurityInNo)
        Me.Label48.Name = "Label48"
        Me.Label48.Text = "Copy no"
        Me.Label48.Location = New Point(6, 240)
        Me.Label48.Size = New Size(52, 23)
        Me.Controls.Add(Me.Label48)
        Me.LblCopyNo.Name = "LblCopyNo"
        Me.LblCopyNo.Text = ""
        Me.LblCopyNo.Location = New Point(62, 240)
        Me.LblCopyNo.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblCopyNo)
        Me.Label46.Name = "Label46"
        Me.Label46.Text = "ID"
        Me.Label46.Location = New Point(121, 240)
        Me.Label46.Size = New Size(30, 23)
        Me.Controls.Add(Me.Label46)
        Me.LblID.Name = "LblID"
        Me.LblID.Text = ""
        Me.LblID.Location = New Point(155, 240)
        Me.LblID.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblID)
        Me.Label44.Name = "Label44"
        Me.Label44.Text = "Provider balance"
        Me.Label44.Location = New Point(214, 240)
        Me.Label44.Size = New Size(106, 23)
        Me.Controls.Add(Me.Label44)
        Me.LblProviderBalance.Name = "LblProviderBalance"
        Me.LblProviderBalance.Text = ""
        Me.LblProviderBalance.Location = New Point(324, 240)
        Me.LblProviderBalance.Size = New Size(80, 23)
        Me.Controls.Add(Me.LblProviderBalance)
        Me.Label42.Name = "Label42"
        Me.Label42.Text = "Return no"
        Me.Label42.Location = New Point(418, 240)
        Me.Label42.Size = New Size(64, 23)
        Me.Controls.Add(Me.Label42)
        Me.LblReturnInNo.Name = "LblReturnInNo"
        Me.LblReturnInNo.Text = ""
        Me.LblReturnInNo.Location = New Point(486, 240)
        Me.LblReturnInNo.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblReturnInNo)
        Me.Label40.Name = "Label40"
        Me.Label40.Text = "User no"
        Me.Label40.Location = New Point(545, 240)
        Me.Label40.Size = New Size(52, 23)
        Me.Controls.Add(Me.Label40)
        Me.LblUserNo.Name = "LblUserNo"
        Me.LblUserNo.Text = ""
        Me.LblUserNo.Location = New Point(601, 240)
        Me.LblUserNo.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblUserNo)
        Me.Label38.Name = "Label38"
        Me.Label38.Text = "Count no"
        Me.Label38.Location = New Point(660, 240)
        Me.Label38.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label38)
        Me.LblCountNo.Name = "LblCountNo"
        Me.LblCountNo.Text = ""
        Me.LblCountNo.Location = New Point(722, 240)
        Me.LblCountNo.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblCountNo)
        Me.Label34.Name = "Label34"
        Me.Label34.Text = "Item qty"
        Me.Label34.Location = New Point(784, 136)
        Me.Label34.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label34)
        Me.LbLItemQty.Name = "LbLItemQty"
        Me.LbLItemQty.Text = "Item qty"
        Me.LbLItemQty.Location = New Point(846, 136)
        Me.LbLItemQty.Size = New Size(60, 23)
        Me.Controls.Add(Me.LbLItemQty)
        Me.Label32.Name = "Label32"
        Me.Label32.Text = "Invoice type"
        Me.Label32.Location = New Point(468, 32)
        Me.Label32.Size = New Size(82, 23)
        Me.Controls.Add(Me.Label32)
        Me.Label33.Name = "Label33"
        Me.Label33.Text = "Entry no"
        Me.Label33.Location = New Point(781, 240)
        Me.Label33.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label33)
        Me.LblGaidNo.Name = "LblGaidNo"
        Me.LblGaidNo.Text = ""
        Me.LblGaidNo.Location = New Point(843, 240)
        Me.LblGaidNo.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblGaidNo)
        Me.Label35.Name = "Label35"
        Me.Label35.Text = "Provider date"
        Me.Label35.Location = New Point(6, 58)
        Me.Label35.Size = New Size(88, 23)
        Me.Controls.Add(Me.Label35)
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel2)
        Me.ToolStripStatusLabel12.Name = "ToolStripStatusLabel12"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel12)
        Me.TsMaxCreditProvider.Name = "TsMaxCreditProvider"
        Me.StatusStrip1.Items.Add(Me.TsMaxCreditProvider)
        Me.ToolStripStatusLabel10.Name = "ToolStripStatusLabel10"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel10)
        Me.TsPeriodProvider.Name = "TsPeriodProvider"
        Me.StatusStrip1.Items.Add(Me.TsPeriodProvider)
        Me.ToolStripStatusLabel19.Name = "ToolStripStatusLabel19"
        Me.StatusStrip1.Items.Add(Me.ToolStripStatusLabel19)
        Me.TxtPerCu.Name = "TxtPerCu"
        Me.StatusStrip1.Items.Add(Me.TxtPerCu)
        Me.FrmEditPrice.Name = "FrmEditPrice"
        Me.FrmEditPrice.Text = "Edit prices"
        Me.BtnOption.DropDownItems.Add(Me.FrmEditPrice)
        Me.ToolStripSeparator11.Name = "ToolStripSeparator11"
        Me.BtnOption.DropDownItems.Add(Me.ToolStripSeparator11)
        Me.LblBatchNo.Name = "LblBatchNo"
        Me.LblBatchNo.Text = "Batch no"
        Me.LblBatchNo.Location = New Point(390, 136)
        Me.LblBatchNo.Size = New Size(58, 23)
        Me.Controls.Add(Me.LblBatchNo)
        Me.CmbBatchNo.Name = "CmbBatchNo"
        Me.CmbBatchNo.Location = New Point(452, 108)
        Me.CmbBatchNo.Size = New Size(110, 23)
        Me.Panel1.Controls.Add(Me.CmbBatchNo)
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.ToolStripMenuItem6.Name = "ToolStripMenuItem6"
        Me.ToolStripMenuItem6.Text = "Options"
        Me.ToolStripMenuItem7.Name = "ToolStripMenuItem7"
        Me.ToolStripMenuItem7.Text = "Repeat invoice"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem7)
        Me.ToolStripSeparator12.Name = "ToolStripSeparator12"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator12)
        Me.ToolStripMenuItem8.Name = "ToolStripMenuItem8"
        Me.ToolStripMenuItem8.Text = "Expenses"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem8)
        Me.ToolStripSeparator13.Name = "ToolStripSeparator13"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator13)
        Me.ToolStripMenuItem9.Name = "ToolStripMenuItem9"
        Me.ToolStripMenuItem9.Text = "Purchase prices"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem9)
        Me.ToolStripSeparator14.Name = "ToolStripSeparator14"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator14)
        Me.ToolStripMenuItem10.Name = "ToolStripMenuItem10"
        Me.ToolStripMenuItem10.Text = "Sales prices"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem10)
        Me.ToolStripSeparator15.Name = "ToolStripSeparator15"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator15)
        Me.ToolStripMenuItem11.Name = "ToolStripMenuItem11"
        Me.ToolStripMenuItem11.Text = "Print barcode"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem11)
        Me.ToolStripSeparator16.Name = "ToolStripSeparator16"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator16)
        Me.ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        Me.ToolStripMenuItem12.Text = "Item image"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem12)
        Me.ToolStripSeparator17.Name = "ToolStripSeparator17"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator17)
        Me.ToolStripMenuItem13.Name = "ToolStripMenuItem13"
        Me.ToolStripMenuItem13.Text = "Archive"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem13)
        Me.ToolStripSeparator18.Name = "ToolStripSeparator18"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator18)
        Me.ToolStripMenuItem14.Name = "ToolStripMenuItem14"
        Me.ToolStripMenuItem14.Text = "To quotation"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem14)
        Me.ToolStripSeparator19.Name = "ToolStripSeparator19"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator19)
        Me.ToolStripMenuItem15.Name = "ToolStripMenuItem15"
        Me.ToolStripMenuItem15.Text = "To sales invoice"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem15)
        Me.ToolStripSeparator20.Name = "ToolStripSeparator20"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator20)
        Me.ToolStripMenuItem16.Name = "ToolStripMenuItem16"
        Me.ToolStripMenuItem16.Text = "To stock out"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem16)
        Me.ToolStripSeparator21.Name = "ToolStripSeparator21"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator21)
        Me.ToolStripMenuItem17.Name = "ToolStripMenuItem17"
        Me.ToolStripMenuItem17.Text = "To branch transfer"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem17)
        Me.ToolStripSeparator22.Name = "ToolStripSeparator22"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripSeparator22)
        Me.ToolStripMenuItem18.Name = "ToolStripMenuItem18"
        Me.ToolStripMenuItem18.Text = "Edit prices"
        Me.ToolStripMenuItem6.DropDownItems.Add(Me.ToolStripMenuItem18)
        Me.BtnBrowseGaid.Name = "BtnBrowseGaid"
        Me.BtnBrowseGaid.Text = "Browse entry"
        Me.BtnBrowseGaid.Location = New Point(892, 240)
        Me.BtnBrowseGaid.Size = New Size(95, 23)
        Me.Controls.Add(Me.BtnBrowseGaid)
        Me.ChkBons.Name = "ChkBons"
        Me.ChkBons.Text = "Bonus"
        Me.ChkBons.Location = New Point(576, 136)
        Me.ChkBons.Size = New Size(70, 23)
        Me.Controls.Add(Me.ChkBons)
        Me.LblQtyUnit.Name = "LblQtyUnit"
        Me.LblQtyUnit.Text = "Qty unit"
        Me.LblQtyUnit.Location = New Point(660, 136)
        Me.LblQtyUnit.Size = New Size(110, 23)
        Me.Controls.Add(Me.LblQtyUnit)
        Me.Label29.Name = "Label29"
        Me.Label29.Text = "Branch code"
        Me.Label29.Location = New Point(1001, 240)
        Me.Label29.Size = New Size(76, 23)
        Me.Controls.Add(Me.Label29)
        Me.LblBrCode.Name = "LblBrCode"
        Me.LblBrCode.Text = ""
        Me.LblBrCode.Location = New Point(1081, 240)
        Me.LblBrCode.Size = New Size(45, 23)
        Me.Controls.Add(Me.LblBrCode)
        Me.TxtVat0.Name = "TxtVat0"
        Me.TxtVat0.Location = New Point(286, 266)
        Me.TxtVat0.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtVat0)
        Me.TxtVat1.Name = "TxtVat1"
        Me.TxtVat1.Location = New Point(340, 266)
        Me.TxtVat1.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtVat1)
        Me.PBS.Name = "PBS"
        Me.PBS.Location = New Point(1115, 266)
        Me.PBS.Size = New Size(40, 23)
        Me.Controls.Add(Me.PBS)
        Me.TxtCardNo.Name = "TxtCardNo"
        Me.TxtCardNo.Location = New Point(394, 266)
        Me.TxtCardNo.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtCardNo)
        Me.TxtTaxNo.Name = "TxtTaxNo"
        Me.TxtTaxNo.Location = New Point(458, 266)
        Me.TxtTaxNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtTaxNo)
        Me.TxtAddress.Name = "TxtAddress"
        Me.TxtAddress.Location = New Point(542, 266)
        Me.TxtAddress.Size = New Size(110, 23)
        Me.Controls.Add(Me.TxtAddress)
        Me.TxtMobielNo.Name = "TxtMobielNo"
        Me.TxtMobielNo.Location = New Point(656, 266)
        Me.TxtMobielNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtMobielNo)
        Me.TxtContractDetail.Name = "TxtContractDetail"
        Me.TxtContractDetail.Location = New Point(896, 84)
        Me.TxtContractDetail.Size = New Size(150, 23)
        Me.Controls.Add(Me.TxtContractDetail)
        Me.BtnAddContract.Name = "BtnAddContract"
        Me.BtnAddContract.Text = "Add contract"
        Me.BtnAddContract.Location = New Point(1050, 84)
        Me.BtnAddContract.Size = New Size(95, 23)
        Me.Controls.Add(Me.BtnAddContract)
        Me.TxtContractNo.Name = "TxtContractNo"
        Me.TxtContractNo.Location = New Point(692, 84)
        Me.TxtContractNo.Size = New Size(80, 23)
        Me.Controls.Add(Me.TxtContractNo)
        Me.Label22.Name = "Label22"
        Me.Label22.Text = "Ref no"
        Me.Label22.Location = New Point(222, 58)
        Me.Label22.Size = New Size(46, 23)
        Me.Controls.Add(Me.Label22)
        Me.TxtRefNo.Name = "TxtRefNo"
        Me.TxtRefNo.Location = New Point(272, 58)
        Me.TxtRefNo.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtRefNo)
        Me.DTDue.Name = "DTDue"
        Me.DTDue.Location = New Point(632, 58)
        Me.DTDue.Size = New Size(110, 23)
        Me.Controls.Add(Me.DTDue)
        Me.Label15.Name = "Label15"
        Me.Label15.Text = "Before net"
        Me.Label15.Location = New Point(860, 188)
        Me.Label15.Size = New Size(70, 23)
        Me.Controls.Add(Me.Label15)
        Me.TxtBefNet.Name = "TxtBefNet"
        Me.TxtBefNet.Location = New Point(934, 188)
        Me.TxtBefNet.Size = New Size(90, 23)
        Me.Controls.Add(Me.TxtBefNet)
        Me.TabControl2.Name = "TabControl2"
        Me.TabPage5.Name = "TabPage5"
        Me.TabPage5.Text = "Invoice"
        Me.TabControl2.TabPages.Add(Me.TabPage5)
        Me.Panel3.Name = "Panel3"
        Me.TabPage1.Name = "TabPage1"
        Me.TabPage1.Text = "Order"
        Me.TabControl2.TabPages.Add(Me.TabPage1)
        Me.Label41.Name = "Label41"
        Me.Label41.Text = "Order no"
        Me.Label41.Location = New Point(456, 84)
        Me.Label41.Size = New Size(58, 23)
        Me.Controls.Add(Me.Label41)
        Me.TabPage3.Name = "TabPage3"
        Me.TabPage3.Text = "Contract"
        Me.TabControl2.TabPages.Add(Me.TabPage3)
        Me.Label36.Name = "Label36"
        Me.Label36.Text = "Contract no"
        Me.Label36.Location = New Point(612, 84)
        Me.Label36.Size = New Size(76, 23)
        Me.Controls.Add(Me.Label36)
        Me.Label37.Name = "Label37"
        Me.Label37.Text = "Contract details"
        Me.Label37.Location = New Point(786, 84)
        Me.Label37.Size = New Size(106, 23)
        Me.Controls.Add(Me.Label37)
        Me.Panel7.Name = "Panel7"
        Me.TxtCostPrice.Name = "TxtCostPrice"
        Me.TxtCostPrice.Location = New Point(168, 266)
        Me.TxtCostPrice.Size = New Size(60, 23)
        Me.Controls.Add(Me.TxtCostPrice)
        Me.TxtTaxCode.Name = "TxtTaxCode"
        Me.TxtTaxCode.Location = New Point(232, 266)
        Me.TxtTaxCode.Size = New Size(50, 23)
        Me.Controls.Add(Me.TxtTaxCode)
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.Text = "Tax"
        Me.TabControl2.TabPages.Add(Me.TabPage2)
        Me.ChPayTax.Name = "ChPayTax"
        Me.ChPayTax.Text = "Pay tax"
        Me.ChPayTax.Location = New Point(572, 214)
        Me.ChPayTax.Size = New Size(80, 23)
        Me.Controls.Add(Me.ChPayTax)
        Me.ID.Name = "ID"
        Me.ID.HeaderText = "ID"
        Me.ID.DataPropertyName = "ID"
        Me.ID.Visible = False
        Me.InvoiceCode.Name = "InvoiceCode"
        Me.InvoiceCode.HeaderText = "Invoice code"
        Me.InvoiceCode.DataPropertyName = "InvoiceCode"
        Me.InvoiceCode.Visible = False
        Me.S.Name = "S"
        Me.S.HeaderText = "S"
        Me.ItemID.Name = "ItemID"
        Me.ItemID.HeaderText = "Item ID"
        Me.ItemID.DataPropertyName = "ItemID"
        Me.CmbItemNameD.Name = "CmbItemNameD"
        Me.CmbItemNameD.HeaderText = "Item name"
        Me.CmbItemNameD.DataPropertyName = "CmbItemNameD"
        Me.BrSer.Name = "BrSer"
        Me.BrSer.HeaderText = "Br ser"
        Me.CmbUnitD.Name = "CmbUnitD"
        Me.CmbUnitD.HeaderText = "Unit"
        Me.CmbUnitD.DataPropertyName = "UnitID"
        Me.CmbWare.Name = "CmbWare"
        Me.CmbWare.HeaderText = "Warehouse"
        Me.CmbWare.DataPropertyName = "WarehouseID"
        Me.UnitID.Name = "UnitID"
        Me.UnitID.HeaderText = "Unit ID"
        Me.UnitID.DataPropertyName = "UnitID"
        Me.UnitID.Visible = False
        Me.WarehouseID.Name = "WarehouseID"
        Me.WarehouseID.HeaderText = "Warehouse ID"
        Me.WarehouseID.DataPropertyName = "WarehouseID"
        Me.WarehouseID.Visible = False
        Me.BatchNo.Name = "BatchNo"
        Me.BatchNo.HeaderText = "Batch no"
        Me.BatchNo.DataPropertyName = "BatchNo"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.HeaderText = "Quantity"
        Me.Quantity.DataPropertyName = "Quantity"
        Me.QuantityBouns.Name = "QuantityBouns"
        Me.QuantityBouns.HeaderText = "Bonus qty"
        Me.QuantityBouns.DataPropertyName = "QuantityBouns"
        Me.QuantityFull.Name = "QuantityFull"
        Me.QuantityFull.HeaderText = "Quantity full"
        Me.QuantityFull.DataPropertyName = "QuantityFull"
        Me.Price.Name = "Price"
        Me.Price.HeaderText = "Price"
        Me.Price.DataPropertyName = "Price"
        Me.TotalDetails.Name = "TotalDetails"
        Me.TotalDetails.HeaderText = "Total details"
        Me.TotalDetails.DataPropertyName = "TotalDetails"
        Me.DiscountDetails.Name = "DiscountDetails"
        Me.DiscountDetails.HeaderText = "Discount details"
        Me.DiscountDetails.DataPropertyName = "DiscountDetails"
        Me.TaxDetails.Name = "TaxDetails"
        Me.TaxDetails.HeaderText = "Tax details"
        Me.TaxDetails.DataPropertyName = "TaxDetails"
        Me.NetDetails.Name = "NetDetails"
        Me.NetDetails.HeaderText = "Net details"
        Me.NetDetails.DataPropertyName = "NetDetails"
        Me.CostPrice.Name = "CostPrice"
        Me.CostPrice.HeaderText = "Cost price"
        Me.CostPrice.DataPropertyName = "CostPrice"
        Me.CostPrice.Visible = False
        Me.OtherPrice.Name = "OtherPrice"
        Me.OtherPrice.HeaderText = "Other price"
        Me.OtherPrice.DataPropertyName = "OtherPrice"
        Me.OtherPrice.Visible = False
        Me.Delete.Name = "Delete"
        Me.Delete.HeaderText = "Delete"
        Me.PriceF.Name = "PriceF"
        Me.PriceF.HeaderText = "Price f"
        Me.PriceF.DataPropertyName = "PriceF"
        Me.OfferItem.Name = "OfferItem"
        Me.OfferItem.HeaderText = "Offer item"
        Me.OfferItem.DataPropertyName = "OfferItem"
        Me.OfferItem.Visible = False
        Me.ProductItem.Name = "ProductItem"
        Me.ProductItem.HeaderText = "Product item"
        Me.ProductItem.DataPropertyName = "ProductItem"
        Me.ProductItem.Visible = False
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.HeaderText = "Serial no"
        Me.SerialNo.DataPropertyName = "SerialNo"
        Me.SerialNo.Visible = False
        Me.NotesItem.Name = "NotesItem"
        Me.NotesItem.HeaderText = "Notes item"
        Me.NotesItem.DataPropertyName = "NotesItem"
        Me.NotesItem.Visible = False
        Me.TaxPerItem.Name = "TaxPerItem"
        Me.TaxPerItem.HeaderText = "Tax per item"
        Me.TaxPerItem.DataPropertyName = "TaxPerItem"
        Me.TaxCode.Name = "TaxCode"
        Me.TaxCode.HeaderText = "Tax code"
        Me.TaxCode.DataPropertyName = "TaxCode"
        Me.TaxCode.Visible = False
        Me.AmountVan.Name = "AmountVan"
        Me.AmountVan.HeaderText = "Amount van"
        Me.AmountVan.DataPropertyName = "AmountVan"
        Me.AmountVan.Visible = False
        Me.ItemTaxCode.Name = "ItemTaxCode"
        Me.ItemTaxCode.HeaderText = "Item tax code"
        Me.ItemTaxCode.DataPropertyName = "ItemTaxCode"
        Me.ItemTaxCode.Visible = False
        Me.DGVINVOICE.Columns.AddRange(New DataGridViewColumn() {Me.ID, Me.InvoiceCode, Me.S, Me.ItemID, Me.CmbItemNameD, Me.BrSer, Me.CmbUnitD, Me.CmbWare, Me.UnitID, Me.WarehouseID, Me.BatchNo, Me.Quantity, Me.QuantityBouns, Me.QuantityFull, Me.Price, Me.TotalDetails, Me.DiscountDetails, Me.TaxDetails, Me.NetDetails, Me.CostPrice, Me.OtherPrice, Me.Delete, Me.PriceF, Me.OfferItem, Me.ProductItem, Me.SerialNo, Me.NotesItem, Me.TaxPerItem, Me.TaxCode, Me.AmountVan, Me.ItemTaxCode})
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.Size = New Size(1250, 220)
        Me.DGVINVOICE.Dock = DockStyle.Fill
        Me.TabControl2.Location = New Point(8, 734)
        Me.TabControl2.Size = New Size(400, 40)
        Me.TabControl2.Dock = DockStyle.Bottom
        Me.Controls.Add(Me.DGVINVOICE)
        Me.Controls.Add(Me.TabControl2)
        Me.Controls.Add(Me.Panel2)
        Me.Panel2.Size = New Size(0, 0)
        Me.Controls.Add(Me.groupBox2)
        Me.groupBox2.Size = New Size(0, 0)
        Me.Controls.Add(Me.Panel1)
        Me.Panel1.Dock = DockStyle.Top
        Me.Panel1.Size = New Size(1250, 268)
        Me.Controls.Add(Me.Panel4)
        Me.Panel4.Size = New Size(0, 0)
        Me.Controls.Add(Me.Panel3)
        Me.Panel3.Size = New Size(0, 0)
        Me.Controls.Add(Me.Panel7)
        Me.Panel7.Size = New Size(0, 0)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.MenuStrip1)
        Me.MenuStrip1.Items.Add(Me.ToolStripMenuItem6)
        Me.MenuStrip1.Items.Add(Me.BtnOption)
        Me.MainMenuStrip = Me.MenuStrip1
        Me.ClientSize = New Size(1250, 600)
        Me.KeyPreview = True
        Me.Name = "FrmPurchaseInvoices"
        Me.Text = "Purchase Invoices"
        ' The fixed choices: invoice type (0 cash, 1 credit), payment (0 cash, else cheque) and
        ' the cost price update on saving (0 update, 1 none).
        Me.CmbTypeInvoice.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbTypeInvoice.Items.AddRange(New Object() {"نقدي", "آجل"})
        Me.CmbPayments.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbPayments.Items.AddRange(New Object() {"نقداً", "شيك"})
        Me.CmbUpdatePrice.DropDownStyle = ComboBoxStyle.DropDownList
        Me.CmbUpdatePrice.Items.AddRange(New Object() {"تحديث الأسعار", "بدون تحديث"})
        ' The boxes that only the code fills and reads (ids, the line's carried values, the provider's details that
        ' FrmDetailProvider edits, the record list) are not shown; the status labels before the provider's
        ' figures name them.
        For Each C As Control In New Control() {TxtID, TxtIDDe, TxtQtyFill, TxtCostPrice, TxtTaxCode, TxtVat0, TxtVat1, TxtCardNo,
                                                TxtTaxNo, TxtAddress, TxtMobielNo, TxtImageLog, TXTBarcode, lblEncodingTime, txtEncoded, barcode, LisNo}
            C.Visible = False
        Next
        Me.ToolStripStatusLabel12.Text = "Max credit"
        Me.ToolStripStatusLabel10.Text = "Credit period"
        Me.ToolStripStatusLabel19.Text = "Discount %"
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub

End Class
