''' <summary>
''' The balance sheet (the general budget): the sub accounts of the final account "balance sheet"
''' (TreeAccount.MainFinalAccount 2) with their balance in the branch for the financial year, as a debit or a
''' credit balance, and the totals of each side. Opened from the main menu.
''' </summary>
Public Class FrmBedgetGeneralAccountNew
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmBedgetGeneralAccountNew"
        Me.Text = "Balance sheet"
        ShowPeriod = False
        TotalColumns = {"DebitBalance", "CreditBalance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select AccID, AccName, MainAccountNo as MainAccount, Case When Balance > 0 Then Balance Else 0 End as DebitBalance, Case When Balance < 0 Then -Balance Else 0 End as CreditBalance " &
               "from ViewChartOfAccount where MainOrSub = 1 and MainFinalAccount = 2 and BranchID = @BranchID and FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) Order By AccID"
    End Function
End Class
