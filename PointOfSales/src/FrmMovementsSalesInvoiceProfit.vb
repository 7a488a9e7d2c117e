''' <summary>
''' The items' profit month by month (main menu "Profit Items Montly"): the net before tax of the sales (FrmValue 9)
''' less the returns (10), their cost and the profit (ViewProfitItems), for one item or all.
''' </summary>
Public Class FrmMovementsSalesInvoiceProfit
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmMovementsSalesInvoiceProfit"
        Text = "Items profit by month"
        AddList("Item", "Item", "SELECT ItemID,ItemName FROM Items")
        TotalColumns = {"NetSales", "Cost", "Profit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select Left(DateGr,7) as MonthNo,Sum(Case When FrmValue=9 then NetDetails-TaxDetails else TaxDetails-NetDetails End) as NetSales," &
            "Sum(Case When FrmValue=9 then NetCostPriceTotal else -1*NetCostPriceTotal End) as Cost,Sum(Case When FrmValue=9 then ProfitSalesman else -1*ProfitSalesman End) as Profit" &
            " from ViewProfitItems where BranchID=@BranchID and FrmValue in (9,10) and DateGr>=@From and DateGr<=@To and (@Item='0' or ItemID=@Item)" &
            " Group By Left(DateGr,7) Order By Left(DateGr,7)"
    End Function
End Class
