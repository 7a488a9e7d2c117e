''' <summary>
''' The accounts' movements in the period: for each account of the branch's journal lines dated in the period,
''' the total debit, the total credit and their balance, and the totals. Opened from the main menu.
''' </summary>
Public Class FrmMovementsBalance
    Inherits FrmReportBase

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmMovementsBalance"
        Me.Text = "Accounts' movements"
        TotalColumns = {"Debit", "Credit", "Balance"}
    End Sub

    Protected Overrides Function ReportQuery() As String
        Return "Select v.AccID, t.AccName, Sum(v.DebitLocal) as Debit, Sum(v.CreditLocal) as Credit, Sum(v.DebitLocal) - Sum(v.CreditLocal) as Balance " &
               "from ViewMovementsEntry v left join TreeAccount t on t.AccID = v.AccID " &
               "where v.BranchID = @BranchID and v.DateGr >= @From and v.DateGr <= @To Group By v.AccID, t.AccName Order By v.AccID"
    End Function
End Class
