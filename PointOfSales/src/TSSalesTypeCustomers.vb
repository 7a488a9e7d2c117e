''' <summary>
''' The sales of each customer in the period: the net of the sales invoices (FrmValue 9), of the sales returns (10)
''' and what is left, by the invoices' totals; a cash sale without a customer card goes under its customer's name.
''' </summary>
Public Class TSSalesTypeCustomers
    Inherits FrmReportBase

    Public Sub New()
        Name = "TSSalesTypeCustomers"
        Text = "Sales by customer"
        AddList("Customer", "Customer", "SELECT ProviderCustomerID,PCName FROM ProviderCustomers where BranchID=@p0 and FrmValueCust=0", Val(BranchID))
        TotalColumns = {"Sales", "Returns", "Net"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select a.PrCuID,IsNull(c.PCName,a.CustomerName) as PCName,Sum(Case When a.FrmValue=9 then a.NetInv else 0 End) as Sales," &
            "Sum(Case When a.FrmValue=10 then a.NetInv else 0 End) as Returns,Sum(Case When a.FrmValue=9 then a.NetInv else -1*a.NetInv End) as Net" &
            " from AllInvoices a Left Join ProviderCustomers c on c.ProviderCustomerID=a.PrCuID and c.BranchID=a.BranchID" &
            " where a.BranchID=@BranchID and a.FrmValue in (9,10) and a.DateGr>=@From and a.DateGr<=@To and (@Customer=0 or a.PrCuID=@Customer)" &
            " Group By a.PrCuID,IsNull(c.PCName,a.CustomerName) Order By a.PrCuID"
    End Function
End Class
