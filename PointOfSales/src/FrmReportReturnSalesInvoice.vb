''' <summary>
''' The sales returns (FrmValue 10) of the period, with the invoice each returns (ReturnInvoiceID), their customer
''' and their totals.
''' </summary>
Public Class FrmReportReturnSalesInvoice
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmReportReturnSalesInvoice"
        Text = "Sales returns"
        ' The chosen customer feeds @Customer in the query, where a value of 0 lists the returns
        ' of every customer.
        AddList("Customer", "Customer", "SELECT ProviderCustomerID,PCName FROM ProviderCustomers where BranchID=@p0 and FrmValueCust=0", Val(BranchID))
        TotalColumns = {"TotalInv", "DiscountInv", "TaxAmount", "NetInv"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' The left join keeps returns with no matching customer of the same branch, and IsNull
        ' then shows the name stored on the return itself.
        Return "Select a.InvoiceID,a.DateGr,a.ReturnInvoiceID,a.PrCuID,IsNull(c.PCName,a.CustomerName) as PCName,a.PayType,a.TotalInv,a.DiscountInv,a.TaxAmount,a.NetInv" &
            " from AllInvoices a Left Join ProviderCustomers c on c.ProviderCustomerID=a.PrCuID and c.BranchID=a.BranchID" &
            " where a.BranchID=@BranchID and a.FrmValue=10 and a.DateGr>=@From and a.DateGr<=@To and (@Customer=0 or a.PrCuID=@Customer)" &
            " Order By a.DateGr,a.InvoiceID"
    End Function
End Class
