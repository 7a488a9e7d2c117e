''' <summary>
''' The stock count sheet (main menu Inventory → Page Stock), before the count is entered (FrmInventoryStocks): the
''' items of a warehouse of this branch, each with its unit and the quantity on the books (Quantity.QuantityAv, in
''' the item's base unit), by item.
''' </summary>
Public Class FrmPageStock
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmPageStock"
        Me.Text = "Stock count sheet"
        ShowPeriod = False
        AddList("Warehouse", "Warehouse", "Select WarehouseID, BWBrWaName From ViewWarwHouseRelted Where BranchID=@p0", Val(BranchID))
        TotalColumns = {"BookQuantity"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select w.BWBrWaName As Warehouse, q.ItemID, i.ItemName, " &
               "(Select Max(m.MName) From UnitsItems u Inner Join MainData m On m.MDCode=u.UnitID And m.MFrmValue=1 Where u.ItemID=q.ItemID And u.BranchID=q.BranchID And u.Qty=1) As Unit, " &
               "q.BatchNo, q.QuantityAv As BookQuantity From Quantity q Inner Join Items i On i.ItemID=q.ItemID Left Join BranchsAndWarehouse w On w.BWCode=q.WareHouseID " &
               "Where q.BranchID=@BranchID And (@Warehouse=0 Or q.WareHouseID=@Warehouse) Order By q.WareHouseID, q.ItemID, q.BatchNo"
    End Function
End Class
