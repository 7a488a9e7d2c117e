''' <summary>
''' The menu items whose screens are written but not yet in their part's build; this file joins the
''' full pass when they are (the reference pass takes it already).
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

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
End Class
