''' <summary>
''' The sales of each item in the period: what was sold (sales invoices, FrmValue 9), what came back (sales returns,
''' 10) and the net, by the invoices' lines (net of each line's discount, with its tax).
''' </summary>
Public Class TSSalesTypeItems
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypeItems"
        Text = "Sales by item"
        AddList("Item", "Item", "SELECT ItemID,ItemName FROM Items")
        TotalColumns = {"Qty", "Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select d.ItemID,i.ItemName,Sum(Case When a.FrmValue=9 then d.Quantity else -1*d.Quantity End) as Qty," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else 0 End) as Sales,Sum(Case When a.FrmValue=10 then d.NetDetails else 0 End) as Returns," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else -1*d.NetDetails End) as Net" &
            " from AllInvoicesDetails d Inner Join AllInvoices a on a.InvoiceCode=d.InvoiceCode Left Join Items i on i.ItemID=d.ItemID" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Item='0' or d.ItemID=@Item)" &
            " Group By d.ItemID,i.ItemName Order By d.ItemID"
    End Function
End Class
