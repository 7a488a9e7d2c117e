''' <summary>
''' The menu items whose screens belong to other parts (PointOfSales) and are not
''' written yet (listed in notes/main-needs.md); this file joins the build when they are.
''' </summary>
Partial Public Class MainMDI
    Inherits System.Windows.Forms.Form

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
End Class
