''' <summary>
''' The employees' balances: each employee of the branch with the balance of the employee's account
''' (EmployeesDetails.AccID) for the financial year, as debit, credit and balance, and the totals. Opened from
''' the main menu.
''' </summary>
Public Class FrmReportAccountEmployment
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportAccountEmployment"
        Me.Text = "Employees' balances"
        ShowPeriod = False
        TotalColumns = {"Debit", "Credit", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select e.EmployeeCode, e.EmployeeNameA as EmployeeName, e.AccID, isnull(b.StartDebit, 0) + isnull(b.BalanceDebit, 0) as Debit, isnull(b.StartCredit, 0) + isnull(b.BalanceCredit, 0) as Credit, isnull(b.Balance, 0) as Balance " &
               "from EmployeesDetails e left join ViewChartOfAccount b on b.AccID = e.AccID and b.BranchID = e.BranchID and b.FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) " &
               "where e.BranchID = @BranchID Order By e.EmployeeCode"
    End Function
End Class
