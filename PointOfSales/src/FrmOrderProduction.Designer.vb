Partial Class FrmOrderProduction
    Inherits System.Windows.Forms.Form

    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Dim resources As System.ComponentModel.ComponentResourceManager = New System.ComponentModel.ComponentResourceManager(GetType(FrmOrderProduction))
        Dim DataGridViewCellStyle1 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle2 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle3 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle4 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle5 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle6 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle7 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle8 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle9 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle10 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle11 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle12 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle13 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle14 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle15 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle16 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle17 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle18 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle19 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle20 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle21 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle22 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle23 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle24 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle25 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle26 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle27 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle28 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle29 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle30 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle31 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle32 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle33 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle34 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle35 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle36 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle37 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle38 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle39 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle40 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle41 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle42 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
        Dim DataGridViewCellStyle43 As System.Windows.Forms.DataGridViewCellStyle = New System.Windows.Forms.DataGridViewCellStyle()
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
        Me.NetDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.rowguid = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfferItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SerialNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NotesItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxDetails = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TaxPerItem = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TxtInvoiceNo = New System.Windows.Forms.TextBox()
        Me.CmbItemNo = New System.Windows.Forms.ComboBox()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.PBS = New System.Windows.Forms.PictureBox()
        Me.LblBatchNo = New System.Windows.Forms.Label()
        Me.CmbBatchNo = New System.Windows.Forms.ComboBox()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.BtnAddItem = New System.Windows.Forms.Button()
        Me.TxtQtyFill = New System.Windows.Forms.Label()
        Me.TxtPriceCost = New System.Windows.Forms.TextBox()
        Me.TxtTime = New System.Windows.Forms.TextBox()
        Me.TxtNote = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.CmbStats = New System.Windows.Forms.ComboBox()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.RECORDSLABEL = New System.Windows.Forms.Label()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnPrevious = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.MenuStrip1 = New System.Windows.Forms.MenuStrip()
        Me.BtnOption = New System.Windows.Forms.ToolStripMenuItem()
        Me.BtnRepetInvoice = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator2 = New System.Windows.Forms.ToolStripSeparator()
        Me.FrmReciveProduction = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator1 = New System.Windows.Forms.ToolStripSeparator()
        Me.TSDeliveryReport = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolStripSeparator3 = New System.Windows.Forms.ToolStripSeparator()
        Me.PrintBarcode = New System.Windows.Forms.ToolStripMenuItem()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.CmbCostCenter = New System.Windows.Forms.ComboBox()
        Me.CmbBranchName = New System.Windows.Forms.ComboBox()
        Me.CmbMainAcc = New System.Windows.Forms.ComboBox()
        Me.CmbSubAcc = New System.Windows.Forms.ComboBox()
        Me.CmbItemNoMr = New System.Windows.Forms.ComboBox()
        Me.CmbItemNameMr = New System.Windows.Forms.ComboBox()
        Me.BtnBrowseGaid = New System.Windows.Forms.Button()
        Me.BtbJobOrderNo = New System.Windows.Forms.Button()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.LblBatchNoR = New System.Windows.Forms.Label()
        Me.CmbBatchNoR = New System.Windows.Forms.ComboBox()
        Me.DGVINVOICER = New System.Windows.Forms.DataGridView()
        Me.SR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Unit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WarehouseIDR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Warehouse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchNoR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QtyAv = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityFullR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetDetailsR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductItemR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OfferItemR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.OtherPriceR = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteMr = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BtnAddCostPriceMr = New System.Windows.Forms.Button()
        Me.BtnAddMt = New System.Windows.Forms.Button()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.TxtQtymr = New System.Windows.Forms.TextBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.TxtQtyAct = New System.Windows.Forms.TextBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbUnitNameMr = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.CmbWarehoseNameMr = New System.Windows.Forms.ComboBox()
        Me.TxtPriceMr = New System.Windows.Forms.TextBox()
        Me.TxtQtyFillMr = New System.Windows.Forms.TextBox()
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.BtnAddAcc = New System.Windows.Forms.Button()
        Me.TxtDetails = New System.Windows.Forms.TextBox()
        Me.TxtAmount = New System.Windows.Forms.TextBox()
        Me.TxtCode = New System.Windows.Forms.TextBox()
        Me.TxtPer = New System.Windows.Forms.TextBox()
        Me.BtnAddCostPrice = New System.Windows.Forms.Button()
        Me.DGVINVOICEE = New System.Windows.Forms.DataGridView()
        Me.SE = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostName = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CostPercent = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Ty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Amount = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Notes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DelE = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CostStats = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.DGVINVOICEC = New System.Windows.Forms.DataGridView()
        Me.SC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemNameC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WarehouseC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.WarehouseIDC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchNoC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PriceC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityFullC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.TotalDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DiscountDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.NetDetailsC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ProductItemC = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.CmbTypeInvoice = New System.Windows.Forms.ComboBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.CmbNameCustomers = New System.Windows.Forms.ComboBox()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.BtnPrintDe = New System.Windows.Forms.Button()
        Me.LabelCostCenter = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TxtTimeProd = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.TxtPatch = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtBooking = New System.Windows.Forms.TextBox()
        Me.DtEnd = New Classes.NullableDateTimePicker1()
        Me.DTStart = New Classes.NullableDateTimePicker1()
        Me.DTInvoice = New Classes.NullableDateTimePicker2()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.LblSecurityInNo = New System.Windows.Forms.Label()
        Me.LblQtyUnit = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.LblCopyNo = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.LblCustomerBalance = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.LblReturnInNo = New System.Windows.Forms.Label()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.LblUserNo = New System.Windows.Forms.Label()
        Me.LblCo = New System.Windows.Forms.Label()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label36 = New System.Windows.Forms.Label()
        Me.LblCountNo = New System.Windows.Forms.Label()
        Me.Label34 = New System.Windows.Forms.Label()
        Me.LbLItemQty = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.LblGaidNo = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.LisNo = New System.Windows.Forms.ListBox()
        Me.TxtNet = New System.Windows.Forms.TextBox()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.LblBrCode = New System.Windows.Forms.Label()
        Me.ImageList1 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel2.SuspendLayout()
        CType(Me.PBS, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel1.SuspendLayout()
        Me.MenuStrip1.SuspendLayout()
        Me.TabControl1.SuspendLayout()
        Me.TabPage5.SuspendLayout()
        Me.TabPage3.SuspendLayout()
        CType(Me.DGVINVOICER, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage1.SuspendLayout()
        CType(Me.DGVINVOICEE, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.TabPage2.SuspendLayout()
        CType(Me.DGVINVOICEC, System.ComponentModel.ISupportInitialize).BeginInit()
        Me.Panel4.SuspendLayout()
        Me.SuspendLayout()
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
        DataGridViewCellStyle1.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle1.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle1.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle1.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle1.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle1.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle1
        resources.ApplyResources(Me.DGVINVOICE, "DGVINVOICE")
        Me.DGVINVOICE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICE.ColumnHeadersVisible = False
        Me.DGVINVOICE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.ID, Me.InvoiceCode, Me.S, Me.ItemID, Me.CmbItemNameD, Me.CmbUnitD, Me.CmbWare, Me.UnitID, Me.WarehouseID, Me.BatchNo, Me.Quantity, Me.QuantityBouns, Me.QuantityFull, Me.Price, Me.TotalDetails, Me.DiscountDetails, Me.NetDetails, Me.CostPrice, Me.OtherPrice, Me.Delete, Me.rowguid, Me.OfferItem, Me.ProductItem, Me.SerialNo, Me.NotesItem, Me.TaxDetails, Me.TaxPerItem})
        Me.DGVINVOICE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle2.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle2.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle2.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle2.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle2.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle2.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle2.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICE.DefaultCellStyle = DataGridViewCellStyle2
        Me.DGVINVOICE.EnableHeadersVisualStyles = False
        Me.DGVINVOICE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICE.Name = "DGVINVOICE"
        Me.DGVINVOICE.ReadOnly = True
        Me.DGVINVOICE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle3.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle3.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle3.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle3.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle3.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle3.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICE.RowHeadersDefaultCellStyle = DataGridViewCellStyle3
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
        DataGridViewCellStyle4.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle4.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle4.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle4.ForeColor = System.Drawing.Color.White
        Me.S.DefaultCellStyle = DataGridViewCellStyle4
        resources.ApplyResources(Me.S, "S")
        Me.S.Name = "S"
        Me.S.ReadOnly = True
        Me.S.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemID
        '
        Me.ItemID.DataPropertyName = "ItemID"
        DataGridViewCellStyle5.ForeColor = System.Drawing.Color.Navy
        Me.ItemID.DefaultCellStyle = DataGridViewCellStyle5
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
        'CmbUnitD
        '
        Me.CmbUnitD.DataPropertyName = "CmbUnitD"
        DataGridViewCellStyle6.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbUnitD.DefaultCellStyle = DataGridViewCellStyle6
        Me.CmbUnitD.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
        resources.ApplyResources(Me.CmbUnitD, "CmbUnitD")
        Me.CmbUnitD.Name = "CmbUnitD"
        Me.CmbUnitD.ReadOnly = True
        Me.CmbUnitD.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CmbWare
        '
        Me.CmbWare.DataPropertyName = "CmbWare"
        Me.CmbWare.DisplayStyle = System.Windows.Forms.DataGridViewComboBoxDisplayStyle.[Nothing]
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
        DataGridViewCellStyle7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle7.Format = "N2"
        DataGridViewCellStyle7.NullValue = Nothing
        Me.Quantity.DefaultCellStyle = DataGridViewCellStyle7
        resources.ApplyResources(Me.Quantity, "Quantity")
        Me.Quantity.Name = "Quantity"
        Me.Quantity.ReadOnly = True
        Me.Quantity.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityBouns
        '
        Me.QuantityBouns.DataPropertyName = "QuantityBouns"
        resources.ApplyResources(Me.QuantityBouns, "QuantityBouns")
        Me.QuantityBouns.Name = "QuantityBouns"
        Me.QuantityBouns.ReadOnly = True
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
        DataGridViewCellStyle8.Format = "N2"
        DataGridViewCellStyle8.NullValue = Nothing
        Me.Price.DefaultCellStyle = DataGridViewCellStyle8
        resources.ApplyResources(Me.Price, "Price")
        Me.Price.Name = "Price"
        Me.Price.ReadOnly = True
        Me.Price.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalDetails
        '
        Me.TotalDetails.DataPropertyName = "TotalDetails"
        DataGridViewCellStyle9.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle9.Format = "N2"
        DataGridViewCellStyle9.NullValue = Nothing
        Me.TotalDetails.DefaultCellStyle = DataGridViewCellStyle9
        resources.ApplyResources(Me.TotalDetails, "TotalDetails")
        Me.TotalDetails.Name = "TotalDetails"
        Me.TotalDetails.ReadOnly = True
        Me.TotalDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DiscountDetails
        '
        Me.DiscountDetails.DataPropertyName = "DiscountDetails"
        DataGridViewCellStyle10.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle10.Format = "N2"
        DataGridViewCellStyle10.NullValue = "0"
        Me.DiscountDetails.DefaultCellStyle = DataGridViewCellStyle10
        resources.ApplyResources(Me.DiscountDetails, "DiscountDetails")
        Me.DiscountDetails.Name = "DiscountDetails"
        Me.DiscountDetails.ReadOnly = True
        Me.DiscountDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetDetails
        '
        Me.NetDetails.DataPropertyName = "NetDetails"
        DataGridViewCellStyle11.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle11.Format = "N2"
        DataGridViewCellStyle11.NullValue = Nothing
        Me.NetDetails.DefaultCellStyle = DataGridViewCellStyle11
        resources.ApplyResources(Me.NetDetails, "NetDetails")
        Me.NetDetails.Name = "NetDetails"
        Me.NetDetails.ReadOnly = True
        Me.NetDetails.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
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
        'Delete
        '
        Me.Delete.DataPropertyName = "Delete"
        resources.ApplyResources(Me.Delete, "Delete")
        Me.Delete.Image = My.Resources.Resources.error_32x32
        Me.Delete.Name = "Delete"
        Me.Delete.ReadOnly = True
        '
        'rowguid
        '
        Me.rowguid.DataPropertyName = "rowguid"
        resources.ApplyResources(Me.rowguid, "rowguid")
        Me.rowguid.Name = "rowguid"
        Me.rowguid.ReadOnly = True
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
        'TaxDetails
        '
        Me.TaxDetails.DataPropertyName = "TaxDetails"
        resources.ApplyResources(Me.TaxDetails, "TaxDetails")
        Me.TaxDetails.Name = "TaxDetails"
        Me.TaxDetails.ReadOnly = True
        '
        'TaxPerItem
        '
        Me.TaxPerItem.DataPropertyName = "TaxPerItem"
        resources.ApplyResources(Me.TaxPerItem, "TaxPerItem")
        Me.TaxPerItem.Name = "TaxPerItem"
        Me.TaxPerItem.ReadOnly = True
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
        Me.Label5.Tag = ""
        '
        'Label11
        '
        Me.Label11.BackColor = System.Drawing.Color.Transparent
        Me.Label11.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label11.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Label11, "Label11")
        Me.Label11.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label11.Name = "Label11"
        Me.Label11.Tag = ""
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
        Me.Panel2.Controls.Add(Me.DGVINVOICE)
        Me.Panel2.Controls.Add(Me.Label19)
        Me.Panel2.Controls.Add(Me.Label13)
        Me.Panel2.Controls.Add(Me.Label29)
        Me.Panel2.Controls.Add(Me.Label32)
        Me.Panel2.Controls.Add(Me.Label33)
        Me.Panel2.Controls.Add(Me.TxtQty)
        Me.Panel2.Controls.Add(Me.CmbItemNo)
        Me.Panel2.Controls.Add(Me.CmbItemName)
        Me.Panel2.Controls.Add(Me.BtnAddItem)
        Me.Panel2.Controls.Add(Me.CmbWarehoseName)
        Me.Panel2.Controls.Add(Me.CmbUnitName)
        Me.Panel2.Controls.Add(Me.TxtID)
        Me.Panel2.Controls.Add(Me.TxtIDDe)
        Me.Panel2.Controls.Add(Me.TxtQtyFill)
        Me.Panel2.Controls.Add(Me.TxtPriceCost)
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
        'BtnAddItem
        '
        Me.BtnAddItem.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddItem, "BtnAddItem")
        Me.BtnAddItem.ForeColor = System.Drawing.Color.Transparent
        Me.BtnAddItem.Image = My.Resources.Resources.down_32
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
        'TxtPriceCost
        '
        Me.TxtPriceCost.BackColor = System.Drawing.Color.White
        Me.TxtPriceCost.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPriceCost, "TxtPriceCost")
        Me.TxtPriceCost.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtPriceCost.Name = "TxtPriceCost"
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
        'CmbStats
        '
        Me.CmbStats.BackColor = System.Drawing.SystemColors.Control
        Me.CmbStats.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbStats, "CmbStats")
        Me.CmbStats.ForeColor = System.Drawing.Color.Navy
        Me.CmbStats.FormattingEnabled = True
        Me.CmbStats.Name = "CmbStats"
        '
        'Label17
        '
        Me.Label17.BackColor = System.Drawing.Color.Transparent
        Me.Label17.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label17, "Label17")
        Me.Label17.ForeColor = System.Drawing.Color.Black
        Me.Label17.Name = "Label17"
        Me.Label17.Tag = ""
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
        Me.BtnFirst.ForeColor = System.Drawing.Color.Navy
        Me.BtnFirst.Name = "BtnFirst"
        Me.BtnFirst.UseVisualStyleBackColor = False
        '
        'BtnLast
        '
        Me.BtnLast.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnLast, "BtnLast")
        Me.BtnLast.ForeColor = System.Drawing.Color.Navy
        Me.BtnLast.Name = "BtnLast"
        Me.BtnLast.UseVisualStyleBackColor = False
        '
        'BtnPrevious
        '
        Me.BtnPrevious.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnPrevious, "BtnPrevious")
        Me.BtnPrevious.ForeColor = System.Drawing.Color.Navy
        Me.BtnPrevious.Name = "BtnPrevious"
        Me.BtnPrevious.UseVisualStyleBackColor = False
        '
        'BtnNext
        '
        Me.BtnNext.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnNext, "BtnNext")
        Me.BtnNext.ForeColor = System.Drawing.Color.Navy
        Me.BtnNext.Name = "BtnNext"
        Me.BtnNext.UseVisualStyleBackColor = False
        '
        'Panel1
        '
        Me.Panel1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel1.Controls.Add(Me.MenuStrip1)
        resources.ApplyResources(Me.Panel1, "Panel1")
        Me.Panel1.Name = "Panel1"
        '
        'MenuStrip1
        '
        Me.MenuStrip1.BackColor = System.Drawing.Color.Beige
        resources.ApplyResources(Me.MenuStrip1, "MenuStrip1")
        Me.MenuStrip1.Items.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnOption})
        Me.MenuStrip1.LayoutStyle = System.Windows.Forms.ToolStripLayoutStyle.VerticalStackWithOverflow
        Me.MenuStrip1.Name = "MenuStrip1"
        Me.MenuStrip1.RenderMode = System.Windows.Forms.ToolStripRenderMode.Professional
        '
        'BtnOption
        '
        Me.BtnOption.DropDownItems.AddRange(New System.Windows.Forms.ToolStripItem() {Me.BtnRepetInvoice, Me.ToolStripSeparator2, Me.FrmReciveProduction, Me.ToolStripSeparator1, Me.TSDeliveryReport, Me.ToolStripSeparator3, Me.PrintBarcode})
        Me.BtnOption.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.BtnOption.Name = "BtnOption"
        resources.ApplyResources(Me.BtnOption, "BtnOption")
        '
        'BtnRepetInvoice
        '
        Me.BtnRepetInvoice.Name = "BtnRepetInvoice"
        resources.ApplyResources(Me.BtnRepetInvoice, "BtnRepetInvoice")
        '
        'ToolStripSeparator2
        '
        Me.ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(Me.ToolStripSeparator2, "ToolStripSeparator2")
        '
        'FrmReciveProduction
        '
        Me.FrmReciveProduction.ForeColor = System.Drawing.Color.Maroon
        Me.FrmReciveProduction.Name = "FrmReciveProduction"
        resources.ApplyResources(Me.FrmReciveProduction, "FrmReciveProduction")
        '
        'ToolStripSeparator1
        '
        Me.ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(Me.ToolStripSeparator1, "ToolStripSeparator1")
        '
        'TSDeliveryReport
        '
        Me.TSDeliveryReport.Name = "TSDeliveryReport"
        resources.ApplyResources(Me.TSDeliveryReport, "TSDeliveryReport")
        '
        'ToolStripSeparator3
        '
        Me.ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(Me.ToolStripSeparator3, "ToolStripSeparator3")
        '
        'PrintBarcode
        '
        Me.PrintBarcode.ForeColor = System.Drawing.Color.Navy
        Me.PrintBarcode.Name = "PrintBarcode"
        resources.ApplyResources(Me.PrintBarcode, "PrintBarcode")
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
        'CmbBranchName
        '
        Me.CmbBranchName.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBranchName.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBranchName.BackColor = System.Drawing.SystemColors.Control
        Me.CmbBranchName.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbBranchName, "CmbBranchName")
        Me.CmbBranchName.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.CmbBranchName.FormattingEnabled = True
        Me.CmbBranchName.Name = "CmbBranchName"
        Me.ToolTip1.SetToolTip(Me.CmbBranchName, resources.GetString("CmbBranchName.ToolTip"))
        '
        'CmbMainAcc
        '
        Me.CmbMainAcc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbMainAcc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbMainAcc.BackColor = System.Drawing.SystemColors.Control
        Me.CmbMainAcc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbMainAcc, "CmbMainAcc")
        Me.CmbMainAcc.ForeColor = System.Drawing.Color.Navy
        Me.CmbMainAcc.FormattingEnabled = True
        Me.CmbMainAcc.Name = "CmbMainAcc"
        Me.ToolTip1.SetToolTip(Me.CmbMainAcc, resources.GetString("CmbMainAcc.ToolTip"))
        '
        'CmbSubAcc
        '
        Me.CmbSubAcc.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbSubAcc.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbSubAcc.BackColor = System.Drawing.SystemColors.Control
        Me.CmbSubAcc.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbSubAcc, "CmbSubAcc")
        Me.CmbSubAcc.ForeColor = System.Drawing.Color.Maroon
        Me.CmbSubAcc.FormattingEnabled = True
        Me.CmbSubAcc.Name = "CmbSubAcc"
        Me.ToolTip1.SetToolTip(Me.CmbSubAcc, resources.GetString("CmbSubAcc.ToolTip"))
        '
        'CmbItemNoMr
        '
        Me.CmbItemNoMr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbItemNoMr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbItemNoMr.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CmbItemNoMr, "CmbItemNoMr")
        Me.CmbItemNoMr.FormattingEnabled = True
        Me.CmbItemNoMr.Name = "CmbItemNoMr"
        Me.ToolTip1.SetToolTip(Me.CmbItemNoMr, resources.GetString("CmbItemNoMr.ToolTip"))
        '
        'CmbItemNameMr
        '
        Me.CmbItemNameMr.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.Suggest
        Me.CmbItemNameMr.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbItemNameMr.BackColor = System.Drawing.Color.White
        resources.ApplyResources(Me.CmbItemNameMr, "CmbItemNameMr")
        Me.CmbItemNameMr.FormattingEnabled = True
        Me.CmbItemNameMr.Name = "CmbItemNameMr"
        Me.ToolTip1.SetToolTip(Me.CmbItemNameMr, resources.GetString("CmbItemNameMr.ToolTip"))
        '
        'BtnBrowseGaid
        '
        Me.BtnBrowseGaid.BackColor = System.Drawing.Color.LightYellow
        Me.BtnBrowseGaid.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtnBrowseGaid, "BtnBrowseGaid")
        Me.BtnBrowseGaid.ForeColor = System.Drawing.Color.White
        Me.BtnBrowseGaid.Name = "BtnBrowseGaid"
        Me.ToolTip1.SetToolTip(Me.BtnBrowseGaid, resources.GetString("BtnBrowseGaid.ToolTip"))
        Me.BtnBrowseGaid.UseVisualStyleBackColor = False
        '
        'BtbJobOrderNo
        '
        Me.BtbJobOrderNo.BackColor = System.Drawing.Color.LightYellow
        Me.BtbJobOrderNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.BtbJobOrderNo, "BtbJobOrderNo")
        Me.BtbJobOrderNo.ForeColor = System.Drawing.Color.White
        Me.BtbJobOrderNo.Name = "BtbJobOrderNo"
        Me.ToolTip1.SetToolTip(Me.BtbJobOrderNo, resources.GetString("BtbJobOrderNo.ToolTip"))
        Me.BtbJobOrderNo.UseVisualStyleBackColor = False
        '
        'Label1
        '
        Me.Label1.BackColor = System.Drawing.Color.Transparent
        Me.Label1.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label1, "Label1")
        Me.Label1.ForeColor = System.Drawing.Color.Navy
        Me.Label1.Name = "Label1"
        Me.Label1.Tag = ""
        '
        'Label20
        '
        Me.Label20.BackColor = System.Drawing.Color.Transparent
        Me.Label20.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label20, "Label20")
        Me.Label20.ForeColor = System.Drawing.Color.Navy
        Me.Label20.Name = "Label20"
        Me.Label20.Tag = ""
        '
        'TabControl1
        '
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabControl1.Controls.Add(Me.TabPage2)
        resources.ApplyResources(Me.TabControl1, "TabControl1")
        Me.TabControl1.ImageList = Me.ImageList2
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.SelectedIndex = 0
        '
        'TabPage5
        '
        Me.TabPage5.BackColor = System.Drawing.Color.Transparent
        Me.TabPage5.Controls.Add(Me.Panel2)
        resources.ApplyResources(Me.TabPage5, "TabPage5")
        Me.TabPage5.Name = "TabPage5"
        '
        'TabPage3
        '
        Me.TabPage3.BackColor = System.Drawing.Color.Transparent
        Me.TabPage3.Controls.Add(Me.LblBatchNoR)
        Me.TabPage3.Controls.Add(Me.CmbBatchNoR)
        Me.TabPage3.Controls.Add(Me.DGVINVOICER)
        Me.TabPage3.Controls.Add(Me.BtnAddCostPriceMr)
        Me.TabPage3.Controls.Add(Me.BtnAddMt)
        Me.TabPage3.Controls.Add(Me.Label24)
        Me.TabPage3.Controls.Add(Me.TxtQtymr)
        Me.TabPage3.Controls.Add(Me.Label22)
        Me.TabPage3.Controls.Add(Me.TxtQtyAct)
        Me.TabPage3.Controls.Add(Me.Label10)
        Me.TabPage3.Controls.Add(Me.Label18)
        Me.TabPage3.Controls.Add(Me.Label21)
        Me.TabPage3.Controls.Add(Me.CmbItemNoMr)
        Me.TabPage3.Controls.Add(Me.CmbItemNameMr)
        Me.TabPage3.Controls.Add(Me.CmbUnitNameMr)
        Me.TabPage3.Controls.Add(Me.Label2)
        Me.TabPage3.Controls.Add(Me.CmbWarehoseNameMr)
        Me.TabPage3.Controls.Add(Me.TxtPriceMr)
        Me.TabPage3.Controls.Add(Me.TxtQtyFillMr)
        resources.ApplyResources(Me.TabPage3, "TabPage3")
        Me.TabPage3.Name = "TabPage3"
        '
        'LblBatchNoR
        '
        Me.LblBatchNoR.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.LblBatchNoR.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblBatchNoR, "LblBatchNoR")
        Me.LblBatchNoR.ForeColor = System.Drawing.Color.White
        Me.LblBatchNoR.Name = "LblBatchNoR"
        '
        'CmbBatchNoR
        '
        Me.CmbBatchNoR.AutoCompleteMode = System.Windows.Forms.AutoCompleteMode.SuggestAppend
        Me.CmbBatchNoR.AutoCompleteSource = System.Windows.Forms.AutoCompleteSource.ListItems
        Me.CmbBatchNoR.BackColor = System.Drawing.Color.White
        Me.CmbBatchNoR.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbBatchNoR, "CmbBatchNoR")
        Me.CmbBatchNoR.ForeColor = System.Drawing.Color.Teal
        Me.CmbBatchNoR.FormattingEnabled = True
        Me.CmbBatchNoR.Name = "CmbBatchNoR"
        '
        'DGVINVOICER
        '
        Me.DGVINVOICER.AllowUserToAddRows = False
        Me.DGVINVOICER.AllowUserToDeleteRows = False
        Me.DGVINVOICER.AllowUserToResizeColumns = False
        Me.DGVINVOICER.AllowUserToResizeRows = False
        Me.DGVINVOICER.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICER.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICER.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle12.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle12.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle12.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle12.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle12.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle12.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICER.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle12
        resources.ApplyResources(Me.DGVINVOICER, "DGVINVOICER")
        Me.DGVINVOICER.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICER.ColumnHeadersVisible = False
        Me.DGVINVOICER.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SR, Me.ItemIDR, Me.ItemName, Me.UnitIDR, Me.Unit, Me.WarehouseIDR, Me.Warehouse, Me.BatchNoR, Me.QuantityR, Me.QtyAv, Me.QuantityFullR, Me.PriceR, Me.TotalDetailsR, Me.DiscountDetailsR, Me.NetDetailsR, Me.ProductItemR, Me.OfferItemR, Me.OtherPriceR, Me.DeleteMr})
        Me.DGVINVOICER.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle13.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle13.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle13.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle13.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle13.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle13.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle13.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICER.DefaultCellStyle = DataGridViewCellStyle13
        Me.DGVINVOICER.EnableHeadersVisualStyles = False
        Me.DGVINVOICER.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICER.Name = "DGVINVOICER"
        Me.DGVINVOICER.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle14.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle14.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle14.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle14.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle14.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle14.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICER.RowHeadersDefaultCellStyle = DataGridViewCellStyle14
        Me.DGVINVOICER.RowHeadersVisible = False
        Me.DGVINVOICER.RowTemplate.Height = 28
        Me.DGVINVOICER.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'SR
        '
        Me.SR.DataPropertyName = "SR"
        DataGridViewCellStyle15.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle15.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle15.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle15.ForeColor = System.Drawing.Color.White
        Me.SR.DefaultCellStyle = DataGridViewCellStyle15
        resources.ApplyResources(Me.SR, "SR")
        Me.SR.Name = "SR"
        Me.SR.ReadOnly = True
        Me.SR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemIDR
        '
        Me.ItemIDR.DataPropertyName = "ItemIDR"
        DataGridViewCellStyle16.ForeColor = System.Drawing.Color.Navy
        Me.ItemIDR.DefaultCellStyle = DataGridViewCellStyle16
        resources.ApplyResources(Me.ItemIDR, "ItemIDR")
        Me.ItemIDR.Name = "ItemIDR"
        Me.ItemIDR.ReadOnly = True
        Me.ItemIDR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemName
        '
        Me.ItemName.DataPropertyName = "ItemName"
        resources.ApplyResources(Me.ItemName, "ItemName")
        Me.ItemName.Name = "ItemName"
        Me.ItemName.ReadOnly = True
        Me.ItemName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UnitIDR
        '
        Me.UnitIDR.DataPropertyName = "UnitIDR"
        resources.ApplyResources(Me.UnitIDR, "UnitIDR")
        Me.UnitIDR.Name = "UnitIDR"
        '
        'Unit
        '
        Me.Unit.DataPropertyName = "Unit"
        DataGridViewCellStyle17.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Unit.DefaultCellStyle = DataGridViewCellStyle17
        resources.ApplyResources(Me.Unit, "Unit")
        Me.Unit.Name = "Unit"
        Me.Unit.ReadOnly = True
        Me.Unit.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Unit.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'WarehouseIDR
        '
        Me.WarehouseIDR.DataPropertyName = "WarehouseIDR"
        resources.ApplyResources(Me.WarehouseIDR, "WarehouseIDR")
        Me.WarehouseIDR.Name = "WarehouseIDR"
        '
        'Warehouse
        '
        Me.Warehouse.DataPropertyName = "Warehouse"
        resources.ApplyResources(Me.Warehouse, "Warehouse")
        Me.Warehouse.Name = "Warehouse"
        Me.Warehouse.ReadOnly = True
        Me.Warehouse.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.Warehouse.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'BatchNoR
        '
        Me.BatchNoR.DataPropertyName = "BatchNoR"
        resources.ApplyResources(Me.BatchNoR, "BatchNoR")
        Me.BatchNoR.Name = "BatchNoR"
        '
        'QuantityR
        '
        Me.QuantityR.DataPropertyName = "QuantityR"
        DataGridViewCellStyle18.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle18.Format = "N4"
        DataGridViewCellStyle18.NullValue = Nothing
        Me.QuantityR.DefaultCellStyle = DataGridViewCellStyle18
        resources.ApplyResources(Me.QuantityR, "QuantityR")
        Me.QuantityR.Name = "QuantityR"
        Me.QuantityR.ReadOnly = True
        Me.QuantityR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QtyAv
        '
        Me.QtyAv.DataPropertyName = "QtyAv"
        DataGridViewCellStyle19.ForeColor = System.Drawing.Color.Black
        DataGridViewCellStyle19.Format = "N2"
        DataGridViewCellStyle19.NullValue = Nothing
        Me.QtyAv.DefaultCellStyle = DataGridViewCellStyle19
        resources.ApplyResources(Me.QtyAv, "QtyAv")
        Me.QtyAv.Name = "QtyAv"
        Me.QtyAv.ReadOnly = True
        Me.QtyAv.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityFullR
        '
        Me.QuantityFullR.DataPropertyName = "QuantityFullR"
        resources.ApplyResources(Me.QuantityFullR, "QuantityFullR")
        Me.QuantityFullR.Name = "QuantityFullR"
        '
        'PriceR
        '
        Me.PriceR.DataPropertyName = "PriceR"
        DataGridViewCellStyle20.Format = "N2"
        DataGridViewCellStyle20.NullValue = Nothing
        Me.PriceR.DefaultCellStyle = DataGridViewCellStyle20
        resources.ApplyResources(Me.PriceR, "PriceR")
        Me.PriceR.Name = "PriceR"
        Me.PriceR.ReadOnly = True
        Me.PriceR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'TotalDetailsR
        '
        Me.TotalDetailsR.DataPropertyName = "TotalDetailsR"
        DataGridViewCellStyle21.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle21.Format = "N2"
        DataGridViewCellStyle21.NullValue = Nothing
        Me.TotalDetailsR.DefaultCellStyle = DataGridViewCellStyle21
        resources.ApplyResources(Me.TotalDetailsR, "TotalDetailsR")
        Me.TotalDetailsR.Name = "TotalDetailsR"
        Me.TotalDetailsR.ReadOnly = True
        Me.TotalDetailsR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DiscountDetailsR
        '
        Me.DiscountDetailsR.DataPropertyName = "DiscountDetailsR"
        DataGridViewCellStyle22.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle22.Format = "N2"
        DataGridViewCellStyle22.NullValue = "0"
        Me.DiscountDetailsR.DefaultCellStyle = DataGridViewCellStyle22
        resources.ApplyResources(Me.DiscountDetailsR, "DiscountDetailsR")
        Me.DiscountDetailsR.Name = "DiscountDetailsR"
        Me.DiscountDetailsR.ReadOnly = True
        Me.DiscountDetailsR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetDetailsR
        '
        Me.NetDetailsR.DataPropertyName = "NetDetailsR"
        DataGridViewCellStyle23.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle23.Format = "N2"
        DataGridViewCellStyle23.NullValue = Nothing
        Me.NetDetailsR.DefaultCellStyle = DataGridViewCellStyle23
        resources.ApplyResources(Me.NetDetailsR, "NetDetailsR")
        Me.NetDetailsR.Name = "NetDetailsR"
        Me.NetDetailsR.ReadOnly = True
        Me.NetDetailsR.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ProductItemR
        '
        Me.ProductItemR.DataPropertyName = "ProductItemR"
        resources.ApplyResources(Me.ProductItemR, "ProductItemR")
        Me.ProductItemR.Name = "ProductItemR"
        '
        'OfferItemR
        '
        Me.OfferItemR.DataPropertyName = "OfferItemR"
        resources.ApplyResources(Me.OfferItemR, "OfferItemR")
        Me.OfferItemR.Name = "OfferItemR"
        '
        'OtherPriceR
        '
        Me.OtherPriceR.DataPropertyName = "OtherPriceR"
        resources.ApplyResources(Me.OtherPriceR, "OtherPriceR")
        Me.OtherPriceR.Name = "OtherPriceR"
        '
        'DeleteMr
        '
        Me.DeleteMr.DataPropertyName = "DeleteMr"
        resources.ApplyResources(Me.DeleteMr, "DeleteMr")
        Me.DeleteMr.Image = My.Resources.Resources.error_32x32
        Me.DeleteMr.Name = "DeleteMr"
        '
        'BtnAddCostPriceMr
        '
        Me.BtnAddCostPriceMr.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddCostPriceMr, "BtnAddCostPriceMr")
        Me.BtnAddCostPriceMr.ForeColor = System.Drawing.Color.Black
        Me.BtnAddCostPriceMr.Image = My.Resources.Resources.refresh_icon
        Me.BtnAddCostPriceMr.Name = "BtnAddCostPriceMr"
        Me.BtnAddCostPriceMr.UseVisualStyleBackColor = False
        '
        'BtnAddMt
        '
        Me.BtnAddMt.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddMt, "BtnAddMt")
        Me.BtnAddMt.ForeColor = System.Drawing.Color.Transparent
        Me.BtnAddMt.Image = My.Resources.Resources.down_32
        Me.BtnAddMt.Name = "BtnAddMt"
        Me.BtnAddMt.UseVisualStyleBackColor = False
        '
        'Label24
        '
        Me.Label24.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label24.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label24, "Label24")
        Me.Label24.ForeColor = System.Drawing.Color.White
        Me.Label24.Name = "Label24"
        '
        'TxtQtymr
        '
        Me.TxtQtymr.BackColor = System.Drawing.Color.White
        Me.TxtQtymr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtQtymr, "TxtQtymr")
        Me.TxtQtymr.ForeColor = System.Drawing.Color.Black
        Me.TxtQtymr.Name = "TxtQtymr"
        '
        'Label22
        '
        Me.Label22.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label22.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label22, "Label22")
        Me.Label22.ForeColor = System.Drawing.Color.White
        Me.Label22.Name = "Label22"
        '
        'TxtQtyAct
        '
        Me.TxtQtyAct.BackColor = System.Drawing.Color.White
        Me.TxtQtyAct.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtQtyAct, "TxtQtyAct")
        Me.TxtQtyAct.ForeColor = System.Drawing.Color.Black
        Me.TxtQtyAct.Name = "TxtQtyAct"
        Me.TxtQtyAct.ReadOnly = True
        '
        'Label10
        '
        Me.Label10.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label10.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label10, "Label10")
        Me.Label10.ForeColor = System.Drawing.Color.White
        Me.Label10.Name = "Label10"
        '
        'Label18
        '
        Me.Label18.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label18.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label18, "Label18")
        Me.Label18.ForeColor = System.Drawing.Color.White
        Me.Label18.Name = "Label18"
        '
        'Label21
        '
        Me.Label21.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label21.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label21, "Label21")
        Me.Label21.ForeColor = System.Drawing.Color.White
        Me.Label21.Name = "Label21"
        '
        'CmbUnitNameMr
        '
        Me.CmbUnitNameMr.BackColor = System.Drawing.Color.White
        Me.CmbUnitNameMr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbUnitNameMr, "CmbUnitNameMr")
        Me.CmbUnitNameMr.ForeColor = System.Drawing.Color.Maroon
        Me.CmbUnitNameMr.FormattingEnabled = True
        Me.CmbUnitNameMr.Name = "CmbUnitNameMr"
        '
        'Label2
        '
        Me.Label2.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label2.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label2, "Label2")
        Me.Label2.ForeColor = System.Drawing.Color.White
        Me.Label2.Name = "Label2"
        '
        'CmbWarehoseNameMr
        '
        Me.CmbWarehoseNameMr.BackColor = System.Drawing.Color.White
        Me.CmbWarehoseNameMr.DropDownStyle = System.Windows.Forms.ComboBoxStyle.DropDownList
        resources.ApplyResources(Me.CmbWarehoseNameMr, "CmbWarehoseNameMr")
        Me.CmbWarehoseNameMr.ForeColor = System.Drawing.Color.Navy
        Me.CmbWarehoseNameMr.FormattingEnabled = True
        Me.CmbWarehoseNameMr.Name = "CmbWarehoseNameMr"
        '
        'TxtPriceMr
        '
        Me.TxtPriceMr.BackColor = System.Drawing.Color.White
        Me.TxtPriceMr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPriceMr, "TxtPriceMr")
        Me.TxtPriceMr.ForeColor = System.Drawing.Color.Black
        Me.TxtPriceMr.Name = "TxtPriceMr"
        Me.TxtPriceMr.ReadOnly = True
        '
        'TxtQtyFillMr
        '
        Me.TxtQtyFillMr.BackColor = System.Drawing.Color.White
        Me.TxtQtyFillMr.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtQtyFillMr, "TxtQtyFillMr")
        Me.TxtQtyFillMr.ForeColor = System.Drawing.Color.Black
        Me.TxtQtyFillMr.Name = "TxtQtyFillMr"
        Me.TxtQtyFillMr.ReadOnly = True
        '
        'TabPage1
        '
        Me.TabPage1.BackColor = System.Drawing.Color.Transparent
        Me.TabPage1.Controls.Add(Me.Label16)
        Me.TabPage1.Controls.Add(Me.Label15)
        Me.TabPage1.Controls.Add(Me.Label9)
        Me.TabPage1.Controls.Add(Me.Label12)
        Me.TabPage1.Controls.Add(Me.BtnAddAcc)
        Me.TabPage1.Controls.Add(Me.TxtDetails)
        Me.TabPage1.Controls.Add(Me.TxtAmount)
        Me.TabPage1.Controls.Add(Me.TxtCode)
        Me.TabPage1.Controls.Add(Me.TxtPer)
        Me.TabPage1.Controls.Add(Me.CmbSubAcc)
        Me.TabPage1.Controls.Add(Me.CmbMainAcc)
        Me.TabPage1.Controls.Add(Me.BtnAddCostPrice)
        Me.TabPage1.Controls.Add(Me.DGVINVOICEE)
        resources.ApplyResources(Me.TabPage1, "TabPage1")
        Me.TabPage1.Name = "TabPage1"
        '
        'Label16
        '
        Me.Label16.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label16.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label16, "Label16")
        Me.Label16.ForeColor = System.Drawing.Color.White
        Me.Label16.Name = "Label16"
        '
        'Label15
        '
        Me.Label15.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label15.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label15, "Label15")
        Me.Label15.ForeColor = System.Drawing.Color.White
        Me.Label15.Name = "Label15"
        '
        'Label9
        '
        Me.Label9.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label9.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label9, "Label9")
        Me.Label9.ForeColor = System.Drawing.Color.White
        Me.Label9.Name = "Label9"
        '
        'Label12
        '
        Me.Label12.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        Me.Label12.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label12, "Label12")
        Me.Label12.ForeColor = System.Drawing.Color.White
        Me.Label12.Name = "Label12"
        '
        'BtnAddAcc
        '
        Me.BtnAddAcc.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddAcc, "BtnAddAcc")
        Me.BtnAddAcc.ForeColor = System.Drawing.Color.Transparent
        Me.BtnAddAcc.Image = My.Resources.Resources.down_32
        Me.BtnAddAcc.Name = "BtnAddAcc"
        Me.BtnAddAcc.UseVisualStyleBackColor = False
        '
        'TxtDetails
        '
        Me.TxtDetails.BackColor = System.Drawing.Color.White
        Me.TxtDetails.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtDetails, "TxtDetails")
        Me.TxtDetails.ForeColor = System.Drawing.Color.DarkGreen
        Me.TxtDetails.Name = "TxtDetails"
        '
        'TxtAmount
        '
        Me.TxtAmount.BackColor = System.Drawing.Color.White
        Me.TxtAmount.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtAmount, "TxtAmount")
        Me.TxtAmount.ForeColor = System.Drawing.Color.Maroon
        Me.TxtAmount.Name = "TxtAmount"
        '
        'TxtCode
        '
        Me.TxtCode.BackColor = System.Drawing.Color.White
        Me.TxtCode.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtCode, "TxtCode")
        Me.TxtCode.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.TxtCode.Name = "TxtCode"
        Me.TxtCode.ReadOnly = True
        '
        'TxtPer
        '
        Me.TxtPer.BackColor = System.Drawing.Color.White
        Me.TxtPer.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPer, "TxtPer")
        Me.TxtPer.ForeColor = System.Drawing.Color.Green
        Me.TxtPer.Name = "TxtPer"
        Me.TxtPer.ReadOnly = True
        '
        'BtnAddCostPrice
        '
        Me.BtnAddCostPrice.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnAddCostPrice, "BtnAddCostPrice")
        Me.BtnAddCostPrice.ForeColor = System.Drawing.Color.Black
        Me.BtnAddCostPrice.Image = My.Resources.Resources.refresh_icon
        Me.BtnAddCostPrice.Name = "BtnAddCostPrice"
        Me.BtnAddCostPrice.UseVisualStyleBackColor = False
        '
        'DGVINVOICEE
        '
        Me.DGVINVOICEE.AllowUserToAddRows = False
        Me.DGVINVOICEE.AllowUserToDeleteRows = False
        Me.DGVINVOICEE.AllowUserToResizeColumns = False
        Me.DGVINVOICEE.AllowUserToResizeRows = False
        Me.DGVINVOICEE.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICEE.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICEE.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle24.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle24.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle24.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle24.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle24.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle24.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICEE.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle24
        resources.ApplyResources(Me.DGVINVOICEE, "DGVINVOICEE")
        Me.DGVINVOICEE.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICEE.ColumnHeadersVisible = False
        Me.DGVINVOICEE.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SE, Me.CostNo, Me.CostName, Me.CostPercent, Me.Ty, Me.Amount, Me.Notes, Me.DelE, Me.CostStats})
        Me.DGVINVOICEE.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle25.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle25.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle25.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle25.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle25.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle25.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle25.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICEE.DefaultCellStyle = DataGridViewCellStyle25
        Me.DGVINVOICEE.EditMode = System.Windows.Forms.DataGridViewEditMode.EditOnEnter
        Me.DGVINVOICEE.EnableHeadersVisualStyles = False
        Me.DGVINVOICEE.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICEE.Name = "DGVINVOICEE"
        Me.DGVINVOICEE.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle26.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle26.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle26.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle26.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle26.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle26.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICEE.RowHeadersDefaultCellStyle = DataGridViewCellStyle26
        Me.DGVINVOICEE.RowHeadersVisible = False
        Me.DGVINVOICEE.RowTemplate.Height = 28
        Me.DGVINVOICEE.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.CellSelect
        '
        'SE
        '
        Me.SE.DataPropertyName = "SE"
        DataGridViewCellStyle27.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle27.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle27.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle27.ForeColor = System.Drawing.Color.White
        Me.SE.DefaultCellStyle = DataGridViewCellStyle27
        resources.ApplyResources(Me.SE, "SE")
        Me.SE.Name = "SE"
        Me.SE.ReadOnly = True
        Me.SE.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostNo
        '
        Me.CostNo.DataPropertyName = "CostNo"
        resources.ApplyResources(Me.CostNo, "CostNo")
        Me.CostNo.Name = "CostNo"
        '
        'CostName
        '
        Me.CostName.DataPropertyName = "CostName"
        DataGridViewCellStyle28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.CostName.DefaultCellStyle = DataGridViewCellStyle28
        resources.ApplyResources(Me.CostName, "CostName")
        Me.CostName.Name = "CostName"
        Me.CostName.ReadOnly = True
        Me.CostName.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.CostName.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'CostPercent
        '
        Me.CostPercent.DataPropertyName = "CostPercent"
        DataGridViewCellStyle29.ForeColor = System.Drawing.Color.Green
        Me.CostPercent.DefaultCellStyle = DataGridViewCellStyle29
        resources.ApplyResources(Me.CostPercent, "CostPercent")
        Me.CostPercent.Name = "CostPercent"
        Me.CostPercent.ReadOnly = True
        Me.CostPercent.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Ty
        '
        Me.Ty.DataPropertyName = "Ty"
        DataGridViewCellStyle30.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.Ty.DefaultCellStyle = DataGridViewCellStyle30
        resources.ApplyResources(Me.Ty, "Ty")
        Me.Ty.Name = "Ty"
        Me.Ty.ReadOnly = True
        Me.Ty.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Amount
        '
        Me.Amount.DataPropertyName = "Amount"
        DataGridViewCellStyle31.ForeColor = System.Drawing.Color.Maroon
        DataGridViewCellStyle31.Format = "N2"
        DataGridViewCellStyle31.NullValue = Nothing
        Me.Amount.DefaultCellStyle = DataGridViewCellStyle31
        resources.ApplyResources(Me.Amount, "Amount")
        Me.Amount.Name = "Amount"
        Me.Amount.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'Notes
        '
        Me.Notes.DataPropertyName = "Notes"
        DataGridViewCellStyle32.ForeColor = System.Drawing.Color.DarkGreen
        Me.Notes.DefaultCellStyle = DataGridViewCellStyle32
        resources.ApplyResources(Me.Notes, "Notes")
        Me.Notes.Name = "Notes"
        Me.Notes.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DelE
        '
        Me.DelE.DataPropertyName = "DelE"
        resources.ApplyResources(Me.DelE, "DelE")
        Me.DelE.Image = My.Resources.Resources.error_32x32
        Me.DelE.Name = "DelE"
        Me.DelE.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'CostStats
        '
        Me.CostStats.DataPropertyName = "CostStats"
        resources.ApplyResources(Me.CostStats, "CostStats")
        Me.CostStats.Name = "CostStats"
        '
        'TabPage2
        '
        Me.TabPage2.Controls.Add(Me.DGVINVOICEC)
        resources.ApplyResources(Me.TabPage2, "TabPage2")
        Me.TabPage2.Name = "TabPage2"
        Me.TabPage2.UseVisualStyleBackColor = True
        '
        'DGVINVOICEC
        '
        Me.DGVINVOICEC.AllowUserToAddRows = False
        Me.DGVINVOICEC.AllowUserToDeleteRows = False
        Me.DGVINVOICEC.AllowUserToResizeColumns = False
        Me.DGVINVOICEC.AllowUserToResizeRows = False
        Me.DGVINVOICEC.BackgroundColor = System.Drawing.Color.WhiteSmoke
        Me.DGVINVOICEC.BorderStyle = System.Windows.Forms.BorderStyle.Fixed3D
        Me.DGVINVOICEC.ColumnHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle33.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle33.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle33.ForeColor = System.Drawing.Color.White
        DataGridViewCellStyle33.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle33.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle33.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICEC.ColumnHeadersDefaultCellStyle = DataGridViewCellStyle33
        resources.ApplyResources(Me.DGVINVOICEC, "DGVINVOICEC")
        Me.DGVINVOICEC.ColumnHeadersHeightSizeMode = System.Windows.Forms.DataGridViewColumnHeadersHeightSizeMode.DisableResizing
        Me.DGVINVOICEC.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SC, Me.ItemIDC, Me.ItemNameC, Me.UnitC, Me.WarehouseC, Me.UnitIDC, Me.WarehouseIDC, Me.BatchNoC, Me.PriceC, Me.QuantityC, Me.QuantityFullC, Me.TotalDetailsC, Me.DiscountDetailsC, Me.NetDetailsC, Me.ProductItemC})
        Me.DGVINVOICEC.Cursor = System.Windows.Forms.Cursors.Hand
        DataGridViewCellStyle34.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleCenter
        DataGridViewCellStyle34.BackColor = System.Drawing.SystemColors.Window
        DataGridViewCellStyle34.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle34.ForeColor = System.Drawing.SystemColors.ControlText
        DataGridViewCellStyle34.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle34.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle34.WrapMode = System.Windows.Forms.DataGridViewTriState.[False]
        Me.DGVINVOICEC.DefaultCellStyle = DataGridViewCellStyle34
        Me.DGVINVOICEC.EnableHeadersVisualStyles = False
        Me.DGVINVOICEC.GridColor = System.Drawing.Color.Gray
        Me.DGVINVOICEC.Name = "DGVINVOICEC"
        Me.DGVINVOICEC.ReadOnly = True
        Me.DGVINVOICEC.RowHeadersBorderStyle = System.Windows.Forms.DataGridViewHeaderBorderStyle.[Single]
        DataGridViewCellStyle35.BackColor = System.Drawing.SystemColors.Control
        DataGridViewCellStyle35.Font = New System.Drawing.Font("Times New Roman", 11.25!, System.Drawing.FontStyle.Bold)
        DataGridViewCellStyle35.ForeColor = System.Drawing.SystemColors.WindowText
        DataGridViewCellStyle35.SelectionBackColor = System.Drawing.SystemColors.Highlight
        DataGridViewCellStyle35.SelectionForeColor = System.Drawing.SystemColors.HighlightText
        DataGridViewCellStyle35.WrapMode = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DGVINVOICEC.RowHeadersDefaultCellStyle = DataGridViewCellStyle35
        Me.DGVINVOICEC.RowHeadersVisible = False
        Me.DGVINVOICEC.RowTemplate.Height = 28
        Me.DGVINVOICEC.SelectionMode = System.Windows.Forms.DataGridViewSelectionMode.FullRowSelect
        '
        'SC
        '
        Me.SC.DataPropertyName = "SC"
        DataGridViewCellStyle36.Alignment = System.Windows.Forms.DataGridViewContentAlignment.MiddleRight
        DataGridViewCellStyle36.BackColor = System.Drawing.Color.FromArgb(CType(CType(11, Byte), Integer), CType(CType(67, Byte), Integer), CType(CType(123, Byte), Integer))
        DataGridViewCellStyle36.Font = New System.Drawing.Font("Times New Roman", 9.75!, System.Drawing.FontStyle.Bold, System.Drawing.GraphicsUnit.Point, CType(0, Byte))
        DataGridViewCellStyle36.ForeColor = System.Drawing.Color.White
        Me.SC.DefaultCellStyle = DataGridViewCellStyle36
        resources.ApplyResources(Me.SC, "SC")
        Me.SC.Name = "SC"
        Me.SC.ReadOnly = True
        Me.SC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemIDC
        '
        Me.ItemIDC.DataPropertyName = "ItemIDC"
        DataGridViewCellStyle37.ForeColor = System.Drawing.Color.Navy
        Me.ItemIDC.DefaultCellStyle = DataGridViewCellStyle37
        resources.ApplyResources(Me.ItemIDC, "ItemIDC")
        Me.ItemIDC.Name = "ItemIDC"
        Me.ItemIDC.ReadOnly = True
        Me.ItemIDC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ItemNameC
        '
        Me.ItemNameC.DataPropertyName = "ItemNameC"
        resources.ApplyResources(Me.ItemNameC, "ItemNameC")
        Me.ItemNameC.Name = "ItemNameC"
        Me.ItemNameC.ReadOnly = True
        Me.ItemNameC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.ItemNameC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UnitC
        '
        Me.UnitC.DataPropertyName = "UnitC"
        DataGridViewCellStyle38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.UnitC.DefaultCellStyle = DataGridViewCellStyle38
        resources.ApplyResources(Me.UnitC, "UnitC")
        Me.UnitC.Name = "UnitC"
        Me.UnitC.ReadOnly = True
        Me.UnitC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.UnitC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'WarehouseC
        '
        Me.WarehouseC.DataPropertyName = "WarehouseC"
        resources.ApplyResources(Me.WarehouseC, "WarehouseC")
        Me.WarehouseC.Name = "WarehouseC"
        Me.WarehouseC.ReadOnly = True
        Me.WarehouseC.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.WarehouseC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'UnitIDC
        '
        Me.UnitIDC.DataPropertyName = "UnitIDC"
        resources.ApplyResources(Me.UnitIDC, "UnitIDC")
        Me.UnitIDC.Name = "UnitIDC"
        Me.UnitIDC.ReadOnly = True
        '
        'WarehouseIDC
        '
        Me.WarehouseIDC.DataPropertyName = "WarehouseIDC"
        resources.ApplyResources(Me.WarehouseIDC, "WarehouseIDC")
        Me.WarehouseIDC.Name = "WarehouseIDC"
        Me.WarehouseIDC.ReadOnly = True
        '
        'BatchNoC
        '
        Me.BatchNoC.DataPropertyName = "BatchNoC"
        resources.ApplyResources(Me.BatchNoC, "BatchNoC")
        Me.BatchNoC.Name = "BatchNoC"
        Me.BatchNoC.ReadOnly = True
        '
        'PriceC
        '
        Me.PriceC.DataPropertyName = "PriceC"
        DataGridViewCellStyle39.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle39.Format = "N2"
        DataGridViewCellStyle39.NullValue = "0"
        Me.PriceC.DefaultCellStyle = DataGridViewCellStyle39
        resources.ApplyResources(Me.PriceC, "PriceC")
        Me.PriceC.Name = "PriceC"
        Me.PriceC.ReadOnly = True
        Me.PriceC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityC
        '
        Me.QuantityC.DataPropertyName = "QuantityC"
        DataGridViewCellStyle40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        DataGridViewCellStyle40.Format = "N2"
        DataGridViewCellStyle40.NullValue = Nothing
        Me.QuantityC.DefaultCellStyle = DataGridViewCellStyle40
        resources.ApplyResources(Me.QuantityC, "QuantityC")
        Me.QuantityC.Name = "QuantityC"
        Me.QuantityC.ReadOnly = True
        Me.QuantityC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'QuantityFullC
        '
        Me.QuantityFullC.DataPropertyName = "QuantityFullC"
        resources.ApplyResources(Me.QuantityFullC, "QuantityFullC")
        Me.QuantityFullC.Name = "QuantityFullC"
        Me.QuantityFullC.ReadOnly = True
        '
        'TotalDetailsC
        '
        Me.TotalDetailsC.DataPropertyName = "TotalDetailsC"
        DataGridViewCellStyle41.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle41.Format = "N2"
        DataGridViewCellStyle41.NullValue = Nothing
        Me.TotalDetailsC.DefaultCellStyle = DataGridViewCellStyle41
        resources.ApplyResources(Me.TotalDetailsC, "TotalDetailsC")
        Me.TotalDetailsC.Name = "TotalDetailsC"
        Me.TotalDetailsC.ReadOnly = True
        Me.TotalDetailsC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'DiscountDetailsC
        '
        Me.DiscountDetailsC.DataPropertyName = "DiscountDetailsC"
        DataGridViewCellStyle42.Format = "N2"
        DataGridViewCellStyle42.NullValue = Nothing
        Me.DiscountDetailsC.DefaultCellStyle = DataGridViewCellStyle42
        resources.ApplyResources(Me.DiscountDetailsC, "DiscountDetailsC")
        Me.DiscountDetailsC.Name = "DiscountDetailsC"
        Me.DiscountDetailsC.ReadOnly = True
        Me.DiscountDetailsC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'NetDetailsC
        '
        Me.NetDetailsC.DataPropertyName = "NetDetailsC"
        DataGridViewCellStyle43.ForeColor = System.Drawing.Color.Navy
        DataGridViewCellStyle43.Format = "N2"
        DataGridViewCellStyle43.NullValue = Nothing
        Me.NetDetailsC.DefaultCellStyle = DataGridViewCellStyle43
        resources.ApplyResources(Me.NetDetailsC, "NetDetailsC")
        Me.NetDetailsC.Name = "NetDetailsC"
        Me.NetDetailsC.ReadOnly = True
        Me.NetDetailsC.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.NotSortable
        '
        'ProductItemC
        '
        Me.ProductItemC.DataPropertyName = "ProductItemC"
        resources.ApplyResources(Me.ProductItemC, "ProductItemC")
        Me.ProductItemC.Name = "ProductItemC"
        Me.ProductItemC.ReadOnly = True
        '
        'ImageList2
        '
        Me.ImageList2.ImageStream = CType(resources.GetObject("ImageList2.ImageStream"), System.Windows.Forms.ImageListStreamer)
        ' The list's pictures are not in the files: blank placeholders stand in for them.
        Do While Me.ImageList2.Images.Count < 4 : Me.ImageList2.Images.Add(New System.Drawing.Bitmap(16, 16)) : Loop
        Me.ImageList2.TransparentColor = System.Drawing.Color.Transparent
        Me.ImageList2.Images.SetKeyName(0, "Glyphish-Glyphish-10-medical.ico")
        Me.ImageList2.Images.SetKeyName(1, "Glyphish-Glyphish-68-paperclip.ico")
        Me.ImageList2.Images.SetKeyName(2, "Glyphish-Glyphish-11-clock.ico")
        Me.ImageList2.Images.SetKeyName(3, "Glyphish-Glyphish-137-presentation.ico")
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
        Me.Label14.Tag = ""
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
        '
        'Label30
        '
        Me.Label30.BackColor = System.Drawing.Color.Transparent
        Me.Label30.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label30, "Label30")
        Me.Label30.ForeColor = System.Drawing.Color.Black
        Me.Label30.Name = "Label30"
        Me.Label30.Tag = ""
        '
        'BtnPrintDe
        '
        Me.BtnPrintDe.BackColor = System.Drawing.Color.Transparent
        resources.ApplyResources(Me.BtnPrintDe, "BtnPrintDe")
        Me.BtnPrintDe.ForeColor = System.Drawing.Color.Black
        Me.BtnPrintDe.Image = My.Resources.Resources.printer_icon
        Me.BtnPrintDe.Name = "BtnPrintDe"
        Me.BtnPrintDe.UseVisualStyleBackColor = False
        '
        'LabelCostCenter
        '
        Me.LabelCostCenter.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LabelCostCenter.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.LabelCostCenter, "LabelCostCenter")
        Me.LabelCostCenter.ForeColor = System.Drawing.Color.Black
        Me.LabelCostCenter.Name = "LabelCostCenter"
        Me.LabelCostCenter.Tag = ""
        '
        'Label3
        '
        Me.Label3.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label3.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Label3, "Label3")
        Me.Label3.ForeColor = System.Drawing.Color.Navy
        Me.Label3.Name = "Label3"
        Me.Label3.Tag = ""
        '
        'TxtTimeProd
        '
        Me.TxtTimeProd.BackColor = System.Drawing.Color.LemonChiffon
        Me.TxtTimeProd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtTimeProd, "TxtTimeProd")
        Me.TxtTimeProd.ForeColor = System.Drawing.Color.Navy
        Me.TxtTimeProd.Name = "TxtTimeProd"
        '
        'Label6
        '
        Me.Label6.BackColor = System.Drawing.Color.Transparent
        Me.Label6.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label6, "Label6")
        Me.Label6.ForeColor = System.Drawing.Color.Black
        Me.Label6.Name = "Label6"
        Me.Label6.Tag = ""
        '
        'TxtPatch
        '
        Me.TxtPatch.BackColor = System.Drawing.Color.White
        Me.TxtPatch.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtPatch, "TxtPatch")
        Me.TxtPatch.ForeColor = System.Drawing.Color.Navy
        Me.TxtPatch.Name = "TxtPatch"
        '
        'Label7
        '
        Me.Label7.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label7.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Label7, "Label7")
        Me.Label7.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label7.Name = "Label7"
        Me.Label7.Tag = ""
        '
        'Label8
        '
        Me.Label8.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Label8.FlatStyle = System.Windows.Forms.FlatStyle.Popup
        resources.ApplyResources(Me.Label8, "Label8")
        Me.Label8.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label8.Name = "Label8"
        Me.Label8.Tag = ""
        '
        'TxtBooking
        '
        Me.TxtBooking.BackColor = System.Drawing.Color.White
        Me.TxtBooking.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtBooking, "TxtBooking")
        Me.TxtBooking.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.TxtBooking.Name = "TxtBooking"
        '
        'DtEnd
        '
        Me.DtEnd.BackColor = System.Drawing.Color.Transparent
        Me.DtEnd.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DtEnd, "DtEnd")
        Me.DtEnd.Name = "DtEnd"
        Me.DtEnd.Value = Nothing
        '
        'DTStart
        '
        Me.DTStart.BackColor = System.Drawing.Color.Transparent
        Me.DTStart.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DTStart, "DTStart")
        Me.DTStart.Name = "DTStart"
        Me.DTStart.Value = Nothing
        '
        'DTInvoice
        '
        Me.DTInvoice.BackColor = System.Drawing.Color.Transparent
        Me.DTInvoice.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.DTInvoice, "DTInvoice")
        Me.DTInvoice.Name = "DTInvoice"
        Me.DTInvoice.Value = Nothing
        '
        'Panel4
        '
        Me.Panel4.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.Panel4.Controls.Add(Me.Label28)
        Me.Panel4.Controls.Add(Me.LblSecurityInNo)
        Me.Panel4.Controls.Add(Me.LblQtyUnit)
        Me.Panel4.Controls.Add(Me.Label48)
        Me.Panel4.Controls.Add(Me.LblCopyNo)
        Me.Panel4.Controls.Add(Me.Label46)
        Me.Panel4.Controls.Add(Me.LblCustomerBalance)
        Me.Panel4.Controls.Add(Me.Label42)
        Me.Panel4.Controls.Add(Me.LblReturnInNo)
        Me.Panel4.Controls.Add(Me.Label40)
        Me.Panel4.Controls.Add(Me.LblUserNo)
        Me.Panel4.Controls.Add(Me.LblCo)
        Me.Panel4.Controls.Add(Me.Label38)
        Me.Panel4.Controls.Add(Me.Label36)
        Me.Panel4.Controls.Add(Me.LblCountNo)
        Me.Panel4.Controls.Add(Me.Label34)
        Me.Panel4.Controls.Add(Me.LbLItemQty)
        Me.Panel4.Controls.Add(Me.Label26)
        Me.Panel4.Controls.Add(Me.Label25)
        Me.Panel4.Controls.Add(Me.LblGaidNo)
        Me.Panel4.Controls.Add(Me.Label27)
        Me.Panel4.Controls.Add(Me.LisNo)
        resources.ApplyResources(Me.Panel4, "Panel4")
        Me.Panel4.Name = "Panel4"
        '
        'Label28
        '
        Me.Label28.BackColor = System.Drawing.Color.LightGray
        Me.Label28.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label28, "Label28")
        Me.Label28.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label28.Name = "Label28"
        '
        'LblSecurityInNo
        '
        Me.LblSecurityInNo.BackColor = System.Drawing.Color.White
        Me.LblSecurityInNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblSecurityInNo.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LblSecurityInNo, "LblSecurityInNo")
        Me.LblSecurityInNo.ForeColor = System.Drawing.Color.Black
        Me.LblSecurityInNo.Name = "LblSecurityInNo"
        '
        'LblQtyUnit
        '
        Me.LblQtyUnit.BackColor = System.Drawing.Color.White
        Me.LblQtyUnit.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblQtyUnit.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LblQtyUnit, "LblQtyUnit")
        Me.LblQtyUnit.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LblQtyUnit.Name = "LblQtyUnit"
        '
        'Label48
        '
        Me.Label48.BackColor = System.Drawing.Color.LightGray
        Me.Label48.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label48, "Label48")
        Me.Label48.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label48.Name = "Label48"
        '
        'LblCopyNo
        '
        Me.LblCopyNo.BackColor = System.Drawing.Color.White
        Me.LblCopyNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblCopyNo, "LblCopyNo")
        Me.LblCopyNo.ForeColor = System.Drawing.Color.Teal
        Me.LblCopyNo.Name = "LblCopyNo"
        '
        'Label46
        '
        Me.Label46.BackColor = System.Drawing.Color.LightGray
        Me.Label46.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label46, "Label46")
        Me.Label46.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label46.Name = "Label46"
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
        'Label42
        '
        Me.Label42.BackColor = System.Drawing.Color.LightGray
        Me.Label42.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label42, "Label42")
        Me.Label42.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label42.Name = "Label42"
        '
        'LblReturnInNo
        '
        Me.LblReturnInNo.BackColor = System.Drawing.Color.White
        Me.LblReturnInNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblReturnInNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.LblReturnInNo, "LblReturnInNo")
        Me.LblReturnInNo.ForeColor = System.Drawing.Color.Purple
        Me.LblReturnInNo.Name = "LblReturnInNo"
        '
        'Label40
        '
        Me.Label40.BackColor = System.Drawing.Color.LightGray
        Me.Label40.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label40, "Label40")
        Me.Label40.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label40.Name = "Label40"
        '
        'LblUserNo
        '
        Me.LblUserNo.BackColor = System.Drawing.Color.White
        Me.LblUserNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblUserNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.LblUserNo, "LblUserNo")
        Me.LblUserNo.ForeColor = System.Drawing.Color.Olive
        Me.LblUserNo.Name = "LblUserNo"
        '
        'LblCo
        '
        Me.LblCo.BackColor = System.Drawing.Color.White
        Me.LblCo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblCo, "LblCo")
        Me.LblCo.ForeColor = System.Drawing.Color.White
        Me.LblCo.Name = "LblCo"
        '
        'Label38
        '
        Me.Label38.BackColor = System.Drawing.Color.LightGray
        Me.Label38.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label38, "Label38")
        Me.Label38.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label38.Name = "Label38"
        '
        'Label36
        '
        Me.Label36.BackColor = System.Drawing.Color.LightGray
        Me.Label36.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label36, "Label36")
        Me.Label36.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label36.Name = "Label36"
        '
        'LblCountNo
        '
        Me.LblCountNo.BackColor = System.Drawing.Color.White
        Me.LblCountNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.LblCountNo, "LblCountNo")
        Me.LblCountNo.ForeColor = System.Drawing.Color.Maroon
        Me.LblCountNo.Name = "LblCountNo"
        '
        'Label34
        '
        Me.Label34.BackColor = System.Drawing.Color.LightGray
        Me.Label34.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label34, "Label34")
        Me.Label34.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label34.Name = "Label34"
        '
        'LbLItemQty
        '
        Me.LbLItemQty.BackColor = System.Drawing.Color.White
        Me.LbLItemQty.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LbLItemQty.Cursor = System.Windows.Forms.Cursors.Default
        resources.ApplyResources(Me.LbLItemQty, "LbLItemQty")
        Me.LbLItemQty.ForeColor = System.Drawing.Color.FromArgb(CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer), CType(CType(64, Byte), Integer))
        Me.LbLItemQty.Name = "LbLItemQty"
        '
        'Label26
        '
        Me.Label26.BackColor = System.Drawing.Color.LightGray
        Me.Label26.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label26, "Label26")
        Me.Label26.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label26.Name = "Label26"
        '
        'Label25
        '
        Me.Label25.BackColor = System.Drawing.Color.LightGray
        Me.Label25.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label25, "Label25")
        Me.Label25.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label25.Name = "Label25"
        '
        'LblGaidNo
        '
        Me.LblGaidNo.BackColor = System.Drawing.Color.White
        Me.LblGaidNo.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        Me.LblGaidNo.Cursor = System.Windows.Forms.Cursors.Hand
        resources.ApplyResources(Me.LblGaidNo, "LblGaidNo")
        Me.LblGaidNo.ForeColor = System.Drawing.Color.FromArgb(CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(192, Byte), Integer))
        Me.LblGaidNo.Name = "LblGaidNo"
        '
        'Label27
        '
        Me.Label27.BackColor = System.Drawing.Color.LightGray
        Me.Label27.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label27, "Label27")
        Me.Label27.ForeColor = System.Drawing.Color.FromArgb(CType(CType(192, Byte), Integer), CType(CType(0, Byte), Integer), CType(CType(0, Byte), Integer))
        Me.Label27.Name = "Label27"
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
        'TxtNet
        '
        Me.TxtNet.BackColor = System.Drawing.Color.White
        Me.TxtNet.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.TxtNet, "TxtNet")
        Me.TxtNet.ForeColor = System.Drawing.Color.Black
        Me.TxtNet.Name = "TxtNet"
        Me.TxtNet.ReadOnly = True
        '
        'Label23
        '
        Me.Label23.BackColor = System.Drawing.Color.Transparent
        Me.Label23.BorderStyle = System.Windows.Forms.BorderStyle.FixedSingle
        resources.ApplyResources(Me.Label23, "Label23")
        Me.Label23.ForeColor = System.Drawing.Color.Maroon
        Me.Label23.Name = "Label23"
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
        Me.DataGridViewImageColumn1.Image = My.Resources.Resources.error_32x32
        Me.DataGridViewImageColumn1.Name = "DataGridViewImageColumn1"
        Me.DataGridViewImageColumn1.ReadOnly = True
        Me.DataGridViewImageColumn1.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        Me.DataGridViewImageColumn1.SortMode = System.Windows.Forms.DataGridViewColumnSortMode.Automatic
        '
        'DataGridViewImageColumn2
        '
        Me.DataGridViewImageColumn2.DataPropertyName = "Delete"
        resources.ApplyResources(Me.DataGridViewImageColumn2, "DataGridViewImageColumn2")
        Me.DataGridViewImageColumn2.Image = My.Resources.Resources.error_32x32
        Me.DataGridViewImageColumn2.Name = "DataGridViewImageColumn2"
        Me.DataGridViewImageColumn2.Resizable = System.Windows.Forms.DataGridViewTriState.[True]
        '
        'FrmOrderProduction
        '
        resources.ApplyResources(Me, "$this")
        Me.AutoScaleMode = System.Windows.Forms.AutoScaleMode.Font
        Me.BackColor = System.Drawing.Color.FromArgb(CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer), CType(CType(224, Byte), Integer))
        Me.Controls.Add(Me.LblBrCode)
        Me.Controls.Add(Me.BtbJobOrderNo)
        Me.Controls.Add(Me.Label23)
        Me.Controls.Add(Me.TxtNet)
        Me.Controls.Add(Me.BtnBrowseGaid)
        Me.Controls.Add(Me.Panel4)
        Me.Controls.Add(Me.TxtBooking)
        Me.Controls.Add(Me.Label8)
        Me.Controls.Add(Me.Label7)
        Me.Controls.Add(Me.CmbBranchName)
        Me.Controls.Add(Me.TxtPatch)
        Me.Controls.Add(Me.Label6)
        Me.Controls.Add(Me.TxtTimeProd)
        Me.Controls.Add(Me.Label3)
        Me.Controls.Add(Me.LabelCostCenter)
        Me.Controls.Add(Me.CmbCostCenter)
        Me.Controls.Add(Me.BtnPrintDe)
        Me.Controls.Add(Me.Label30)
        Me.Controls.Add(Me.CmbNameCustomers)
        Me.Controls.Add(Me.CmbTypeInvoice)
        Me.Controls.Add(Me.Label14)
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.DtEnd)
        Me.Controls.Add(Me.Label1)
        Me.Controls.Add(Me.DTStart)
        Me.Controls.Add(Me.Label20)
        Me.Controls.Add(Me.Panel1)
        Me.Controls.Add(Me.DTInvoice)
        Me.Controls.Add(Me.RECORDSLABEL)
        Me.Controls.Add(Me.BtnFirst)
        Me.Controls.Add(Me.BtnLast)
        Me.Controls.Add(Me.BtnPrevious)
        Me.Controls.Add(Me.BtnNext)
        Me.Controls.Add(Me.CmbStats)
        Me.Controls.Add(Me.Label17)
        Me.Controls.Add(Me.Label4)
        Me.Controls.Add(Me.TxtTime)
        Me.Controls.Add(Me.Label5)
        Me.Controls.Add(Me.Label11)
        Me.Controls.Add(Me.TxtInvoiceNo)
        Me.Controls.Add(Me.BtnFind)
        Me.Controls.Add(Me.BtnPrint)
        Me.Controls.Add(Me.BtnUndo)
        Me.Controls.Add(Me.BtnExit)
        Me.Controls.Add(Me.BtnNew)
        Me.Controls.Add(Me.BtnDelete)
        Me.Controls.Add(Me.BtnSave)
        Me.Controls.Add(Me.BtnEdit)
        Me.Controls.Add(Me.TxtNote)
        Me.FormBorderStyle = System.Windows.Forms.FormBorderStyle.Fixed3D
        Me.Name = "FrmOrderProduction"
        CType(Me.DGVINVOICE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel2.ResumeLayout(False)
        Me.Panel2.PerformLayout()
        CType(Me.PBS, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel1.ResumeLayout(False)
        Me.Panel1.PerformLayout()
        Me.MenuStrip1.ResumeLayout(False)
        Me.MenuStrip1.PerformLayout()
        Me.TabControl1.ResumeLayout(False)
        Me.TabPage5.ResumeLayout(False)
        Me.TabPage3.ResumeLayout(False)
        Me.TabPage3.PerformLayout()
        CType(Me.DGVINVOICER, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage1.ResumeLayout(False)
        Me.TabPage1.PerformLayout()
        CType(Me.DGVINVOICEE, System.ComponentModel.ISupportInitialize).EndInit()
        Me.TabPage2.ResumeLayout(False)
        CType(Me.DGVINVOICEC, System.ComponentModel.ISupportInitialize).EndInit()
        Me.Panel4.ResumeLayout(False)
        Me.ResumeLayout(False)
        Me.PerformLayout()

    End Sub

End Class
