''' <summary>
''' The items out of stock (main menu Purchases reports → Order Lack Inventory): the items whose stock (Quantity) in
''' this branch, or in the warehouse chosen, is nothing or less, to be ordered.
''' </summary>
Public Class FrmOrderLackInventory
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmOrderLackInventory"
        Me.Text = "Items lacking in stock"
        ShowPeriod = False
        AddList("Warehouse", "Warehouse", "Select BWCode, BWBrWaName From BranchsAndWarehouse Where BWType=1")
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select q.ItemID, i.ItemName, w.BWBrWaName As Warehouse, Sum(q.QuantityAv) As Stock From Quantity q Left Join Items i On i.ItemID=q.ItemID " &
               "Left Join BranchsAndWarehouse w On w.BWCode=q.WareHouseID Where q.BranchID=@BranchID And (@Warehouse=0 Or q.WareHouseID=@Warehouse) " &
               "Group By q.ItemID, i.ItemName, w.BWBrWaName Having Sum(q.QuantityAv)<=0 Order By q.ItemID"
    End Function
End Class
