''' <summary>
''' The menu items that open a screen of the program (the existing screens and this part's own), and the
''' File menu's jobs (backup, log out, exit).
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the screen that Create makes as a child of MainMDI (maximised), or brings the one already open of its
    ''' class to the front; a screen that fails to open shows nothing.
    ''' </summary>
    Private Sub OpenScreen(ByVal Create As Func(Of Form))
        Try
            Dim BtnReport1 As Form = Create()
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled(BtnReport1.GetType().Name)
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub

    Private Sub FrmTask_Click(sender As Object, e As EventArgs) Handles FrmTask.Click
        OpenScreen(Function() New Inventory_Account.FrmTask)
    End Sub
    Private Sub FrmGroupOrder_Click(sender As Object, e As EventArgs) Handles FrmGroupOrder.Click
        OpenScreen(Function() New BasicData.FrmGroupOrder)
    End Sub
    Private Sub FrmReportPreparationOrder_Click(sender As Object, e As EventArgs) Handles FrmReportPreparationOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfPrearationOrder)
    End Sub
    Private Sub FrmCashierSalesTotal_Click(sender As Object, e As EventArgs) Handles FrmCashierSalesTotal.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoicesTotalPayment)
    End Sub
    Private Sub FrmReportSptiaclOffer_Click(sender As Object, e As EventArgs) Handles FrmReportSptiaclOffer.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSpecailOffer)
    End Sub
    Private Sub FrmTransferSites_Click(sender As Object, e As EventArgs) Handles FrmTransferSites.Click
        OpenScreen(Function() New PointOfSales.FrmTransferSiteLocalPos)
    End Sub
    Private Sub FrmNotesItems_Click(sender As Object, e As EventArgs) Handles FrmNotesItems.Click
        OpenScreen(Function() New PointOfSales.FrmNotesItem)
    End Sub
    Private Sub FrmPlanSites_Click(sender As Object, e As EventArgs) Handles FrmPlanSites.Click
        OpenScreen(Function() New PointOfSales.FrmRoomsMap)
    End Sub
    Private Sub FrmScreenOrders_Click(sender As Object, e As EventArgs) Handles FrmScreenOrders.Click
        OpenScreen(Function() New PointOfSales.FrmRestaurantOrdersMonitor)
    End Sub
    Private Sub FrmInventoryCashier_Click(sender As Object, e As EventArgs) Handles FrmInventoryCashier.Click
        OpenScreen(Function() New PointOfSales.FrmInventoryCashClose)
    End Sub
    Private Sub FrmReturnPosOrder_Click(sender As Object, e As EventArgs) Handles FrmReturnPosOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportReturnLocalOrder)
    End Sub
    Private Sub FrmStatisticsPOS_Click(sender As Object, e As EventArgs) Handles FrmStatisticsPOS.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoicesPOS)
    End Sub
    Private Sub FrmMovementSales_Click(sender As Object, e As EventArgs) Handles FrmMovementSales.Click
        OpenScreen(Function() New PointOfSales.FrmMovementsSalesInvoice)
    End Sub
    Private Sub SalesmnComissionTotal_Click(sender As Object, e As EventArgs) Handles SalesmnComissionTotal.Click
        OpenScreen(Function() New PointOfSales.FrmCommissaryItemSales)
    End Sub
    Private Sub SalesmnComissionDetials_Click(sender As Object, e As EventArgs) Handles SalesmnComissionDetials.Click
        OpenScreen(Function() New PointOfSales.FrmCommissaryItemSalesDetails)
    End Sub
    Private Sub FrmPriceItem_Click(sender As Object, e As EventArgs) Handles FrmPriceItem.Click
        OpenScreen(Function() New Purchases.FrmEditPriceItems)
    End Sub
    Private Sub FrmRqustedQty_Click(sender As Object, e As EventArgs) Handles FrmRqustedQty.Click
        OpenScreen(Function() New Purchases.FrmItemRequierdQuantity)
    End Sub
    Private Sub FrmChartOfAccount_Click(sender As Object, e As EventArgs) Handles FrmChartOfAccount.Click
        OpenScreen(Function() New Accounting.FrmTreeAccount)
    End Sub
    Private Sub FrmOpenBalance_Click(sender As Object, e As EventArgs) Handles FrmOpenBalance.Click
        OpenScreen(Function() New Accounting.FrmOpeningBalance)
    End Sub
    Private Sub FrmPostDoc_Click(sender As Object, e As EventArgs) Handles FrmPostDoc.Click
        OpenScreen(Function() New Accounting.FrmPostDocumnets)
    End Sub
    Private Sub FrmImportEmpl_Click(sender As Object, e As EventArgs) Handles FrmImportEmpl.Click
        OpenScreen(Function() New BasicData.FrmImportEmployees)
    End Sub
    Private Sub FrmTransferFinger_Click(sender As Object, e As EventArgs) Handles FrmTransferFinger.Click
        OpenScreen(Function() New FilesManager.FrmFingerprintDevices)
    End Sub
    Private Sub FrmBarcodeItems_Click(sender As Object, e As EventArgs) Handles FrmBarcodeItems.Click
        OpenScreen(Function() New BasicData.FrmBarCode)
    End Sub
    Private Sub FrmStatementItems_Click(sender As Object, e As EventArgs) Handles FrmStatementItems.Click
        OpenScreen(Function() New Inventory_Stocks.FrmMovementItems)
    End Sub
    Private Sub FrmMovementItemsAnlysis_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsAnlysis.Click
        OpenScreen(Function() New Inventory_Stocks.FrmAllMovementItems)
    End Sub
    Private Sub FrmCalnderEvenvt_Click(sender As Object, e As EventArgs) Handles FrmCalnderEvenvt.Click
        OpenScreen(Function() New Inventory_Account.FrmCalnderEvenvt)
    End Sub
    Private Sub FrmColorForm_Click(sender As Object, e As EventArgs) Handles FrmColorForm.Click
        OpenScreen(Function() New Inventory_Account.FrmColorForm)
    End Sub
    Private Sub FrmEngLang_Click(sender As Object, e As EventArgs) Handles FrmEngLang.Click
        OpenScreen(Function() New Inventory_Account.FrmEngLang)
    End Sub
    Private Sub FrmIconsForm_Click(sender As Object, e As EventArgs) Handles FrmIconsForm.Click
        OpenScreen(Function() New Inventory_Account.FrmIconsForm)
    End Sub
    Private Sub FrnCal_Click(sender As Object, e As EventArgs) Handles FrnCal.Click
        OpenScreen(Function() New Inventory_Account.FrnCal)
    End Sub
    Private Sub Sup_Tm_Click(sender As Object, e As EventArgs) Handles Sup_Tm.Click
        OpenScreen(Function() New Inventory_Account.Sup_Tm)
    End Sub
    Private Sub FrmCloseForm_Click(sender As Object, e As EventArgs) Handles FrmCloseForm.Click
        OpenScreen(Function() New Inventory_Account.FrmCloseForm)
    End Sub
    Private Sub FrmSendSMS_Click(sender As Object, e As EventArgs) Handles FrmSendSMS.Click
        OpenScreen(Function() New Inventory_Account.FrmSendSMS)
    End Sub
    Private Sub FrmSettingSMS_Click(sender As Object, e As EventArgs) Handles FrmSettingSMS.Click
        OpenScreen(Function() New Inventory_Account.FrmSettingSMS)
    End Sub
    Private Sub FrmArchive_Click(sender As Object, e As EventArgs) Handles FrmArchive.Click
        OpenScreen(Function() New Inventory_Account.FrmOpenYears)
    End Sub
    Private Sub FrmRotatAccount_Click(sender As Object, e As EventArgs) Handles FrmRotatAccount.Click
        OpenScreen(Function() New Inventory_Account.FrmTransferBalance)
    End Sub
    Private Sub FrmInfoSystem_Click(sender As Object, e As EventArgs) Handles FrmInfoSystem.Click
        ShowInformation()
    End Sub
    Private Sub FrmBranchWare_Click(sender As Object, e As EventArgs) Handles FrmBranchWare.Click
        OpenScreen(Function() New BasicData.FrmBranchWare)
    End Sub
    Private Sub FrmCompany_Click(sender As Object, e As EventArgs) Handles FrmCompany.Click
        OpenScreen(Function() New BasicData.FrmCompany)
    End Sub
    Private Sub FrmCopyItem_Click(sender As Object, e As EventArgs) Handles FrmCopyItem.Click
        OpenScreen(Function() New BasicData.FrmCopyItem)
    End Sub
    Private Sub FrmDepratmentsPos_Click(sender As Object, e As EventArgs) Handles FrmDepratmentsPos.Click
        OpenScreen(Function() New BasicData.FrmDepratmentsPos)
    End Sub
    Private Sub FrmSitesNo_Click(sender As Object, e As EventArgs) Handles FrmSitesNo.Click
        OpenScreen(Function() New BasicData.FrmSitesNo)
    End Sub
    Private Sub FrmItemJoins_Click(sender As Object, e As EventArgs) Handles FrmItemJoins.Click
        OpenScreen(Function() New BasicData.FrmItemJoins)
    End Sub
    Private Sub FrmImportProvider_Click(sender As Object, e As EventArgs) Handles FrmImportProvider.Click
        OpenScreen(Function() New BasicData.FrmImportProvider)
    End Sub
    Private Sub FrmEmployee_Click(sender As Object, e As EventArgs) Handles FrmEmployee.Click
        OpenScreen(Function() New BasicData.FrmEmployee)
    End Sub
    Private Sub FrmSalaryEm_Click(sender As Object, e As EventArgs) Handles FrmSalaryEm.Click
        OpenScreen(Function() New BasicData.FrmSalaryEm)
    End Sub
    Private Sub FrmFormVAT_Click(sender As Object, e As EventArgs) Handles FrmFormVAT.Click
        OpenScreen(Function() New Accounting.FrmFormVAT)
    End Sub
    Private Sub FrmMovementVAT_Click(sender As Object, e As EventArgs) Handles FrmMovementVAT.Click
        OpenScreen(Function() New Accounting.FrmMovementVAT)
    End Sub
    Private Sub FrmChangePass_Click(sender As Object, e As EventArgs) Handles FrmChangePass.Click
        OpenScreen(Function() New FilesManager.FrmChangePass)
    End Sub
    Private Sub FrmDisCustomer_Click(sender As Object, e As EventArgs) Handles FrmDisCustomer.Click
        OpenScreen(Function() New SettingSystem.FrmDisCustomer)
    End Sub
    Private Sub FrmDiscountCards_Click(sender As Object, e As EventArgs) Handles FrmDiscountCards.Click
        OpenScreen(Function() New SettingSystem.FrmDiscountCards)
    End Sub
    Private Sub FrmDisplayCashier_Click(sender As Object, e As EventArgs) Handles FrmDisplayCashier.Click
        OpenScreen(Function() New SettingSystem.FrmDisplayCashier)
    End Sub
    Private Sub FrmDocSystem_Click(sender As Object, e As EventArgs) Handles FrmDocSystem.Click
        OpenScreen(Function() New SettingSystem.FrmDocSystem)
    End Sub
    Private Sub FrmElectronicscales_Click(sender As Object, e As EventArgs) Handles FrmElectronicscales.Click
        OpenScreen(Function() New SettingSystem.FrmElectronicscales)
    End Sub
    Private Sub FrmPrintSett_Click(sender As Object, e As EventArgs) Handles FrmPrintSett.Click
        OpenScreen(Function() New SettingSystem.FrmPrintSett)
    End Sub
    Private Sub FrmPrinterPOS_Click(sender As Object, e As EventArgs) Handles FrmPrinterPOS.Click
        OpenScreen(Function() New SettingSystem.FrmPrinterPOS)
    End Sub
    Private Sub FrmSettingEmailInvoice_Click(sender As Object, e As EventArgs) Handles FrmSettingEmailInvoice.Click
        OpenScreen(Function() New SettingSystem.FrmSettingEmailInvoice)
    End Sub
    Private Sub FrmEditAddQty_Click(sender As Object, e As EventArgs) Handles FrmEditAddQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmEditAddQty)
    End Sub
    Private Sub FrmEditSubQty_Click(sender As Object, e As EventArgs) Handles FrmEditSubQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmEditSubQty)
    End Sub
    Private Sub FrmPageStock_Click(sender As Object, e As EventArgs) Handles FrmPageStock.Click
        OpenScreen(Function() New Inventory_Stocks.FrmPageStock)
    End Sub
    Private Sub FrmReportEditStock_Click(sender As Object, e As EventArgs) Handles FrmReportEditStock.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportEditStock)
    End Sub
    Private Sub FrmReportIncomQty_Click(sender As Object, e As EventArgs) Handles FrmReportIncomQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportIncomQty)
    End Sub
    Private Sub FrmReportReceiveQty_Click(sender As Object, e As EventArgs) Handles FrmReportReceiveQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportReceiveQty)
    End Sub
    Private Sub FrmReportTransferQty_Click(sender As Object, e As EventArgs) Handles FrmReportTransferQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportTransferQty)
    End Sub
    Private Sub FrmReportItemsJoin_Click(sender As Object, e As EventArgs) Handles FrmReportItemsJoin.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportItemsJoin)
    End Sub
    Private Sub FrmReportProCuItems_Click(sender As Object, e As EventArgs) Handles FrmReportProCuItems.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportProCuItems)
    End Sub
    Private Sub FrmStagnantItems_Click(sender As Object, e As EventArgs) Handles FrmStagnantItems.Click
        OpenScreen(Function() New Inventory_Stocks.FrmStagnantItems)
    End Sub
    Private Sub FrmStockBalance_Click(sender As Object, e As EventArgs) Handles FrmStockBalance.Click
        OpenScreen(Function() New Inventory_Stocks.FrmStockBalance)
    End Sub
    Private Sub FrmItemsProvider_Click(sender As Object, e As EventArgs) Handles FrmItemsProvider.Click
        OpenScreen(Function() New Inventory_Stocks.FrmItemsProvider)
    End Sub
    Private Sub FrmReportStockTotal_Click(sender As Object, e As EventArgs) Handles FrmReportStockTotal.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportStockTotal)
    End Sub
    Private Sub FrmReportStockDetails_Click(sender As Object, e As EventArgs) Handles FrmReportStockDetails.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportStockDetails)
    End Sub
    Private Sub FrmLackQtyOrder_Click(sender As Object, e As EventArgs) Handles FrmLackQtyOrder.Click
        OpenScreen(Function() New Purchases.FrmLackQtyOrder)
    End Sub
    Private Sub FrmOrderLackInventory_Click(sender As Object, e As EventArgs) Handles FrmOrderLackInventory.Click
        OpenScreen(Function() New Purchases.FrmOrderLackInventory)
    End Sub
    Private Sub FrmReportOrderPur_Click(sender As Object, e As EventArgs) Handles FrmReportOrderPur.Click
        OpenScreen(Function() New Purchases.FrmReportOrderPur)
    End Sub
    Private Sub TSPurchaseTypePeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseTypePeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseTypePeriod)
    End Sub
    Private Sub TSPurchaseClassPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseClassPeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseClassPeriod)
    End Sub
    Private Sub TSPurchaseGroupPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseGroupPeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseGroupPeriod)
    End Sub
    Private Sub TSPurchaseCompanisPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseCompanisPeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseCompanisPeriod)
    End Sub
    Private Sub TSPurchaseItemsPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseItemsPeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseItemsPeriod)
    End Sub
    Private Sub TSPurchaseWarehousePeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseWarehousePeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseWarehousePeriod)
    End Sub
    Private Sub TSPurchaseSupplierPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseSupplierPeriod.Click
        OpenScreen(Function() New Purchases.TSPurchaseSupplierPeriod)
    End Sub
    Private Sub FrmCloseOrders_Click(sender As Object, e As EventArgs) Handles FrmCloseOrders.Click
        OpenScreen(Function() New PointOfSales.FrmCloseOrders)
    End Sub
    Private Sub FrmSearchBarcodeNo_Click(sender As Object, e As EventArgs) Handles FrmSearchBarcodeNo.Click
        OpenScreen(Function() New PointOfSales.FrmSearchBarcodeNo)
    End Sub
    Private Sub FrmReportJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportJobOrder)
    End Sub
    Private Sub FrmReportReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportReturnJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportReturnJobOrder)
    End Sub
    Private Sub FrmReportReturnSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportReturnSalesInvoice.Click
        OpenScreen(Function() New PointOfSales.FrmReportReturnSalesInvoice)
    End Sub
    Private Sub FrmReportJobOrderQty_Click(sender As Object, e As EventArgs) Handles FrmReportJobOrderQty.Click
        OpenScreen(Function() New PointOfSales.FrmReportJobOrderQty)
    End Sub
    Private Sub FrmIncomingSalesQty_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesQty.Click
        OpenScreen(Function() New PointOfSales.FrmIncomingSalesQty)
    End Sub
    Private Sub FrmReportOfSalesInvoiceProfit_Click(sender As Object, e As EventArgs) Handles FrmReportOfSalesInvoiceProfit.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoiceProfit)
    End Sub
    Private Sub FrmCustomersBalance_Click(sender As Object, e As EventArgs) Handles FrmCustomersBalance.Click
        OpenScreen(Function() New PointOfSales.FrmCustomersBalance)
    End Sub
    Private Sub FrmExSalesTotal_Click(sender As Object, e As EventArgs) Handles FrmExSalesTotal.Click
        OpenScreen(Function() New PointOfSales.FrmExSalesTotal)
    End Sub
    Private Sub FrmExSalesDetails_Click(sender As Object, e As EventArgs) Handles FrmExSalesDetails.Click
        OpenScreen(Function() New PointOfSales.FrmExSalesDetails)
    End Sub
    Private Sub TSSalesTypePeriod_Click(sender As Object, e As EventArgs) Handles TSSalesTypePeriod.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypePeriod)
    End Sub
    Private Sub TSSalesTypeClass_Click(sender As Object, e As EventArgs) Handles TSSalesTypeClass.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeClass)
    End Sub
    Private Sub TSSalesTypeGroups_Click(sender As Object, e As EventArgs) Handles TSSalesTypeGroups.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeGroups)
    End Sub
    Private Sub TSSalesTypeCompanis_Click(sender As Object, e As EventArgs) Handles TSSalesTypeCompanis.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeCompanis)
    End Sub
    Private Sub TSSalesTypeItems_Click(sender As Object, e As EventArgs) Handles TSSalesTypeItems.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeItems)
    End Sub
    Private Sub TSSalesTypeWarehous_Click(sender As Object, e As EventArgs) Handles TSSalesTypeWarehous.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeWarehous)
    End Sub
    Private Sub TSSalesTypeCustomers_Click(sender As Object, e As EventArgs) Handles TSSalesTypeCustomers.Click
        OpenScreen(Function() New PointOfSales.TSSalesTypeCustomers)
    End Sub
    Private Sub FrmDiscountVouchares_Click(sender As Object, e As EventArgs) Handles FrmDiscountVouchares.Click
        OpenScreen(Function() New Accounting.FrmDiscountVouchers)
    End Sub
    Private Sub TsElectronicOrders_Click(sender As Object, e As EventArgs) Handles TsElectronicOrders.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfElectronicOrders)
    End Sub
    Private Sub FrmPreparationOrder_Click(sender As Object, e As EventArgs) Handles FrmPreparationOrder.Click
        OpenScreen(Function() New PointOfSales.FrmPreparationOrder)
    End Sub
    Private Sub FrmJobOrder_Click(sender As Object, e As EventArgs) Handles FrmJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmInvoiceJobOrder)
    End Sub
    Private Sub FrmReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReturnJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReturnInvoiceJobOrder)
    End Sub
    Private Sub FrmSalesInvoiceCashier_Click(sender As Object, e As EventArgs) Handles FrmSalesInvoiceCashier.Click
        OpenScreen(Function() New PointOfSales.FrmSalesInvoicesCashier)
    End Sub
    Private Sub FrmRetrenCashierPos_Click(sender As Object, e As EventArgs) Handles FrmRetrenCashierPos.Click
        OpenScreen(Function() New PointOfSales.FrmSalesInvoicesReturnPos)
    End Sub
    Private Sub FrmCashierIntPos_Click(sender As Object, e As EventArgs) Handles FrmCashierIntPos.Click
        OpenScreen(Function() New PointOfSales.FrmSalesInvoicesLocalPos)
    End Sub
    Private Sub FrmCashierExtPos_Click(sender As Object, e As EventArgs) Handles FrmCashierExtPos.Click
        OpenScreen(Function() New PointOfSales.FrmSalesInvoicesPos)
    End Sub
    Private Sub FrmReportSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoice.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoices)
    End Sub
    Private Sub FrmReportSalesInvoicePaynent_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoicePaynent.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoicesPayment)
    End Sub
    Private Sub FrmCashierSalesDetails_Click(sender As Object, e As EventArgs) Handles FrmCashierSalesDetails.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfSalesInvoicesDetailsPayment)
    End Sub
    Private Sub FrmSalesPriceItem_Click(sender As Object, e As EventArgs) Handles FrmSalesPriceItem.Click
        OpenScreen(Function() New PointOfSales.FrmPriceSalesItems)
    End Sub
    Private Sub FrmCloseFini_Click(sender As Object, e As EventArgs) Handles FrmCloseFini.Click
        OpenScreen(Function() New FilesManager.FrmStartCloseFinancialYearInformation)
    End Sub
    Private Sub FrmUserGroups_Click(sender As Object, e As EventArgs) Handles FrmUserGroups.Click
        OpenScreen(Function() New FilesManager.FrmUsersGroups)
    End Sub
    Private Sub FrmUserPerm_Click(sender As Object, e As EventArgs) Handles FrmUserPerm.Click
        OpenScreen(Function() New FilesManager.FrmPermissionsUsers)
    End Sub
    Private Sub FrmStatRecord_Click(sender As Object, e As EventArgs) Handles FrmStatRecord.Click
        OpenScreen(Function() New BasicData.FrmCountAllData)
    End Sub
    Private Sub MinUpdateFile_Click(sender As Object, e As EventArgs) Handles MinUpdateFile.Click
        OpenScreen(Function() New FilesManager.FrmUpdateSetting)
    End Sub
    Private Sub FrmCustomer_Click(sender As Object, e As EventArgs) Handles FrmCustomer.Click
        OpenScreen(Function() New BasicData.FrmCustomers)
    End Sub
    Private Sub FrmProvider_Click(sender As Object, e As EventArgs) Handles FrmProvider.Click
        OpenScreen(Function() New Purchases.FrmProviders)
    End Sub
    Private Sub FrmItems_Click(sender As Object, e As EventArgs) Handles FrmItems.Click
        OpenScreen(Function() New BasicData.FrmItems)
    End Sub
    Private Sub FrmInventoryStock_Click(sender As Object, e As EventArgs) Handles FrmInventoryStock.Click
        OpenScreen(Function() New Inventory_Stocks.FrmInventoryStocks)
    End Sub
    Private Sub FrmOutQty_Click(sender As Object, e As EventArgs) Handles FrmOutQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmSalemanOutStocks)
    End Sub
    Private Sub FrmInQty_Click(sender As Object, e As EventArgs) Handles FrmInQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmSalemanIncomingStocks)
    End Sub
    Private Sub FrmTransferQty_Click(sender As Object, e As EventArgs) Handles FrmTransferQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmTransferBranches)
    End Sub
    Private Sub FrmReceiveQty_Click(sender As Object, e As EventArgs) Handles FrmReceiveQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReceivesBranches)
    End Sub
    Private Sub FrmQuotation_Click(sender As Object, e As EventArgs) Handles FrmQuotation.Click
        OpenScreen(Function() New PointOfSales.FrmQuotations)
    End Sub
    Private Sub FrmSpecialOffer_Click(sender As Object, e As EventArgs) Handles FrmSpecialOffer.Click
        OpenScreen(Function() New PointOfSales.FrmSpecialOffers)
    End Sub
    Private Sub FrmCustomerGiftsPoint_Click(sender As Object, e As EventArgs) Handles FrmCustomerGiftsPoint.Click
        OpenScreen(Function() New PointOfSales.FrmCustomerGiftsPoints)
    End Sub
    Private Sub FrmCustomersCoupons_Click(sender As Object, e As EventArgs) Handles FrmCustomersCoupons.Click
        OpenScreen(Function() New PointOfSales.FrmCustomerCoupon)
    End Sub
    Private Sub FrmSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmSalesInvoice.Click
        OpenScreen(Function() New PointOfSales.FrmSalesInvoices)
    End Sub
    Private Sub FrmReturnSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReturnSalesInvoice.Click
        OpenScreen(Function() New PointOfSales.FrmReturnSalesInvoices)
    End Sub
    Private Sub FrmReturnSalesInvoiceCashier_Click(sender As Object, e As EventArgs) Handles FrmReturnSalesInvoiceCashier.Click
        OpenScreen(Function() New PointOfSales.FrmReturnSalesInvoicesCashier)
    End Sub
    Private Sub FrmReportOfInvoiceClearance_Click(sender As Object, e As EventArgs) Handles FrmReportOfInvoiceClearance.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfInvoicesClearance)
    End Sub
    Private Sub FrmOrderPurchase_Click(sender As Object, e As EventArgs) Handles FrmOrderPurchase.Click
        OpenScreen(Function() New Purchases.FrmOrderPurchase)
    End Sub
    Private Sub FrmPurchaseInvoice_Click(sender As Object, e As EventArgs) Handles FrmPurchaseInvoice.Click
        OpenScreen(Function() New Purchases.FrmPurchaseInvoices)
    End Sub
    Private Sub FrmReturnPurchaseInvoice_Click(sender As Object, e As EventArgs) Handles FrmReturnPurchaseInvoice.Click
        OpenScreen(Function() New Purchases.FrmReturnPurchasesInvoices)
    End Sub
    Private Sub FrmMantCostItem_Click(sender As Object, e As EventArgs) Handles FrmMantCostItem.Click
        OpenScreen(Function() New Inventory_Stocks.FrmManCostPriceItems)
    End Sub
    Private Sub FrmCardsAssets_Click(sender As Object, e As EventArgs) Handles FrmCardsAssets.Click
        OpenScreen(Function() New Accounting.FrmFxiedAsset)
    End Sub
    Private Sub FrmGaidEntry_Click(sender As Object, e As EventArgs) Handles FrmGaidEntry.Click
        OpenScreen(Function() New Accounting.FrmMovementsEntry)
    End Sub
    Private Sub FrmReceiptVouchersN_Click(sender As Object, e As EventArgs) Handles FrmReceiptVouchersN.Click
        OpenScreen(Function() New Accounting.FrmReceiptVouchers)
    End Sub
    Private Sub FrmPaymentVouchersN_Click(sender As Object, e As EventArgs) Handles FrmPaymentVouchersN.Click
        OpenScreen(Function() New Accounting.FrmPaymentVouchers)
    End Sub
    Private Sub FrmLimitDebit_Click(sender As Object, e As EventArgs) Handles FrmLimitDebit.Click
        OpenScreen(Function() New Accounting.FrmDebitLimit)
    End Sub
    Private Sub FrmDocumentSequenceSettings_Click(sender As Object, e As EventArgs) Handles FrmDocumentSequenceSettings.Click
        OpenScreen(Function() New SettingSystem.FrmDocumentSequenceSettings)
    End Sub
    Private Sub FrmSettingBranchOrders_Click(sender As Object, e As EventArgs) Handles FrmSettingBranchOrders.Click
        OpenScreen(Function() New SettingSystem.FrmSettingBranchOrders)
    End Sub
    Private Sub TSettingBank_Click(sender As Object, e As EventArgs) Handles TSettingBank.Click
        OpenScreen(Function() New SettingSystem.FrmSettingBanksSpan)
    End Sub
    Private Sub FrmSytemArams_Click(sender As Object, e As EventArgs) Handles FrmSytemArams.Click
        OpenScreen(Function() New SettingSystem.FrmOptionsSystem)
    End Sub
    Private Sub FrmSettingWhatsApp_Click(sender As Object, e As EventArgs) Handles FrmSettingWhatsApp.Click
        OpenScreen(Function() New SettingSystem.FrmWhatsAppSetting)
    End Sub
    Private Sub FrmReportSalesmanQty_Click(sender As Object, e As EventArgs) Handles FrmReportSalesmanQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportOutStocks)
    End Sub
    Private Sub FrmReportQuotation_Click(sender As Object, e As EventArgs) Handles FrmReportQuotation.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfQuotation)
    End Sub
    Private Sub FrmReportOfCustomerCoupon_Click(sender As Object, e As EventArgs) Handles FrmReportOfCustomerCoupon.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfCustomerCoupon)
    End Sub
    Private Sub FrmReportInventoryCashier_Click(sender As Object, e As EventArgs) Handles FrmReportInventoryCashier.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfInventoryCashClose)
    End Sub
    Private Sub FrmPricePurchase_Click(sender As Object, e As EventArgs) Handles FrmPricePurchase.Click
        OpenScreen(Function() New Purchases.FrmPricePurchaseItems)
    End Sub
    Private Sub FrmReportRece_Click(sender As Object, e As EventArgs) Handles FrmReportRece.Click
        OpenScreen(Function() New Accounting.FrmReportOfVouchersReceipt)
    End Sub
    Private Sub FrmBranch_Click(sender As Object, e As EventArgs) Handles FrmBranch.Click
        OpenScreen(Function() New BasicData.FrmBranch)
    End Sub
    Private Sub FrmWarehouse_Click(sender As Object, e As EventArgs) Handles FrmWarehouse.Click
        OpenScreen(Function() New BasicData.FrmWarehouse)
    End Sub
    Private Sub FrmSalesman_Click(sender As Object, e As EventArgs) Handles FrmSalesman.Click
        OpenScreen(Function() New BasicData.FrmSalesman)
    End Sub
    Private Sub FrmCustomerCash_Click(sender As Object, e As EventArgs) Handles FrmCustomerCash.Click
        OpenScreen(Function() New BasicData.FrmCustomerCash)
    End Sub
    Private Sub FrmUnit_Click(sender As Object, e As EventArgs) Handles FrmUnit.Click
        OpenScreen(Function() New BasicData.FrmUnit)
    End Sub
    Private Sub FrmGroup_Click(sender As Object, e As EventArgs) Handles FrmGroup.Click
        OpenScreen(Function() New BasicData.FrmGroup)
    End Sub
    Private Sub FrmFunds_Click(sender As Object, e As EventArgs) Handles FrmFunds.Click
        OpenScreen(Function() New BasicData.FrmFunds)
    End Sub
    Private Sub FrmCars_Click(sender As Object, e As EventArgs) Handles FrmCars.Click
        OpenScreen(Function() New BasicData.FrmCars)
    End Sub
    Private Sub FrmCarrierGood_Click(sender As Object, e As EventArgs) Handles FrmCarrierGood.Click
        OpenScreen(Function() New BasicData.FrmCarrierGood)
    End Sub
    Private Sub FrmCostCenter_Click(sender As Object, e As EventArgs) Handles FrmCostCenter.Click
        OpenScreen(Function() New BasicData.FrmCostCenter)
    End Sub
    Private Sub FrmOverTimeEmp_Click(sender As Object, e As EventArgs) Handles FrmOverTimeEmp.Click
        OpenScreen(Function() New BasicData.FrmOverTimeEmp)
    End Sub
    Private Sub FrmExitEmployees_Click(sender As Object, e As EventArgs) Handles FrmExitEmployees.Click
        OpenScreen(Function() New BasicData.FrmExitEmployees)
    End Sub
    Private Sub FrmCurrentSystem_Click(sender As Object, e As EventArgs) Handles FrmCurrentSystem.Click
        OpenScreen(Function() New FilesManager.FrmCurrentSystem)
    End Sub
    Private Sub MinCurrentFile_Click(sender As Object, e As EventArgs) Handles MinCurrentFile.Click
        OpenScreen(Function() New FilesManager.MinCurrentFile)
    End Sub
    Private Sub FrmSysRecord_Click(sender As Object, e As EventArgs) Handles FrmSysRecord.Click
        OpenScreen(Function() New FilesManager.FrmSysRecord)
    End Sub
    Private Sub FrmRecordMove_Click(sender As Object, e As EventArgs) Handles FrmRecordMove.Click
        OpenScreen(Function() New FilesManager.FrmRecordMove)
    End Sub
    Private Sub FrmAccountingSetting_Click(sender As Object, e As EventArgs) Handles FrmAccountingSetting.Click
        OpenScreen(Function() New SettingSystem.FrmAccountingSetting)
    End Sub
    Private Sub FrmSeetingZacat_Click(sender As Object, e As EventArgs) Handles FrmSeetingZacat.Click
        OpenScreen(Function() New SettingSystem.FrmSeetingZacat)
    End Sub
    Private Sub FrmPolicyPayment_Click(sender As Object, e As EventArgs) Handles FrmPolicyPayment.Click
        OpenScreen(Function() New SettingSystem.FrmPolicyPayment)
    End Sub
    Private Sub FrmContractDetails_Click(sender As Object, e As EventArgs) Handles FrmContractDetails.Click
        OpenScreen(Function() New SettingSystem.FrmContractDetails)
    End Sub
    Private Sub FrmApprovedDoc_Click(sender As Object, e As EventArgs) Handles FrmApprovedDoc.Click
        OpenScreen(Function() New Inventory_Account.FrmApprovedDoc)
    End Sub
    Private Sub FrmActiveSystem_Click(sender As Object, e As EventArgs) Handles FrmActiveSystem.Click
        OpenScreen(Function() New Inventory_Account.FrmActiveSystem)
    End Sub
    Private Sub FrmBachground_Click(sender As Object, e As EventArgs) Handles FrmBachground.Click
        OpenScreen(Function() New Inventory_Account.FrmBachground)
    End Sub
    Private Sub FrmSettingSyn_Click(sender As Object, e As EventArgs) Handles FrmSettingSyn.Click
        OpenScreen(Function() New Inventory_Account.FrmSettingSyn)
    End Sub
    Private Sub FrmEmail_Click(sender As Object, e As EventArgs) Handles FrmEmail.Click
        OpenScreen(Function() New Inventory_Account.FrmEmail)
    End Sub
    Private Sub Sup_Ad_Click(sender As Object, e As EventArgs) Handles Sup_Ad.Click
        OpenScreen(Function() New Inventory_Account.Sup_Ad)
    End Sub
    Private Sub Su_Rus_Click(sender As Object, e As EventArgs) Handles Su_Rus.Click
        OpenScreen(Function() New Inventory_Account.Su_Rus)
    End Sub
    Private Sub FrmBarcodeStock_Click(sender As Object, e As EventArgs) Handles FrmBarcodeStock.Click
        OpenScreen(Function() New Inventory_Stocks.FrmBarcodeStock)
    End Sub
    Private Sub FrmOpenQty_Click(sender As Object, e As EventArgs) Handles FrmOpenQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmOpenQty)
    End Sub
    Private Sub FrmMainQty_Click(sender As Object, e As EventArgs) Handles FrmMainQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmMainQty)
    End Sub
    Private Sub FrmReportTranasferQty_Click(sender As Object, e As EventArgs) Handles FrmReportTranasferQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmReportTranasferQty)
    End Sub
    Private Sub FrmIndexDetalis_Click(sender As Object, e As EventArgs) Handles FrmIndexDetalis.Click
        OpenScreen(Function() New Inventory_Stocks.FrmIndexDetalis)
    End Sub
    Private Sub FrmIndexTotal_Click(sender As Object, e As EventArgs) Handles FrmIndexTotal.Click
        OpenScreen(Function() New Inventory_Stocks.FrmIndexTotal)
    End Sub
    Private Sub FrmExpiredItems_Click(sender As Object, e As EventArgs) Handles FrmExpiredItems.Click
        OpenScreen(Function() New Inventory_Stocks.FrmExpiredItems)
    End Sub
    Private Sub FrmStockPeriod_Click(sender As Object, e As EventArgs) Handles FrmStockPeriod.Click
        OpenScreen(Function() New Inventory_Stocks.FrmStockPeriod)
    End Sub
    Private Sub FrmMovementItemsTotal_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsTotal.Click
        OpenScreen(Function() New Inventory_Stocks.FrmMovementItemsTotal)
    End Sub
    Private Sub FrmMovementItemsDetails_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsDetails.Click
        OpenScreen(Function() New Inventory_Stocks.FrmMovementItemsDetails)
    End Sub
    Private Sub FrmCustomerItems_Click(sender As Object, e As EventArgs) Handles FrmCustomerItems.Click
        OpenScreen(Function() New Inventory_Stocks.FrmCustomerItems)
    End Sub
    Private Sub FrmCloseCollectingItems_Click(sender As Object, e As EventArgs) Handles FrmCloseCollectingItems.Click
        OpenScreen(Function() New PointOfSales.FrmCloseCollectingItems)
    End Sub
    Private Sub FrmEditCostSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmEditCostSalesInvoice.Click
        OpenScreen(Function() New PointOfSales.FrmEditCostSalesInvoice)
    End Sub
    Private Sub FrmNetworkBank_Click(sender As Object, e As EventArgs) Handles FrmNetworkBank.Click
        OpenScreen(Function() New PointOfSales.FrmNetworkBank)
    End Sub
    Private Sub FrmReportSalesInvoiceDue_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoiceDue.Click
        OpenScreen(Function() New PointOfSales.FrmReportSalesInvoiceDue)
    End Sub
    Private Sub FrmProfitItemTotal_Click(sender As Object, e As EventArgs) Handles FrmProfitItemTotal.Click
        OpenScreen(Function() New PointOfSales.FrmProfitItemTotal)
    End Sub
    Private Sub FrmProfitItemDetails_Click(sender As Object, e As EventArgs) Handles FrmProfitItemDetails.Click
        OpenScreen(Function() New PointOfSales.FrmProfitItemDetails)
    End Sub
    Private Sub FrmIncomingSalesItemsSummary_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesItemsSummary.Click
        OpenScreen(Function() New PointOfSales.FrmIncomingSalesItemsSummary)
    End Sub
    Private Sub FrmIncomingSalesItemsDetails_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesItemsDetails.Click
        OpenScreen(Function() New PointOfSales.FrmIncomingSalesItemsDetails)
    End Sub
    Private Sub FrmBalanceCustomerCash_Click(sender As Object, e As EventArgs) Handles FrmBalanceCustomerCash.Click
        OpenScreen(Function() New PointOfSales.FrmBalanceCustomerCash)
    End Sub
    Private Sub FrmReportPurchasesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportPurchasesInvoice.Click
        OpenScreen(Function() New Purchases.FrmReportPurchasesInvoice)
    End Sub
    Private Sub FrmReportReturnPurchases_Click(sender As Object, e As EventArgs) Handles FrmReportReturnPurchases.Click
        OpenScreen(Function() New Purchases.FrmReportReturnPurchases)
    End Sub
    Private Sub FrmReportPurchaseDue_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseDue.Click
        OpenScreen(Function() New Purchases.FrmReportPurchaseDue)
    End Sub
    Private Sub FrmProviderBalance_Click(sender As Object, e As EventArgs) Handles FrmProviderBalance.Click
        OpenScreen(Function() New Purchases.FrmProviderBalance)
    End Sub
    Private Sub FrmReportPurchaseExpTotal_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseExpTotal.Click
        OpenScreen(Function() New Purchases.FrmReportPurchaseExpTotal)
    End Sub
    Private Sub FrmReportPurchaseExpDetails_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseExpDetails.Click
        OpenScreen(Function() New Purchases.FrmReportPurchaseExpDetails)
    End Sub
    Private Sub FrmCardAccount_Click(sender As Object, e As EventArgs) Handles FrmCardAccount.Click
        OpenScreen(Function() New Accounting.FrmCardAccount)
    End Sub
    Private Sub FrmGroupsAssets_Click(sender As Object, e As EventArgs) Handles FrmGroupsAssets.Click
        OpenScreen(Function() New Accounting.FrmGroupsAssets)
    End Sub
    Private Sub FrmSearchDoc_Click(sender As Object, e As EventArgs) Handles FrmSearchDoc.Click
        OpenScreen(Function() New Accounting.FrmSearchDoc)
    End Sub
    Private Sub FrmReportPay_Click(sender As Object, e As EventArgs) Handles FrmReportPay.Click
        OpenScreen(Function() New Accounting.FrmReportPay)
    End Sub
    Private Sub FrmMoveCostCenter_Click(sender As Object, e As EventArgs) Handles FrmMoveCostCenter.Click
        OpenScreen(Function() New Accounting.FrmMoveCostCenter)
    End Sub
    Private Sub FrmCostCenterBalance_Click(sender As Object, e As EventArgs) Handles FrmCostCenterBalance.Click
        OpenScreen(Function() New Accounting.FrmCostCenterBalance)
    End Sub
    Private Sub FrmLedgerGAccount_Click(sender As Object, e As EventArgs) Handles FrmLedgerGAccount.Click
        OpenScreen(Function() New Accounting.FrmLedgerGAccount)
    End Sub
    Private Sub FrmLedgerDAccount_Click(sender As Object, e As EventArgs) Handles FrmLedgerDAccount.Click
        OpenScreen(Function() New Accounting.FrmLedgerDAccount)
    End Sub
    Private Sub FrmTradingAccount_Click(sender As Object, e As EventArgs) Handles FrmTradingAccount.Click
        OpenScreen(Function() New Accounting.FrmTradingAccount)
    End Sub
    Private Sub FrmLoessAccount_Click(sender As Object, e As EventArgs) Handles FrmLoessAccount.Click
        OpenScreen(Function() New Accounting.FrmLoessAccount)
    End Sub
    Private Sub FrmReviewMoveAccount_Click(sender As Object, e As EventArgs) Handles FrmReviewMoveAccount.Click
        OpenScreen(Function() New Accounting.FrmReviewMoveAccount)
    End Sub
    Private Sub FrmReviewBalanceAccount_Click(sender As Object, e As EventArgs) Handles FrmReviewBalanceAccount.Click
        OpenScreen(Function() New Accounting.FrmReviewBalanceAccount)
    End Sub
    ''' <summary>
    ''' Backs the database up to the folder the system options keep (SettingSystem.BackupPath), as
    ''' FrmProgressBackup does for TR "_"; the window closes itself when the backup is done.
    ''' </summary>
    Private Sub FrmBackup_Click(sender As Object, e As EventArgs) Handles FrmBackup.Click
        Try
            Dim frm As New FilesManager.FrmProgressBackup
            frm.TR = "_"
            frm.PathBackup = ReadValue("Select Top 1 BackupPath from SettingSystem")
            frm.ShowDialog()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>Ends the program: MainMDI is the program's window, so closing it ends the run.</summary>
    Private Sub FrmExitSystem_Click(sender As Object, e As EventArgs) Handles FrmExitSystem.Click
        Me.Close()
    End Sub
    ''' <summary>The session ends, as it does when the idle timeout runs out (IdleDetector_TimedOut): the sign-in shows again.</summary>
    Private Sub FrmLogoutUser_Click(sender As Object, e As EventArgs) Handles FrmLogoutUser.Click
        EndSession()
    End Sub
End Class
