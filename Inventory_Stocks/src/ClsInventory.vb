''' <summary>
''' The Inventory_Stocks part as the main screen holds it (MainMDI creates one with the other parts'
''' classes).
''' </summary>
Public Class ClsInventory
End Class
