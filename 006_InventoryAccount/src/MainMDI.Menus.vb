''' <summary>
''' The menu items that open a screen of the program (the existing screens and this part's own), and the
''' File menu's jobs (backup, log out, exit).
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    Private Sub FrmTask_Click(sender As Object, e As EventArgs) Handles FrmTask.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmTask
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTask")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmGroupOrder_Click(sender As Object, e As EventArgs) Handles FrmGroupOrder.Click
        Try
            Dim BtnReport1 As New BasicData.FrmGroupOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmGroupOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPreparationOrder_Click(sender As Object, e As EventArgs) Handles FrmReportPreparationOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfPrearationOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfPrearationOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCashierSalesTotal_Click(sender As Object, e As EventArgs) Handles FrmCashierSalesTotal.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoicesTotalPayment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoicesTotalPayment")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportSptiaclOffer_Click(sender As Object, e As EventArgs) Handles FrmReportSptiaclOffer.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSpecailOffer
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSpecailOffer")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTransferSites_Click(sender As Object, e As EventArgs) Handles FrmTransferSites.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmTransferSiteLocalPos
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTransferSiteLocalPos")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmNotesItems_Click(sender As Object, e As EventArgs) Handles FrmNotesItems.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmNotesItem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmNotesItem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPlanSites_Click(sender As Object, e As EventArgs) Handles FrmPlanSites.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmRoomsMap
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmRoomsMap")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmScreenOrders_Click(sender As Object, e As EventArgs) Handles FrmScreenOrders.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmRestaurantOrdersMonitor
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmRestaurantOrdersMonitor")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmInventoryCashier_Click(sender As Object, e As EventArgs) Handles FrmInventoryCashier.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmInventoryCashClose
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmInventoryCashClose")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReturnPosOrder_Click(sender As Object, e As EventArgs) Handles FrmReturnPosOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportReturnLocalOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportReturnLocalOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStatisticsPOS_Click(sender As Object, e As EventArgs) Handles FrmStatisticsPOS.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoicesPOS
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoicesPOS")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMovementSales_Click(sender As Object, e As EventArgs) Handles FrmMovementSales.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmMovementsSalesInvoice
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementsSalesInvoice")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SalesmnComissionTotal_Click(sender As Object, e As EventArgs) Handles SalesmnComissionTotal.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCommissaryItemSales
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCommissaryItemSales")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub SalesmnComissionDetials_Click(sender As Object, e As EventArgs) Handles SalesmnComissionDetials.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCommissaryItemSalesDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCommissaryItemSalesDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPriceItem_Click(sender As Object, e As EventArgs) Handles FrmPriceItem.Click
        Try
            Dim BtnReport1 As New Purchases.FrmEditPriceItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEditPriceItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmRqustedQty_Click(sender As Object, e As EventArgs) Handles FrmRqustedQty.Click
        Try
            Dim BtnReport1 As New Purchases.FrmItemRequierdQuantity
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmItemRequierdQuantity")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmChartOfAccount_Click(sender As Object, e As EventArgs) Handles FrmChartOfAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmTreeAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTreeAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOpenBalance_Click(sender As Object, e As EventArgs) Handles FrmOpenBalance.Click
        Try
            Dim BtnReport1 As New Accounting.FrmOpeningBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOpeningBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPostDoc_Click(sender As Object, e As EventArgs) Handles FrmPostDoc.Click
        Try
            Dim BtnReport1 As New Accounting.FrmPostDocumnets
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPostDocumnets")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmImportEmpl_Click(sender As Object, e As EventArgs) Handles FrmImportEmpl.Click
        Try
            Dim BtnReport1 As New BasicData.FrmImportEmployees
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmImportEmployees")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTransferFinger_Click(sender As Object, e As EventArgs) Handles FrmTransferFinger.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmFingerprintDevices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmFingerprintDevices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmBarcodeItems_Click(sender As Object, e As EventArgs) Handles FrmBarcodeItems.Click
        Try
            Dim BtnReport1 As New BasicData.FrmBarCode
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBarCode")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStatementItems_Click(sender As Object, e As EventArgs) Handles FrmStatementItems.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmMovementItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMovementItemsAnlysis_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsAnlysis.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmAllMovementItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmAllMovementItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCalnderEvenvt_Click(sender As Object, e As EventArgs) Handles FrmCalnderEvenvt.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmCalnderEvenvt
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCalnderEvenvt")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmColorForm_Click(sender As Object, e As EventArgs) Handles FrmColorForm.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmColorForm
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmColorForm")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEngLang_Click(sender As Object, e As EventArgs) Handles FrmEngLang.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmEngLang
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEngLang")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIconsForm_Click(sender As Object, e As EventArgs) Handles FrmIconsForm.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmIconsForm
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIconsForm")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrnCal_Click(sender As Object, e As EventArgs) Handles FrnCal.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrnCal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrnCal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Sup_Tm_Click(sender As Object, e As EventArgs) Handles Sup_Tm.Click
        Try
            Dim BtnReport1 As New Inventory_Account.Sup_Tm
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("Sup_Tm")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCloseForm_Click(sender As Object, e As EventArgs) Handles FrmCloseForm.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmCloseForm
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCloseForm")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSendSMS_Click(sender As Object, e As EventArgs) Handles FrmSendSMS.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmSendSMS
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSendSMS")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSettingSMS_Click(sender As Object, e As EventArgs) Handles FrmSettingSMS.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmSettingSMS
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSettingSMS")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmArchive_Click(sender As Object, e As EventArgs) Handles FrmArchive.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmOpenYears
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOpenYears")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmRotatAccount_Click(sender As Object, e As EventArgs) Handles FrmRotatAccount.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmTransferBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTransferBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmInfoSystem_Click(sender As Object, e As EventArgs) Handles FrmInfoSystem.Click
        ShowInformation()
    End Sub
    Private Sub FrmBranchWare_Click(sender As Object, e As EventArgs) Handles FrmBranchWare.Click
        Try
            Dim BtnReport1 As New BasicData.FrmBranchWare
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBranchWare")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCompany_Click(sender As Object, e As EventArgs) Handles FrmCompany.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCompany
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCompany")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCopyItem_Click(sender As Object, e As EventArgs) Handles FrmCopyItem.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCopyItem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCopyItem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDepratmentsPos_Click(sender As Object, e As EventArgs) Handles FrmDepratmentsPos.Click
        Try
            Dim BtnReport1 As New BasicData.FrmDepratmentsPos
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDepratmentsPos")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSitesNo_Click(sender As Object, e As EventArgs) Handles FrmSitesNo.Click
        Try
            Dim BtnReport1 As New BasicData.FrmSitesNo
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSitesNo")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmItemJoins_Click(sender As Object, e As EventArgs) Handles FrmItemJoins.Click
        Try
            Dim BtnReport1 As New BasicData.FrmItemJoins
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmItemJoins")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmImportProvider_Click(sender As Object, e As EventArgs) Handles FrmImportProvider.Click
        Try
            Dim BtnReport1 As New BasicData.FrmImportProvider
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmImportProvider")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEmployee_Click(sender As Object, e As EventArgs) Handles FrmEmployee.Click
        Try
            Dim BtnReport1 As New BasicData.FrmEmployee
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEmployee")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSalaryEm_Click(sender As Object, e As EventArgs) Handles FrmSalaryEm.Click
        Try
            Dim BtnReport1 As New BasicData.FrmSalaryEm
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalaryEm")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmFormVAT_Click(sender As Object, e As EventArgs) Handles FrmFormVAT.Click
        Try
            Dim BtnReport1 As New Accounting.FrmFormVAT
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmFormVAT")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMovementVAT_Click(sender As Object, e As EventArgs) Handles FrmMovementVAT.Click
        Try
            Dim BtnReport1 As New Accounting.FrmMovementVAT
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementVAT")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmChangePass_Click(sender As Object, e As EventArgs) Handles FrmChangePass.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmChangePass
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmChangePass")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDisCustomer_Click(sender As Object, e As EventArgs) Handles FrmDisCustomer.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmDisCustomer
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDisCustomer")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDiscountCards_Click(sender As Object, e As EventArgs) Handles FrmDiscountCards.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmDiscountCards
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDiscountCards")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDisplayCashier_Click(sender As Object, e As EventArgs) Handles FrmDisplayCashier.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmDisplayCashier
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDisplayCashier")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDocSystem_Click(sender As Object, e As EventArgs) Handles FrmDocSystem.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmDocSystem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDocSystem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmElectronicscales_Click(sender As Object, e As EventArgs) Handles FrmElectronicscales.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmElectronicscales
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmElectronicscales")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPrintSett_Click(sender As Object, e As EventArgs) Handles FrmPrintSett.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmPrintSett
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPrintSett")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPrinterPOS_Click(sender As Object, e As EventArgs) Handles FrmPrinterPOS.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmPrinterPOS
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPrinterPOS")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSettingEmailInvoice_Click(sender As Object, e As EventArgs) Handles FrmSettingEmailInvoice.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmSettingEmailInvoice
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSettingEmailInvoice")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEditAddQty_Click(sender As Object, e As EventArgs) Handles FrmEditAddQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmEditAddQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEditAddQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEditSubQty_Click(sender As Object, e As EventArgs) Handles FrmEditSubQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmEditSubQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEditSubQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPageStock_Click(sender As Object, e As EventArgs) Handles FrmPageStock.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmPageStock
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPageStock")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportEditStock_Click(sender As Object, e As EventArgs) Handles FrmReportEditStock.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportEditStock
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportEditStock")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportIncomQty_Click(sender As Object, e As EventArgs) Handles FrmReportIncomQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportIncomQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportIncomQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportReceiveQty_Click(sender As Object, e As EventArgs) Handles FrmReportReceiveQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportReceiveQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportReceiveQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportTransferQty_Click(sender As Object, e As EventArgs) Handles FrmReportTransferQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportTransferQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportTransferQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportItemsJoin_Click(sender As Object, e As EventArgs) Handles FrmReportItemsJoin.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportItemsJoin
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportItemsJoin")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportProCuItems_Click(sender As Object, e As EventArgs) Handles FrmReportProCuItems.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportProCuItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportProCuItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStagnantItems_Click(sender As Object, e As EventArgs) Handles FrmStagnantItems.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmStagnantItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmStagnantItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStockBalance_Click(sender As Object, e As EventArgs) Handles FrmStockBalance.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmStockBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmStockBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmItemsProvider_Click(sender As Object, e As EventArgs) Handles FrmItemsProvider.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmItemsProvider
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmItemsProvider")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportStockTotal_Click(sender As Object, e As EventArgs) Handles FrmReportStockTotal.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportStockTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportStockTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportStockDetails_Click(sender As Object, e As EventArgs) Handles FrmReportStockDetails.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportStockDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportStockDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmLackQtyOrder_Click(sender As Object, e As EventArgs) Handles FrmLackQtyOrder.Click
        Try
            Dim BtnReport1 As New Purchases.FrmLackQtyOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLackQtyOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOrderLackInventory_Click(sender As Object, e As EventArgs) Handles FrmOrderLackInventory.Click
        Try
            Dim BtnReport1 As New Purchases.FrmOrderLackInventory
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOrderLackInventory")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportOrderPur_Click(sender As Object, e As EventArgs) Handles FrmReportOrderPur.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportOrderPur
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOrderPur")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseTypePeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseTypePeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseTypePeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseTypePeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseClassPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseClassPeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseClassPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseClassPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseGroupPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseGroupPeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseGroupPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseGroupPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseCompanisPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseCompanisPeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseCompanisPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseCompanisPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseItemsPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseItemsPeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseItemsPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseItemsPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseWarehousePeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseWarehousePeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseWarehousePeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseWarehousePeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSPurchaseSupplierPeriod_Click(sender As Object, e As EventArgs) Handles TSPurchaseSupplierPeriod.Click
        Try
            Dim BtnReport1 As New Purchases.TSPurchaseSupplierPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSPurchaseSupplierPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCloseOrders_Click(sender As Object, e As EventArgs) Handles FrmCloseOrders.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCloseOrders
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCloseOrders")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSearchBarcodeNo_Click(sender As Object, e As EventArgs) Handles FrmSearchBarcodeNo.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSearchBarcodeNo
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSearchBarcodeNo")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportJobOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportJobOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportJobOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReportReturnJobOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportReturnJobOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportReturnJobOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportReturnSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportReturnSalesInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportReturnSalesInvoice
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportReturnSalesInvoice")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportJobOrderQty_Click(sender As Object, e As EventArgs) Handles FrmReportJobOrderQty.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportJobOrderQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportJobOrderQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIncomingSalesQty_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesQty.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmIncomingSalesQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIncomingSalesQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportOfSalesInvoiceProfit_Click(sender As Object, e As EventArgs) Handles FrmReportOfSalesInvoiceProfit.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoiceProfit
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoiceProfit")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomersBalance_Click(sender As Object, e As EventArgs) Handles FrmCustomersBalance.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCustomersBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomersBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmExSalesTotal_Click(sender As Object, e As EventArgs) Handles FrmExSalesTotal.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmExSalesTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmExSalesTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmExSalesDetails_Click(sender As Object, e As EventArgs) Handles FrmExSalesDetails.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmExSalesDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmExSalesDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypePeriod_Click(sender As Object, e As EventArgs) Handles TSSalesTypePeriod.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypePeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypePeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeClass_Click(sender As Object, e As EventArgs) Handles TSSalesTypeClass.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeClass
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeClass")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeGroups_Click(sender As Object, e As EventArgs) Handles TSSalesTypeGroups.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeGroups
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeGroups")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeCompanis_Click(sender As Object, e As EventArgs) Handles TSSalesTypeCompanis.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeCompanis
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeCompanis")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeItems_Click(sender As Object, e As EventArgs) Handles TSSalesTypeItems.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeWarehous_Click(sender As Object, e As EventArgs) Handles TSSalesTypeWarehous.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeWarehous
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeWarehous")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSSalesTypeCustomers_Click(sender As Object, e As EventArgs) Handles TSSalesTypeCustomers.Click
        Try
            Dim BtnReport1 As New PointOfSales.TSSalesTypeCustomers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("TSSalesTypeCustomers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDiscountVouchares_Click(sender As Object, e As EventArgs) Handles FrmDiscountVouchares.Click
        Try
            Dim BtnReport1 As New Accounting.FrmDiscountVouchers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDiscountVouchers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TsElectronicOrders_Click(sender As Object, e As EventArgs) Handles TsElectronicOrders.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfElectronicOrders
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfElectronicOrders")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPreparationOrder_Click(sender As Object, e As EventArgs) Handles FrmPreparationOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmPreparationOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPreparationOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmJobOrder_Click(sender As Object, e As EventArgs) Handles FrmJobOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmInvoiceJobOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmInvoiceJobOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReturnJobOrder_Click(sender As Object, e As EventArgs) Handles FrmReturnJobOrder.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReturnInvoiceJobOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReturnInvoiceJobOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSalesInvoiceCashier_Click(sender As Object, e As EventArgs) Handles FrmSalesInvoiceCashier.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSalesInvoicesCashier
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesInvoicesCashier")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmRetrenCashierPos_Click(sender As Object, e As EventArgs) Handles FrmRetrenCashierPos.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSalesInvoicesReturnPos
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesInvoicesReturnPos")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCashierIntPos_Click(sender As Object, e As EventArgs) Handles FrmCashierIntPos.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSalesInvoicesLocalPos
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesInvoicesLocalPos")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCashierExtPos_Click(sender As Object, e As EventArgs) Handles FrmCashierExtPos.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSalesInvoicesPos
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesInvoicesPos")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportSalesInvoicePaynent_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoicePaynent.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoicesPayment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoicesPayment")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCashierSalesDetails_Click(sender As Object, e As EventArgs) Handles FrmCashierSalesDetails.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoicesDetailsPayment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfSalesInvoicesDetailsPayment")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSalesPriceItem_Click(sender As Object, e As EventArgs) Handles FrmSalesPriceItem.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmPriceSalesItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPriceSalesItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCloseFini_Click(sender As Object, e As EventArgs) Handles FrmCloseFini.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmStartCloseFinancialYearInformation
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmStartCloseFinancialYearInformation")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmUserGroups_Click(sender As Object, e As EventArgs) Handles FrmUserGroups.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmUsersGroups
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmUsersGroups")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmUserPerm_Click(sender As Object, e As EventArgs) Handles FrmUserPerm.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmPermissionsUsers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPermissionsUsers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStatRecord_Click(sender As Object, e As EventArgs) Handles FrmStatRecord.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCountAllData
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCountAllData")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MinUpdateFile_Click(sender As Object, e As EventArgs) Handles MinUpdateFile.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmUpdateSetting
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmUpdateSetting")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomer_Click(sender As Object, e As EventArgs) Handles FrmCustomer.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCustomers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmProvider_Click(sender As Object, e As EventArgs) Handles FrmProvider.Click
        Try
            Dim BtnReport1 As New Purchases.FrmProviders
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmProviders")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmItems_Click(sender As Object, e As EventArgs) Handles FrmItems.Click
        Try
            Dim BtnReport1 As New BasicData.FrmItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmInventoryStock_Click(sender As Object, e As EventArgs) Handles FrmInventoryStock.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmInventoryStocks
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmInventoryStocks")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOutQty_Click(sender As Object, e As EventArgs) Handles FrmOutQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmSalemanOutStocks
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalemanOutStocks")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmInQty_Click(sender As Object, e As EventArgs) Handles FrmInQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmSalemanIncomingStocks
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalemanIncomingStocks")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTransferQty_Click(sender As Object, e As EventArgs) Handles FrmTransferQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmTransferBranches
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTransferBranches")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReceiveQty_Click(sender As Object, e As EventArgs) Handles FrmReceiveQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReceivesBranches
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReceivesBranches")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmQuotation_Click(sender As Object, e As EventArgs) Handles FrmQuotation.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmQuotations
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmQuotations")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSpecialOffer_Click(sender As Object, e As EventArgs) Handles FrmSpecialOffer.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSpecialOffers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSpecialOffers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomerGiftsPoint_Click(sender As Object, e As EventArgs) Handles FrmCustomerGiftsPoint.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCustomerGiftsPoints
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomerGiftsPoints")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomersCoupons_Click(sender As Object, e As EventArgs) Handles FrmCustomersCoupons.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCustomerCoupon
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomerCoupon")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmSalesInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmSalesInvoices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesInvoices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReturnSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReturnSalesInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReturnSalesInvoices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReturnSalesInvoices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReturnSalesInvoiceCashier_Click(sender As Object, e As EventArgs) Handles FrmReturnSalesInvoiceCashier.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReturnSalesInvoicesCashier
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReturnSalesInvoicesCashier")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportOfInvoiceClearance_Click(sender As Object, e As EventArgs) Handles FrmReportOfInvoiceClearance.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfInvoicesClearance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfInvoicesClearance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOrderPurchase_Click(sender As Object, e As EventArgs) Handles FrmOrderPurchase.Click
        Try
            Dim BtnReport1 As New Purchases.FrmOrderPurchase
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOrderPurchase")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPurchaseInvoice_Click(sender As Object, e As EventArgs) Handles FrmPurchaseInvoice.Click
        Try
            Dim BtnReport1 As New Purchases.FrmPurchaseInvoices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPurchaseInvoices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReturnPurchaseInvoice_Click(sender As Object, e As EventArgs) Handles FrmReturnPurchaseInvoice.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReturnPurchasesInvoices
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReturnPurchasesInvoices")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMantCostItem_Click(sender As Object, e As EventArgs) Handles FrmMantCostItem.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmManCostPriceItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmManCostPriceItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCardsAssets_Click(sender As Object, e As EventArgs) Handles FrmCardsAssets.Click
        Try
            Dim BtnReport1 As New Accounting.FrmFxiedAsset
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmFxiedAsset")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmGaidEntry_Click(sender As Object, e As EventArgs) Handles FrmGaidEntry.Click
        Try
            Dim BtnReport1 As New Accounting.FrmMovementsEntry
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementsEntry")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReceiptVouchersN_Click(sender As Object, e As EventArgs) Handles FrmReceiptVouchersN.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReceiptVouchers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReceiptVouchers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPaymentVouchersN_Click(sender As Object, e As EventArgs) Handles FrmPaymentVouchersN.Click
        Try
            Dim BtnReport1 As New Accounting.FrmPaymentVouchers
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPaymentVouchers")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmLimitDebit_Click(sender As Object, e As EventArgs) Handles FrmLimitDebit.Click
        Try
            Dim BtnReport1 As New Accounting.FrmDebitLimit
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDebitLimit")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmDocumentSequenceSettings_Click(sender As Object, e As EventArgs) Handles FrmDocumentSequenceSettings.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmDocumentSequenceSettings
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmDocumentSequenceSettings")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSettingBranchOrders_Click(sender As Object, e As EventArgs) Handles FrmSettingBranchOrders.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmSettingBranchOrders
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSettingBranchOrders")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub TSettingBank_Click(sender As Object, e As EventArgs) Handles TSettingBank.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmSettingBanksSpan
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSettingBanksSpan")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSytemArams_Click(sender As Object, e As EventArgs) Handles FrmSytemArams.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmOptionsSystem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOptionsSystem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSettingWhatsApp_Click(sender As Object, e As EventArgs) Handles FrmSettingWhatsApp.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmWhatsAppSetting
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmWhatsAppSetting")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportSalesmanQty_Click(sender As Object, e As EventArgs) Handles FrmReportSalesmanQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportOutStocks
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOutStocks")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportQuotation_Click(sender As Object, e As EventArgs) Handles FrmReportQuotation.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfQuotation
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfQuotation")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportOfCustomerCoupon_Click(sender As Object, e As EventArgs) Handles FrmReportOfCustomerCoupon.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfCustomerCoupon
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfCustomerCoupon")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportInventoryCashier_Click(sender As Object, e As EventArgs) Handles FrmReportInventoryCashier.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfInventoryCashClose
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfInventoryCashClose")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPricePurchase_Click(sender As Object, e As EventArgs) Handles FrmPricePurchase.Click
        Try
            Dim BtnReport1 As New Purchases.FrmPricePurchaseItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPricePurchaseItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportRece_Click(sender As Object, e As EventArgs) Handles FrmReportRece.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReportOfVouchersReceipt
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfVouchersReceipt")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmBranch_Click(sender As Object, e As EventArgs) Handles FrmBranch.Click
        Try
            Dim BtnReport1 As New BasicData.FrmBranch
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBranch")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmWarehouse_Click(sender As Object, e As EventArgs) Handles FrmWarehouse.Click
        Try
            Dim BtnReport1 As New BasicData.FrmWarehouse
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmWarehouse")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSalesman_Click(sender As Object, e As EventArgs) Handles FrmSalesman.Click
        Try
            Dim BtnReport1 As New BasicData.FrmSalesman
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSalesman")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomerCash_Click(sender As Object, e As EventArgs) Handles FrmCustomerCash.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCustomerCash
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomerCash")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmUnit_Click(sender As Object, e As EventArgs) Handles FrmUnit.Click
        Try
            Dim BtnReport1 As New BasicData.FrmUnit
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmUnit")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmGroup_Click(sender As Object, e As EventArgs) Handles FrmGroup.Click
        Try
            Dim BtnReport1 As New BasicData.FrmGroup
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmGroup")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmFunds_Click(sender As Object, e As EventArgs) Handles FrmFunds.Click
        Try
            Dim BtnReport1 As New BasicData.FrmFunds
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmFunds")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCars_Click(sender As Object, e As EventArgs) Handles FrmCars.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCars
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCars")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCarrierGood_Click(sender As Object, e As EventArgs) Handles FrmCarrierGood.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCarrierGood
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCarrierGood")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCostCenter_Click(sender As Object, e As EventArgs) Handles FrmCostCenter.Click
        Try
            Dim BtnReport1 As New BasicData.FrmCostCenter
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCostCenter")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOverTimeEmp_Click(sender As Object, e As EventArgs) Handles FrmOverTimeEmp.Click
        Try
            Dim BtnReport1 As New BasicData.FrmOverTimeEmp
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOverTimeEmp")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmExitEmployees_Click(sender As Object, e As EventArgs) Handles FrmExitEmployees.Click
        Try
            Dim BtnReport1 As New BasicData.FrmExitEmployees
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmExitEmployees")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCurrentSystem_Click(sender As Object, e As EventArgs) Handles FrmCurrentSystem.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmCurrentSystem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCurrentSystem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub MinCurrentFile_Click(sender As Object, e As EventArgs) Handles MinCurrentFile.Click
        Try
            Dim BtnReport1 As New FilesManager.MinCurrentFile
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("MinCurrentFile")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSysRecord_Click(sender As Object, e As EventArgs) Handles FrmSysRecord.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmSysRecord
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSysRecord")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmRecordMove_Click(sender As Object, e As EventArgs) Handles FrmRecordMove.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmRecordMove
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmRecordMove")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmAccountingSetting_Click(sender As Object, e As EventArgs) Handles FrmAccountingSetting.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmAccountingSetting
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmAccountingSetting")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSeetingZacat_Click(sender As Object, e As EventArgs) Handles FrmSeetingZacat.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmSeetingZacat
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSeetingZacat")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmPolicyPayment_Click(sender As Object, e As EventArgs) Handles FrmPolicyPayment.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmPolicyPayment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmPolicyPayment")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmContractDetails_Click(sender As Object, e As EventArgs) Handles FrmContractDetails.Click
        Try
            Dim BtnReport1 As New SettingSystem.FrmContractDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmContractDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmApprovedDoc_Click(sender As Object, e As EventArgs) Handles FrmApprovedDoc.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmApprovedDoc
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmApprovedDoc")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmActiveSystem_Click(sender As Object, e As EventArgs) Handles FrmActiveSystem.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmActiveSystem
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmActiveSystem")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmBachground_Click(sender As Object, e As EventArgs) Handles FrmBachground.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmBachground
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBachground")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSettingSyn_Click(sender As Object, e As EventArgs) Handles FrmSettingSyn.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmSettingSyn
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSettingSyn")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEmail_Click(sender As Object, e As EventArgs) Handles FrmEmail.Click
        Try
            Dim BtnReport1 As New Inventory_Account.FrmEmail
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEmail")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Sup_Ad_Click(sender As Object, e As EventArgs) Handles Sup_Ad.Click
        Try
            Dim BtnReport1 As New Inventory_Account.Sup_Ad
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("Sup_Ad")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub Su_Rus_Click(sender As Object, e As EventArgs) Handles Su_Rus.Click
        Try
            Dim BtnReport1 As New Inventory_Account.Su_Rus
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("Su_Rus")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmBarcodeStock_Click(sender As Object, e As EventArgs) Handles FrmBarcodeStock.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmBarcodeStock
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBarcodeStock")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmOpenQty_Click(sender As Object, e As EventArgs) Handles FrmOpenQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmOpenQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmOpenQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMainQty_Click(sender As Object, e As EventArgs) Handles FrmMainQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmMainQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMainQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportTranasferQty_Click(sender As Object, e As EventArgs) Handles FrmReportTranasferQty.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmReportTranasferQty
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportTranasferQty")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIndexDetalis_Click(sender As Object, e As EventArgs) Handles FrmIndexDetalis.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmIndexDetalis
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIndexDetalis")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIndexTotal_Click(sender As Object, e As EventArgs) Handles FrmIndexTotal.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmIndexTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIndexTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmExpiredItems_Click(sender As Object, e As EventArgs) Handles FrmExpiredItems.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmExpiredItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmExpiredItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmStockPeriod_Click(sender As Object, e As EventArgs) Handles FrmStockPeriod.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmStockPeriod
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmStockPeriod")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMovementItemsTotal_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsTotal.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmMovementItemsTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementItemsTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMovementItemsDetails_Click(sender As Object, e As EventArgs) Handles FrmMovementItemsDetails.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmMovementItemsDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementItemsDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCustomerItems_Click(sender As Object, e As EventArgs) Handles FrmCustomerItems.Click
        Try
            Dim BtnReport1 As New Inventory_Stocks.FrmCustomerItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCustomerItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCloseCollectingItems_Click(sender As Object, e As EventArgs) Handles FrmCloseCollectingItems.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmCloseCollectingItems
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCloseCollectingItems")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmEditCostSalesInvoice_Click(sender As Object, e As EventArgs) Handles FrmEditCostSalesInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmEditCostSalesInvoice
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmEditCostSalesInvoice")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmNetworkBank_Click(sender As Object, e As EventArgs) Handles FrmNetworkBank.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmNetworkBank
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmNetworkBank")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportSalesInvoiceDue_Click(sender As Object, e As EventArgs) Handles FrmReportSalesInvoiceDue.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportSalesInvoiceDue
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportSalesInvoiceDue")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmProfitItemTotal_Click(sender As Object, e As EventArgs) Handles FrmProfitItemTotal.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmProfitItemTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmProfitItemTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmProfitItemDetails_Click(sender As Object, e As EventArgs) Handles FrmProfitItemDetails.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmProfitItemDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmProfitItemDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIncomingSalesItemsSummary_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesItemsSummary.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmIncomingSalesItemsSummary
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIncomingSalesItemsSummary")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmIncomingSalesItemsDetails_Click(sender As Object, e As EventArgs) Handles FrmIncomingSalesItemsDetails.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmIncomingSalesItemsDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmIncomingSalesItemsDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmBalanceCustomerCash_Click(sender As Object, e As EventArgs) Handles FrmBalanceCustomerCash.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmBalanceCustomerCash
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBalanceCustomerCash")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPurchasesInvoice_Click(sender As Object, e As EventArgs) Handles FrmReportPurchasesInvoice.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportPurchasesInvoice
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportPurchasesInvoice")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportReturnPurchases_Click(sender As Object, e As EventArgs) Handles FrmReportReturnPurchases.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportReturnPurchases
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportReturnPurchases")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPurchaseDue_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseDue.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportPurchaseDue
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportPurchaseDue")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmProviderBalance_Click(sender As Object, e As EventArgs) Handles FrmProviderBalance.Click
        Try
            Dim BtnReport1 As New Purchases.FrmProviderBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmProviderBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPurchaseExpTotal_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseExpTotal.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportPurchaseExpTotal
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportPurchaseExpTotal")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPurchaseExpDetails_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseExpDetails.Click
        Try
            Dim BtnReport1 As New Purchases.FrmReportPurchaseExpDetails
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportPurchaseExpDetails")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCardAccount_Click(sender As Object, e As EventArgs) Handles FrmCardAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmCardAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCardAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmGroupsAssets_Click(sender As Object, e As EventArgs) Handles FrmGroupsAssets.Click
        Try
            Dim BtnReport1 As New Accounting.FrmGroupsAssets
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmGroupsAssets")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmSearchDoc_Click(sender As Object, e As EventArgs) Handles FrmSearchDoc.Click
        Try
            Dim BtnReport1 As New Accounting.FrmSearchDoc
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmSearchDoc")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReportPay_Click(sender As Object, e As EventArgs) Handles FrmReportPay.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReportPay
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportPay")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmMoveCostCenter_Click(sender As Object, e As EventArgs) Handles FrmMoveCostCenter.Click
        Try
            Dim BtnReport1 As New Accounting.FrmMoveCostCenter
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMoveCostCenter")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmCostCenterBalance_Click(sender As Object, e As EventArgs) Handles FrmCostCenterBalance.Click
        Try
            Dim BtnReport1 As New Accounting.FrmCostCenterBalance
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmCostCenterBalance")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmLedgerGAccount_Click(sender As Object, e As EventArgs) Handles FrmLedgerGAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmLedgerGAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLedgerGAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmLedgerDAccount_Click(sender As Object, e As EventArgs) Handles FrmLedgerDAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmLedgerDAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLedgerDAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmTradingAccount_Click(sender As Object, e As EventArgs) Handles FrmTradingAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmTradingAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmTradingAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmLoessAccount_Click(sender As Object, e As EventArgs) Handles FrmLoessAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmLoessAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLoessAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReviewMoveAccount_Click(sender As Object, e As EventArgs) Handles FrmReviewMoveAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReviewMoveAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReviewMoveAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
    End Sub
    Private Sub FrmReviewBalanceAccount_Click(sender As Object, e As EventArgs) Handles FrmReviewBalanceAccount.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReviewBalanceAccount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReviewBalanceAccount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception

        End Try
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
