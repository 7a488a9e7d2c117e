''' <summary>
''' Purchases by warehouse (main menu item TSPurchaseWarehousePeriod): the purchase invoices' lines of the period summed by the line's warehouse.
''' </summary>
Public Class TSPurchaseWarehousePeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseWarehousePeriod", "Purchases by warehouse", "d.WarehouseID", "n.BWBrWaName", "Left Join BranchsAndWarehouse n On n.BWCode=d.WarehouseID")
    End Sub
End Class
