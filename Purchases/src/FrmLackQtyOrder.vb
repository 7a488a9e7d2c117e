''' <summary>
''' The quantities still lacking on the purchase orders (main menu Purchases → Lack Qty Order): each item of the
''' period's purchase orders (AllInvoices.FrmValue 11) beside what the purchase invoices made on that order
''' (FrmValue 12, OrderPurchase the order's number) brought in, listed while some is still to come; a supplier
''' narrows the orders.
''' </summary>
Public Class FrmLackQtyOrder
    Inherits FrmReportBase

    Public Sub New()
        Me.Name = "FrmLackQtyOrder"
        Me.Text = "Lacking quantities of the purchase orders"
        AddList("Supplier", "Supplier", "Select ProviderCustomerID, PCName From ProviderCustomers Where BranchID=@p0 And FrmValueCust=1", Val(BranchID))
        TotalColumns = {"Remaining"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select o.OrderNo, o.DateGr, o.ItemID, i.ItemName, o.Ordered, isnull(r.Received,0) As Received, o.Ordered-isnull(r.Received,0) As Remaining From " &
               "(Select a.InvoiceID As OrderNo, a.DateGr, a.FinancialID, d.ItemID, Sum(d.Quantity) As Ordered From AllInvoicesDetails d Inner Join AllInvoices a On a.InvoiceCode=d.InvoiceCode " &
               "Where a.FrmValue=11 And a.BranchID=@BranchID And a.DateGr Between @From And @To And (@Supplier=0 Or a.PrCuID=@Supplier) Group By a.InvoiceID, a.DateGr, a.FinancialID, d.ItemID) o " &
               "Left Join (Select b.OrderPurchase, b.FinancialID, x.ItemID, Sum(x.Quantity) As Received From AllInvoicesDetails x Inner Join AllInvoices b On b.InvoiceCode=x.InvoiceCode " &
               "Where b.FrmValue=12 And b.BranchID=@BranchID Group By b.OrderPurchase, b.FinancialID, x.ItemID) r On r.OrderPurchase=o.OrderNo And r.FinancialID=o.FinancialID And r.ItemID=o.ItemID " &
               "Left Join Items i On i.ItemID=o.ItemID Where o.Ordered-isnull(r.Received,0)>0 Order By o.OrderNo, o.ItemID"
    End Function
End Class
