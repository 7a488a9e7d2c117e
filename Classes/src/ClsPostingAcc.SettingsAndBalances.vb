' Loads account-mapping settings into lookup collections, groups invoice lines by their resolved
' account, and adds posted amounts to trial-balance and account-balance totals. GetAllSetting must
' fill objSettAcc, objSettAccSer and objSettAccEx before GetMainAccIdByTypeItems or
' FillInvoiceItemsAccTable read them. UpdateTrail posts one amount to an account, then to its main
' account, and keeps climbing the chain of main accounts. Journal headers are kept in step with
' their detail lines by UPDATERECORDGAIDDEBITORCREDIT and flagged as done by UpdateGaidPosting.
' Each public method opens its own connection from SqlConstring.
Imports System.Data.SqlClient
Imports System.Windows.Forms

Partial Public Class ClsPostingAcc

    Sub UPDATERECORDGAIDDEBITORCREDIT(ByVal GID As String, Optional ByVal branchId As String = "")
        If GID = "" Then Exit Sub
        If branchId = "" Then branchId = BranchID
        Dim sqlconn As New SqlConnection
        sqlconn.ConnectionString = SqlConstring
        If sqlconn.State = ConnectionState.Closed Then sqlconn.Open()
        Try
            ' Any error from the recalculation is swallowed here and in the helper, so the caller
            ' never learns that the header totals were left stale.
            UPDATERECORDGAIDDEBITORCREDITOnConnection(GID, branchId, sqlconn)
        Catch ex As Exception
        End Try
        sqlconn.Close()
    End Sub

    ''' <summary>
    ''' Runs on a connection the caller has already opened and still owns; the helper does not close
    ''' it.
    ''' </summary>
    Private Sub UPDATERECORDGAIDDEBITORCREDITOnConnection(ByVal gaidId As String, ByVal branchId As String, ByVal conn As SqlConnection)
        If gaidId = "" Then Exit Sub

        Try
            ' Both header totals are recomputed from every detail row whose MovementID matches, so
            ' repeating the call gives the same result. If the header has no detail rows, SUM
            ' returns NULL.
            Using sqlCmd As New SqlCommand("Update MoveGaid set  DebitGaid=(SELECT SUM(DebitLocal) FROM MoveGaidDetails WHERE MoveGaidDetails.MovementID=MoveGaid.MoveID),CreditGaid=(SELECT SUM(CreditLocal) FROM MoveGaidDetails WHERE MoveGaidDetails.MovementID=MoveGaid.MoveID) where MoveID=@MoveID and BranchID=@BranchID", conn)
                sqlCmd.CommandType = CommandType.Text
                sqlCmd.Parameters.AddWithValue("@MoveID", gaidId)
                sqlCmd.Parameters.AddWithValue("@BranchID", branchId)
                sqlCmd.ExecuteNonQuery()
            End Using
        Catch ex As Exception

        End Try
    End Sub
    Sub GetAllSetting()

        Dim sqlconn As New SqlConnection
        Dim dr As SqlDataReader = Nothing
        Try
            sqlconn.ConnectionString = SqlConstring
            Dim sqlcmd As New SqlCommand
            sqlcmd.Connection = sqlconn
            If sqlconn.State = ConnectionState.Closed Then sqlconn.Open()

            ' The CASE replaces a service or extra account of '0' with the row's main AccountID.
            ' For example, AccountValue 5 with AccountID 120 and AccounSerID '0' sets
            ' objSettAccSer(5) to 120.
            sqlcmd.CommandText = "SELECT AccountValue,AccountID,Case When AccounSerID='0' then AccountID else AccounSerID end as AccounSerID,Case When AccounExtID='0' then AccountID else AccounExtID end as AccounExtID  FROM MainAccCompany"
            dr = sqlcmd.ExecuteReader

            While dr.Read

                ' A NULL account is stored as 0, so a later lookup returns "0" instead of failing.
                If IsDBNull(dr("AccountID")) Then
                    objSettAcc(dr("AccountValue")) = 0
                Else
                    objSettAcc(dr("AccountValue")) = dr("AccountID").ToString
                End If
                If IsDBNull(dr("AccounSerID")) Then
                    objSettAccSer(dr("AccountValue")) = 0
                Else
                    objSettAccSer(dr("AccountValue")) = dr("AccounSerID").ToString
                End If

                If IsDBNull(dr("AccounExtID")) Then
                    objSettAccEx(dr("AccountValue")) = 0
                Else
                    objSettAccEx(dr("AccountValue")) = dr("AccounExtID").ToString
                End If

            End While

            sqlcmd.Dispose()
            dr.Close()
            sqlconn.Close()
        Catch ex As Exception
            ' The exception is rethrown; Finally still closes the reader and the connection.
            Throw
        Finally
            If dr IsNot Nothing Then dr.Close()
            sqlconn.Close()
        End Try

    End Sub


    Private Function GetMainAccIdByTypeItems(ByVal accountValue As String, ByVal typeItems As Object) As String
        ' Val turns text that is not numeric into 0. A type of 1 reads the service map, 6 reads
        ' the extra map, and any other value reads the general map. For example, accountValue "5"
        ' with TypeItems "6" returns objSettAccEx(5).
        Dim accValue As Integer = Val(accountValue)
        Dim type As Integer = Val(typeItems.ToString)
        If type = 1 Then
            Return objSettAccSer(accValue).ToString
        ElseIf type = 6 Then
            Return objSettAccEx(accValue).ToString
        Else
            Return objSettAcc(accValue).ToString
        End If
    End Function
    Private Sub FillInvoiceItemsAccTable(accountValue As String)
        Try
            ' The table is rebuilt on each call, so rows from the previous invoice are discarded.
            TableItemsAcc = New DataTable
            TableItemsAcc.Columns.Add("AccID", GetType(String))
            TableItemsAcc.Columns.Add("Net", GetType(Decimal))

            ' Invoice lines are summed per resolved account, giving one row per account. GroupBy
            ' reads every row on first enumeration, so a Net that Decimal.Parse rejects stops the
            ' posting of the invoice.
            Dim groupedData = TbI.AsEnumerable().GroupBy(Function(row) GetMainAccIdByTypeItems(accountValue, row("TypeItems").ToString()), Function(row) Decimal.Parse(row("Net").ToString()))
            For Each group In groupedData
                ' For example, lines of type 1 with Net 10 and 15 and a line of type 0 with Net 5
                ' give a single row of 30 when the service account fell back to the main account.
                ' If the accounts differ, they give two rows, 25 and 5.
                TableItemsAcc.Rows.Add(group.Key.ToString(), group.Sum(Function(netVal) netVal))
            Next

        Catch ex As Exception
            Throw

        End Try

    End Sub
    Sub UpdateGaidPosting(ByVal MoveID As String, ByVal branchId As String)

        Dim sqlconn As New SqlConnection
        Try
            Dim sqlcmd As New SqlCommand
            sqlconn.ConnectionString = SqlConstring
            sqlcmd.Connection = sqlconn
            sqlconn.Open()
            ' Only the header matching the branch, the current FinancialID and the MoveID is
            ' flagged. Errors are shown to the user, not thrown.
            sqlcmd.CommandText = "Update MoveGaid set  Done='True'  where BranchID=@BranchID and FinancialID=@FinancialID and MoveID=@MoveID"
            sqlcmd.Parameters.AddWithValue("@BranchID", branchId)
            sqlcmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            sqlcmd.Parameters.AddWithValue("@MoveID", MoveID)
            sqlcmd.ExecuteNonQuery()
            sqlcmd.Dispose()
            sqlconn.Close()
        Catch ex As Exception
            MessageBox.Show(ex.ToString, Clsmain.GetMsg("HeaderRepN"))
        Finally
            sqlconn.Close()
        End Try


    End Sub

    ''' <summary>
    ''' Declares no return value. Each pass adds the amounts to one account, then replaces the
    ''' account with its main account. The loop ends on an empty account, when nothing was written,
    ''' when the main account resolves to "0" or empty, or on an error.
    ''' </summary>
    Function UpdateTrail(AccID As String, DateTrans As String, Debit As String, Credit As String, CostCenterIDR As String, ByVal branchId As String)

        Dim MainId As String = 0
        Dim GID As String = AccID
        Dim Flag As Integer = 0
        Dim Result As Integer = 0
        While Flag = 0
            Dim sqlconn As New SqlConnection
            sqlconn.ConnectionString = SqlConstring
            If sqlconn.State = ConnectionState.Closed Then sqlconn.Open()
            Dim sqlcmd As New SqlCommand
            sqlcmd.Connection = sqlconn
            sqlcmd.CommandType = CommandType.Text
            Try

                ' An empty account shows a message with the date and stops before anything is
                ' written.
                If Gid = "" Then
                    MessageBox.Show(Clsmain.GetMsg("NotAccountsEmpty") & DateTrans, Clsmain.GetMsg("HeaderRepN"))
                    Flag = 1
                    sqlcmd.Dispose()
                    sqlconn.Close()
                    Exit While
                End If

                sqlcmd.Parameters.Clear()
                ' Trial-balance rows are keyed by account, branch, financial year, date and cost
                ' center. The amounts are added to the existing totals.
                sqlcmd.CommandText = "Update  [dbo].[TrialBal] Set [Debit]=Debit+@Debit ,[Credit]=Credit+@Credit where  AccID=@AccID  and BranchID=@BranchID and FinancialID=@FinancialID and DateGr=@DateGr and CostCenterID=@CostCenterID"
                sqlcmd.Parameters.AddWithValue("@Debit", Debit)
                sqlcmd.Parameters.AddWithValue("@Credit", Credit)
                sqlcmd.Parameters.AddWithValue("@AccID", Gid)
                sqlcmd.Parameters.AddWithValue("@BranchID", branchId)
                sqlcmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                sqlcmd.Parameters.AddWithValue("@DateGr", DateTrans)
                sqlcmd.Parameters.AddWithValue("@CostCenterID", CostCenterIDR)
                Result = sqlcmd.ExecuteNonQuery()

                ' An update that touched zero rows means no row exists yet for that key, so a new
                ' row is inserted with these amounts.
                If Result = 0 Then
                    sqlcmd.Parameters.Clear()
                    sqlcmd.CommandText = "Insert  [dbo].[TrialBal] ([BranchID],[FinancialID] ,[AccID] ,[DateGr]  ,[Debit] ,[Credit],[CostCenterID])values (@BranchID,@FinancialID,@AccID,@DateGr,@Debit,@Credit,@CostCenterID)"
                    sqlcmd.Parameters.AddWithValue("@BranchID", branchId)
                    sqlcmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                    sqlcmd.Parameters.AddWithValue("@AccID", Gid)
                    sqlcmd.Parameters.AddWithValue("@DateGr", DateTrans)
                    sqlcmd.Parameters.AddWithValue("@Debit", Debit)
                    sqlcmd.Parameters.AddWithValue("@Credit", Credit)
                    sqlcmd.Parameters.AddWithValue("@CostCenterID", CostCenterIDR)
                    Result = sqlcmd.ExecuteNonQuery()
                End If

                sqlcmd.Parameters.Clear()
                sqlcmd.CommandText = " Update  [dbo].[AccountBalance] Set [BalanceCredit]=BalanceCredit+@BalanceCredit ,[BalanceDebit]=BalanceDebit+@BalanceDebit  where AccID=@AccID  and BranchID=@BranchID and FinancialID=@FinancialID"
                ' Val converts the amount strings here, so text that is not numeric adds 0 to the
                ' balances.
                sqlcmd.Parameters.AddWithValue("@BalanceCredit", Val(Credit))
                sqlcmd.Parameters.AddWithValue("@BalanceDebit", Val(Debit))
                sqlcmd.Parameters.AddWithValue("@AccID", Gid)
                sqlcmd.Parameters.AddWithValue("@BranchID", branchId)
                sqlcmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                Result = sqlcmd.ExecuteNonQuery()

                ' The insert reuses the parameters still held from the update above and only adds
                ' @MainAccountNo. This is why Parameters.Clear is not called before it. New
                ' balances start with zero opening debit and credit.
                If Result = 0 Then
                    sqlcmd.CommandText = "INSERT INTO [AccountBalance]([AccID],[FinancialID],[BranchID],[StartDebit],[StartCredit],[BalanceDebit],[BalanceCredit],[MainAccountNo]) VALUES(@AccID,@FinancialID,@BranchID,0,0,@BalanceDebit,@BalanceCredit,@MainAccountNo)"
                    sqlcmd.Parameters.AddWithValue("@MainAccountNo", Clsmain.GetMainNo(Gid))
                    Result = sqlcmd.ExecuteNonQuery()
                End If


                ' Result here comes only from the AccountBalance step.
                If Result > 0 Then
                    MainId = Clsmain.GetMainNo(Gid)
                    ' An empty main number shows a message with the original account and becomes
                    ' 0, which ends the loop.
                    If MainId = "" Then
                        MessageBox.Show(Clsmain.GetMsg("NotMainAccounts") & " = " & AccID, Clsmain.GetMsg("HeaderRepN"))
                        MainId = 0
                    End If
                    ' The next pass posts the same Debit and Credit to the main account.
                    Gid = MainId

                    If Gid = "0" Then
                        Flag = 1
                    Else
                        Flag = 0
                    End If
                End If

                If Result = 0 Then
                    Flag = 1
                End If

            Catch ex As Exception
                ' No transaction wraps the passes, so accounts updated before the error keep their
                ' added amounts.
                MessageBox.Show(ex.ToString, Clsmain.GetMsg("HeaderRepN"))
                Flag = 1
            End Try

            sqlcmd.Dispose()
            sqlconn.Close()

        End While

    End Function

    Sub GetAllSettingHR()

        Dim sqlconn As New SqlConnection
        Dim dr As SqlDataReader = Nothing
        Try
            sqlconn.ConnectionString = SqlConstring
            Dim sqlcmd As New SqlCommand
            sqlcmd.Connection = sqlconn
            If sqlconn.State = ConnectionState.Closed Then sqlconn.Open()

            ' Unlike GetAllSetting, the HR table supplies only the general account, with no
            ' service or extra fallback.
            sqlcmd.CommandText = "SELECT * FROM MainAccCompanyHR"
            dr = sqlcmd.ExecuteReader

            While dr.Read

                If IsDBNull(dr("AccountID")) Then
                    objSettAccHR(dr("AccountValue")) = 0
                Else
                    objSettAccHR(dr("AccountValue")) = dr("AccountID").ToString
                End If

            End While

            sqlcmd.Dispose()
            dr.Close()
            sqlconn.Close()
        Catch ex As Exception
            Throw
        Finally
            If dr IsNot Nothing Then dr.Close()
            sqlconn.Close()
        End Try

    End Sub

    Sub LoadSettingSystemOnce()
        ' Only forwards the call; this method adds no guard of its own against running again.
        ClsSys.GetSettingSystem()
    End Sub
End Class
