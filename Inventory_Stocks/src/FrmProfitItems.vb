''' <summary>
''' The profit on one item in this branch: each sale (FrmValue 9) and sales return (FrmValue 10) line with its net, its cost (quantity times cost price) and the difference, a return counted negative.
''' </summary>
Public Class FrmProfitItems
    Inherits FrmItemMovement

    Public Sub New()
        MyBase.New()
        Name = "FrmProfitItems"
        Text = "Profit Items"
        ItemSql = "Select DateGr,InvoiceID,FrmValue,Quantity,Price,CostPrice,NetDetails,Quantity*CostPrice as Cost,(NetDetails-Quantity*CostPrice)*(case when FrmValue=10 then -1 else 1 end) as Profit from ViewProfitItems where ItemID=@ItemID and BranchID=@BranchID and FrmValue in (9,10) order by DateGr,InvoiceID"
    End Sub
End Class
