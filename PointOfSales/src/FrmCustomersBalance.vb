''' <summary>
''' The customers' balances from their accounts' journal lines (ViewMovementsEntry): the opening (the year's opening
''' balance, AccountBalance, and the lines before the period), the debit and credit of the period and the balance at
''' its end.
''' </summary>
Public Class FrmCustomersBalance
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmCustomersBalance"
        Text = "Customers balance"
        AddList("Customer", "Customer", "SELECT ProviderCustomerID,PCName FROM ProviderCustomers where BranchID=@p0 and FrmValueCust=0", Val(BranchID))
        TotalColumns = {"Opening", "Debit", "Credit", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Const Year As String = "(Select f.FinancialID from FinancialYear f where f.BeginingFYGr<=@From and f.EndingFYGr>=@From)"
        Return "Select x.ProviderCustomerID,x.PCName,x.AccID,x.Opening,x.Debit,x.Credit,x.Opening+x.Debit-x.Credit as Balance from (" &
            "Select c.ProviderCustomerID,c.PCName,c.AccID," &
            "IsNull((Select Sum(b.StartDebit-b.StartCredit) from AccountBalance b where b.AccID=c.AccID and b.BranchID=c.BranchID and b.FinancialID in " & Year & "),0)" &
            "+IsNull((Select Sum(m.DebitLocal-m.CreditLocal) from ViewMovementsEntry m where m.AccID=c.AccID and m.BranchID=c.BranchID and m.FinancialID in " & Year & " and m.DateGr<@From),0) as Opening," &
            "IsNull((Select Sum(m.DebitLocal) from ViewMovementsEntry m where m.AccID=c.AccID and m.BranchID=c.BranchID and m.DateGr>=@From and m.DateGr<=@To),0) as Debit," &
            "IsNull((Select Sum(m.CreditLocal) from ViewMovementsEntry m where m.AccID=c.AccID and m.BranchID=c.BranchID and m.DateGr>=@From and m.DateGr<=@To),0) as Credit" &
            " from ProviderCustomers c where c.BranchID=@BranchID and c.FrmValueCust=0 and (@Customer=0 or c.ProviderCustomerID=@Customer)) x Order By x.ProviderCustomerID"
    End Function
End Class
