''' <summary>
''' The checks of the branch's vouchers (the voucher lines with a check number), by the voucher's date in the
''' period: the voucher, the check's number and due date, the account and the amount, and their total.
''' Opened from the main menu.
''' </summary>
Public Class FrmReportOfChecks
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfChecks"
        Me.Text = "Checks"
        TotalColumns = {"Amount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select vt.MDDNameEng as VoucherType, v.VoucherCode as VoucherNo, v.DateGr as VoucherDate, v.CheckNo, v.CheckDate, v.ToAccID as AccID, v.ToAccount as AccName, v.VoucherAmount as Amount " &
               "from ViewAllVouchers_VouchersDetails v left join MainDataDefault vt on vt.MDDFrmValue = 4 and vt.MDDValueNo = (Case v.FrmValueVoucher When 0 Then 14 When 1 Then 15 When 2 Then 17 Else 0 End) " &
               "where v.CheckNo <> '' and v.BranchID = @BranchID and v.DateGr >= @From and v.DateGr <= @To Order By v.CheckDate, v.CheckNo"
    End Function
End Class
