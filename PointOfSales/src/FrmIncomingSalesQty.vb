''' <summary>
''' The quantities each item brought in through sales in the period: sold (sales invoices, FrmValue 9), returned
''' (sales returns, 10), the net quantity and its net amount, by the invoices' lines.
''' </summary>
Public Class FrmIncomingSalesQty
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmIncomingSalesQty"
        Text = "Incoming sales quantities"
        TotalColumns = {"QtySold", "QtyReturned", "NetQty", "NetAmount"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select d.ItemID,i.ItemName,Sum(Case When a.FrmValue=9 then d.Quantity else 0 End) as QtySold," &
            "Sum(Case When a.FrmValue=10 then d.Quantity else 0 End) as QtyReturned,Sum(Case When a.FrmValue=9 then d.Quantity else -1*d.Quantity End) as NetQty," &
            "Sum(Case When a.FrmValue=9 then d.NetDetails else -1*d.NetDetails End) as NetAmount" &
            " from AllInvoicesDetails d Inner Join AllInvoices a on a.InvoiceCode=d.InvoiceCode Left Join Items i on i.ItemID=d.ItemID" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To Group By d.ItemID,i.ItemName Order By d.ItemID"
    End Function
End Class
