''' <summary>
''' Payment vouchers: the discount voucher screen (FrmDiscountVouchers) for the vouchers of FrmValueVoucher 0,
''' whose journal entry (GaneralType 14) debits the account chosen (a supplier's) and credits the fund's
''' account; opened from the menu, and on a voucher (GetTypeAddj) from the lines of a journal entry.
''' </summary>
Public Class FrmPaymentVouchers
    Inherits FrmDiscountVouchers

    Public Sub New()
        MyBase.New(0, 14, "PaymentRecord", "PaymentVouchersCom")
        Me.Name = "FrmPaymentVouchers"
        ' Payments have no list to find them in (Find).
        BtnFind.Visible = False
    End Sub
End Class
