''' <summary>
''' Purchases by company (main menu item TSPurchaseCompanisPeriod): the purchase invoices' lines of the period summed by the item's company (MDCodeGroup1, MainData list 6).
''' </summary>
Public Class TSPurchaseCompanisPeriod
    Inherits FrmPurchasesByPeriod

    Public Sub New()
        MyBase.New("TSPurchaseCompanisPeriod", "Purchases by company", "i.MDCodeGroup1", "n.MName", "Left Join MainData n On n.MDCode=i.MDCodeGroup1 And n.MFrmValue=6")
    End Sub
End Class
