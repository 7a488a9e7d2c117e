''' <summary>
''' The stock on hand of each item (main menu Reports → Inventory stocks → Report Stock Total): this branch's
''' quantities (Quantity.QuantityAv, in the item's base unit) summed over its warehouses, at the base unit's average
''' cost, with the stock's value.
''' </summary>
Public Class FrmReportStockTotal
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportStockTotal"
        Me.Text = "Stock total"
        ShowPeriod = False
        TotalColumns = {"Quantity", "StockValue"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select t.ItemID, i.ItemName, t.Quantity, t.Cost, t.Quantity*t.Cost As StockValue From " &
               "(Select q.ItemID, Sum(q.QuantityAv) As Quantity, isnull((Select Max(u.UnitPriceAverage) From UnitsItems u Where u.ItemID=q.ItemID And u.BranchID=@BranchID And u.Qty=1),0) As Cost " &
               "From Quantity q Where q.BranchID=@BranchID Group By q.ItemID) t Inner Join Items i On i.ItemID=t.ItemID Order By t.ItemID"
    End Function
End Class
