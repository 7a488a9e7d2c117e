''' <summary>
''' Purchases by item (main menu item TSPurchaseItemsPeriod): the purchase invoices' lines of the period summed by item.
''' </summary>
Public Class TSPurchaseItemsPeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseItemsPeriod", "Purchases by item", "d.ItemID", "i.ItemName", "")
    End Sub
End Class
