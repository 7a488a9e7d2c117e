Partial Class MainMDI
    Inherits System.Windows.Forms.Form


    'NOTE: The following procedure is required by the Windows Form Designer
    'It can be modified using the Windows Form Designer.  
    'Do not modify it using the code editor.
    <System.Diagnostics.DebuggerStepThrough()>
    Private Sub InitializeComponent()
        components = New ComponentModel.Container()
        Dim resources As ComponentModel.ComponentResourceManager = New ComponentModel.ComponentResourceManager(GetType(MainMDI))
        ToolTip = New System.Windows.Forms.ToolTip(components)
        MenuStrip1 = New MenuStrip()
        MuFile = New ToolStripMenuItem()
        FrmInfoSystem = New ToolStripMenuItem()
        FrmAccountingSetting = New ToolStripMenuItem()
        ToolStripSeparator6 = New ToolStripSeparator()
        FrmCloseFini = New ToolStripMenuItem()
        FrmRotatAccount = New ToolStripMenuItem()
        FrmArchive = New ToolStripMenuItem()
        ToolStripSeparator11 = New ToolStripSeparator()
        FrmCloseForm = New ToolStripMenuItem()
        ToolStripSeparator127 = New ToolStripSeparator()
        FrmUserGroups = New ToolStripMenuItem()
        FrmUserPerm = New ToolStripMenuItem()
        FrmChangePass = New ToolStripMenuItem()
        FrmCurrentSystem = New ToolStripMenuItem()
        ToolStripSeparator12 = New ToolStripSeparator()
        FrmBackup = New ToolStripMenuItem()
        ToolStripSeparator55 = New ToolStripSeparator()
        FrmSysRecord = New ToolStripMenuItem()
        FrmRecordMove = New ToolStripMenuItem()
        FrmStatRecord = New ToolStripMenuItem()
        ToolStripSeparator96 = New ToolStripSeparator()
        FrmMantFile = New ToolStripMenuItem()
        MinCurrentFile = New ToolStripMenuItem()
        ToolStripSeparator67 = New ToolStripSeparator()
        MinUpdateFile = New ToolStripMenuItem()
        ToolStripSeparator53 = New ToolStripSeparator()
        FrmLogoutUser = New ToolStripMenuItem()
        Me.FrmExitSystem = New System.Windows.Forms.ToolStripMenuItem()
        البياناتالاساسيهToolStripMenuItem = New ToolStripMenuItem()
        FrmBranch = New ToolStripMenuItem()
        FrmWarehouse = New ToolStripMenuItem()
        FrmBranchWare = New ToolStripMenuItem()
        ToolStripSeparator35 = New ToolStripSeparator()
        FrmSalesman = New ToolStripMenuItem()
        ToolStripSeparator56 = New ToolStripSeparator()
        FrmCustomerCash = New ToolStripMenuItem()
        FrmCustomer = New ToolStripMenuItem()
        FrmProvider = New ToolStripMenuItem()
        ToolStripSeparator128 = New ToolStripSeparator()
        FrmUnit = New ToolStripMenuItem()
        FrmGroup = New ToolStripMenuItem()
        FrmClasses = New ToolStripMenuItem()
        FrmCompany = New ToolStripMenuItem()
        ToolStripSeparator110 = New ToolStripSeparator()
        FrmItems = New ToolStripMenuItem()
        FrmPriceItem = New ToolStripMenuItem()
        FrmItemJoins = New ToolStripMenuItem()
        ToolStripSeparator58 = New ToolStripSeparator()
        FrmFunds = New ToolStripMenuItem()
        ToolStripSeparator50 = New ToolStripSeparator()
        FrmCars = New ToolStripMenuItem()
        FrmCarrierGood = New ToolStripMenuItem()
        ToolStripSeparator60 = New ToolStripSeparator()
        FrmCostCenter = New ToolStripMenuItem()
        ToolStripSeparator70 = New ToolStripSeparator()
        FrmDepratmentsPos = New ToolStripMenuItem()
        FrmSitesNo = New ToolStripMenuItem()
        FrmNotesItems = New ToolStripMenuItem()
        InventoryToolStripMenuItem = New ToolStripMenuItem()
        FrmPageStock = New ToolStripMenuItem()
        FrmBarcodeStock = New ToolStripMenuItem()
        FrmInventoryStock = New ToolStripMenuItem()
        ToolStripSeparator1 = New ToolStripSeparator()
        FrmOpenQty = New ToolStripMenuItem()
        FrmEditAddQty = New ToolStripMenuItem()
        FrmEditSubQty = New ToolStripMenuItem()
        ToolStripSeparator13 = New ToolStripSeparator()
        FrmOutQty = New ToolStripMenuItem()
        FrmInQty = New ToolStripMenuItem()
        ToolStripSeparator14 = New ToolStripSeparator()
        FrmTransferQty = New ToolStripMenuItem()
        FrmReceiveQty = New ToolStripMenuItem()
        ToolStripSeparator42 = New ToolStripSeparator()
        FrmMainQty = New ToolStripMenuItem()
        TsBalanceCustomer = New ToolStripMenuItem()
        FrmQuotation = New ToolStripMenuItem()
        FrmPreparationOrder = New ToolStripMenuItem()
        ToolStripSeparator105 = New ToolStripSeparator()
        FrmJobOrder = New ToolStripMenuItem()
        FrmReturnJobOrder = New ToolStripMenuItem()
        ToolStripSeparator43 = New ToolStripSeparator()
        FrmSpecialOffer = New ToolStripMenuItem()
        FrmCustomerGiftsPoint = New ToolStripMenuItem()
        FrmCustomersCoupons = New ToolStripMenuItem()
        ToolStripSeparator71 = New ToolStripSeparator()
        FrmSalesInvoice = New ToolStripMenuItem()
        FrmReturnSalesInvoice = New ToolStripMenuItem()
        ToolStripSeparator28 = New ToolStripSeparator()
        FrmSalesInvoiceCashier = New ToolStripMenuItem()
        FrmReturnSalesInvoiceCashier = New ToolStripMenuItem()
        ToolStripSeparator44 = New ToolStripSeparator()
        FrmCashierIntPos = New ToolStripMenuItem()
        FrmCashierExtPos = New ToolStripMenuItem()
        FrmRetrenCashierPos = New ToolStripMenuItem()
        ToolStripSeparator47 = New ToolStripSeparator()
        FrmPlanSites = New ToolStripMenuItem()
        FrmTransferSites = New ToolStripMenuItem()
        ToolStripSeparator38 = New ToolStripSeparator()
        FrmCloseOrders = New ToolStripMenuItem()
        FrmScreenOrders = New ToolStripMenuItem()
        ToolStripSeparator17 = New ToolStripSeparator()
        FrmInventoryCashier = New ToolStripMenuItem()
        FrmCloseCollectingItems = New ToolStripMenuItem()
        ToolStripSeparator123 = New ToolStripSeparator()
        FrmEditCostSalesInvoice = New ToolStripMenuItem()
        FrmEditPaymentInvoice = New ToolStripMenuItem()
        ToolStripSeparator124 = New ToolStripSeparator()
        FrmSearchBarcodeNo = New ToolStripMenuItem()
        ToolStripSeparator73 = New ToolStripSeparator()
        FrmReportOfInvoiceClearance = New ToolStripMenuItem()
        PurchasesToolStripMenuItem = New ToolStripMenuItem()
        FrmLackQtyOrder = New ToolStripMenuItem()
        FrmOrderPurchase = New ToolStripMenuItem()
        ToolStripSeparator64 = New ToolStripSeparator()
        FrmPurchaseInvoice = New ToolStripMenuItem()
        FrmReturnPurchaseInvoice = New ToolStripMenuItem()
        ToolStripSeparator29 = New ToolStripSeparator()
        FrmMantCostItem = New ToolStripMenuItem()
        AccountingToolStripMenuItem = New ToolStripMenuItem()
        FrmCardAccount = New ToolStripMenuItem()
        ToolStripSeparator31 = New ToolStripSeparator()
        FrmGroupsAssets = New ToolStripMenuItem()
        FrmCardsAssets = New ToolStripMenuItem()
        ToolStripSeparator18 = New ToolStripSeparator()
        FrmGaidEntry = New ToolStripMenuItem()
        ToolStripSeparator19 = New ToolStripSeparator()
        FrmReceiptVouchersN = New ToolStripMenuItem()
        ToolStripSeparator83 = New ToolStripSeparator()
        FrmPaymentVouchersN = New ToolStripMenuItem()
        ToolStripSeparator82 = New ToolStripSeparator()
        FrmDiscountVouchares = New ToolStripMenuItem()
        ToolStripSeparator23 = New ToolStripSeparator()
        FrmOpenBalance = New ToolStripMenuItem()
        FrmChartOfAccount = New ToolStripMenuItem()
        FrmLimitDebit = New ToolStripMenuItem()
        ToolStripSeparator30 = New ToolStripSeparator()
        FrmMoveFundCash = New ToolStripMenuItem()
        ToolStripSeparator41 = New ToolStripSeparator()
        FrmMantanChart = New ToolStripMenuItem()
        FrmMantanChartF = New ToolStripMenuItem()
        ToolStripSeparator59 = New ToolStripSeparator()
        FrmMantanChartS = New ToolStripMenuItem()
        FrmChartBalance = New ToolStripMenuItem()
        ToolStripSeparator79 = New ToolStripSeparator()
        FrmMovementVAT = New ToolStripMenuItem()
        FrmFormVAT = New ToolStripMenuItem()
        ToolStripSeparator97 = New ToolStripSeparator()
        FrmReportChart = New ToolStripMenuItem()
        ToolStripSeparator7 = New ToolStripSeparator()
        FrmPostDoc = New ToolStripMenuItem()
        FrmSearchDoc = New ToolStripMenuItem()
        MuSystem = New ToolStripMenuItem()
        FrmSystemOp = New ToolStripMenuItem()
        FrmDocSystem = New ToolStripMenuItem()
        FrmDocumentSequenceSettings = New ToolStripMenuItem()
        ToolStripSeparator147 = New ToolStripSeparator()
        FrmElectronicscales = New ToolStripMenuItem()
        FrmBarcodeItems = New ToolStripMenuItem()
        ToolStripSeparator157 = New ToolStripSeparator()
        FrmDisCustomer = New ToolStripMenuItem()
        FrmDisplayCashier = New ToolStripMenuItem()
        ToolStripSeparator158 = New ToolStripSeparator()
        FrmPrintSett = New ToolStripMenuItem()
        FrmPrinterPOS = New ToolStripMenuItem()
        FrmGroupOrder = New ToolStripMenuItem()
        ToolStripSeparator159 = New ToolStripSeparator()
        FrmDiscountCards = New ToolStripMenuItem()
        ToolStripSeparator57 = New ToolStripSeparator()
        FrmSettingEmailInvoice = New ToolStripMenuItem()
        FrmSeetingZacat = New ToolStripMenuItem()
        ToolStripSeparator86 = New ToolStripSeparator()
        FrmSettingBranchOrders = New ToolStripMenuItem()
        ToolStripSeparator69 = New ToolStripSeparator()
        TSettingBank = New ToolStripMenuItem()
        ToolStripSeparator84 = New ToolStripSeparator()
        FrmPolicyPayment = New ToolStripMenuItem()
        FrmContractDetails = New ToolStripMenuItem()
        ToolStripSeparator2 = New ToolStripSeparator()
        FrmCopyItem = New ToolStripMenuItem()
        FrmImportData = New ToolStripMenuItem()
        FrmImportItems = New ToolStripMenuItem()
        ToolStripSeparator27 = New ToolStripSeparator()
        FrmImportCustPoint = New ToolStripMenuItem()
        FrmImportCustomer = New ToolStripMenuItem()
        ToolStripSeparator139 = New ToolStripSeparator()
        FrmImportProvider = New ToolStripMenuItem()
        ToolStripSeparator140 = New ToolStripSeparator()
        FrmImportEmpl = New ToolStripMenuItem()
        ToolStripSeparator15 = New ToolStripSeparator()
        Me.FrmTask = New ToolStripMenuItem()
        ToolStripSeparator95 = New ToolStripSeparator()
        FrmIconsForm = New ToolStripMenuItem()
        ToolStripSeparator99 = New ToolStripSeparator()
        FrmApprovedDoc = New ToolStripMenuItem()
        FrmSytemArams = New ToolStripMenuItem()
        ToolStripSeparator9 = New ToolStripSeparator()
        FrmActiveSystem = New ToolStripMenuItem()
        FrmSupportTv = New ToolStripMenuItem()
        Sup_Tm = New ToolStripMenuItem()
        ToolStripSeparator61 = New ToolStripSeparator()
        Sup_Ad = New ToolStripMenuItem()
        ToolStripSeparator174 = New ToolStripSeparator()
        Su_Rus = New ToolStripMenuItem()
        ToolStripSeparator21 = New ToolStripSeparator()
        FrmEngLang = New ToolStripMenuItem()
        FrnCal = New ToolStripMenuItem()
        ToolStripSeparator26 = New ToolStripSeparator()
        FrmBachground = New ToolStripMenuItem()
        FrmColorForm = New ToolStripMenuItem()
        ToolStripSeparator48 = New ToolStripSeparator()
        FrmSettingSMS = New ToolStripMenuItem()
        FrmSendSMS = New ToolStripMenuItem()
        ToolStripSeparator62 = New ToolStripSeparator()
        FrmSettingSyn = New ToolStripMenuItem()
        ToolStripSeparator16 = New ToolStripSeparator()
        FrmEmail = New ToolStripMenuItem()
        ToolStripSeparator85 = New ToolStripSeparator()
        FrmSettingWhatsApp = New ToolStripMenuItem()
        ToolStripSeparator40 = New ToolStripSeparator()
        FrmCalnderEvenvt = New ToolStripMenuItem()
        FrmHelp = New ToolStripMenuItem()
        ToolStripSeparator75 = New ToolStripSeparator()
        FrmAboutSystem = New ToolStripMenuItem()
        ToolStripMenuItem4 = New ToolStripMenuItem()
        FrmDeparments = New ToolStripMenuItem()
        FrmJobsEmployee = New ToolStripMenuItem()
        FrmQulfcationEmployee = New ToolStripMenuItem()
        FrmStatsEmployee = New ToolStripMenuItem()
        ToolStripSeparator134 = New ToolStripSeparator()
        FrmEmployee = New ToolStripMenuItem()
        FrmReportEmployess = New ToolStripMenuItem()
        ToolStripSeparator133 = New ToolStripSeparator()
        FrmTransferFinger = New ToolStripMenuItem()
        FrmAttandanceWezird = New ToolStripMenuItem()
        FrmAttendanceEmployee = New ToolStripMenuItem()
        FrmAttandanceTotal = New ToolStripMenuItem()
        ToolStripSeparator111 = New ToolStripSeparator()
        FrmAttandanceDetails = New ToolStripMenuItem()
        ToolStripSeparator132 = New ToolStripSeparator()
        FrmOverTimeEmp = New ToolStripMenuItem()
        FrmExitEmployees = New ToolStripMenuItem()
        ToolStripSeparator77 = New ToolStripSeparator()
        FrmPostSalary = New ToolStripMenuItem()
        FrmSalaryEm = New ToolStripMenuItem()
        FrmSaleryEmployees = New ToolStripMenuItem()
        FrmSalaryTotal = New ToolStripMenuItem()
        ToolStripSeparator112 = New ToolStripSeparator()
        FrmSalaryDetails = New ToolStripMenuItem()
        ToolStripSeparator131 = New ToolStripSeparator()
        FrmEmployeeBalance = New ToolStripMenuItem()
        ToolStripSeparator130 = New ToolStripSeparator()
        FrmPlanEmployees = New ToolStripMenuItem()
        FrmMovementEmployess = New ToolStripMenuItem()
        ToolStripSeparator114 = New ToolStripSeparator()
        FrmFormExit = New ToolStripMenuItem()
        FrmLoansOrder = New ToolStripMenuItem()
        FrmLeaveOrder = New ToolStripMenuItem()
        ReportToolStripMenuItem = New ToolStripMenuItem()
        FrmReportInventoryStocks = New ToolStripMenuItem()
        FrmReportStockTotal = New ToolStripMenuItem()
        ToolStripSeparator107 = New ToolStripSeparator()
        FrmReportStockDetails = New ToolStripMenuItem()
        ToolStripSeparator144 = New ToolStripSeparator()
        FrmReportEditStock = New ToolStripMenuItem()
        ToolStripSeparator145 = New ToolStripSeparator()
        FrmReportIncomQty = New ToolStripMenuItem()
        ToolStripSeparator146 = New ToolStripSeparator()
        FrmReportTransferQty = New ToolStripMenuItem()
        FrmReportReceiveQty = New ToolStripMenuItem()
        FrmReportTranasferQty = New ToolStripMenuItem()
        ToolStripSeparator68 = New ToolStripSeparator()
        FrmRqustedQty = New ToolStripMenuItem()
        FrmRqustedQtyPoint = New ToolStripMenuItem()
        ToolStripSeparator3 = New ToolStripSeparator()
        FrmRqustedQtySales = New ToolStripMenuItem()
        FrmIndexItem = New ToolStripMenuItem()
        FrmIndexDetalis = New ToolStripMenuItem()
        ToolStripSeparator63 = New ToolStripSeparator()
        FrmIndexTotal = New ToolStripMenuItem()
        FrmStagnantItems = New ToolStripMenuItem()
        FrmExpiredItems = New ToolStripMenuItem()
        FrmReportItemsJoin = New ToolStripMenuItem()
        ToolStripSeparator65 = New ToolStripSeparator()
        FrmStockPeriod = New ToolStripMenuItem()
        ToolStripDropDownButton7 = New ToolStripMenuItem()
        FrmMovementItemsTotal = New ToolStripMenuItem()
        ToolStripSeparator66 = New ToolStripSeparator()
        FrmMovementItemsDetails = New ToolStripMenuItem()
        ToolStripSeparator92 = New ToolStripSeparator()
        FrmMovementItemsAnlysis = New ToolStripMenuItem()
        FrmStatementItems = New ToolStripMenuItem()
        ToolStripSeparator54 = New ToolStripSeparator()
        FrmReportSalesmanQty = New ToolStripMenuItem()
        ToolStripSeparator36 = New ToolStripSeparator()
        FrmCustomerItems = New ToolStripMenuItem()
        FrmItemsProvider = New ToolStripMenuItem()
        FrmReportProCuItems = New ToolStripMenuItem()
        ToolStripSeparator5 = New ToolStripSeparator()
        FrmStockBalance = New ToolStripMenuItem()
        ToolStripMenuItem2 = New ToolStripMenuItem()
        FrmReportQuotation = New ToolStripMenuItem()
        FrmReportPreparationOrder = New ToolStripMenuItem()
        FrmReportSptiaclOffer = New ToolStripMenuItem()
        FrmReportOfCustomerCoupon = New ToolStripMenuItem()
        ToolStripSeparator10 = New ToolStripSeparator()
        FrmReportJobOrder = New ToolStripMenuItem()
        FrmReportReturnJobOrder = New ToolStripMenuItem()
        FrmReportJobOrderQty = New ToolStripMenuItem()
        ToolStripSeparator25 = New ToolStripSeparator()
        FrmReturnPosOrder = New ToolStripMenuItem()
        ToolStripSeparator34 = New ToolStripSeparator()
        FrmReportSalesInvoice = New ToolStripMenuItem()
        FrmReportReturnSalesInvoice = New ToolStripMenuItem()
        FrmStatisticsPOS = New ToolStripMenuItem()
        ToolStripSeparator33 = New ToolStripSeparator()
        FrmReportInventoryCashier = New ToolStripMenuItem()
        FrmReportCashier = New ToolStripMenuItem()
        FrmCashierSalesTotal = New ToolStripMenuItem()
        ToolStripSeparator22 = New ToolStripSeparator()
        FrmCashierSalesDetails = New ToolStripMenuItem()
        ToolStripSeparator100 = New ToolStripSeparator()
        FrmCashierSalesAnlysis = New ToolStripMenuItem()
        FrmNetworkBank = New ToolStripMenuItem()
        ToolStripSeparator46 = New ToolStripSeparator()
        FrmReportSalesInvoicePaynent = New ToolStripMenuItem()
        FrmReportSalesInvoiceDue = New ToolStripMenuItem()
        ToolStripSeparator24 = New ToolStripSeparator()
        FrmSalesPriceItem = New ToolStripMenuItem()
        FrmMovementSales = New ToolStripMenuItem()
        TSSalesTypePeriod = New ToolStripMenuItem()
        ToolStripSeparator160 = New ToolStripSeparator()
        TSSalesTypeClass = New ToolStripMenuItem()
        ToolStripSeparator161 = New ToolStripSeparator()
        TSSalesTypeGroups = New ToolStripMenuItem()
        ToolStripSeparator162 = New ToolStripSeparator()
        TSSalesTypeCompanis = New ToolStripMenuItem()
        ToolStripSeparator163 = New ToolStripSeparator()
        TSSalesTypeItems = New ToolStripMenuItem()
        ToolStripSeparator164 = New ToolStripSeparator()
        TSSalesTypeWarehous = New ToolStripMenuItem()
        ToolStripSeparator171 = New ToolStripSeparator()
        TSSalesTypeCustomers = New ToolStripMenuItem()
        ToolStripSeparator8 = New ToolStripSeparator()
        FrmProfitItems = New ToolStripMenuItem()
        FrmProfitItemTotal = New ToolStripMenuItem()
        ToolStripSeparator39 = New ToolStripSeparator()
        FrmProfitItemDetails = New ToolStripMenuItem()
        ToolStripSeparator49 = New ToolStripSeparator()
        FrmProfitItemAnlysis = New ToolStripMenuItem()
        ToolStripSeparator52 = New ToolStripSeparator()
        FrmProfitItemsMontly = New ToolStripMenuItem()
        FrmReportOfSalesInvoiceProfit = New ToolStripMenuItem()
        ToolStripSeparator101 = New ToolStripSeparator()
        FrmIncomingSalesQty = New ToolStripMenuItem()
        FrmSalesmnComission = New ToolStripMenuItem()
        SalesmnComissionTotal = New ToolStripMenuItem()
        SalesmnComissionDetials = New ToolStripMenuItem()
        ToolStripSeparator78 = New ToolStripSeparator()
        FrmIncomingSalesItemsSummary = New ToolStripMenuItem()
        FrmIncomingSalesItemsDetails = New ToolStripMenuItem()
        ToolStripSeparator37 = New ToolStripSeparator()
        FrmCustomersBalance = New ToolStripMenuItem()
        FrmBalanceCustomerCash = New ToolStripMenuItem()
        ToolStripSeparator45 = New ToolStripSeparator()
        FrmExpSales = New ToolStripMenuItem()
        FrmExSalesTotal = New ToolStripMenuItem()
        ToolStripSeparator20 = New ToolStripSeparator()
        FrmExSalesDetails = New ToolStripMenuItem()
        ToolStripMenuItem12 = New ToolStripMenuItem()
        FrmOrderLackInventory = New ToolStripMenuItem()
        FrmReportOrderPur = New ToolStripMenuItem()
        ToolStripSeparator117 = New ToolStripSeparator()
        FrmReportPurchasesInvoice = New ToolStripMenuItem()
        FrmReportReturnPurchases = New ToolStripMenuItem()
        ToolStripSeparator116 = New ToolStripSeparator()
        FrmPricePurchase = New ToolStripMenuItem()
        FrmMovementPurchase = New ToolStripMenuItem()
        TSPurchaseTypePeriod = New ToolStripMenuItem()
        ToolStripSeparator165 = New ToolStripSeparator()
        TSPurchaseClassPeriod = New ToolStripMenuItem()
        ToolStripSeparator166 = New ToolStripSeparator()
        TSPurchaseGroupPeriod = New ToolStripMenuItem()
        ToolStripSeparator167 = New ToolStripSeparator()
        TSPurchaseCompanisPeriod = New ToolStripMenuItem()
        ToolStripSeparator168 = New ToolStripSeparator()
        TSPurchaseItemsPeriod = New ToolStripMenuItem()
        ToolStripSeparator169 = New ToolStripSeparator()
        TSPurchaseWarehousePeriod = New ToolStripMenuItem()
        ToolStripSeparator172 = New ToolStripSeparator()
        TSPurchaseSupplierPeriod = New ToolStripMenuItem()
        ToolStripSeparator72 = New ToolStripSeparator()
        FrmReportPurchaseInvoicePaynent = New ToolStripMenuItem()
        FrmReportPurchaseDue = New ToolStripMenuItem()
        ToolStripSeparator98 = New ToolStripSeparator()
        FrmProviderBalance = New ToolStripMenuItem()
        ToolStripSeparator115 = New ToolStripSeparator()
        FrmExpPuarchase = New ToolStripMenuItem()
        FrmReportPurchaseExpTotal = New ToolStripMenuItem()
        ToolStripSeparator4 = New ToolStripSeparator()
        FrmReportPurchaseExpDetails = New ToolStripMenuItem()
        ToolStripMenuItem3 = New ToolStripMenuItem()
        FrmStatmentAcc = New ToolStripMenuItem()
        FrmStatAccDetails = New ToolStripMenuItem()
        ToolStripSeparator76 = New ToolStripSeparator()
        FrmStatAccTotal = New ToolStripMenuItem()
        ToolStripSeparator103 = New ToolStripSeparator()
        FrmReportRece = New ToolStripMenuItem()
        FrmReportPay = New ToolStripMenuItem()
        FrmReportDisVochTotal = New ToolStripMenuItem()
        ToolStripDropDownButton19 = New ToolStripMenuItem()
        FrmReportGaidTotal = New ToolStripMenuItem()
        ToolStripSeparator136 = New ToolStripSeparator()
        FrmReportGaidDetials = New ToolStripMenuItem()
        ToolStripSeparator138 = New ToolStripSeparator()
        FrmReportCheck = New ToolStripMenuItem()
        ToolStripSeparator80 = New ToolStripSeparator()
        FrmFundBalance = New ToolStripMenuItem()
        ToolStripSeparator51 = New ToolStripSeparator()
        FrmMoveCostCenter = New ToolStripMenuItem()
        FrmCostCenterBalance = New ToolStripMenuItem()
        ToolStripSeparator135 = New ToolStripSeparator()
        FrmReportFiexidData = New ToolStripMenuItem()
        FrmReportDeprtion = New ToolStripMenuItem()
        FrmRemoveFiexid = New ToolStripMenuItem()
        ToolStripSeparator126 = New ToolStripSeparator()
        FrmLedgerGAccount = New ToolStripMenuItem()
        FrmLedgerDAccount = New ToolStripMenuItem()
        ToolStripSeparator74 = New ToolStripSeparator()
        FrmTradingAccount = New ToolStripMenuItem()
        FrmLoessAccount = New ToolStripMenuItem()
        ToolStripSeparator120 = New ToolStripSeparator()
        FrmReviewAccount = New ToolStripMenuItem()
        FrmReviewMoveAccount = New ToolStripMenuItem()
        ToolStripSeparator32 = New ToolStripSeparator()
        FrmReviewBalanceAccount = New ToolStripMenuItem()
        ToolStripSeparator81 = New ToolStripSeparator()
        FrmGenralBedget = New ToolStripMenuItem()
        ToolStripMenuItem5 = New ToolStripMenuItem()
        Panel2 = New Panel()
        StatusStrip = New System.Windows.Forms.StatusStrip()
        TsBranchName = New ToolStripStatusLabel()
        TsBranchNameR = New ToolStripStatusLabel()
        TsUserName = New ToolStripStatusLabel()
        TsUserNameR = New ToolStripStatusLabel()
        TsDateM = New ToolStripStatusLabel()
        TsDateH = New ToolStripStatusLabel()
        TSTime = New ToolStripStatusLabel()
        TsElectronicOrders = New ToolStripStatusLabel()
        BtnSyn = New ToolStripStatusLabel()
        BtnSynprogress = New ToolStripProgressBar()
        BtnInformation = New ToolStripStatusLabel()
        PList = New Panel()
        ContextMenuStrip1 = New ContextMenuStrip(components)
        ShowHideTask = New ToolStripMenuItem()
        Panel3 = New Panel()
        P7 = New Panel()
        P6 = New Panel()
        P0 = New Panel()
        P5 = New Panel()
        P4 = New Panel()
        P1 = New Panel()
        P3 = New Panel()
        Timer2 = New System.Windows.Forms.Timer(components)
        BackgroundWorker1 = New ComponentModel.BackgroundWorker()
        Timer1 = New System.Windows.Forms.Timer(components)
        MenuStrip1.SuspendLayout()
        Panel2.SuspendLayout()
        StatusStrip.SuspendLayout()
        PList.SuspendLayout()
        ContextMenuStrip1.SuspendLayout()
        SuspendLayout()
        ' 
        ' MenuStrip1
        ' 
        resources.ApplyResources(MenuStrip1, "MenuStrip1")
        MenuStrip1.BackColor = Color.FromArgb(CByte(47), CByte(82), CByte(117))
        MenuStrip1.GripStyle = ToolStripGripStyle.Visible
        MenuStrip1.Items.AddRange(New ToolStripItem() {MuFile, البياناتالاساسيهToolStripMenuItem, InventoryToolStripMenuItem, TsBalanceCustomer, PurchasesToolStripMenuItem, AccountingToolStripMenuItem, MuSystem, ToolStripMenuItem4, ReportToolStripMenuItem, ToolStripMenuItem2, ToolStripMenuItem12, ToolStripMenuItem3, ToolStripMenuItem5})
        MenuStrip1.LayoutStyle = ToolStripLayoutStyle.Flow
        MenuStrip1.Name = "MenuStrip1"
        MenuStrip1.RenderMode = ToolStripRenderMode.System
        ' 
        ' MuFile
        ' 
        resources.ApplyResources(MuFile, "MuFile")
        MuFile.DropDownItems.AddRange(New ToolStripItem() {FrmInfoSystem, FrmAccountingSetting, ToolStripSeparator6, FrmCloseFini, FrmRotatAccount, FrmArchive, ToolStripSeparator11, FrmCloseForm, ToolStripSeparator127, FrmUserGroups, FrmUserPerm, FrmChangePass, FrmCurrentSystem, ToolStripSeparator12, FrmBackup, ToolStripSeparator55, FrmSysRecord, FrmRecordMove, FrmStatRecord, ToolStripSeparator96, FrmMantFile, ToolStripSeparator53, FrmLogoutUser, Me.FrmExitSystem})
        MuFile.ForeColor = Color.White
        MuFile.Name = "MuFile"
        MuFile.Padding = New Padding(0)
        ' 
        ' FrmInfoSystem
        ' 
        resources.ApplyResources(FrmInfoSystem, "FrmInfoSystem")
        FrmInfoSystem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmInfoSystem.Name = "FrmInfoSystem"
        FrmInfoSystem.Padding = New Padding(0)
        ' 
        ' FrmAccountingSetting
        ' 
        resources.ApplyResources(FrmAccountingSetting, "FrmAccountingSetting")
        FrmAccountingSetting.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmAccountingSetting.Name = "FrmAccountingSetting"
        ' 
        ' ToolStripSeparator6
        ' 
        ToolStripSeparator6.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator6.Name = "ToolStripSeparator6"
        resources.ApplyResources(ToolStripSeparator6, "ToolStripSeparator6")
        ' 
        ' FrmCloseFini
        ' 
        resources.ApplyResources(FrmCloseFini, "FrmCloseFini")
        FrmCloseFini.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCloseFini.Name = "FrmCloseFini"
        ' 
        ' FrmRotatAccount
        ' 
        resources.ApplyResources(FrmRotatAccount, "FrmRotatAccount")
        FrmRotatAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRotatAccount.Name = "FrmRotatAccount"
        ' 
        ' FrmArchive
        ' 
        resources.ApplyResources(FrmArchive, "FrmArchive")
        FrmArchive.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmArchive.Name = "FrmArchive"
        ' 
        ' ToolStripSeparator11
        ' 
        ToolStripSeparator11.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator11.Name = "ToolStripSeparator11"
        resources.ApplyResources(ToolStripSeparator11, "ToolStripSeparator11")
        ' 
        ' FrmCloseForm
        ' 
        resources.ApplyResources(FrmCloseForm, "FrmCloseForm")
        FrmCloseForm.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCloseForm.Name = "FrmCloseForm"
        ' 
        ' ToolStripSeparator127
        ' 
        ToolStripSeparator127.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator127.Name = "ToolStripSeparator127"
        resources.ApplyResources(ToolStripSeparator127, "ToolStripSeparator127")
        ' 
        ' FrmUserGroups
        ' 
        resources.ApplyResources(FrmUserGroups, "FrmUserGroups")
        FrmUserGroups.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmUserGroups.Name = "FrmUserGroups"
        ' 
        ' FrmUserPerm
        ' 
        resources.ApplyResources(FrmUserPerm, "FrmUserPerm")
        FrmUserPerm.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmUserPerm.Name = "FrmUserPerm"
        ' 
        ' FrmChangePass
        ' 
        resources.ApplyResources(FrmChangePass, "FrmChangePass")
        FrmChangePass.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmChangePass.Name = "FrmChangePass"
        ' 
        ' FrmCurrentSystem
        ' 
        resources.ApplyResources(FrmCurrentSystem, "FrmCurrentSystem")
        FrmCurrentSystem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCurrentSystem.Name = "FrmCurrentSystem"
        ' 
        ' ToolStripSeparator12
        ' 
        ToolStripSeparator12.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator12.Name = "ToolStripSeparator12"
        resources.ApplyResources(ToolStripSeparator12, "ToolStripSeparator12")
        ' 
        ' FrmBackup
        ' 
        resources.ApplyResources(FrmBackup, "FrmBackup")
        FrmBackup.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBackup.Name = "FrmBackup"
        ' 
        ' ToolStripSeparator55
        ' 
        ToolStripSeparator55.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator55.Name = "ToolStripSeparator55"
        resources.ApplyResources(ToolStripSeparator55, "ToolStripSeparator55")
        ' 
        ' FrmSysRecord
        ' 
        resources.ApplyResources(FrmSysRecord, "FrmSysRecord")
        FrmSysRecord.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSysRecord.Name = "FrmSysRecord"
        ' 
        ' FrmRecordMove
        ' 
        resources.ApplyResources(FrmRecordMove, "FrmRecordMove")
        FrmRecordMove.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRecordMove.Name = "FrmRecordMove"
        ' 
        ' FrmStatRecord
        ' 
        resources.ApplyResources(FrmStatRecord, "FrmStatRecord")
        FrmStatRecord.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatRecord.Name = "FrmStatRecord"
        ' 
        ' ToolStripSeparator96
        ' 
        ToolStripSeparator96.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator96.Name = "ToolStripSeparator96"
        resources.ApplyResources(ToolStripSeparator96, "ToolStripSeparator96")
        ' 
        ' FrmMantFile
        ' 
        resources.ApplyResources(FrmMantFile, "FrmMantFile")
        FrmMantFile.DropDownItems.AddRange(New ToolStripItem() {MinCurrentFile, ToolStripSeparator67, MinUpdateFile})
        FrmMantFile.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMantFile.Name = "FrmMantFile"
        ' 
        ' MinCurrentFile
        ' 
        resources.ApplyResources(MinCurrentFile, "MinCurrentFile")
        MinCurrentFile.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        MinCurrentFile.Name = "MinCurrentFile"
        ' 
        ' ToolStripSeparator67
        ' 
        ToolStripSeparator67.Name = "ToolStripSeparator67"
        resources.ApplyResources(ToolStripSeparator67, "ToolStripSeparator67")
        ' 
        ' MinUpdateFile
        ' 
        resources.ApplyResources(MinUpdateFile, "MinUpdateFile")
        MinUpdateFile.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        MinUpdateFile.Name = "MinUpdateFile"
        ' 
        ' ToolStripSeparator53
        ' 
        ToolStripSeparator53.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator53.Name = "ToolStripSeparator53"
        resources.ApplyResources(ToolStripSeparator53, "ToolStripSeparator53")
        ' 
        ' FrmLogoutUser
        ' 
        resources.ApplyResources(FrmLogoutUser, "FrmLogoutUser")
        FrmLogoutUser.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLogoutUser.Name = "FrmLogoutUser"
        ' 
        ' FrmExitSystem
        ' 
        resources.ApplyResources(Me.FrmExitSystem, "FrmExitSystem")
        Me.FrmExitSystem.ForeColor = Color.Teal
        Me.FrmExitSystem.Name = "FrmExitSystem"
        ' 
        ' البياناتالاساسيهToolStripMenuItem
        ' 
        resources.ApplyResources(البياناتالاساسيهToolStripMenuItem, "البياناتالاساسيهToolStripMenuItem")
        البياناتالاساسيهToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FrmBranch, FrmWarehouse, FrmBranchWare, ToolStripSeparator35, FrmSalesman, ToolStripSeparator56, FrmCustomerCash, FrmCustomer, FrmProvider, ToolStripSeparator128, FrmUnit, FrmGroup, FrmClasses, FrmCompany, ToolStripSeparator110, FrmItems, FrmPriceItem, FrmItemJoins, ToolStripSeparator58, FrmFunds, ToolStripSeparator50, FrmCars, FrmCarrierGood, ToolStripSeparator60, FrmCostCenter, ToolStripSeparator70, FrmDepratmentsPos, FrmSitesNo, FrmNotesItems})
        البياناتالاساسيهToolStripMenuItem.ForeColor = Color.White
        البياناتالاساسيهToolStripMenuItem.Name = "البياناتالاساسيهToolStripMenuItem"
        البياناتالاساسيهToolStripMenuItem.Padding = New Padding(0)
        ' 
        ' FrmBranch
        ' 
        resources.ApplyResources(FrmBranch, "FrmBranch")
        FrmBranch.BackColor = Color.WhiteSmoke
        FrmBranch.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBranch.Name = "FrmBranch"
        ' 
        ' FrmWarehouse
        ' 
        resources.ApplyResources(FrmWarehouse, "FrmWarehouse")
        FrmWarehouse.BackColor = Color.WhiteSmoke
        FrmWarehouse.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmWarehouse.Name = "FrmWarehouse"
        ' 
        ' FrmBranchWare
        ' 
        resources.ApplyResources(FrmBranchWare, "FrmBranchWare")
        FrmBranchWare.BackColor = Color.WhiteSmoke
        FrmBranchWare.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBranchWare.Name = "FrmBranchWare"
        ' 
        ' ToolStripSeparator35
        ' 
        ToolStripSeparator35.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator35.Name = "ToolStripSeparator35"
        resources.ApplyResources(ToolStripSeparator35, "ToolStripSeparator35")
        ' 
        ' FrmSalesman
        ' 
        resources.ApplyResources(FrmSalesman, "FrmSalesman")
        FrmSalesman.BackColor = Color.WhiteSmoke
        FrmSalesman.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalesman.Name = "FrmSalesman"
        ' 
        ' ToolStripSeparator56
        ' 
        ToolStripSeparator56.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator56.Name = "ToolStripSeparator56"
        resources.ApplyResources(ToolStripSeparator56, "ToolStripSeparator56")
        ' 
        ' FrmCustomerCash
        ' 
        resources.ApplyResources(FrmCustomerCash, "FrmCustomerCash")
        FrmCustomerCash.BackColor = Color.WhiteSmoke
        FrmCustomerCash.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomerCash.Name = "FrmCustomerCash"
        ' 
        ' FrmCustomer
        ' 
        resources.ApplyResources(FrmCustomer, "FrmCustomer")
        FrmCustomer.BackColor = Color.WhiteSmoke
        FrmCustomer.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomer.Name = "FrmCustomer"
        ' 
        ' FrmProvider
        ' 
        resources.ApplyResources(FrmProvider, "FrmProvider")
        FrmProvider.BackColor = Color.WhiteSmoke
        FrmProvider.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProvider.Name = "FrmProvider"
        ' 
        ' ToolStripSeparator128
        ' 
        ToolStripSeparator128.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator128.Name = "ToolStripSeparator128"
        resources.ApplyResources(ToolStripSeparator128, "ToolStripSeparator128")
        ' 
        ' FrmUnit
        ' 
        resources.ApplyResources(FrmUnit, "FrmUnit")
        FrmUnit.BackColor = Color.WhiteSmoke
        FrmUnit.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmUnit.Name = "FrmUnit"
        ' 
        ' FrmGroup
        ' 
        resources.ApplyResources(FrmGroup, "FrmGroup")
        FrmGroup.BackColor = Color.WhiteSmoke
        FrmGroup.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmGroup.Name = "FrmGroup"
        ' 
        ' FrmClasses
        ' 
        resources.ApplyResources(FrmClasses, "FrmClasses")
        FrmClasses.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmClasses.Name = "FrmClasses"
        ' 
        ' FrmCompany
        ' 
        resources.ApplyResources(FrmCompany, "FrmCompany")
        FrmCompany.BackColor = Color.WhiteSmoke
        FrmCompany.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCompany.Name = "FrmCompany"
        ' 
        ' ToolStripSeparator110
        ' 
        ToolStripSeparator110.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator110.Name = "ToolStripSeparator110"
        resources.ApplyResources(ToolStripSeparator110, "ToolStripSeparator110")
        ' 
        ' FrmItems
        ' 
        resources.ApplyResources(FrmItems, "FrmItems")
        FrmItems.BackColor = Color.WhiteSmoke
        FrmItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmItems.Name = "FrmItems"
        ' 
        ' FrmPriceItem
        ' 
        resources.ApplyResources(FrmPriceItem, "FrmPriceItem")
        FrmPriceItem.BackColor = Color.WhiteSmoke
        FrmPriceItem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPriceItem.Name = "FrmPriceItem"
        ' 
        ' FrmItemJoins
        ' 
        resources.ApplyResources(FrmItemJoins, "FrmItemJoins")
        FrmItemJoins.BackColor = Color.WhiteSmoke
        FrmItemJoins.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmItemJoins.Name = "FrmItemJoins"
        ' 
        ' ToolStripSeparator58
        ' 
        ToolStripSeparator58.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator58.Name = "ToolStripSeparator58"
        resources.ApplyResources(ToolStripSeparator58, "ToolStripSeparator58")
        ' 
        ' FrmFunds
        ' 
        resources.ApplyResources(FrmFunds, "FrmFunds")
        FrmFunds.BackColor = Color.WhiteSmoke
        FrmFunds.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmFunds.Name = "FrmFunds"
        ' 
        ' ToolStripSeparator50
        ' 
        ToolStripSeparator50.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator50.Name = "ToolStripSeparator50"
        resources.ApplyResources(ToolStripSeparator50, "ToolStripSeparator50")
        ' 
        ' FrmCars
        ' 
        resources.ApplyResources(FrmCars, "FrmCars")
        FrmCars.BackColor = Color.WhiteSmoke
        FrmCars.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCars.Name = "FrmCars"
        ' 
        ' FrmCarrierGood
        ' 
        resources.ApplyResources(FrmCarrierGood, "FrmCarrierGood")
        FrmCarrierGood.BackColor = Color.WhiteSmoke
        FrmCarrierGood.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCarrierGood.Name = "FrmCarrierGood"
        ' 
        ' ToolStripSeparator60
        ' 
        ToolStripSeparator60.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator60.Name = "ToolStripSeparator60"
        resources.ApplyResources(ToolStripSeparator60, "ToolStripSeparator60")
        ' 
        ' FrmCostCenter
        ' 
        resources.ApplyResources(FrmCostCenter, "FrmCostCenter")
        FrmCostCenter.BackColor = Color.WhiteSmoke
        FrmCostCenter.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCostCenter.Name = "FrmCostCenter"
        ' 
        ' ToolStripSeparator70
        ' 
        ToolStripSeparator70.Name = "ToolStripSeparator70"
        resources.ApplyResources(ToolStripSeparator70, "ToolStripSeparator70")
        ' 
        ' FrmDepratmentsPos
        ' 
        resources.ApplyResources(FrmDepratmentsPos, "FrmDepratmentsPos")
        FrmDepratmentsPos.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDepratmentsPos.Name = "FrmDepratmentsPos"
        ' 
        ' FrmSitesNo
        ' 
        resources.ApplyResources(FrmSitesNo, "FrmSitesNo")
        FrmSitesNo.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSitesNo.Name = "FrmSitesNo"
        ' 
        ' FrmNotesItems
        ' 
        resources.ApplyResources(FrmNotesItems, "FrmNotesItems")
        FrmNotesItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmNotesItems.Name = "FrmNotesItems"
        ' 
        ' InventoryToolStripMenuItem
        ' 
        resources.ApplyResources(InventoryToolStripMenuItem, "InventoryToolStripMenuItem")
        InventoryToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FrmPageStock, FrmBarcodeStock, FrmInventoryStock, ToolStripSeparator1, FrmOpenQty, FrmEditAddQty, FrmEditSubQty, ToolStripSeparator13, FrmOutQty, FrmInQty, ToolStripSeparator14, FrmTransferQty, FrmReceiveQty, ToolStripSeparator42, FrmMainQty})
        InventoryToolStripMenuItem.ForeColor = Color.White
        InventoryToolStripMenuItem.Name = "InventoryToolStripMenuItem"
        InventoryToolStripMenuItem.Padding = New Padding(0)
        ' 
        ' FrmPageStock
        ' 
        resources.ApplyResources(FrmPageStock, "FrmPageStock")
        FrmPageStock.BackColor = Color.WhiteSmoke
        FrmPageStock.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPageStock.Name = "FrmPageStock"
        ' 
        ' FrmBarcodeStock
        ' 
        resources.ApplyResources(FrmBarcodeStock, "FrmBarcodeStock")
        FrmBarcodeStock.BackColor = Color.WhiteSmoke
        FrmBarcodeStock.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBarcodeStock.Name = "FrmBarcodeStock"
        ' 
        ' FrmInventoryStock
        ' 
        resources.ApplyResources(FrmInventoryStock, "FrmInventoryStock")
        FrmInventoryStock.BackColor = Color.WhiteSmoke
        FrmInventoryStock.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmInventoryStock.Name = "FrmInventoryStock"
        ' 
        ' ToolStripSeparator1
        ' 
        ToolStripSeparator1.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator1.Name = "ToolStripSeparator1"
        resources.ApplyResources(ToolStripSeparator1, "ToolStripSeparator1")
        ' 
        ' FrmOpenQty
        ' 
        resources.ApplyResources(FrmOpenQty, "FrmOpenQty")
        FrmOpenQty.BackColor = Color.WhiteSmoke
        FrmOpenQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOpenQty.Name = "FrmOpenQty"
        ' 
        ' FrmEditAddQty
        ' 
        resources.ApplyResources(FrmEditAddQty, "FrmEditAddQty")
        FrmEditAddQty.BackColor = Color.WhiteSmoke
        FrmEditAddQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEditAddQty.Name = "FrmEditAddQty"
        ' 
        ' FrmEditSubQty
        ' 
        resources.ApplyResources(FrmEditSubQty, "FrmEditSubQty")
        FrmEditSubQty.BackColor = Color.WhiteSmoke
        FrmEditSubQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEditSubQty.Name = "FrmEditSubQty"
        ' 
        ' ToolStripSeparator13
        ' 
        ToolStripSeparator13.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator13.Name = "ToolStripSeparator13"
        resources.ApplyResources(ToolStripSeparator13, "ToolStripSeparator13")
        ' 
        ' FrmOutQty
        ' 
        resources.ApplyResources(FrmOutQty, "FrmOutQty")
        FrmOutQty.BackColor = Color.WhiteSmoke
        FrmOutQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOutQty.Name = "FrmOutQty"
        ' 
        ' FrmInQty
        ' 
        resources.ApplyResources(FrmInQty, "FrmInQty")
        FrmInQty.BackColor = Color.WhiteSmoke
        FrmInQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmInQty.Name = "FrmInQty"
        ' 
        ' ToolStripSeparator14
        ' 
        ToolStripSeparator14.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator14.Name = "ToolStripSeparator14"
        resources.ApplyResources(ToolStripSeparator14, "ToolStripSeparator14")
        ' 
        ' FrmTransferQty
        ' 
        resources.ApplyResources(FrmTransferQty, "FrmTransferQty")
        FrmTransferQty.BackColor = Color.WhiteSmoke
        FrmTransferQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmTransferQty.Name = "FrmTransferQty"
        ' 
        ' FrmReceiveQty
        ' 
        resources.ApplyResources(FrmReceiveQty, "FrmReceiveQty")
        FrmReceiveQty.BackColor = Color.WhiteSmoke
        FrmReceiveQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReceiveQty.Name = "FrmReceiveQty"
        ' 
        ' ToolStripSeparator42
        ' 
        ToolStripSeparator42.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator42.Name = "ToolStripSeparator42"
        resources.ApplyResources(ToolStripSeparator42, "ToolStripSeparator42")
        ' 
        ' FrmMainQty
        ' 
        resources.ApplyResources(FrmMainQty, "FrmMainQty")
        FrmMainQty.BackColor = Color.WhiteSmoke
        FrmMainQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMainQty.Name = "FrmMainQty"
        ' 
        ' TsBalanceCustomer
        ' 
        resources.ApplyResources(TsBalanceCustomer, "TsBalanceCustomer")
        TsBalanceCustomer.DropDownItems.AddRange(New ToolStripItem() {FrmQuotation, FrmPreparationOrder, ToolStripSeparator105, FrmJobOrder, FrmReturnJobOrder, ToolStripSeparator43, FrmSpecialOffer, FrmCustomerGiftsPoint, FrmCustomersCoupons, ToolStripSeparator71, FrmSalesInvoice, FrmReturnSalesInvoice, ToolStripSeparator28, FrmSalesInvoiceCashier, FrmReturnSalesInvoiceCashier, ToolStripSeparator44, FrmCashierIntPos, FrmCashierExtPos, FrmRetrenCashierPos, ToolStripSeparator47, FrmPlanSites, FrmTransferSites, ToolStripSeparator38, FrmCloseOrders, FrmScreenOrders, ToolStripSeparator17, FrmInventoryCashier, FrmCloseCollectingItems, ToolStripSeparator123, FrmEditCostSalesInvoice, FrmEditPaymentInvoice, ToolStripSeparator124, FrmSearchBarcodeNo, ToolStripSeparator73, FrmReportOfInvoiceClearance})
        TsBalanceCustomer.ForeColor = Color.White
        TsBalanceCustomer.Name = "TsBalanceCustomer"
        TsBalanceCustomer.Padding = New Padding(0)
        ' 
        ' FrmQuotation
        ' 
        resources.ApplyResources(FrmQuotation, "FrmQuotation")
        FrmQuotation.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmQuotation.Name = "FrmQuotation"
        ' 
        ' FrmPreparationOrder
        ' 
        resources.ApplyResources(FrmPreparationOrder, "FrmPreparationOrder")
        FrmPreparationOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPreparationOrder.Name = "FrmPreparationOrder"
        ' 
        ' ToolStripSeparator105
        ' 
        ToolStripSeparator105.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator105.Name = "ToolStripSeparator105"
        resources.ApplyResources(ToolStripSeparator105, "ToolStripSeparator105")
        ' 
        ' FrmJobOrder
        ' 
        resources.ApplyResources(FrmJobOrder, "FrmJobOrder")
        FrmJobOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmJobOrder.Name = "FrmJobOrder"
        ' 
        ' FrmReturnJobOrder
        ' 
        resources.ApplyResources(FrmReturnJobOrder, "FrmReturnJobOrder")
        FrmReturnJobOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReturnJobOrder.Name = "FrmReturnJobOrder"
        ' 
        ' ToolStripSeparator43
        ' 
        ToolStripSeparator43.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator43.Name = "ToolStripSeparator43"
        resources.ApplyResources(ToolStripSeparator43, "ToolStripSeparator43")
        ' 
        ' FrmSpecialOffer
        ' 
        resources.ApplyResources(FrmSpecialOffer, "FrmSpecialOffer")
        FrmSpecialOffer.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSpecialOffer.Name = "FrmSpecialOffer"
        ' 
        ' FrmCustomerGiftsPoint
        ' 
        resources.ApplyResources(FrmCustomerGiftsPoint, "FrmCustomerGiftsPoint")
        FrmCustomerGiftsPoint.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomerGiftsPoint.Name = "FrmCustomerGiftsPoint"
        ' 
        ' FrmCustomersCoupons
        ' 
        resources.ApplyResources(FrmCustomersCoupons, "FrmCustomersCoupons")
        FrmCustomersCoupons.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomersCoupons.Name = "FrmCustomersCoupons"
        ' 
        ' ToolStripSeparator71
        ' 
        ToolStripSeparator71.Name = "ToolStripSeparator71"
        resources.ApplyResources(ToolStripSeparator71, "ToolStripSeparator71")
        ' 
        ' FrmSalesInvoice
        ' 
        resources.ApplyResources(FrmSalesInvoice, "FrmSalesInvoice")
        FrmSalesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalesInvoice.Name = "FrmSalesInvoice"
        ' 
        ' FrmReturnSalesInvoice
        ' 
        resources.ApplyResources(FrmReturnSalesInvoice, "FrmReturnSalesInvoice")
        FrmReturnSalesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReturnSalesInvoice.Name = "FrmReturnSalesInvoice"
        ' 
        ' ToolStripSeparator28
        ' 
        ToolStripSeparator28.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator28.Name = "ToolStripSeparator28"
        resources.ApplyResources(ToolStripSeparator28, "ToolStripSeparator28")
        ' 
        ' FrmSalesInvoiceCashier
        ' 
        resources.ApplyResources(FrmSalesInvoiceCashier, "FrmSalesInvoiceCashier")
        FrmSalesInvoiceCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalesInvoiceCashier.Name = "FrmSalesInvoiceCashier"
        ' 
        ' FrmReturnSalesInvoiceCashier
        ' 
        resources.ApplyResources(FrmReturnSalesInvoiceCashier, "FrmReturnSalesInvoiceCashier")
        FrmReturnSalesInvoiceCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReturnSalesInvoiceCashier.Name = "FrmReturnSalesInvoiceCashier"
        ' 
        ' ToolStripSeparator44
        ' 
        ToolStripSeparator44.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator44.Name = "ToolStripSeparator44"
        resources.ApplyResources(ToolStripSeparator44, "ToolStripSeparator44")
        ' 
        ' FrmCashierIntPos
        ' 
        resources.ApplyResources(FrmCashierIntPos, "FrmCashierIntPos")
        FrmCashierIntPos.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCashierIntPos.Name = "FrmCashierIntPos"
        ' 
        ' FrmCashierExtPos
        ' 
        resources.ApplyResources(FrmCashierExtPos, "FrmCashierExtPos")
        FrmCashierExtPos.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCashierExtPos.Name = "FrmCashierExtPos"
        ' 
        ' FrmRetrenCashierPos
        ' 
        resources.ApplyResources(FrmRetrenCashierPos, "FrmRetrenCashierPos")
        FrmRetrenCashierPos.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRetrenCashierPos.Name = "FrmRetrenCashierPos"
        ' 
        ' ToolStripSeparator47
        ' 
        ToolStripSeparator47.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator47.Name = "ToolStripSeparator47"
        resources.ApplyResources(ToolStripSeparator47, "ToolStripSeparator47")
        ' 
        ' FrmPlanSites
        ' 
        resources.ApplyResources(FrmPlanSites, "FrmPlanSites")
        FrmPlanSites.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPlanSites.Name = "FrmPlanSites"
        ' 
        ' FrmTransferSites
        ' 
        resources.ApplyResources(FrmTransferSites, "FrmTransferSites")
        FrmTransferSites.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmTransferSites.Name = "FrmTransferSites"
        ' 
        ' ToolStripSeparator38
        ' 
        ToolStripSeparator38.Name = "ToolStripSeparator38"
        resources.ApplyResources(ToolStripSeparator38, "ToolStripSeparator38")
        ' 
        ' FrmCloseOrders
        ' 
        resources.ApplyResources(FrmCloseOrders, "FrmCloseOrders")
        FrmCloseOrders.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCloseOrders.Name = "FrmCloseOrders"
        ' 
        ' FrmScreenOrders
        ' 
        resources.ApplyResources(FrmScreenOrders, "FrmScreenOrders")
        FrmScreenOrders.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmScreenOrders.Name = "FrmScreenOrders"
        ' 
        ' ToolStripSeparator17
        ' 
        ToolStripSeparator17.Name = "ToolStripSeparator17"
        resources.ApplyResources(ToolStripSeparator17, "ToolStripSeparator17")
        ' 
        ' FrmInventoryCashier
        ' 
        resources.ApplyResources(FrmInventoryCashier, "FrmInventoryCashier")
        FrmInventoryCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmInventoryCashier.Name = "FrmInventoryCashier"
        ' 
        ' FrmCloseCollectingItems
        ' 
        resources.ApplyResources(FrmCloseCollectingItems, "FrmCloseCollectingItems")
        FrmCloseCollectingItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCloseCollectingItems.Name = "FrmCloseCollectingItems"
        ' 
        ' ToolStripSeparator123
        ' 
        ToolStripSeparator123.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator123.Name = "ToolStripSeparator123"
        resources.ApplyResources(ToolStripSeparator123, "ToolStripSeparator123")
        ' 
        ' FrmEditCostSalesInvoice
        ' 
        resources.ApplyResources(FrmEditCostSalesInvoice, "FrmEditCostSalesInvoice")
        FrmEditCostSalesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEditCostSalesInvoice.Name = "FrmEditCostSalesInvoice"
        ' 
        ' FrmEditPaymentInvoice
        ' 
        resources.ApplyResources(FrmEditPaymentInvoice, "FrmEditPaymentInvoice")
        FrmEditPaymentInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEditPaymentInvoice.Name = "FrmEditPaymentInvoice"
        ' 
        ' ToolStripSeparator124
        ' 
        ToolStripSeparator124.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator124.Name = "ToolStripSeparator124"
        resources.ApplyResources(ToolStripSeparator124, "ToolStripSeparator124")
        ' 
        ' FrmSearchBarcodeNo
        ' 
        resources.ApplyResources(FrmSearchBarcodeNo, "FrmSearchBarcodeNo")
        FrmSearchBarcodeNo.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSearchBarcodeNo.Name = "FrmSearchBarcodeNo"
        ' 
        ' ToolStripSeparator73
        ' 
        ToolStripSeparator73.Name = "ToolStripSeparator73"
        resources.ApplyResources(ToolStripSeparator73, "ToolStripSeparator73")
        ' 
        ' FrmReportOfInvoiceClearance
        ' 
        resources.ApplyResources(FrmReportOfInvoiceClearance, "FrmReportOfInvoiceClearance")
        FrmReportOfInvoiceClearance.ForeColor = Color.Maroon
        FrmReportOfInvoiceClearance.Name = "FrmReportOfInvoiceClearance"
        ' 
        ' PurchasesToolStripMenuItem
        ' 
        resources.ApplyResources(PurchasesToolStripMenuItem, "PurchasesToolStripMenuItem")
        PurchasesToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FrmLackQtyOrder, FrmOrderPurchase, ToolStripSeparator64, FrmPurchaseInvoice, FrmReturnPurchaseInvoice, ToolStripSeparator29, FrmMantCostItem})
        PurchasesToolStripMenuItem.ForeColor = Color.White
        PurchasesToolStripMenuItem.Name = "PurchasesToolStripMenuItem"
        PurchasesToolStripMenuItem.Padding = New Padding(0)
        ' 
        ' FrmLackQtyOrder
        ' 
        resources.ApplyResources(FrmLackQtyOrder, "FrmLackQtyOrder")
        FrmLackQtyOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLackQtyOrder.Name = "FrmLackQtyOrder"
        ' 
        ' FrmOrderPurchase
        ' 
        resources.ApplyResources(FrmOrderPurchase, "FrmOrderPurchase")
        FrmOrderPurchase.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOrderPurchase.Name = "FrmOrderPurchase"
        ' 
        ' ToolStripSeparator64
        ' 
        ToolStripSeparator64.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator64.Name = "ToolStripSeparator64"
        resources.ApplyResources(ToolStripSeparator64, "ToolStripSeparator64")
        ' 
        ' FrmPurchaseInvoice
        ' 
        resources.ApplyResources(FrmPurchaseInvoice, "FrmPurchaseInvoice")
        FrmPurchaseInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPurchaseInvoice.Name = "FrmPurchaseInvoice"
        ' 
        ' FrmReturnPurchaseInvoice
        ' 
        resources.ApplyResources(FrmReturnPurchaseInvoice, "FrmReturnPurchaseInvoice")
        FrmReturnPurchaseInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReturnPurchaseInvoice.Name = "FrmReturnPurchaseInvoice"
        ' 
        ' ToolStripSeparator29
        ' 
        ToolStripSeparator29.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator29.Name = "ToolStripSeparator29"
        resources.ApplyResources(ToolStripSeparator29, "ToolStripSeparator29")
        ' 
        ' FrmMantCostItem
        ' 
        resources.ApplyResources(FrmMantCostItem, "FrmMantCostItem")
        FrmMantCostItem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMantCostItem.Name = "FrmMantCostItem"
        ' 
        ' AccountingToolStripMenuItem
        ' 
        resources.ApplyResources(AccountingToolStripMenuItem, "AccountingToolStripMenuItem")
        AccountingToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FrmCardAccount, ToolStripSeparator31, FrmGroupsAssets, FrmCardsAssets, ToolStripSeparator18, FrmGaidEntry, ToolStripSeparator19, FrmReceiptVouchersN, ToolStripSeparator83, FrmPaymentVouchersN, ToolStripSeparator82, FrmDiscountVouchares, ToolStripSeparator23, FrmOpenBalance, FrmChartOfAccount, FrmLimitDebit, ToolStripSeparator30, FrmMoveFundCash, ToolStripSeparator41, FrmMantanChart, FrmChartBalance, ToolStripSeparator79, FrmMovementVAT, FrmFormVAT, ToolStripSeparator97, FrmReportChart, ToolStripSeparator7, FrmPostDoc, FrmSearchDoc})
        AccountingToolStripMenuItem.ForeColor = Color.White
        AccountingToolStripMenuItem.Name = "AccountingToolStripMenuItem"
        AccountingToolStripMenuItem.Padding = New Padding(0)
        ' 
        ' FrmCardAccount
        ' 
        resources.ApplyResources(FrmCardAccount, "FrmCardAccount")
        FrmCardAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCardAccount.Name = "FrmCardAccount"
        ' 
        ' ToolStripSeparator31
        ' 
        ToolStripSeparator31.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator31.Name = "ToolStripSeparator31"
        resources.ApplyResources(ToolStripSeparator31, "ToolStripSeparator31")
        ' 
        ' FrmGroupsAssets
        ' 
        resources.ApplyResources(FrmGroupsAssets, "FrmGroupsAssets")
        FrmGroupsAssets.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmGroupsAssets.Name = "FrmGroupsAssets"
        ' 
        ' FrmCardsAssets
        ' 
        resources.ApplyResources(FrmCardsAssets, "FrmCardsAssets")
        FrmCardsAssets.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCardsAssets.Name = "FrmCardsAssets"
        ' 
        ' ToolStripSeparator18
        ' 
        ToolStripSeparator18.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator18.Name = "ToolStripSeparator18"
        resources.ApplyResources(ToolStripSeparator18, "ToolStripSeparator18")
        ' 
        ' FrmGaidEntry
        ' 
        resources.ApplyResources(FrmGaidEntry, "FrmGaidEntry")
        FrmGaidEntry.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmGaidEntry.Name = "FrmGaidEntry"
        ' 
        ' ToolStripSeparator19
        ' 
        ToolStripSeparator19.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator19.Name = "ToolStripSeparator19"
        resources.ApplyResources(ToolStripSeparator19, "ToolStripSeparator19")
        ' 
        ' FrmReceiptVouchersN
        ' 
        resources.ApplyResources(FrmReceiptVouchersN, "FrmReceiptVouchersN")
        FrmReceiptVouchersN.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReceiptVouchersN.Name = "FrmReceiptVouchersN"
        ' 
        ' ToolStripSeparator83
        ' 
        ToolStripSeparator83.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator83.Name = "ToolStripSeparator83"
        resources.ApplyResources(ToolStripSeparator83, "ToolStripSeparator83")
        ' 
        ' FrmPaymentVouchersN
        ' 
        resources.ApplyResources(FrmPaymentVouchersN, "FrmPaymentVouchersN")
        FrmPaymentVouchersN.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPaymentVouchersN.Name = "FrmPaymentVouchersN"
        ' 
        ' ToolStripSeparator82
        ' 
        ToolStripSeparator82.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator82.Name = "ToolStripSeparator82"
        resources.ApplyResources(ToolStripSeparator82, "ToolStripSeparator82")
        ' 
        ' FrmDiscountVouchares
        ' 
        resources.ApplyResources(FrmDiscountVouchares, "FrmDiscountVouchares")
        FrmDiscountVouchares.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDiscountVouchares.Name = "FrmDiscountVouchares"
        ' 
        ' ToolStripSeparator23
        ' 
        ToolStripSeparator23.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator23.Name = "ToolStripSeparator23"
        resources.ApplyResources(ToolStripSeparator23, "ToolStripSeparator23")
        ' 
        ' FrmOpenBalance
        ' 
        resources.ApplyResources(FrmOpenBalance, "FrmOpenBalance")
        FrmOpenBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOpenBalance.Name = "FrmOpenBalance"
        ' 
        ' FrmChartOfAccount
        ' 
        resources.ApplyResources(FrmChartOfAccount, "FrmChartOfAccount")
        FrmChartOfAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmChartOfAccount.Name = "FrmChartOfAccount"
        ' 
        ' FrmLimitDebit
        ' 
        resources.ApplyResources(FrmLimitDebit, "FrmLimitDebit")
        FrmLimitDebit.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLimitDebit.Name = "FrmLimitDebit"
        ' 
        ' ToolStripSeparator30
        ' 
        ToolStripSeparator30.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator30.Name = "ToolStripSeparator30"
        resources.ApplyResources(ToolStripSeparator30, "ToolStripSeparator30")
        ' 
        ' FrmMoveFundCash
        ' 
        resources.ApplyResources(FrmMoveFundCash, "FrmMoveFundCash")
        FrmMoveFundCash.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMoveFundCash.Name = "FrmMoveFundCash"
        ' 
        ' ToolStripSeparator41
        ' 
        ToolStripSeparator41.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator41.Name = "ToolStripSeparator41"
        resources.ApplyResources(ToolStripSeparator41, "ToolStripSeparator41")
        ' 
        ' FrmMantanChart
        ' 
        resources.ApplyResources(FrmMantanChart, "FrmMantanChart")
        FrmMantanChart.DropDownItems.AddRange(New ToolStripItem() {FrmMantanChartF, ToolStripSeparator59, FrmMantanChartS})
        FrmMantanChart.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMantanChart.Name = "FrmMantanChart"
        ' 
        ' FrmMantanChartF
        ' 
        resources.ApplyResources(FrmMantanChartF, "FrmMantanChartF")
        FrmMantanChartF.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMantanChartF.Name = "FrmMantanChartF"
        ' 
        ' ToolStripSeparator59
        ' 
        ToolStripSeparator59.Name = "ToolStripSeparator59"
        resources.ApplyResources(ToolStripSeparator59, "ToolStripSeparator59")
        ' 
        ' FrmMantanChartS
        ' 
        resources.ApplyResources(FrmMantanChartS, "FrmMantanChartS")
        FrmMantanChartS.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMantanChartS.Name = "FrmMantanChartS"
        ' 
        ' FrmChartBalance
        ' 
        resources.ApplyResources(FrmChartBalance, "FrmChartBalance")
        FrmChartBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmChartBalance.Name = "FrmChartBalance"
        ' 
        ' ToolStripSeparator79
        ' 
        ToolStripSeparator79.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator79.Name = "ToolStripSeparator79"
        resources.ApplyResources(ToolStripSeparator79, "ToolStripSeparator79")
        ' 
        ' FrmMovementVAT
        ' 
        resources.ApplyResources(FrmMovementVAT, "FrmMovementVAT")
        FrmMovementVAT.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementVAT.Name = "FrmMovementVAT"
        ' 
        ' FrmFormVAT
        ' 
        resources.ApplyResources(FrmFormVAT, "FrmFormVAT")
        FrmFormVAT.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmFormVAT.Name = "FrmFormVAT"
        ' 
        ' ToolStripSeparator97
        ' 
        ToolStripSeparator97.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator97.Name = "ToolStripSeparator97"
        resources.ApplyResources(ToolStripSeparator97, "ToolStripSeparator97")
        ' 
        ' FrmReportChart
        ' 
        resources.ApplyResources(FrmReportChart, "FrmReportChart")
        FrmReportChart.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportChart.Name = "FrmReportChart"
        ' 
        ' ToolStripSeparator7
        ' 
        ToolStripSeparator7.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator7.Name = "ToolStripSeparator7"
        resources.ApplyResources(ToolStripSeparator7, "ToolStripSeparator7")
        ' 
        ' FrmPostDoc
        ' 
        resources.ApplyResources(FrmPostDoc, "FrmPostDoc")
        FrmPostDoc.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPostDoc.Name = "FrmPostDoc"
        ' 
        ' FrmSearchDoc
        ' 
        resources.ApplyResources(FrmSearchDoc, "FrmSearchDoc")
        FrmSearchDoc.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSearchDoc.Name = "FrmSearchDoc"
        ' 
        ' MuSystem
        ' 
        resources.ApplyResources(MuSystem, "MuSystem")
        MuSystem.DropDownItems.AddRange(New ToolStripItem() {FrmSystemOp, ToolStripSeparator2, FrmCopyItem, FrmImportData, ToolStripSeparator15, Me.FrmTask, ToolStripSeparator95, FrmIconsForm, ToolStripSeparator99, FrmApprovedDoc, FrmSytemArams, ToolStripSeparator9, FrmActiveSystem, FrmSupportTv, ToolStripSeparator21, FrmEngLang, FrnCal, ToolStripSeparator26, FrmBachground, FrmColorForm, ToolStripSeparator48, FrmSettingSMS, FrmSendSMS, ToolStripSeparator62, FrmSettingSyn, ToolStripSeparator16, FrmEmail, ToolStripSeparator85, FrmSettingWhatsApp, ToolStripSeparator40, FrmCalnderEvenvt, FrmHelp, ToolStripSeparator75, FrmAboutSystem})
        MuSystem.ForeColor = Color.White
        MuSystem.Name = "MuSystem"
        MuSystem.Padding = New Padding(0)
        ' 
        ' FrmSystemOp
        ' 
        resources.ApplyResources(FrmSystemOp, "FrmSystemOp")
        FrmSystemOp.DropDownItems.AddRange(New ToolStripItem() {FrmDocSystem, FrmDocumentSequenceSettings, ToolStripSeparator147, FrmElectronicscales, FrmBarcodeItems, ToolStripSeparator157, FrmDisCustomer, FrmDisplayCashier, ToolStripSeparator158, FrmPrintSett, FrmPrinterPOS, FrmGroupOrder, ToolStripSeparator159, FrmDiscountCards, ToolStripSeparator57, FrmSettingEmailInvoice, FrmSeetingZacat, ToolStripSeparator86, FrmSettingBranchOrders, ToolStripSeparator69, TSettingBank, ToolStripSeparator84, FrmPolicyPayment, FrmContractDetails})
        FrmSystemOp.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSystemOp.Name = "FrmSystemOp"
        ' 
        ' FrmDocSystem
        ' 
        resources.ApplyResources(FrmDocSystem, "FrmDocSystem")
        FrmDocSystem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDocSystem.Name = "FrmDocSystem"
        ' 
        ' FrmDocumentSequenceSettings
        ' 
        resources.ApplyResources(FrmDocumentSequenceSettings, "FrmDocumentSequenceSettings")
        FrmDocumentSequenceSettings.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDocumentSequenceSettings.Name = "FrmDocumentSequenceSettings"
        ' 
        ' ToolStripSeparator147
        ' 
        ToolStripSeparator147.Name = "ToolStripSeparator147"
        resources.ApplyResources(ToolStripSeparator147, "ToolStripSeparator147")
        ' 
        ' FrmElectronicscales
        ' 
        resources.ApplyResources(FrmElectronicscales, "FrmElectronicscales")
        FrmElectronicscales.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmElectronicscales.Name = "FrmElectronicscales"
        ' 
        ' FrmBarcodeItems
        ' 
        resources.ApplyResources(FrmBarcodeItems, "FrmBarcodeItems")
        FrmBarcodeItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBarcodeItems.Name = "FrmBarcodeItems"
        ' 
        ' ToolStripSeparator157
        ' 
        ToolStripSeparator157.Name = "ToolStripSeparator157"
        resources.ApplyResources(ToolStripSeparator157, "ToolStripSeparator157")
        ' 
        ' FrmDisCustomer
        ' 
        resources.ApplyResources(FrmDisCustomer, "FrmDisCustomer")
        FrmDisCustomer.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDisCustomer.Name = "FrmDisCustomer"
        ' 
        ' FrmDisplayCashier
        ' 
        resources.ApplyResources(FrmDisplayCashier, "FrmDisplayCashier")
        FrmDisplayCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDisplayCashier.Name = "FrmDisplayCashier"
        ' 
        ' ToolStripSeparator158
        ' 
        ToolStripSeparator158.Name = "ToolStripSeparator158"
        resources.ApplyResources(ToolStripSeparator158, "ToolStripSeparator158")
        ' 
        ' FrmPrintSett
        ' 
        resources.ApplyResources(FrmPrintSett, "FrmPrintSett")
        FrmPrintSett.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPrintSett.Name = "FrmPrintSett"
        ' 
        ' FrmPrinterPOS
        ' 
        resources.ApplyResources(FrmPrinterPOS, "FrmPrinterPOS")
        FrmPrinterPOS.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPrinterPOS.Name = "FrmPrinterPOS"
        ' 
        ' FrmGroupOrder
        ' 
        resources.ApplyResources(FrmGroupOrder, "FrmGroupOrder")
        FrmGroupOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmGroupOrder.Name = "FrmGroupOrder"
        ' 
        ' ToolStripSeparator159
        ' 
        ToolStripSeparator159.Name = "ToolStripSeparator159"
        resources.ApplyResources(ToolStripSeparator159, "ToolStripSeparator159")
        ' 
        ' FrmDiscountCards
        ' 
        resources.ApplyResources(FrmDiscountCards, "FrmDiscountCards")
        FrmDiscountCards.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDiscountCards.Name = "FrmDiscountCards"
        ' 
        ' ToolStripSeparator57
        ' 
        ToolStripSeparator57.Name = "ToolStripSeparator57"
        resources.ApplyResources(ToolStripSeparator57, "ToolStripSeparator57")
        ' 
        ' FrmSettingEmailInvoice
        ' 
        resources.ApplyResources(FrmSettingEmailInvoice, "FrmSettingEmailInvoice")
        FrmSettingEmailInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSettingEmailInvoice.Name = "FrmSettingEmailInvoice"
        ' 
        ' FrmSeetingZacat
        ' 
        resources.ApplyResources(FrmSeetingZacat, "FrmSeetingZacat")
        FrmSeetingZacat.ForeColor = Color.Maroon
        FrmSeetingZacat.Name = "FrmSeetingZacat"
        ' 
        ' ToolStripSeparator86
        ' 
        ToolStripSeparator86.Name = "ToolStripSeparator86"
        resources.ApplyResources(ToolStripSeparator86, "ToolStripSeparator86")
        ' 
        ' FrmSettingBranchOrders
        ' 
        resources.ApplyResources(FrmSettingBranchOrders, "FrmSettingBranchOrders")
        FrmSettingBranchOrders.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSettingBranchOrders.Name = "FrmSettingBranchOrders"
        ' 
        ' ToolStripSeparator69
        ' 
        ToolStripSeparator69.Name = "ToolStripSeparator69"
        resources.ApplyResources(ToolStripSeparator69, "ToolStripSeparator69")
        ' 
        ' TSettingBank
        ' 
        resources.ApplyResources(TSettingBank, "TSettingBank")
        TSettingBank.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSettingBank.Name = "TSettingBank"
        ' 
        ' ToolStripSeparator84
        ' 
        ToolStripSeparator84.Name = "ToolStripSeparator84"
        resources.ApplyResources(ToolStripSeparator84, "ToolStripSeparator84")
        ' 
        ' FrmPolicyPayment
        ' 
        resources.ApplyResources(FrmPolicyPayment, "FrmPolicyPayment")
        FrmPolicyPayment.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPolicyPayment.Name = "FrmPolicyPayment"
        ' 
        ' FrmContractDetails
        ' 
        resources.ApplyResources(FrmContractDetails, "FrmContractDetails")
        FrmContractDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmContractDetails.Name = "FrmContractDetails"
        ' 
        ' ToolStripSeparator2
        ' 
        ToolStripSeparator2.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator2.Name = "ToolStripSeparator2"
        resources.ApplyResources(ToolStripSeparator2, "ToolStripSeparator2")
        ' 
        ' FrmCopyItem
        ' 
        resources.ApplyResources(FrmCopyItem, "FrmCopyItem")
        FrmCopyItem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCopyItem.Name = "FrmCopyItem"
        ' 
        ' FrmImportData
        ' 
        resources.ApplyResources(FrmImportData, "FrmImportData")
        FrmImportData.DropDownItems.AddRange(New ToolStripItem() {FrmImportItems, ToolStripSeparator27, FrmImportCustPoint, FrmImportCustomer, ToolStripSeparator139, FrmImportProvider, ToolStripSeparator140, FrmImportEmpl})
        FrmImportData.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportData.Name = "FrmImportData"
        ' 
        ' FrmImportItems
        ' 
        resources.ApplyResources(FrmImportItems, "FrmImportItems")
        FrmImportItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportItems.Name = "FrmImportItems"
        ' 
        ' ToolStripSeparator27
        ' 
        ToolStripSeparator27.Name = "ToolStripSeparator27"
        resources.ApplyResources(ToolStripSeparator27, "ToolStripSeparator27")
        ' 
        ' FrmImportCustPoint
        ' 
        resources.ApplyResources(FrmImportCustPoint, "FrmImportCustPoint")
        FrmImportCustPoint.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportCustPoint.Name = "FrmImportCustPoint"
        ' 
        ' FrmImportCustomer
        ' 
        resources.ApplyResources(FrmImportCustomer, "FrmImportCustomer")
        FrmImportCustomer.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportCustomer.Name = "FrmImportCustomer"
        ' 
        ' ToolStripSeparator139
        ' 
        ToolStripSeparator139.Name = "ToolStripSeparator139"
        resources.ApplyResources(ToolStripSeparator139, "ToolStripSeparator139")
        ' 
        ' FrmImportProvider
        ' 
        resources.ApplyResources(FrmImportProvider, "FrmImportProvider")
        FrmImportProvider.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportProvider.Name = "FrmImportProvider"
        ' 
        ' ToolStripSeparator140
        ' 
        ToolStripSeparator140.Name = "ToolStripSeparator140"
        resources.ApplyResources(ToolStripSeparator140, "ToolStripSeparator140")
        ' 
        ' FrmImportEmpl
        ' 
        resources.ApplyResources(FrmImportEmpl, "FrmImportEmpl")
        FrmImportEmpl.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmImportEmpl.Name = "FrmImportEmpl"
        ' 
        ' ToolStripSeparator15
        ' 
        ToolStripSeparator15.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator15.Name = "ToolStripSeparator15"
        resources.ApplyResources(ToolStripSeparator15, "ToolStripSeparator15")
        ' 
        ' FrmTask
        ' 
        resources.ApplyResources(Me.FrmTask, "FrmTask")
        Me.FrmTask.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        Me.FrmTask.Name = "FrmTask"
        ' 
        ' ToolStripSeparator95
        ' 
        ToolStripSeparator95.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator95.Name = "ToolStripSeparator95"
        resources.ApplyResources(ToolStripSeparator95, "ToolStripSeparator95")
        ' 
        ' FrmIconsForm
        ' 
        resources.ApplyResources(FrmIconsForm, "FrmIconsForm")
        FrmIconsForm.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIconsForm.Name = "FrmIconsForm"
        ' 
        ' ToolStripSeparator99
        ' 
        ToolStripSeparator99.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator99.Name = "ToolStripSeparator99"
        resources.ApplyResources(ToolStripSeparator99, "ToolStripSeparator99")
        ' 
        ' FrmApprovedDoc
        ' 
        resources.ApplyResources(FrmApprovedDoc, "FrmApprovedDoc")
        FrmApprovedDoc.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmApprovedDoc.Name = "FrmApprovedDoc"
        ' 
        ' FrmSytemArams
        ' 
        resources.ApplyResources(FrmSytemArams, "FrmSytemArams")
        FrmSytemArams.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSytemArams.Name = "FrmSytemArams"
        ' 
        ' ToolStripSeparator9
        ' 
        ToolStripSeparator9.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator9.Name = "ToolStripSeparator9"
        resources.ApplyResources(ToolStripSeparator9, "ToolStripSeparator9")
        ' 
        ' FrmActiveSystem
        ' 
        resources.ApplyResources(FrmActiveSystem, "FrmActiveSystem")
        FrmActiveSystem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmActiveSystem.Name = "FrmActiveSystem"
        ' 
        ' FrmSupportTv
        ' 
        resources.ApplyResources(FrmSupportTv, "FrmSupportTv")
        FrmSupportTv.DropDownItems.AddRange(New ToolStripItem() {Sup_Tm, ToolStripSeparator61, Sup_Ad, ToolStripSeparator174, Su_Rus})
        FrmSupportTv.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        FrmSupportTv.Name = "FrmSupportTv"
        ' 
        ' Sup_Tm
        ' 
        Sup_Tm.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Sup_Tm.Name = "Sup_Tm"
        resources.ApplyResources(Sup_Tm, "Sup_Tm")
        ' 
        ' ToolStripSeparator61
        ' 
        ToolStripSeparator61.Name = "ToolStripSeparator61"
        resources.ApplyResources(ToolStripSeparator61, "ToolStripSeparator61")
        ' 
        ' Sup_Ad
        ' 
        Sup_Ad.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Sup_Ad.Name = "Sup_Ad"
        resources.ApplyResources(Sup_Ad, "Sup_Ad")
        ' 
        ' ToolStripSeparator174
        ' 
        ToolStripSeparator174.Name = "ToolStripSeparator174"
        resources.ApplyResources(ToolStripSeparator174, "ToolStripSeparator174")
        ' 
        ' Su_Rus
        ' 
        Su_Rus.ForeColor = Color.FromArgb(CByte(192), CByte(0), CByte(0))
        Su_Rus.Name = "Su_Rus"
        resources.ApplyResources(Su_Rus, "Su_Rus")
        ' 
        ' ToolStripSeparator21
        ' 
        ToolStripSeparator21.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator21.Name = "ToolStripSeparator21"
        resources.ApplyResources(ToolStripSeparator21, "ToolStripSeparator21")
        ' 
        ' FrmEngLang
        ' 
        resources.ApplyResources(FrmEngLang, "FrmEngLang")
        FrmEngLang.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEngLang.Name = "FrmEngLang"
        ' 
        ' FrnCal
        ' 
        resources.ApplyResources(FrnCal, "FrnCal")
        FrnCal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrnCal.Name = "FrnCal"
        ' 
        ' ToolStripSeparator26
        ' 
        ToolStripSeparator26.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator26.Name = "ToolStripSeparator26"
        resources.ApplyResources(ToolStripSeparator26, "ToolStripSeparator26")
        ' 
        ' FrmBachground
        ' 
        resources.ApplyResources(FrmBachground, "FrmBachground")
        FrmBachground.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBachground.Name = "FrmBachground"
        ' 
        ' FrmColorForm
        ' 
        resources.ApplyResources(FrmColorForm, "FrmColorForm")
        FrmColorForm.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmColorForm.Name = "FrmColorForm"
        ' 
        ' ToolStripSeparator48
        ' 
        ToolStripSeparator48.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator48.Name = "ToolStripSeparator48"
        resources.ApplyResources(ToolStripSeparator48, "ToolStripSeparator48")
        ' 
        ' FrmSettingSMS
        ' 
        resources.ApplyResources(FrmSettingSMS, "FrmSettingSMS")
        FrmSettingSMS.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSettingSMS.Name = "FrmSettingSMS"
        ' 
        ' FrmSendSMS
        ' 
        resources.ApplyResources(FrmSendSMS, "FrmSendSMS")
        FrmSendSMS.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSendSMS.Name = "FrmSendSMS"
        ' 
        ' ToolStripSeparator62
        ' 
        ToolStripSeparator62.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator62.Name = "ToolStripSeparator62"
        resources.ApplyResources(ToolStripSeparator62, "ToolStripSeparator62")
        ' 
        ' FrmSettingSyn
        ' 
        resources.ApplyResources(FrmSettingSyn, "FrmSettingSyn")
        FrmSettingSyn.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSettingSyn.Name = "FrmSettingSyn"
        ' 
        ' ToolStripSeparator16
        ' 
        ToolStripSeparator16.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator16.Name = "ToolStripSeparator16"
        resources.ApplyResources(ToolStripSeparator16, "ToolStripSeparator16")
        ' 
        ' FrmEmail
        ' 
        resources.ApplyResources(FrmEmail, "FrmEmail")
        FrmEmail.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEmail.Name = "FrmEmail"
        ' 
        ' ToolStripSeparator85
        ' 
        ToolStripSeparator85.Name = "ToolStripSeparator85"
        resources.ApplyResources(ToolStripSeparator85, "ToolStripSeparator85")
        ' 
        ' FrmSettingWhatsApp
        ' 
        resources.ApplyResources(FrmSettingWhatsApp, "FrmSettingWhatsApp")
        FrmSettingWhatsApp.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSettingWhatsApp.Name = "FrmSettingWhatsApp"
        ' 
        ' ToolStripSeparator40
        ' 
        ToolStripSeparator40.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator40.Name = "ToolStripSeparator40"
        resources.ApplyResources(ToolStripSeparator40, "ToolStripSeparator40")
        ' 
        ' FrmCalnderEvenvt
        ' 
        resources.ApplyResources(FrmCalnderEvenvt, "FrmCalnderEvenvt")
        FrmCalnderEvenvt.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCalnderEvenvt.Name = "FrmCalnderEvenvt"
        ' 
        ' FrmHelp
        ' 
        resources.ApplyResources(FrmHelp, "FrmHelp")
        FrmHelp.ForeColor = Color.FromArgb(CByte(192), CByte(64), CByte(0))
        FrmHelp.Name = "FrmHelp"
        ' 
        ' ToolStripSeparator75
        ' 
        ToolStripSeparator75.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator75.Name = "ToolStripSeparator75"
        resources.ApplyResources(ToolStripSeparator75, "ToolStripSeparator75")
        ' 
        ' FrmAboutSystem
        ' 
        resources.ApplyResources(FrmAboutSystem, "FrmAboutSystem")
        FrmAboutSystem.ForeColor = Color.Teal
        FrmAboutSystem.Name = "FrmAboutSystem"
        ' 
        ' ToolStripMenuItem4
        ' 
        resources.ApplyResources(ToolStripMenuItem4, "ToolStripMenuItem4")
        ToolStripMenuItem4.DropDownItems.AddRange(New ToolStripItem() {FrmDeparments, FrmJobsEmployee, FrmQulfcationEmployee, FrmStatsEmployee, ToolStripSeparator134, FrmEmployee, FrmReportEmployess, ToolStripSeparator133, FrmTransferFinger, FrmAttandanceWezird, FrmAttendanceEmployee, ToolStripSeparator132, FrmOverTimeEmp, FrmExitEmployees, ToolStripSeparator77, FrmPostSalary, FrmSalaryEm, FrmSaleryEmployees, ToolStripSeparator131, FrmEmployeeBalance, ToolStripSeparator130, FrmPlanEmployees, FrmMovementEmployess, ToolStripSeparator114, FrmFormExit, FrmLoansOrder, FrmLeaveOrder})
        ToolStripMenuItem4.ForeColor = Color.White
        ToolStripMenuItem4.Name = "ToolStripMenuItem4"
        ToolStripMenuItem4.Padding = New Padding(0)
        ' 
        ' FrmDeparments
        ' 
        resources.ApplyResources(FrmDeparments, "FrmDeparments")
        FrmDeparments.BackColor = Color.WhiteSmoke
        FrmDeparments.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmDeparments.Name = "FrmDeparments"
        ' 
        ' FrmJobsEmployee
        ' 
        resources.ApplyResources(FrmJobsEmployee, "FrmJobsEmployee")
        FrmJobsEmployee.BackColor = Color.WhiteSmoke
        FrmJobsEmployee.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmJobsEmployee.Name = "FrmJobsEmployee"
        ' 
        ' FrmQulfcationEmployee
        ' 
        resources.ApplyResources(FrmQulfcationEmployee, "FrmQulfcationEmployee")
        FrmQulfcationEmployee.BackColor = Color.WhiteSmoke
        FrmQulfcationEmployee.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmQulfcationEmployee.Name = "FrmQulfcationEmployee"
        ' 
        ' FrmStatsEmployee
        ' 
        resources.ApplyResources(FrmStatsEmployee, "FrmStatsEmployee")
        FrmStatsEmployee.BackColor = Color.WhiteSmoke
        FrmStatsEmployee.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatsEmployee.Name = "FrmStatsEmployee"
        ' 
        ' ToolStripSeparator134
        ' 
        ToolStripSeparator134.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator134.Name = "ToolStripSeparator134"
        resources.ApplyResources(ToolStripSeparator134, "ToolStripSeparator134")
        ' 
        ' FrmEmployee
        ' 
        resources.ApplyResources(FrmEmployee, "FrmEmployee")
        FrmEmployee.BackColor = Color.WhiteSmoke
        FrmEmployee.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEmployee.Name = "FrmEmployee"
        ' 
        ' FrmReportEmployess
        ' 
        resources.ApplyResources(FrmReportEmployess, "FrmReportEmployess")
        FrmReportEmployess.BackColor = Color.WhiteSmoke
        FrmReportEmployess.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportEmployess.Name = "FrmReportEmployess"
        ' 
        ' ToolStripSeparator133
        ' 
        ToolStripSeparator133.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator133.Name = "ToolStripSeparator133"
        resources.ApplyResources(ToolStripSeparator133, "ToolStripSeparator133")
        ' 
        ' FrmTransferFinger
        ' 
        resources.ApplyResources(FrmTransferFinger, "FrmTransferFinger")
        FrmTransferFinger.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmTransferFinger.Name = "FrmTransferFinger"
        ' 
        ' FrmAttandanceWezird
        ' 
        resources.ApplyResources(FrmAttandanceWezird, "FrmAttandanceWezird")
        FrmAttandanceWezird.BackColor = Color.WhiteSmoke
        FrmAttandanceWezird.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmAttandanceWezird.Name = "FrmAttandanceWezird"
        ' 
        ' FrmAttendanceEmployee
        ' 
        resources.ApplyResources(FrmAttendanceEmployee, "FrmAttendanceEmployee")
        FrmAttendanceEmployee.BackColor = Color.WhiteSmoke
        FrmAttendanceEmployee.DropDownItems.AddRange(New ToolStripItem() {FrmAttandanceTotal, ToolStripSeparator111, FrmAttandanceDetails})
        FrmAttendanceEmployee.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmAttendanceEmployee.Name = "FrmAttendanceEmployee"
        ' 
        ' FrmAttandanceTotal
        ' 
        resources.ApplyResources(FrmAttandanceTotal, "FrmAttandanceTotal")
        FrmAttandanceTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmAttandanceTotal.Name = "FrmAttandanceTotal"
        ' 
        ' ToolStripSeparator111
        ' 
        ToolStripSeparator111.Name = "ToolStripSeparator111"
        resources.ApplyResources(ToolStripSeparator111, "ToolStripSeparator111")
        ' 
        ' FrmAttandanceDetails
        ' 
        resources.ApplyResources(FrmAttandanceDetails, "FrmAttandanceDetails")
        FrmAttandanceDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmAttandanceDetails.Name = "FrmAttandanceDetails"
        ' 
        ' ToolStripSeparator132
        ' 
        ToolStripSeparator132.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator132.Name = "ToolStripSeparator132"
        resources.ApplyResources(ToolStripSeparator132, "ToolStripSeparator132")
        ' 
        ' FrmOverTimeEmp
        ' 
        resources.ApplyResources(FrmOverTimeEmp, "FrmOverTimeEmp")
        FrmOverTimeEmp.BackColor = Color.WhiteSmoke
        FrmOverTimeEmp.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOverTimeEmp.Name = "FrmOverTimeEmp"
        ' 
        ' FrmExitEmployees
        ' 
        resources.ApplyResources(FrmExitEmployees, "FrmExitEmployees")
        FrmExitEmployees.BackColor = Color.WhiteSmoke
        FrmExitEmployees.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExitEmployees.Name = "FrmExitEmployees"
        ' 
        ' ToolStripSeparator77
        ' 
        ToolStripSeparator77.Name = "ToolStripSeparator77"
        resources.ApplyResources(ToolStripSeparator77, "ToolStripSeparator77")
        ' 
        ' FrmPostSalary
        ' 
        resources.ApplyResources(FrmPostSalary, "FrmPostSalary")
        FrmPostSalary.BackColor = Color.WhiteSmoke
        FrmPostSalary.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPostSalary.Name = "FrmPostSalary"
        ' 
        ' FrmSalaryEm
        ' 
        resources.ApplyResources(FrmSalaryEm, "FrmSalaryEm")
        FrmSalaryEm.BackColor = Color.WhiteSmoke
        FrmSalaryEm.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalaryEm.Name = "FrmSalaryEm"
        ' 
        ' FrmSaleryEmployees
        ' 
        resources.ApplyResources(FrmSaleryEmployees, "FrmSaleryEmployees")
        FrmSaleryEmployees.BackColor = Color.WhiteSmoke
        FrmSaleryEmployees.DropDownItems.AddRange(New ToolStripItem() {FrmSalaryTotal, ToolStripSeparator112, FrmSalaryDetails})
        FrmSaleryEmployees.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSaleryEmployees.Name = "FrmSaleryEmployees"
        ' 
        ' FrmSalaryTotal
        ' 
        resources.ApplyResources(FrmSalaryTotal, "FrmSalaryTotal")
        FrmSalaryTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalaryTotal.Name = "FrmSalaryTotal"
        ' 
        ' ToolStripSeparator112
        ' 
        ToolStripSeparator112.Name = "ToolStripSeparator112"
        resources.ApplyResources(ToolStripSeparator112, "ToolStripSeparator112")
        ' 
        ' FrmSalaryDetails
        ' 
        resources.ApplyResources(FrmSalaryDetails, "FrmSalaryDetails")
        FrmSalaryDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalaryDetails.Name = "FrmSalaryDetails"
        ' 
        ' ToolStripSeparator131
        ' 
        ToolStripSeparator131.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator131.Name = "ToolStripSeparator131"
        resources.ApplyResources(ToolStripSeparator131, "ToolStripSeparator131")
        ' 
        ' FrmEmployeeBalance
        ' 
        resources.ApplyResources(FrmEmployeeBalance, "FrmEmployeeBalance")
        FrmEmployeeBalance.BackColor = Color.WhiteSmoke
        FrmEmployeeBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmEmployeeBalance.Name = "FrmEmployeeBalance"
        ' 
        ' ToolStripSeparator130
        ' 
        ToolStripSeparator130.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator130.Name = "ToolStripSeparator130"
        resources.ApplyResources(ToolStripSeparator130, "ToolStripSeparator130")
        ' 
        ' FrmPlanEmployees
        ' 
        resources.ApplyResources(FrmPlanEmployees, "FrmPlanEmployees")
        FrmPlanEmployees.BackColor = Color.WhiteSmoke
        FrmPlanEmployees.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPlanEmployees.Name = "FrmPlanEmployees"
        ' 
        ' FrmMovementEmployess
        ' 
        resources.ApplyResources(FrmMovementEmployess, "FrmMovementEmployess")
        FrmMovementEmployess.BackColor = Color.WhiteSmoke
        FrmMovementEmployess.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementEmployess.Name = "FrmMovementEmployess"
        ' 
        ' ToolStripSeparator114
        ' 
        ToolStripSeparator114.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator114.Name = "ToolStripSeparator114"
        resources.ApplyResources(ToolStripSeparator114, "ToolStripSeparator114")
        ' 
        ' FrmFormExit
        ' 
        resources.ApplyResources(FrmFormExit, "FrmFormExit")
        FrmFormExit.BackColor = Color.WhiteSmoke
        FrmFormExit.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmFormExit.Name = "FrmFormExit"
        ' 
        ' FrmLoansOrder
        ' 
        resources.ApplyResources(FrmLoansOrder, "FrmLoansOrder")
        FrmLoansOrder.BackColor = Color.WhiteSmoke
        FrmLoansOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLoansOrder.Name = "FrmLoansOrder"
        ' 
        ' FrmLeaveOrder
        ' 
        resources.ApplyResources(FrmLeaveOrder, "FrmLeaveOrder")
        FrmLeaveOrder.BackColor = Color.WhiteSmoke
        FrmLeaveOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLeaveOrder.Name = "FrmLeaveOrder"
        ' 
        ' ReportToolStripMenuItem
        ' 
        resources.ApplyResources(ReportToolStripMenuItem, "ReportToolStripMenuItem")
        ReportToolStripMenuItem.DropDownItems.AddRange(New ToolStripItem() {FrmReportInventoryStocks, ToolStripSeparator144, FrmReportEditStock, ToolStripSeparator145, FrmReportIncomQty, ToolStripSeparator146, FrmReportTransferQty, FrmReportReceiveQty, FrmReportTranasferQty, ToolStripSeparator68, FrmRqustedQty, FrmIndexItem, FrmStagnantItems, FrmExpiredItems, FrmReportItemsJoin, ToolStripSeparator65, FrmStockPeriod, ToolStripDropDownButton7, FrmStatementItems, ToolStripSeparator54, FrmReportSalesmanQty, ToolStripSeparator36, FrmCustomerItems, FrmItemsProvider, FrmReportProCuItems, ToolStripSeparator5, FrmStockBalance})
        ReportToolStripMenuItem.ForeColor = Color.White
        ReportToolStripMenuItem.Name = "ReportToolStripMenuItem"
        ReportToolStripMenuItem.Padding = New Padding(0)
        ' 
        ' FrmReportInventoryStocks
        ' 
        resources.ApplyResources(FrmReportInventoryStocks, "FrmReportInventoryStocks")
        FrmReportInventoryStocks.DropDownItems.AddRange(New ToolStripItem() {FrmReportStockTotal, ToolStripSeparator107, FrmReportStockDetails})
        FrmReportInventoryStocks.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportInventoryStocks.Name = "FrmReportInventoryStocks"
        ' 
        ' FrmReportStockTotal
        ' 
        resources.ApplyResources(FrmReportStockTotal, "FrmReportStockTotal")
        FrmReportStockTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportStockTotal.Name = "FrmReportStockTotal"
        ' 
        ' ToolStripSeparator107
        ' 
        ToolStripSeparator107.Name = "ToolStripSeparator107"
        resources.ApplyResources(ToolStripSeparator107, "ToolStripSeparator107")
        ' 
        ' FrmReportStockDetails
        ' 
        resources.ApplyResources(FrmReportStockDetails, "FrmReportStockDetails")
        FrmReportStockDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportStockDetails.Name = "FrmReportStockDetails"
        ' 
        ' ToolStripSeparator144
        ' 
        ToolStripSeparator144.Name = "ToolStripSeparator144"
        resources.ApplyResources(ToolStripSeparator144, "ToolStripSeparator144")
        ' 
        ' FrmReportEditStock
        ' 
        resources.ApplyResources(FrmReportEditStock, "FrmReportEditStock")
        FrmReportEditStock.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportEditStock.Name = "FrmReportEditStock"
        ' 
        ' ToolStripSeparator145
        ' 
        ToolStripSeparator145.Name = "ToolStripSeparator145"
        resources.ApplyResources(ToolStripSeparator145, "ToolStripSeparator145")
        ' 
        ' FrmReportIncomQty
        ' 
        resources.ApplyResources(FrmReportIncomQty, "FrmReportIncomQty")
        FrmReportIncomQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportIncomQty.Name = "FrmReportIncomQty"
        ' 
        ' ToolStripSeparator146
        ' 
        ToolStripSeparator146.Name = "ToolStripSeparator146"
        resources.ApplyResources(ToolStripSeparator146, "ToolStripSeparator146")
        ' 
        ' FrmReportTransferQty
        ' 
        resources.ApplyResources(FrmReportTransferQty, "FrmReportTransferQty")
        FrmReportTransferQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportTransferQty.Name = "FrmReportTransferQty"
        ' 
        ' FrmReportReceiveQty
        ' 
        resources.ApplyResources(FrmReportReceiveQty, "FrmReportReceiveQty")
        FrmReportReceiveQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportReceiveQty.Name = "FrmReportReceiveQty"
        ' 
        ' FrmReportTranasferQty
        ' 
        resources.ApplyResources(FrmReportTranasferQty, "FrmReportTranasferQty")
        FrmReportTranasferQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportTranasferQty.Name = "FrmReportTranasferQty"
        ' 
        ' ToolStripSeparator68
        ' 
        ToolStripSeparator68.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator68.Name = "ToolStripSeparator68"
        resources.ApplyResources(ToolStripSeparator68, "ToolStripSeparator68")
        ' 
        ' FrmRqustedQty
        ' 
        resources.ApplyResources(FrmRqustedQty, "FrmRqustedQty")
        FrmRqustedQty.DropDownItems.AddRange(New ToolStripItem() {FrmRqustedQtyPoint, ToolStripSeparator3, FrmRqustedQtySales})
        FrmRqustedQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRqustedQty.Name = "FrmRqustedQty"
        ' 
        ' FrmRqustedQtyPoint
        ' 
        resources.ApplyResources(FrmRqustedQtyPoint, "FrmRqustedQtyPoint")
        FrmRqustedQtyPoint.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRqustedQtyPoint.Name = "FrmRqustedQtyPoint"
        ' 
        ' ToolStripSeparator3
        ' 
        ToolStripSeparator3.Name = "ToolStripSeparator3"
        resources.ApplyResources(ToolStripSeparator3, "ToolStripSeparator3")
        ' 
        ' FrmRqustedQtySales
        ' 
        resources.ApplyResources(FrmRqustedQtySales, "FrmRqustedQtySales")
        FrmRqustedQtySales.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRqustedQtySales.Name = "FrmRqustedQtySales"
        ' 
        ' FrmIndexItem
        ' 
        resources.ApplyResources(FrmIndexItem, "FrmIndexItem")
        FrmIndexItem.DropDownItems.AddRange(New ToolStripItem() {FrmIndexDetalis, ToolStripSeparator63, FrmIndexTotal})
        FrmIndexItem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIndexItem.Name = "FrmIndexItem"
        ' 
        ' FrmIndexDetalis
        ' 
        resources.ApplyResources(FrmIndexDetalis, "FrmIndexDetalis")
        FrmIndexDetalis.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIndexDetalis.Name = "FrmIndexDetalis"
        ' 
        ' ToolStripSeparator63
        ' 
        ToolStripSeparator63.Name = "ToolStripSeparator63"
        resources.ApplyResources(ToolStripSeparator63, "ToolStripSeparator63")
        ' 
        ' FrmIndexTotal
        ' 
        resources.ApplyResources(FrmIndexTotal, "FrmIndexTotal")
        FrmIndexTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIndexTotal.Name = "FrmIndexTotal"
        ' 
        ' FrmStagnantItems
        ' 
        resources.ApplyResources(FrmStagnantItems, "FrmStagnantItems")
        FrmStagnantItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStagnantItems.Name = "FrmStagnantItems"
        ' 
        ' FrmExpiredItems
        ' 
        resources.ApplyResources(FrmExpiredItems, "FrmExpiredItems")
        FrmExpiredItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExpiredItems.Name = "FrmExpiredItems"
        ' 
        ' FrmReportItemsJoin
        ' 
        resources.ApplyResources(FrmReportItemsJoin, "FrmReportItemsJoin")
        FrmReportItemsJoin.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportItemsJoin.Name = "FrmReportItemsJoin"
        ' 
        ' ToolStripSeparator65
        ' 
        ToolStripSeparator65.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator65.Name = "ToolStripSeparator65"
        resources.ApplyResources(ToolStripSeparator65, "ToolStripSeparator65")
        ' 
        ' FrmStockPeriod
        ' 
        resources.ApplyResources(FrmStockPeriod, "FrmStockPeriod")
        FrmStockPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStockPeriod.Name = "FrmStockPeriod"
        ' 
        ' ToolStripDropDownButton7
        ' 
        resources.ApplyResources(ToolStripDropDownButton7, "ToolStripDropDownButton7")
        ToolStripDropDownButton7.DropDownItems.AddRange(New ToolStripItem() {FrmMovementItemsTotal, ToolStripSeparator66, FrmMovementItemsDetails, ToolStripSeparator92, FrmMovementItemsAnlysis})
        ToolStripDropDownButton7.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ToolStripDropDownButton7.Name = "ToolStripDropDownButton7"
        ' 
        ' FrmMovementItemsTotal
        ' 
        resources.ApplyResources(FrmMovementItemsTotal, "FrmMovementItemsTotal")
        FrmMovementItemsTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementItemsTotal.Name = "FrmMovementItemsTotal"
        ' 
        ' ToolStripSeparator66
        ' 
        ToolStripSeparator66.Name = "ToolStripSeparator66"
        resources.ApplyResources(ToolStripSeparator66, "ToolStripSeparator66")
        ' 
        ' FrmMovementItemsDetails
        ' 
        resources.ApplyResources(FrmMovementItemsDetails, "FrmMovementItemsDetails")
        FrmMovementItemsDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementItemsDetails.Name = "FrmMovementItemsDetails"
        ' 
        ' ToolStripSeparator92
        ' 
        ToolStripSeparator92.Name = "ToolStripSeparator92"
        resources.ApplyResources(ToolStripSeparator92, "ToolStripSeparator92")
        ' 
        ' FrmMovementItemsAnlysis
        ' 
        resources.ApplyResources(FrmMovementItemsAnlysis, "FrmMovementItemsAnlysis")
        FrmMovementItemsAnlysis.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementItemsAnlysis.Name = "FrmMovementItemsAnlysis"
        ' 
        ' FrmStatementItems
        ' 
        resources.ApplyResources(FrmStatementItems, "FrmStatementItems")
        FrmStatementItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatementItems.Name = "FrmStatementItems"
        ' 
        ' ToolStripSeparator54
        ' 
        ToolStripSeparator54.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator54.Name = "ToolStripSeparator54"
        resources.ApplyResources(ToolStripSeparator54, "ToolStripSeparator54")
        ' 
        ' FrmReportSalesmanQty
        ' 
        resources.ApplyResources(FrmReportSalesmanQty, "FrmReportSalesmanQty")
        FrmReportSalesmanQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportSalesmanQty.Name = "FrmReportSalesmanQty"
        ' 
        ' ToolStripSeparator36
        ' 
        ToolStripSeparator36.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator36.Name = "ToolStripSeparator36"
        resources.ApplyResources(ToolStripSeparator36, "ToolStripSeparator36")
        ' 
        ' FrmCustomerItems
        ' 
        resources.ApplyResources(FrmCustomerItems, "FrmCustomerItems")
        FrmCustomerItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomerItems.Name = "FrmCustomerItems"
        ' 
        ' FrmItemsProvider
        ' 
        resources.ApplyResources(FrmItemsProvider, "FrmItemsProvider")
        FrmItemsProvider.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmItemsProvider.Name = "FrmItemsProvider"
        ' 
        ' FrmReportProCuItems
        ' 
        resources.ApplyResources(FrmReportProCuItems, "FrmReportProCuItems")
        FrmReportProCuItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportProCuItems.Name = "FrmReportProCuItems"
        ' 
        ' ToolStripSeparator5
        ' 
        ToolStripSeparator5.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator5.Name = "ToolStripSeparator5"
        resources.ApplyResources(ToolStripSeparator5, "ToolStripSeparator5")
        ' 
        ' FrmStockBalance
        ' 
        resources.ApplyResources(FrmStockBalance, "FrmStockBalance")
        FrmStockBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStockBalance.Name = "FrmStockBalance"
        ' 
        ' ToolStripMenuItem2
        ' 
        resources.ApplyResources(ToolStripMenuItem2, "ToolStripMenuItem2")
        ToolStripMenuItem2.DropDownItems.AddRange(New ToolStripItem() {FrmReportQuotation, FrmReportPreparationOrder, FrmReportSptiaclOffer, FrmReportOfCustomerCoupon, ToolStripSeparator10, FrmReportJobOrder, FrmReportReturnJobOrder, FrmReportJobOrderQty, ToolStripSeparator25, FrmReturnPosOrder, ToolStripSeparator34, FrmReportSalesInvoice, FrmReportReturnSalesInvoice, FrmStatisticsPOS, ToolStripSeparator33, FrmReportInventoryCashier, FrmReportCashier, FrmNetworkBank, ToolStripSeparator46, FrmReportSalesInvoicePaynent, FrmReportSalesInvoiceDue, ToolStripSeparator24, FrmSalesPriceItem, FrmMovementSales, ToolStripSeparator8, FrmProfitItems, FrmReportOfSalesInvoiceProfit, ToolStripSeparator101, FrmIncomingSalesQty, FrmSalesmnComission, ToolStripSeparator37, FrmCustomersBalance, FrmBalanceCustomerCash, ToolStripSeparator45, FrmExpSales})
        ToolStripMenuItem2.ForeColor = Color.White
        ToolStripMenuItem2.Name = "ToolStripMenuItem2"
        ToolStripMenuItem2.Padding = New Padding(0)
        ' 
        ' FrmReportQuotation
        ' 
        resources.ApplyResources(FrmReportQuotation, "FrmReportQuotation")
        FrmReportQuotation.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportQuotation.Name = "FrmReportQuotation"
        ' 
        ' FrmReportPreparationOrder
        ' 
        resources.ApplyResources(FrmReportPreparationOrder, "FrmReportPreparationOrder")
        FrmReportPreparationOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPreparationOrder.Name = "FrmReportPreparationOrder"
        ' 
        ' FrmReportSptiaclOffer
        ' 
        resources.ApplyResources(FrmReportSptiaclOffer, "FrmReportSptiaclOffer")
        FrmReportSptiaclOffer.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportSptiaclOffer.Name = "FrmReportSptiaclOffer"
        ' 
        ' FrmReportOfCustomerCoupon
        ' 
        resources.ApplyResources(FrmReportOfCustomerCoupon, "FrmReportOfCustomerCoupon")
        FrmReportOfCustomerCoupon.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportOfCustomerCoupon.Name = "FrmReportOfCustomerCoupon"
        ' 
        ' ToolStripSeparator10
        ' 
        ToolStripSeparator10.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator10.Name = "ToolStripSeparator10"
        resources.ApplyResources(ToolStripSeparator10, "ToolStripSeparator10")
        ' 
        ' FrmReportJobOrder
        ' 
        resources.ApplyResources(FrmReportJobOrder, "FrmReportJobOrder")
        FrmReportJobOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportJobOrder.Name = "FrmReportJobOrder"
        ' 
        ' FrmReportReturnJobOrder
        ' 
        resources.ApplyResources(FrmReportReturnJobOrder, "FrmReportReturnJobOrder")
        FrmReportReturnJobOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportReturnJobOrder.Name = "FrmReportReturnJobOrder"
        ' 
        ' FrmReportJobOrderQty
        ' 
        resources.ApplyResources(FrmReportJobOrderQty, "FrmReportJobOrderQty")
        FrmReportJobOrderQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportJobOrderQty.Name = "FrmReportJobOrderQty"
        ' 
        ' ToolStripSeparator25
        ' 
        ToolStripSeparator25.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator25.Name = "ToolStripSeparator25"
        resources.ApplyResources(ToolStripSeparator25, "ToolStripSeparator25")
        ' 
        ' FrmReturnPosOrder
        ' 
        resources.ApplyResources(FrmReturnPosOrder, "FrmReturnPosOrder")
        FrmReturnPosOrder.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReturnPosOrder.Name = "FrmReturnPosOrder"
        ' 
        ' ToolStripSeparator34
        ' 
        ToolStripSeparator34.Name = "ToolStripSeparator34"
        resources.ApplyResources(ToolStripSeparator34, "ToolStripSeparator34")
        ' 
        ' FrmReportSalesInvoice
        ' 
        resources.ApplyResources(FrmReportSalesInvoice, "FrmReportSalesInvoice")
        FrmReportSalesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportSalesInvoice.Name = "FrmReportSalesInvoice"
        ' 
        ' FrmReportReturnSalesInvoice
        ' 
        resources.ApplyResources(FrmReportReturnSalesInvoice, "FrmReportReturnSalesInvoice")
        FrmReportReturnSalesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportReturnSalesInvoice.Name = "FrmReportReturnSalesInvoice"
        ' 
        ' FrmStatisticsPOS
        ' 
        resources.ApplyResources(FrmStatisticsPOS, "FrmStatisticsPOS")
        FrmStatisticsPOS.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatisticsPOS.Name = "FrmStatisticsPOS"
        ' 
        ' ToolStripSeparator33
        ' 
        ToolStripSeparator33.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator33.Name = "ToolStripSeparator33"
        resources.ApplyResources(ToolStripSeparator33, "ToolStripSeparator33")
        ' 
        ' FrmReportInventoryCashier
        ' 
        resources.ApplyResources(FrmReportInventoryCashier, "FrmReportInventoryCashier")
        FrmReportInventoryCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportInventoryCashier.Name = "FrmReportInventoryCashier"
        ' 
        ' FrmReportCashier
        ' 
        resources.ApplyResources(FrmReportCashier, "FrmReportCashier")
        FrmReportCashier.DropDownItems.AddRange(New ToolStripItem() {FrmCashierSalesTotal, ToolStripSeparator22, FrmCashierSalesDetails, ToolStripSeparator100, FrmCashierSalesAnlysis})
        FrmReportCashier.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportCashier.Name = "FrmReportCashier"
        ' 
        ' FrmCashierSalesTotal
        ' 
        resources.ApplyResources(FrmCashierSalesTotal, "FrmCashierSalesTotal")
        FrmCashierSalesTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCashierSalesTotal.Name = "FrmCashierSalesTotal"
        ' 
        ' ToolStripSeparator22
        ' 
        ToolStripSeparator22.Name = "ToolStripSeparator22"
        resources.ApplyResources(ToolStripSeparator22, "ToolStripSeparator22")
        ' 
        ' FrmCashierSalesDetails
        ' 
        resources.ApplyResources(FrmCashierSalesDetails, "FrmCashierSalesDetails")
        FrmCashierSalesDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCashierSalesDetails.Name = "FrmCashierSalesDetails"
        ' 
        ' ToolStripSeparator100
        ' 
        ToolStripSeparator100.Name = "ToolStripSeparator100"
        resources.ApplyResources(ToolStripSeparator100, "ToolStripSeparator100")
        ' 
        ' FrmCashierSalesAnlysis
        ' 
        resources.ApplyResources(FrmCashierSalesAnlysis, "FrmCashierSalesAnlysis")
        FrmCashierSalesAnlysis.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCashierSalesAnlysis.Name = "FrmCashierSalesAnlysis"
        ' 
        ' FrmNetworkBank
        ' 
        resources.ApplyResources(FrmNetworkBank, "FrmNetworkBank")
        FrmNetworkBank.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmNetworkBank.Name = "FrmNetworkBank"
        ' 
        ' ToolStripSeparator46
        ' 
        ToolStripSeparator46.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator46.Name = "ToolStripSeparator46"
        resources.ApplyResources(ToolStripSeparator46, "ToolStripSeparator46")
        ' 
        ' FrmReportSalesInvoicePaynent
        ' 
        resources.ApplyResources(FrmReportSalesInvoicePaynent, "FrmReportSalesInvoicePaynent")
        FrmReportSalesInvoicePaynent.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportSalesInvoicePaynent.Name = "FrmReportSalesInvoicePaynent"
        ' 
        ' FrmReportSalesInvoiceDue
        ' 
        resources.ApplyResources(FrmReportSalesInvoiceDue, "FrmReportSalesInvoiceDue")
        FrmReportSalesInvoiceDue.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportSalesInvoiceDue.Name = "FrmReportSalesInvoiceDue"
        ' 
        ' ToolStripSeparator24
        ' 
        ToolStripSeparator24.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator24.Name = "ToolStripSeparator24"
        resources.ApplyResources(ToolStripSeparator24, "ToolStripSeparator24")
        ' 
        ' FrmSalesPriceItem
        ' 
        resources.ApplyResources(FrmSalesPriceItem, "FrmSalesPriceItem")
        FrmSalesPriceItem.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalesPriceItem.Name = "FrmSalesPriceItem"
        ' 
        ' FrmMovementSales
        ' 
        resources.ApplyResources(FrmMovementSales, "FrmMovementSales")
        FrmMovementSales.DropDownItems.AddRange(New ToolStripItem() {TSSalesTypePeriod, ToolStripSeparator160, TSSalesTypeClass, ToolStripSeparator161, TSSalesTypeGroups, ToolStripSeparator162, TSSalesTypeCompanis, ToolStripSeparator163, TSSalesTypeItems, ToolStripSeparator164, TSSalesTypeWarehous, ToolStripSeparator171, TSSalesTypeCustomers})
        FrmMovementSales.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementSales.Name = "FrmMovementSales"
        ' 
        ' TSSalesTypePeriod
        ' 
        resources.ApplyResources(TSSalesTypePeriod, "TSSalesTypePeriod")
        TSSalesTypePeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypePeriod.Name = "TSSalesTypePeriod"
        ' 
        ' ToolStripSeparator160
        ' 
        ToolStripSeparator160.Name = "ToolStripSeparator160"
        resources.ApplyResources(ToolStripSeparator160, "ToolStripSeparator160")
        ' 
        ' TSSalesTypeClass
        ' 
        resources.ApplyResources(TSSalesTypeClass, "TSSalesTypeClass")
        TSSalesTypeClass.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeClass.Name = "TSSalesTypeClass"
        ' 
        ' ToolStripSeparator161
        ' 
        ToolStripSeparator161.Name = "ToolStripSeparator161"
        resources.ApplyResources(ToolStripSeparator161, "ToolStripSeparator161")
        ' 
        ' TSSalesTypeGroups
        ' 
        resources.ApplyResources(TSSalesTypeGroups, "TSSalesTypeGroups")
        TSSalesTypeGroups.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeGroups.Name = "TSSalesTypeGroups"
        ' 
        ' ToolStripSeparator162
        ' 
        ToolStripSeparator162.Name = "ToolStripSeparator162"
        resources.ApplyResources(ToolStripSeparator162, "ToolStripSeparator162")
        ' 
        ' TSSalesTypeCompanis
        ' 
        resources.ApplyResources(TSSalesTypeCompanis, "TSSalesTypeCompanis")
        TSSalesTypeCompanis.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeCompanis.Name = "TSSalesTypeCompanis"
        ' 
        ' ToolStripSeparator163
        ' 
        ToolStripSeparator163.Name = "ToolStripSeparator163"
        resources.ApplyResources(ToolStripSeparator163, "ToolStripSeparator163")
        ' 
        ' TSSalesTypeItems
        ' 
        resources.ApplyResources(TSSalesTypeItems, "TSSalesTypeItems")
        TSSalesTypeItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeItems.Name = "TSSalesTypeItems"
        ' 
        ' ToolStripSeparator164
        ' 
        ToolStripSeparator164.Name = "ToolStripSeparator164"
        resources.ApplyResources(ToolStripSeparator164, "ToolStripSeparator164")
        ' 
        ' TSSalesTypeWarehous
        ' 
        resources.ApplyResources(TSSalesTypeWarehous, "TSSalesTypeWarehous")
        TSSalesTypeWarehous.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeWarehous.Name = "TSSalesTypeWarehous"
        ' 
        ' ToolStripSeparator171
        ' 
        ToolStripSeparator171.Name = "ToolStripSeparator171"
        resources.ApplyResources(ToolStripSeparator171, "ToolStripSeparator171")
        ' 
        ' TSSalesTypeCustomers
        ' 
        resources.ApplyResources(TSSalesTypeCustomers, "TSSalesTypeCustomers")
        TSSalesTypeCustomers.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSSalesTypeCustomers.Name = "TSSalesTypeCustomers"
        ' 
        ' ToolStripSeparator8
        ' 
        ToolStripSeparator8.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator8.Name = "ToolStripSeparator8"
        resources.ApplyResources(ToolStripSeparator8, "ToolStripSeparator8")
        ' 
        ' FrmProfitItems
        ' 
        resources.ApplyResources(FrmProfitItems, "FrmProfitItems")
        FrmProfitItems.DropDownItems.AddRange(New ToolStripItem() {FrmProfitItemTotal, ToolStripSeparator39, FrmProfitItemDetails, ToolStripSeparator49, FrmProfitItemAnlysis, ToolStripSeparator52, FrmProfitItemsMontly})
        FrmProfitItems.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProfitItems.Name = "FrmProfitItems"
        ' 
        ' FrmProfitItemTotal
        ' 
        resources.ApplyResources(FrmProfitItemTotal, "FrmProfitItemTotal")
        FrmProfitItemTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProfitItemTotal.Name = "FrmProfitItemTotal"
        ' 
        ' ToolStripSeparator39
        ' 
        ToolStripSeparator39.Name = "ToolStripSeparator39"
        resources.ApplyResources(ToolStripSeparator39, "ToolStripSeparator39")
        ' 
        ' FrmProfitItemDetails
        ' 
        resources.ApplyResources(FrmProfitItemDetails, "FrmProfitItemDetails")
        FrmProfitItemDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProfitItemDetails.Name = "FrmProfitItemDetails"
        ' 
        ' ToolStripSeparator49
        ' 
        ToolStripSeparator49.Name = "ToolStripSeparator49"
        resources.ApplyResources(ToolStripSeparator49, "ToolStripSeparator49")
        ' 
        ' FrmProfitItemAnlysis
        ' 
        resources.ApplyResources(FrmProfitItemAnlysis, "FrmProfitItemAnlysis")
        FrmProfitItemAnlysis.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProfitItemAnlysis.Name = "FrmProfitItemAnlysis"
        ' 
        ' ToolStripSeparator52
        ' 
        ToolStripSeparator52.Name = "ToolStripSeparator52"
        resources.ApplyResources(ToolStripSeparator52, "ToolStripSeparator52")
        ' 
        ' FrmProfitItemsMontly
        ' 
        resources.ApplyResources(FrmProfitItemsMontly, "FrmProfitItemsMontly")
        FrmProfitItemsMontly.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProfitItemsMontly.Name = "FrmProfitItemsMontly"
        ' 
        ' FrmReportOfSalesInvoiceProfit
        ' 
        resources.ApplyResources(FrmReportOfSalesInvoiceProfit, "FrmReportOfSalesInvoiceProfit")
        FrmReportOfSalesInvoiceProfit.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportOfSalesInvoiceProfit.Name = "FrmReportOfSalesInvoiceProfit"
        ' 
        ' ToolStripSeparator101
        ' 
        ToolStripSeparator101.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator101.Name = "ToolStripSeparator101"
        resources.ApplyResources(ToolStripSeparator101, "ToolStripSeparator101")
        ' 
        ' FrmIncomingSalesQty
        ' 
        resources.ApplyResources(FrmIncomingSalesQty, "FrmIncomingSalesQty")
        FrmIncomingSalesQty.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIncomingSalesQty.Name = "FrmIncomingSalesQty"
        ' 
        ' FrmSalesmnComission
        ' 
        resources.ApplyResources(FrmSalesmnComission, "FrmSalesmnComission")
        FrmSalesmnComission.DropDownItems.AddRange(New ToolStripItem() {SalesmnComissionTotal, SalesmnComissionDetials, ToolStripSeparator78, FrmIncomingSalesItemsSummary, FrmIncomingSalesItemsDetails})
        FrmSalesmnComission.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmSalesmnComission.Name = "FrmSalesmnComission"
        ' 
        ' SalesmnComissionTotal
        ' 
        resources.ApplyResources(SalesmnComissionTotal, "SalesmnComissionTotal")
        SalesmnComissionTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        SalesmnComissionTotal.Name = "SalesmnComissionTotal"
        ' 
        ' SalesmnComissionDetials
        ' 
        resources.ApplyResources(SalesmnComissionDetials, "SalesmnComissionDetials")
        SalesmnComissionDetials.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        SalesmnComissionDetials.Name = "SalesmnComissionDetials"
        ' 
        ' ToolStripSeparator78
        ' 
        ToolStripSeparator78.Name = "ToolStripSeparator78"
        resources.ApplyResources(ToolStripSeparator78, "ToolStripSeparator78")
        ' 
        ' FrmIncomingSalesItemsSummary
        ' 
        resources.ApplyResources(FrmIncomingSalesItemsSummary, "FrmIncomingSalesItemsSummary")
        FrmIncomingSalesItemsSummary.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIncomingSalesItemsSummary.Name = "FrmIncomingSalesItemsSummary"
        ' 
        ' FrmIncomingSalesItemsDetails
        ' 
        resources.ApplyResources(FrmIncomingSalesItemsDetails, "FrmIncomingSalesItemsDetails")
        FrmIncomingSalesItemsDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmIncomingSalesItemsDetails.Name = "FrmIncomingSalesItemsDetails"
        ' 
        ' ToolStripSeparator37
        ' 
        ToolStripSeparator37.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator37.Name = "ToolStripSeparator37"
        resources.ApplyResources(ToolStripSeparator37, "ToolStripSeparator37")
        ' 
        ' FrmCustomersBalance
        ' 
        resources.ApplyResources(FrmCustomersBalance, "FrmCustomersBalance")
        FrmCustomersBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCustomersBalance.Name = "FrmCustomersBalance"
        ' 
        ' FrmBalanceCustomerCash
        ' 
        resources.ApplyResources(FrmBalanceCustomerCash, "FrmBalanceCustomerCash")
        FrmBalanceCustomerCash.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmBalanceCustomerCash.Name = "FrmBalanceCustomerCash"
        ' 
        ' ToolStripSeparator45
        ' 
        ToolStripSeparator45.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator45.Name = "ToolStripSeparator45"
        resources.ApplyResources(ToolStripSeparator45, "ToolStripSeparator45")
        ' 
        ' FrmExpSales
        ' 
        resources.ApplyResources(FrmExpSales, "FrmExpSales")
        FrmExpSales.DropDownItems.AddRange(New ToolStripItem() {FrmExSalesTotal, ToolStripSeparator20, FrmExSalesDetails})
        FrmExpSales.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExpSales.Name = "FrmExpSales"
        ' 
        ' FrmExSalesTotal
        ' 
        resources.ApplyResources(FrmExSalesTotal, "FrmExSalesTotal")
        FrmExSalesTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExSalesTotal.Name = "FrmExSalesTotal"
        ' 
        ' ToolStripSeparator20
        ' 
        ToolStripSeparator20.Name = "ToolStripSeparator20"
        resources.ApplyResources(ToolStripSeparator20, "ToolStripSeparator20")
        ' 
        ' FrmExSalesDetails
        ' 
        resources.ApplyResources(FrmExSalesDetails, "FrmExSalesDetails")
        FrmExSalesDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExSalesDetails.Name = "FrmExSalesDetails"
        ' 
        ' ToolStripMenuItem12
        ' 
        resources.ApplyResources(ToolStripMenuItem12, "ToolStripMenuItem12")
        ToolStripMenuItem12.DropDownItems.AddRange(New ToolStripItem() {FrmOrderLackInventory, FrmReportOrderPur, ToolStripSeparator117, FrmReportPurchasesInvoice, FrmReportReturnPurchases, ToolStripSeparator116, FrmPricePurchase, FrmMovementPurchase, ToolStripSeparator72, FrmReportPurchaseInvoicePaynent, FrmReportPurchaseDue, ToolStripSeparator98, FrmProviderBalance, ToolStripSeparator115, FrmExpPuarchase})
        ToolStripMenuItem12.ForeColor = Color.White
        ToolStripMenuItem12.Name = "ToolStripMenuItem12"
        ToolStripMenuItem12.Padding = New Padding(0)
        ' 
        ' FrmOrderLackInventory
        ' 
        resources.ApplyResources(FrmOrderLackInventory, "FrmOrderLackInventory")
        FrmOrderLackInventory.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmOrderLackInventory.Name = "FrmOrderLackInventory"
        ' 
        ' FrmReportOrderPur
        ' 
        resources.ApplyResources(FrmReportOrderPur, "FrmReportOrderPur")
        FrmReportOrderPur.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportOrderPur.Name = "FrmReportOrderPur"
        ' 
        ' ToolStripSeparator117
        ' 
        ToolStripSeparator117.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator117.Name = "ToolStripSeparator117"
        resources.ApplyResources(ToolStripSeparator117, "ToolStripSeparator117")
        ' 
        ' FrmReportPurchasesInvoice
        ' 
        resources.ApplyResources(FrmReportPurchasesInvoice, "FrmReportPurchasesInvoice")
        FrmReportPurchasesInvoice.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPurchasesInvoice.Name = "FrmReportPurchasesInvoice"
        ' 
        ' FrmReportReturnPurchases
        ' 
        resources.ApplyResources(FrmReportReturnPurchases, "FrmReportReturnPurchases")
        FrmReportReturnPurchases.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportReturnPurchases.Name = "FrmReportReturnPurchases"
        ' 
        ' ToolStripSeparator116
        ' 
        ToolStripSeparator116.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator116.Name = "ToolStripSeparator116"
        resources.ApplyResources(ToolStripSeparator116, "ToolStripSeparator116")
        ' 
        ' FrmPricePurchase
        ' 
        resources.ApplyResources(FrmPricePurchase, "FrmPricePurchase")
        FrmPricePurchase.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmPricePurchase.Name = "FrmPricePurchase"
        ' 
        ' FrmMovementPurchase
        ' 
        resources.ApplyResources(FrmMovementPurchase, "FrmMovementPurchase")
        FrmMovementPurchase.DropDownItems.AddRange(New ToolStripItem() {TSPurchaseTypePeriod, ToolStripSeparator165, TSPurchaseClassPeriod, ToolStripSeparator166, TSPurchaseGroupPeriod, ToolStripSeparator167, TSPurchaseCompanisPeriod, ToolStripSeparator168, TSPurchaseItemsPeriod, ToolStripSeparator169, TSPurchaseWarehousePeriod, ToolStripSeparator172, TSPurchaseSupplierPeriod})
        FrmMovementPurchase.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMovementPurchase.Name = "FrmMovementPurchase"
        ' 
        ' TSPurchaseTypePeriod
        ' 
        resources.ApplyResources(TSPurchaseTypePeriod, "TSPurchaseTypePeriod")
        TSPurchaseTypePeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseTypePeriod.Name = "TSPurchaseTypePeriod"
        ' 
        ' ToolStripSeparator165
        ' 
        ToolStripSeparator165.Name = "ToolStripSeparator165"
        resources.ApplyResources(ToolStripSeparator165, "ToolStripSeparator165")
        ' 
        ' TSPurchaseClassPeriod
        ' 
        resources.ApplyResources(TSPurchaseClassPeriod, "TSPurchaseClassPeriod")
        TSPurchaseClassPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseClassPeriod.Name = "TSPurchaseClassPeriod"
        ' 
        ' ToolStripSeparator166
        ' 
        ToolStripSeparator166.Name = "ToolStripSeparator166"
        resources.ApplyResources(ToolStripSeparator166, "ToolStripSeparator166")
        ' 
        ' TSPurchaseGroupPeriod
        ' 
        resources.ApplyResources(TSPurchaseGroupPeriod, "TSPurchaseGroupPeriod")
        TSPurchaseGroupPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseGroupPeriod.Name = "TSPurchaseGroupPeriod"
        ' 
        ' ToolStripSeparator167
        ' 
        ToolStripSeparator167.Name = "ToolStripSeparator167"
        resources.ApplyResources(ToolStripSeparator167, "ToolStripSeparator167")
        ' 
        ' TSPurchaseCompanisPeriod
        ' 
        resources.ApplyResources(TSPurchaseCompanisPeriod, "TSPurchaseCompanisPeriod")
        TSPurchaseCompanisPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseCompanisPeriod.Name = "TSPurchaseCompanisPeriod"
        ' 
        ' ToolStripSeparator168
        ' 
        ToolStripSeparator168.Name = "ToolStripSeparator168"
        resources.ApplyResources(ToolStripSeparator168, "ToolStripSeparator168")
        ' 
        ' TSPurchaseItemsPeriod
        ' 
        resources.ApplyResources(TSPurchaseItemsPeriod, "TSPurchaseItemsPeriod")
        TSPurchaseItemsPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseItemsPeriod.Name = "TSPurchaseItemsPeriod"
        ' 
        ' ToolStripSeparator169
        ' 
        ToolStripSeparator169.Name = "ToolStripSeparator169"
        resources.ApplyResources(ToolStripSeparator169, "ToolStripSeparator169")
        ' 
        ' TSPurchaseWarehousePeriod
        ' 
        resources.ApplyResources(TSPurchaseWarehousePeriod, "TSPurchaseWarehousePeriod")
        TSPurchaseWarehousePeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseWarehousePeriod.Name = "TSPurchaseWarehousePeriod"
        ' 
        ' ToolStripSeparator172
        ' 
        ToolStripSeparator172.Name = "ToolStripSeparator172"
        resources.ApplyResources(ToolStripSeparator172, "ToolStripSeparator172")
        ' 
        ' TSPurchaseSupplierPeriod
        ' 
        resources.ApplyResources(TSPurchaseSupplierPeriod, "TSPurchaseSupplierPeriod")
        TSPurchaseSupplierPeriod.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        TSPurchaseSupplierPeriod.Name = "TSPurchaseSupplierPeriod"
        ' 
        ' ToolStripSeparator72
        ' 
        ToolStripSeparator72.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator72.Name = "ToolStripSeparator72"
        resources.ApplyResources(ToolStripSeparator72, "ToolStripSeparator72")
        ' 
        ' FrmReportPurchaseInvoicePaynent
        ' 
        resources.ApplyResources(FrmReportPurchaseInvoicePaynent, "FrmReportPurchaseInvoicePaynent")
        FrmReportPurchaseInvoicePaynent.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPurchaseInvoicePaynent.Name = "FrmReportPurchaseInvoicePaynent"
        ' 
        ' FrmReportPurchaseDue
        ' 
        resources.ApplyResources(FrmReportPurchaseDue, "FrmReportPurchaseDue")
        FrmReportPurchaseDue.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPurchaseDue.Name = "FrmReportPurchaseDue"
        ' 
        ' ToolStripSeparator98
        ' 
        ToolStripSeparator98.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator98.Name = "ToolStripSeparator98"
        resources.ApplyResources(ToolStripSeparator98, "ToolStripSeparator98")
        ' 
        ' FrmProviderBalance
        ' 
        resources.ApplyResources(FrmProviderBalance, "FrmProviderBalance")
        FrmProviderBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmProviderBalance.Name = "FrmProviderBalance"
        ' 
        ' ToolStripSeparator115
        ' 
        ToolStripSeparator115.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator115.Name = "ToolStripSeparator115"
        resources.ApplyResources(ToolStripSeparator115, "ToolStripSeparator115")
        ' 
        ' FrmExpPuarchase
        ' 
        resources.ApplyResources(FrmExpPuarchase, "FrmExpPuarchase")
        FrmExpPuarchase.DropDownItems.AddRange(New ToolStripItem() {FrmReportPurchaseExpTotal, ToolStripSeparator4, FrmReportPurchaseExpDetails})
        FrmExpPuarchase.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmExpPuarchase.Name = "FrmExpPuarchase"
        ' 
        ' FrmReportPurchaseExpTotal
        ' 
        resources.ApplyResources(FrmReportPurchaseExpTotal, "FrmReportPurchaseExpTotal")
        FrmReportPurchaseExpTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPurchaseExpTotal.Name = "FrmReportPurchaseExpTotal"
        ' 
        ' ToolStripSeparator4
        ' 
        ToolStripSeparator4.Name = "ToolStripSeparator4"
        resources.ApplyResources(ToolStripSeparator4, "ToolStripSeparator4")
        ' 
        ' FrmReportPurchaseExpDetails
        ' 
        resources.ApplyResources(FrmReportPurchaseExpDetails, "FrmReportPurchaseExpDetails")
        FrmReportPurchaseExpDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPurchaseExpDetails.Name = "FrmReportPurchaseExpDetails"
        ' 
        ' ToolStripMenuItem3
        ' 
        resources.ApplyResources(ToolStripMenuItem3, "ToolStripMenuItem3")
        ToolStripMenuItem3.DropDownItems.AddRange(New ToolStripItem() {FrmStatmentAcc, ToolStripSeparator103, FrmReportRece, FrmReportPay, FrmReportDisVochTotal, ToolStripDropDownButton19, ToolStripSeparator138, FrmReportCheck, ToolStripSeparator80, FrmFundBalance, ToolStripSeparator51, FrmMoveCostCenter, FrmCostCenterBalance, ToolStripSeparator135, FrmReportFiexidData, FrmReportDeprtion, FrmRemoveFiexid, ToolStripSeparator126, FrmLedgerGAccount, FrmLedgerDAccount, ToolStripSeparator74, FrmTradingAccount, FrmLoessAccount, ToolStripSeparator120, FrmReviewAccount, ToolStripSeparator81, FrmGenralBedget})
        ToolStripMenuItem3.ForeColor = Color.White
        ToolStripMenuItem3.Name = "ToolStripMenuItem3"
        ToolStripMenuItem3.Padding = New Padding(0)
        ' 
        ' FrmStatmentAcc
        ' 
        resources.ApplyResources(FrmStatmentAcc, "FrmStatmentAcc")
        FrmStatmentAcc.DropDownItems.AddRange(New ToolStripItem() {FrmStatAccDetails, ToolStripSeparator76, FrmStatAccTotal})
        FrmStatmentAcc.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatmentAcc.Name = "FrmStatmentAcc"
        ' 
        ' FrmStatAccDetails
        ' 
        resources.ApplyResources(FrmStatAccDetails, "FrmStatAccDetails")
        FrmStatAccDetails.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatAccDetails.Name = "FrmStatAccDetails"
        ' 
        ' ToolStripSeparator76
        ' 
        ToolStripSeparator76.Name = "ToolStripSeparator76"
        resources.ApplyResources(ToolStripSeparator76, "ToolStripSeparator76")
        ' 
        ' FrmStatAccTotal
        ' 
        resources.ApplyResources(FrmStatAccTotal, "FrmStatAccTotal")
        FrmStatAccTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmStatAccTotal.Name = "FrmStatAccTotal"
        ' 
        ' ToolStripSeparator103
        ' 
        ToolStripSeparator103.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator103.Name = "ToolStripSeparator103"
        resources.ApplyResources(ToolStripSeparator103, "ToolStripSeparator103")
        ' 
        ' FrmReportRece
        ' 
        resources.ApplyResources(FrmReportRece, "FrmReportRece")
        FrmReportRece.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportRece.Name = "FrmReportRece"
        ' 
        ' FrmReportPay
        ' 
        resources.ApplyResources(FrmReportPay, "FrmReportPay")
        FrmReportPay.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportPay.Name = "FrmReportPay"
        ' 
        ' FrmReportDisVochTotal
        ' 
        resources.ApplyResources(FrmReportDisVochTotal, "FrmReportDisVochTotal")
        FrmReportDisVochTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportDisVochTotal.Name = "FrmReportDisVochTotal"
        ' 
        ' ToolStripDropDownButton19
        ' 
        resources.ApplyResources(ToolStripDropDownButton19, "ToolStripDropDownButton19")
        ToolStripDropDownButton19.DropDownItems.AddRange(New ToolStripItem() {FrmReportGaidTotal, ToolStripSeparator136, FrmReportGaidDetials})
        ToolStripDropDownButton19.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        ToolStripDropDownButton19.Name = "ToolStripDropDownButton19"
        ' 
        ' FrmReportGaidTotal
        ' 
        resources.ApplyResources(FrmReportGaidTotal, "FrmReportGaidTotal")
        FrmReportGaidTotal.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportGaidTotal.Name = "FrmReportGaidTotal"
        ' 
        ' ToolStripSeparator136
        ' 
        ToolStripSeparator136.Name = "ToolStripSeparator136"
        resources.ApplyResources(ToolStripSeparator136, "ToolStripSeparator136")
        ' 
        ' FrmReportGaidDetials
        ' 
        resources.ApplyResources(FrmReportGaidDetials, "FrmReportGaidDetials")
        FrmReportGaidDetials.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportGaidDetials.Name = "FrmReportGaidDetials"
        ' 
        ' ToolStripSeparator138
        ' 
        ToolStripSeparator138.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator138.Name = "ToolStripSeparator138"
        resources.ApplyResources(ToolStripSeparator138, "ToolStripSeparator138")
        ' 
        ' FrmReportCheck
        ' 
        resources.ApplyResources(FrmReportCheck, "FrmReportCheck")
        FrmReportCheck.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportCheck.Name = "FrmReportCheck"
        ' 
        ' ToolStripSeparator80
        ' 
        ToolStripSeparator80.Name = "ToolStripSeparator80"
        resources.ApplyResources(ToolStripSeparator80, "ToolStripSeparator80")
        ' 
        ' FrmFundBalance
        ' 
        resources.ApplyResources(FrmFundBalance, "FrmFundBalance")
        FrmFundBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmFundBalance.Name = "FrmFundBalance"
        ' 
        ' ToolStripSeparator51
        ' 
        ToolStripSeparator51.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator51.Name = "ToolStripSeparator51"
        resources.ApplyResources(ToolStripSeparator51, "ToolStripSeparator51")
        ' 
        ' FrmMoveCostCenter
        ' 
        resources.ApplyResources(FrmMoveCostCenter, "FrmMoveCostCenter")
        FrmMoveCostCenter.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmMoveCostCenter.Name = "FrmMoveCostCenter"
        ' 
        ' FrmCostCenterBalance
        ' 
        resources.ApplyResources(FrmCostCenterBalance, "FrmCostCenterBalance")
        FrmCostCenterBalance.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmCostCenterBalance.Name = "FrmCostCenterBalance"
        ' 
        ' ToolStripSeparator135
        ' 
        ToolStripSeparator135.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator135.Name = "ToolStripSeparator135"
        resources.ApplyResources(ToolStripSeparator135, "ToolStripSeparator135")
        ' 
        ' FrmReportFiexidData
        ' 
        resources.ApplyResources(FrmReportFiexidData, "FrmReportFiexidData")
        FrmReportFiexidData.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportFiexidData.Name = "FrmReportFiexidData"
        ' 
        ' FrmReportDeprtion
        ' 
        resources.ApplyResources(FrmReportDeprtion, "FrmReportDeprtion")
        FrmReportDeprtion.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReportDeprtion.Name = "FrmReportDeprtion"
        ' 
        ' FrmRemoveFiexid
        ' 
        resources.ApplyResources(FrmRemoveFiexid, "FrmRemoveFiexid")
        FrmRemoveFiexid.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmRemoveFiexid.Name = "FrmRemoveFiexid"
        ' 
        ' ToolStripSeparator126
        ' 
        ToolStripSeparator126.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator126.Name = "ToolStripSeparator126"
        resources.ApplyResources(ToolStripSeparator126, "ToolStripSeparator126")
        ' 
        ' FrmLedgerGAccount
        ' 
        resources.ApplyResources(FrmLedgerGAccount, "FrmLedgerGAccount")
        FrmLedgerGAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLedgerGAccount.Name = "FrmLedgerGAccount"
        ' 
        ' FrmLedgerDAccount
        ' 
        resources.ApplyResources(FrmLedgerDAccount, "FrmLedgerDAccount")
        FrmLedgerDAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLedgerDAccount.Name = "FrmLedgerDAccount"
        ' 
        ' ToolStripSeparator74
        ' 
        ToolStripSeparator74.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator74.Name = "ToolStripSeparator74"
        resources.ApplyResources(ToolStripSeparator74, "ToolStripSeparator74")
        ' 
        ' FrmTradingAccount
        ' 
        resources.ApplyResources(FrmTradingAccount, "FrmTradingAccount")
        FrmTradingAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmTradingAccount.Name = "FrmTradingAccount"
        ' 
        ' FrmLoessAccount
        ' 
        resources.ApplyResources(FrmLoessAccount, "FrmLoessAccount")
        FrmLoessAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmLoessAccount.Name = "FrmLoessAccount"
        ' 
        ' ToolStripSeparator120
        ' 
        ToolStripSeparator120.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator120.Name = "ToolStripSeparator120"
        resources.ApplyResources(ToolStripSeparator120, "ToolStripSeparator120")
        ' 
        ' FrmReviewAccount
        ' 
        resources.ApplyResources(FrmReviewAccount, "FrmReviewAccount")
        FrmReviewAccount.DropDownItems.AddRange(New ToolStripItem() {FrmReviewMoveAccount, ToolStripSeparator32, FrmReviewBalanceAccount})
        FrmReviewAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReviewAccount.Name = "FrmReviewAccount"
        ' 
        ' FrmReviewMoveAccount
        ' 
        resources.ApplyResources(FrmReviewMoveAccount, "FrmReviewMoveAccount")
        FrmReviewMoveAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReviewMoveAccount.Name = "FrmReviewMoveAccount"
        ' 
        ' ToolStripSeparator32
        ' 
        ToolStripSeparator32.Name = "ToolStripSeparator32"
        resources.ApplyResources(ToolStripSeparator32, "ToolStripSeparator32")
        ' 
        ' FrmReviewBalanceAccount
        ' 
        resources.ApplyResources(FrmReviewBalanceAccount, "FrmReviewBalanceAccount")
        FrmReviewBalanceAccount.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmReviewBalanceAccount.Name = "FrmReviewBalanceAccount"
        ' 
        ' ToolStripSeparator81
        ' 
        ToolStripSeparator81.ForeColor = Color.FromArgb(CByte(0), CByte(0), CByte(64))
        ToolStripSeparator81.Name = "ToolStripSeparator81"
        resources.ApplyResources(ToolStripSeparator81, "ToolStripSeparator81")
        ' 
        ' FrmGenralBedget
        ' 
        resources.ApplyResources(FrmGenralBedget, "FrmGenralBedget")
        FrmGenralBedget.ForeColor = Color.FromArgb(CByte(64), CByte(64), CByte(64))
        FrmGenralBedget.Name = "FrmGenralBedget"
        ' 
        ' ToolStripMenuItem5
        ' 
        ToolStripMenuItem5.Name = "ToolStripMenuItem5"
        resources.ApplyResources(ToolStripMenuItem5, "ToolStripMenuItem5")
        ' 
        ' Panel2
        ' 
        Panel2.BackColor = Color.Transparent
        Panel2.Controls.Add(StatusStrip)
        resources.ApplyResources(Panel2, "Panel2")
        Panel2.Name = "Panel2"
        ' 
        ' StatusStrip
        ' 
        resources.ApplyResources(StatusStrip, "StatusStrip")
        StatusStrip.BackColor = Color.FromArgb(CByte(47), CByte(82), CByte(117))
        StatusStrip.GripStyle = ToolStripGripStyle.Visible
        StatusStrip.Items.AddRange(New ToolStripItem() {TsBranchName, TsBranchNameR, TsUserName, TsUserNameR, TsDateM, TsDateH, TSTime, TsElectronicOrders, BtnSyn, BtnSynprogress, BtnInformation})
        StatusStrip.Name = "StatusStrip"
        StatusStrip.SizingGrip = False
        ' 
        ' TsBranchName
        ' 
        resources.ApplyResources(TsBranchName, "TsBranchName")
        TsBranchName.BackColor = Color.Transparent
        TsBranchName.BorderSides = ToolStripStatusLabelBorderSides.All
        TsBranchName.BorderStyle = Border3DStyle.RaisedOuter
        TsBranchName.ForeColor = Color.White
        TsBranchName.Name = "TsBranchName"
        ' 
        ' TsBranchNameR
        ' 
        resources.ApplyResources(TsBranchNameR, "TsBranchNameR")
        TsBranchNameR.BackColor = Color.Transparent
        TsBranchNameR.BorderSides = ToolStripStatusLabelBorderSides.All
        TsBranchNameR.BorderStyle = Border3DStyle.RaisedOuter
        TsBranchNameR.ForeColor = Color.White
        TsBranchNameR.Name = "TsBranchNameR"
        ' 
        ' TsUserName
        ' 
        resources.ApplyResources(TsUserName, "TsUserName")
        TsUserName.BackColor = SystemColors.Control
        TsUserName.BorderSides = ToolStripStatusLabelBorderSides.All
        TsUserName.BorderStyle = Border3DStyle.RaisedOuter
        TsUserName.ForeColor = Color.White
        TsUserName.Name = "TsUserName"
        ' 
        ' TsUserNameR
        ' 
        resources.ApplyResources(TsUserNameR, "TsUserNameR")
        TsUserNameR.BackColor = Color.Transparent
        TsUserNameR.BorderSides = ToolStripStatusLabelBorderSides.All
        TsUserNameR.BorderStyle = Border3DStyle.RaisedOuter
        TsUserNameR.ForeColor = Color.White
        TsUserNameR.Name = "TsUserNameR"
        ' 
        ' TsDateM
        ' 
        resources.ApplyResources(TsDateM, "TsDateM")
        TsDateM.BackColor = SystemColors.Control
        TsDateM.BorderSides = ToolStripStatusLabelBorderSides.All
        TsDateM.BorderStyle = Border3DStyle.RaisedOuter
        TsDateM.ForeColor = Color.White
        TsDateM.Name = "TsDateM"
        ' 
        ' TsDateH
        ' 
        resources.ApplyResources(TsDateH, "TsDateH")
        TsDateH.BackColor = SystemColors.Control
        TsDateH.BorderSides = ToolStripStatusLabelBorderSides.All
        TsDateH.BorderStyle = Border3DStyle.RaisedOuter
        TsDateH.ForeColor = Color.White
        TsDateH.Name = "TsDateH"
        ' 
        ' TSTime
        ' 
        resources.ApplyResources(TSTime, "TSTime")
        TSTime.BackColor = Color.Transparent
        TSTime.BorderSides = ToolStripStatusLabelBorderSides.All
        TSTime.BorderStyle = Border3DStyle.RaisedOuter
        TSTime.ForeColor = Color.White
        TSTime.Name = "TSTime"
        ' 
        ' TsElectronicOrders
        ' 
        resources.ApplyResources(TsElectronicOrders, "TsElectronicOrders")
        TsElectronicOrders.BackColor = Color.Transparent
        TsElectronicOrders.BorderSides = ToolStripStatusLabelBorderSides.All
        TsElectronicOrders.BorderStyle = Border3DStyle.RaisedOuter
        TsElectronicOrders.ForeColor = Color.Yellow
        TsElectronicOrders.Name = "TsElectronicOrders"
        ' 
        ' BtnSyn
        ' 
        resources.ApplyResources(BtnSyn, "BtnSyn")
        BtnSyn.BackColor = Color.Transparent
        BtnSyn.BorderSides = ToolStripStatusLabelBorderSides.All
        BtnSyn.BorderStyle = Border3DStyle.RaisedOuter
        BtnSyn.ForeColor = Color.White
        BtnSyn.LinkColor = Color.FromArgb(CByte(0), CByte(0), CByte(192))
        BtnSyn.Name = "BtnSyn"
        ' 
        ' BtnSynprogress
        ' 
        resources.ApplyResources(BtnSynprogress, "BtnSynprogress")
        BtnSynprogress.BackColor = Color.FromArgb(CByte(224), CByte(224), CByte(224))
        BtnSynprogress.ForeColor = Color.Black
        BtnSynprogress.Name = "BtnSynprogress"
        BtnSynprogress.Style = ProgressBarStyle.Marquee
        ' 
        ' BtnInformation
        ' 
        resources.ApplyResources(BtnInformation, "BtnInformation")
        BtnInformation.BackColor = Color.Transparent
        BtnInformation.BorderSides = ToolStripStatusLabelBorderSides.All
        BtnInformation.BorderStyle = Border3DStyle.RaisedOuter
        BtnInformation.ForeColor = Color.White
        BtnInformation.Image = My.Resources.Resources.ico52
        BtnInformation.Name = "BtnInformation"
        ' 
        ' PList
        ' 
        PList.BackColor = Color.Transparent
        PList.ContextMenuStrip = ContextMenuStrip1
        PList.Controls.Add(Panel3)
        PList.Controls.Add(MenuStrip1)
        resources.ApplyResources(PList, "PList")
        PList.Name = "PList"
        ' 
        ' ContextMenuStrip1
        ' 
        ContextMenuStrip1.Items.AddRange(New ToolStripItem() {ShowHideTask})
        ContextMenuStrip1.Name = "ContextMenuStrip1"
        resources.ApplyResources(ContextMenuStrip1, "ContextMenuStrip1")
        ' 
        ' ShowHideTask
        ' 
        ShowHideTask.Name = "ShowHideTask"
        resources.ApplyResources(ShowHideTask, "ShowHideTask")
        ' 
        ' Panel3
        ' 
        resources.ApplyResources(Panel3, "Panel3")
        Panel3.BackColor = Color.White
        Panel3.BorderStyle = BorderStyle.FixedSingle
        Panel3.Name = "Panel3"
        ' 
        ' P7
        ' 
        resources.ApplyResources(P7, "P7")
        P7.BackColor = Color.White
        P7.BorderStyle = BorderStyle.FixedSingle
        P7.Name = "P7"
        ' 
        ' P6
        ' 
        resources.ApplyResources(P6, "P6")
        P6.BackColor = Color.White
        P6.BorderStyle = BorderStyle.FixedSingle
        P6.Name = "P6"
        ' 
        ' P0
        ' 
        resources.ApplyResources(P0, "P0")
        P0.BackColor = Color.White
        P0.BorderStyle = BorderStyle.FixedSingle
        P0.Name = "P0"
        ' 
        ' P5
        ' 
        resources.ApplyResources(P5, "P5")
        P5.BackColor = Color.White
        P5.BorderStyle = BorderStyle.FixedSingle
        P5.Name = "P5"
        ' 
        ' P4
        ' 
        resources.ApplyResources(P4, "P4")
        P4.BackColor = Color.White
        P4.BorderStyle = BorderStyle.FixedSingle
        P4.Name = "P4"
        ' 
        ' P1
        ' 
        resources.ApplyResources(P1, "P1")
        P1.BackColor = Color.White
        P1.BorderStyle = BorderStyle.FixedSingle
        P1.Name = "P1"
        ' 
        ' P3
        ' 
        resources.ApplyResources(P3, "P3")
        P3.BackColor = Color.White
        P3.BorderStyle = BorderStyle.FixedSingle
        P3.Name = "P3"
        ' 
        ' Timer2
        ' 
        Timer2.Enabled = True
        Timer2.Interval = 30000
        ' 
        ' BackgroundWorker1
        ' 
        BackgroundWorker1.WorkerReportsProgress = True
        BackgroundWorker1.WorkerSupportsCancellation = True
        ' 
        ' Timer1
        ' 
        Timer1.Enabled = True
        Timer1.Interval = 1000
        ' 
        ' MainMDI
        ' 
        AutoScaleMode = AutoScaleMode.None
        BackgroundImage = My.Resources.Resources.BgroundIn
        resources.ApplyResources(Me, "$this")
        Controls.Add(P4)
        Controls.Add(P1)
        Controls.Add(P7)
        Controls.Add(P6)
        Controls.Add(P0)
        Controls.Add(P5)
        Controls.Add(P3)
        Controls.Add(PList)
        Controls.Add(Panel2)
        FormBorderStyle = FormBorderStyle.Fixed3D
        IsMdiContainer = True
        Name = "MainMDI"
        WindowState = FormWindowState.Maximized
        MenuStrip1.ResumeLayout(False)
        MenuStrip1.PerformLayout()
        Panel2.ResumeLayout(False)
        StatusStrip.ResumeLayout(False)
        StatusStrip.PerformLayout()
        PList.ResumeLayout(False)
        ContextMenuStrip1.ResumeLayout(False)
        ResumeLayout(False)
    End Sub

End Class
