''' <summary>
''' The funds' balances: each fund of the branch (MainData, MFrmValue 0) with the balance of its account
''' (MAccID) for the financial year, as debit, credit and balance, and the totals. Opened from the main menu.
''' </summary>
Public Class FrmAccountFundBalance
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmAccountFundBalance"
        Me.Text = "Funds' balances"
        ShowPeriod = False
        TotalColumns = {"Debit", "Credit", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select f.MDCode as FundNo, f.MName as Fund, f.MAccID as AccID, isnull(b.StartDebit, 0) + isnull(b.BalanceDebit, 0) as Debit, isnull(b.StartCredit, 0) + isnull(b.BalanceCredit, 0) as Credit, isnull(b.Balance, 0) as Balance " &
               "from MainData f left join ViewChartOfAccount b on b.AccID = Cast(f.MAccID as nvarchar(50)) and b.BranchID = f.MBranchID and b.FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) " &
               "where f.MFrmValue = '0' and f.MBranchID = @BranchID Order By f.MDCode"
    End Function
End Class
