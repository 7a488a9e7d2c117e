''' <summary>
''' The "Edit Cost Sales Invoice" screen (main menu item FrmEditCostSalesInvoice), opened from the main menu.
''' </summary>
Public Class FrmEditCostSalesInvoice
    Inherits System.Windows.Forms.Form

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmEditCostSalesInvoice"
        Me.Text = "Edit Cost Sales Invoice"
    End Sub
End Class
