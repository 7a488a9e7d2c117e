''' <summary>
''' The balances of the chart's sub accounts in the branch for the financial year (AccountBalance, which the
''' opening balances and the posting code keep): opening debit and credit, the posted debit and credit and the
''' balance, and their totals. Opened from the main menu.
''' </summary>
Public Class FrmAccountFlowChartBalance
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmAccountFlowChartBalance"
        Me.Text = "Balances of the chart of accounts"
        ShowPeriod = False
        TotalColumns = {"StartDebit", "StartCredit", "Debit", "Credit", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select AccID, AccName, MainAccountNo as MainAccount, StartDebit, StartCredit, BalanceDebit as Debit, BalanceCredit as Credit, Balance " &
               "from ViewChartOfAccount where MainOrSub = 1 and BranchID = @BranchID and FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) Order By AccID"
    End Function
End Class
