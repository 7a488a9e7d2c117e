''' <summary>
''' The profit of each sales invoice (FrmValue 9) and sales return (10, counted against) of the period: its net
''' before tax, the cost of its lines and the difference (ViewProfitItems).
''' </summary>
Public Class FrmReportOfSalesInvoiceProfit
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportOfSalesInvoiceProfit"
        Text = "Sales invoices profit"
        TotalColumns = {"NetSales", "Cost", "Profit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select InvoiceID,FrmValue,DateGr,CustomerName,Sum(Case When FrmValue=9 then NetDetails-TaxDetails else TaxDetails-NetDetails End) as NetSales," &
            "Sum(Case When FrmValue=9 then NetCostPriceTotal else -1*NetCostPriceTotal End) as Cost,Sum(Case When FrmValue=9 then ProfitSalesman else -1*ProfitSalesman End) as Profit" &
            " from ViewProfitItems where BranchID=@BranchID and FrmValue in (9,10) and DateGr>=@From and DateGr<=@To" &
            " Group By InvoiceID,FrmValue,DateGr,CustomerName Order By DateGr,InvoiceID"
    End Function
End Class
