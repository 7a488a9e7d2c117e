''' <summary>
''' The sales expenses of the period summed by expense account, as the sales invoices' expenses screen
''' (FrmExpeesSales) saves them (ExpensesPurchase_Sales, TypeFrm 9).
''' </summary>
Public Class FrmExSalesTotal
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmExSalesTotal"
        Text = "Sales expenses total"
        TotalColumns = {"Amount", "TaxAmountExp"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select e.AccIDExp,t.AccName,Count(*) as Lines,Sum(e.Amount) as Amount,Sum(e.TaxAmountExp) as TaxAmountExp" &
            " from ExpensesPurchase_Sales e Left Join TreeAccount t on t.AccID=e.AccIDExp" &
            " where e.TypeFrm=9 and e.BranchID=@BranchID and e.DateGr>=@From and e.DateGr<=@To Group By e.AccIDExp,t.AccName Order By e.AccIDExp"
    End Function
End Class
