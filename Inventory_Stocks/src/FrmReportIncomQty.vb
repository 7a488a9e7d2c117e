''' <summary>
''' The incoming stock report (main menu Reports → Report Incom Qty): the salesman stocks report FrmReportOutStocks
''' opened on its incoming kind (AllInvoices.FrmValue 3), in a window of its own name.
''' </summary>
Public Class FrmReportIncomQty
    Inherits FrmReportOutStocks

    Public Sub New()
        MyBase.New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportIncomQty"
        Me.Text = "Report incoming stock"
        CmbTypeEdit.SelectedIndex = 0
    End Sub
End Class
