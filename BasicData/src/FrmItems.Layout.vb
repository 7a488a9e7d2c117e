''' <summary>
''' The layout of FrmItems: places every control the screen's code names, with the buttons along
''' the top, the record's fields on the form, and the lists and grids on the tab pages (grid columns
''' bound to the query columns of the same name).
''' </summary>
Partial Class FrmItems
    Inherits System.Windows.Forms.Form

    Private Sub InitializeComponent()
        Me.components = New System.ComponentModel.Container()
        Me.CmbCurrency = New System.Windows.Forms.ComboBox()
        Me.DtExpireData = New System.Windows.Forms.MaskedTextBox()
        Me.ImageList2 = New System.Windows.Forms.ImageList(Me.components)
        Me.DataGridViewTextBoxColumn29 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn30 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn31 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn32 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn33 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn34 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DataGridViewTextBoxColumn35 = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.PBFav = New System.Windows.Forms.PictureBox()
        Me.Panel5 = New System.Windows.Forms.Panel()
        Me.ChFav = New System.Windows.Forms.CheckBox()
        Me.Panel1 = New System.Windows.Forms.Panel()
        Me.DataGridViewImageColumn4 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.SS = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemIDA = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbItemNameAlter = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.AlterNotes = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.DeleteAlter = New System.Windows.Forms.DataGridViewImageColumn()
        Me.S = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ItemIDJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbItemNameD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitIDJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbUnitD = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.BatchNoJ = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Quantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityFull = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Delete = New System.Windows.Forms.DataGridViewImageColumn()
        Me.HidePriceJoin = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.HidePriceMain = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Panel2 = New System.Windows.Forms.Panel()
        Me.ChActiveItems = New System.Windows.Forms.CheckBox()
        Me.Label33 = New System.Windows.Forms.Label()
        Me.UnitID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbUnit = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.Qty = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitPriceCostOpen = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitPriceCost = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitPriceAverage = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitSalesPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitMinSalesPrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitWholePrice = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitBarcode = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.UnitDefaut = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DeleteU = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BtnStopItems = New System.Windows.Forms.Button()
        Me.WareHouseID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.CmbWarehouse = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityInW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.QuantityAvW = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RequestPoint = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.RequestQuantity = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.ColorName = New System.Windows.Forms.DataGridViewComboBoxColumn()
        Me.BatchNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpireDate = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ExpireDayNo = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.ColorID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.SizeID = New System.Windows.Forms.DataGridViewTextBoxColumn()
        Me.StatusItem = New System.Windows.Forms.DataGridViewCheckBoxColumn()
        Me.DeleteW = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CmbTaxExempReason = New System.Windows.Forms.ComboBox()
        Me.LblTaxbleBranch = New System.Windows.Forms.Label()
        Me.m_PrintDocument = New System.Drawing.Printing.PrintDocument()
        Me.groupBox2 = New System.Windows.Forms.Panel()
        Me.barcode = New System.Windows.Forms.PictureBox()
        Me.Label10 = New System.Windows.Forms.Label()
        Me.TxtID = New System.Windows.Forms.TextBox()
        Me.BtnPrint = New System.Windows.Forms.Button()
        Me.BtnUndo = New System.Windows.Forms.Button()
        Me.BtnExit = New System.Windows.Forms.Button()
        Me.BtnNew = New System.Windows.Forms.Button()
        Me.BtnDelete = New System.Windows.Forms.Button()
        Me.BtnEdit = New System.Windows.Forms.Button()
        Me.BtnSave = New System.Windows.Forms.Button()
        Me.TxtUCostSales = New System.Windows.Forms.TextBox()
        Me.Label4 = New System.Windows.Forms.Label()
        Me.Label8 = New System.Windows.Forms.Label()
        Me.TxtUAvaragePrice = New System.Windows.Forms.TextBox()
        Me.TabControl1 = New System.Windows.Forms.TabControl()
        Me.TxtManufactureNo = New System.Windows.Forms.TextBox()
        Me.Label1 = New System.Windows.Forms.Label()
        Me.TxtItemNameArb = New System.Windows.Forms.TextBox()
        Me.TxtLocation = New System.Windows.Forms.TextBox()
        Me.TxtExtraDate = New System.Windows.Forms.TextBox()
        Me.TxtItemNo = New System.Windows.Forms.TextBox()
        Me.Label5 = New System.Windows.Forms.Label()
        Me.Label28 = New System.Windows.Forms.Label()
        Me.Label3 = New System.Windows.Forms.Label()
        Me.TabPage4 = New System.Windows.Forms.TabPage()
        Me.lblEncodingTime = New System.Windows.Forms.Label()
        Me.txtEncoded = New System.Windows.Forms.Label()
        Me.TxtImageLog = New System.Windows.Forms.TextBox()
        Me.PBImageItem = New System.Windows.Forms.PictureBox()
        Me.BtnDeleteImage = New System.Windows.Forms.Button()
        Me.Label11 = New System.Windows.Forms.Label()
        Me.TabPage5 = New System.Windows.Forms.TabPage()
        Me.DataGridViewU = New System.Windows.Forms.DataGridView()
        Me.TXTBarcode = New System.Windows.Forms.TextBox()
        Me.OpenFileDialog1 = New System.Windows.Forms.OpenFileDialog()
        Me.BtnLoadImage = New System.Windows.Forms.Button()
        Me.Label15 = New System.Windows.Forms.Label()
        Me.TxtProfit = New System.Windows.Forms.TextBox()
        Me.Label14 = New System.Windows.Forms.Label()
        Me.DataGridViewImageColumn1 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BtnFind = New System.Windows.Forms.Button()
        Me.CmbUnitItems = New System.Windows.Forms.ComboBox()
        Me.TxtFillQty = New System.Windows.Forms.TextBox()
        Me.BtnAddUnit = New System.Windows.Forms.Button()
        Me.Label16 = New System.Windows.Forms.Label()
        Me.CmbGruopName = New System.Windows.Forms.ComboBox()
        Me.TabPage6 = New System.Windows.Forms.TabPage()
        Me.CmbWarehouseNAme = New System.Windows.Forms.ComboBox()
        Me.BtnAddWare = New System.Windows.Forms.Button()
        Me.TxtQtyAv = New System.Windows.Forms.TextBox()
        Me.TxtQtyOpen = New System.Windows.Forms.TextBox()
        Me.DataGridView1 = New System.Windows.Forms.DataGridView()
        Me.DataGridViewImageColumn2 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.BtnPrintBar = New System.Windows.Forms.Button()
        Me.CmbCompany = New System.Windows.Forms.ComboBox()
        Me.Label2 = New System.Windows.Forms.Label()
        Me.cbLabelLocation = New System.Windows.Forms.ComboBox()
        Me.Label21 = New System.Windows.Forms.Label()
        Me.CmbType = New System.Windows.Forms.ComboBox()
        Me.Label20 = New System.Windows.Forms.Label()
        Me.CmbStats = New System.Windows.Forms.ComboBox()
        Me.Label22 = New System.Windows.Forms.Label()
        Me.Label23 = New System.Windows.Forms.Label()
        Me.Label24 = New System.Windows.Forms.Label()
        Me.Label19 = New System.Windows.Forms.Label()
        Me.Label18 = New System.Windows.Forms.Label()
        Me.Label17 = New System.Windows.Forms.Label()
        Me.Label30 = New System.Windows.Forms.Label()
        Me.Label27 = New System.Windows.Forms.Label()
        Me.Label29 = New System.Windows.Forms.Label()
        Me.TxtUBarcode = New System.Windows.Forms.TextBox()
        Me.TxtUWohPrice = New System.Windows.Forms.TextBox()
        Me.TxtUminPrice = New System.Windows.Forms.TextBox()
        Me.TxtUPrice = New System.Windows.Forms.TextBox()
        Me.Label6 = New System.Windows.Forms.Label()
        Me.CmbUnitName = New System.Windows.Forms.ComboBox()
        Me.BtnTreeAcc = New System.Windows.Forms.Button()
        Me.BtnPrintMBar = New System.Windows.Forms.Button()
        Me.BtnStandBarcode = New System.Windows.Forms.Button()
        Me.BtnCamrItems = New System.Windows.Forms.Button()
        Me.Label25 = New System.Windows.Forms.Label()
        Me.Label26 = New System.Windows.Forms.Label()
        Me.TxtUWohPriceP = New System.Windows.Forms.TextBox()
        Me.TxtUminPriceP = New System.Windows.Forms.TextBox()
        Me.TxtUPriceP = New System.Windows.Forms.TextBox()
        Me.Label32 = New System.Windows.Forms.Label()
        Me.Label31 = New System.Windows.Forms.Label()
        Me.ToolTip1 = New System.Windows.Forms.ToolTip(Me.components)
        Me.TabPage1 = New System.Windows.Forms.TabPage()
        Me.DGVINVOICEJ = New System.Windows.Forms.DataGridView()
        Me.UnitNameJ = New System.Windows.Forms.ComboBox()
        Me.Panel3 = New System.Windows.Forms.Panel()
        Me.ChMainItem = New System.Windows.Forms.CheckBox()
        Me.TxtCostOpen = New System.Windows.Forms.TextBox()
        Me.Label37 = New System.Windows.Forms.Label()
        Me.RECORDSLABEL = New System.Windows.Forms.Label()
        Me.BtnFirst = New System.Windows.Forms.Button()
        Me.BtnLast = New System.Windows.Forms.Button()
        Me.BtnPrevious = New System.Windows.Forms.Button()
        Me.BtnNext = New System.Windows.Forms.Button()
        Me.LisNo = New System.Windows.Forms.ListBox()
        Me.Label38 = New System.Windows.Forms.Label()
        Me.Label39 = New System.Windows.Forms.Label()
        Me.TxtTaxAmount = New System.Windows.Forms.TextBox()
        Me.DataGridViewImageColumn3 = New System.Windows.Forms.DataGridViewImageColumn()
        Me.CmbCategoriesVat = New System.Windows.Forms.ComboBox()
        Me.BtnDesginNotes = New System.Windows.Forms.Button()
        Me.TxtUPriceAfter = New System.Windows.Forms.TextBox()
        Me.Label9 = New System.Windows.Forms.Label()
        Me.Label41 = New System.Windows.Forms.Label()
        Me.Label42 = New System.Windows.Forms.Label()
        Me.CmbSize = New System.Windows.Forms.ComboBox()
        Me.CmbColor = New System.Windows.Forms.ComboBox()
        Me.BtnVatItems = New System.Windows.Forms.Button()
        Me.Label44 = New System.Windows.Forms.Label()
        Me.TxtItemNameEng = New System.Windows.Forms.TextBox()
        Me.TabPage2 = New System.Windows.Forms.TabPage()
        Me.Txtrequset = New System.Windows.Forms.TextBox()
        Me.Label13 = New System.Windows.Forms.Label()
        Me.Txtpoint = New System.Windows.Forms.TextBox()
        Me.Label12 = New System.Windows.Forms.Label()
        Me.LblReceiveQty = New System.Windows.Forms.Label()
        Me.Label62 = New System.Windows.Forms.Label()
        Me.LblTransferQty = New System.Windows.Forms.Label()
        Me.Label60 = New System.Windows.Forms.Label()
        Me.LblPurchesQty = New System.Windows.Forms.Label()
        Me.Label58 = New System.Windows.Forms.Label()
        Me.LblRPurchaseQty = New System.Windows.Forms.Label()
        Me.Label56 = New System.Windows.Forms.Label()
        Me.LblRSalesQty = New System.Windows.Forms.Label()
        Me.Label54 = New System.Windows.Forms.Label()
        Me.LblSalesQty = New System.Windows.Forms.Label()
        Me.Label51 = New System.Windows.Forms.Label()
        Me.Label49 = New System.Windows.Forms.Label()
        Me.Label50 = New System.Windows.Forms.Label()
        Me.Label48 = New System.Windows.Forms.Label()
        Me.Label47 = New System.Windows.Forms.Label()
        Me.Label46 = New System.Windows.Forms.Label()
        Me.Label45 = New System.Windows.Forms.Label()
        Me.LblEditAddQty = New System.Windows.Forms.Label()
        Me.Label66 = New System.Windows.Forms.Label()
        Me.LblEditSubQty = New System.Windows.Forms.Label()
        Me.Label64 = New System.Windows.Forms.Label()
        Me.LblIncomQty = New System.Windows.Forms.Label()
        Me.Label70 = New System.Windows.Forms.Label()
        Me.LblOutQty = New System.Windows.Forms.Label()
        Me.Label68 = New System.Windows.Forms.Label()
        Me.CmbModeName = New System.Windows.Forms.ComboBox()
        Me.Label52 = New System.Windows.Forms.Label()
        Me.Label84 = New System.Windows.Forms.Label()
        Me.Label83 = New System.Windows.Forms.Label()
        Me.Label82 = New System.Windows.Forms.Label()
        Me.LblReComplexQty = New System.Windows.Forms.Label()
        Me.Label79 = New System.Windows.Forms.Label()
        Me.LblComplexQty = New System.Windows.Forms.Label()
        Me.Label81 = New System.Windows.Forms.Label()
        Me.LblRecProdctionQty = New System.Windows.Forms.Label()
        Me.Label75 = New System.Windows.Forms.Label()
        Me.LblProdctionQty = New System.Windows.Forms.Label()
        Me.Label77 = New System.Windows.Forms.Label()
        Me.LblIncSalesmanQty = New System.Windows.Forms.Label()
        Me.Label71 = New System.Windows.Forms.Label()
        Me.LblOutSalesmanQty = New System.Windows.Forms.Label()
        Me.Label73 = New System.Windows.Forms.Label()
        Me.Label53 = New System.Windows.Forms.Label()
        Me.Panel4 = New System.Windows.Forms.Panel()
        Me.ChKDefu = New System.Windows.Forms.CheckBox()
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
        Me.TxtWeight = New System.Windows.Forms.TextBox()
        Me.Label55 = New System.Windows.Forms.Label()
        Me.Label59 = New System.Windows.Forms.Label()
        Me.BtnDeleteAll = New System.Windows.Forms.Button()
        Me.PriePurchase = New System.Windows.Forms.Button()
        Me.PriceSales = New System.Windows.Forms.Button()
        Me.BtnItemMult = New System.Windows.Forms.Button()
        Me.BtnRepetItem = New System.Windows.Forms.Button()
        Me.BtnItemOnly = New System.Windows.Forms.Button()
        Me.BtnProfitItem = New System.Windows.Forms.Button()
        Me.Label61 = New System.Windows.Forms.Label()
        Me.DUDayNo = New System.Windows.Forms.DomainUpDown()
        Me.LblPerTax = New System.Windows.Forms.Label()
        Me.CmbGruopNameS = New System.Windows.Forms.ComboBox()
        Me.Label40 = New System.Windows.Forms.Label()
        Me.TabPage3 = New System.Windows.Forms.TabPage()
        Me.DGVINVOICEALTER = New System.Windows.Forms.DataGridView()
        Me.Label67 = New System.Windows.Forms.Label()
        Me.TxtNotesNo = New System.Windows.Forms.TextBox()
        Me.Label7 = New System.Windows.Forms.Label()
        Me.Label43 = New System.Windows.Forms.Label()
        Me.CmbNotes = New System.Windows.Forms.ComboBox()
        Me.Label69 = New System.Windows.Forms.Label()
        Me.SuspendLayout()
        Me.Text = "Items"
        Me.ClientSize = New System.Drawing.Size(1180, 740)
        Me.KeyPreview = True
        Dim PnlButtons As New System.Windows.Forms.FlowLayoutPanel With {.Dock = DockStyle.Top, .Height = 68}
        Me.UnitID.Name = "UnitID"
        Me.UnitID.HeaderText = "Unit ID"
        Me.UnitID.DataPropertyName = "UnitID"
        Me.CmbUnit.Name = "CmbUnit"
        Me.CmbUnit.HeaderText = "Unit"
        Me.CmbUnit.DataPropertyName = "CmbUnit"
        Me.Qty.Name = "Qty"
        Me.Qty.HeaderText = "Qty"
        Me.Qty.DataPropertyName = "Qty"
        Me.UnitPriceCostOpen.Name = "UnitPriceCostOpen"
        Me.UnitPriceCostOpen.HeaderText = "Unit Price Cost Open"
        Me.UnitPriceCostOpen.DataPropertyName = "UnitPriceCostOpen"
        Me.UnitPriceCost.Name = "UnitPriceCost"
        Me.UnitPriceCost.HeaderText = "Unit Price Cost"
        Me.UnitPriceCost.DataPropertyName = "UnitPriceCost"
        Me.UnitPriceAverage.Name = "UnitPriceAverage"
        Me.UnitPriceAverage.HeaderText = "Unit Price Average"
        Me.UnitPriceAverage.DataPropertyName = "UnitPriceAverage"
        Me.UnitSalesPrice.Name = "UnitSalesPrice"
        Me.UnitSalesPrice.HeaderText = "Unit Sales Price"
        Me.UnitSalesPrice.DataPropertyName = "UnitSalesPrice"
        Me.UnitMinSalesPrice.Name = "UnitMinSalesPrice"
        Me.UnitMinSalesPrice.HeaderText = "Unit Min Sales Price"
        Me.UnitMinSalesPrice.DataPropertyName = "UnitMinSalesPrice"
        Me.UnitWholePrice.Name = "UnitWholePrice"
        Me.UnitWholePrice.HeaderText = "Unit Whole Price"
        Me.UnitWholePrice.DataPropertyName = "UnitWholePrice"
        Me.UnitBarcode.Name = "UnitBarcode"
        Me.UnitBarcode.HeaderText = "Unit Barcode"
        Me.UnitBarcode.DataPropertyName = "UnitBarcode"
        Me.UnitDefaut.Name = "UnitDefaut"
        Me.UnitDefaut.HeaderText = "Unit Defaut"
        Me.UnitDefaut.DataPropertyName = "UnitDefaut"
        Me.DeleteU.Name = "DeleteU"
        Me.DeleteU.HeaderText = "Delete U"
        Me.DataGridViewU.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.UnitID, Me.CmbUnit, Me.Qty, Me.UnitPriceCostOpen, Me.UnitPriceCost, Me.UnitPriceAverage, Me.UnitSalesPrice, Me.UnitMinSalesPrice, Me.UnitWholePrice, Me.UnitBarcode, Me.UnitDefaut, Me.DeleteU})
        Me.WareHouseID.Name = "WareHouseID"
        Me.WareHouseID.HeaderText = "Ware House ID"
        Me.WareHouseID.DataPropertyName = "WareHouseID"
        Me.CmbWarehouse.Name = "CmbWarehouse"
        Me.CmbWarehouse.HeaderText = "Warehouse"
        Me.CmbWarehouse.DataPropertyName = "CmbWarehouse"
        Me.QuantityInW.Name = "QuantityInW"
        Me.QuantityInW.HeaderText = "Quantity In W"
        Me.QuantityInW.DataPropertyName = "QuantityInW"
        Me.QuantityAvW.Name = "QuantityAvW"
        Me.QuantityAvW.HeaderText = "Quantity Av W"
        Me.QuantityAvW.DataPropertyName = "QuantityAvW"
        Me.RequestPoint.Name = "RequestPoint"
        Me.RequestPoint.HeaderText = "Request Point"
        Me.RequestPoint.DataPropertyName = "RequestPoint"
        Me.RequestQuantity.Name = "RequestQuantity"
        Me.RequestQuantity.HeaderText = "Request Quantity"
        Me.RequestQuantity.DataPropertyName = "RequestQuantity"
        Me.SizeName.Name = "SizeName"
        Me.SizeName.HeaderText = "Size Name"
        Me.SizeName.DataPropertyName = "SizeName"
        Me.ColorName.Name = "ColorName"
        Me.ColorName.HeaderText = "Color Name"
        Me.ColorName.DataPropertyName = "ColorName"
        Me.BatchNo.Name = "BatchNo"
        Me.BatchNo.HeaderText = "Batch No"
        Me.BatchNo.DataPropertyName = "BatchNo"
        Me.ExpireDate.Name = "ExpireDate"
        Me.ExpireDate.HeaderText = "Expire Date"
        Me.ExpireDate.DataPropertyName = "ExpireDate"
        Me.ExpireDayNo.Name = "ExpireDayNo"
        Me.ExpireDayNo.HeaderText = "Expire Day No"
        Me.ExpireDayNo.DataPropertyName = "ExpireDayNo"
        Me.ColorID.Name = "ColorID"
        Me.ColorID.HeaderText = "Color ID"
        Me.ColorID.DataPropertyName = "ColorID"
        Me.SizeID.Name = "SizeID"
        Me.SizeID.HeaderText = "Size ID"
        Me.SizeID.DataPropertyName = "SizeID"
        Me.StatusItem.Name = "StatusItem"
        Me.StatusItem.HeaderText = "Status Item"
        Me.StatusItem.DataPropertyName = "StatusItem"
        Me.DeleteW.Name = "DeleteW"
        Me.DeleteW.HeaderText = "Delete W"
        Me.DataGridView1.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.WareHouseID, Me.CmbWarehouse, Me.QuantityInW, Me.QuantityAvW, Me.RequestPoint, Me.RequestQuantity, Me.SizeName, Me.ColorName, Me.BatchNo, Me.ExpireDate, Me.ExpireDayNo, Me.ColorID, Me.SizeID, Me.StatusItem, Me.DeleteW})
        Me.S.Name = "S"
        Me.S.HeaderText = "S"
        Me.S.DataPropertyName = "S"
        Me.ItemIDJ.Name = "ItemIDJ"
        Me.ItemIDJ.HeaderText = "Item IDJ"
        Me.ItemIDJ.DataPropertyName = "ItemIDJ"
        Me.CmbItemNameD.Name = "CmbItemNameD"
        Me.CmbItemNameD.HeaderText = "Item Name D"
        Me.CmbItemNameD.DataPropertyName = "CmbItemNameD"
        Me.UnitIDJ.Name = "UnitIDJ"
        Me.UnitIDJ.HeaderText = "Unit IDJ"
        Me.UnitIDJ.DataPropertyName = "UnitIDJ"
        Me.CmbUnitD.Name = "CmbUnitD"
        Me.CmbUnitD.HeaderText = "Unit D"
        Me.CmbUnitD.DataPropertyName = "CmbUnitD"
        Me.BatchNoJ.Name = "BatchNoJ"
        Me.BatchNoJ.HeaderText = "Batch No J"
        Me.BatchNoJ.DataPropertyName = "BatchNoJ"
        Me.Quantity.Name = "Quantity"
        Me.Quantity.HeaderText = "Quantity"
        Me.Quantity.DataPropertyName = "Quantity"
        Me.QuantityFull.Name = "QuantityFull"
        Me.QuantityFull.HeaderText = "Quantity Full"
        Me.QuantityFull.DataPropertyName = "QuantityFull"
        Me.Delete.Name = "Delete"
        Me.Delete.HeaderText = "Delete"
        Me.HidePriceJoin.Name = "HidePriceJoin"
        Me.HidePriceJoin.HeaderText = "Hide Price Join"
        Me.HidePriceJoin.DataPropertyName = "HidePriceJoin"
        Me.HidePriceMain.Name = "HidePriceMain"
        Me.HidePriceMain.HeaderText = "Hide Price Main"
        Me.HidePriceMain.DataPropertyName = "HidePriceMain"
        Me.DGVINVOICEJ.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.S, Me.ItemIDJ, Me.CmbItemNameD, Me.UnitIDJ, Me.CmbUnitD, Me.BatchNoJ, Me.Quantity, Me.QuantityFull, Me.Delete, Me.HidePriceJoin, Me.HidePriceMain})
        Me.SS.Name = "SS"
        Me.SS.HeaderText = "SS"
        Me.SS.DataPropertyName = "SS"
        Me.ItemIDA.Name = "ItemIDA"
        Me.ItemIDA.HeaderText = "Item IDA"
        Me.ItemIDA.DataPropertyName = "ItemIDA"
        Me.CmbItemNameAlter.Name = "CmbItemNameAlter"
        Me.CmbItemNameAlter.HeaderText = "Item Name Alter"
        Me.CmbItemNameAlter.DataPropertyName = "CmbItemNameAlter"
        Me.AlterNotes.Name = "AlterNotes"
        Me.AlterNotes.HeaderText = "Alter Notes"
        Me.AlterNotes.DataPropertyName = "AlterNotes"
        Me.DeleteAlter.Name = "DeleteAlter"
        Me.DeleteAlter.HeaderText = "Delete Alter"
        Me.DGVINVOICEALTER.Columns.AddRange(New System.Windows.Forms.DataGridViewColumn() {Me.SS, Me.ItemIDA, Me.CmbItemNameAlter, Me.AlterNotes, Me.DeleteAlter})
        Me.DataGridViewU.Name = "DataGridViewU"
        Me.DataGridViewU.AllowUserToAddRows = False
        Me.DataGridViewU.Dock = DockStyle.Fill
        Me.DataGridView1.Name = "DataGridView1"
        Me.DataGridView1.AllowUserToAddRows = False
        Me.DataGridView1.Dock = DockStyle.Fill
        Me.DGVINVOICEJ.Name = "DGVINVOICEJ"
        Me.DGVINVOICEJ.AllowUserToAddRows = False
        Me.DGVINVOICEJ.Dock = DockStyle.Fill
        Me.DGVINVOICEALTER.Name = "DGVINVOICEALTER"
        Me.DGVINVOICEALTER.AllowUserToAddRows = False
        Me.DGVINVOICEALTER.Dock = DockStyle.Fill
        Me.CmbType.Items.AddRange(New Object() {"Type 0", "Type 1", "Type 2", "Type 3", "Type 4", "Type 5", "Type 6"})
        Me.CmbStats.Items.AddRange(New Object() {"Active", "Stopped"})
        Me.CmbNotes.Items.AddRange(New Object() {"Serial numbers", "No serial numbers"})
        Me.CmbCurrency.Items.AddRange(New Object() {"SAR"})
        Me.BtnStopItems.Name = "BtnStopItems" : Me.BtnStopItems.Text = "Stop Items" : Me.BtnStopItems.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnStopItems)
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
        Me.BtnFind.Name = "BtnFind" : Me.BtnFind.Text = "Find" : Me.BtnFind.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnFind)
        Me.BtnPrintBar.Name = "BtnPrintBar" : Me.BtnPrintBar.Text = "Print Bar" : Me.BtnPrintBar.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnPrintBar)
        Me.BtnTreeAcc.Name = "BtnTreeAcc" : Me.BtnTreeAcc.Text = "Tree Acc" : Me.BtnTreeAcc.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnTreeAcc)
        Me.BtnPrintMBar.Name = "BtnPrintMBar" : Me.BtnPrintMBar.Text = "Print MBar" : Me.BtnPrintMBar.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnPrintMBar)
        Me.BtnStandBarcode.Name = "BtnStandBarcode" : Me.BtnStandBarcode.Text = "Stand Barcode" : Me.BtnStandBarcode.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnStandBarcode)
        Me.BtnFirst.Name = "BtnFirst" : Me.BtnFirst.Text = "First" : Me.BtnFirst.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnFirst)
        Me.BtnLast.Name = "BtnLast" : Me.BtnLast.Text = "Last" : Me.BtnLast.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnLast)
        Me.BtnPrevious.Name = "BtnPrevious" : Me.BtnPrevious.Text = "Previous" : Me.BtnPrevious.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnPrevious)
        Me.BtnNext.Name = "BtnNext" : Me.BtnNext.Text = "Next" : Me.BtnNext.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnNext)
        Me.BtnVatItems.Name = "BtnVatItems" : Me.BtnVatItems.Text = "Vat Items" : Me.BtnVatItems.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnVatItems)
        Me.BtnDeleteAll.Name = "BtnDeleteAll" : Me.BtnDeleteAll.Text = "Delete All" : Me.BtnDeleteAll.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnDeleteAll)
        Me.PriePurchase.Name = "PriePurchase" : Me.PriePurchase.Text = "Prie Purchase" : Me.PriePurchase.AutoSize = True
        PnlButtons.Controls.Add(Me.PriePurchase)
        Me.PriceSales.Name = "PriceSales" : Me.PriceSales.Text = "Price Sales" : Me.PriceSales.AutoSize = True
        PnlButtons.Controls.Add(Me.PriceSales)
        Me.BtnItemMult.Name = "BtnItemMult" : Me.BtnItemMult.Text = "Item Mult" : Me.BtnItemMult.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnItemMult)
        Me.BtnRepetItem.Name = "BtnRepetItem" : Me.BtnRepetItem.Text = "Repet Item" : Me.BtnRepetItem.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnRepetItem)
        Me.BtnItemOnly.Name = "BtnItemOnly" : Me.BtnItemOnly.Text = "Item Only" : Me.BtnItemOnly.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnItemOnly)
        Me.BtnProfitItem.Name = "BtnProfitItem" : Me.BtnProfitItem.Text = "Profit Item" : Me.BtnProfitItem.AutoSize = True
        PnlButtons.Controls.Add(Me.BtnProfitItem)
        Me.TabControl1.Name = "TabControl1"
        Me.TabControl1.Dock = DockStyle.Bottom
        Me.TabControl1.Height = 400
        Me.TabPage5.Name = "TabPage5" : Me.TabPage5.Text = "Units"
        Me.TabControl1.Controls.Add(Me.TabPage5)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "Unit Items", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.CmbUnitItems.Name = "CmbUnitItems" : Me.CmbUnitItems.Location = New System.Drawing.Point(103, 8) : Me.CmbUnitItems.Width = 120
        Me.TabPage5.Controls.Add(Me.CmbUnitItems)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "Fill Qty", .Location = New System.Drawing.Point(238, 11), .AutoSize = True})
        Me.TxtFillQty.Name = "TxtFillQty" : Me.TxtFillQty.Location = New System.Drawing.Point(333, 8) : Me.TxtFillQty.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtFillQty)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UPrice", .Location = New System.Drawing.Point(468, 11), .AutoSize = True})
        Me.TxtUPrice.Name = "TxtUPrice" : Me.TxtUPrice.Location = New System.Drawing.Point(563, 8) : Me.TxtUPrice.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUPrice)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "Umin Price", .Location = New System.Drawing.Point(698, 11), .AutoSize = True})
        Me.TxtUminPrice.Name = "TxtUminPrice" : Me.TxtUminPrice.Location = New System.Drawing.Point(793, 8) : Me.TxtUminPrice.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUminPrice)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UWoh Price", .Location = New System.Drawing.Point(8, 39), .AutoSize = True})
        Me.TxtUWohPrice.Name = "TxtUWohPrice" : Me.TxtUWohPrice.Location = New System.Drawing.Point(103, 36) : Me.TxtUWohPrice.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUWohPrice)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UPrice P", .Location = New System.Drawing.Point(238, 39), .AutoSize = True})
        Me.TxtUPriceP.Name = "TxtUPriceP" : Me.TxtUPriceP.Location = New System.Drawing.Point(333, 36) : Me.TxtUPriceP.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUPriceP)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "Umin Price P", .Location = New System.Drawing.Point(468, 39), .AutoSize = True})
        Me.TxtUminPriceP.Name = "TxtUminPriceP" : Me.TxtUminPriceP.Location = New System.Drawing.Point(563, 36) : Me.TxtUminPriceP.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUminPriceP)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UWoh Price P", .Location = New System.Drawing.Point(698, 39), .AutoSize = True})
        Me.TxtUWohPriceP.Name = "TxtUWohPriceP" : Me.TxtUWohPriceP.Location = New System.Drawing.Point(793, 36) : Me.TxtUWohPriceP.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUWohPriceP)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UBarcode", .Location = New System.Drawing.Point(8, 67), .AutoSize = True})
        Me.TxtUBarcode.Name = "TxtUBarcode" : Me.TxtUBarcode.Location = New System.Drawing.Point(103, 64) : Me.TxtUBarcode.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUBarcode)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UCost Sales", .Location = New System.Drawing.Point(238, 67), .AutoSize = True})
        Me.TxtUCostSales.Name = "TxtUCostSales" : Me.TxtUCostSales.Location = New System.Drawing.Point(333, 64) : Me.TxtUCostSales.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUCostSales)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UAvarage Price", .Location = New System.Drawing.Point(468, 67), .AutoSize = True})
        Me.TxtUAvaragePrice.Name = "TxtUAvaragePrice" : Me.TxtUAvaragePrice.Location = New System.Drawing.Point(563, 64) : Me.TxtUAvaragePrice.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUAvaragePrice)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "Cost Open", .Location = New System.Drawing.Point(698, 67), .AutoSize = True})
        Me.TxtCostOpen.Name = "TxtCostOpen" : Me.TxtCostOpen.Location = New System.Drawing.Point(793, 64) : Me.TxtCostOpen.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtCostOpen)
        Me.TabPage5.Controls.Add(New System.Windows.Forms.Label With {.Text = "UPrice After", .Location = New System.Drawing.Point(8, 95), .AutoSize = True})
        Me.TxtUPriceAfter.Name = "TxtUPriceAfter" : Me.TxtUPriceAfter.Location = New System.Drawing.Point(103, 92) : Me.TxtUPriceAfter.Width = 120
        Me.TabPage5.Controls.Add(Me.TxtUPriceAfter)
        Me.ChKDefu.Name = "ChKDefu" : Me.ChKDefu.Text = "Default" : Me.ChKDefu.Location = New System.Drawing.Point(238, 92) : Me.ChKDefu.Width = 120
        Me.TabPage5.Controls.Add(Me.ChKDefu)
        Me.BtnAddUnit.Name = "BtnAddUnit" : Me.BtnAddUnit.Text = "Add Unit" : Me.BtnAddUnit.Location = New System.Drawing.Point(468, 92) : Me.BtnAddUnit.AutoSize = True
        Me.TabPage5.Controls.Add(Me.BtnAddUnit)
        Me.DataGridViewU.Dock = DockStyle.None : Me.DataGridViewU.Location = New System.Drawing.Point(4, 122) : Me.DataGridViewU.Size = New System.Drawing.Size(990, 238)
        Me.DataGridViewU.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage5.Controls.Add(Me.DataGridViewU)
        Me.TabPage6.Name = "TabPage6" : Me.TabPage6.Text = "Warehouses"
        Me.TabControl1.Controls.Add(Me.TabPage6)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Warehouse", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.CmbWarehouseNAme.Name = "CmbWarehouseNAme" : Me.CmbWarehouseNAme.Location = New System.Drawing.Point(103, 8) : Me.CmbWarehouseNAme.Width = 120
        Me.TabPage6.Controls.Add(Me.CmbWarehouseNAme)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Qty Open", .Location = New System.Drawing.Point(238, 11), .AutoSize = True})
        Me.TxtQtyOpen.Name = "TxtQtyOpen" : Me.TxtQtyOpen.Location = New System.Drawing.Point(333, 8) : Me.TxtQtyOpen.Width = 120
        Me.TabPage6.Controls.Add(Me.TxtQtyOpen)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Qty Av", .Location = New System.Drawing.Point(468, 11), .AutoSize = True})
        Me.TxtQtyAv.Name = "TxtQtyAv" : Me.TxtQtyAv.Location = New System.Drawing.Point(563, 8) : Me.TxtQtyAv.Width = 120
        Me.TabPage6.Controls.Add(Me.TxtQtyAv)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "requset", .Location = New System.Drawing.Point(698, 11), .AutoSize = True})
        Me.Txtrequset.Name = "Txtrequset" : Me.Txtrequset.Location = New System.Drawing.Point(793, 8) : Me.Txtrequset.Width = 120
        Me.TabPage6.Controls.Add(Me.Txtrequset)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "point", .Location = New System.Drawing.Point(8, 39), .AutoSize = True})
        Me.Txtpoint.Name = "Txtpoint" : Me.Txtpoint.Location = New System.Drawing.Point(103, 36) : Me.Txtpoint.Width = 120
        Me.TabPage6.Controls.Add(Me.Txtpoint)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Size", .Location = New System.Drawing.Point(238, 39), .AutoSize = True})
        Me.CmbSize.Name = "CmbSize" : Me.CmbSize.Location = New System.Drawing.Point(333, 36) : Me.CmbSize.Width = 120
        Me.TabPage6.Controls.Add(Me.CmbSize)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Color", .Location = New System.Drawing.Point(468, 39), .AutoSize = True})
        Me.CmbColor.Name = "CmbColor" : Me.CmbColor.Location = New System.Drawing.Point(563, 36) : Me.CmbColor.Width = 120
        Me.TabPage6.Controls.Add(Me.CmbColor)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Expire Data", .Location = New System.Drawing.Point(698, 39), .AutoSize = True})
        Me.DtExpireData.Name = "DtExpireData" : Me.DtExpireData.Location = New System.Drawing.Point(793, 36) : Me.DtExpireData.Width = 120
        Me.TabPage6.Controls.Add(Me.DtExpireData)
        Me.TabPage6.Controls.Add(New System.Windows.Forms.Label With {.Text = "Day No", .Location = New System.Drawing.Point(8, 67), .AutoSize = True})
        Me.DUDayNo.Name = "DUDayNo" : Me.DUDayNo.Location = New System.Drawing.Point(103, 64) : Me.DUDayNo.Width = 120
        Me.TabPage6.Controls.Add(Me.DUDayNo)
        Me.BtnAddWare.Name = "BtnAddWare" : Me.BtnAddWare.Text = "Add Ware" : Me.BtnAddWare.Location = New System.Drawing.Point(238, 64) : Me.BtnAddWare.AutoSize = True
        Me.TabPage6.Controls.Add(Me.BtnAddWare)
        Me.DataGridView1.Dock = DockStyle.None : Me.DataGridView1.Location = New System.Drawing.Point(4, 94) : Me.DataGridView1.Size = New System.Drawing.Size(990, 266)
        Me.DataGridView1.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage6.Controls.Add(Me.DataGridView1)
        Me.TabPage1.Name = "TabPage1" : Me.TabPage1.Text = "Joined items"
        Me.TabControl1.Controls.Add(Me.TabPage1)
        Me.TabPage1.Controls.Add(New System.Windows.Forms.Label With {.Text = "Unit Name J", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.UnitNameJ.Name = "UnitNameJ" : Me.UnitNameJ.Location = New System.Drawing.Point(103, 8) : Me.UnitNameJ.Width = 120
        Me.TabPage1.Controls.Add(Me.UnitNameJ)
        Me.ChMainItem.Name = "ChMainItem" : Me.ChMainItem.Text = "Main item" : Me.ChMainItem.Location = New System.Drawing.Point(238, 8) : Me.ChMainItem.Width = 120
        Me.TabPage1.Controls.Add(Me.ChMainItem)
        Me.DGVINVOICEJ.Dock = DockStyle.None : Me.DGVINVOICEJ.Location = New System.Drawing.Point(4, 38) : Me.DGVINVOICEJ.Size = New System.Drawing.Size(990, 322)
        Me.DGVINVOICEJ.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage1.Controls.Add(Me.DGVINVOICEJ)
        Me.TabPage3.Name = "TabPage3" : Me.TabPage3.Text = "Alternatives"
        Me.TabControl1.Controls.Add(Me.TabPage3)
        Me.DGVINVOICEALTER.Dock = DockStyle.None : Me.DGVINVOICEALTER.Location = New System.Drawing.Point(4, 8) : Me.DGVINVOICEALTER.Size = New System.Drawing.Size(990, 352)
        Me.DGVINVOICEALTER.Anchor = AnchorStyles.Top Or AnchorStyles.Bottom Or AnchorStyles.Left Or AnchorStyles.Right
        Me.TabPage3.Controls.Add(Me.DGVINVOICEALTER)
        Me.TabPage4.Name = "TabPage4" : Me.TabPage4.Text = "Image"
        Me.TabControl1.Controls.Add(Me.TabPage4)
        Me.TabPage4.Controls.Add(New System.Windows.Forms.Label With {.Text = "Image Log", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.TxtImageLog.Name = "TxtImageLog" : Me.TxtImageLog.Location = New System.Drawing.Point(103, 8) : Me.TxtImageLog.Width = 120
        Me.TabPage4.Controls.Add(Me.TxtImageLog)
        Me.BtnLoadImage.Name = "BtnLoadImage" : Me.BtnLoadImage.Text = "Load Image" : Me.BtnLoadImage.Location = New System.Drawing.Point(238, 8) : Me.BtnLoadImage.AutoSize = True
        Me.TabPage4.Controls.Add(Me.BtnLoadImage)
        Me.BtnDeleteImage.Name = "BtnDeleteImage" : Me.BtnDeleteImage.Text = "Delete Image" : Me.BtnDeleteImage.Location = New System.Drawing.Point(468, 8) : Me.BtnDeleteImage.AutoSize = True
        Me.TabPage4.Controls.Add(Me.BtnDeleteImage)
        Me.BtnCamrItems.Name = "BtnCamrItems" : Me.BtnCamrItems.Text = "Camr Items" : Me.BtnCamrItems.Location = New System.Drawing.Point(698, 8) : Me.BtnCamrItems.AutoSize = True
        Me.TabPage4.Controls.Add(Me.BtnCamrItems)
        Me.lblEncodingTime.Name = "lblEncodingTime" : Me.lblEncodingTime.Location = New System.Drawing.Point(8, 36) : Me.lblEncodingTime.AutoSize = True
        Me.TabPage4.Controls.Add(Me.lblEncodingTime)
        Me.txtEncoded.Name = "txtEncoded" : Me.txtEncoded.Location = New System.Drawing.Point(238, 36) : Me.txtEncoded.AutoSize = True
        Me.TabPage4.Controls.Add(Me.txtEncoded)
        Me.TabPage4.Controls.Add(New System.Windows.Forms.Label With {.Text = "Image Item", .Location = New System.Drawing.Point(468, 39), .AutoSize = True})
        Me.PBImageItem.Name = "PBImageItem" : Me.PBImageItem.Location = New System.Drawing.Point(563, 36) : Me.PBImageItem.Width = 120
        Me.TabPage4.Controls.Add(Me.PBImageItem)
        Me.TabPage2.Name = "TabPage2" : Me.TabPage2.Text = "Notes"
        Me.TabControl1.Controls.Add(Me.TabPage2)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Notes No", .Location = New System.Drawing.Point(8, 11), .AutoSize = True})
        Me.TxtNotesNo.Name = "TxtNotesNo" : Me.TxtNotesNo.Location = New System.Drawing.Point(103, 8) : Me.TxtNotesNo.Width = 120
        Me.TabPage2.Controls.Add(Me.TxtNotesNo)
        Me.TabPage2.Controls.Add(New System.Windows.Forms.Label With {.Text = "Notes", .Location = New System.Drawing.Point(238, 11), .AutoSize = True})
        Me.CmbNotes.Name = "CmbNotes" : Me.CmbNotes.Location = New System.Drawing.Point(333, 8) : Me.CmbNotes.Width = 120
        Me.TabPage2.Controls.Add(Me.CmbNotes)
        Me.BtnDesginNotes.Name = "BtnDesginNotes" : Me.BtnDesginNotes.Text = "Desgin Notes" : Me.BtnDesginNotes.Location = New System.Drawing.Point(468, 8) : Me.BtnDesginNotes.AutoSize = True
        Me.TabPage2.Controls.Add(Me.BtnDesginNotes)
        Me.LisNo.Name = "LisNo" : Me.LisNo.Dock = DockStyle.Left : Me.LisNo.Width = 170
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Currency", .Location = New System.Drawing.Point(178, 79), .AutoSize = True})
        Me.CmbCurrency.Name = "CmbCurrency" : Me.CmbCurrency.Location = New System.Drawing.Point(278, 76) : Me.CmbCurrency.Width = 130
        Me.Controls.Add(Me.CmbCurrency)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Fav", .Location = New System.Drawing.Point(418, 79), .AutoSize = True})
        Me.PBFav.Name = "PBFav" : Me.PBFav.Location = New System.Drawing.Point(518, 76) : Me.PBFav.Width = 130
        Me.PBFav.Size = New System.Drawing.Size(130, 24) : Me.PBFav.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.PBFav)
        Me.ChFav.Name = "ChFav" : Me.ChFav.Text = "Favourite" : Me.ChFav.Location = New System.Drawing.Point(658, 76) : Me.ChFav.Width = 130
        Me.Controls.Add(Me.ChFav)
        Me.ChActiveItems.Name = "ChActiveItems" : Me.ChActiveItems.Text = "Active item" : Me.ChActiveItems.Location = New System.Drawing.Point(898, 76) : Me.ChActiveItems.Width = 130
        Me.Controls.Add(Me.ChActiveItems)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Exempt reason", .Location = New System.Drawing.Point(178, 107), .AutoSize = True})
        Me.CmbTaxExempReason.Name = "CmbTaxExempReason" : Me.CmbTaxExempReason.Location = New System.Drawing.Point(278, 104) : Me.CmbTaxExempReason.Width = 130
        Me.Controls.Add(Me.CmbTaxExempReason)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "barcode", .Location = New System.Drawing.Point(418, 107), .AutoSize = True})
        Me.barcode.Name = "barcode" : Me.barcode.Location = New System.Drawing.Point(518, 104) : Me.barcode.Width = 130
        Me.barcode.Size = New System.Drawing.Size(130, 24) : Me.barcode.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.barcode)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "ID", .Location = New System.Drawing.Point(658, 107), .AutoSize = True})
        Me.TxtID.Name = "TxtID" : Me.TxtID.Location = New System.Drawing.Point(758, 104) : Me.TxtID.Width = 130
        Me.Controls.Add(Me.TxtID)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Manufacture No", .Location = New System.Drawing.Point(898, 107), .AutoSize = True})
        Me.TxtManufactureNo.Name = "TxtManufactureNo" : Me.TxtManufactureNo.Location = New System.Drawing.Point(998, 104) : Me.TxtManufactureNo.Width = 130
        Me.Controls.Add(Me.TxtManufactureNo)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Item Name Arb", .Location = New System.Drawing.Point(178, 135), .AutoSize = True})
        Me.TxtItemNameArb.Name = "TxtItemNameArb" : Me.TxtItemNameArb.Location = New System.Drawing.Point(278, 132) : Me.TxtItemNameArb.Width = 130
        Me.Controls.Add(Me.TxtItemNameArb)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Location", .Location = New System.Drawing.Point(418, 135), .AutoSize = True})
        Me.TxtLocation.Name = "TxtLocation" : Me.TxtLocation.Location = New System.Drawing.Point(518, 132) : Me.TxtLocation.Width = 130
        Me.Controls.Add(Me.TxtLocation)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Extra Date", .Location = New System.Drawing.Point(658, 135), .AutoSize = True})
        Me.TxtExtraDate.Name = "TxtExtraDate" : Me.TxtExtraDate.Location = New System.Drawing.Point(758, 132) : Me.TxtExtraDate.Width = 130
        Me.Controls.Add(Me.TxtExtraDate)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Item No", .Location = New System.Drawing.Point(898, 135), .AutoSize = True})
        Me.TxtItemNo.Name = "TxtItemNo" : Me.TxtItemNo.Location = New System.Drawing.Point(998, 132) : Me.TxtItemNo.Width = 130
        Me.Controls.Add(Me.TxtItemNo)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Barcode", .Location = New System.Drawing.Point(178, 163), .AutoSize = True})
        Me.TXTBarcode.Name = "TXTBarcode" : Me.TXTBarcode.Location = New System.Drawing.Point(278, 160) : Me.TXTBarcode.Width = 130
        Me.Controls.Add(Me.TXTBarcode)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Profit", .Location = New System.Drawing.Point(418, 163), .AutoSize = True})
        Me.TxtProfit.Name = "TxtProfit" : Me.TxtProfit.Location = New System.Drawing.Point(518, 160) : Me.TxtProfit.Width = 130
        Me.Controls.Add(Me.TxtProfit)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Gruop Name", .Location = New System.Drawing.Point(658, 163), .AutoSize = True})
        Me.CmbGruopName.Name = "CmbGruopName" : Me.CmbGruopName.Location = New System.Drawing.Point(758, 160) : Me.CmbGruopName.Width = 130
        Me.Controls.Add(Me.CmbGruopName)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Company", .Location = New System.Drawing.Point(898, 163), .AutoSize = True})
        Me.CmbCompany.Name = "CmbCompany" : Me.CmbCompany.Location = New System.Drawing.Point(998, 160) : Me.CmbCompany.Width = 130
        Me.Controls.Add(Me.CmbCompany)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Label Location", .Location = New System.Drawing.Point(178, 191), .AutoSize = True})
        Me.cbLabelLocation.Name = "cbLabelLocation" : Me.cbLabelLocation.Location = New System.Drawing.Point(278, 188) : Me.cbLabelLocation.Width = 130
        Me.Controls.Add(Me.cbLabelLocation)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Type", .Location = New System.Drawing.Point(418, 191), .AutoSize = True})
        Me.CmbType.Name = "CmbType" : Me.CmbType.Location = New System.Drawing.Point(518, 188) : Me.CmbType.Width = 130
        Me.Controls.Add(Me.CmbType)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Stats", .Location = New System.Drawing.Point(658, 191), .AutoSize = True})
        Me.CmbStats.Name = "CmbStats" : Me.CmbStats.Location = New System.Drawing.Point(758, 188) : Me.CmbStats.Width = 130
        Me.Controls.Add(Me.CmbStats)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Unit Name", .Location = New System.Drawing.Point(898, 191), .AutoSize = True})
        Me.CmbUnitName.Name = "CmbUnitName" : Me.CmbUnitName.Location = New System.Drawing.Point(998, 188) : Me.CmbUnitName.Width = 130
        Me.Controls.Add(Me.CmbUnitName)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Tax Amount", .Location = New System.Drawing.Point(178, 219), .AutoSize = True})
        Me.TxtTaxAmount.Name = "TxtTaxAmount" : Me.TxtTaxAmount.Location = New System.Drawing.Point(278, 216) : Me.TxtTaxAmount.Width = 130
        Me.Controls.Add(Me.TxtTaxAmount)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Categories Vat", .Location = New System.Drawing.Point(418, 219), .AutoSize = True})
        Me.CmbCategoriesVat.Name = "CmbCategoriesVat" : Me.CmbCategoriesVat.Location = New System.Drawing.Point(518, 216) : Me.CmbCategoriesVat.Width = 130
        Me.Controls.Add(Me.CmbCategoriesVat)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Item Name Eng", .Location = New System.Drawing.Point(658, 219), .AutoSize = True})
        Me.TxtItemNameEng.Name = "TxtItemNameEng" : Me.TxtItemNameEng.Location = New System.Drawing.Point(758, 216) : Me.TxtItemNameEng.Width = 130
        Me.Controls.Add(Me.TxtItemNameEng)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Mode Name", .Location = New System.Drawing.Point(898, 219), .AutoSize = True})
        Me.CmbModeName.Name = "CmbModeName" : Me.CmbModeName.Location = New System.Drawing.Point(998, 216) : Me.CmbModeName.Width = 130
        Me.Controls.Add(Me.CmbModeName)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Weight", .Location = New System.Drawing.Point(178, 247), .AutoSize = True})
        Me.TxtWeight.Name = "TxtWeight" : Me.TxtWeight.Location = New System.Drawing.Point(278, 244) : Me.TxtWeight.Width = 130
        Me.Controls.Add(Me.TxtWeight)
        Me.Controls.Add(New System.Windows.Forms.Label With {.Text = "Gruop Name S", .Location = New System.Drawing.Point(418, 247), .AutoSize = True})
        Me.CmbGruopNameS.Name = "CmbGruopNameS" : Me.CmbGruopNameS.Location = New System.Drawing.Point(518, 244) : Me.CmbGruopNameS.Width = 130
        Me.Controls.Add(Me.CmbGruopNameS)
        Me.DtExpireData.Mask = "0000/00/00"
        Me.PBImageItem.Size = New System.Drawing.Size(300, 260) : Me.PBImageItem.SizeMode = PictureBoxSizeMode.Zoom
        Me.Controls.Add(Me.TabControl1)
        Me.Controls.Add(Me.LisNo)
        Me.Controls.Add(PnlButtons)
        Me.ResumeLayout(False)
        Me.PerformLayout()
    End Sub
End Class
