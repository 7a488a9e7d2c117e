''' <summary>
''' The items to order by their sales (main menu Purchases → Requested quantity → by sales movement): the quantity of
''' each item sold on the period's sales invoices (AllInvoices.FrmValue 9) of this branch beside its stock (Quantity);
''' an item sold beyond its stock is listed with the difference to request.
''' </summary>
Public Class FrmItemRequierdQuantityMoveSales
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmItemRequierdQuantityMoveSales"
        Me.Text = "Requested quantity by sales movement"
        TotalColumns = {"Required"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select s.ItemID, i.ItemName, s.Sold, isnull(q.Stock,0) As Stock, s.Sold-isnull(q.Stock,0) As Required From " &
               "(Select d.ItemID, Sum(d.Quantity) As Sold From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode " &
               "Where a.FrmValue=9 And a.BranchID=@BranchID And a.DateGr Between @From And @To Group By d.ItemID) s " &
               "Left Join (Select ItemID, Sum(QuantityAv) As Stock From Quantity Where BranchID=@BranchID Group By ItemID) q On q.ItemID=s.ItemID " &
               "Left Join Items i On i.ItemID=s.ItemID Where s.Sold>isnull(q.Stock,0) Order By s.ItemID"
    End Function
End Class
