''' <summary>
''' The stock balance of the period (main menu Reports → Stock Balance): for each item of this branch, the opening
''' quantity (the opening stock Quantity.QuantityIn and the documents before the period), what the period's
''' documents brought in and took out, and the balance at its end. A document line moves the stock as
''' dbo.StockMove counts it (in the item's base unit); service items (TypeItems 1, 6) hold no stock.
''' </summary>
Public Class FrmStockBalance
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmStockBalance"
        Me.Text = "Stock balance"
        TotalColumns = {"Opening", "QtyIn", "QtyOut", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select m.ItemID, i.ItemName, Sum(m.Opening) As Opening, Sum(Case When m.Moved>0 Then m.Moved Else 0 End) As QtyIn, " &
               "Sum(Case When m.Moved<0 Then -m.Moved Else 0 End) As QtyOut, Sum(m.Opening+m.Moved) As Balance From " &
               "(Select q.ItemID, isnull(q.QuantityIn,0) As Opening, 0 As Moved From Quantity q Where q.BranchID=@BranchID " &
               "Union All Select d.ItemID, Case When a.DateGr<@From Then dbo.StockMove(a.FrmValue,d.Quantity,d.QuantityBouns,d.QuantityFull,d.ProductItem,d.OfferItem) Else 0 End, " &
               "Case When a.DateGr>=@From Then dbo.StockMove(a.FrmValue,d.Quantity,d.QuantityBouns,d.QuantityFull,d.ProductItem,d.OfferItem) Else 0 End " &
               "From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode Where a.BranchID=@BranchID And a.DateGr<=@To And d.WarehouseID<>0) m " &
               "Inner Join Items i On i.ItemID=m.ItemID Where i.TypeItems Not In (1,6) Group By m.ItemID, i.ItemName Order By m.ItemID"
    End Function
End Class
