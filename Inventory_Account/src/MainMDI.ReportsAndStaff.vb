' Click handlers of the MDI main window open forms from several namespaces, such as Accounting,
' PointOfSales, Purchases, Inventory_Stocks and BasicData. Two patterns recur. In the plain one,
' the handler builds a form, makes Me its MdiParent and shows it, so each click adds another copy.
' In the guarded one, the handler passes the new instance's Name to NOtOpen and attaches and shows
' it only when that returns False; otherwise it hands the form's class name, as a string literal,
' to ISMDIChiled. Most handlers catch exceptions and show the message in a message box, but a few
' swallow them silently or do not catch them at all.
Imports BasicData
Imports Classes

Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' This is the first use of the guarded pattern, which later handlers repeat with only the form
    ''' type and the literal changed. Only the False result from NOtOpen leads to a new child
    ''' window.
    ''' </summary>
    Private Sub FrmReportGaidDetials_Click(sender As Object, e As EventArgs) Handles FrmReportGaidDetials.Click
        ' Any exception from building or showing the form ends in the Catch, which shows its
        ' message to the user.
        Try
            ' The form is constructed before the check, so its constructor runs on every click,
            ' even when the Else branch leaves this instance unshown.
            Dim BtnReport1 As New Accounting.FrmReportOfBookDayMovementsGaid
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                ' WindowState has no qualifier, so it belongs to Me: this maximizes the main
                ' window, not the child form.
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ' The name is a typed literal, not BtnReport1.Name, so renaming the form class
                ' will not update it and the two can drift apart.
                ISMDIChiled("FrmReportOfBookDayMovementsGaid")
            End If
            ' This runs in both branches. In the Else branch it acts on the fresh instance, which
            ' was never given an MdiParent or shown.
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern: there is no NOtOpen check and no change to the main window's state, so
    ''' repeated clicks open one more window each time.
    ''' </summary>
    Private Sub FrmStatAccTotal_Click(sender As Object, e As EventArgs) Handles FrmStatAccTotal.Click
        Try
            Dim BtnReport1 As New Accounting.FrmMovementsBalance
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern for FrmReportOfMovementsGaid. The literal passed to ISMDIChiled matches the
    ''' class being constructed.
    ''' </summary>
    Private Sub FrmReportGaidTotal_Click(sender As Object, e As EventArgs) Handles FrmReportGaidTotal.Click
        Try

            Dim BtnReport1 As New Accounting.FrmReportOfMovementsGaid
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfMovementsGaid")
            End If
            BtnReport1.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern for FrmReportOfChecks. If NOtOpen returns True, only ISMDIChiled is called
    ''' with "FrmReportOfChecks".
    ''' </summary>
    Private Sub FrmReportCheck_Click(sender As Object, e As EventArgs) Handles FrmReportCheck.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReportOfChecks
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfChecks")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern, so several copies of this balance form can be open at once.
    ''' </summary>
    Private Sub FrmFundBalance_Click(sender As Object, e As EventArgs) Handles FrmFundBalance.Click
        Try
            Dim BtnReport1 As New Accounting.FrmAccountFundBalance
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern. When the form is shown, the main window is maximized before Show is called.
    ''' </summary>
    Private Sub FrmEmployeeBalance_Click(sender As Object, e As EventArgs) Handles FrmEmployeeBalance.Click

        Try
            Dim BtnReport1 As New Accounting.FrmReportAccountEmployment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportAccountEmployment")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern. Building and showing the form sit inside Try, so a failing constructor ends
    ''' in the message box.
    ''' </summary>
    Private Sub FrmMoveFundCash_Click(sender As Object, e As EventArgs) Handles FrmMoveFundCash.Click
        Try

            Dim BtnReport1 As New Accounting.FrmMovementBook
            BtnReport1.MdiParent = Me
            BtnReport1.Show()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the fixed-asset report form.
    ''' </summary>
    Private Sub FrmReportFiexidData_Click(sender As Object, e As EventArgs) Handles FrmReportFiexidData.Click
        Try

            Dim BtnReport1 As New Accounting.FrmReportOfFexidAssets
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern. Each click creates a separate, independent instance of this report form.
    ''' </summary>
    Private Sub FrmReportDeprtion_Click(sender As Object, e As EventArgs) Handles FrmReportDeprtion.Click
        Try

            Dim BtnReport1 As New Accounting.FrmReportOfDeprationFexidAssets
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the asset-removal report form. It shares nothing with the two handlers
    ''' above it.
    ''' </summary>
    Private Sub FrmRemoveFiexid_Click(sender As Object, e As EventArgs) Handles FrmRemoveFiexid.Click
        Try

            Dim BtnReport1 As New Accounting.FrmReportOfDeprationFexidAssetsRemove
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Guarded pattern for FrmReportOfVouchersDiscount, with the same order of steps as the first
    ''' guarded handler.
    ''' </summary>
    Private Sub FrmReportDisVochTotal_Click(sender As Object, e As EventArgs) Handles FrmReportDisVochTotal.Click
        Try
            Dim BtnReport1 As New Accounting.FrmReportOfVouchersDiscount
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfVouchersDiscount")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern. The variable name BtnReport8 has no effect; the logic is the same as in the
    ''' handlers that use BtnReport1.
    ''' </summary>
    Private Sub FrmStatAccDetails_Click(sender As Object, e As EventArgs) Handles FrmStatAccDetails.Click
        Try
            Dim BtnReport8 As New Accounting.FrmReportOfStatmentAccount
            BtnReport8.MdiParent = Me
            BtnReport8.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for FrmChartData.
    ''' </summary>
    Private Sub FrmReportChart_Click(sender As Object, e As EventArgs) Handles FrmReportChart.Click
        Try
            Dim BtnReport1 As New Accounting.FrmChartData
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Plain pattern with a form from the PointOfSales namespace rather than Accounting.
    ''' </summary>
    Private Sub FrmCashierSalesAnlysis_Click(sender As Object, e As EventArgs) Handles FrmCashierSalesAnlysis.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmReportOfSalesInvoicesTotalPaymentBranches
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern with a Purchases form. The literal "FrmItemRequierdQuantity" must keep the
    ''' class's spelling exactly.
    ''' </summary>
    Private Sub FrmRqustedQtyPoint_Click(sender As Object, e As EventArgs) Handles FrmRqustedQtyPoint.Click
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
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern for the MoveSales variant. It uses its own literal, so it is handled
    ''' separately from the form above.
    ''' </summary>
    Private Sub FrmRqustedQtySales_Click(sender As Object, e As EventArgs) Handles FrmRqustedQtySales.Click
        Try

            Dim BtnReport1 As New Purchases.FrmItemRequierdQuantityMoveSales
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmItemRequierdQuantityMoveSales")
            End If
            BtnReport1.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The Handles clause wires this method to FrmClasses.Click, so the method name does not need
    ''' to match the menu item.
    ''' </summary>
    Private Sub Classes_Click(sender As Object, e As EventArgs) Handles FrmClasses.Click
        Try

            Dim BtnReport1 As New BasicData.FrmGroupsSub
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmGroupsSub")
            End If
            BtnReport1.BringToFront()


        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern for the purchase invoice payment report.
    ''' </summary>
    Private Sub FrmReportPurchaseInvoicePaynent_Click(sender As Object, e As EventArgs) Handles FrmReportPurchaseInvoicePaynent.Click
        Try

            Dim BtnReport1 As New Purchases.FrmReportOfPurchasesInvoicesPayment
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmReportOfPurchasesInvoicesPayment")
            End If
            BtnReport1.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Guarded pattern. The variable is named after the form, but the steps are the same as in the
    ''' other guarded handlers.
    ''' </summary>
    Private Sub FrmProfitItemAnlysis_Click(sender As Object, e As EventArgs) Handles FrmProfitItemAnlysis.Click
        Try
            Dim frmProfitItemsSumBranches As New Inventory_Stocks.FrmProfitItemsSumBranches
            If NOtOpen(frmProfitItemsSumBranches.Name) = False Then
                frmProfitItemsSumBranches.MdiParent = Me
                WindowState = FormWindowState.Maximized
                frmProfitItemsSumBranches.Show()
            Else
                ISMDIChiled("FrmProfitItemsSumBranches")
            End If
            frmProfitItemsSumBranches.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Guarded pattern for BasicData.FrmExitForms.
    ''' </summary>
    Private Sub FrmFormExit_Click(sender As Object, e As EventArgs) Handles FrmFormExit.Click
        Try

            Dim BtnReport1 As New BasicData.FrmExitForms
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmExitForms")
            End If
            BtnReport1.BringToFront()

        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern. The menu item, the form class and the literal all share the name
    ''' FrmLeaveOrder.
    ''' </summary>
    Private Sub FrmLeaveOrder_Click(sender As Object, e As EventArgs) Handles FrmLeaveOrder.Click
        Try
            Dim BtnReport1 As New BasicData.FrmLeaveOrder
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLeaveOrder")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern. The menu item is FrmLoansOrder, but the form and the literal are
    ''' FrmLoansForms.
    ''' </summary>
    Private Sub FrmLoansOrder_Click(sender As Object, e As EventArgs) Handles FrmLoansOrder.Click
        Try
            Dim BtnReport1 As New BasicData.FrmLoansForms
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmLoansForms")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Plain pattern for the chart balance form.
    ''' </summary>
    Private Sub FrmChartBalance_Click(sender As Object, e As EventArgs) Handles FrmChartBalance.Click
        Try
            Dim BtnReport1 As New Accounting.FrmAccountFlowChartBalance
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern for FrmBedgetGeneralAccountNew. The literal includes the "New" suffix of the
    ''' class name.
    ''' </summary>
    Private Sub FrmGenralBedget_Click(sender As Object, e As EventArgs) Handles FrmGenralBedget.Click
        Try
            Dim BtnReport1 As New Accounting.FrmBedgetGeneralAccountNew
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmBedgetGeneralAccountNew")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The help file is looked up next to the executable, under Application.StartupPath.
    ''' </summary>
    Private Sub FrmHelp_Click(sender As Object, e As EventArgs) Handles FrmHelp.Click
        Try
            ' Process.Start hands the .chm path to the shell. Any exception, including one for a
            ' missing file, falls into the empty Catch, so the user sees nothing.
            System.Diagnostics.Process.Start(Application.StartupPath & "\Help.chm")
        Catch ex As Exception

        End Try
    End Sub

    ''' <summary>
    ''' Plain pattern with a PointOfSales form.
    ''' </summary>
    Private Sub FrmEditPaymentInvoice_Click(sender As Object, e As EventArgs) Handles FrmEditPaymentInvoice.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmEditPaymentSalesInovice
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' The about box is opened as an MDI child, not as a modal dialog, so it stays inside the main
    ''' window and does not block other input.
    ''' </summary>
    Private Sub FrmAboutSystem_Click(sender As Object, e As EventArgs) Handles FrmAboutSystem.Click
        Try
            Dim BtnFrmAboutBox As New SettingSystem.FrmAboutBox
            BtnFrmAboutBox.MdiParent = Me
            BtnFrmAboutBox.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The button only delegates. SynchronizAuto is not Private, so other code in the application
    ''' can start the same sequence.
    ''' </summary>
    Private Sub BtnSyn_Click(sender As Object, e As EventArgs) Handles BtnSyn.Click
        SynchronizAuto()
    End Sub
    ''' <summary>
    ''' Nothing happens unless Clsmain.ConnectToInternet is True. The check uses NOtOpen1 rather
    ''' than NOtOpen, and there is no Else branch. This method has no Try, so exceptions go to its
    ''' caller.
    ''' </summary>
    Sub SynchronizAuto()
        If Clsmain.ConnectToInternet Then
            Dim Synchroniz_frm As New Data_Synchronization.Synchroniz
            If NOtOpen1(Synchroniz_frm.Name) = False Then
                Synchroniz_frm.MdiParent = Me
                ' Show comes before the state change, so the form first appears as a child and is
                ' then minimized inside the main window. The main window's own state is left
                ' alone.
                Synchroniz_frm.Show()
                Synchroniz_frm.WindowState = FormWindowState.Minimized
            End If
        End If
    End Sub
    ''' <summary>
    ''' This only delegates to ShowInformation, which holds the error handling.
    ''' </summary>
    Private Sub BtnInformation_Click(sender As Object, e As EventArgs) Handles BtnInformation.Click
        ShowInformation()
    End Sub
    ''' <summary>
    ''' FrmInformationSystem is named without a namespace prefix. Each call opens a new child. The
    ''' Catch is empty, so failures are not reported.
    ''' </summary>
    Sub ShowInformation()
        Try

            Dim BtnFrmInformationSystem As New FrmInformationSystem
            BtnFrmInformationSystem.MdiParent = Me
            BtnFrmInformationSystem.Show()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the employee report form.
    ''' </summary>
    Private Sub FrmReportEmployess_Click(sender As Object, e As EventArgs) Handles FrmReportEmployess.Click
        Try
            Dim BtnReport1 As New BasicData.FrmReportEmpleese
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the attendance summary report.
    ''' </summary>
    Private Sub FrmAttandanceTotal_Click(sender As Object, e As EventArgs) Handles FrmAttandanceTotal.Click
        Try
            Dim BtnReport1 As New BasicData.FrmReportSumAttendance
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the automated attendance report.
    ''' </summary>
    Private Sub FrmAttandanceDetails_Click(sender As Object, e As EventArgs) Handles FrmAttandanceDetails.Click
        Try
            Dim BtnReport1 As New BasicData.FrmReportAttendanceAutomated
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The form comes from the FilesManager namespace, but the handler follows the same plain
    ''' pattern.
    ''' </summary>
    Private Sub FrmAttandanceWezird_Click(sender As Object, e As EventArgs) Handles FrmAttandanceWezird.Click
        Try
            Dim BtnReport1 As New FilesManager.FrmAttendanceNotes
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the payroll total statement.
    ''' </summary>
    Private Sub FrmSalaryTotal_Click(sender As Object, e As EventArgs) Handles FrmSalaryTotal.Click
        Try
            Dim BtnReport1 As New BasicData.FrmPayrollStatmentsTotal
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the detailed payroll statement. This form is separate from the total
    ''' statement above.
    ''' </summary>
    Private Sub FrmSalaryDetails_Click(sender As Object, e As EventArgs) Handles FrmSalaryDetails.Click
        Try
            Dim BtnReport1 As New BasicData.FrmPayrollStatments
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' The click only forwards to PostSalary, which is not Private and can be reused.
    ''' </summary>
    Private Sub FrmPostSalary_Click(sender As Object, e As EventArgs) Handles FrmPostSalary.Click
        PostSalary()
    End Sub
    ''' <summary>
    ''' This opens the monthly payroll setting screen as an ordinary MDI child. Every call adds a
    ''' new window, and any error is shown to the user in a message box.
    ''' </summary>
    Sub PostSalary()
        Try
            Dim BtnReport1 As New BasicData.FrmPayrollSettingMontly
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)

        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern with BasicData.FrmStatusLeaveMonths.
    ''' </summary>
    Private Sub FrmMovementEmployess_Click(sender As Object, e As EventArgs) Handles FrmMovementEmployess.Click
        Try
            Dim BtnReport1 As New BasicData.FrmStatusLeaveMonths
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the department form.
    ''' </summary>
    Private Sub FrmDeparments_Click(sender As Object, e As EventArgs) Handles FrmDeparments.Click
        Try
            Dim BtnReport1 As New BasicData.FrmDepartment
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for FrmJobsNoEmp.
    ''' </summary>
    Private Sub FrmJobsEmployee_Click(sender As Object, e As EventArgs) Handles FrmJobsEmployee.Click
        Try
            Dim BtnReport1 As New BasicData.FrmJobsNoEmp
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for the qualification form.
    ''' </summary>
    Private Sub FrmQulfcationEmployee_Click(sender As Object, e As EventArgs) Handles FrmQulfcationEmployee.Click
        Try
            Dim BtnReport1 As New BasicData.FrmQualification
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for FrmEmpStatus.
    ''' </summary>
    Private Sub FrmStatsEmployee_Click(sender As Object, e As EventArgs) Handles FrmStatsEmployee.Click
        Try
            Dim BtnReport1 As New BasicData.FrmEmpStatus
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Plain pattern for FrmEmployessMap.
    ''' </summary>
    Private Sub FrmPlanEmployees_Click(sender As Object, e As EventArgs) Handles FrmPlanEmployees.Click
        Try
            Dim BtnReport1 As New BasicData.FrmEmployessMap
            BtnReport1.MdiParent = Me
            BtnReport1.Show()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Guarded pattern with the PointOfSales profit form. The literal is
    ''' "FrmMovementsSalesInvoiceProfit".
    ''' </summary>
    Private Sub FrmProfitItemsMontly_Click(sender As Object, e As EventArgs) Handles FrmProfitItemsMontly.Click
        Try
            Dim BtnReport1 As New PointOfSales.FrmMovementsSalesInvoiceProfit
            If NOtOpen(BtnReport1.Name) = False Then
                BtnReport1.MdiParent = Me
                WindowState = FormWindowState.Maximized
                BtnReport1.Show()
            Else
                ISMDIChiled("FrmMovementsSalesInvoiceProfit")
            End If
            BtnReport1.BringToFront()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This handler and the next use the same form class and differ only in the string given to
    ''' TyM, which is "0" here and "1" there.
    ''' </summary>
    Private Sub FrmMantanChartF_Click(sender As Object, e As EventArgs) Handles FrmMantanChartF.Click
        Try
            Dim Btn As New Accounting.FrmReportMentenChartAccount
            Btn.TyM = "0"
            ' ShowDialog makes the form modal, so it is not given an MdiParent, and the handler
            ' waits here until the user closes it.
            Btn.ShowDialog()
            ' A form shown with ShowDialog is hidden, not disposed, when it closes, so this
            ' explicit Dispose releases it.
            Btn.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' This matches the handler above except that TyM is "1".
    ''' </summary>
    Private Sub FrmMantanChartS_Click(sender As Object, e As EventArgs) Handles FrmMantanChartS.Click
        Try
            Dim Btn As New Accounting.FrmReportMentenChartAccount
            Btn.TyM = "1"
            Btn.ShowDialog()
            Btn.Dispose()
        Catch ex As Exception
            MessageBox.Show(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' There is no Try, so an exception from the constructor or from Show leaves this Click handler
    ''' and reaches the application's unhandled-exception handling.
    ''' </summary>
    Private Sub FrmImportItems_Click(sender As Object, e As EventArgs) Handles FrmImportItems.Click
        Dim BtnReport1 As New BasicData.FrmImportItems
        BtnReport1.MdiParent = Me
        BtnReport1.Show()
    End Sub
    ''' <summary>
    ''' Plain pattern without exception handling, like the other import handlers.
    ''' </summary>
    Private Sub FrmImportCustPoint_Click(sender As Object, e As EventArgs) Handles FrmImportCustPoint.Click
        Dim BtnReport1 As New BasicData.FrmImportCustomerPoint
        BtnReport1.MdiParent = Me
        BtnReport1.Show()
    End Sub
    ''' <summary>
    ''' Each click opens another import window, and errors are not caught here.
    ''' </summary>
    Private Sub FrmImportCustomer_Click(sender As Object, e As EventArgs) Handles FrmImportCustomer.Click
        Dim BtnReport1 As New BasicData.FrmImportCustomer
        BtnReport1.MdiParent = Me
        BtnReport1.Show()
    End Sub

End Class
