''' <summary>
''' Purchases by class (main menu item TSPurchaseClassPeriod): the purchase invoices' lines of the period summed by the item's class (MDCodeGroup2, MainData list 17).
''' </summary>
Public Class TSPurchaseClassPeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseClassPeriod", "Purchases by class", "i.MDCodeGroup2", "n.MName", "Left Join MainData n On n.MDCode=i.MDCodeGroup2 And n.MFrmValue=17")
    End Sub
End Class
