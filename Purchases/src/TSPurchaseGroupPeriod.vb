''' <summary>
''' Purchases by group (main menu item TSPurchaseGroupPeriod): the purchase invoices' lines of the period summed by the item's group (MDCodeGroup, MainData list 2).
''' </summary>
Public Class TSPurchaseGroupPeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseGroupPeriod", "Purchases by group", "i.MDCodeGroup", "n.MName", "Left Join MainData n On n.MDCode=i.MDCodeGroup And n.MFrmValue=2")
    End Sub
End Class
