''' <summary>
''' The movement of one item in every branch: every document line of it, by branch and date.
''' </summary>
Public Class FrmAllMovementItems
    Inherits FrmItemMovement

    Public Sub New()
        MyBase.New()
        Name = "FrmAllMovementItems"
        Text = "All Movement Items"
        ItemSql = "Select BranchID,DateGr,InvoiceID,FrmValue,WarehouseID,UnitID,Quantity,Price,NetDetails,BatchNo from ViewAllInvoice_InvoiceDetails where ItemID=@ItemID order by BranchID,DateGr,InvoiceID"
    End Sub
End Class
