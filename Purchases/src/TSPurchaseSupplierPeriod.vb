''' <summary>
''' Purchases by supplier (main menu item TSPurchaseSupplierPeriod): the purchase invoices' lines of the period summed by supplier (the invoice's PrCuID).
''' </summary>
Public Class TSPurchaseSupplierPeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseSupplierPeriod", "Purchases by supplier", "a.PrCuID", "n.PCName", "Left Join ProviderCustomers n On n.ProviderCustomerID=a.PrCuID And n.BranchID=a.BranchID And n.FrmValueCust=1")
    End Sub
End Class
