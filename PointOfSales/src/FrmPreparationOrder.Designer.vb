Partial Class FrmPreparationOrder
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()> _
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim Panel5 As System.Windows.Forms.Panel
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmPreparationOrder))
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle48 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle49 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle50 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle51 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle52 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle53 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle54 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle55 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle56 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle57 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle58 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.TxtContractNo = New System.Windows.Forms.TextBox()
        Me.BtnAddContract = New System.Windows.Forms.Button()
        Me.CmbPolicy = New System.Windows.Forms.ComboBox()
        Me.CmbItemName = New System.Windows.Forms.ComboBox()
        Me.TxtQty = New System.Windows.Forms.TextBox()
        Me.CmbUnitName = New System.Windows.Forms.ComboBox()
        Me.CmbWarehoseName = New System.Windows.Forms.ComboBox()
        Me.TxtIDDe = New System.Windows.Forms.TextBox()
        Me.DGVINVOICE = New System.Windows.Forms.DataGridView()
        Me.ID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.InvoiceCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbItemNameD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BrSer = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CmbUnitD = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.CmbWare = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.UnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WarehouseID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityBouns = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Price = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CostPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfferItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotesItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPerItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.EmployeeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ComisEmp = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemSpID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SpeciaQty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AmountVan = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemTaxCode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtPrice = New System.Windows.Forms.TextBox()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.CmbItemNo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PBS = New System.Windows.Forms.PictureBox()
        Me.LblBatchNo = New System.Windows.Forms.Label()
        Me.CmbBatchNo = New System.Windows.Forms.ComboBox()
        Me.TxtTaxPerItem = New System.Windows.Forms.TextBox()
        Me.LblPerTax = New System.Windows.Forms.Label()
        Me.TxtTaxItem = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtNetItems = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.TxtDiscountItems = New System.Windows.Forms.TextBox()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TxtQtyFill = New System.Windows.Forms.Label()
        Me.TxtQutNo = New System.Windows.Forms.TextBox()
        Me.TxtTaxCode = New System.Windows.Forms.TextBox()
        Me.TxtCostPrice = New System.Windows.Forms.TextBox()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.LblType = New System.Windows.Forms.Label()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbPrice = New System.Windows.Forms.ComboBox()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtDiscountAmount = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.TxtTotals = New System.Windows.Forms.TextBox()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtDiscountPer = New System.Windows.Forms.TextBox()
        Me.CmbTypeInvoice = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmbFund = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.CmbNameSalesman = New System.Windows.Forms.ComboBox()
        Me.RECORDSLABEL = New System.Windows.Forms.Label()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnPrevious = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.LblBranchCus = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbNameCustomers = New System.Windows.Forms.ComboBox()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbCostCenter = New System.Windows.Forms.ComboBox()
        Me.BtnBrows = New System.Windows.Forms.Button()
        Me.TxtSalesmanNo = New System.Windows.Forms.TextBox()
        Me.LabelCostCenter = New System.Windows.Forms.Label()
        Me.CmbBranchCustomer = New System.Windows.Forms.ComboBox()
        Me.CmbCarName = New System.Windows.Forms.ComboBox()
        Me.TxtTaxTotal = New System.Windows.Forms.TextBox()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtTaxPer = New System.Windows.Forms.TextBox()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.LisNo = New System.Windows.Forms.ListBox()
        Me.BtnTransfer = New System.Windows.Forms.Button()
        Me.DTSalesman = New Classes.NullableDateTimePicker1()
        Me.DTInvoice = New Classes.NullableDateTimePicker2()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LblBrCode = New System.Windows.Forms.Label()
        Me.TxtVat0 = New System.Windows.Forms.TextBox()
        Me.TxtVat1 = New System.Windows.Forms.TextBox()
        Me.CmbCarrirGoods = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.TxtRefNo = New System.Windows.Forms.TextBox()
        Me.TxtContractDetail = New System.Windows.Forms.TextBox()
        Me.TxtCardNo = New System.Windows.Forms.TextBox()
        Me.TxtTaxNo = New System.Windows.Forms.TextBox()
        Me.TxtAddress = New System.Windows.Forms.TextBox()
        Me.TxtMobielNo = New System.Windows.Forms.TextBox()
        Me.LblPost = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.Label23 = New System.Windows.Forms.Label()
        Me.TxtBefNet = New System.Windows.Forms.TextBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.LblQtyUnit = New System.Windows.Forms.Label()
        Me.StatusStrip1 = New System.Windows.Forms.StatusStrip()
        Me.ToolStripStatusLabel2 = New System.Windows.Forms.ToolStripStatusLabel()
        Me.TxtPerCu = New System.Windows.Forms.TextBox()
        Me.TxtEmailCus = New System.Windows.Forms.TextBox()
        Me.TxtIdNo = New System.Windows.Forms.TextBox()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewTextBoxColumn1 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn2 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn3 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn4 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn5 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn6 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn7 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn8 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn9 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn10 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn11 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn12 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn13 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn14 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn15 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn16 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn17 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn18 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn19 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn20 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn21 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn22 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn23 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn24 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn25 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn26 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn27 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn28 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.LblCustomerBalance = New System.Windows.Forms.Label()
        Me.TextBox1 = New System.Windows.Forms.TextBox()
        Me.TxtTypeIdnitityNo = New System.Windows.Forms.TextBox()
        Me.TxtCityID = New System.Windows.Forms.TextBox()
        Me.TxtCountryID = New System.Windows.Forms.TextBox()
        Me.TxtZip = New System.Windows.Forms.TextBox()
        Me.TxtDist = New System.Windows.Forms.TextBox()
        Me.TxtSubNo = New System.Windows.Forms.TextBox()
        Me.TxtBulidNo = New System.Windows.Forms.TextBox()
        Panel5 = New System.Windows.Forms.Panel()
        Panel5.SuspendLayout()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.Panel3.SuspendLayout()
        Me.TabPage2.SuspendLayout()
        Me.TabPage4.SuspendLayout()
        Me.StatusStrip1.SuspendLayout()
        Me.SuspendLayout()
        '
        'Panel5
        '
        Panel5.BackColor = System.Drawing.Color.Transparent
        Panel5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Panel5.Controls.Add(Me.Label27)
        Panel5.Controls.Add(Me.Label31)
        Panel5.Controls.Add(Me.TxtContractNo)
        Panel5.Controls.Add(Me.BtnAddContract)
        Panel5.Controls.Add(Me.CmbPolicy)
        resources.ApplyResources(Panel5, "Panel5")
        Panel5.Name = "Panel5"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.Transparent
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.Maroon
        Me.Label27.Name = "Label27"
        Me.Label27.Tag = ""
        '
        'Label31
        '
        Me.Label31.BackColor = System.Drawing.Color.Transparent
        Me.Label31.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label31, "Label31")
        Me.Label31.ForeColor = System.Drawing.Color.Maroon
        Me.Label31.Name = "Label31"
        Me.Label31.Tag = ""
        '
        'TxtContractNo
        '
        Me.TxtContractNo.BackColor = System.Drawing.Color.White
        Me.TxtContractNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtContractNo, "TxtContractNo")
        Me.TxtContractNo.ForeColor = System.Drawing.Color.Maroon
        Me.TxtContractNo.Name = "TxtContractNo"
        '
        'BtnAddContract
        '
        Me.BtnAddContract.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnAddContract.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnAddContract, "BtnAddContract")
        Me.BtnAddContract.ForeColor = System.Drawing.Color.White
        Me.BtnAddContract.Image = My.Resources.Resources.menu
        Me.BtnAddContract.Name = "BtnAddContract"
        Me.BtnAddContract.UseVisualStyleBackColor = False
        '
        'CmbPolicy
        '
        Me.CmbPolicy.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbPolicy.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbPolicy.BackColor = System.Drawing.SystemColors.Control
        Me.CmbPolicy.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        Me.CmbPolicy.DropDownWidth = 258
        resources.ApplyResources(Me.CmbPolicy, "CmbPolicy")
        Me.CmbPolicy.ForeColor = System.Drawing.Color.Navy
        Me.CmbPolicy.FormattingEnabled = True
        Me.CmbPolicy.Name = "CmbPolicy"
        '
        'CmbItemName
        '
        Me.CmbItemName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbItemName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbItemName.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CmbItemName, "CmbItemName")
        Me.CmbItemName.FormattingEnabled = True
        Me.CmbItemName.Name = "CmbItemName"
        Me.ToolTip1.SetToolTip(Me.CmbItemName, resources.GetString("CmbItemName.ToolTip"))
        '
        'TxtQty
        '
        Me.TxtQty.BackColor = System.Drawing.Color.White
        Me.TxtQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtQty, "TxtQty")
        Me.TxtQty.ForeColor = System.Drawing.Color.Black
        Me.TxtQty.Name = "TxtQty"
        '
        'CmbUnitName
        '
        Me.CmbUnitName.BackColor = System.Drawing.Color.White
        Me.CmbUnitName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbUnitName, "CmbUnitName")
        Me.CmbUnitName.ForeColor = System.Drawing.Color.Maroon
        Me.CmbUnitName.FormattingEnabled = True
        Me.CmbUnitName.Name = "CmbUnitName"
        '
        'CmbWarehoseName
        '
        Me.CmbWarehoseName.BackColor = System.Drawing.Color.White
        Me.CmbWarehoseName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbWarehoseName, "CmbWarehoseName")
        Me.CmbWarehoseName.ForeColor = System.Drawing.Color.Navy
        Me.CmbWarehoseName.FormattingEnabled = True
        Me.CmbWarehoseName.Name = "CmbWarehoseName"
        '
        'TxtIDDe
        '
        Me.TxtIDDe.BackColor = System.Drawing.Color.White
        Me.TxtIDDe.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtIDDe, "TxtIDDe")
        Me.TxtIDDe.ForeColor = System.Drawing.Color.Maroon
        Me.TxtIDDe.Name = "TxtIDDe"
        Me.TxtIDDe.ReadOnly = True
        '
        'DGVINVOICE
        '
        Me.DGVINVOICE.AllowUserToAddRows = False
        Me.DGVINVOICE.AllowUserToDeleteRows = False
        Me.DGVINVOICE.AllowUserToResizeColumns = False
        Me.DGVINVOICE.AllowUserToResizeRows = False
        Me.DGVINVOICE.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle22.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle22.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle22.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle22.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle22.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.ColumnHeadersVisible = False
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.InvoiceCode, Me.S, Me.ItemID, Me.CmbItemNameD, Me.BrSer, Me.CmbUnitD, Me.CmbWare, Me.UnitID, Me.WarehouseID, Me.BatchNo, Me.Quantity, Me.QuantityBouns, Me.QuantityFull, Me.Price, Me.TotalDetails, Me.DiscountDetails, Me.TaxDetails, Me.NetDetails, Me.Delete, Me.CostPrice, Me.OtherPrice, Me.OfferItem, Me.ProductItem, Me.SerialNo, Me.NotesItem, Me.TaxPerItem, Me.EmployeeID, Me.ComisEmp, Me.ItemSpID, Me.SpeciaQty, Me.TaxCode, Me.AmountVan, Me.ItemTaxCode})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle23.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle23.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle23.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle23.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle23.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle23.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle23.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle23
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DGVINVOICE.RowHeadersVisible = False
        Me.DGVINVOICE.RowTemplate.Height = 28
        Me.DGVINVOICE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'ID
        '
        Me.ID.DataPropertyName = "ID"
        resources.ApplyResources(Me.ID, "ID")
        Me.ID.Name = "ID"
        Me.ID.ReadOnly = True
        '
        'InvoiceCode
        '
        Me.InvoiceCode.DataPropertyName = "InvoiceCode"
        resources.ApplyResources(Me.InvoiceCode, "InvoiceCode")
        Me.InvoiceCode.Name = "InvoiceCode"
        Me.InvoiceCode.ReadOnly = True
        '
        'S
        '
        Me.S.DataPropertyName = "S"
        DataGridViewCellStyle26.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle26.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle26.ForeColor = System.Drawing.Color.White
        Me.S.DefaultCellStyle = DataGridViewCellStyle26
        resources.ApplyResources(Me.S, "S")
        Me.S.Name = "S"
        Me.S.ReadOnly = True
        Me.S.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemID
        '
        Me.ItemID.DataPropertyName = "ItemID"
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.Navy
        Me.ItemID.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.ItemID, "ItemID")
        Me.ItemID.Name = "ItemID"
        Me.ItemID.ReadOnly = True
        Me.ItemID.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CmbItemNameD
        '
        Me.CmbItemNameD.DataPropertyName = "CmbItemNameD"
        resources.ApplyResources(Me.CmbItemNameD, "CmbItemNameD")
        Me.CmbItemNameD.Name = "CmbItemNameD"
        Me.CmbItemNameD.ReadOnly = True
        Me.CmbItemNameD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CmbItemNameD.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BrSer
        '
        Me.BrSer.DataPropertyName = "BrSer"
        resources.ApplyResources(Me.BrSer, "BrSer")
        Me.BrSer.Image = My.Resources.Resources.notebook_32x32
        Me.BrSer.Name = "BrSer"
        Me.BrSer.ReadOnly = True
        Me.BrSer.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CmbUnitD
        '
        Me.CmbUnitD.DataPropertyName = "CmbUnitD"
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbUnitD.DefaultCellStyle = DataGridViewCellStyle39
        Me.CmbUnitD.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        resources.ApplyResources(Me.CmbUnitD, "CmbUnitD")
        Me.CmbUnitD.Name = "CmbUnitD"
        Me.CmbUnitD.ReadOnly = True
        Me.CmbUnitD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CmbWare
        '
        Me.CmbWare.DataPropertyName = "CmbWare"
        Me.CmbWare.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.Nothing
        resources.ApplyResources(Me.CmbWare, "CmbWare")
        Me.CmbWare.Name = "CmbWare"
        Me.CmbWare.ReadOnly = True
        Me.CmbWare.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'UnitID
        '
        Me.UnitID.DataPropertyName = "UnitID"
        resources.ApplyResources(Me.UnitID, "UnitID")
        Me.UnitID.Name = "UnitID"
        Me.UnitID.ReadOnly = True
        '
        'WarehouseID
        '
        Me.WarehouseID.DataPropertyName = "WarehouseID"
        resources.ApplyResources(Me.WarehouseID, "WarehouseID")
        Me.WarehouseID.Name = "WarehouseID"
        Me.WarehouseID.ReadOnly = True
        '
        'BatchNo
        '
        Me.BatchNo.DataPropertyName = "BatchNo"
        resources.ApplyResources(Me.BatchNo, "BatchNo")
        Me.BatchNo.Name = "BatchNo"
        Me.BatchNo.ReadOnly = True
        '
        'Quantity
        '
        Me.Quantity.DataPropertyName = "Quantity"
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle29.NullValue = Nothing
        Me.Quantity.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.Quantity, "Quantity")
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        Me.Quantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityBouns
        '
        Me.QuantityBouns.DataPropertyName = "QuantityBouns"
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.QuantityBouns.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.QuantityBouns, "QuantityBouns")
        Me.QuantityBouns.Name = "QuantityBouns"
        Me.QuantityBouns.ReadOnly = True
        Me.QuantityBouns.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityFull
        '
        Me.QuantityFull.DataPropertyName = "QuantityFull"
        resources.ApplyResources(Me.QuantityFull, "QuantityFull")
        Me.QuantityFull.Name = "QuantityFull"
        Me.QuantityFull.ReadOnly = True
        '
        'Price
        '
        Me.Price.DataPropertyName = "Price"
        DataGridViewCellStyle32.Format = "N2"
        DataGridViewCellStyle32.NullValue = Nothing
        Me.Price.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Price, "Price")
        Me.Price.Name = "Price"
        Me.Price.ReadOnly = True
        Me.Price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalDetails
        '
        Me.TotalDetails.DataPropertyName = "TotalDetails"
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.TotalDetails.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.TotalDetails, "TotalDetails")
        Me.TotalDetails.Name = "TotalDetails"
        Me.TotalDetails.ReadOnly = True
        Me.TotalDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DiscountDetails
        '
        Me.DiscountDetails.DataPropertyName = "DiscountDetails"
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle33.Format = "N2"
        Me.DiscountDetails.DefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DiscountDetails, "DiscountDetails")
        Me.DiscountDetails.Name = "DiscountDetails"
        Me.DiscountDetails.ReadOnly = True
        Me.DiscountDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TaxDetails
        '
        Me.TaxDetails.DataPropertyName = "TaxDetails"
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle36.Format = "N2"
        DataGridViewCellStyle36.NullValue = Nothing
        Me.TaxDetails.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.TaxDetails, "TaxDetails")
        Me.TaxDetails.Name = "TaxDetails"
        Me.TaxDetails.ReadOnly = True
        Me.TaxDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetDetails
        '
        Me.NetDetails.DataPropertyName = "NetDetails"
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle37.Format = "N2"
        DataGridViewCellStyle37.NullValue = Nothing
        Me.NetDetails.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.NetDetails, "NetDetails")
        Me.NetDetails.Name = "NetDetails"
        Me.NetDetails.ReadOnly = True
        Me.NetDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Delete
        '
        Me.Delete.DataPropertyName = "Delete"
        resources.ApplyResources(Me.Delete, "Delete")
        Me.Delete.Image = CType(resources.GetObject("Delete.Image"), System.Drawing.Image)
        Me.Delete.Name = "Delete"
        Me.Delete.ReadOnly = True
        '
        'CostPrice
        '
        Me.CostPrice.DataPropertyName = "CostPrice"
        resources.ApplyResources(Me.CostPrice, "CostPrice")
        Me.CostPrice.Name = "CostPrice"
        Me.CostPrice.ReadOnly = True
        '
        'OtherPrice
        '
        Me.OtherPrice.DataPropertyName = "OtherPrice"
        resources.ApplyResources(Me.OtherPrice, "OtherPrice")
        Me.OtherPrice.Name = "OtherPrice"
        Me.OtherPrice.ReadOnly = True
        '
        'OfferItem
        '
        Me.OfferItem.DataPropertyName = "OfferItem"
        resources.ApplyResources(Me.OfferItem, "OfferItem")
        Me.OfferItem.Name = "OfferItem"
        Me.OfferItem.ReadOnly = True
        '
        'ProductItem
        '
        Me.ProductItem.DataPropertyName = "ProductItem"
        resources.ApplyResources(Me.ProductItem, "ProductItem")
        Me.ProductItem.Name = "ProductItem"
        Me.ProductItem.ReadOnly = True
        '
        'SerialNo
        '
        Me.SerialNo.DataPropertyName = "SerialNo"
        resources.ApplyResources(Me.SerialNo, "SerialNo")
        Me.SerialNo.Name = "SerialNo"
        Me.SerialNo.ReadOnly = True
        '
        'NotesItem
        '
        Me.NotesItem.DataPropertyName = "NotesItem"
        resources.ApplyResources(Me.NotesItem, "NotesItem")
        Me.NotesItem.Name = "NotesItem"
        Me.NotesItem.ReadOnly = True
        '
        'TaxPerItem
        '
        Me.TaxPerItem.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(Me.TaxPerItem, "TaxPerItem")
        Me.TaxPerItem.Name = "TaxPerItem"
        Me.TaxPerItem.ReadOnly = True
        '
        'EmployeeID
        '
        Me.EmployeeID.DataPropertyName = "EmployeeID"
        resources.ApplyResources(Me.EmployeeID, "EmployeeID")
        Me.EmployeeID.Name = "EmployeeID"
        Me.EmployeeID.ReadOnly = True
        '
        'ComisEmp
        '
        Me.ComisEmp.DataPropertyName = "ComisEmp"
        resources.ApplyResources(Me.ComisEmp, "ComisEmp")
        Me.ComisEmp.Name = "ComisEmp"
        Me.ComisEmp.ReadOnly = True
        '
        'ItemSpID
        '
        Me.ItemSpID.DataPropertyName = "ItemSpID"
        resources.ApplyResources(Me.ItemSpID, "ItemSpID")
        Me.ItemSpID.Name = "ItemSpID"
        Me.ItemSpID.ReadOnly = True
        '
        'SpeciaQty
        '
        Me.SpeciaQty.DataPropertyName = "SpeciaQty"
        resources.ApplyResources(Me.SpeciaQty, "SpeciaQty")
        Me.SpeciaQty.Name = "SpeciaQty"
        Me.SpeciaQty.ReadOnly = True
        '
        'TaxCode
        '
        Me.TaxCode.DataPropertyName = "TaxCode"
        resources.ApplyResources(Me.TaxCode, "TaxCode")
        Me.TaxCode.Name = "TaxCode"
        Me.TaxCode.ReadOnly = True
        '
        'AmountVan
        '
        Me.AmountVan.DataPropertyName = "AmountVan"
        resources.ApplyResources(Me.AmountVan, "AmountVan")
        Me.AmountVan.Name = "AmountVan"
        Me.AmountVan.ReadOnly = True
        '
        'ItemTaxCode
        '
        Me.ItemTaxCode.DataPropertyName = "ItemTaxCode"
        resources.ApplyResources(Me.ItemTaxCode, "ItemTaxCode")
        Me.ItemTaxCode.Name = "ItemTaxCode"
        Me.ItemTaxCode.ReadOnly = True
        '
        'TxtPrice
        '
        Me.TxtPrice.BackColor = System.Drawing.Color.White
        Me.TxtPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPrice, "TxtPrice")
        Me.TxtPrice.ForeColor = System.Drawing.Color.Navy
        Me.TxtPrice.Name = "TxtPrice"
        '
        'TxtID
        '
        Me.TxtID.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtID, "TxtID")
        Me.TxtID.Name = "TxtID"
        '
        'Label5
        '
        Me.Label5.BackColor = System.Drawing.Color.Transparent
        Me.Label5.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label5, "Label5")
        Me.Label5.ForeColor = System.Drawing.Color.Navy
        Me.Label5.Name = "Label5"
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Name = "Label11"
        '
        'TxtInvoiceNo
        '
        Me.TxtInvoiceNo.BackColor = System.Drawing.Color.White
        Me.TxtInvoiceNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtInvoiceNo, "TxtInvoiceNo")
        Me.TxtInvoiceNo.ForeColor = System.Drawing.Color.Navy
        Me.TxtInvoiceNo.Name = "TxtInvoiceNo"
        Me.TxtInvoiceNo.ReadOnly = True
        '
        'Label3
        '
        Me.Label3.BackColor = System.Drawing.Color.Transparent
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Black
        Me.Label3.Name = "Label3"
        '
        'TxtNet
        '
        Me.TxtNet.BackColor = System.Drawing.Color.White
        Me.TxtNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.ForeColor = System.Drawing.Color.Black
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        '
        'CmbItemNo
        '
        Me.CmbItemNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbItemNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbItemNo.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CmbItemNo, "CmbItemNo")
        Me.CmbItemNo.FormattingEnabled = True
        Me.CmbItemNo.Name = "CmbItemNo"
        Me.ToolTip1.SetToolTip(Me.CmbItemNo, resources.GetString("CmbItemNo.ToolTip"))
        '
        'Panel2
        '
        Me.Panel2.BackColor = System.Drawing.Color.Transparent
        Me.Panel2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel2.Controls.Add(Me.PBS)
        Me.Panel2.Controls.Add(Me.LblBatchNo)
        Me.Panel2.Controls.Add(Me.CmbBatchNo)
        Me.Panel2.Controls.Add(Me.TxtTaxPerItem)
        Me.Panel2.Controls.Add(Me.LblPerTax)
        Me.Panel2.Controls.Add(Me.DGVINVOICE)
        Me.Panel2.Controls.Add(Me.TxtTaxItem)
        Me.Panel2.Controls.Add(Me.Label22)
        Me.Panel2.Controls.Add(Me.TxtNetItems)
        Me.Panel2.Controls.Add(Me.Label10)
        Me.Panel2.Controls.Add(Me.Label12)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label18)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.TxtDiscountItems)
        Me.Panel2.Controls.Add(Me.TxtQty)
        Me.Panel2.Controls.Add(Me.TxtPrice)
        Me.Panel2.Controls.Add(Me.CmbItemNo)
        Me.Panel2.Controls.Add(Me.CmbItemName)
        Me.Panel2.Controls.Add(Me.BtnAddItem)
        Me.Panel2.Controls.Add(Me.CmbWarehoseName)
        Me.Panel2.Controls.Add(Me.CmbUnitName)
        Me.Panel2.Controls.Add(Me.TxtID)
        Me.Panel2.Controls.Add(Me.TxtIDDe)
        Me.Panel2.Controls.Add(Me.TxtQtyFill)
        Me.Panel2.Controls.Add(Me.TxtQutNo)
        resources.ApplyResources(Me.Panel2, "Panel2")
        Me.Panel2.Name = "Panel2"
        '
        'PBS
        '
        Me.PBS.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.PBS.Cursor = System.Windows.Forms.Cursors.Hand
        Me.PBS.Image = My.Resources.Resources.iconssearch
        resources.ApplyResources(Me.PBS, "PBS")
        Me.PBS.Name = "PBS"
        Me.PBS.TabStop = False
        Me.ToolTip1.SetToolTip(Me.PBS, resources.GetString("PBS.ToolTip"))
        '
        'LblBatchNo
        '
        Me.LblBatchNo.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblBatchNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblBatchNo, "LblBatchNo")
        Me.LblBatchNo.ForeColor = System.Drawing.Color.White
        Me.LblBatchNo.Name = "LblBatchNo"
        '
        'CmbBatchNo
        '
        Me.CmbBatchNo.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBatchNo.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBatchNo.BackColor = System.Drawing.Color.White
        Me.CmbBatchNo.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbBatchNo, "CmbBatchNo")
        Me.CmbBatchNo.ForeColor = System.Drawing.Color.Teal
        Me.CmbBatchNo.FormattingEnabled = True
        Me.CmbBatchNo.Name = "CmbBatchNo"
        '
        'TxtTaxPerItem
        '
        Me.TxtTaxPerItem.BackColor = System.Drawing.Color.White
        Me.TxtTaxPerItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTaxPerItem, "TxtTaxPerItem")
        Me.TxtTaxPerItem.ForeColor = System.Drawing.Color.Green
        Me.TxtTaxPerItem.Name = "TxtTaxPerItem"
        Me.TxtTaxPerItem.ReadOnly = True
        '
        'LblPerTax
        '
        Me.LblPerTax.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblPerTax.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblPerTax, "LblPerTax")
        Me.LblPerTax.ForeColor = System.Drawing.Color.White
        Me.LblPerTax.Name = "LblPerTax"
        '
        'TxtTaxItem
        '
        Me.TxtTaxItem.BackColor = System.Drawing.Color.White
        Me.TxtTaxItem.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTaxItem, "TxtTaxItem")
        Me.TxtTaxItem.ForeColor = System.Drawing.Color.Green
        Me.TxtTaxItem.Name = "TxtTaxItem"
        Me.TxtTaxItem.ReadOnly = True
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'TxtNetItems
        '
        Me.TxtNetItems.BackColor = System.Drawing.Color.White
        Me.TxtNetItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtNetItems, "TxtNetItems")
        Me.TxtNetItems.ForeColor = System.Drawing.Color.Navy
        Me.TxtNetItems.Name = "TxtNetItems"
        Me.TxtNetItems.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'Label19
        '
        Me.Label19.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label19.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label19, "Label19")
        Me.Label19.ForeColor = System.Drawing.Color.White
        Me.Label19.Name = "Label19"
        '
        'Label13
        '
        Me.Label13.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label13.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label13, "Label13")
        Me.Label13.ForeColor = System.Drawing.Color.White
        Me.Label13.Name = "Label13"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label29
        '
        Me.Label29.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label29.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label29, "Label29")
        Me.Label29.ForeColor = System.Drawing.Color.White
        Me.Label29.Name = "Label29"
        '
        'Label32
        '
        Me.Label32.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label32.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label32, "Label32")
        Me.Label32.ForeColor = System.Drawing.Color.White
        Me.Label32.Name = "Label32"
        '
        'Label33
        '
        Me.Label33.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label33.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label33, "Label33")
        Me.Label33.ForeColor = System.Drawing.Color.White
        Me.Label33.Name = "Label33"
        '
        'TxtDiscountItems
        '
        Me.TxtDiscountItems.BackColor = System.Drawing.Color.White
        Me.TxtDiscountItems.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtDiscountItems, "TxtDiscountItems")
        Me.TxtDiscountItems.ForeColor = System.Drawing.Color.Maroon
        Me.TxtDiscountItems.Name = "TxtDiscountItems"
        '
        'BtnAddItem
        '
        Me.BtnAddItem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddItem, "BtnAddItem")
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Transparent
        Me.BtnAddItem.Name = "BtnAddItem"
        Me.BtnAddItem.UseVisualStyleBackColor = False
        '
        'TxtQtyFill
        '
        Me.TxtQtyFill.BackColor = System.Drawing.Color.White
        Me.TxtQtyFill.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.TxtQtyFill.ForeColor = System.Drawing.Color.White
        resources.ApplyResources(Me.TxtQtyFill, "TxtQtyFill")
        Me.TxtQtyFill.Name = "TxtQtyFill"
        '
        'TxtQutNo
        '
        Me.TxtQutNo.BackColor = System.Drawing.Color.White
        Me.TxtQutNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtQutNo, "TxtQutNo")
        Me.TxtQutNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtQutNo.Name = "TxtQutNo"
        '
        'TxtTaxCode
        '
        Me.TxtTaxCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTaxCode, "TxtTaxCode")
        Me.TxtTaxCode.Name = "TxtTaxCode"
        '
        'TxtCostPrice
        '
        Me.TxtCostPrice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtCostPrice, "TxtCostPrice")
        Me.TxtCostPrice.Name = "TxtCostPrice"
        '
        'TxtTime
        '
        Me.TxtTime.BackColor = System.Drawing.Color.White
        Me.TxtTime.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TxtTime.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.TxtTime, "TxtTime")
        Me.TxtTime.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtTime.Name = "TxtTime"
        Me.TxtTime.ReadOnly = True
        '
        'LblType
        '
        Me.LblType.BackColor = System.Drawing.Color.Transparent
        Me.LblType.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblType, "LblType")
        Me.LblType.ForeColor = System.Drawing.Color.Black
        Me.LblType.Name = "LblType"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.Transparent
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.Black
        Me.Label2.Name = "Label2"
        '
        'CmbPrice
        '
        Me.CmbPrice.BackColor = System.Drawing.SystemColors.Control
        Me.CmbPrice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbPrice, "CmbPrice")
        Me.CmbPrice.ForeColor = System.Drawing.Color.Maroon
        Me.CmbPrice.FormattingEnabled = True
        Me.CmbPrice.Items.AddRange(New Object() {resources.GetString("CmbPrice.Items"), resources.GetString("CmbPrice.Items1"), resources.GetString("CmbPrice.Items2"), resources.GetString("CmbPrice.Items3"), resources.GetString("CmbPrice.Items4")})
        Me.CmbPrice.Name = "CmbPrice"
        '
        'TxtNote
        '
        Me.TxtNote.BackColor = System.Drawing.Color.White
        Me.TxtNote.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtNote, "TxtNote")
        Me.TxtNote.ForeColor = System.Drawing.Color.Black
        Me.TxtNote.Name = "TxtNote"
        '
        'Label4
        '
        Me.Label4.BackColor = System.Drawing.Color.Transparent
        Me.Label4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label4, "Label4")
        Me.Label4.ForeColor = System.Drawing.Color.Black
        Me.Label4.Name = "Label4"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Green
        Me.Label6.Name = "Label6"
        '
        'TxtDiscountAmount
        '
        Me.TxtDiscountAmount.BackColor = System.Drawing.Color.White
        Me.TxtDiscountAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtDiscountAmount, "TxtDiscountAmount")
        Me.TxtDiscountAmount.ForeColor = System.Drawing.Color.Green
        Me.TxtDiscountAmount.Name = "TxtDiscountAmount"
        '
        'Label7
        '
        Me.Label7.BackColor = System.Drawing.Color.Transparent
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.Black
        Me.Label7.Name = "Label7"
        '
        'TxtTotals
        '
        Me.TxtTotals.BackColor = System.Drawing.Color.White
        Me.TxtTotals.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTotals, "TxtTotals")
        Me.TxtTotals.ForeColor = System.Drawing.Color.Black
        Me.TxtTotals.Name = "TxtTotals"
        Me.TxtTotals.ReadOnly = True
        '
        'Label8
        '
        Me.Label8.BackColor = System.Drawing.Color.Transparent
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Name = "Label8"
        '
        'TxtDiscountPer
        '
        Me.TxtDiscountPer.BackColor = System.Drawing.Color.White
        Me.TxtDiscountPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtDiscountPer, "TxtDiscountPer")
        Me.TxtDiscountPer.ForeColor = System.Drawing.Color.Green
        Me.TxtDiscountPer.Name = "TxtDiscountPer"
        '
        'CmbTypeInvoice
        '
        Me.CmbTypeInvoice.BackColor = System.Drawing.SystemColors.Control
        Me.CmbTypeInvoice.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbTypeInvoice, "CmbTypeInvoice")
        Me.CmbTypeInvoice.ForeColor = System.Drawing.Color.Maroon
        Me.CmbTypeInvoice.FormattingEnabled = True
        Me.CmbTypeInvoice.Items.AddRange(New Object() {resources.GetString("CmbTypeInvoice.Items"), resources.GetString("CmbTypeInvoice.Items1")})
        Me.CmbTypeInvoice.Name = "CmbTypeInvoice"
        '
        'Label14
        '
        Me.Label14.BackColor = System.Drawing.Color.Transparent
        Me.Label14.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label14, "Label14")
        Me.Label14.ForeColor = System.Drawing.Color.Black
        Me.Label14.Name = "Label14"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.SystemColors.Control
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.Black
        Me.Label16.Name = "Label16"
        '
        'CmbFund
        '
        Me.CmbFund.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbFund.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbFund.BackColor = System.Drawing.SystemColors.Control
        Me.CmbFund.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbFund.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbFund, "CmbFund")
        Me.CmbFund.ForeColor = System.Drawing.Color.Navy
        Me.CmbFund.FormattingEnabled = True
        Me.CmbFund.Name = "CmbFund"
        Me.ToolTip1.SetToolTip(Me.CmbFund, resources.GetString("CmbFund.ToolTip"))
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Name = "Label30"
        '
        'CmbNameSalesman
        '
        Me.CmbNameSalesman.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbNameSalesman.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbNameSalesman.BackColor = System.Drawing.SystemColors.Control
        Me.CmbNameSalesman.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbNameSalesman.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbNameSalesman, "CmbNameSalesman")
        Me.CmbNameSalesman.ForeColor = System.Drawing.Color.Navy
        Me.CmbNameSalesman.FormattingEnabled = True
        Me.CmbNameSalesman.Name = "CmbNameSalesman"
        Me.ToolTip1.SetToolTip(Me.CmbNameSalesman, resources.GetString("CmbNameSalesman.ToolTip"))
        '
        'RECORDSLABEL
        '
        Me.RECORDSLABEL.BackColor = System.Drawing.Color.White
        Me.RECORDSLABEL.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.RECORDSLABEL, "RECORDSLABEL")
        Me.RECORDSLABEL.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.RECORDSLABEL.Name = "RECORDSLABEL"
        '
        'BtnFirst
        '
        Me.BtnFirst.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnFirst, "BtnFirst")
        Me.BtnFirst.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'BtnLast
        '
        Me.BtnLast.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnLast, "BtnLast")
        Me.BtnLast.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.UseVisualStyleBackColor = False
        '
        'BtnPrevious
        '
        Me.BtnPrevious.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnPrevious, "BtnPrevious")
        Me.BtnPrevious.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnPrevious.Name = "BtnPrevious"
        Me.BtnPrevious.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        Me.BtnNext.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'LblBranchCus
        '
        Me.LblBranchCus.BackColor = System.Drawing.Color.Transparent
        Me.LblBranchCus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblBranchCus, "LblBranchCus")
        Me.LblBranchCus.ForeColor = System.Drawing.Color.Black
        Me.LblBranchCus.Name = "LblBranchCus"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.Transparent
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.Black
        Me.Label21.Name = "Label21"
        '
        'CmbNameCustomers
        '
        Me.CmbNameCustomers.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbNameCustomers.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbNameCustomers.BackColor = System.Drawing.SystemColors.Control
        Me.CmbNameCustomers.DropDownWidth = 258
        resources.ApplyResources(Me.CmbNameCustomers, "CmbNameCustomers")
        Me.CmbNameCustomers.ForeColor = System.Drawing.Color.Navy
        Me.CmbNameCustomers.FormattingEnabled = True
        Me.CmbNameCustomers.Name = "CmbNameCustomers"
        Me.ToolTip1.ToolTipIcon = System.Windows.Forms.ToolTipIcon.Info
        '
        'CmbCostCenter
        '
        Me.CmbCostCenter.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbCostCenter.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbCostCenter.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCostCenter.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCostCenter, "CmbCostCenter")
        Me.CmbCostCenter.FormattingEnabled = True
        Me.CmbCostCenter.Name = "CmbCostCenter"
        Me.ToolTip1.SetToolTip(Me.CmbCostCenter, resources.GetString("CmbCostCenter.ToolTip"))
        '
        'BtnBrows
        '
        Me.BtnBrows.BackColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.BtnBrows.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnBrows, "BtnBrows")
        Me.BtnBrows.Image = My.Resources.Resources.plus_16
        Me.BtnBrows.Name = "BtnBrows"
        Me.ToolTip1.SetToolTip(Me.BtnBrows, resources.GetString("BtnBrows.ToolTip"))
        Me.BtnBrows.UseVisualStyleBackColor = False
        '
        'TxtSalesmanNo
        '
        Me.TxtSalesmanNo.BackColor = System.Drawing.Color.White
        Me.TxtSalesmanNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtSalesmanNo, "TxtSalesmanNo")
        Me.TxtSalesmanNo.ForeColor = System.Drawing.Color.Navy
        Me.TxtSalesmanNo.Name = "TxtSalesmanNo"
        '
        'LabelCostCenter
        '
        Me.LabelCostCenter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCostCenter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.LabelCostCenter, "LabelCostCenter")
        Me.LabelCostCenter.ForeColor = System.Drawing.Color.Black
        Me.LabelCostCenter.Name = "LabelCostCenter"
        '
        'CmbBranchCustomer
        '
        Me.CmbBranchCustomer.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBranchCustomer.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBranchCustomer.BackColor = System.Drawing.SystemColors.Control
        Me.CmbBranchCustomer.Cursor = System.Windows.Forms.Cursors.Default
        Me.CmbBranchCustomer.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbBranchCustomer, "CmbBranchCustomer")
        Me.CmbBranchCustomer.ForeColor = System.Drawing.Color.Navy
        Me.CmbBranchCustomer.FormattingEnabled = True
        Me.CmbBranchCustomer.Name = "CmbBranchCustomer"
        '
        'CmbCarName
        '
        Me.CmbCarName.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCarName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCarName, "CmbCarName")
        Me.CmbCarName.ForeColor = System.Drawing.Color.Black
        Me.CmbCarName.FormattingEnabled = True
        Me.CmbCarName.Name = "CmbCarName"
        '
        'TxtTaxTotal
        '
        Me.TxtTaxTotal.BackColor = System.Drawing.Color.White
        Me.TxtTaxTotal.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTaxTotal, "TxtTaxTotal")
        Me.TxtTaxTotal.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtTaxTotal.Name = "TxtTaxTotal"
        Me.TxtTaxTotal.ReadOnly = True
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.SystemColors.Control
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.Black
        Me.Label24.Name = "Label24"
        '
        'TxtTaxPer
        '
        Me.TxtTaxPer.BackColor = System.Drawing.Color.White
        Me.TxtTaxPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTaxPer, "TxtTaxPer")
        Me.TxtTaxPer.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtTaxPer.Name = "TxtTaxPer"
        Me.TxtTaxPer.ReadOnly = True
        '
        'BtnFind
        '
        Me.BtnFind.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnFind, "BtnFind")
        Me.BtnFind.ForeColor = System.Drawing.Color.Black
        Me.BtnFind.Image = My.Resources.Resources.lens_32x32
        Me.BtnFind.Name = "BtnFind"
        Me.BtnFind.UseVisualStyleBackColor = False
        '
        'BtnPrint
        '
        Me.BtnPrint.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnPrint, "BtnPrint")
        Me.BtnPrint.ForeColor = System.Drawing.Color.Black
        Me.BtnPrint.Image = My.Resources.Resources.print_32x32
        Me.BtnPrint.Name = "BtnPrint"
        Me.BtnPrint.UseVisualStyleBackColor = False
        '
        'BtnUndo
        '
        Me.BtnUndo.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnUndo, "BtnUndo")
        Me.BtnUndo.ForeColor = System.Drawing.Color.Black
        Me.BtnUndo.Image = My.Resources.Resources.undo_32x32
        Me.BtnUndo.Name = "BtnUndo"
        Me.BtnUndo.UseVisualStyleBackColor = False
        '
        'BtnExit
        '
        Me.BtnExit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnExit, "BtnExit")
        Me.BtnExit.ForeColor = System.Drawing.Color.Black
        Me.BtnExit.Image = My.Resources.Resources.Exit_32x32
        Me.BtnExit.Name = "BtnExit"
        Me.BtnExit.UseVisualStyleBackColor = False
        '
        'BtnNew
        '
        Me.BtnNew.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnNew, "BtnNew")
        Me.BtnNew.ForeColor = System.Drawing.Color.Black
        Me.BtnNew.Image = My.Resources.Resources.add_32x32
        Me.BtnNew.Name = "BtnNew"
        Me.BtnNew.UseVisualStyleBackColor = False
        '
        'BtnDelete
        '
        Me.BtnDelete.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnDelete, "BtnDelete")
        Me.BtnDelete.ForeColor = System.Drawing.Color.Black
        Me.BtnDelete.Image = My.Resources.Resources.delete_32x32
        Me.BtnDelete.Name = "BtnDelete"
        Me.BtnDelete.UseVisualStyleBackColor = False
        '
        'BtnSave
        '
        Me.BtnSave.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnSave, "BtnSave")
        Me.BtnSave.ForeColor = System.Drawing.Color.Black
        Me.BtnSave.Image = My.Resources.Resources.save_32x32
        Me.BtnSave.Name = "BtnSave"
        Me.BtnSave.UseVisualStyleBackColor = False
        '
        'BtnEdit
        '
        Me.BtnEdit.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnEdit, "BtnEdit")
        Me.BtnEdit.ForeColor = System.Drawing.Color.Black
        Me.BtnEdit.Image = My.Resources.Resources.edit_32x32
        Me.BtnEdit.Name = "BtnEdit"
        Me.BtnEdit.UseVisualStyleBackColor = False
        '
        'LisNo
        '
        Me.LisNo.BackColor = System.Drawing.Color.White
        Me.LisNo.BorderStyle = System.Windows.Forms.BorderStyle.None
        Me.LisNo.Cursor = System.Windows.Forms.Cursors.Hand
        Me.LisNo.ForeColor = System.Drawing.Color.Navy
        Me.LisNo.FormattingEnabled = True
        resources.ApplyResources(Me.LisNo, "LisNo")
        Me.LisNo.Name = "LisNo"
        '
        'BtnTransfer
        '
        Me.BtnTransfer.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnTransfer, "BtnTransfer")
        Me.BtnTransfer.ForeColor = System.Drawing.Color.Navy
        Me.BtnTransfer.Image = My.Resources.Resources.arrow_down_32
        Me.BtnTransfer.Name = "BtnTransfer"
        Me.BtnTransfer.UseVisualStyleBackColor = False
        '
        'DTSalesman
        '
        Me.DTSalesman.BackColor = System.Drawing.Color.Transparent
        Me.DTSalesman.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DTSalesman, "DTSalesman")
        Me.DTSalesman.Name = "DTSalesman"
        Me.DTSalesman.Value = Nothing
        '
        'DTInvoice
        '
        Me.DTInvoice.BackColor = System.Drawing.Color.Transparent
        Me.DTInvoice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DTInvoice, "DTInvoice")
        Me.DTInvoice.Name = "DTInvoice"
        Me.DTInvoice.Value = Nothing
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.Transparent
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.Black
        Me.Label28.Name = "Label28"
        '
        'LblBrCode
        '
        Me.LblBrCode.BackColor = System.Drawing.Color.White
        Me.LblBrCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblBrCode, "LblBrCode")
        Me.LblBrCode.ForeColor = System.Drawing.Color.Gray
        Me.LblBrCode.Name = "LblBrCode"
        Me.LblBrCode.Tag = ""
        '
        'TxtVat0
        '
        Me.TxtVat0.BackColor = System.Drawing.Color.White
        Me.TxtVat0.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtVat0, "TxtVat0")
        Me.TxtVat0.ForeColor = System.Drawing.Color.Black
        Me.TxtVat0.Name = "TxtVat0"
        Me.TxtVat0.ReadOnly = True
        '
        'TxtVat1
        '
        Me.TxtVat1.BackColor = System.Drawing.Color.White
        Me.TxtVat1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtVat1, "TxtVat1")
        Me.TxtVat1.ForeColor = System.Drawing.Color.Black
        Me.TxtVat1.Name = "TxtVat1"
        Me.TxtVat1.ReadOnly = True
        '
        'CmbCarrirGoods
        '
        Me.CmbCarrirGoods.BackColor = System.Drawing.SystemColors.Control
        Me.CmbCarrirGoods.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbCarrirGoods, "CmbCarrirGoods")
        Me.CmbCarrirGoods.ForeColor = System.Drawing.Color.Navy
        Me.CmbCarrirGoods.FormattingEnabled = True
        Me.CmbCarrirGoods.Name = "CmbCarrirGoods"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Maroon
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = ""
        '
        'TxtRefNo
        '
        Me.TxtRefNo.BackColor = System.Drawing.Color.White
        Me.TxtRefNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtRefNo, "TxtRefNo")
        Me.TxtRefNo.ForeColor = System.Drawing.Color.Maroon
        Me.TxtRefNo.Name = "TxtRefNo"
        '
        'TxtContractDetail
        '
        resources.ApplyResources(Me.TxtContractDetail, "TxtContractDetail")
        Me.TxtContractDetail.Name = "TxtContractDetail"
        '
        'TxtCardNo
        '
        resources.ApplyResources(Me.TxtCardNo, "TxtCardNo")
        Me.TxtCardNo.Name = "TxtCardNo"
        '
        'TxtTaxNo
        '
        resources.ApplyResources(Me.TxtTaxNo, "TxtTaxNo")
        Me.TxtTaxNo.Name = "TxtTaxNo"
        '
        'TxtAddress
        '
        resources.ApplyResources(Me.TxtAddress, "TxtAddress")
        Me.TxtAddress.Name = "TxtAddress"
        '
        'TxtMobielNo
        '
        resources.ApplyResources(Me.TxtMobielNo, "TxtMobielNo")
        Me.TxtMobielNo.Name = "TxtMobielNo"
        '
        'LblPost
        '
        Me.LblPost.BackColor = System.Drawing.Color.Transparent
        Me.LblPost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblPost, "LblPost")
        Me.LblPost.ForeColor = System.Drawing.Color.White
        Me.LblPost.Name = "LblPost"
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabControl1.Controls.Add(Me.TabPage4)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.ImageList = Me.ImageList2
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage5.Controls.Add(Me.Panel3)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.ForeColor = System.Drawing.Color.Gray
        Me.TabPage5.Name = "TabPage5"
        '
        'Panel3
        '
        Me.Panel3.BackColor = System.Drawing.Color.Transparent
        Me.Panel3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel3.Controls.Add(Me.TxtSalesmanNo)
        Me.Panel3.Controls.Add(Me.DTSalesman)
        Me.Panel3.Controls.Add(Me.CmbNameSalesman)
        resources.ApplyResources(Me.Panel3, "Panel3")
        Me.Panel3.Name = "Panel3"
        '
        'TabPage2
        '
        Me.TabPage2.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage2.Controls.Add(Panel5)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        '
        'TabPage4
        '
        Me.TabPage4.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.TabPage4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.TabPage4.Controls.Add(Me.Label21)
        Me.TabPage4.Controls.Add(Me.Label28)
        Me.TabPage4.Controls.Add(Me.CmbCarName)
        Me.TabPage4.Controls.Add(Me.CmbCarrirGoods)
        resources.ApplyResources(Me.TabPage4, "TabPage4")
        Me.TabPage4.Name = "TabPage4"
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ' The list's pictures are not in the files: blank placeholders stand in for them.
        Do While Me.ImageList2.Images.Count < 3 : Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16)) : Loop
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Glyphish-Glyphish-104-index-cards.ico")
        Me.ImageList2.Images.SetKeyName(1, "Glyphish-Glyphish-112-group.ico")
        Me.ImageList2.Images.SetKeyName(2, "Glyphish-Glyphish-103-map.ico")
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label23.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Black
        Me.Label23.Name = "Label23"
        '
        'TxtBefNet
        '
        Me.TxtBefNet.BackColor = System.Drawing.Color.White
        Me.TxtBefNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtBefNet, "TxtBefNet")
        Me.TxtBefNet.ForeColor = System.Drawing.Color.Black
        Me.TxtBefNet.Name = "TxtBefNet"
        Me.TxtBefNet.ReadOnly = True
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'LblQtyUnit
        '
        Me.LblQtyUnit.BackColor = System.Drawing.Color.White
        Me.LblQtyUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblQtyUnit, "LblQtyUnit")
        Me.LblQtyUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.LblQtyUnit.Name = "LblQtyUnit"
        '
        'StatusStrip1
        '
        resources.ApplyResources(Me.StatusStrip1, "StatusStrip1")
        Me.StatusStrip1.GripStyle = System.Windows.Forms.ToolStripGripStyle.Visible
        Me.StatusStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.ToolStripStatusLabel2})
        Me.StatusStrip1.Name = "StatusStrip1"
        Me.StatusStrip1.SizingGrip = False
        '
        'ToolStripStatusLabel2
        '
        resources.ApplyResources(Me.ToolStripStatusLabel2, "ToolStripStatusLabel2")
        Me.ToolStripStatusLabel2.Name = "ToolStripStatusLabel2"
        '
        'TxtPerCu
        '
        Me.TxtPerCu.BackColor = System.Drawing.Color.White
        Me.TxtPerCu.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPerCu, "TxtPerCu")
        Me.TxtPerCu.ForeColor = System.Drawing.Color.Black
        Me.TxtPerCu.Name = "TxtPerCu"
        Me.TxtPerCu.ReadOnly = True
        '
        'TxtEmailCus
        '
        Me.TxtEmailCus.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtEmailCus, "TxtEmailCus")
        Me.TxtEmailCus.Name = "TxtEmailCus"
        '
        'TxtIdNo
        '
        Me.TxtIdNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtIdNo, "TxtIdNo")
        Me.TxtIdNo.Name = "TxtIdNo"
        '
        'ImageList1
        '
        Me.ImageList1.ImageStream = CType(resources.GetObject("ImageList1.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ' The list's pictures are not in the files: blank placeholders stand in for them.
        Do While Me.ImageList1.Images.Count < 2 : Me.ImageList1.Images.Add(New System.Drawing.Bitmap(16, 16)) : Loop
        Me.ImageList1.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList1.Images.SetKeyName(0, "Disc")
        Me.ImageList1.Images.SetKeyName(1, "Dele")
        '
        'DataGridViewImageColumn1
        '
        Me.DataGridViewImageColumn1.DataPropertyName = "Delete"
        resources.ApplyResources(Me.DataGridViewImageColumn1, "DataGridViewImageColumn1")
        Me.DataGridViewImageColumn1.Image = CType(resources.GetObject("DataGridViewImageColumn1.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.DataPropertyName = "Delete"
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = CType(resources.GetObject("DataGridViewImageColumn2.Image"), System.Drawing.Image)
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn1
        '
        Me.DataGridViewTextBoxColumn1.DataPropertyName = "ID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn1, "DataGridViewTextBoxColumn1")
        Me.DataGridViewTextBoxColumn1.Name = "DataGridViewTextBoxColumn1"
        Me.DataGridViewTextBoxColumn1.ReadOnly = True
        '
        'DataGridViewTextBoxColumn2
        '
        Me.DataGridViewTextBoxColumn2.DataPropertyName = "InvoiceCode"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn2, "DataGridViewTextBoxColumn2")
        Me.DataGridViewTextBoxColumn2.Name = "DataGridViewTextBoxColumn2"
        Me.DataGridViewTextBoxColumn2.ReadOnly = True
        '
        'DataGridViewTextBoxColumn3
        '
        Me.DataGridViewTextBoxColumn3.DataPropertyName = "S"
        DataGridViewCellStyle48.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle48.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle48.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle48.ForeColor = System.Drawing.Color.White
        Me.DataGridViewTextBoxColumn3.DefaultCellStyle = DataGridViewCellStyle48
        resources.ApplyResources(Me.DataGridViewTextBoxColumn3, "DataGridViewTextBoxColumn3")
        Me.DataGridViewTextBoxColumn3.Name = "DataGridViewTextBoxColumn3"
        Me.DataGridViewTextBoxColumn3.ReadOnly = True
        Me.DataGridViewTextBoxColumn3.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn4
        '
        Me.DataGridViewTextBoxColumn4.DataPropertyName = "ItemID"
        DataGridViewCellStyle49.ForeColor = System.Drawing.Color.Navy
        Me.DataGridViewTextBoxColumn4.DefaultCellStyle = DataGridViewCellStyle49
        resources.ApplyResources(Me.DataGridViewTextBoxColumn4, "DataGridViewTextBoxColumn4")
        Me.DataGridViewTextBoxColumn4.Name = "DataGridViewTextBoxColumn4"
        Me.DataGridViewTextBoxColumn4.ReadOnly = True
        Me.DataGridViewTextBoxColumn4.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn5
        '
        Me.DataGridViewTextBoxColumn5.DataPropertyName = "UnitID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn5, "DataGridViewTextBoxColumn5")
        Me.DataGridViewTextBoxColumn5.Name = "DataGridViewTextBoxColumn5"
        Me.DataGridViewTextBoxColumn5.ReadOnly = True
        Me.DataGridViewTextBoxColumn5.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewTextBoxColumn5.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn6
        '
        Me.DataGridViewTextBoxColumn6.DataPropertyName = "WarehouseID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn6, "DataGridViewTextBoxColumn6")
        Me.DataGridViewTextBoxColumn6.Name = "DataGridViewTextBoxColumn6"
        Me.DataGridViewTextBoxColumn6.ReadOnly = True
        '
        'DataGridViewTextBoxColumn7
        '
        Me.DataGridViewTextBoxColumn7.DataPropertyName = "Quantity"
        DataGridViewCellStyle50.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle50.NullValue = Nothing
        Me.DataGridViewTextBoxColumn7.DefaultCellStyle = DataGridViewCellStyle50
        resources.ApplyResources(Me.DataGridViewTextBoxColumn7, "DataGridViewTextBoxColumn7")
        Me.DataGridViewTextBoxColumn7.Name = "DataGridViewTextBoxColumn7"
        Me.DataGridViewTextBoxColumn7.ReadOnly = True
        Me.DataGridViewTextBoxColumn7.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn8
        '
        Me.DataGridViewTextBoxColumn8.DataPropertyName = "QuantityBouns"
        DataGridViewCellStyle51.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.DataGridViewTextBoxColumn8.DefaultCellStyle = DataGridViewCellStyle51
        resources.ApplyResources(Me.DataGridViewTextBoxColumn8, "DataGridViewTextBoxColumn8")
        Me.DataGridViewTextBoxColumn8.Name = "DataGridViewTextBoxColumn8"
        Me.DataGridViewTextBoxColumn8.ReadOnly = True
        Me.DataGridViewTextBoxColumn8.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn9
        '
        Me.DataGridViewTextBoxColumn9.DataPropertyName = "QuantityFull"
        DataGridViewCellStyle52.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle52.NullValue = Nothing
        Me.DataGridViewTextBoxColumn9.DefaultCellStyle = DataGridViewCellStyle52
        resources.ApplyResources(Me.DataGridViewTextBoxColumn9, "DataGridViewTextBoxColumn9")
        Me.DataGridViewTextBoxColumn9.Name = "DataGridViewTextBoxColumn9"
        Me.DataGridViewTextBoxColumn9.ReadOnly = True
        Me.DataGridViewTextBoxColumn9.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn10
        '
        Me.DataGridViewTextBoxColumn10.DataPropertyName = "Price"
        DataGridViewCellStyle53.Format = "N2"
        DataGridViewCellStyle53.NullValue = Nothing
        Me.DataGridViewTextBoxColumn10.DefaultCellStyle = DataGridViewCellStyle53
        resources.ApplyResources(Me.DataGridViewTextBoxColumn10, "DataGridViewTextBoxColumn10")
        Me.DataGridViewTextBoxColumn10.Name = "DataGridViewTextBoxColumn10"
        Me.DataGridViewTextBoxColumn10.ReadOnly = True
        Me.DataGridViewTextBoxColumn10.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn11
        '
        Me.DataGridViewTextBoxColumn11.DataPropertyName = "TotalDetails"
        DataGridViewCellStyle54.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle54.Format = "N2"
        DataGridViewCellStyle54.NullValue = Nothing
        Me.DataGridViewTextBoxColumn11.DefaultCellStyle = DataGridViewCellStyle54
        resources.ApplyResources(Me.DataGridViewTextBoxColumn11, "DataGridViewTextBoxColumn11")
        Me.DataGridViewTextBoxColumn11.Name = "DataGridViewTextBoxColumn11"
        Me.DataGridViewTextBoxColumn11.ReadOnly = True
        '
        'DataGridViewTextBoxColumn12
        '
        Me.DataGridViewTextBoxColumn12.DataPropertyName = "DiscountDetails"
        DataGridViewCellStyle55.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle55.Format = "N2"
        Me.DataGridViewTextBoxColumn12.DefaultCellStyle = DataGridViewCellStyle55
        resources.ApplyResources(Me.DataGridViewTextBoxColumn12, "DataGridViewTextBoxColumn12")
        Me.DataGridViewTextBoxColumn12.Name = "DataGridViewTextBoxColumn12"
        Me.DataGridViewTextBoxColumn12.ReadOnly = True
        Me.DataGridViewTextBoxColumn12.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn13
        '
        Me.DataGridViewTextBoxColumn13.DataPropertyName = "TaxDetails"
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle38.Format = "N2"
        DataGridViewCellStyle38.NullValue = Nothing
        Me.DataGridViewTextBoxColumn13.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.DataGridViewTextBoxColumn13, "DataGridViewTextBoxColumn13")
        Me.DataGridViewTextBoxColumn13.Name = "DataGridViewTextBoxColumn13"
        Me.DataGridViewTextBoxColumn13.ReadOnly = True
        Me.DataGridViewTextBoxColumn13.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn14
        '
        Me.DataGridViewTextBoxColumn14.DataPropertyName = "NetDetails"
        DataGridViewCellStyle56.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle56.Format = "N2"
        DataGridViewCellStyle56.NullValue = Nothing
        Me.DataGridViewTextBoxColumn14.DefaultCellStyle = DataGridViewCellStyle56
        resources.ApplyResources(Me.DataGridViewTextBoxColumn14, "DataGridViewTextBoxColumn14")
        Me.DataGridViewTextBoxColumn14.Name = "DataGridViewTextBoxColumn14"
        Me.DataGridViewTextBoxColumn14.ReadOnly = True
        Me.DataGridViewTextBoxColumn14.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn15
        '
        Me.DataGridViewTextBoxColumn15.DataPropertyName = "CostPrice"
        DataGridViewCellStyle57.ForeColor = System.Drawing.Color.Green
        DataGridViewCellStyle57.Format = "N2"
        DataGridViewCellStyle57.NullValue = Nothing
        Me.DataGridViewTextBoxColumn15.DefaultCellStyle = DataGridViewCellStyle57
        resources.ApplyResources(Me.DataGridViewTextBoxColumn15, "DataGridViewTextBoxColumn15")
        Me.DataGridViewTextBoxColumn15.Name = "DataGridViewTextBoxColumn15"
        Me.DataGridViewTextBoxColumn15.ReadOnly = True
        Me.DataGridViewTextBoxColumn15.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn16
        '
        Me.DataGridViewTextBoxColumn16.DataPropertyName = "OtherPrice"
        DataGridViewCellStyle58.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle58.Format = "N2"
        DataGridViewCellStyle58.NullValue = Nothing
        Me.DataGridViewTextBoxColumn16.DefaultCellStyle = DataGridViewCellStyle58
        resources.ApplyResources(Me.DataGridViewTextBoxColumn16, "DataGridViewTextBoxColumn16")
        Me.DataGridViewTextBoxColumn16.Name = "DataGridViewTextBoxColumn16"
        Me.DataGridViewTextBoxColumn16.ReadOnly = True
        Me.DataGridViewTextBoxColumn16.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DataGridViewTextBoxColumn17
        '
        Me.DataGridViewTextBoxColumn17.DataPropertyName = "OfferItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn17, "DataGridViewTextBoxColumn17")
        Me.DataGridViewTextBoxColumn17.Name = "DataGridViewTextBoxColumn17"
        Me.DataGridViewTextBoxColumn17.ReadOnly = True
        '
        'DataGridViewTextBoxColumn18
        '
        Me.DataGridViewTextBoxColumn18.DataPropertyName = "ProductItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn18, "DataGridViewTextBoxColumn18")
        Me.DataGridViewTextBoxColumn18.Name = "DataGridViewTextBoxColumn18"
        Me.DataGridViewTextBoxColumn18.ReadOnly = True
        '
        'DataGridViewTextBoxColumn19
        '
        Me.DataGridViewTextBoxColumn19.DataPropertyName = "SerialNo"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn19, "DataGridViewTextBoxColumn19")
        Me.DataGridViewTextBoxColumn19.Name = "DataGridViewTextBoxColumn19"
        Me.DataGridViewTextBoxColumn19.ReadOnly = True
        '
        'DataGridViewTextBoxColumn20
        '
        Me.DataGridViewTextBoxColumn20.DataPropertyName = "NotesItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn20, "DataGridViewTextBoxColumn20")
        Me.DataGridViewTextBoxColumn20.Name = "DataGridViewTextBoxColumn20"
        Me.DataGridViewTextBoxColumn20.ReadOnly = True
        '
        'DataGridViewTextBoxColumn21
        '
        Me.DataGridViewTextBoxColumn21.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn21, "DataGridViewTextBoxColumn21")
        Me.DataGridViewTextBoxColumn21.Name = "DataGridViewTextBoxColumn21"
        Me.DataGridViewTextBoxColumn21.ReadOnly = True
        '
        'DataGridViewTextBoxColumn22
        '
        Me.DataGridViewTextBoxColumn22.DataPropertyName = "NotesItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn22, "DataGridViewTextBoxColumn22")
        Me.DataGridViewTextBoxColumn22.Name = "DataGridViewTextBoxColumn22"
        Me.DataGridViewTextBoxColumn22.ReadOnly = True
        '
        'DataGridViewTextBoxColumn23
        '
        Me.DataGridViewTextBoxColumn23.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn23, "DataGridViewTextBoxColumn23")
        Me.DataGridViewTextBoxColumn23.Name = "DataGridViewTextBoxColumn23"
        Me.DataGridViewTextBoxColumn23.ReadOnly = True
        '
        'DataGridViewTextBoxColumn24
        '
        Me.DataGridViewTextBoxColumn24.DataPropertyName = "EmployeeID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn24, "DataGridViewTextBoxColumn24")
        Me.DataGridViewTextBoxColumn24.Name = "DataGridViewTextBoxColumn24"
        Me.DataGridViewTextBoxColumn24.ReadOnly = True
        '
        'DataGridViewTextBoxColumn25
        '
        Me.DataGridViewTextBoxColumn25.DataPropertyName = "ComisEmp"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn25, "DataGridViewTextBoxColumn25")
        Me.DataGridViewTextBoxColumn25.Name = "DataGridViewTextBoxColumn25"
        Me.DataGridViewTextBoxColumn25.ReadOnly = True
        '
        'DataGridViewTextBoxColumn26
        '
        Me.DataGridViewTextBoxColumn26.DataPropertyName = "ItemSpID"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn26, "DataGridViewTextBoxColumn26")
        Me.DataGridViewTextBoxColumn26.Name = "DataGridViewTextBoxColumn26"
        Me.DataGridViewTextBoxColumn26.ReadOnly = True
        '
        'DataGridViewTextBoxColumn27
        '
        Me.DataGridViewTextBoxColumn27.DataPropertyName = "SNo"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn27, "DataGridViewTextBoxColumn27")
        Me.DataGridViewTextBoxColumn27.Name = "DataGridViewTextBoxColumn27"
        Me.DataGridViewTextBoxColumn27.ReadOnly = True
        '
        'DataGridViewTextBoxColumn28
        '
        Me.DataGridViewTextBoxColumn28.DataPropertyName = "PriceS"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn28, "DataGridViewTextBoxColumn28")
        Me.DataGridViewTextBoxColumn28.Name = "DataGridViewTextBoxColumn28"
        Me.DataGridViewTextBoxColumn28.ReadOnly = True
        '
        'DataGridViewTextBoxColumn29
        '
        Me.DataGridViewTextBoxColumn29.DataPropertyName = "QuantityS"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn29, "DataGridViewTextBoxColumn29")
        Me.DataGridViewTextBoxColumn29.Name = "DataGridViewTextBoxColumn29"
        Me.DataGridViewTextBoxColumn29.ReadOnly = True
        '
        'DataGridViewTextBoxColumn30
        '
        Me.DataGridViewTextBoxColumn30.DataPropertyName = "St"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn30, "DataGridViewTextBoxColumn30")
        Me.DataGridViewTextBoxColumn30.Name = "DataGridViewTextBoxColumn30"
        Me.DataGridViewTextBoxColumn30.ReadOnly = True
        '
        'DataGridViewTextBoxColumn31
        '
        Me.DataGridViewTextBoxColumn31.DataPropertyName = "SGroNo"
        resources.ApplyResources(Me.DataGridViewTextBoxColumn31, "DataGridViewTextBoxColumn31")
        Me.DataGridViewTextBoxColumn31.Name = "DataGridViewTextBoxColumn31"
        Me.DataGridViewTextBoxColumn31.ReadOnly = True
        '
        'LblCustomerBalance
        '
        Me.LblCustomerBalance.BackColor = System.Drawing.Color.White
        Me.LblCustomerBalance.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblCustomerBalance.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LblCustomerBalance, "LblCustomerBalance")
        Me.LblCustomerBalance.ForeColor = System.Drawing.Color.Navy
        Me.LblCustomerBalance.Name = "LblCustomerBalance"
        '
        'TextBox1
        '
        resources.ApplyResources(Me.TextBox1, "TextBox1")
        Me.TextBox1.Name = "TextBox1"
        '
        'TxtTypeIdnitityNo
        '
        resources.ApplyResources(Me.TxtTypeIdnitityNo, "TxtTypeIdnitityNo")
        Me.TxtTypeIdnitityNo.Name = "TxtTypeIdnitityNo"
        '
        'TxtCityID
        '
        resources.ApplyResources(Me.TxtCityID, "TxtCityID")
        Me.TxtCityID.Name = "TxtCityID"
        '
        'TxtCountryID
        '
        resources.ApplyResources(Me.TxtCountryID, "TxtCountryID")
        Me.TxtCountryID.Name = "TxtCountryID"
        '
        'TxtZip
        '
        resources.ApplyResources(Me.TxtZip, "TxtZip")
        Me.TxtZip.Name = "TxtZip"
        '
        'TxtDist
        '
        resources.ApplyResources(Me.TxtDist, "TxtDist")
        Me.TxtDist.Name = "TxtDist"
        '
        'TxtSubNo
        '
        resources.ApplyResources(Me.TxtSubNo, "TxtSubNo")
        Me.TxtSubNo.Name = "TxtSubNo"
        '
        'TxtBulidNo
        '
        resources.ApplyResources(Me.TxtBulidNo, "TxtBulidNo")
        Me.TxtBulidNo.Name = "TxtBulidNo"
        '
        'FrmPreparationOrder
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.TxtTypeIdnitityNo)
        Me.Controls.Add(Me.TxtCityID)
        Me.Controls.Add(Me.TxtCountryID)
        Me.Controls.Add(Me.TxtZip)
        Me.Controls.Add(Me.TxtDist)
        Me.Controls.Add(Me.TxtSubNo)
        Me.Controls.Add(Me.TxtBulidNo)
        Me.Controls.Add(Me.TextBox1)
        Me.Controls.Add(Me.TxtCostPrice)
        Me.Controls.Add(Me.TxtTaxCode)
        Me.Controls.Add(Me.TxtIdNo)
        Me.Controls.Add(Me.TxtEmailCus)
        Me.Controls.Add(Me.TxtPerCu)
        Me.Controls.Add(Me.LblQtyUnit)
        Me.Controls.Add(Me.TxtTime)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtBefNet)
        Me.Controls.Add(Me.LblPost)
        Me.Controls.Add(Me.TxtContractDetail)
        Me.Controls.Add(Me.TxtCardNo)
        Me.Controls.Add(Me.TxtTaxNo)
        Me.Controls.Add(Me.TxtAddress)
        Me.Controls.Add(Me.TxtMobielNo)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.TxtRefNo)
        Me.Controls.Add(Me.TxtVat0)
        Me.Controls.Add(Me.TxtVat1)
        Me.Controls.Add(Me.LblBrCode)
        Me.Controls.Add(Me.BtnTransfer)
        Me.Controls.Add(Me.LisNo)
        Me.Controls.Add(Me.Label24)
        Me.Controls.Add(Me.TxtTaxPer)
        Me.Controls.Add(Me.TxtTaxTotal)
        Me.Controls.Add(Me.StatusStrip1)
        Me.Controls.Add(Me.LblBranchCus)
        Me.Controls.Add(Me.LabelCostCenter)
        Me.Controls.Add(Me.CmbCostCenter)
        Me.Controls.Add(Me.DTInvoice)
        Me.Controls.Add(Me.BtnBrows)
        Me.Controls.Add(Me.RECORDSLABEL)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.BtnPrevious)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.CmbNameCustomers)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.Label16)
        Me.Controls.Add(Me.CmbTypeInvoice)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.TxtDiscountPer)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.TxtTotals)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtDiscountAmount)
        Me.Controls.Add(Me.TxtNote)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.CmbPrice)
        Me.Controls.Add(Me.Label2)
        Me.Controls.Add(Me.Panel2)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtInvoiceNo)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.TxtNet)
        Me.Controls.Add(Me.BtnFind)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.LblType)
        Me.Controls.Add(Me.CmbBranchCustomer)
        Me.Controls.Add(Me.CmbFund)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.LblCustomerBalance)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmPreparationOrder"
        Panel5.ResumeLayout(False)
        Panel5.PerformLayout()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.Panel3.ResumeLayout(False)
        Me.Panel3.PerformLayout()
        Me.TabPage2.ResumeLayout(False)
        Me.TabPage4.ResumeLayout(False)
        Me.StatusStrip1.ResumeLayout(False)
        Me.StatusStrip1.PerformLayout()
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
