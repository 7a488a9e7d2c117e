''' <summary>
''' Maintenance of the chart's balances in the branch for the financial year, opened (as a dialog) from the two
''' maintenance items of the main menu. Show lists the accounts whose posted balance (AccountBalance.BalanceDebit
''' and BalanceCredit) differs from what it is made of, and Mend writes what it is made of: with TyM "0" the sub
''' accounts against the lines of their posted journal entries, with TyM "1" the main accounts against the
''' balances of the accounts under them (mended from the lowest level up).
''' </summary>
Public Class FrmReportMentenChartAccount
    Inherits FrmReportBase

    Dim Clsmain As New ClsClasses
    ''' <summary>Which maintenance the menu asked for: "0" or "1".</summary>
    Public TyM As String = "0"
    Private ReadOnly PanelMend As New Panel
    Private WithEvents BtnMend As New Button

    Public Sub New()
        ' Callers look the open window up by this name (NOtOpen, ISMDIChiled).
        Me.Name = "FrmReportMentenChartAccount"
        Me.Text = "Maintenance of the chart's balances"
        ShowPeriod = False
        BtnMend.Name = "BtnMend"
        BtnMend.Text = "Mend"
        BtnMend.SetBounds(4, 4, 90, 26)
        PanelMend.Dock = DockStyle.Bottom
        PanelMend.Height = 34
        PanelMend.Controls.Add(BtnMend)
        Me.Controls.Add(PanelMend)
    End Sub

    ''' <summary>What the debit or credit of account b (an AccountBalance row) is made of, as a subquery.</summary>
    Private Function MadeOf(ByVal Column As String) As String
        If TyM = "1" Then
            Return "(Select isnull(Sum(c.Balance" & Column & "), 0) from AccountBalance c inner join TreeAccount ct on ct.AccID = c.AccID where ct.MainAccountNo = b.AccID and c.BranchID = b.BranchID and c.FinancialID = b.FinancialID)"
        End If
        Return "(Select isnull(Sum(d." & Column & "Local), 0) from MoveGaidDetails d inner join MoveGaid g on g.MoveID = d.MovementID where g.Done = 1 and d.AccID = b.AccID and g.BranchID = b.BranchID and g.FinancialID = b.FinancialID)"
    End Function

    Private Function Accounts() As String
        ' @From is the start of the financial year in use (the period is hidden).
        Return "from AccountBalance b inner join TreeAccount t on t.AccID = b.AccID where t.MainOrSub = " & If(TyM = "1", "0", "1") &
               " and b.BranchID = @BranchID and b.FinancialID = (Select Top 1 FinancialID from FinancialYear where BeginingFYGr <= @From and EndingFYGr >= @From)"
    End Function

    Protected Overrides Function ReportQuery() As String
        Return "Select * from (Select b.AccID, t.AccName, t.LevelAccount as AccLevel, b.BalanceDebit as Debit, b.BalanceCredit as Credit, " & MadeOf("Debit") & " as RightDebit, " & MadeOf("Credit") & " as RightCredit " &
               Accounts() & ") s where Debit <> RightDebit or Credit <> RightCredit Order By AccLevel Desc, AccID"
    End Function

    ''' <summary>Writes what each account shown is made of, from the lowest level up.</summary>
    Private Sub BtnMend_Click(sender As Object, e As EventArgs) Handles BtnMend.Click
        If TypeOf DGV.DataSource IsNot DataTable OrElse CType(DGV.DataSource, DataTable).Rows.Count = 0 Then
            MessageBox.Show(Clsmain.GetMsg("TxtAccountNameN"), Clsmain.GetMsg("HeaderRepN"))
            Exit Sub
        End If
        Try
            Using con As New SqlConnection(SqlConstring), cmd As New SqlCommand("", con)
                con.Open()
                For Each R As DataRow In CType(DGV.DataSource, DataTable).Rows
                    cmd.Parameters.Clear()
                    cmd.Parameters.AddWithValue("@AccID", R("AccID").ToString)
                    cmd.Parameters.AddWithValue("@BranchID", Val(BranchID))
                    cmd.Parameters.AddWithValue("@FinancialID", Val(FinancialID))
                    cmd.CommandText = "Select " & MadeOf("Debit") & ", " & MadeOf("Credit") & " from AccountBalance b where b.AccID = @AccID and b.BranchID = @BranchID and b.FinancialID = @FinancialID"
                    Dim Debit As Decimal = 0, Credit As Decimal = 0
                    Using Reader As SqlDataReader = cmd.ExecuteReader()
                        If Reader.Read Then Debit = Reader.GetValue(0) : Credit = Reader.GetValue(1)
                    End Using
                    cmd.CommandText = "Update AccountBalance set BalanceDebit = @Debit, BalanceCredit = @Credit where AccID = @AccID and BranchID = @BranchID and FinancialID = @FinancialID"
                    cmd.Parameters.AddWithValue("@Debit", Debit)
                    cmd.Parameters.AddWithValue("@Credit", Credit)
                    cmd.ExecuteNonQuery()
                Next
            End Using
            MessageBox.Show(Clsmain.GetMsg("Done"), Clsmain.GetMsg("HeaderRepN"))
            ShowReport()
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub
End Class
