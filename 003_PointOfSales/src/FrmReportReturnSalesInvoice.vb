''' <summary>
''' The "Report Return Sales Invoice" screen (main menu item FrmReportReturnSalesInvoice), opened from the main menu.
''' </summary>
Public Class FrmReportReturnSalesInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportReturnSalesInvoice"
        Me.Text = "Report Return Sales Invoice"
    End Sub
End Class
