''' <summary>
''' Purchases by type (main menu item TSPurchaseTypePeriod): the purchase invoices' lines of the period summed by the invoice's type (PayType: 0 cash, 1 credit, the purchase invoice's list).
''' </summary>
Public Class TSPurchaseTypePeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseTypePeriod", "Purchases by type", "a.PayType", "Case a.PayType When 0 Then N'نقدي' Else N'آجل' End", "")
    End Sub
End Class
