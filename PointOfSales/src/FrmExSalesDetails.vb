''' <summary>
''' The sales expenses of the period line by line, as the sales invoices' expenses screen (FrmExpeesSales) saves
''' them (ExpensesPurchase_Sales, TypeFrm 9, against the invoice's InvoiceCode): the invoice, the expense account,
''' the paying account, the amount and its tax.
''' </summary>
Public Class FrmExSalesDetails
    Inherits FrmReportBase

    Public Sub New()
        Name = "FrmExSalesDetails"
        Text = "Sales expenses details"
        AddList("Account", "Expense", "SELECT AccID,AccName FROM TreeAccount where AccID in (Select AccIDExp from ExpensesPurchase_Sales where TypeFrm=9 and BranchID=@p0)", Val(BranchID))
        TotalColumns = {"Amount", "TaxAmountExp"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select a.InvoiceID,e.DateGr,e.AccIDExp,t.AccName,e.AccID,e.Amount,e.TaxAmountExp,e.Notes" &
            " from ExpensesPurchase_Sales e Left Join AllInvoices a on a.InvoiceCode=e.InvoiceID Left Join TreeAccount t on t.AccID=e.AccIDExp" &
            " where e.TypeFrm=9 and e.BranchID=@BranchID and e.DateGr>=@From and e.DateGr<=@To and (@Account='0' or e.AccIDExp=@Account)" &
            " Order By e.DateGr,a.InvoiceID"
    End Function
End Class
