''' <summary>
''' The movement of the item handed over in ModInventory.ItemNo (set before the screen is created, and cleared
''' here so a later opening from the main menu starts without it), in this branch.
''' </summary>
Public Class FrmMovementItems
    Inherits FrmItemMovement

    Public Sub New()
        MyBase.New()
        Name = "FrmMovementItems"
        Text = "Movement Items"
        ItemSql = "Select DateGr,InvoiceID,FrmValue,WarehouseID,UnitID,Quantity,Price,NetDetails,BatchNo from ViewAllInvoice_InvoiceDetails where ItemID=@ItemID and BranchID=@BranchID order by DateGr,InvoiceID"
        ItemID = ItemNo
        ItemNo = ""
    End Sub
End Class
