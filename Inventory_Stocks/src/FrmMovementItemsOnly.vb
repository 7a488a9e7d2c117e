''' <summary>
''' The movement of one item in this branch: every document line of it, by date.
''' </summary>
Public Class FrmMovementItemsOnly
    Inherits FrmItemMovement

    Public Sub New()
        MyBase.New()
        Name = "FrmMovementItemsOnly"
        Text = "Movement Items Only"
        ItemSql = "Select DateGr,InvoiceID,FrmValue,WarehouseID,UnitID,Quantity,Price,NetDetails,BatchNo from ViewAllInvoice_InvoiceDetails where ItemID=@ItemID and BranchID=@BranchID order by DateGr,InvoiceID"
    End Sub
End Class
