''' <summary>
''' The receipt vouchers of the branch dated in the period (AllVouchers, FrmValueVoucher 1), a line each with
''' the account, the invoice it pays and the amount, and their total; opened from the main menu and from the
''' sales and return invoices, which hand over their invoice (InvID) so only the vouchers paying it show.
''' </summary>
Public Class FrmReportOfVouchersReceipt
    Inherits FrmReportBase

    ''' <summary>The invoice whose receipt vouchers are listed.</summary>
    Public InvID As String = ""
    Private ReadOnly TxtInvoiceNo As TextBox

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfVouchersReceipt"
        Me.Text = "Receipt vouchers"
        TxtInvoiceNo = AddFilter("InvoiceNo", "Invoice", New TextBox)
        TotalColumns = {"Amount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select VoucherCode as VoucherNo, DateGr as VoucherDate, ToAccID as AccID, ToAccount as AccName, InvoiceNo, VoucherDescriptions as Details, VoucherAmount as Amount " &
               "from ViewAllVouchers_VouchersDetails where FrmValueVoucher = 1 and BranchID = @BranchID and DateGr >= @From and DateGr <= @To " &
               "and (@InvoiceNo = '' or Cast(InvoiceNo as nvarchar(50)) = @InvoiceNo) Order By DateGr, VoucherCode"
    End Function

    Private Sub FrmReportOfVouchersReceipt_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ' Opened from an invoice: its receipts are shown at once.
        If InvID <> "" Then
            TxtInvoiceNo.Text = InvID
            ShowReport()
        End If
    End Sub
End Class
