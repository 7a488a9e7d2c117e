''' <summary>
''' The menu items that open a screen of the program (the existing screens and this part's own), and the
''' File menu's jobs (backup, log out, exit).
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Opens the screen that Create makes as a child of MainMDI (maximised), or brings the one already open of its
    ''' class to the front; a screen that fails to open shows its error.
    ''' </summary>
    Private Sub OpenScreen(ByVal Create As Func(Of Form))
        Try
            Dim Child As Form = Create()
            If NOtOpen(Child.Name) = False Then
                Child.MdiParent = Me
                WindowState = FormWindowState.Maximized
                Child.Show()
            Else
                ' The type's name goes to ISMDIChiled here, while the check above used Name. For a
                ' screen whose Name differs from its class name, the two calls receive different
                ' strings.
                ISMDIChiled(Child.GetType().Name)
            End If
            ' Runs in both branches on the instance built at the top. After Show in the first
            ' branch it raises the newly shown screen. In the Else branch it acts on the instance
            ' that was built but never shown.
            Child.BringToFront()
        Catch ex As Exception
            ' Only the exception's Message is shown and nothing is rethrown, so the menu stays
            ' usable. An instance built before the failure is left as it stands.
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Each handler gives OpenScreen a lambda instead of a ready form, so the screen's constructor
    ''' runs inside OpenScreen's Try. The class is written with its namespace because inside MainMDI
    ''' a bare FrmTask names the menu item field of the same name, not the screen class.
    ''' </summary>
    Private Sub FrmTask_Click(sender As Object, e As EventArgs) Handles FrmTask.Click
        OpenScreen(Function() New Inventory_Account.FrmTask)
    End Sub
    ''' <summary>
    ''' The menu item and the screen class share a name here too. The BasicData prefix picks the
    ''' class over the field.
    ''' </summary>
    Private Sub FrmGroupOrder_Click(sender As Object, e As EventArgs) Handles FrmGroupOrder.Click
        OpenScreen(Function() New BasicData.FrmGroupOrder)
    End Sub
    ''' <summary>
    ''' The menu item's name and the screen class's name differ, and this handler ties them
    ''' together. Renaming either one means changing this line.
    ''' </summary>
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
    ''' <summary>
    ''' FrmPlanSites opens the rooms map class. Items whose names don't match their class are found
    ''' only by reading the lambda.
    ''' </summary>
    Private Sub FrmPlanSites_Click(sender As Object, e As EventArgs) Handles FrmPlanSites.Click
        OpenScreen(Function() New PointOfSales.FrmRoomsMap)
    End Sub
    ''' <summary>
    ''' FrmCloseOrders_Click builds the same class, so two menu items lead to one screen class.
    ''' Whether the second click reuses an open one is decided by NOtOpen on its Name.
    ''' </summary>
    Private Sub FrmScreenOrders_Click(sender As Object, e As EventArgs) Handles FrmScreenOrders.Click
        OpenScreen(Function() New PointOfSales.FrmRestaurantOrdersMonitor)
    End Sub
    ''' <summary>
    ''' FrmInventoryCashier opens the cash close screen itself. FrmReportInventoryCashier_Click
    ''' opens its report class, FrmReportOfInventoryCashClose.
    ''' </summary>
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
    ''' <summary>
    ''' The commission total and the commission details are separate classes (FrmCommissaryItemSales
    ''' and FrmCommissaryItemSalesDetails), each with its own menu item.
    ''' </summary>
    Private Sub SalesmnComissionTotal_Click(sender As Object, e As EventArgs) Handles SalesmnComissionTotal.Click
        OpenScreen(Function() New PointOfSales.FrmCommissaryItemSales)
    End Sub
    Private Sub SalesmnComissionDetials_Click(sender As Object, e As EventArgs) Handles SalesmnComissionDetials.Click
        OpenScreen(Function() New PointOfSales.FrmCommissaryItemSalesDetails)
    End Sub
    ''' <summary>
    ''' Prices are edited on three different classes: this Purchases one,
    ''' PointOfSales.FrmPriceSalesItems and Purchases.FrmPricePurchaseItems, each reached from its
    ''' own item.
    ''' </summary>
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
    ''' <summary>
    ''' FrmTransferFinger opens the fingerprint devices screen, which comes from FilesManager rather
    ''' than BasicData.
    ''' </summary>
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
    ''' <summary>
    ''' Qualified with Inventory_Account, as for FrmTask, because the menu field and the class share
    ''' the name FrmCalnderEvenvt.
    ''' </summary>
    Private Sub FrmCalnderEvenvt_Click(sender As Object, e As EventArgs) Handles FrmCalnderEvenvt.Click
        OpenScreen(Function() New Inventory_Account.FrmCalnderEvenvt)
    End Sub
    ''' <summary>The colours: the colour chosen becomes the background of the main window (behind the screens, in place of its picture).</summary>
    Private Sub FrmColorForm_Click(sender As Object, e As EventArgs) Handles FrmColorForm.Click
        ' A form that is an MDI container holds an MdiClient control as its client area.
        ' FirstOrDefault gives Nothing when there is none, and then the click does nothing.
        Dim Client As MdiClient = Controls.OfType(Of MdiClient)().FirstOrDefault()
        If Client Is Nothing Then Exit Sub
        ' The dialog opens on the client's current colour, so OK without a change keeps the same
        ' colour. Using disposes the dialog on every way out of the block.
        Using Dlg As New ColorDialog With {.Color = Client.BackColor}
            If Dlg.ShowDialog(Me) = DialogResult.OK Then
                ' The main form's BackgroundImage is drawn on the MDI client area, so it is
                ' cleared first or the chosen colour would stay hidden. On Cancel both the picture
                ' and the colour stay.
                BackgroundImage = Nothing
                Client.BackColor = Dlg.Color
            End If
        End Using
    End Sub
    ''' <summary>
    ''' Switches the program to English: the language kept in the registry (Lang, which the start reads) and the
    ''' session's, so the screens opened from now on are in English.
    ''' </summary>
    Private Sub FrmEngLang_Click(sender As Object, e As EventArgs) Handles FrmEngLang.Click
        ' The same literal is written under key Lang as the two assignments below use, so the
        ' stored value and the in-memory values agree.
        Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "Lang", "en-Us")
        ' Classes and PointOfSales each hold their own currentLanguage, so each is assigned
        ' separately. Screens already open are not touched here.
        Classes.currentLanguage = "en-Us"
        PointOfSales.currentLanguage = "en-Us"
    End Sub
    Private Sub FrmIconsForm_Click(sender As Object, e As EventArgs) Handles FrmIconsForm.Click
        OpenScreen(Function() New Inventory_Account.FrmIconsForm)
    End Sub
    ''' <summary>Starts the calculator (calc.exe).</summary>
    Private Sub FrnCal_Click(sender As Object, e As EventArgs) Handles FrnCal.Click
        ' A failure to start the calculator is swallowed with no message, unlike OpenScreen, which
        ' shows the error.
        Try
            Process.Start("calc.exe")
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Starts the remote-support program beside the program (RemoteSupport.exe), for the support team.</summary>
    Private Sub Sup_Tm_Click(sender As Object, e As EventArgs) Handles Sup_Tm.Click
        Try
            ' The path is built from the folder of the assembly that holds MainMDI, not from the
            ' current directory. A missing file or a failed start is swallowed silently.
            Process.Start(IO.Path.Combine(IO.Path.GetDirectoryName(GetType(MainMDI).Assembly.Location), "RemoteSupport.exe"))
        Catch ex As Exception
        End Try
    End Sub
    ''' <summary>Closes the open screens.</summary>
    Private Sub FrmCloseForm_Click(sender As Object, e As EventArgs) Handles FrmCloseForm.Click
        ' MdiChildren returns an array taken at the time of the call, so closing children inside
        ' the loop doesn't disturb the iteration. A child that cancels its own closing stays open.
        For Each f As Form In MdiChildren
            f.Close()
        Next
    End Sub
    ''' <summary>
    ''' The SMS sending screen and its settings screen are separate Inventory_Account classes. Both
    ''' are qualified for the same reason as FrmTask.
    ''' </summary>
    Private Sub FrmSendSMS_Click(sender As Object, e As EventArgs) Handles FrmSendSMS.Click
        OpenScreen(Function() New Inventory_Account.FrmSendSMS)
    End Sub
    Private Sub FrmSettingSMS_Click(sender As Object, e As EventArgs) Handles FrmSettingSMS.Click
        OpenScreen(Function() New Inventory_Account.FrmSettingSMS)
    End Sub
    ''' <summary>
    ''' The archive item opens the open-years class FrmOpenYears, and FrmRotatAccount opens
    ''' FrmTransferBalance. The menu names and the class names differ.
    ''' </summary>
    Private Sub FrmArchive_Click(sender As Object, e As EventArgs) Handles FrmArchive.Click
        OpenScreen(Function() New Inventory_Account.FrmOpenYears)
    End Sub
    Private Sub FrmRotatAccount_Click(sender As Object, e As EventArgs) Handles FrmRotatAccount.Click
        OpenScreen(Function() New Inventory_Account.FrmTransferBalance)
    End Sub
    Private Sub FrmInfoSystem_Click(sender As Object, e As EventArgs) Handles FrmInfoSystem.Click
        ' Not a screen: ShowInformation is called directly, without OpenScreen's Try or its
        ' open-check.
        ShowInformation()
    End Sub
    ''' <summary>
    ''' From here to FrmSalaryEm, the handlers build BasicData classes that share their name with
    ''' the menu field. Only the prefix tells them apart.
    ''' </summary>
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
    ''' <summary>
    ''' The VAT form and the VAT movements are both Accounting classes.
    ''' </summary>
    Private Sub FrmFormVAT_Click(sender As Object, e As EventArgs) Handles FrmFormVAT.Click
        OpenScreen(Function() New Accounting.FrmFormVAT)
    End Sub
    Private Sub FrmMovementVAT_Click(sender As Object, e As EventArgs) Handles FrmMovementVAT.Click
        OpenScreen(Function() New Accounting.FrmMovementVAT)
    End Sub
    ''' <summary>
    ''' Password change sits in FilesManager, along with the user groups and user permissions
    ''' screens further down.
    ''' </summary>
    Private Sub FrmChangePass_Click(sender As Object, e As EventArgs) Handles FrmChangePass.Click
        OpenScreen(Function() New FilesManager.FrmChangePass)
    End Sub
    ''' <summary>
    ''' From here through FrmSettingEmailInvoice the screens are SettingSystem classes. Each handler
    ''' differs only in the class its lambda builds.
    ''' </summary>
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
    ''' <summary>
    ''' The stock screens and reports that follow are Inventory_Stocks classes of the same name as
    ''' their menu field.
    ''' </summary>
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
    ''' <summary>
    ''' FrmLackQtyOrder and FrmOrderLackInventory are two distinct Purchases classes with similar
    ''' names. Each opens only its own screen.
    ''' </summary>
    Private Sub FrmLackQtyOrder_Click(sender As Object, e As EventArgs) Handles FrmLackQtyOrder.Click
        OpenScreen(Function() New Purchases.FrmLackQtyOrder)
    End Sub
    Private Sub FrmOrderLackInventory_Click(sender As Object, e As EventArgs) Handles FrmOrderLackInventory.Click
        OpenScreen(Function() New Purchases.FrmOrderLackInventory)
    End Sub
    Private Sub FrmReportOrderPur_Click(sender As Object, e As EventArgs) Handles FrmReportOrderPur.Click
        OpenScreen(Function() New Purchases.FrmReportOrderPur)
    End Sub
    ''' <summary>
    ''' The menu item and the screen class both carry the name TSPurchaseTypePeriod. The Purchases
    ''' prefix selects the class over the field, and the same holds for the six TSPurchase handlers
    ''' after it.
    ''' </summary>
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
        ' The open orders are closed on the orders monitor (its close button on each order's card).
        OpenScreen(Function() New PointOfSales.FrmRestaurantOrdersMonitor)
    End Sub
    Private Sub FrmSearchBarcodeNo_Click(sender As Object, e As EventArgs) Handles FrmSearchBarcodeNo.Click
        ' The item of a barcode number is looked up on the barcode screen.
        OpenScreen(Function() New PointOfSales.FrmShowItemBarCode)
    End Sub
    ''' <summary>
    ''' The job order reports open the booking classes: this one FrmReportOfBookingCustomer, and the
    ''' return one below FrmReportOfBookingReturnCustomer.
    ''' </summary>
    Private Sub FrmReportJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfBookingCustomer)
    End Sub
    Private Sub FrmReportReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportReturnJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfBookingReturnCustomer)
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
    ''' <summary>
    ''' The TSSales handlers mirror the TSPurchase ones above, but their classes come from
    ''' PointOfSales. Their names follow another pattern, for example TSSalesTypeClass against
    ''' TSPurchaseClassPeriod.
    ''' </summary>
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
    ''' <summary>
    ''' The menu item is spelt FrmDiscountVouchares, while the class it builds is
    ''' Accounting.FrmDiscountVouchers.
    ''' </summary>
    Private Sub FrmDiscountVouchares_Click(sender As Object, e As EventArgs) Handles FrmDiscountVouchares.Click
        OpenScreen(Function() New Accounting.FrmDiscountVouchers)
    End Sub
    Private Sub TsElectronicOrders_Click(sender As Object, e As EventArgs) Handles TsElectronicOrders.Click
        OpenScreen(Function() New PointOfSales.FrmReportOfElectronicOrders)
    End Sub
    Private Sub FrmPreparationOrder_Click(sender As Object, e As EventArgs) Handles FrmPreparationOrder.Click
        OpenScreen(Function() New PointOfSales.FrmPreparationOrder)
    End Sub
    ''' <summary>
    ''' The job order invoice and its return open FrmInvoiceJobOrder and FrmReturnInvoiceJobOrder,
    ''' whose names differ from the menu items.
    ''' </summary>
    Private Sub FrmJobOrder_Click(sender As Object, e As EventArgs) Handles FrmJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmInvoiceJobOrder)
    End Sub
    Private Sub FrmReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReturnJobOrder.Click
        OpenScreen(Function() New PointOfSales.FrmReturnInvoiceJobOrder)
    End Sub
    ''' <summary>
    ''' Four cashier items open four different classes: FrmSalesInvoicesCashier,
    ''' FrmSalesInvoicesReturnPos, FrmSalesInvoicesLocalPos and FrmSalesInvoicesPos.
    ''' </summary>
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
    ''' <summary>
    ''' Closing the financial year starts from a FilesManager information screen. It goes through
    ''' OpenScreen like the other items, so it is a maximised-parent child too.
    ''' </summary>
    Private Sub FrmCloseFini_Click(sender As Object, e As EventArgs) Handles FrmCloseFini.Click
        OpenScreen(Function() New FilesManager.FrmStartCloseFinancialYearInformation)
    End Sub
    Private Sub FrmUserGroups_Click(sender As Object, e As EventArgs) Handles FrmUserGroups.Click
        OpenScreen(Function() New FilesManager.FrmUsersGroups)
    End Sub
    Private Sub FrmUserPerm_Click(sender As Object, e As EventArgs) Handles FrmUserPerm.Click
        OpenScreen(Function() New FilesManager.FrmPermissionsUsers)
    End Sub
    ''' <summary>
    ''' The record statistics item opens BasicData.FrmCountAllData.
    ''' </summary>
    Private Sub FrmStatRecord_Click(sender As Object, e As EventArgs) Handles FrmStatRecord.Click
        OpenScreen(Function() New BasicData.FrmCountAllData)
    End Sub
    ''' <summary>
    ''' MinUpdateFile opens the FilesManager update settings screen.
    ''' </summary>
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
    ''' <summary>
    ''' FrmOutQty opens the salesman outgoing stock class, and FrmInQty below opens the incoming
    ''' one.
    ''' </summary>
    Private Sub FrmOutQty_Click(sender As Object, e As EventArgs) Handles FrmOutQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmSalemanOutStocks)
    End Sub
    Private Sub FrmInQty_Click(sender As Object, e As EventArgs) Handles FrmInQty.Click
        OpenScreen(Function() New Inventory_Stocks.FrmSalemanIncomingStocks)
    End Sub
    ''' <summary>
    ''' Transfer between branches and receipt between branches are separate Inventory_Stocks
    ''' classes.
    ''' </summary>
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
    ''' <summary>
    ''' The cashier return is its own class, apart from FrmReturnSalesInvoices opened just above.
    ''' </summary>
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
    ''' <summary>
    ''' FrmMantCostItem opens the cost price maintenance class FrmManCostPriceItems.
    ''' </summary>
    Private Sub FrmMantCostItem_Click(sender As Object, e As EventArgs) Handles FrmMantCostItem.Click
        OpenScreen(Function() New Inventory_Stocks.FrmManCostPriceItems)
    End Sub
    ''' <summary>
    ''' The asset cards item builds the class spelt FrmFxiedAsset. A rename of that class must be
    ''' followed here.
    ''' </summary>
    Private Sub FrmCardsAssets_Click(sender As Object, e As EventArgs) Handles FrmCardsAssets.Click
        OpenScreen(Function() New Accounting.FrmFxiedAsset)
    End Sub
    ''' <summary>
    ''' Journal entries open Accounting.FrmMovementsEntry.
    ''' </summary>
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
    ''' <summary>
    ''' The bank settings item opens the class FrmSettingBanksSpan.
    ''' </summary>
    Private Sub TSettingBank_Click(sender As Object, e As EventArgs) Handles TSettingBank.Click
        OpenScreen(Function() New SettingSystem.FrmSettingBanksSpan)
    End Sub
    ''' <summary>
    ''' FrmSytemArams opens the system options class, FrmOptionsSystem.
    ''' </summary>
    Private Sub FrmSytemArams_Click(sender As Object, e As EventArgs) Handles FrmSytemArams.Click
        OpenScreen(Function() New SettingSystem.FrmOptionsSystem)
    End Sub
    Private Sub FrmSettingWhatsApp_Click(sender As Object, e As EventArgs) Handles FrmSettingWhatsApp.Click
        OpenScreen(Function() New SettingSystem.FrmWhatsAppSetting)
    End Sub
    ''' <summary>
    ''' The salesman quantity report is the Inventory_Stocks class FrmReportOutStocks.
    ''' </summary>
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
    ''' <summary>
    ''' FrmReportRece opens the receipt vouchers report class in Accounting.
    ''' </summary>
    Private Sub FrmReportRece_Click(sender As Object, e As EventArgs) Handles FrmReportRece.Click
        OpenScreen(Function() New Accounting.FrmReportOfVouchersReceipt)
    End Sub
    ''' <summary>
    ''' Backs the database up to the folder the system options keep (SettingSystem.BackupPath), as
    ''' FrmProgressBackup does for TR "_"; the window closes itself when the backup is done.
    ''' </summary>
    Private Sub FrmBackup_Click(sender As Object, e As EventArgs) Handles FrmBackup.Click
        ' A failure while building the window, reading the path or running the backup window ends
        ' in a message box with the exception's text.
        Try
            ' The backup window is built directly, not through OpenScreen, so it is not an MDI
            ' child and no open-check runs.
            Dim frm As New FilesManager.FrmProgressBackup
            ' TR gets the literal "_" before the window is shown. Its meaning is decided inside
            ' FrmProgressBackup.
            frm.TR = "_"
            ' The path is read fresh on each click, so a path saved in the options takes effect on
            ' the next backup without a restart.
            frm.PathBackup = ReadValue("Select Top 1 BackupPath from SettingSystem")
            ' ShowDialog is modal, so the main window waits until the backup window closes. Both
            ' properties are therefore set beforehand, so they are in place when it opens.
            frm.ShowDialog()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>Ends the program: MainMDI is the program's window, so closing it ends the run.</summary>
    Private Sub FrmExitSystem_Click(sender As Object, e As EventArgs) Handles FrmExitSystem.Click
        ' Closing an MDI parent first raises the closing events of each child, and any of them may
        ' cancel. Only then does the main window itself close.
        Me.Close()
    End Sub
    ''' <summary>The session ends, as it does when the idle timeout runs out (IdleDetector_TimedOut): the sign-in shows again.</summary>
    Private Sub FrmLogoutUser_Click(sender As Object, e As EventArgs) Handles FrmLogoutUser.Click
        ' Shares EndSession with the idle timeout, so a change there changes both ways of logging
        ' out.
        EndSession()
    End Sub
End Class
