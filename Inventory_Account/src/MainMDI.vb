' Declares the components of a Windows Forms window as Friend WithEvents fields. These include a
' menu bar with its menus, entries and separators, a tooltip, three Windows Forms timers, a
' background worker with a tool-strip progress bar, a panel, a context menu and an idle detector.
' Because the class is Partial, these declarations merge with every other Partial Class MainMDI
' declaration in the assembly into one type, so code there can name these fields in Handles
' clauses and read or change them. Every field starts as Nothing and reacts to events only after
' an instance is assigned to it. The Imports lines bring the project's own namespaces into scope
' so their types can be named without qualification.
Imports Accounting
Imports BasicData
Imports Classes
Imports Data_Synchronization
Imports FilesManager
Imports Inventory_Stocks
Imports PointOfSales
Imports Purchases
Imports Reports
Imports SettingSystem

<Global.Microsoft.VisualBasic.CompilerServices.DesignerGenerated()> _
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    'Required by the Windows Form Designer
    Private components As System.ComponentModel.IContainer

    ''' <summary>
    ''' One ToolTip component can hold hint text for many controls at once, keyed by control, so a
    ''' single field serves the whole window.
    ''' </summary>
    Friend WithEvents ToolTip As System.Windows.Forms.ToolTip
    ''' <summary>
    ''' The order of the fields below does not decide menu order or nesting. Both follow from which
    ''' Items or DropDownItems collection each entry is added to, and in what order.
    ''' </summary>
    Friend WithEvents MenuStrip1 As System.Windows.Forms.MenuStrip
    ''' <summary>
    ''' Assigning a different object to any WithEvents field moves its Handles bindings from the old
    ''' object to the new one, and assigning Nothing unhooks them. Swapping menu entries at run time
    ''' therefore also moves their Click handlers.
    ''' </summary>
    Friend WithEvents MuFile As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents InventoryToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator13 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Many entry fields carry a form-like name, but a field name binds nothing by itself. What an
    ''' entry does depends only on the handler attached to its events.
    ''' </summary>
    Friend WithEvents FrmTransferQty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmReceiveQty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator14 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmOutQty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmInQty As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents TsBalanceCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmSalesInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmReturnSalesInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator28 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents PurchasesToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmPurchaseInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmReturnPurchaseInvoice As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator29 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents AccountingToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmCardAccount As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator18 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmGaidEntry As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator19 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmReceiptVouchersN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmPaymentVouchersN As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ReportToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents MuSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmActiveSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator26 As System.Windows.Forms.ToolStripSeparator
    ''' <summary>
    ''' Identifiers may use any Unicode letters, so this field name is as valid as the Latin ones.
    ''' Handles clauses and other references must spell it exactly as declared.
    ''' </summary>
    Friend WithEvents البياناتالاساسيهToolStripMenuItem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator11 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmUserPerm As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator12 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents ToolStripSeparator53 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmBackup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmLogoutUser As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmBranch As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmWarehouse As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator56 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmSalesman As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmCustomer As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmProvider As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmItems As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator58 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmFunds As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmGroup As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmUnit As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmExitSystem As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator6 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmSystemOp As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents ToolStripSeparator2 As System.Windows.Forms.ToolStripSeparator
    Friend WithEvents FrmAccountingSetting As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmCloseFini As System.Windows.Forms.ToolStripMenuItem
    Friend WithEvents FrmInventoryStock As System.Windows.Forms.ToolStripMenuItem
    ''' <summary>
    ''' From here on, the types are written without the System.Windows.Forms prefix. They name the
    ''' same classes as the fully qualified declarations above, so the two spellings can be mixed as
    ''' long as that namespace is in scope.
    ''' </summary>
    Friend WithEvents FrmRecordMove As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator60 As ToolStripSeparator
    Friend WithEvents FrmOpenQty As ToolStripMenuItem
    Friend WithEvents FrmReportSalesmanQty As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator43 As ToolStripSeparator
    Friend WithEvents FrmOrderPurchase As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator64 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator65 As ToolStripSeparator
    Friend WithEvents FrmReportSalesInvoiceDue As ToolStripMenuItem
    Friend WithEvents FrmBarcodeStock As ToolStripMenuItem
    Friend WithEvents FrmStockPeriod As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator62 As ToolStripSeparator
    Friend WithEvents FrmSettingSyn As ToolStripMenuItem
    Friend WithEvents FrmSysRecord As ToolStripMenuItem
    Friend WithEvents FrmImportData As ToolStripMenuItem
    Friend WithEvents FrmLimitDebit As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator16 As ToolStripSeparator
    Friend WithEvents FrmReturnSalesInvoiceCashier As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator68 As ToolStripSeparator
    Friend WithEvents FrmArchive As ToolStripMenuItem
    Friend WithEvents FrmBachground As ToolStripMenuItem
    Friend WithEvents FrmRotatAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator31 As ToolStripSeparator
    Friend WithEvents FrmGroupsAssets As ToolStripMenuItem
    Friend WithEvents FrmCardsAssets As ToolStripMenuItem
    ''' <summary>
    ''' A Windows Forms Timer raises Tick on the UI thread while Enabled, so Tick handlers may touch
    ''' these menu items directly. Timer2, Timer1 and ElectronicOrdersTimer run independently, each
    ''' with its own Interval. A Tick handler that runs longer than the interval delays the next
    ''' Tick instead of overlapping it.
    ''' </summary>
    Friend WithEvents Timer2 As System.Windows.Forms.Timer
    Friend WithEvents FrmSpecialOffer As ToolStripMenuItem
    Friend WithEvents FrmCustomerCash As ToolStripMenuItem
    Friend WithEvents FrmBalanceCustomerCash As ToolStripMenuItem
    Friend WithEvents FrmExpiredItems As ToolStripMenuItem
    Friend WithEvents FrmEmail As ToolStripMenuItem
    Friend WithEvents FrmIndexTotal As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator63 As ToolStripSeparator
    Friend WithEvents FrmIndexDetalis As ToolStripMenuItem
    Friend WithEvents FrmMovementItemsTotal As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator66 As ToolStripSeparator
    Friend WithEvents FrmMovementItemsDetails As ToolStripMenuItem
    Friend WithEvents FrmSupportTv As ToolStripMenuItem
    Friend WithEvents FrmStatRecord As ToolStripMenuItem
    Friend WithEvents FrmCurrentSystem As ToolStripMenuItem
    Friend WithEvents FrmEditCostSalesInvoice As ToolStripMenuItem
    Friend WithEvents FrmMantCostItem As ToolStripMenuItem
    Friend WithEvents FrmMoveFundCash As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator75 As ToolStripSeparator
    Friend WithEvents FrmSytemArams As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator41 As ToolStripSeparator
    Friend WithEvents FrmCars As ToolStripMenuItem
    Friend WithEvents FrmMainQty As ToolStripMenuItem
    Friend WithEvents FrmMantanChart As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator79 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator117 As ToolStripSeparator
    Friend WithEvents FrmReportPurchasesInvoice As ToolStripMenuItem
    Friend WithEvents FrmReportReturnPurchases As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator116 As ToolStripSeparator
    Friend WithEvents FrmPricePurchase As ToolStripMenuItem
    Friend WithEvents FrmMovementPurchase As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator72 As ToolStripSeparator
    Friend WithEvents FrmReportPurchaseInvoicePaynent As ToolStripMenuItem
    Friend WithEvents FrmReportPurchaseDue As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator98 As ToolStripSeparator
    Friend WithEvents FrmProviderBalance As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator115 As ToolStripSeparator
    Friend WithEvents FrmExpPuarchase As ToolStripMenuItem
    Friend WithEvents FrmReportPurchaseExpTotal As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator4 As ToolStripSeparator
    Friend WithEvents FrmReportPurchaseExpDetails As ToolStripMenuItem
    Friend WithEvents FrmStatmentAcc As ToolStripMenuItem
    Friend WithEvents FrmStatAccDetails As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator76 As ToolStripSeparator
    Friend WithEvents FrmStatAccTotal As ToolStripMenuItem
    Friend WithEvents FrmReportRece As ToolStripMenuItem
    Friend WithEvents FrmReportPay As ToolStripMenuItem
    Friend WithEvents FrmReportDisVochTotal As ToolStripMenuItem
    ''' <summary>
    ''' Despite its name, this field is declared as a ToolStripMenuItem, so it behaves like the
    ''' other menu entries rather than like a ToolStripDropDownButton. Code that casts it or sets
    ''' type-specific properties must follow the declared type.
    ''' </summary>
    Friend WithEvents ToolStripDropDownButton19 As ToolStripMenuItem
    Friend WithEvents FrmReportCheck As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator51 As ToolStripSeparator
    Friend WithEvents FrmFundBalance As ToolStripMenuItem
    Friend WithEvents FrmReportFiexidData As ToolStripMenuItem
    Friend WithEvents FrmReportDeprtion As ToolStripMenuItem
    Friend WithEvents FrmRemoveFiexid As ToolStripMenuItem
    Friend WithEvents FrmLedgerGAccount As ToolStripMenuItem
    Friend WithEvents FrmLedgerDAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator74 As ToolStripSeparator
    Friend WithEvents FrmTradingAccount As ToolStripMenuItem
    Friend WithEvents FrmLoessAccount As ToolStripMenuItem
    Friend WithEvents FrmGenralBedget As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator81 As ToolStripSeparator
    Friend WithEvents FrmReviewAccount As ToolStripMenuItem
    Friend WithEvents FrmReviewMoveAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator32 As ToolStripSeparator
    Friend WithEvents FrmReviewBalanceAccount As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator37 As ToolStripSeparator
    Friend WithEvents FrmNetworkBank As ToolStripMenuItem
    Friend WithEvents FrmReportTranasferQty As ToolStripMenuItem
    Friend WithEvents FrmCustomerItems As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator8 As ToolStripSeparator
    Friend WithEvents FrmProfitItems As ToolStripMenuItem
    Friend WithEvents FrmProfitItemTotal As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator39 As ToolStripSeparator
    Friend WithEvents FrmProfitItemDetails As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator49 As ToolStripSeparator
    Friend WithEvents Sup_Ad As ToolStripMenuItem
    Friend WithEvents FrmUserGroups As ToolStripMenuItem
    Friend WithEvents MinCurrentFile As ToolStripMenuItem
    Friend WithEvents MinUpdateFile As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator67 As ToolStripSeparator
    Friend WithEvents ToolStripSeparator69 As ToolStripSeparator
    Friend WithEvents TSettingBank As ToolStripMenuItem
    ''' <summary>
    ''' A ToolStripProgressBar is hosted inside a ToolStrip rather than on the form surface. Its
    ''' Value must stay between Minimum and Maximum, which are 0 and 100 by default, or setting it
    ''' throws ArgumentOutOfRangeException.
    ''' </summary>
    Friend WithEvents BtnSynprogress As ToolStripProgressBar
    ''' <summary>
    ''' DoWork runs on a thread-pool thread, where controls such as BtnSynprogress must not be
    ''' touched. ProgressChanged and RunWorkerCompleted are raised through the context captured by
    ''' RunWorkerAsync, which is the UI thread when it is called from there. ReportProgress throws
    ''' unless WorkerReportsProgress is True, and calling RunWorkerAsync while IsBusy is True throws
    ''' InvalidOperationException.
    ''' </summary>
    Friend WithEvents BackgroundWorker1 As System.ComponentModel.BackgroundWorker
    Friend WithEvents Timer1 As System.Windows.Forms.Timer
    Friend WithEvents FrmCarrierGood As ToolStripMenuItem
    Friend WithEvents FrmCostCenter As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator70 As ToolStripSeparator
    Friend WithEvents P3 As Panel
    Friend WithEvents FrmQuotation As ToolStripMenuItem
    Friend WithEvents FrmCustomersCoupons As ToolStripMenuItem
    Friend WithEvents FrmCustomerGiftsPoint As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator71 As ToolStripSeparator
    Friend WithEvents FrmCloseCollectingItems As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator73 As ToolStripSeparator
    Friend WithEvents FrmReportOfInvoiceClearance As ToolStripMenuItem
    Friend WithEvents FrmSearchDoc As ToolStripMenuItem
    Friend WithEvents FrmApprovedDoc As ToolStripMenuItem
    Friend WithEvents FrmOverTimeEmp As ToolStripMenuItem
    Friend WithEvents FrmExitEmployees As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator77 As ToolStripSeparator
    Friend WithEvents FrmReportQuotation As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator78 As ToolStripSeparator
    Friend WithEvents FrmIncomingSalesItemsSummary As ToolStripMenuItem
    Friend WithEvents FrmIncomingSalesItemsDetails As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator80 As ToolStripSeparator
    Friend WithEvents FrmCostCenterBalance As ToolStripMenuItem
    Friend WithEvents FrmMoveCostCenter As ToolStripMenuItem
    Friend WithEvents FrmSeetingZacat As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator84 As ToolStripSeparator
    Friend WithEvents FrmPolicyPayment As ToolStripMenuItem
    Friend WithEvents FrmContractDetails As ToolStripMenuItem
    ''' <summary>
    ''' A ContextMenuStrip opens only for controls or notify icons whose ContextMenuStrip property
    ''' refers to it. ShowHideTask is declared next to it, but membership in this menu comes from
    ''' its Items collection, not from field order.
    ''' </summary>
    Friend WithEvents ContextMenuStrip1 As ContextMenuStrip
    Friend WithEvents ShowHideTask As ToolStripMenuItem
    Friend WithEvents FrmReportInventoryCashier As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator85 As ToolStripSeparator
    Friend WithEvents FrmSettingWhatsApp As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator174 As ToolStripSeparator
    Friend WithEvents Su_Rus As ToolStripMenuItem
    Friend WithEvents FrmDocumentSequenceSettings As ToolStripMenuItem
    Friend WithEvents ToolStripSeparator86 As ToolStripSeparator
    Friend WithEvents FrmSettingBranchOrders As ToolStripMenuItem
    ''' <summary>
    ''' Further entries can be declared anywhere in the class because field order has no effect.
    ''' Each entry only needs WithEvents if Handles clauses are to bind to it.
    ''' </summary>
    Friend WithEvents FrmReportOfCustomerCoupon As ToolStripMenuItem

    ' ═══ المؤقت للطلبات الإلكترونية ═══
    Friend WithEvents ElectronicOrdersTimer As System.Windows.Forms.Timer
    ''' <summary>
    ''' IdleDetector is declared WithEvents like the controls, so events raised by IdleTimeout can
    ''' be handled with Handles clauses. Like the timers, the field raises nothing until an instance
    ''' is assigned, and replacing that instance moves the bindings to the new object.
    ''' </summary>
    Friend WithEvents IdleDetector As IdleTimeout
End Class
