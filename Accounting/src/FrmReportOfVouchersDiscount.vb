''' <summary>
''' The discount vouchers of the branch dated in the period (AllVouchers, FrmValueVoucher 2), a line each with
''' its account, amount and tax, and their totals; opened from the main menu and from the search (Find) of
''' FrmDiscountVouchers. A double click opens the voucher of the row there.
''' </summary>
Public Class FrmReportOfVouchersDiscount
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfVouchersDiscount"
        Me.Text = "Discount vouchers"
        TotalColumns = {"Amount", "Tax"}
        AddHandler DGV.CellDoubleClick, AddressOf DGV_CellDoubleClick
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select VoucherCode as VoucherNo, DateGr as VoucherDate, ToAccID as AccID, ToAccount as AccName, InvoiceNo, VoucherDescriptions as Details, VoucherAmount as Amount, TaxAmountExp as Tax " &
               "from ViewAllVouchers_VouchersDetails where FrmValueVoucher = 2 and BranchID = @BranchID and DateGr >= @From and DateGr <= @To Order By DateGr, VoucherCode"
    End Function

    ''' <summary>Opens the voucher of the row in the discount voucher screen.</summary>
    Private Sub DGV_CellDoubleClick(sender As Object, e As DataGridViewCellEventArgs)
        If e.RowIndex < 0 Then Exit Sub
        Dim Frm As New FrmDiscountVouchers
        Frm.GetTypeAddj(0, DGV.Rows(e.RowIndex).Cells("VoucherNo").Value.ToString)
        Frm.MdiParent = Me.MdiParent
        Frm.Show()
        Me.Close()
    End Sub
End Class
