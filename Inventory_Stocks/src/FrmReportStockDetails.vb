''' <summary>
''' The stock on hand by warehouse (main menu Reports → Inventory stocks → Report Stock Details): each of this
''' branch's Quantity rows (item, warehouse, batch; QuantityAv in the item's base unit) at the base unit's average
''' cost, with its value; a warehouse narrows the list.
''' </summary>
Public Class FrmReportStockDetails
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmReportStockDetails"
        Me.Text = "Stock details"
        ShowPeriod = False
        AddList("Warehouse", "Warehouse", "Select WarehouseID, BWBrWaName From ViewWarwHouseRelted Where BranchID=@p0", Val(BranchID))
        TotalColumns = {"Quantity", "StockValue"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select w.BWBrWaName As Warehouse, t.ItemID, i.ItemName, t.BatchNo, t.Quantity, t.Cost, t.Quantity*t.Cost As StockValue From " &
               "(Select q.WareHouseID, q.ItemID, q.BatchNo, q.QuantityAv As Quantity, isnull((Select Max(u.UnitPriceAverage) From UnitsItems u Where u.ItemID=q.ItemID And u.BranchID=q.BranchID And u.Qty=1),0) As Cost " &
               "From Quantity q Where q.BranchID=@BranchID And (@Warehouse=0 Or q.WareHouseID=@Warehouse)) t " &
               "Inner Join Items i On i.ItemID=t.ItemID Left Join BranchsAndWarehouse w On w.BWCode=t.WareHouseID Order By t.WareHouseID, t.ItemID, t.BatchNo"
    End Function
End Class
