''' <summary>
''' The "Report Sales Invoice Due" screen (main menu item FrmReportSalesInvoiceDue), opened from the main menu.
''' </summary>
Public Class FrmReportSalesInvoiceDue
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportSalesInvoiceDue"
        Me.Text = "Report Sales Invoice Due"
    End Sub
End Class
