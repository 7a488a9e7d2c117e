''' <summary>
''' The opening balances of the sub accounts in the branch for the financial year (AccountBalance.StartDebit
''' and StartCredit): Show lists the accounts, of one account or all, the balances are typed in the grid and
''' Save writes the changed ones, carrying the change to the account's main accounts as the posting code carries
''' the posted amounts. Opened from the main menu and from the customer card, which hands over the customer's
''' account.
''' </summary>
Public Class FrmOpeningBalance
    Inherits FrmAccountsEditBase

    ''' <summary>The account whose opening balance is shown.</summary>
    Public AccRID As String = ""

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmOpeningBalance"
        Me.Text = "Opening balances"
        TotalColumns = {"StartDebit", "StartCredit"}
        ' Only the balances are typed in.
        EditColumns = {"StartDebit", "StartCredit"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "Select AccID, AccName, MainAccountNo, StartDebit, StartCredit from ViewChartOfAccount " &
               "where MainOrSub = 1 and BranchID = @BranchID and FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From) " &
               "and (@AccID = '' or AccID = @AccID) Order By AccID"
    End Function

    Protected Overrides Function HandedAccount() As String
        Return AccRID
    End Function

    ''' <summary>Carries the change of the balances to the account, then to each main account above it, up to the
    ''' root (main account "0").</summary>
    Protected Overrides Sub SaveRow(ByVal Cmd As SqlCommand, ByVal R As DataRow)
        Dim Debit As Decimal = Val(R("StartDebit").ToString) - Val(R("StartDebit", DataRowVersion.Original).ToString)
        Dim Credit As Decimal = Val(R("StartCredit").ToString) - Val(R("StartCredit", DataRowVersion.Original).ToString)
        Dim AccID As String = R("AccID").ToString
        While AccID <> "" AndAlso AccID <> "0"
            Cmd.Parameters.Clear()
            Cmd.CommandText = "Update AccountBalance set StartDebit = StartDebit + @Debit, StartCredit = StartCredit + @Credit where AccID = @AccID and BranchID = @BranchID and FinancialID = @FinancialID"
            Cmd.Parameters.AddWithValue("@Debit", Debit)
            Cmd.Parameters.AddWithValue("@Credit", Credit)
            Cmd.Parameters.AddWithValue("@AccID", AccID)
            Cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
            Cmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
            Cmd.ExecuteNonQuery()
            Cmd.CommandText = "Select isnull(Max(MainAccountNo), '') from TreeAccount where AccID = @AccID"
            AccID = Cmd.ExecuteScalar().ToString
        End While
    End Sub
End Class
