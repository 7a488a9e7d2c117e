''' <summary>
''' Discount vouchers report, opened from the main menu.
''' </summary>
Public Class FrmReportOfVouchersDiscount
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfVouchersDiscount"
    End Sub
End Class
