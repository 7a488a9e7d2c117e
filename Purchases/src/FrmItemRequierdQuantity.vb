''' <summary>
''' The items to order (main menu Purchases → Requested quantity → by request point): the items of a request point
''' (Items.RequestPoint) whose stock in this branch (Quantity) has come down to it, with the quantity to request
''' (Items.RequestQuantity); a group narrows the list.
''' </summary>
Public Class FrmItemRequierdQuantity
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmItemRequierdQuantity"
        Me.Text = "Requested quantity by request point"
        ShowPeriod = False
        AddList("GroupID", "Group", "Select MDCode, MName From MainData Where MFrmValue=2")
        TotalColumns = {"RequestQuantity"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select i.ItemID, i.ItemName, isnull(q.Stock,0) As Stock, i.RequestPoint, i.RequestQuantity From Items i " &
               "Left Join (Select ItemID, Sum(QuantityAv) As Stock From Quantity Where BranchID=@BranchID Group By ItemID) q On q.ItemID=i.ItemID " &
               "Where i.RequestPoint>0 And isnull(q.Stock,0)<=i.RequestPoint And (@GroupID=0 Or i.MDCodeGroup=@GroupID) Order By i.ItemID"
    End Function
End Class
