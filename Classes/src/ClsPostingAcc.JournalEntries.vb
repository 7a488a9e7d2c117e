Imports System.Data.SqlClient
Imports System.Windows.Forms
Partial Public Class ClsPostingAcc

    ''' <summary>
    ''' Posts one source document as journal lines inside a single SQL transaction. Frm picks the
    ''' line layout. Tb supplies the document values, mostly from row 0 but from every row for the
    ''' voucher and asset layouts. The class-level tables TbW, Tb1, Tb2 and TableItemsAcc, and the
    ''' objSettAcc and objSettAccHR arrays, supply warehouse lines, totals, cost lines, item
    ''' accounts and configured accounts. Cost and profit figures are queried first. Then any
    ''' earlier posting of the same DocNo and Frm is removed, the MoveGaid header is inserted or
    ''' reused, detail rows are written, and follow-up work is queued after the commit.
    ''' </summary>
    Public Sub SaveRecord(MoveDate As String, MoveTime As String, MoveType As String, Tb As DataTable, Net As String, AccIDFr As String, AccIDTo As String, Frm As String, DocNo As String, branchId As String)
        ' MoveID and MoveCode are Strings initialised from the number 0, so they start as "0".
        ' After the lookup below, the code reads an empty MoveID as "no header exists for this
        ' document". Both values are later assigned to Int stored-procedure parameters, so they
        ' must hold numeric text by the time a procedure runs.
        Dim MoveID As String = 0
        Dim MoveCode As String = 0
        ' CountGayed steers both the cleanup and the header step. "0" means the existing header is
        ' deleted with Delete_MoveGaid and a new one is inserted under the same MoveID. Any other
        ' value means only this document's detail rows are deleted and the header is kept without
        ' being inserted again. It stays "0" when no existing MoveID was found, because the count
        ' is only fetched when a MoveID is present.
        Dim CountGayed As String = 0
        ' NetCost holds the cost figure used by the Frm 5, 9, 10 and 28 layouts. It is filled only
        ' by the queries below for those values of Frm and otherwise stays "0", which Val turns
        ' into zero wherever it is read.
        Dim NetCost As String = 0
        ' NetCostLoss is filled only for Frm 24 and Frm 28 when objSettAcc(31) is not "0". Each of
        ' those layouts adds its loss lines only when this value is non-zero, so leaving it at "0"
        ' suppresses them.
        Dim NetCostLoss As String = 0
        ' NetRateProfit holds the cost value of bonus quantities. In the Frm 9 and Frm 10 layouts
        ' it is subtracted from NetCost on the objSettAcc(24) line and posted on its own to
        ' objSettAcc(37), so the two lines together still add up to NetCost. Example: NetCost 700
        ' and NetRateProfit 50 give one line of 650 and one of 50.
        Dim NetRateProfit As String = 0
        ' These variables hold column names, not values. The layouts below read
        ' Tb.Rows(...).Item(AccTo), Item(AccFromName) and so on, so the language check decides
        ' which column of the document row feeds each line description.
        Dim AccTo, AccFr, AccFromName, AccToName, AccExpFund, AccExpName, AccName As String
        AccTo = "" : AccFr = "" : AccFromName = "" : AccToName = "" : AccExpFund = "" : AccExpName = "" : AccName = ""
        ' PurchaseAccID keeps the text "0" unless the Frm 12 lookup below finds an account. The
        ' Frm 12 layout tests for that exact text to choose between one combined debit line and
        ' one line per item account.
        Dim PurchaseAccID As String = "0"
        ' Only the exact values "ar-Sa" and "en-Us" set the names; for any other value they stay
        ' empty strings. Tb must contain whichever set of columns the active language selects, or
        ' the Item lookups in the voucher and asset layouts fail.
        If currentLanguage = "ar-Sa" Then
            AccTo = "BranchTo" : AccFr = "MDDName" : AccFromName = "FromAccount" : AccToName = "ToAccount" : AccExpFund = "AccFund" : AccExpName = "AccExpName"
            AccName = "AccName"
        ElseIf currentLanguage = "en-Us" Then
            ' The English branch swaps in the *Eng variant of every name except AccName, so the
            ' Frm 21 and Frm 22 descriptions read the same AccName column in both languages.
            AccTo = "BranchToEng" : AccFr = "MDDNameEng" : AccFromName = "FromAccountEng" : AccToName = "ToAccountEng" : AccExpFund = "AccFundEng" : AccExpName = "AccExpNameEng"
            AccName = "AccName"
        End If
        ' For Frm 12 the lookup runs only when the document carries a positive OrderPurchase and
        ' the first TbW row has WarehouseID 0. It takes AccId from an AllInvoices row with the
        ' same OrderPurchase and branch, FrmValue 3 and PayType 2. There is no ORDER BY, so when
        ' several rows match, SQL Server decides which one TOP 1 returns. TbW needs at least one
        ' row here, or Rows(0) throws before any connection is opened.
        If Frm = 12 Then
            If Val(Tb.Rows(0).Item("OrderPurchase").ToString) > 0 And TbW.Rows(0).Item("WarehouseID").ToString() = 0 Then
                PurchaseAccID = MaxAccount("SELECT TOP 1 AccId  FROM AllInvoices WHERE OrderPurchase=" & Tb.Rows(0).Item("OrderPurchase").ToString & " and BranchID=" & branchId & " and FrmValue=3 and PayType=2")
            End If
        End If

        If Frm = 9 Or Frm = 10 Then
            ' An objSettAcc entry equal to "0" switches off the query or line that depends on it.
            ' Any other value is passed directly as an account ID in @AccID. For Frm 9 and 10 the
            ' bonus figure is the sum of QuantityBouns*CostPrice over ViewProfitItems for this
            ' branch, financial year, InvoiceID and FrmValue, rounded to 4 decimals in SQL.
            If objSettAcc(37) <> "0" Then
                NetRateProfit = Val(MaxAccount("Select Round(Sum(QuantityBouns*CostPrice),4) as Net from ViewProfitItems where BranchID=" & branchId & " and FinancialID=" & FinancialID & " and InvoiceID='" & Tb.Rows(0).Item("InvoiceID").ToString & "' and FrmValue=" & Frm & ""))
            End If
        End If
        '5=مردود مبيعات نقدا   12=مردود شراء نقدا 13=مردود شراء أجل
        If Frm = 12 Or Frm = 13 Then
            ' For Frm 12 and 13 the bonus figure comes from the query text that
            ' SqlPostInvoiceDetailsPurchaseBonus builds from InvoiceCode and branch, and it is
            ' rounded here to 3 decimals.
            If objSettAcc(38) <> "0" Then
                NetRateProfit = Math.Round(Val(MaxAccount(SqlPostInvoiceDetailsPurchaseBonus(Frm, Tb.Rows(0).Item("InvoiceCode").ToString, branchId))), 3)
            End If
        End If
        '5=مردود مبيعات نقدا   9=مبيعات نقدا 10=مبيعات اجل
        If Frm = 9 Or Frm = 10 Or Frm = 5 Then
            ' Cost is fetched for Frm 5, 9 and 10 only when objSettAcc(24) is configured. When
            ' that entry is "0", NetCost stays "0", and each of those layouts checks
            ' objSettAcc(24) again before writing any cost line.
            If objSettAcc(24) <> "0" Then
                If Frm = 9 Or Frm = 5 Then
                    ' Frm 9 and Frm 5 take the plain sum of NetCostPriceTotal for the invoice,
                    ' rounded to 4 decimals in SQL and turned into text after Val.
                    NetCost = Val(MaxAccount("Select Round(sum(NetCostPriceTotal),4) as Net from ViewProfitItems where BranchID=" & branchId & " and FinancialID=" & FinancialID & " and InvoiceID='" & Tb.Rows(0).Item("InvoiceID").ToString & "' and FrmValue=" & Frm & ""))
                ElseIf Frm = 10 Then

                    ' For Frm 10 the same sum is multiplied by -1 inside the SQL, so NetCost
                    ' reaches the Frm 10 layout already negated. Example: a sum of 320.5 is stored
                    ' as "-320.5".
                    NetCost = Val(MaxAccount("Select Round(sum(NetCostPriceTotal),4)*(-1) as Net from ViewProfitItems where BranchID=" & branchId & " and FinancialID=" & FinancialID & " and InvoiceID='" & Tb.Rows(0).Item("InvoiceID").ToString & "' and FrmValue=" & Frm & ""))
                End If
            End If
        ElseIf Frm = 24 Then 'تسوية جرد
            ' Frm 24 fetches its loss figure only when objSettAcc(31) is configured. The query
            ' text comes from SqlPostInvoiceDetailsCostLoss24, and the result is rounded to 3
            ' decimals.
            If objSettAcc(31) <> "0" Then
                NetCostLoss = Math.Round(Val(MaxAccount(SqlPostInvoiceDetailsCostLoss24(Tb.Rows(0).Item("InvoiceCode").ToString, branchId))), 3)
            End If
        ElseIf Frm = 28 Then 'أمر فرز 
            If objSettAcc(31) <> "0" Then
                NetCostLoss = Math.Round(Val(MaxAccount(SqlPostInvoiceDetailsCostLoss28(Tb.Rows(0).Item("InvoiceCode").ToString, branchId))), 3)
            End If
            ' For Frm 28, NetCost is fetched without a settings check, because the Frm 28 layout
            ' always opens with a debit of NetCost to AccIDTo. The loss figure above is still
            ' gated by objSettAcc(31).
            NetCost = Math.Round(Val(MaxAccount(SqlPostInvoiceDetailsCostNet28(Tb.Rows(0).Item("InvoiceCode").ToString, branchId))), 3)
        End If
        ' Every ExecuteGaidDetailLine call overwrites InsertNN, so after the Select it holds only
        ' the result of the last call made. The post-commit queueing tests that last value.
        Dim InsertNN As Integer
        Dim genCon As SqlConnection
        ' mainConnection records whether this method opened genCon itself. Both exit paths close
        ' genCon only when it is True, so a borrowed batch connection is left open for the code
        ' that owns it.
        Dim mainConnection As Boolean = True
        ' An open batchConn is reused only while batchPostActive is set. Each call still begins,
        ' commits or rolls back its own transaction on that shared connection. Otherwise a fresh
        ' connection is opened from SqlConstring for this call alone.
        If batchPostActive AndAlso batchConn IsNot Nothing AndAlso batchConn.State = ConnectionState.Open Then
            genCon = batchConn
            mainConnection = False
        Else
            genCon = New SqlConnection()
            genCon.ConnectionString = SqlConstring
            ' The connection opened here is released by the Close calls on the two exit paths at
            ' the end of the method.
            genCon.Open()
        End If
        ' The existing header for this DocNo, Frm and branch is looked up before the transaction
        ' starts, and genCon is not passed to this lookup. GetCountGaidOnConnection then runs on
        ' genCon, also before the transaction, so both results describe the state before this call
        ' changes anything.
        LoadMoveGaidForPost(DocNo, Frm, MoveID, MoveCode, branchId)
        If MoveID <> "" Then CountGayed = GetCountGaidOnConnection(MoveID, DocNo, Frm, branchId, genCon)

        ' The transaction begins before any delete or insert. Every stored procedure below runs
        ' through this single command bound to it, so a failure at any step rolls back the removal
        ' of the old posting together with the new lines.
        Dim tran As SqlTransaction
        Dim command As New SqlCommand
        command.Connection = genCon
        tran = genCon.BeginTransaction
        command.Transaction = tran
        ' The same SqlCommand object is reused for every stored procedure. The deletes add their
        ' own parameters, the header insert clears them and builds its own, and the detail insert
        ' clears them again before building its fixed set. This is why the order of these blocks
        ' matters.
        command.CommandType = CommandType.StoredProcedure
        Try
            ' PostGaidOnly "0" gives every document its own header. When PostGaidOnly is neither
            ' "0" nor "1", no header is deleted or inserted, and the detail lines go under the
            ' MoveID the lookup produced.
            If PostGaidOnly = "0" Then
                If MoveID <> "" Then
                    ' A CountGayed of "0" deletes the whole header by MoveID. MoveID and MoveCode
                    ' are kept, so the Insert_MoveGaid below recreates the header under the same
                    ' numbers instead of reserving new ones.
                    If CountGayed = "0" Then
                        command.CommandText = "Delete_MoveGaid"
                        ' The command has no parameters yet at this point, so @MoveID is index 0
                        ' when its value is set by position.
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(MoveID)
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        ' Otherwise Delete_MoveGaidDetail is called with this MoveID, DocNo and
                        ' Frm (passed as @GT), and the header is left alone. Because CountGayed is
                        ' non-zero, the Insert_MoveGaid step below is then skipped.
                        command.CommandText = "Delete_MoveGaidDetail"
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@DocNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@GT", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(MoveID)
                        command.Parameters(1).Value = DocNo
                        command.Parameters(2).Value = Frm
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                Else
                    ' No header exists yet, so new numbers are needed. During a batch they come
                    ' from TakeNextMoveId and TakeNextMoveCode. Otherwise they come from
                    ' MaxRecord2 over MoveGaid.MoveID, and from MaxRecord6 over MoveCode with
                    ' BranchID and FinancialID passed as column and value pairs.
                    If batchMoveReservationActive Then
                        ' Numbers are taken only on this path, so reposting a document that still
                        ' has a header never consumes a new MoveID or MoveCode.
                        MoveID = TakeNextMoveId()
                        MoveCode = TakeNextMoveCode()
                    Else
                        MoveID = MaxRecord2("MoveGaid", "MoveID")
                        MoveCode = MaxRecord6("MoveGaid", "MoveCode", "BranchID", branchId, "FinancialID", FinancialID)
                    End If
                End If
                ' Parameters.Clear is needed because the delete branch may have left @MoveID,
                ' @DocNo and @GT on the command. Insert_MoveGaid then gets twelve parameters, and
                ' their positions 0 to 11 are referenced by index below.
                If CountGayed = "0" Then
                    command.Parameters.Clear()
                    command.CommandText = "Insert_MoveGaid"

                    ' Each value is set by position right after its Add, so index n must match the
                    ' nth Add. MoveID and branchId are Strings assigned to Int parameters and are
                    ' converted when the command executes. Non-numeric text raises an error there,
                    ' which rolls the whole posting back.
                    command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(0).Value = MoveID

                    command.Parameters.Add("@MoveCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(1).Value = MoveCode

                    command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(2).Value = branchId

                    command.Parameters.Add("@TimeGa", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    command.Parameters(3).Value = MoveTime

                    command.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    command.Parameters(4).Value = MoveDate

                    command.Parameters.Add("@MoveGaidType", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(5).Value = MoveType

                    command.Parameters.Add("@Done ", SqlDbType.Bit).Direction = ParameterDirection.Input
                    command.Parameters(6).Value = True

                    command.Parameters.Add("@UserID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(7).Value = UserLoginID

                    command.Parameters.Add("@DebitGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' Both header totals are Net rounded to 3 decimals through Val, so the header
                    ' starts with equal sides. Example: Net "1234.5678" gives 1234.568 for
                    ' @DebitGaid and @CreditGaid. Val reads only the leading numeric text, so
                    ' "12,5" would give 12.
                    command.Parameters(8).Value = Math.Round(Val(Net), 3)

                    command.Parameters.Add("@CreditGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                    command.Parameters(9).Value = Math.Round(Val(Net), 3)

                    command.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' FinancialID here is the same class-level value the cost queries used, so the
                    ' header and those queries refer to the same financial year.
                    command.Parameters(10).Value = FinancialID

                    command.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @DateHi is derived from the @DateGr value already stored in parameter 4, so
                    ' parameter 4 must be assigned before this point. ClsSys.TypeCalendarNo 0
                    ' selects ConvertDateCalendarH; any other value selects ConvertDateCalendarG.
                    If ClsSys.TypeCalendarNo = 0 Then
                        command.Parameters(11).Value = ConvertDateCalendarH(command.Parameters(4).Value)
                    Else
                        command.Parameters(11).Value = ConvertDateCalendarG(command.Parameters(4).Value)
                    End If

                    ' The header is written through ExecuteGaidDetailLine like every detail line
                    ' and inside the same transaction, so if a later detail line fails, the header
                    ' insert is undone as well.
                    InsertNN = ExecuteGaidDetailLine(command)
                End If

            ElseIf PostGaidOnly = "1" Then
                ' CountPGDoc plays the role that CountGayed plays in the "0" branch: 0 means
                ' Insert_MoveGaid must run, and 1 means the lines join a header that already
                ' exists.
                Dim CountPGDoc As Short = 0
                ' The cleanup of an existing posting is the same as in the "0" branch, so
                ' reposting a document in this mode first removes its old header or its old detail
                ' rows.
                If MoveID <> "" Then
                    If CountGayed = "0" Then
                        command.CommandText = "Delete_MoveGaid"
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(MoveID)
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        command.CommandText = "Delete_MoveGaidDetail"
                        command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@DocNo ", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters.Add("@GT ", SqlDbType.Int).Direction = ParameterDirection.Input
                        command.Parameters(0).Value = CInt(MoveID)
                        command.Parameters(1).Value = DocNo
                        command.Parameters(2).Value = Frm
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                End If
                ' For a document that already had a header, a new header is inserted only when the
                ' whole old one was deleted (CountGayed "0"). Otherwise the lines are added again
                ' under the surviving header.
                If MoveID <> "" Then
                    If CountGayed = "0" Then
                        CountPGDoc = 0
                    Else
                        CountPGDoc = 1
                    End If
                Else
                    If MoveID = "" Then
                        ' The first document of a run finds GaidPostNo empty, reserves fresh
                        ' numbers, stores them and inserts the header. Later documents find
                        ' GaidPostNo set, take the same MoveID and MoveCode, and skip the insert.
                        ' Example: posting three documents in a row with GaidPostNo empty at the
                        ' start gives one header, say MoveID 500, with all three documents' lines
                        ' under it. This method only sets GaidPostNo and never clears it.
                        If GaidPostNo = "" Then
                            CountPGDoc = 0
                            If batchMoveReservationActive Then
                                MoveID = TakeNextMoveId()
                                MoveCode = TakeNextMoveCode()
                            Else
                                MoveID = MaxRecord2("MoveGaid", "MoveID")
                                MoveCode = MaxRecord6("MoveGaid", "MoveCode", "BranchID", branchId, "FinancialID", FinancialID)
                            End If
                            GaidPostNo = MoveID
                            GaidPostMNo = MoveCode
                        Else
                            CountPGDoc = 1
                            MoveID = GaidPostNo
                            MoveCode = GaidPostMNo
                        End If
                    End If
                End If
                ' The header inserted here carries the rounded Net of the document that created it
                ' as both @DebitGaid and @CreditGaid. Documents that join it later do not change
                ' those values in this method.
                If CountPGDoc = 0 Then
                    command.Parameters.Clear()
                    command.CommandText = "Insert_MoveGaid"
                    command.Parameters.Add("@MoveID", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(0).Value = MoveID

                    command.Parameters.Add("@MoveCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(1).Value = MoveCode

                    command.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(2).Value = branchId

                    command.Parameters.Add("@TimeGa", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    command.Parameters(3).Value = MoveTime

                    command.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    command.Parameters(4).Value = MoveDate

                    command.Parameters.Add("@MoveGaidType", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(5).Value = MoveType

                    command.Parameters.Add("@Done ", SqlDbType.Bit).Direction = ParameterDirection.Input
                    command.Parameters(6).Value = True

                    command.Parameters.Add("@UserID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(7).Value = UserLoginID

                    command.Parameters.Add("@DebitGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                    command.Parameters(8).Value = Math.Round(Val(Net), 3)

                    command.Parameters.Add("@CreditGaid", SqlDbType.Money).Direction = ParameterDirection.Input
                    command.Parameters(9).Value = Math.Round(Val(Net), 3)

                    command.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    command.Parameters(10).Value = FinancialID

                    command.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The same calendar rule as in the "0" branch applies: parameter 4 already
                    ' holds MoveDate when @DateHi is derived from it.
                    If ClsSys.TypeCalendarNo = 0 Then
                        command.Parameters(11).Value = ConvertDateCalendarH(command.Parameters(4).Value)
                    Else
                        command.Parameters(11).Value = ConvertDateCalendarG(command.Parameters(4).Value)
                    End If


                    InsertNN = ExecuteGaidDetailLine(command)
                End If
            End If

            ' From here on, every layout shares one parameter set, built once: 0 @MovementID, 1
            ' @AccID, 2 @DocNo, 3 @DateGr, 4 @Details, 5 @DebitLocal, 6 @CreditLocal, 7
            ' @GaneralType, 8 @DateHi, 9 @CostCenterID. A line is written by changing some values
            ' and calling ExecuteGaidDetailLine again, so any value not reassigned carries over
            ' from the previous line.
            command.Parameters.Clear()
            command.CommandText = "Insert_MoveGaidDetail"

            command.Parameters.Add("@MovementID", SqlDbType.Int).Direction = ParameterDirection.Input
            ' @AccID is NVarChar, so every account value goes through as text: objSettAcc entries,
            ' BWAccID values and AccID columns are passed exactly as read.
            command.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

            ' @DocNo is NVarChar(20), so the document numbers used by the layouts (InvoiceID,
            ' VoucherCode, AssetCode, AssetNos and the HR order numbers) are all passed as text.
            command.Parameters.Add("@DocNo", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input

            command.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            command.Parameters.Add("@Details", SqlDbType.NText).Direction = ParameterDirection.Input

            ' @DebitLocal and @CreditLocal are Money. Each line puts an amount in one of them and
            ' 0 in the other, except the zero-value lines of Frm 30 and Frm 31, which set both to
            ' 0.
            command.Parameters.Add("@DebitLocal", SqlDbType.Money).Direction = ParameterDirection.Input
            command.Parameters.Add("@CreditLocal", SqlDbType.Money).Direction = ParameterDirection.Input
            ' @GaneralType receives Val(Frm) in every layout, so each detail row is passed the
            ' number of the document type that produced it.
            command.Parameters.Add("@GaneralType", SqlDbType.Int).Direction = ParameterDirection.Input
            command.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
            command.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input

            ' Frm is a String compared against numeric Case values, so it is converted to a number
            ' for the match. A Frm that is not listed writes no detail lines, but the header step
            ' above and the commit still run.
            Select Case Frm
                Case 1 'فاتوره شراء أجل
                    ' Each TbW row becomes a debit of its Net to its BWAccID, or to objSettAcc(11)
                    ' when BWAccID is "0". The closing credit after the loop reuses parameters 0,
                    ' 2, 3, 4, 7, 8 and 9 as set inside the loop, so TbW needs at least one row
                    ' for those parameters to hold values.
                    For i = 0 To TbW.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        ' A BWAccID of "0" sends the line to objSettAcc(11). This fallback recurs
                        ' in every layout that posts TbW rows.
                        If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                            command.Parameters(1).Value = objSettAcc(11)
                        Else
                            command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                        End If
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        command.Parameters(5).Value = Val(TbW.Rows(i).Item("Net"))
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                    Next
                    ' One credit of Net to AccIDTo balances the warehouse debits when the TbW Net
                    ' values add up to Net. Example: rows of 600 and 400 with Net 1000 give debits
                    ' of 600 and 400 and a credit of 1000.
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)

                Case 2 'فاتوره مردود شراء أجل
                    ' This is the mirror of Frm 1. AccIDTo is debited with Net first, which also
                    ' fills the shared parameters, and then each warehouse row is credited with
                    ' its Net.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = Val(Net)

                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    ' Each warehouse credit keeps the DocNo, date, note and cost centre set for
                    ' the AccIDTo line, because only the account and the amounts change inside the
                    ' loop.
                    For i = 0 To TbW.Rows.Count - 1
                        If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                            command.Parameters(1).Value = objSettAcc(11)
                        Else
                            command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                        End If
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(TbW.Rows(i).Item("Net"))

                        InsertNN = ExecuteGaidDetailLine(command)

                    Next
                '3=مرتجع شراء نقدا   2=مرتجع شراء أجل
                Case 3 'مرتجع شراء نقدا
                    ' This has the same shape as Frm 1: a warehouse debit per TbW row, then one
                    ' credit of Net to AccIDTo. Only the description rule differs.
                    For i = 0 To TbW.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                            command.Parameters(1).Value = objSettAcc(11)
                        Else
                            command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                        End If
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString

                        ' With ClsSys.SerialInvoNo on, the description is prefixed with a message
                        ' chosen by PayType. Values 0 and 1 each pick their own GetMsg key, and
                        ' any other value picks FromPurchaseOrder; the prefix is followed by " //
                        ' " and the note. The prefix depends only on row 0, but it is rebuilt on
                        ' every pass of the loop.
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("PayType").ToString = 0 Then
                                command.Parameters(4).Value = GetMsg("IncomSalesman") + " // " + Tb.Rows(0).Item("Note").ToString
                            ElseIf Tb.Rows(0).Item("PayType").ToString = 1 Then
                                command.Parameters(4).Value = GetMsg("IncomeNormal") + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = GetMsg("FromPurchaseOrder") + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        End If

                        command.Parameters(5).Value = Val(TbW.Rows(i).Item("Net"))
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                    Next
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)

                Case 4 'مرتجع شراء أجل
                    ' This has the same shape as Frm 2 (debit AccIDTo with Net, then credit each
                    ' warehouse row). The PayType prefix uses the OutComSalesman, OutComNormal and
                    ' FromPreparationOrder message keys.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    If ClsSys.SerialInvoNo = True Then
                        If Tb.Rows(0).Item("PayType").ToString = 0 Then
                            command.Parameters(4).Value = GetMsg("OutComSalesman") + " // " + Tb.Rows(0).Item("Note").ToString
                        ElseIf Tb.Rows(0).Item("PayType").ToString = 1 Then
                            command.Parameters(4).Value = GetMsg("OutComNormal") + " // " + Tb.Rows(0).Item("Note").ToString
                        Else
                            command.Parameters(4).Value = GetMsg("FromPreparationOrder") + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                    Else
                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    End If

                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)
                    For i = 0 To TbW.Rows.Count - 1
                        If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                            command.Parameters(1).Value = objSettAcc(11)
                        Else
                            command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                        End If
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(TbW.Rows(i).Item("Net"))

                        InsertNN = ExecuteGaidDetailLine(command)

                    Next
                Case 5 'مردود مبيعات نقدا
                    ' Frm 5 always opens with a debit of Net to AccIDTo. What follows depends on
                    ' whether objSettAcc(24) is configured and on whether the rounded Net differs
                    ' from the rounded NetCost.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    ' Without objSettAcc(24), the entry has only two lines: a debit to AccIDTo and
                    ' a credit to AccIDFr, both for Net.
                    If objSettAcc(24) = "0" Then
                        command.Parameters(1).Value = AccIDFr
                        If ClsSys.SerialInvoNo = True Then
                            command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        ' Both values are rounded to 2 decimals before they are compared. When
                        ' they differ, AccIDFr is credited with Net, objSettAcc(24) is debited
                        ' with NetCost to 4 decimals, and each warehouse row is credited with its
                        ' NetCost. Example: Net 500 and NetCost 320 give debit AccIDTo 500, credit
                        ' AccIDFr 500, debit objSettAcc(24) 320, and warehouse credits totalling
                        ' 320 when the TbW NetCost values sum to NetCost.
                        If Math.Round(Val(Net), 2) - Math.Round(Val(NetCost), 2) <> 0 Then
                            command.Parameters(1).Value = AccIDFr
                            If ClsSys.SerialInvoNo = True Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(Net)
                            InsertNN = ExecuteGaidDetailLine(command)

                            ' AccIDFr and AccIDTo are ByVal parameters, so reassigning them here
                            ' changes only this call's copies. The next lines post to the cost
                            ' account through the new AccIDFr.
                            AccIDFr = objSettAcc(24)
                            AccIDTo = objSettAcc(11)
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = AccIDFr
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = Math.Round(Val(NetCost), 4)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)

                            For i = 0 To TbW.Rows.Count - 1
                                If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                    command.Parameters(1).Value = objSettAcc(11)
                                Else
                                    command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                                End If
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")), 4)
                                InsertNN = ExecuteGaidDetailLine(command)
                            Next

                        Else
                            ' When the rounded Net equals the rounded NetCost, only the warehouse
                            ' credits are written, rounded to 2 decimals rather than 4, and no
                            ' AccIDFr or cost-account line appears. Example: Net 320 and NetCost
                            ' 320.004 both round to 320, so the entry is the AccIDTo debit of 320
                            ' plus the warehouse credits.
                            For i = 0 To TbW.Rows.Count - 1
                                If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                    command.Parameters(1).Value = objSettAcc(11)
                                Else
                                    command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                                End If
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")), 2)
                                InsertNN = ExecuteGaidDetailLine(command)

                            Next
                        End If
                    End If

                Case 6 'مردود مبيعات اجل
                    ' With objSettAcc(24) configured, each warehouse row is debited with its Net
                    ' rounded to 2 decimals. Without it, a single debit of Net goes to AccIDFr.
                    ' Either way, the final line credits AccIDTo with Net.
                    If Not objSettAcc(24) = "0" Then
                        For i = 0 To TbW.Rows.Count - 1
                            command.Parameters(0).Value = MoveID
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If

                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = Math.Round(Val(TbW.Rows(i).Item("Net")), 2)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        Next
                    Else
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = Val(Net)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If


                    ' The closing credit reuses every parameter from whichever branch ran last,
                    ' and changes only the account and the two amounts.
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)

                    InsertNN = ExecuteGaidDetailLine(command)
                Case 7 'مذكره تسعير السحب
                    ' The sign of Net chooses the layout. When Net >= 0, the warehouse rows come
                    ' first: each positive row Net is a debit, and each negative one is a credit
                    ' of its absolute value. AccIDTo is then credited with Net. Example: rows of
                    ' +300 and -50 with Net 250 give debit 300, credit 50 and credit 250, so both
                    ' sides total 300.
                    If Val(Net) >= 0 Then
                        For i = 0 To TbW.Rows.Count - 1
                            command.Parameters(0).Value = MoveID
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccTo).ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                            End If
                            ' A row whose Net is exactly 0 takes the >= 0 branch and is written as
                            ' a zero debit line, not skipped.
                            If Val(TbW.Rows(i).Item("Net")) >= 0 Then
                                command.Parameters(5).Value = Val(TbW.Rows(i).Item("Net"))
                                command.Parameters(6).Value = 0
                            ElseIf Val(TbW.Rows(i).Item("Net")) < 0 Then
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = -1 * Val(TbW.Rows(i).Item("Net"))
                            End If

                            command.Parameters(7).Value = Val(Frm)

                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        Next

                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)

                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        ' When Net < 0, AccIDTo is debited with -Net first, and the rows follow
                        ' with the same per-row sign rule. Example: Net -120 with rows of +30 and
                        ' -150 gives debit 120, debit 30 and credit 150.
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        command.Parameters(5).Value = -1 * Val(Net)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        For i = 0 To TbW.Rows.Count - 1
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If
                            If Val(TbW.Rows(i).Item("Net")) >= 0 Then
                                command.Parameters(5).Value = Val(TbW.Rows(i).Item("Net"))
                                command.Parameters(6).Value = 0
                            ElseIf Val(TbW.Rows(i).Item("Net")) < 0 Then
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = -1 * Val(TbW.Rows(i).Item("Net"))
                            End If

                            InsertNN = ExecuteGaidDetailLine(command)

                        Next
                    End If

                Case 9 'مبيعات نقدا
                    ' CustomersBranch is appended to CustomerName in the caller's DataTable row
                    ' itself. The change therefore remains in Tb after this method returns, and
                    ' every description below uses the combined name.
                    If Tb.Rows(0).Item("CustomersBranch").ToString <> "" Then
                        Tb.Rows(0).Item("CustomerName") = Tb.Rows(0).Item("CustomerName").ToString + " | " + Tb.Rows(0).Item("CustomersBranch").ToString
                    End If
                    ' PayType 0 together with UpdatePrice 3 splits the receipt over several debit
                    ' lines: cash, change, bank, remainder and points. Any other combination
                    ' debits the whole Net to AccIDTo in a single line. Both fields are compared
                    ' as numbers, so their text must be numeric.
                    If Tb.Rows(0).Item("PayType").ToString = 0 And Tb.Rows(0).Item("UpdatePrice").ToString = 3 Then 'نوع الدفع آجل
                        ' Cash plus rounding is posted to row 0's MAccID only when the sum is
                        ' non-zero, and a negative sum goes to the credit side as its absolute
                        ' value. Example: AmountCash 100 and RoundAmount -0.25 give a debit of
                        ' 99.75; AmountCash 0 and RoundAmount -0.5 give a credit of 0.5.
                        If Val(Tb.Rows(0).Item("AmountCash").ToString) + Val(Tb.Rows(0).Item("RoundAmount").ToString) <> 0 Then
                            command.Parameters(0).Value = MoveID
                            ' MAccID comes from the document row itself, not from AccIDTo or from
                            ' a setting.
                            command.Parameters(1).Value = Tb.Rows(0).Item("MAccID").ToString
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                ' With SerialInvoNo on and a non-empty ProvInvNo, the description
                                ' gets " # ", the SalesmanInvoiceNo message and the number
                                ' appended. This same three-way description rule repeats for the
                                ' Frm 9 and Frm 10 lines below.
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            If (Val(Tb.Rows(0).Item("AmountCash").ToString) + Val(Tb.Rows(0).Item("RoundAmount").ToString)) < 0 Then
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = -1 * (Val(Tb.Rows(0).Item("AmountCash").ToString) + Val(Tb.Rows(0).Item("RoundAmount").ToString))
                            Else
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountCash").ToString) + Val(Tb.Rows(0).Item("RoundAmount").ToString)
                                command.Parameters(6).Value = 0
                            End If
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                        ' A non-zero ChangeAmount is debited to the account that GetEnter8 returns
                        ' from MainData for Tb1's AccChangeID, with MFrmValue 0 and this branch.
                        ' Its description always adds RetunChangeID, whatever SerialInvoNo says.
                        If Not Tb.Rows(0).Item("ChangeAmount").ToString = 0 Then 'مبلغ الباقي
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = GetEnter8("MainData", "MAccID", "MDCode", Tb1.Rows(0).Item("AccChangeID"), "MFrmValue", 0, "MBranchID", branchId)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString + " // " + GetMsg("ReplacementInvoiceNo") + Tb.Rows(0).Item("RetunChangeID").ToString
                            command.Parameters(5).Value = Val(Tb.Rows(0).Item("ChangeAmount").ToString)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                        '--------------------------------------------------
                        If Not Tb.Rows(0).Item("AmountVBank").ToString = 0 Then
                            ' AccComPoint is objSettAcc(21). When it is configured, the bank debit
                            ' is reduced by the card commission and its tax (tax rounded to 2
                            ' decimals), and those two amounts are debited separately below, so
                            ' the three lines add up to AmountVBank. Example: AmountVBank 1000,
                            ' ComissCard 20 and ComissTax 3 give 977 to the bank account, 20 to
                            ' AccComPoint and 3 to objSettAcc(33).
                            Dim AccComPoint As String
                            AccComPoint = objSettAcc(21)
                            command.Parameters(0).Value = MoveID
                            ' The bank account comes from the MainData lookup for Tb1's AccCheckID
                            ' in this branch, not from a setting.
                            command.Parameters(1).Value = GetEnter8("MainData", "MAccID", "MDCode", Tb1.Rows(0).Item("AccCheckID"), "MFrmValue", 0, "MBranchID", branchId)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            If Not AccComPoint = "0" Then
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountVBank").ToString) - Val(Tb.Rows(0).Item("ComissCard").ToString) - Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2)

                            Else
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountVBank").ToString)
                            End If
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                            ' The commission and tax lines change only the account, the
                            ' description and the debit. Parameter 6 stays 0, and the document
                            ' number, dates and cost centre carry over from the bank line.
                            If Not AccComPoint = "0" Then
                                If Not Val(Tb.Rows(0).Item("ComissCard").ToString) = 0 Then
                                    command.Parameters(1).Value = AccComPoint
                                    If ClsSys.SerialInvoNo = True Then
                                        If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                        Else
                                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                        End If
                                    Else
                                        command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                    End If

                                    command.Parameters(5).Value = Val(Tb.Rows(0).Item("ComissCard").ToString)
                                    InsertNN = ExecuteGaidDetailLine(command)
                                End If
                                'عمولة الفيزا
                                If Not Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2) = 0 Then
                                    ' The tax line is skipped when ComissTax rounds to 0 at 2
                                    ' decimals, which matches the rounded amount taken off the
                                    ' bank line.
                                    command.Parameters(1).Value = objSettAcc(33)
                                    If ClsSys.SerialInvoNo = True Then
                                        If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                        Else
                                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                        End If
                                    Else
                                        command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                    End If

                                    command.Parameters(5).Value = Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2)
                                    InsertNN = ExecuteGaidDetailLine(command)
                                    '-------------
                                End If
                            End If
                        End If
                        ' A non-zero RemainInv is debited to objSettAcc(19). Like ChangeAmount and
                        ' PointAmount, its text is compared with 0 as a number before Val turns it
                        ' into the amount.
                        If Not Tb.Rows(0).Item("RemainInv").ToString = 0 Then
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = objSettAcc(19)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = Val(Tb.Rows(0).Item("RemainInv").ToString)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                        ' A non-zero PointAmount is debited to objSettAcc(39). Its description is
                        ' always CustomerName // Note, without the SalesmanInvoiceNo suffix used
                        ' on the other lines.
                        If Not Tb.Rows(0).Item("PointAmount").ToString = 0 Then 'النقاط
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = objSettAcc(39)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            command.Parameters(5).Value = Val(Tb.Rows(0).Item("PointAmount").ToString)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    Else
                        ' Outside the PayType 0 / UpdatePrice 3 combination, the whole Net is a
                        ' single debit to AccIDTo.
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = Val(Net)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    ' A negative RoundAmount is debited to objSettAcc(17) as a positive value
                    ' rounded to 3 decimals, while a positive RoundAmount is credited after the
                    ' item lines. Example: RoundAmount -0.35 gives a 0.35 debit here; a
                    ' RoundAmount of 0.35 gives a 0.35 credit further down.
                    If Val(Tb.Rows(0).Item("RoundAmount").ToString) < 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = objSettAcc(17)
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = Math.Round(-1 * Val(Tb.Rows(0).Item("RoundAmount").ToString), 3)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    ' A positive BookingAmount on the document row adds a debit to objSettAcc(8),
                    ' with the amount taken from Tb1's BookingAmount.
                    If Val(Tb.Rows(0).Item("BookingAmount").ToString) > 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = objSettAcc(8)
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = Val(Tb1.Rows(0).Item("BookingAmount"))
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                    ' Each TableItemsAcc row becomes a credit to its AccID, rounded to 2 decimals.
                    ' The last row also absorbs NuZeroAc: the gap between Net minus Tb1's
                    ' TaxAmount and the unrounded sum of all row Net values. This makes the item
                    ' credits total exactly Net minus tax.
                    For i = 0 To TableItemsAcc.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = TableItemsAcc.Rows(i).Item("AccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = 0
                        ' Compute("Sum(Net)") runs only on the last pass, over all rows, and its
                        ' text goes through Val. The correction therefore uses the full table
                        ' total, not a running sum.
                        If i = TableItemsAcc.Rows.Count - 1 Then
                            Dim NuZeroAc As String
                            ' Example: Net 115, TaxAmount 15 and row Net values of 33.33, 33.33
                            ' and 33.33 (sum 99.99) give NuZeroAc 0.01. The last credit is then
                            ' 33.34, and the item credits total exactly 100.
                            NuZeroAc = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount")) - Val(TableItemsAcc.Compute("Sum(Net)", String.Empty).ToString)
                            command.Parameters(6).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net")) + Val(NuZeroAc), 2)
                        Else
                            command.Parameters(6).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net").ToString), 2)
                        End If
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                    ' Tax is credited to objSettAcc(32) only when Tb1's TaxAmount is positive and
                    ' that account is configured. All other parameters carry over from the last
                    ' item line.
                    If Val(Tb1.Rows(0).Item("TaxAmount")) > 0 Then
                        If Not objSettAcc(32) = "0" Then
                            command.Parameters(1).Value = objSettAcc(32)
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(Tb1.Rows(0).Item("TaxAmount"))
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    End If
                    ' A positive RoundAmount is credited to objSettAcc(35) when it is configured,
                    ' otherwise to objSettAcc(18), rounded to 3 decimals.
                    If Val(Tb.Rows(0).Item("RoundAmount").ToString) > 0 Then
                        If objSettAcc(35) = "0" Then
                            command.Parameters(1).Value = objSettAcc(18)
                        Else
                            command.Parameters(1).Value = objSettAcc(35)
                        End If
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Math.Round(Val(Tb.Rows(0).Item("RoundAmount").ToString), 3)
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    ' Cost lines need objSettAcc(24), and they are written when PreparationID is 0
                    ' or when the first TbW row's WarehouseID is non-zero. objSettAcc(24) is
                    ' debited with NetCost - NetRateProfit. objSettAcc(37) is debited with
                    ' NetRateProfit when both it and NetRateProfit are non-zero. Each warehouse
                    ' row is credited with its NetCost. Example: NetCost 700 and NetRateProfit 50
                    ' give debits of 650 and 50.
                    If Not objSettAcc(24) = "0" Then
                        If Val(Tb.Rows(0).Item("PreparationID").ToString) = 0 OrElse Not TbW.Rows(0).Item("WarehouseID").ToString() = 0 Then
                            AccIDFr = objSettAcc(24)
                            AccIDTo = objSettAcc(11)
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = AccIDFr
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = Math.Round(Val(NetCost) - Val(NetRateProfit), 4)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                            If Not Val(NetRateProfit) = 0 Then
                                If Not objSettAcc(37) = "0" Then 'لو فيه ربح مبيعات مخزون
                                    command.Parameters(1).Value = objSettAcc(37)
                                    command.Parameters(5).Value = Math.Round(Val(NetRateProfit), 4)
                                    command.Parameters(6).Value = 0
                                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                                    InsertNN = ExecuteGaidDetailLine(command)
                                End If
                            End If
                            ' The warehouse loop changes only the account, the amounts, the date
                            ' and the cost centre. DocNo and the description stay those of the
                            ' cost line above.
                            For i = 0 To TbW.Rows.Count - 1
                                If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                    command.Parameters(1).Value = objSettAcc(11)
                                Else
                                    command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                                End If
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")), 4)
                                command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                                command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                                InsertNN = ExecuteGaidDetailLine(command)
                            Next
                        End If
                    End If
                Case 10 'مبيعات أجل
                    ' As in Frm 9, the branch name is written back into CustomerName on the
                    ' caller's row.
                    If Tb.Rows(0).Item("CustomersBranch").ToString <> "" Then
                        Tb.Rows(0).Item("CustomerName") = Tb.Rows(0).Item("CustomerName").ToString + " | " + Tb.Rows(0).Item("CustomersBranch").ToString
                    End If
                    ' Frm 10 puts the item-account lines on the debit side, with the same last-row
                    ' correction as Frm 9. It then debits tax to objSettAcc(32) and credits the
                    ' whole Net to AccIDTo.
                    For i = 0 To TableItemsAcc.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = TableItemsAcc.Rows(i).Item("AccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        If i = TableItemsAcc.Rows.Count - 1 Then

                            Dim NuZeroAc As String
                            NuZeroAc = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount")) - Val(TableItemsAcc.Compute("Sum(Net)", String.Empty).ToString)
                            ' The NuZeroAc correction here is added to the debit of the last item
                            ' line, so the item debits total Net minus TaxAmount.
                            command.Parameters(5).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net")) + Val(NuZeroAc), 2)
                        Else
                            command.Parameters(5).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net").ToString), 2)
                        End If
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                    If Val(Tb1.Rows(0).Item("TaxAmount")) > 0 Then
                        If Not objSettAcc(32) = "0" Then
                            command.Parameters(1).Value = objSettAcc(32)
                            command.Parameters(5).Value = Val(Tb1.Rows(0).Item("TaxAmount"))
                            command.Parameters(6).Value = 0
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    End If
                    ' The AccIDTo credit of Net comes before the cost block. It keeps DocNo,
                    ' description and dates from the last item or tax line.
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    ' With objSettAcc(24) configured, each warehouse row is debited with its
                    ' NetCost to 4 decimals. Then objSettAcc(24) is credited with NetCost -
                    ' NetRateProfit, and objSettAcc(37) with NetRateProfit when both are non-zero.
                    ' NetCost here is the value from the query that multiplies the sum by -1.
                    If Not objSettAcc(24) = "0" Then
                        AccIDFr = objSettAcc(24)
                        AccIDTo = objSettAcc(11)

                        For i = 0 To TbW.Rows.Count - 1
                            command.Parameters(0).Value = MoveID
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            command.Parameters(5).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")), 4)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)

                        Next
                        ' This line reads AccIDFr, which was set to objSettAcc(24) just above the
                        ' loop, so the cost credit goes to that account.
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Math.Round(Val(NetCost) - Val(NetRateProfit), 4)
                        InsertNN = ExecuteGaidDetailLine(command)
                        If Not Val(NetRateProfit) = 0 Then
                            If Not objSettAcc(37) = "0" Then 'لو فيه ربح مبيعات مخزون
                                command.Parameters(1).Value = objSettAcc(37)
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Math.Round(Val(NetRateProfit), 4)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                    End If
                Case 12 'فاتوره مشتريات مردود نقدا
                    ' When the Frm 12 lookup found a purchase account, a single debit of Net minus
                    ' Tb1's TaxAmount goes to it. Otherwise there is one debit per TableItemsAcc
                    ' row, with the last-row correction. Example: Net 1150 and TaxAmount 150 give
                    ' a single debit of 1000 to PurchaseAccID.
                    If Not PurchaseAccID = "0" Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = PurchaseAccID
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("ProviderInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If
                        command.Parameters(5).Value = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount"))
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else

                        For i = 0 To TableItemsAcc.Rows.Count - 1
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = TableItemsAcc.Rows(i).Item("AccID").ToString
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If ClsSys.SerialInvoNo = True Then
                                If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("ProviderInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                                End If
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            If i = TableItemsAcc.Rows.Count - 1 Then
                                Dim NuZeroAc As String
                                NuZeroAc = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount")) - Val(TableItemsAcc.Compute("Sum(Net)", String.Empty).ToString)
                                command.Parameters(5).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net")) + Val(NuZeroAc), 2)
                            Else
                                command.Parameters(5).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net").ToString), 2)
                            End If
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)
                        Next
                    End If
                    ' Tax is debited to objSettAcc(33) only when TaxAmount is positive and that
                    ' account is configured. The sales layouts use objSettAcc(32) instead.
                    If Val(Tb1.Rows(0).Item("TaxAmount")) > 0 Then
                        If Not objSettAcc(33) = "0" Then
                            command.Parameters(1).Value = objSettAcc(33)
                            command.Parameters(5).Value = Val(Tb1.Rows(0).Item("TaxAmount"))
                            command.Parameters(6).Value = 0
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    End If
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    ' When PCType is 1, tax is positive, and both objSettAcc(36) and
                    ' objSettAcc(33) are configured, AccIDTo is credited with Net minus tax, and
                    ' the tax is credited separately to objSettAcc(36). Otherwise AccIDTo takes
                    ' the full Net. Example: Net 1150 and TaxAmount 150 under that condition give
                    ' credits of 1000 and 150. The condition appears twice and must stay identical
                    ' in both places.
                    If Val(Tb1.Rows(0).Item("PCType")) = 1 And Val(Tb1.Rows(0).Item("TaxAmount")) > 0 And objSettAcc(36) <> "0" And objSettAcc(33) <> "0" Then
                        command.Parameters(6).Value = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount"))
                    Else
                        command.Parameters(6).Value = Val(Net)
                    End If
                    InsertNN = ExecuteGaidDetailLine(command)
                    If Val(Tb1.Rows(0).Item("PCType")) = 1 And Val(Tb1.Rows(0).Item("TaxAmount")) > 0 And objSettAcc(36) <> "0" And objSettAcc(33) <> "0" Then
                        command.Parameters(1).Value = objSettAcc(36)
                        command.Parameters(5).Value = 0

                        command.Parameters(6).Value = Val(Tb1.Rows(0).Item("TaxAmount"))
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If


                Case 13 'فاتوره مشتريات مردود أجل
                    ' Frm 13 debits AccIDTo with Net, then credits each item account with the
                    ' last-row correction, then credits tax to objSettAcc(33). The item loop
                    ' changes only the account and the amounts, so every line keeps the first
                    ' line's DocNo, description and dates.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    If ClsSys.SerialInvoNo = True Then
                        If Tb.Rows(0).Item("ProvInvNo").ToString = "" Then
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString & " # " + GetMsg("ProviderInvoiceNo") + Tb.Rows(0).Item("ProvInvNo").ToString
                        End If
                    Else
                        command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                    End If
                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString


                    InsertNN = ExecuteGaidDetailLine(command)
                    For i = 0 To TableItemsAcc.Rows.Count - 1
                        command.Parameters(1).Value = TableItemsAcc.Rows(i).Item("AccID").ToString
                        command.Parameters(5).Value = 0
                        If i = TableItemsAcc.Rows.Count - 1 Then
                            Dim NuZeroAc As String
                            NuZeroAc = Val(Net) - Val(Tb1.Rows(0).Item("TaxAmount")) - Val(TableItemsAcc.Compute("Sum(Net)", String.Empty).ToString)
                            command.Parameters(6).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net")) + Val(NuZeroAc), 2)
                        Else
                            command.Parameters(6).Value = Math.Round(Val(TableItemsAcc.Rows(i).Item("Net").ToString), 2)
                        End If
                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                    If Val(Tb1.Rows(0).Item("TaxAmount")) > 0 Then
                        If Not objSettAcc(33) = "0" Then
                            command.Parameters(1).Value = objSettAcc(33)
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(Tb1.Rows(0).Item("TaxAmount"))
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    End If
                Case 14 'سند قيد فوتشر
                    ' Each Tb row is one voucher line. ToAccID is debited with VoucherAmount,
                    ' reduced by TaxAmountExp when objSettAcc(33) is configured, and that tax is
                    ' debited to objSettAcc(33) on its own line. ClsSys.PostVouchersSummary equal
                    ' to "True" takes the description from VoucherDetails; any other value takes
                    ' it from VoucherDescriptions.
                    For i = 0 To Tb.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("ToAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If ClsSys.PostVouchersSummary = "True" Then
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDetails").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                        End If
                        If Not objSettAcc(33) = "0" Then
                            ' Example: VoucherAmount 115 and TaxAmountExp 15 give a debit of 100
                            ' to ToAccID and a debit of 15 to objSettAcc(33), so the row still
                            ' contributes 115 in total.
                            command.Parameters(5).Value = Math.Round(Val(Tb.Rows(i).Item("VoucherAmount").ToString) - Val(Tb.Rows(i).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(5).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)
                        End If
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                        ' The tax line keeps parameter 6 at 0 from the row line, and it reuses
                        ' that row's DocNo, description, dates and cost centre.
                        If Val(Tb.Rows(i).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(33) = "0" Then
                                command.Parameters(1).Value = objSettAcc(33)
                                command.Parameters(5).Value = Val(Tb.Rows(i).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                    Next
                    ' A single credit of VoucherTotal to row 0's FromAccID closes the voucher. It
                    ' balances the debits when VoucherTotal equals the sum of the VoucherAmount
                    ' values. With more than one row, the description shows the MultiAccounts
                    ' message instead of naming an account.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = Tb.Rows(0).Item("FromAccID").ToString
                    command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    If Tb.Rows.Count > 1 Then
                        command.Parameters(4).Value = GetMsg("MultiAccounts") + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                    Else
                        command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                    End If


                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Tb.Rows(0).Item("VoucherTotal").ToString)
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                    InsertNN = ExecuteGaidDetailLine(command)

                    '-----------------------------------------
                Case 15 'سند صرف  
                    ' Frm 15 is the reverse of Frm 14: row 0's FromAccID is debited first, and
                    ' then each row's ToAccID is credited.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = Tb.Rows(0).Item("FromAccID").ToString
                    command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    ' With several rows and SerialInvoNo off, the description is the MultiAccounts
                    ' message. With SerialInvoNo on, it names row 0's accounts and, when RefDocNo
                    ' is non-empty, appends the SalesmanInvoiceNo message and RefDocNo.
                    If Tb.Rows.Count > 1 Then
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("RefDocNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("RefDocNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = GetMsg("MultiAccounts") + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                        End If
                    Else
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("RefDocNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("RefDocNo").ToString
                            End If
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item(AccFr).ToString + " # " + Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                        End If
                    End If

                    ' With objSettAcc(21) configured, the FromAccID debit is VoucherTotal minus
                    ' the ComissCard and ComissTax totals from SumTotal, rounded to 2 decimals.
                    ' The commission and its tax are debited separately after the loop. Example:
                    ' VoucherTotal 500, ComissCard 10 and ComissTax 1.5 give 488.5 here, plus 10
                    ' and 1.5 later.
                    If Not objSettAcc(21) = "0" Then
                        command.Parameters(5).Value = Math.Round(Val(Tb.Rows(0).Item("VoucherTotal").ToString) - Val(SumTotal("ComissCard")) - Val(SumTotal("ComissTax")), 2)
                    Else
                        command.Parameters(5).Value = Math.Round(Val(Tb.Rows(0).Item("VoucherTotal").ToString), 2)
                    End If

                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    For i = 0 To Tb.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("ToAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString

                        ' With SerialInvoNo on, the row description ignores PostVouchersSummary.
                        ' When row 0's RefDocNo is empty it uses VoucherDetails; otherwise it uses
                        ' VoucherDescriptions plus the SalesmanInvoiceNo message and RefDocNo.
                        ' With SerialInvoNo off, PostVouchersSummary decides as in Frm 14.
                        If ClsSys.SerialInvoNo = True Then
                            If Tb.Rows(0).Item("RefDocNo").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDetails").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString & " # " + GetMsg("SalesmanInvoiceNo") + Tb.Rows(0).Item("RefDocNo").ToString
                            End If

                        Else
                            If ClsSys.PostVouchersSummary = "True" Then
                                command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDetails").ToString
                            Else

                                command.Parameters(4).Value = Tb.Rows(i).Item(AccFr).ToString + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString

                            End If

                        End If


                        command.Parameters(5).Value = 0

                        ' When objSettAcc(32) is configured, the row tax is split off and credited
                        ' to objSettAcc(32) on its own line, with parameter 5 still 0 from the row
                        ' line. Example: VoucherAmount 230 with TaxAmountExp 30 gives credits of
                        ' 200 and 30.
                        If Not objSettAcc(32) = "0" Then
                            command.Parameters(6).Value = Math.Round(Val(Tb.Rows(i).Item("VoucherAmount").ToString) - Val(Tb.Rows(i).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(6).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)
                        End If

                        command.Parameters(7).Value = Val(Frm)
                        ' DateHi for every row comes from row 0's DateGr, while DateGr itself
                        ' comes from each row.
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                        If Val(Tb.Rows(i).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(32) = "0" Then
                                command.Parameters(1).Value = objSettAcc(32)
                                command.Parameters(6).Value = Val(Tb.Rows(i).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                    Next


                    ' The commission lines run after the loop, so they reuse the last row's DocNo,
                    ' description, dates and cost centre. They are written only when the
                    ' ComissCard total is positive. The tax line also needs a non-zero rounded
                    ' ComissTax total, and it goes to objSettAcc(33).
                    If Not objSettAcc(21) = "0" Then
                        If Val(SumTotal("ComissCard")) > 0 Then

                            command.Parameters(1).Value = objSettAcc(21)
                            command.Parameters(5).Value = Math.Round(Val(SumTotal("ComissCard")), 2)
                            command.Parameters(6).Value = 0
                            InsertNN = ExecuteGaidDetailLine(command)
                            If Not Math.Round(Val(SumTotal("ComissTax")), 2) = 0 Then
                                command.Parameters(1).Value = objSettAcc(33)
                                command.Parameters(5).Value = Math.Round(Val(SumTotal("ComissTax")), 2)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                    End If
                    '---------------------------
                Case 37
                    ' Each Tb row gives a debit of VoucherAmount to FromAccID and a credit of the
                    ' same amount to ToAccID. StatsPay 2 picks the BankDepositCollected message,
                    ' and any other value picks BankDepositInCollected.
                    For i = 0 To Tb.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("FromAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString

                        If Val(Tb.Rows(i).Item("StatsPay").ToString) = 2 Then
                            command.Parameters(4).Value = GetMsg("BankDepositCollected") + " # " + Tb.Rows(i).Item(AccToName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                        Else
                            command.Parameters(4).Value = GetMsg("BankDepositInCollected") + " # " + Tb.Rows(i).Item(AccToName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                        End If
                        command.Parameters(5).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)

                        '---------ToAcc

                        command.Parameters(0).Value = MoveID
                        ' The ToAccID line sets every parameter again, so nothing carries over
                        ' from the FromAccID line.
                        command.Parameters(1).Value = Tb.Rows(i).Item("ToAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If Val(Tb.Rows(i).Item("StatsPay").ToString) = 2 Then
                            command.Parameters(4).Value = GetMsg("BankDepositCollected") + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                        Else
                            command.Parameters(4).Value = GetMsg("BankDepositInCollected") + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                        End If

                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)

                        ' StatsPay 3 adds a second pair with the sides swapped (debit ToAccID,
                        ' credit FromAccID, same amount). That row's four lines therefore net to
                        ' zero on both accounts. Example: VoucherAmount 200 gives each of the two
                        ' accounts one debit and one credit of 200.
                        If Val(Tb.Rows(i).Item("StatsPay").ToString) = 3 Then

                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = Tb.Rows(i).Item("ToAccID").ToString
                            command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                            command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                            command.Parameters(4).Value = GetMsg("BankDepositDeclined") + " # " + Tb.Rows(i).Item(AccFromName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                            command.Parameters(5).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)
                            command.Parameters(6).Value = 0

                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(i).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)

                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = Tb.Rows(i).Item("FromAccID").ToString
                            command.Parameters(2).Value = Tb.Rows(i).Item("VoucherCode").ToString
                            command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                            command.Parameters(4).Value = GetMsg("BankDepositDeclined") + " # " + Tb.Rows(i).Item(AccToName).ToString + " // " + Tb.Rows(i).Item("VoucherDescriptions").ToString
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(Tb.Rows(i).Item("VoucherAmount").ToString)


                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(i).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)


                        End If

                    Next
                ''''''''''''''''''إدارة الأصول
                Case 17
                    ' TypeDoc is compared as a number. TypeDoc 2 debits ToAccID with VoucherAmount
                    ' and credits FromAccID with VoucherTotal, less TaxAmountExp when
                    ' objSettAcc(33) is configured; that tax is then credited to objSettAcc(33).
                    ' Any other TypeDoc reverses the sides and uses objSettAcc(32) for the tax.
                    If Tb.Rows(0).Item("TypeDoc").ToString = 2 Then

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("ToAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item(AccFromName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("VoucherAmount").ToString)
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)


                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("FromAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString


                        command.Parameters(5).Value = 0
                        If Not objSettAcc(33) = "0" Then
                            command.Parameters(6).Value = Math.Round(Val(Tb.Rows(0).Item("VoucherTotal").ToString) - Val(Tb.Rows(0).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(6).Value = Val(Tb.Rows(0).Item("VoucherTotal").ToString)
                        End If

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        ' The tax line replaces only the account and parameter 6. Parameter 5 is
                        ' still 0 from the FromAccID line, so the tax lands on the credit side.
                        If Val(Tb.Rows(0).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(33) = "0" Then
                                command.Parameters(1).Value = objSettAcc(33)
                                command.Parameters(6).Value = Val(Tb.Rows(0).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                    Else

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("FromAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        ' With SerialInvoNo on and an InvoiceNo other than "0", the SalesInvoiceNo
                        ' message and the number are appended to the description. The ToAccID line
                        ' below applies the same rule.
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                        Else
                            If Tb.Rows(0).Item("InvoiceNo").ToString = "0" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccToName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString + " # " + GetMsg("SalesInvoiceNo") + Tb.Rows(0).Item("InvoiceNo").ToString
                            End If

                        End If


                        ' Example: VoucherTotal 1150 and TaxAmountExp 150 with objSettAcc(32)
                        ' configured give a debit of 1000 to FromAccID and a debit of 150 to
                        ' objSettAcc(32). These are matched by the VoucherAmount credit to ToAccID
                        ' when VoucherAmount is 1150.
                        If Not objSettAcc(32) = "0" Then
                            command.Parameters(5).Value = Math.Round(Val(Tb.Rows(0).Item("VoucherTotal").ToString) - Val(Tb.Rows(0).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(5).Value = Val(Tb.Rows(0).Item("VoucherTotal").ToString)
                        End If

                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        If Val(Tb.Rows(0).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(32) = "0" Then
                                command.Parameters(1).Value = objSettAcc(32)
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("ToAccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("VoucherCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(0).Item(AccFromName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                        Else
                            If Tb.Rows(0).Item("InvoiceNo").ToString = "0" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFromName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item(AccFromName).ToString + " // " + Tb.Rows(0).Item("VoucherDetails").ToString + " # " + GetMsg("SalesInvoiceNo") + Tb.Rows(0).Item("InvoiceNo").ToString
                            End If

                        End If

                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(0).Item("VoucherAmount").ToString)

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                    End If
                Case 18 'تسوية إدخال أصول
                    ' Each Tb row gives a debit of Amount to AccIDExp, a debit of TaxAmountExp to
                    ' objSettAcc(33) when the tax is positive and the account is configured, and a
                    ' credit to AccID. That credit is Amount plus the tax, or only Amount when
                    ' objSettAcc(33) is "0". DocNo always comes from row 0's InvoiceID, and DateHi
                    ' comes from the row's own DateHi column.
                    For i = 0 To Tb.Rows.Count - 1

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("AccIDExp").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpFund).ToString + " // " + Tb.Rows(i).Item("Notes").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpFund).ToString + " // " + Tb.Rows(i).Item("Notes").ToString + " # " + GetMsg("PurchaseInvoiceNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        End If

                        command.Parameters(5).Value = Val(Tb.Rows(i).Item("Amount").ToString)
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateHi").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                        If Val(Tb.Rows(i).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(33) = "0" Then
                                command.Parameters(1).Value = objSettAcc(33)
                                command.Parameters(5).Value = Val(Tb.Rows(i).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("AccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpName).ToString + " // " + Tb.Rows(i).Item("Notes").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpName).ToString + " // " + Tb.Rows(i).Item("Notes").ToString + " # " + GetMsg("PurchaseInvoiceNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        End If

                        command.Parameters(5).Value = 0
                        If Not objSettAcc(33) = "0" Then
                            ' Example: Amount 1000 and TaxAmountExp 150 give debits of 1000 and
                            ' 150 and a single credit of 1150.
                            command.Parameters(6).Value = Math.Round(Val(Tb.Rows(i).Item("Amount").ToString) + Val(Tb.Rows(i).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(6).Value = Val(Tb.Rows(i).Item("Amount").ToString)
                        End If


                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateHi").ToString
                        ' The credit line takes its cost centre from row 0, while the debit line
                        ' uses the current row's.
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString


                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                Case 19 'إيقاف أصول
                    ' Frm 19 repeats the Frm 18 pattern row by row. It differs only in the
                    ' SalesInvoiceNo message appended when SerialInvoNo is on.
                    For i = 0 To Tb.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("AccIDExp").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpFund).ToString + " // " + Tb.Rows(i).Item("Notes").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpFund).ToString + " // " + Tb.Rows(i).Item("Notes").ToString + " # " + GetMsg("SalesInvoiceNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        End If

                        command.Parameters(5).Value = Val(Tb.Rows(i).Item("Amount").ToString)
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateHi").ToString
                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                        If Val(Tb.Rows(i).Item("TaxAmountExp").ToString) > 0 Then
                            If Not objSettAcc(33) = "0" Then
                                command.Parameters(1).Value = objSettAcc(33)
                                command.Parameters(5).Value = Val(Tb.Rows(i).Item("TaxAmountExp").ToString)
                                InsertNN = ExecuteGaidDetailLine(command)
                            End If
                        End If

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(i).Item("AccID").ToString
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("DateGr").ToString
                        If ClsSys.SerialInvoNo = False Then
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpName).ToString + " // " + Tb.Rows(i).Item("Notes").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(i).Item(AccExpName).ToString + " // " + Tb.Rows(i).Item("Notes").ToString + " # " + GetMsg("SalesInvoiceNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        End If

                        command.Parameters(5).Value = 0

                        If Not objSettAcc(33) = "0" Then
                            command.Parameters(6).Value = Math.Round(Val(Tb.Rows(i).Item("Amount").ToString) + Val(Tb.Rows(i).Item("TaxAmountExp").ToString), 2)
                        Else
                            command.Parameters(6).Value = Val(Tb.Rows(i).Item("Amount").ToString)
                        End If


                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("DateHi").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                Case 21 'رسكله الأصول


                    ' Each Tb row gives one debit to AccIDFr and one credit to AccIDTo, both for
                    ' AccAmount. DocNo is the row's AssetNos, and the dates come from ToDate and
                    ' ToDateHi.
                    For i = 0 To Tb.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr

                        command.Parameters(2).Value = Tb.Rows(i).Item("AssetNos").ToString
                        command.Parameters(3).Value = Tb.Rows(i).Item("ToDate").ToString


                        command.Parameters(4).Value = Tb.Rows(i).Item(AccName).ToString + " // " + Tb.Rows(i).Item("Notes").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(i).Item("AccAmount").ToString)
                        command.Parameters(6).Value = 0

                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(i).Item("ToDateHi").ToString

                        command.Parameters(9).Value = Tb.Rows(i).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)


                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(i).Item("AccAmount").ToString)


                        InsertNN = ExecuteGaidDetailLine(command)
                    Next
                Case 22
                    ' DepratTo is the BeginingFYGr of the current financial year. DeprationValue
                    ' sums AccAmount from View_FexidAssetsDepration for this AssetCode and branch,
                    ' where ToDate falls between that start and DateRemove, so only depreciation
                    ' dated within the current year is counted here.
                    Dim DepratTo As Object = MaxAccount("Select BeginingFYGr from FinancialYear WHERE FinancialID=" & FinancialID & "")
                    Dim DeprationValue As String = Val(MaxAccount("select Sum(AccAmount) as D from View_FexidAssetsDepration where AssetCode=" & Tb.Rows(0).Item("AssetCode").ToString & " and ToDate BETWEEN '" & DepratTo & "' AND '" & Tb.Rows(0).Item("DateRemove").ToString & "' and BranchID=" & branchId & ""))
                    ' AmountTotal is PurchasePrice plus the sum of PriceAdded for the asset,
                    ' rounded to 2 decimals. DepratTotal is the opening credit minus debit of the
                    ' asset's AccDeID account in AccountBalance for this branch and year.
                    Dim AmountTotal As String = Math.Round(Val(Tb.Rows(0).Item("PurchasePrice").ToString) + Val(MaxAccount("select Sum(PriceAdded) as D from FxiedAssetsAdded where AssetID=" & Tb.Rows(0).Item("AssetID").ToString & " and BranchID=" & branchId & "")), 2)
                    Dim DepratTotal As String = Val(MaxAccount("select Sum(StartCredit-StartDebit) as D from AccountBalance where AccID=(Select AccDeID from FxiedAssets where AssetCode=" & Tb.Rows(0).Item("AssetCode").ToString & " and BranchID=" & branchId & ") and BranchID=" & branchId & " and FinancialID=" & FinancialID & ""))
                    ' BalanceNet = DepratTotal + DeprationValue, and BookValNet = AmountTotal -
                    ' BalanceNet - AmountRemove. Example: AmountTotal 12000, DepratTotal 3000,
                    ' DeprationValue 1000 and AmountRemove 7000 give BalanceNet 4000 and
                    ' BookValNet 1000.
                    Dim BalanceNet As Double = Math.Round(Val(DepratTotal) + Val(DeprationValue), 2)
                    Dim BookValNet As String = Math.Round(Val(AmountTotal) - Val(BalanceNet) - Val(Tb.Rows(0).Item("AmountRemove").ToString), 2)

                    ' Continuing that example: AccDeID is debited 4000 and AccCashID 7000 here,
                    ' AccProfitID is debited 1000 below, and AccID gets a final credit of 12000,
                    ' so both sides total 12000. Each of the first three lines is skipped when its
                    ' amount is not positive.
                    If Val(BalanceNet) > 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccDeID").ToString

                        command.Parameters(2).Value = Tb.Rows(0).Item("AssetCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateRemove").ToString

                        command.Parameters(4).Value = Tb.Rows(0).Item(AccName).ToString + " // " + Tb.Rows(0).Item("NotesRemove").ToString
                        command.Parameters(5).Value = Val(BalanceNet)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateRemoveHi").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    If Val(Tb.Rows(0).Item("AmountRemove").ToString) > 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccCashID").ToString

                        command.Parameters(2).Value = Tb.Rows(0).Item("AssetCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateRemove").ToString

                        command.Parameters(4).Value = Tb.Rows(0).Item(AccName).ToString + " // " + Tb.Rows(0).Item("NotesRemove").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountRemove").ToString)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateRemoveHi").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    If Val(BookValNet) > 0 Then

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccProfitID").ToString

                        command.Parameters(2).Value = Tb.Rows(0).Item("AssetCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateRemove").ToString

                        command.Parameters(4).Value = Tb.Rows(0).Item(AccName).ToString + " // " + Tb.Rows(0).Item("NotesRemove").ToString
                        command.Parameters(5).Value = Val(BookValNet)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateRemoveHi").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    ' A negative BookValNet goes to AccProfitID as a credit of its absolute value.
                    ' Example: AmountRemove 9000 in the same case gives BookValNet -1000, so
                    ' debits of 4000 + 9000 = 13000 face credits of 12000 + 1000.
                    If Val(BookValNet) < 0 Then

                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccProfitID").ToString

                        command.Parameters(2).Value = Tb.Rows(0).Item("AssetCode").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateRemove").ToString

                        command.Parameters(4).Value = Tb.Rows(0).Item(AccName).ToString + " // " + Tb.Rows(0).Item("NotesRemove").ToString
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Math.Abs(Val(BookValNet))
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateRemoveHi").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                    ' The asset's AccID is always credited with AmountTotal, even when every other
                    ' line was skipped.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = Tb.Rows(0).Item("AccID").ToString
                    command.Parameters(2).Value = Tb.Rows(0).Item("AssetCode").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateRemove").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item(AccName).ToString + " // " + Tb.Rows(0).Item("NotesRemove").ToString
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(AmountTotal)
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateRemoveHi").ToString

                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)
                Case 23 'إنتاج
                    ' When Net is non-zero, AccIDFr is debited with Net and each TbW row is
                    ' credited with its Net. A zero Net writes none of these lines.
                    If Not Val(Net) = 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        command.Parameters(5).Value = Val(Net)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        For i = 0 To TbW.Rows.Count - 1
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(TbW.Rows(i).Item("Net"))

                            InsertNN = ExecuteGaidDetailLine(command)


                        Next
                    End If

                    Dim NetCostDircet, NetCostNoDirect As String
                    ' Production costs are split by the CostStats of their CostNo in
                    ' CostProduction. CostStats 0 feeds NetCostDircet and CostStats 1 feeds
                    ' NetCostNoDirect, each summed from ExpensesProduction for this branch and
                    ' InvoiceCode and rounded to 2 decimals.
                    NetCostDircet = Math.Round(Val(MaxAccount("Select Sum(CostAmount) from ExpensesProduction where BranchID=" & branchId & " and InvoiceCode=" & Tb.Rows(0).Item("InvoiceCode").ToString & " and CostNo in (select CostNo from  CostProduction where CostStats=0)")), 2)
                    NetCostNoDirect = Math.Round(Val(MaxAccount("Select Sum(CostAmount) from ExpensesProduction where BranchID=" & branchId & " and InvoiceCode=" & Tb.Rows(0).Item("InvoiceCode").ToString & " and CostNo in (select CostNo from  CostProduction where CostStats=1)")), 2)

                    ' When the two sums together are positive, AccIDFr is debited with their
                    ' total. Each part is then credited either to one configured account
                    ' (objSettAcc(29) for CostStats 0, objSettAcc(30) for CostStats 1) or, when
                    ' that account is "0", line by line from Tb2.
                    If Val(NetCostDircet) + Val(NetCostNoDirect) > 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = GetMsg("EstimatedCostsProductionOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(5).Value = Val(NetCostDircet) + Val(NetCostNoDirect)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)

                        If Not Val(NetCostDircet) = 0 Then
                            If Not objSettAcc(29) = "0" Then
                                ' The configured-account path writes one credit for the whole
                                ' direct total and does not read Tb2.
                                command.Parameters(1).Value = objSettAcc(29)
                                command.Parameters(4).Value = GetMsg("EstimatedDirectCostsProductionOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Val(NetCostDircet)
                                InsertNN = ExecuteGaidDetailLine(command)
                            Else
                                ' Line-by-line crediting takes every Tb2 row with the matching
                                ' CostStats. It requires GetEnter4 to return "1" for that row's
                                ' AccID in TreeAccount.MainOrSub. Any other value throws
                                ' InvalidOperationException with the DirectCosts message, and the
                                ' Catch turns that into a rollback of the whole posting before
                                ' rethrowing it.
                                For i = 0 To Tb2.Rows.Count - 1
                                    If Val(Tb2.Rows(i).Item("CostStats").ToString) = 0 Then
                                        If GetEnter4("TreeAccount", "MainOrSub", "AccID", Tb2.Rows(i).Item("AccID").ToString) = "1" Then

                                            command.Parameters(1).Value = Tb2.Rows(i).Item("AccID").ToString

                                            ' The description ends with a fixed literal and the
                                            ' Tb2 row's InvoiceID, not with a GetMsg message, so
                                            ' it does not change with the language setting.
                                            command.Parameters(4).Value = Tb2.Rows(i).Item("CostName").ToString + " | " + Tb2.Rows(i).Item("CostNotes").ToString + " ,  أمر أنتاج رقم " + Tb2.Rows(i).Item("InvoiceID").ToString

                                            command.Parameters(5).Value = 0
                                            command.Parameters(6).Value = Val(Tb2.Rows(i).Item("CostAmount").ToString)
                                            InsertNN = ExecuteGaidDetailLine(command)

                                        Else
                                            Throw New InvalidOperationException(GetMsg("DirectCosts"))
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        If Not Val(NetCostNoDirect) = 0 Then
                            If Not objSettAcc(30) = "0" Then
                                command.Parameters(1).Value = objSettAcc(30)
                                command.Parameters(4).Value = GetMsg("EstimatedNotDirectCostsProductionOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Val(NetCostNoDirect)
                                InsertNN = ExecuteGaidDetailLine(command)
                            Else
                                ' The same line-by-line rule applies for CostStats 1, throwing
                                ' with the IndirectCosts message when an account fails the
                                ' MainOrSub check.
                                For i = 0 To Tb2.Rows.Count - 1
                                    If Val(Tb2.Rows(i).Item("CostStats").ToString) = 1 Then
                                        If GetEnter4("TreeAccount", "MainOrSub", "AccID", Tb2.Rows(i).Item("AccID").ToString) = "1" Then

                                            command.Parameters(1).Value = Tb2.Rows(i).Item("AccID").ToString

                                            command.Parameters(4).Value = Tb2.Rows(i).Item("CostName").ToString + " | " + Tb2.Rows(i).Item("CostNotes").ToString + " ,  أمر أنتاج رقم " + Tb2.Rows(i).Item("InvoiceID").ToString

                                            command.Parameters(5).Value = 0
                                            command.Parameters(6).Value = Val(Tb2.Rows(i).Item("CostAmount").ToString)
                                            InsertNN = ExecuteGaidDetailLine(command)

                                        Else
                                            Throw New InvalidOperationException(GetMsg("IndirectCosts"))
                                        End If
                                    End If
                                Next
                            End If
                        End If


                    End If
                Case 24 'تسوية جرد
                    ' Each TbW row is debited with its Net. AccIDTo is then credited with the
                    ' total Net, once the loop has set the shared parameters.
                    For i = 0 To TbW.Rows.Count - 1
                        command.Parameters(0).Value = MoveID
                        If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                            command.Parameters(1).Value = objSettAcc(11)
                        Else
                            command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                        End If
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        command.Parameters(5).Value = Val(TbW.Rows(i).Item("Net"))
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)

                    Next
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)
                    ' With objSettAcc(31) configured and a non-zero NetCostLoss, a further pair of
                    ' lines debits objSettAcc(31) and credits AccIDTo with the loss. Its
                    ' description is the AmountQuantityProdctionLoss message followed by
                    ' InvoiceID.
                    If Not objSettAcc(31) = "0" Then
                        If Not Val(NetCostLoss) = 0 Then
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = objSettAcc(31)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(4).Value = GetMsg("AmountQuantityProdctionLoss") + Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(5).Value = Val(NetCostLoss)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)

                            command.Parameters(1).Value = AccIDTo
                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(NetCostLoss)
                            InsertNN = ExecuteGaidDetailLine(command)

                        End If
                    End If
                Case 28 '' أمر فرز
                    ' Frm 28 starts with a debit of NetCost to AccIDTo. TbW rows whose ProductItem
                    ' is "0" are then credited with their Net, and rows with any other ProductItem
                    ' are debited further down with their cost, so the two loops split TbW into
                    ' two groups by that flag.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = Val(NetCost)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                    InsertNN = ExecuteGaidDetailLine(command)
                    Dim NetCostDircet, NetCostNoDirect As String
                    For i = 0 To TbW.Rows.Count - 1

                        If TbW.Rows(i).Item("ProductItem").ToString = "0" Then
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If

                            command.Parameters(5).Value = 0
                            command.Parameters(6).Value = Val(TbW.Rows(i).Item("Net"))
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    Next
                    ' Costs are gathered exactly as for Frm 23, with the same accounts and Tb2
                    ' rules, but with the sort-order messages.
                    NetCostDircet = Math.Round(Val(MaxAccount("Select Sum(CostAmount) from ExpensesProduction where BranchID=" & branchId & " And InvoiceCode=" & Tb.Rows(0).Item("InvoiceCode").ToString & " And CostNo In (Select CostNo from  CostProduction where CostStats=0)")), 2)
                    NetCostNoDirect = Math.Round(Val(MaxAccount("Select Sum(CostAmount) from ExpensesProduction where BranchID=" & branchId & " And InvoiceCode=" & Tb.Rows(0).Item("InvoiceCode").ToString & " And CostNo In (Select CostNo from  CostProduction where CostStats=1)")), 2)

                    If Val(NetCostDircet) + Val(NetCostNoDirect) > 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(4).Value = GetMsg("EstimatedCostsSortOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(5).Value = Val(NetCostDircet) + Val(NetCostNoDirect)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        If Not Val(NetCostDircet) = 0 Then
                            If Not objSettAcc(29) = "0" Then
                                command.Parameters(1).Value = objSettAcc(29)
                                command.Parameters(4).Value = GetMsg("EstimatedDirectCostsSortOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Val(NetCostDircet)
                                InsertNN = ExecuteGaidDetailLine(command)
                            Else
                                For i = 0 To Tb2.Rows.Count - 1
                                    If Val(Tb2.Rows(i).Item("CostStats").ToString) = 0 Then
                                        If GetEnter4("TreeAccount", "MainOrSub", "AccID", Tb2.Rows(i).Item("AccID").ToString) = "1" Then

                                            command.Parameters(1).Value = Tb2.Rows(i).Item("AccID").ToString

                                            command.Parameters(4).Value = Tb2.Rows(i).Item("CostName").ToString + " | " + Tb2.Rows(i).Item("CostNotes").ToString + " ,  أمر فرز رقم " + Tb2.Rows(i).Item("InvoiceID").ToString

                                            command.Parameters(5).Value = 0
                                            command.Parameters(6).Value = Val(Tb2.Rows(i).Item("CostAmount").ToString)
                                            InsertNN = ExecuteGaidDetailLine(command)

                                        Else
                                            Throw New InvalidOperationException(GetMsg("DirectCosts"))
                                        End If
                                    End If
                                Next
                            End If
                        End If

                        If Not Val(NetCostNoDirect) = 0 Then
                            If Not objSettAcc(30) = "0" Then
                                command.Parameters(1).Value = objSettAcc(30)
                                command.Parameters(4).Value = GetMsg("EstimatedNotDirectCostsSortOrder") + Tb.Rows(0).Item("InvoiceID").ToString
                                command.Parameters(5).Value = 0
                                command.Parameters(6).Value = Val(NetCostNoDirect)
                                InsertNN = ExecuteGaidDetailLine(command)
                            Else
                                For i = 0 To Tb2.Rows.Count - 1
                                    If Val(Tb2.Rows(i).Item("CostStats").ToString) = 1 Then
                                        If GetEnter4("TreeAccount", "MainOrSub", "AccID", Tb2.Rows(i).Item("AccID").ToString) = "1" Then

                                            command.Parameters(1).Value = Tb2.Rows(i).Item("AccID").ToString

                                            command.Parameters(4).Value = Tb2.Rows(i).Item("CostName").ToString + " | " + Tb2.Rows(i).Item("CostNotes").ToString + " ,  أمر فرز رقم " + Tb2.Rows(i).Item("InvoiceID").ToString

                                            command.Parameters(5).Value = 0
                                            command.Parameters(6).Value = Val(Tb2.Rows(i).Item("CostAmount").ToString)
                                            InsertNN = ExecuteGaidDetailLine(command)

                                        Else
                                            Throw New InvalidOperationException(GetMsg("IndirectCosts"))
                                        End If
                                    End If
                                Next
                            End If
                        End If
                    End If

                    For i = 0 To TbW.Rows.Count - 1

                        ' These rows set parameters 0, 2, 3 and 4 again, because the cost block
                        ' above may have left a cost-specific description in parameter 4. With
                        ' objSettAcc(31) configured, each row is debited with NetCost minus
                        ' NetLoss; otherwise with the full NetCost, to 4 decimals. Example:
                        ' NetCost 500 and NetLoss 20 give a debit of 480 here.
                        If Not TbW.Rows(i).Item("ProductItem").ToString = "0" Then
                            command.Parameters(0).Value = MoveID
                            If TbW.Rows(i).Item("BWAccID").ToString = "0" Then
                                command.Parameters(1).Value = objSettAcc(11)
                            Else
                                command.Parameters(1).Value = TbW.Rows(i).Item("BWAccID").ToString
                            End If
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString

                            If Not objSettAcc(31) = "0" Then
                                command.Parameters(5).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")) - Val(TbW.Rows(i).Item("NetLoss")), 4)
                            Else
                                command.Parameters(5).Value = Math.Round(Val(TbW.Rows(i).Item("NetCost")), 4)

                            End If

                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    Next


                    ' The loss line reuses DocNo, dates and GaneralType from the last product row,
                    ' and replaces the account, description and amounts. It is written only when
                    ' objSettAcc(31) is configured and NetCostLoss is non-zero.
                    If Not objSettAcc(31) = "0" Then
                        If Not Val(NetCostLoss) = 0 Then
                            command.Parameters(1).Value = objSettAcc(31)
                            command.Parameters(4).Value = GetMsg("AmountQuantitySortLoss") + Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(5).Value = Val(NetCostLoss)
                            command.Parameters(6).Value = 0
                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                    End If

                    ' The closing credit of Net to AccIDTo is written only when Net is non-zero.
                    ' Its DocNo and dates carry over from the earlier lines.
                    If Not Val(Net) = 0 Then
                        command.Parameters(1).Value = AccIDTo

                        command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString


                        InsertNN = ExecuteGaidDetailLine(command)

                    End If
                ''''Special
                Case 30 ''أمر بيع
                    ' For PayType 0 the cash line is written when AmountCash is positive, or when
                    ' cash and bank add up to 0; in the second case it is a zero debit to MAccID.
                    ' Example: AmountCash 0 and AmountVBank 0 still give one zero line, while
                    ' AmountCash 0 and AmountVBank 250 give none.
                    If Tb.Rows(0).Item("PayType").ToString = 0 Then
                        If Val(Tb.Rows(0).Item("AmountCash").ToString) > 0 Or (Val(Tb.Rows(0).Item("AmountCash").ToString) + Val(Tb.Rows(0).Item("AmountVBank").ToString) = 0) Then
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = Tb.Rows(0).Item("MAccID").ToString
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            ' An empty Note switches the description to CustomerName plus the
                            ' JobOrderNo message and InvoiceID. This rule repeats on every Frm 30
                            ' line.
                            If Tb.Rows(0).Item("Note").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderNo") + Tb.Rows(0).Item("InvoiceID").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If

                            command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountCash").ToString)
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString


                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                        End If
                        ' The bank side follows Frm 9, with two differences. The MainData lookup
                        ' uses AccCheckID from Tb rather than Tb1, and the commission line is
                        ' written whenever AccComPoint is configured, even when ComissCard is
                        ' zero. The text of AmountVBank is compared with 0 as a number.
                        If Tb.Rows(0).Item("AmountVBank").ToString > 0 Then
                            Dim AccComPoint As String
                            AccComPoint = objSettAcc(21)
                            command.Parameters(0).Value = MoveID
                            command.Parameters(1).Value = GetEnter8("MainData", "MAccID", "MDCode", Tb.Rows(0).Item("AccCheckID"), "MFrmValue", 0, "MBranchID", branchId)
                            command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                            command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                            If Tb.Rows(0).Item("Note").ToString = "" Then
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderNo") + Tb.Rows(0).Item("InvoiceID").ToString
                            Else
                                command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                            End If
                            If Not AccComPoint = "0" Then
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountVBank").ToString) - Val(Tb.Rows(0).Item("ComissCard").ToString) - Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2)
                            Else
                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("AmountVBank").ToString)
                            End If
                            command.Parameters(6).Value = 0
                            command.Parameters(7).Value = Val(Frm)
                            command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString


                            command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                            InsertNN = ExecuteGaidDetailLine(command)
                            If Not AccComPoint = "0" Then
                                command.Parameters(0).Value = MoveID
                                command.Parameters(1).Value = AccComPoint
                                command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                                command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                                If Tb.Rows(0).Item("Note").ToString = "" Then
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderNo") + Tb.Rows(0).Item("InvoiceID").ToString
                                Else
                                    command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                                End If

                                command.Parameters(5).Value = Val(Tb.Rows(0).Item("ComissCard").ToString)
                                command.Parameters(6).Value = 0
                                command.Parameters(7).Value = Val(Frm)
                                command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString


                                command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                                InsertNN = ExecuteGaidDetailLine(command)
                                'عمولة الفيزا
                                If Not Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2) = 0 Then
                                    command.Parameters(1).Value = objSettAcc(33)
                                    command.Parameters(5).Value = Math.Round(Val(Tb.Rows(0).Item("ComissTax").ToString), 2)
                                    InsertNN = ExecuteGaidDetailLine(command)
                                    '-------------
                                End If
                            End If
                        End If

                        ' The PayType 0 entry closes with a credit of Net to AccIDTo, reusing the
                        ' description and dates from whichever line ran last.
                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)
                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        ' Any other PayType writes two lines with 0 on both sides, first to
                        ' AccIDFr and then to AccIDTo.
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If Tb.Rows(0).Item("Note").ToString = "" Then
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If

                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        ' The AccIDTo line repeats the AccIDFr line with only the account changed,
                        ' so it is also a zero line.
                        command.Parameters(1).Value = AccIDTo


                        InsertNN = ExecuteGaidDetailLine(command)


                    End If

                Case 31 'إذن مردود بيع
                    ' PayType 0 debits AccIDTo and credits AccIDFr, both with Net. Any other
                    ' PayType first writes a line with 0 on both sides to AccIDTo, and then
                    ' credits AccIDFr with Net.
                    If Tb.Rows(0).Item("PayType").ToString = 0 Then
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If Tb.Rows(0).Item("Note").ToString = "" Then
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderReturnNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If

                        command.Parameters(5).Value = Val(Net)
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)
                        InsertNN = ExecuteGaidDetailLine(command)
                    Else
                        command.Parameters(0).Value = MoveID
                        command.Parameters(1).Value = AccIDTo
                        command.Parameters(2).Value = Tb.Rows(0).Item("InvoiceID").ToString
                        command.Parameters(3).Value = Tb.Rows(0).Item("DateGr").ToString
                        If Tb.Rows(0).Item("Note").ToString = "" Then
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " # " + GetMsg("JobOrderReturnNo") + Tb.Rows(0).Item("InvoiceID").ToString
                        Else
                            command.Parameters(4).Value = Tb.Rows(0).Item("CustomerName").ToString + " // " + Tb.Rows(0).Item("Note").ToString
                        End If

                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = 0
                        command.Parameters(7).Value = Val(Frm)
                        command.Parameters(8).Value = Tb.Rows(0).Item("DateGr").ToString

                        command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                        InsertNN = ExecuteGaidDetailLine(command)

                        command.Parameters(1).Value = AccIDFr
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                Case 101
                    ' Frm 101, 105, 106 and 107 share one two-line shape: a debit to AccIDFr and a
                    ' credit to AccIDTo, both for Net. DocNo and the date come from each type's
                    ' own order columns. @DateHi is the order date parsed by CDate under the
                    ' current culture and formatted as yyyy/MM/dd, so date text that CDate cannot
                    ' parse throws and rolls the posting back.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDFr
                    command.Parameters(2).Value = Tb.Rows(0).Item("LoanOrderNo").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("LoanOrderDate").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("LoanOrderDate").ToString), "yyyy/MM/dd")
                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    command.Parameters(1).Value = AccIDTo
                    ' For 101 and 105 only the credit line's description adds EmployeeNameA; for
                    ' 106 and 107 it is the debit line that carries the name.
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString + " | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)

                    InsertNN = ExecuteGaidDetailLine(command)
                Case 105
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDFr
                    ' Frm 105 takes its number and date from OhdaOrderNo and OhdaOrderDate, and
                    ' its note from Notes rather than Note.
                    command.Parameters(2).Value = Tb.Rows(0).Item("OhdaOrderNo").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("OhdaOrderDate").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Notes").ToString

                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("OhdaOrderDate").ToString), "yyyy/MM/dd")

                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(4).Value = Tb.Rows(0).Item("Notes").ToString + " | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)
                Case 106
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDFr
                    command.Parameters(2).Value = Tb.Rows(0).Item("BonusOrderNo").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("BonusOrderDate").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString + " | " + Tb.Rows(0).Item("EmployeeNameA").ToString

                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("BonusOrderDate").ToString), "yyyy/MM/dd")
                    ' Frm 106 and 107, like the payroll layouts, pass CostCenterID through Val so
                    ' the parameter gets a number, while 101 and 105 pass the raw text.
                    command.Parameters(9).Value = Val(Tb.Rows(0).Item("CostCenterID").ToString)

                    InsertNN = ExecuteGaidDetailLine(command)

                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)
                Case 107
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDFr
                    command.Parameters(2).Value = Tb.Rows(0).Item("TicOrderNo").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("TicOrderDate").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString + " | " + Tb.Rows(0).Item("EmployeeNameA").ToString

                    command.Parameters(5).Value = Val(Net)
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("TicOrderDate").ToString), "yyyy/MM/dd")
                    command.Parameters(9).Value = Val(Tb.Rows(0).Item("CostCenterID").ToString)

                    InsertNN = ExecuteGaidDetailLine(command)

                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(4).Value = Tb.Rows(0).Item("Note").ToString
                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)
                    InsertNN = ExecuteGaidDetailLine(command)
                Case 103, 102  'مرتبات
                    ' The payroll debit to AccIDFr is BasicSalary + HousingAllow + TransAllow +
                    ' OtherAllow + HealthInsurance - Socialinsurance. Example: 5000 + 1250 + 500 +
                    ' 0 + 0 - 450 gives 6300.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = AccIDFr
                    command.Parameters(2).Value = Tb.Rows(0).Item("PayRollID").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("PayRollDate").ToString
                    command.Parameters(4).Value = Tb.Rows(0).Item("Notes").ToString
                    command.Parameters(5).Value = Val(Tb.Rows(0).Item("BasicSalary")) + Val(Tb.Rows(0).Item("HousingAllow")) + Val(Tb.Rows(0).Item("TransAllow")) + Val(Tb.Rows(0).Item("OtherAllow")) + Val(Tb.Rows(0).Item("HealthInsurance")) - Val(Tb.Rows(0).Item("Socialinsurance"))
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("PayRollDate").ToString), "yyyy/MM/dd")
                    command.Parameters(9).Value = Val(Tb.Rows(0).Item("CostCenterID").ToString)

                    InsertNN = ExecuteGaidDetailLine(command)
                    ' Bonus plus overtime is debited to objSettAccHR(25), and leave allowance to
                    ' objSettAccHR(29), when positive. Both keep DocNo, dates and cost centre from
                    ' the first payroll line.
                    If Val(Tb.Rows(0).Item("BonusAmount")) + Val(Tb.Rows(0).Item("TotalOverTime")) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(25)
                        ' These descriptions are fixed literals joined to EmployeeNameA rather
                        ' than GetMsg messages, so they do not follow currentLanguage.
                        command.Parameters(4).Value = "عمولات وإضافي للموظف  | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("BonusAmount")) + Val(Tb.Rows(0).Item("TotalOverTime"))
                        command.Parameters(6).Value = 0
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    If Val(Tb.Rows(0).Item("AllowanceLeave")) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(29)
                        command.Parameters(4).Value = "مصاريف بدل إجازه  | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("AllowanceLeave"))
                        command.Parameters(6).Value = 0
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    ' AccIDTo is credited with Net. Example: debits of 6300 and 700 (bonus), with
                    ' deductions of 200 and a loan of 300 credited below, balance when Net is
                    ' 6500.
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(4).Value = Tb.Rows(0).Item("Notes").ToString

                    command.Parameters(5).Value = 0
                    command.Parameters(6).Value = Val(Net)

                    command.Parameters(9).Value = Tb.Rows(0).Item("CostCenterID").ToString

                    InsertNN = ExecuteGaidDetailLine(command)

                    ' TotalDeduction, AbesnAmount and OpenBalance together are credited to
                    ' objSettAccHR(22) when their sum is positive.
                    If Val(Tb.Rows(0).Item("TotalDeduction")) + Val(Tb.Rows(0).Item("AbesnAmount")) + Val(Tb.Rows(0).Item("OpenBalance")) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(22)
                        command.Parameters(4).Value = "إستقطاعات غياب أو خصم على الموظف | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(0).Item("TotalDeduction")) + Val(Tb.Rows(0).Item("AbesnAmount")) + Val(Tb.Rows(0).Item("OpenBalance"))
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                    If Val(Tb.Rows(0).Item("Loan")) > 0 Then
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccIDL").ToString
                        ' A positive Loan is credited to the employee's AccIDL. The description is
                        ' PayRollDate followed by a fixed literal.
                        command.Parameters(4).Value = Tb.Rows(0).Item("PayRollDate").ToString & " سداد قسط سلفيه لشهر  "
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(0).Item("Loan"))
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                Case 104 'تسويه نهايه خدمه
                    ' Frm 104 debits SetLeveAmount to objSettAccHR(29) and SetAmount to
                    ' objSettAccHR(26) unconditionally, even when either amount is zero.
                    command.Parameters(0).Value = MoveID
                    command.Parameters(1).Value = objSettAccHR(29)
                    command.Parameters(2).Value = Tb.Rows(0).Item("SettNo").ToString
                    command.Parameters(3).Value = Tb.Rows(0).Item("SettDate").ToString
                    command.Parameters(4).Value = "بدل إجازه  | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                    command.Parameters(5).Value = Val(Tb.Rows(0).Item("SetLeveAmount"))
                    command.Parameters(6).Value = 0
                    command.Parameters(7).Value = Val(Frm)
                    command.Parameters(8).Value = Format(CDate(Tb.Rows(0).Item("SettDate").ToString), "yyyy/MM/dd")
                    command.Parameters(9).Value = Val(Tb.Rows(0).Item("CostCenterID").ToString)

                    InsertNN = ExecuteGaidDetailLine(command)
                    command.Parameters(1).Value = objSettAccHR(26)
                    command.Parameters(4).Value = " نهايه خدمه  | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                    command.Parameters(5).Value = Val(Tb.Rows(0).Item("SetAmount"))
                    command.Parameters(6).Value = 0

                    InsertNN = ExecuteGaidDetailLine(command)
                    Dim OtherSalary As String
                    ' OtherSalary is BasicSalary + HousingAllow + TransAllow + OtherAllow +
                    ' HealthInsurance + OpenBalance - Socialinsurance, debited to objSettAccHR(20)
                    ' when positive. Unlike Frm 102/103, OpenBalance is added here rather than
                    ' credited with the deductions.
                    OtherSalary = Val(Tb.Rows(0).Item("BasicSalary")) + Val(Tb.Rows(0).Item("HousingAllow")) + Val(Tb.Rows(0).Item("TransAllow")) + Val(Tb.Rows(0).Item("OtherAllow")) + Val(Tb.Rows(0).Item("HealthInsurance")) + Val(Tb.Rows(0).Item("OpenBalance")) - Val(Tb.Rows(0).Item("Socialinsurance"))
                    If Val(OtherSalary) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(20)
                        command.Parameters(4).Value = "مستحقات أخرى   | " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = Val(OtherSalary)
                        command.Parameters(6).Value = 0
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                    If Val(Tb.Rows(0).Item("BonusAmount")) + Val(Tb.Rows(0).Item("TotalOverTime")) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(25)
                        command.Parameters(4).Value = "عمولات وإضافي للموظف " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("BonusAmount")) + Val(Tb.Rows(0).Item("TotalOverTime"))
                        command.Parameters(6).Value = 0
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    If Val(Tb.Rows(0).Item("TickAmount")) > 0 Then
                        ' A positive TickAmount is debited to objSettAccHR(28), keeping DocNo,
                        ' dates and cost centre from the first line.
                        command.Parameters(1).Value = objSettAccHR(28)
                        command.Parameters(4).Value = "تذاكر سفر " + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = Val(Tb.Rows(0).Item("TickAmount"))
                        command.Parameters(6).Value = 0
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
                    command.Parameters(1).Value = AccIDTo
                    command.Parameters(4).Value = Tb.Rows(0).Item("Notes").ToString
                    ' Net decides the side of the AccIDTo line: zero or positive is credited, and
                    ' negative is debited as its absolute value. Example: Net -250 gives a debit
                    ' of 250. Net * -1 converts the String Net to a number before Val receives it.
                    If Val(Net) >= 0 Then
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Net)
                    Else
                        command.Parameters(5).Value = Val(Net * -1)
                        command.Parameters(6).Value = 0
                    End If

                    InsertNN = ExecuteGaidDetailLine(command)

                    ' Deductions here are only TotalDeduction plus AbesnAmount, credited to
                    ' objSettAccHR(22). This line sets parameter 9 through Val again; all other
                    ' parameters except the account, description and amounts carry over from the
                    ' AccIDTo line.
                    If Val(Tb.Rows(0).Item("TotalDeduction")) + Val(Tb.Rows(0).Item("AbesnAmount")) > 0 Then
                        command.Parameters(1).Value = objSettAccHR(22)
                        command.Parameters(4).Value = "إستقطاعات غياب أو خصم على الموظف" + Tb.Rows(0).Item("EmployeeNameA").ToString
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(0).Item("TotalDeduction")) + Val(Tb.Rows(0).Item("AbesnAmount"))
                        command.Parameters(9).Value = Val(Tb.Rows(0).Item("CostCenterID").ToString)

                        InsertNN = ExecuteGaidDetailLine(command)
                    End If

                    If Val(Tb.Rows(0).Item("Loan")) > 0 Then
                        ' A positive Loan is credited to AccIDL with a fixed literal description.
                        command.Parameters(1).Value = Tb.Rows(0).Item("AccIDL").ToString
                        command.Parameters(4).Value = "سداد باقي سلفيات الموظف  "
                        command.Parameters(5).Value = 0
                        command.Parameters(6).Value = Val(Tb.Rows(0).Item("Loan"))
                        InsertNN = ExecuteGaidDetailLine(command)
                    End If
            End Select

            ' The commit comes only after every line of the chosen layout has been written. Any
            ' exception before this point reaches the Catch, which also undoes the deletion of the
            ' old posting.
            tran.Commit()
            ' The queueing runs after the commit, outside the transaction, and only when the last
            ' ExecuteGaidDetailLine call returned a positive value. It passes MoveID and the
            ' branch to QueueGaidTotalUpdate, and MoveCode and the branch to QueueSaveAllTransfer.
            If InsertNN > 0 Then
                QueueGaidTotalUpdate(MoveID, branchId)
                QueueSaveAllTransfer("ترحيل سند قيد", 35, 0, MoveCode, branchId)
            End If

        Catch ex As Exception
            ' The Catch rolls back, disposes the command, and closes genCon only when this method
            ' opened it. It then rethrows the original exception with Throw, so the caller sees
            ' the failure, and a borrowed batch connection stays open for its owner.
            tran.Rollback()
            command.Dispose()
            If mainConnection = True Then
                genCon.Close()
            End If
            Throw
        End Try

        ' On success the command is disposed, and the connection is closed only if this method
        ' opened it.
        command.Dispose()
        If mainConnection = True Then
            genCon.Close()
        End If

    End Sub


End Class
