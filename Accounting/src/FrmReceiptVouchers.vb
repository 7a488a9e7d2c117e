''' <summary>
''' Receipt vouchers: the discount voucher screen (FrmDiscountVouchers) for the vouchers of FrmValueVoucher 1,
''' whose journal entry (GaneralType 15) debits the fund's account and credits the account chosen (a
''' customer's); opened from the menu, and on a voucher (GetTypeAddj) from the journal entry's lines and the
''' salesman details report.
''' </summary>
Public Class FrmReceiptVouchers
    Inherits FrmDiscountVouchers

    Public Sub New()
        MyBase.New(1, 15, "ReceiptRecord", "ReveiptVouchersCom")
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReceiptVouchers"
    End Sub
End Class
