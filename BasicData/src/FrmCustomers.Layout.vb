''' <summary>
''' The layout of FrmCustomers: places every control the screen's code names, with the buttons along
''' the top, the record's fields on the form, and the lists and grids on the tab pages (grid columns
''' bound to the query columns of the same name).
''' </summary>
Partial Class FrmCustomers
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Holds ImageList2 and ToolTip1, which are created with it, so disposing it releases them.
    ''' </summary>
    Private components As System.ComponentModel.IContainer

    Public Sub New()
        InitializeComponent()
    End Sub

    Protected Overrides Sub Dispose(ByVal disposing As Boolean)
        Try
            If disposing AndAlso components IsNot Nothing Then components.Dispose()
        Finally
            ' Sits in Finally so the base form is disposed even if releasing the container throws.
            MyBase.Dispose(disposing)
        End Try
    End Sub

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChAddTax = New System.Windows.Forms.CheckBox()
        Me.BtnArchive = New System.Windows.Forms.Button()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.BtnPurchasesPriceItems = New System.Windows.Forms.Button()
        Me.BtnDebitLimieCustomer = New System.Windows.Forms.Button()
        Me.BtnReportStatment = New System.Windows.Forms.Button()
        Me.BtnReportPurchasesMovement = New System.Windows.Forms.Button()
        Me.BtnReportOpeningBalance = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.TxtCustomerNameEng = New System.Windows.Forms.TextBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.TxtCurBal = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.TxtCreditBal = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.TxtDebitBal = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.TxtOpenBal = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.TxtIdnitityNo = New System.Windows.Forms.TextBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.CmbTypeDif = New System.Windows.Forms.ComboBox()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.CmbStats = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.BtnAddMultAcc = New System.Windows.Forms.Button()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.lblDayNo = New System.Windows.Forms.Label()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.LblMaxDebit = New System.Windows.Forms.Label()
        Me.Sr = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PCPerson = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Mobile = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.TxtGroupVatNo = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtDist = New System.Windows.Forms.TextBox()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtSubNo = New System.Windows.Forms.TextBox()
        Me.TxtBulidNo = New System.Windows.Forms.TextBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.CmbSpecialOffers = New System.Windows.Forms.ComboBox()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.CmbStatsCu = New System.Windows.Forms.ComboBox()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.GroupBox3 = New System.Windows.Forms.GroupBox()
        Me.LisBSearch = New System.Windows.Forms.ListBox()
        Me.TxtSearch = New System.Windows.Forms.TextBox()
        Me.TxtCustomerNameArb = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtAccountNo = New System.Windows.Forms.TextBox()
        Me.TxtCustomerContactArb = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtCustomerAddressArb = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtCustomerNo = New System.Windows.Forms.TextBox()
        Me.Label35 = New System.Windows.Forms.Label()
        Me.TxtMobile = New System.Windows.Forms.TextBox()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.TxtZip = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.TxtPOBox = New System.Windows.Forms.TextBox()
        Me.CmbCountry = New System.Windows.Forms.ComboBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.CmbCity = New System.Windows.Forms.ComboBox()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TxtPhone = New System.Windows.Forms.TextBox()
        Me.TxtEmail = New System.Windows.Forms.TextBox()
        Me.TxtFax = New System.Windows.Forms.TextBox()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnBrowse = New System.Windows.Forms.Button()
        Me.TxtCustomerID = New System.Windows.Forms.TextBox()
        Me.CmbNameSalesman = New System.Windows.Forms.ComboBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.BtnCountry = New System.Windows.Forms.Button()
        Me.BtnCity = New System.Windows.Forms.Button()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.CmbSearch = New System.Windows.Forms.ComboBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.CmbCustomerGroup = New System.Windows.Forms.ComboBox()
        Me.BtnBranchCustomer = New System.Windows.Forms.Button()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbPrice = New System.Windows.Forms.ComboBox()
        Me.TxtDiscountCash = New System.Windows.Forms.TextBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.TxtNotes = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.TxtBarcodeNo = New System.Windows.Forms.TextBox()
        Me.BtnPrintCard = New System.Windows.Forms.Button()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.TxtTaxNo = New System.Windows.Forms.TextBox()
        Me.SuspendLayout()
        Me.Text = "Customers"
        Me.ClientSize = New System.Drawing.Size(1180, 720)
        Me.KeyPreview = True
        Dim PnlButtons As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 34}
        Me.Sr.Name = "Sr"
        Me.Sr.HeaderText = "Sr"
        Me.Sr.DataPropertyName = "Sr"
        Me.PCName.Name = "PCName"
        Me.PCName.HeaderText = "PCName"
        Me.PCName.DataPropertyName = "PCName"
        Me.PCPerson.Name = "PCPerson"
        Me.PCPerson.HeaderText = "PCPerson"
        Me.PCPerson.DataPropertyName = "PCPerson"
        Me.Mobile.Name = "Mobile"
        Me.Mobile.HeaderText = "Mobile"
        Me.Mobile.DataPropertyName = "Mobile"
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.Sr, Me.PCName, Me.PCPerson, Me.Mobile})
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.Dock = DockStyle.Fill
        Me.CmbSearch.Items.AddRange(New Object() {"Code", "Name", "Tax number", "Phone", "Contact person", "Notes", "Salesman"})
        Me.CmbStatsCu.Items.AddRange(New Object() {"Active", "Stopped"})
        Me.CmbStats.Items.AddRange(New Object() {"Active", "Stopped"})
        Me.CmbPrice.Items.AddRange(New Object() {"Sales price", "Cost price", "Average cost", "Minimum sales price", "Wholesale price", "Market price"})
        Me.CmbType.Items.AddRange(New Object() {"Individual", "Company"})
        Me.CmbSpecialOffers.Items.AddRange(New Object() {"None", "Special offers"})
        Me.BtnArchive.Name = "BtnArchive" : Me.BtnArchive.Text = "Archive" : Me.BtnArchive.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnArchive)
        Me.BtnAddMultAcc.Name = "BtnAddMultAcc" : Me.BtnAddMultAcc.Text = "Add Mult Acc" : Me.BtnAddMultAcc.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnAddMultAcc)
        Me.BtnPrint.Name = "BtnPrint" : Me.BtnPrint.Text = "Print" : Me.BtnPrint.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnPrint)
        Me.BtnUndo.Name = "BtnUndo" : Me.BtnUndo.Text = "Undo" : Me.BtnUndo.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnUndo)
        Me.BtnExit.Name = "BtnExit" : Me.BtnExit.Text = "Exit" : Me.BtnExit.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnExit)
        Me.BtnNew.Name = "BtnNew" : Me.BtnNew.Text = "New" : Me.BtnNew.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnNew)
        Me.BtnDelete.Name = "BtnDelete" : Me.BtnDelete.Text = "Delete" : Me.BtnDelete.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnDelete)
        Me.BtnEdit.Name = "BtnEdit" : Me.BtnEdit.Text = "Edit" : Me.BtnEdit.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnEdit)
        Me.BtnSave.Name = "BtnSave" : Me.BtnSave.Text = "Save" : Me.BtnSave.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnSave)
        Me.BtnBrowse.Name = "BtnBrowse" : Me.BtnBrowse.Text = "Browse" : Me.BtnBrowse.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnBrowse)
        Me.BtnPrintCard.Name = "BtnPrintCard" : Me.BtnPrintCard.Text = "Print Card" : Me.BtnPrintCard.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnPrintCard)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = DockStyle.Bottom
        Me.TabControl1.Height = 330
        Me.TabPage1.Name = "TabPage1" : Me.TabPage1.Text = "Contact"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Mobile", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.TxtMobile.Name = "TxtMobile" : Me.TxtMobile.Location = New System.Drawing.Point(103, 8) : Me.TxtMobile.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtMobile)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Phone", .Location = New System.Drawing.Point(238, 11), .AutoSize = True})
        Me.TxtPhone.Name = "TxtPhone" : Me.TxtPhone.Location = New System.Drawing.Point(333, 8) : Me.TxtPhone.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtPhone)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Fax", .Location = New System.Drawing.Point(468, 11), .AutoSize = True})
        Me.TxtFax.Name = "TxtFax" : Me.TxtFax.Location = New System.Drawing.Point(563, 8) : Me.TxtFax.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtFax)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Email", .Location = New System.Drawing.Point(698, 11), .AutoSize = True})
        Me.TxtEmail.Name = "TxtEmail" : Me.TxtEmail.Location = New System.Drawing.Point(793, 8) : Me.TxtEmail.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtEmail)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Zip", .Location = New System.Drawing.Point(8, 39), .AutoSize = True})
        Me.TxtZip.Name = "TxtZip" : Me.TxtZip.Location = New System.Drawing.Point(103, 36) : Me.TxtZip.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtZip)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "POBox", .Location = New System.Drawing.Point(238, 39), .AutoSize = True})
        Me.TxtPOBox.Name = "TxtPOBox" : Me.TxtPOBox.Location = New System.Drawing.Point(333, 36) : Me.TxtPOBox.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtPOBox)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Country", .Location = New System.Drawing.Point(468, 39), .AutoSize = True})
        Me.CmbCountry.Name = "CmbCountry" : Me.CmbCountry.Location = New System.Drawing.Point(563, 36) : Me.CmbCountry.Width = 120
        Me.TabPage1.Controls.Add(Me.CmbCountry)
        Me.BtnCountry.Name = "BtnCountry" : Me.BtnCountry.Text = "Country" : Me.BtnCountry.Location = New System.Drawing.Point(698, 36) : Me.BtnCountry.AutoSize = True
        Me.TabPage1.Controls.Add(Me.BtnCountry)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "City", .Location = New System.Drawing.Point(8, 67), .AutoSize = True})
        Me.CmbCity.Name = "CmbCity" : Me.CmbCity.Location = New System.Drawing.Point(103, 64) : Me.CmbCity.Width = 120
        Me.TabPage1.Controls.Add(Me.CmbCity)
        Me.BtnCity.Name = "BtnCity" : Me.BtnCity.Text = "City" : Me.BtnCity.Location = New System.Drawing.Point(238, 64) : Me.BtnCity.AutoSize = True
        Me.TabPage1.Controls.Add(Me.BtnCity)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Address (Arb)", .Location = New System.Drawing.Point(468, 67), .AutoSize = True})
        Me.TxtCustomerAddressArb.Name = "TxtCustomerAddressArb" : Me.TxtCustomerAddressArb.Location = New System.Drawing.Point(563, 64) : Me.TxtCustomerAddressArb.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtCustomerAddressArb)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Contact (Arb)", .Location = New System.Drawing.Point(698, 67), .AutoSize = True})
        Me.TxtCustomerContactArb.Name = "TxtCustomerContactArb" : Me.TxtCustomerContactArb.Location = New System.Drawing.Point(793, 64) : Me.TxtCustomerContactArb.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtCustomerContactArb)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Dist", .Location = New System.Drawing.Point(8, 95), .AutoSize = True})
        Me.TxtDist.Name = "TxtDist" : Me.TxtDist.Location = New System.Drawing.Point(103, 92) : Me.TxtDist.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtDist)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Sub No", .Location = New System.Drawing.Point(238, 95), .AutoSize = True})
        Me.TxtSubNo.Name = "TxtSubNo" : Me.TxtSubNo.Location = New System.Drawing.Point(333, 92) : Me.TxtSubNo.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtSubNo)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Bulid No", .Location = New System.Drawing.Point(468, 95), .AutoSize = True})
        Me.TxtBulidNo.Name = "TxtBulidNo" : Me.TxtBulidNo.Location = New System.Drawing.Point(563, 92) : Me.TxtBulidNo.Width = 120
        Me.TabPage1.Controls.Add(Me.TxtBulidNo)
        Me.TabPage2.Name = "TabPage2" : Me.TabPage2.Text = "Tax and identity"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tax No", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.TxtTaxNo.Name = "TxtTaxNo" : Me.TxtTaxNo.Location = New System.Drawing.Point(103, 8) : Me.TxtTaxNo.Width = 120
        Me.TabPage2.Controls.Add(Me.TxtTaxNo)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Idnitity No", .Location = New System.Drawing.Point(238, 11), .AutoSize = True})
        Me.TxtIdnitityNo.Name = "TxtIdnitityNo" : Me.TxtIdnitityNo.Location = New System.Drawing.Point(333, 8) : Me.TxtIdnitityNo.Width = 120
        Me.TabPage2.Controls.Add(Me.TxtIdnitityNo)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Type Dif", .Location = New System.Drawing.Point(468, 11), .AutoSize = True})
        Me.CmbTypeDif.Name = "CmbTypeDif" : Me.CmbTypeDif.Location = New System.Drawing.Point(563, 8) : Me.CmbTypeDif.Width = 120
        Me.TabPage2.Controls.Add(Me.CmbTypeDif)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Group Vat No", .Location = New System.Drawing.Point(698, 11), .AutoSize = True})
        Me.TxtGroupVatNo.Name = "TxtGroupVatNo" : Me.TxtGroupVatNo.Location = New System.Drawing.Point(793, 8) : Me.TxtGroupVatNo.Width = 120
        Me.TabPage2.Controls.Add(Me.TxtGroupVatNo)
        Me.ChAddTax.Name = "ChAddTax" : Me.ChAddTax.Text = "Add tax" : Me.ChAddTax.Location = New System.Drawing.Point(8, 36) : Me.ChAddTax.Width = 120
        Me.TabPage2.Controls.Add(Me.ChAddTax)
        Me.TabPage3.Name = "TabPage3" : Me.TabPage3.Text = "Branches"
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.BtnBranchCustomer.Name = "BtnBranchCustomer" : Me.BtnBranchCustomer.Text = "Branch Customer" : Me.BtnBranchCustomer.Location = New System.Drawing.Point(8, 8) : Me.BtnBranchCustomer.AutoSize = True
        Me.TabPage3.Controls.Add(Me.BtnBranchCustomer)
        Me.DGVINVOICE.Dock = DockStyle.None : Me.DGVINVOICE.Location = New System.Drawing.Point(4, 38) : Me.DGVINVOICE.Size = New System.Drawing.Size(960, 252)
        Me.DGVINVOICE.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage3.Controls.Add(Me.DGVINVOICE)
        Me.TabPage6.Name = "TabPage6" : Me.TabPage6.Text = "Reports"
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.BtnReportStatment.Name = "BtnReportStatment" : Me.BtnReportStatment.Text = "Report Statment" : Me.BtnReportStatment.Location = New System.Drawing.Point(8, 8) : Me.BtnReportStatment.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnReportStatment)
        Me.BtnReportOpeningBalance.Name = "BtnReportOpeningBalance" : Me.BtnReportOpeningBalance.Text = "Report Opening Balance" : Me.BtnReportOpeningBalance.Location = New System.Drawing.Point(238, 8) : Me.BtnReportOpeningBalance.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnReportOpeningBalance)
        Me.BtnPurchasesPriceItems.Name = "BtnPurchasesPriceItems" : Me.BtnPurchasesPriceItems.Text = "Purchases Price Items" : Me.BtnPurchasesPriceItems.Location = New System.Drawing.Point(468, 8) : Me.BtnPurchasesPriceItems.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnPurchasesPriceItems)
        Me.BtnReportPurchasesMovement.Name = "BtnReportPurchasesMovement" : Me.BtnReportPurchasesMovement.Text = "Report Purchases Movement" : Me.BtnReportPurchasesMovement.Location = New System.Drawing.Point(698, 8) : Me.BtnReportPurchasesMovement.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnReportPurchasesMovement)
        Me.BtnDebitLimieCustomer.Name = "BtnDebitLimieCustomer" : Me.BtnDebitLimieCustomer.Text = "Debit Limie Customer" : Me.BtnDebitLimieCustomer.Location = New System.Drawing.Point(8, 36) : Me.BtnDebitLimieCustomer.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnDebitLimieCustomer)
        Me.LisBSearch.Name = "LisBSearch" : Me.LisBSearch.Dock = DockStyle.Left : Me.LisBSearch.Width = 200
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Type", .Location = New System.Drawing.Point(208, 45), .AutoSize = True})
        Me.CmbType.Name = "CmbType" : Me.CmbType.Location = New System.Drawing.Point(308, 42) : Me.CmbType.Width = 130
        Me.Controls.Add(Me.CmbType)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "English name", .Location = New System.Drawing.Point(448, 45), .AutoSize = True})
        Me.TxtCustomerNameEng.Name = "TxtCustomerNameEng" : Me.TxtCustomerNameEng.Location = New System.Drawing.Point(548, 42) : Me.TxtCustomerNameEng.Width = 130
        Me.Controls.Add(Me.TxtCustomerNameEng)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Stats", .Location = New System.Drawing.Point(688, 45), .AutoSize = True})
        Me.CmbStats.Name = "CmbStats" : Me.CmbStats.Location = New System.Drawing.Point(788, 42) : Me.CmbStats.Width = 130
        Me.Controls.Add(Me.CmbStats)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Special Offers", .Location = New System.Drawing.Point(928, 45), .AutoSize = True})
        Me.CmbSpecialOffers.Name = "CmbSpecialOffers" : Me.CmbSpecialOffers.Location = New System.Drawing.Point(1028, 42) : Me.CmbSpecialOffers.Width = 130
        Me.Controls.Add(Me.CmbSpecialOffers)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Stats Cu", .Location = New System.Drawing.Point(208, 73), .AutoSize = True})
        Me.CmbStatsCu.Name = "CmbStatsCu" : Me.CmbStatsCu.Location = New System.Drawing.Point(308, 70) : Me.CmbStatsCu.Width = 130
        Me.Controls.Add(Me.CmbStatsCu)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Search", .Location = New System.Drawing.Point(448, 73), .AutoSize = True})
        Me.TxtSearch.Name = "TxtSearch" : Me.TxtSearch.Location = New System.Drawing.Point(548, 70) : Me.TxtSearch.Width = 130
        Me.Controls.Add(Me.TxtSearch)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Arabic name", .Location = New System.Drawing.Point(688, 73), .AutoSize = True})
        Me.TxtCustomerNameArb.Name = "TxtCustomerNameArb" : Me.TxtCustomerNameArb.Location = New System.Drawing.Point(788, 70) : Me.TxtCustomerNameArb.Width = 130
        Me.Controls.Add(Me.TxtCustomerNameArb)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Account No", .Location = New System.Drawing.Point(928, 73), .AutoSize = True})
        Me.TxtAccountNo.Name = "TxtAccountNo" : Me.TxtAccountNo.Location = New System.Drawing.Point(1028, 70) : Me.TxtAccountNo.Width = 130
        Me.Controls.Add(Me.TxtAccountNo)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Customer No", .Location = New System.Drawing.Point(208, 101), .AutoSize = True})
        Me.TxtCustomerNo.Name = "TxtCustomerNo" : Me.TxtCustomerNo.Location = New System.Drawing.Point(308, 98) : Me.TxtCustomerNo.Width = 130
        Me.Controls.Add(Me.TxtCustomerNo)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Customer ID", .Location = New System.Drawing.Point(448, 101), .AutoSize = True})
        Me.TxtCustomerID.Name = "TxtCustomerID" : Me.TxtCustomerID.Location = New System.Drawing.Point(548, 98) : Me.TxtCustomerID.Width = 130
        Me.Controls.Add(Me.TxtCustomerID)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Name Salesman", .Location = New System.Drawing.Point(688, 101), .AutoSize = True})
        Me.CmbNameSalesman.Name = "CmbNameSalesman" : Me.CmbNameSalesman.Location = New System.Drawing.Point(788, 98) : Me.CmbNameSalesman.Width = 130
        Me.Controls.Add(Me.CmbNameSalesman)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Search", .Location = New System.Drawing.Point(928, 101), .AutoSize = True})
        Me.CmbSearch.Name = "CmbSearch" : Me.CmbSearch.Location = New System.Drawing.Point(1028, 98) : Me.CmbSearch.Width = 130
        Me.Controls.Add(Me.CmbSearch)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Customer Group", .Location = New System.Drawing.Point(208, 129), .AutoSize = True})
        Me.CmbCustomerGroup.Name = "CmbCustomerGroup" : Me.CmbCustomerGroup.Location = New System.Drawing.Point(308, 126) : Me.CmbCustomerGroup.Width = 130
        Me.Controls.Add(Me.CmbCustomerGroup)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Price", .Location = New System.Drawing.Point(448, 129), .AutoSize = True})
        Me.CmbPrice.Name = "CmbPrice" : Me.CmbPrice.Location = New System.Drawing.Point(548, 126) : Me.CmbPrice.Width = 130
        Me.Controls.Add(Me.CmbPrice)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Discount Cash", .Location = New System.Drawing.Point(688, 129), .AutoSize = True})
        Me.TxtDiscountCash.Name = "TxtDiscountCash" : Me.TxtDiscountCash.Location = New System.Drawing.Point(788, 126) : Me.TxtDiscountCash.Width = 130
        Me.Controls.Add(Me.TxtDiscountCash)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Notes", .Location = New System.Drawing.Point(928, 129), .AutoSize = True})
        Me.TxtNotes.Name = "TxtNotes" : Me.TxtNotes.Location = New System.Drawing.Point(1028, 126) : Me.TxtNotes.Width = 130
        Me.Controls.Add(Me.TxtNotes)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Barcode No", .Location = New System.Drawing.Point(208, 157), .AutoSize = True})
        Me.TxtBarcodeNo.Name = "TxtBarcodeNo" : Me.TxtBarcodeNo.Location = New System.Drawing.Point(308, 154) : Me.TxtBarcodeNo.Width = 130
        Me.Controls.Add(Me.TxtBarcodeNo)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LisBSearch)
        Me.Controls.Add(PnlButtons)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
