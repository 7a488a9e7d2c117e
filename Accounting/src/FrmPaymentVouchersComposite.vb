''' <summary>
''' Payment voucher screen (several detail rows), opened on a voucher from the lines of a journal entry
''' (FrmMovementsEntry): the payment voucher screen, which lists every line of the voucher it shows.
''' </summary>
Public Class FrmPaymentVouchersComposite
    Inherits FrmPaymentVouchers

    Public Sub New()
        Me.Name = "FrmPaymentVouchersComposite"
    End Sub
End Class
