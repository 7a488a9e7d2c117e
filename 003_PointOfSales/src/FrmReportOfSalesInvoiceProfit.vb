''' <summary>
''' The "Report Of Sales Invoice Profit" screen (main menu item FrmReportOfSalesInvoiceProfit), opened from the main menu.
''' </summary>
Public Class FrmReportOfSalesInvoiceProfit
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportOfSalesInvoiceProfit"
        Me.Text = "Report Of Sales Invoice Profit"
    End Sub
End Class
