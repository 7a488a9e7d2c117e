''' <summary>
''' Receipt voucher screen (several detail rows), opened on a voucher from the reports and the journal entries:
''' the receipt voucher screen, which lists every line of the voucher it shows.
''' </summary>
Public Class FrmReceiptVouchersComposite
    Inherits FrmReceiptVouchers

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReceiptVouchersComposite"
    End Sub
End Class
