''' <summary>
''' The "Report Purchases Invoice" screen (main menu item FrmReportPurchasesInvoice), opened from the main menu.
''' </summary>
Public Class FrmReportPurchasesInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportPurchasesInvoice"
        Me.Text = "Report Purchases Invoice"
    End Sub
End Class
