''' <summary>
''' The screen the program opens by this name; callers only open it.
''' </summary>
Public Class FrmReportOfPurchasesInvoicesPayment
    Inherits System.Windows.Forms.Form

    Public Sub New()
        Name = "FrmReportOfPurchasesInvoicesPayment"
        Text = "FrmReportOfPurchasesInvoicesPayment"
    End Sub
End Class
