Imports System.Data.SqlClient
Imports CrystalDecisions.CrystalReports.Engine

Partial Public Class ClsPostingAcc
    Dim ClsSys As New ClsSettingSystem
    Dim Clsmain As New ClsClasses
    Dim ClsGaid As New ClsMoveGaid
    ''' <summary>
    ''' GaidPostNo is read by ValdationPostBatch. When PostGaidOnly is "1" and GaidPostNo is
    ''' non-empty, no new MoveGaid is counted for the batch.
    ''' </summary>
    Dim GaidPostNo As String = "", GaidPostMNo As String = ""
    Dim objSettAcc As New Hashtable, objSettAccSer As New Hashtable, objSettAccEx As New Hashtable, objSettAccHR As New Hashtable

    ' One shared connection for a whole posting batch (invoices + payments + etc.)
    ' Skips per-line Connection open/close for MoveGaid lines & bulk audit on flush.
    Private batchConn As SqlConnection
    ''' <summary>
    ''' This flag is set only by BeginBatchPostConnection and cleared only by
    ''' EndBatchPostConnection. GetCountGaid, LoadMoveGaidForPost, QueueGaidTotalUpdate and
    ''' QueueSaveAllTransfer check it to choose between the shared batchConn and their per-call
    ''' paths.
    ''' </summary>
    Private batchPostActive As Boolean = False

    ' Queue False-status audit rows during a batch, flushed on EndBatchPostConnection.
    Private ReadOnly pendingTransfers As New List(Of PendingTransferEntry)

    ' Batch-scoped reservation for MoveGaid.MoveID / .MoveCode.
    Private batchMoveIdNext As Integer = 0
    ''' <summary>
    ''' TakeNextMoveId and TakeNextMoveCode hand these counters out one value at a time.
    ''' BeginBatchMoveReservation seeds them.
    ''' </summary>
    Private batchMoveCodeNext As Integer = 0
    ''' <summary>
    ''' BeginBatchMoveReservation sets this only when it actually seeded the counters.
    ''' EndBatchMoveReservation clears it.
    ''' </summary>
    Private batchMoveReservationActive As Boolean = False

    ''' <summary>
    ''' Tb1 is the table SumTotal aggregates over, so it must be filled before SumTotal is called.
    ''' </summary>
    Dim Tb1 As New DataTable
    Dim Ad1 As SqlDataAdapter
    Dim Tb2 As New DataTable
    Dim Ad2 As SqlDataAdapter
    Dim TbI As New DataTable
    Dim AdI As SqlDataAdapter
    Dim TbW As New DataTable
    Dim AdW As SqlDataAdapter
    Dim TableItemsAcc As Object
    ''' <summary>
    ''' When this is "1", ValdationPostBatch counts at most one new MoveGaid for the whole batch
    ''' instead of one per document.
    ''' </summary>
    Public PostGaidOnly As String = "0"
    Public TypeLoadSett As String = "0"

    ''' <summary>
    ''' Compute returns DBNull when there are no rows, and Val turns that into 0. The sum is rounded
    ''' to 2 decimals, so a column summing to 12.3456 gives 12.35. Any exception, such as an unknown
    ''' column name, returns 0.
    ''' </summary>
    Public Function SumTotal(ByVal T As String)
        Try
            SumTotal = Math.Round(Val(Tb1.Compute("Sum(" & T & ")", String.Empty).ToString), 2)
        Catch ex As Exception
            Return 0
        End Try
    End Function

    ''' <summary>
    ''' Returns "0" when the count query yields no row. Database errors are rethrown to the caller.
    ''' </summary>
    Public Function GetCountGaid(ByVal MoveID As String, DocNo As String, ByVal GaneralType As String, branchID As String) As Object
        Try
            GetCountGaid = 0

            ' Inside BeginBatchPostConnection/EndBatchPostConnection the shared
            ' batchConn is already open and scoped to this batch -> reuse it.
            If batchPostActive AndAlso batchConn IsNot Nothing AndAlso batchConn.State = ConnectionState.Open Then
                GetCountGaid = GetCountGaidOnConnection(MoveID, DocNo, GaneralType, branchID, batchConn)
                Return GetCountGaid
            End If

            ' Outside a batch, each call opens its own connection, and the Using block closes it.
            Using ConAcc As New SqlConnection
                ConAcc.ConnectionString = SqlConstring
                ConAcc.Open()
                GetCountGaid = GetCountGaidOnConnection(MoveID, DocNo, GaneralType, branchID, ConAcc)
            End Using
        Catch ex As Exception
            Throw
        End Try
    End Function

    Private Function GetCountGaidOnConnection(ByVal moveId As String, ByVal docNo As String, ByVal ganeralType As String, ByVal branchId As String, ByVal con As SqlConnection) As String
        Dim result As String = "0"
        Try
            ' Counts entries that share this MoveID, branch and current FinancialID but belong to
            ' another document or another GaneralType. If MoveID 5 holds DocNo 10 type 3 and DocNo
            ' 11 type 3, a call for DocNo 10 type 3 returns "1".
            Using cmd As New SqlCommand("SELECT Count(*) as C FROM ViewMovementsEntry WHERE  MoveID=@MoveID And  BranchID=@BranchID And  FinancialID=@FinancialID And  (DocNo <> @DocNo Or GaneralType<>@GaneralType)", con)
                cmd.Parameters.AddWithValue("@MoveID", moveId)
                cmd.Parameters.AddWithValue("@BranchID", branchId)
                cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
                cmd.Parameters.AddWithValue("@DocNo", docNo)
                cmd.Parameters.AddWithValue("@GaneralType", ganeralType)
                Using red As SqlDataReader = cmd.ExecuteReader()
                    If red.Read Then
                        result = red.Item("C").ToString
                    End If
                End Using
            End Using
        Catch ex As Exception
            Throw
        End Try
        Return result
    End Function

    ''' Opens a dedicated SqlConnection and pins it for the whole batch.
    ''' All subsequent UPDATERECORDGAIDDEBITORCREDIT / SaveAllTransfer calls during
    ''' this batch reuse this connection instead of open/close per document.
    ''' Audit rows with Status=False are buffered so they can be written in one
    ''' SqlCommand at EndBatchPostConnection.
    Public Sub BeginBatchPostConnection()
        ' A second Begin while a batch is active does nothing. No second connection is opened, and
        ' the first End closes the one shared connection.
        If batchPostActive Then Return
        batchConn = New SqlConnection(SqlConstring)
        batchConn.Open()
        batchPostActive = True
        ' Any leftover queue from an earlier batch is discarded so its rows are not written under
        ' this batch.
        pendingTransfers.Clear()
    End Sub

    ''' Must be called in finally after BeginBatchPostConnection. Flushes pending
    ''' audit rows and closes the shared connection.
    Private Sub EndBatchPostConnection(ByVal branchId As String)
        If Not batchPostActive Then Return
        ' The flush runs while batchConn is still open, so FlushPendingTransfers reuses it instead
        ' of opening its own connection.
        FlushPendingTransfers(branchId)
        batchPostActive = False
        If batchConn IsNot Nothing Then
            batchConn.Close()
            batchConn.Dispose()
            batchConn = Nothing
        End If
    End Sub

    ''' Batch-safe variant of ClsGaid.GetMoveGaid: borrows the shared batchConn
    ''' when inside a batch; falls back to ClsGaid.GetMoveGaid (per-call
    ''' connection) otherwise.
    Private Sub LoadMoveGaidForPost(ByVal docNo As String, ByVal frm As String, ByRef moveId As String, ByRef moveCode As String, ByVal branchId As String)
        ' The outputs are reset first, so a document with no matching MoveGaid comes back as two
        ' empty strings.
        moveId = ""
        moveCode = ""
        ' The query returns one matching row. When several rows match, which one is returned is
        ' not fixed by the query.
        Dim sql As String = "SELECT TOP 1 g.MoveID, g.MoveCode " &
                            "FROM MoveGaid g " &
                            "INNER JOIN MoveGaidDetails d ON d.MovementID = g.MoveID " &
                            "WHERE g.BranchID = @BranchID AND g.FinancialID = @FinancialID " &
                            "AND d.GaneralType = @Frm AND d.DocNo = @DocNo"

        If batchPostActive AndAlso batchConn IsNot Nothing AndAlso batchConn.State = ConnectionState.Open Then
            Using red As SqlCommand = New SqlCommand(sql, batchConn)
                ' branchId and frm are bound as Int parameters, so they must be numeric text for
                ' the command to run.
                red.Parameters.Add("@BranchID", SqlDbType.Int).Value = branchId
                red.Parameters.Add("@FinancialID", SqlDbType.Int).Value = FinancialID
                red.Parameters.Add("@Frm", SqlDbType.Int).Value = frm
                red.Parameters.Add("@DocNo", SqlDbType.VarChar).Value = docNo
                Using dr As SqlDataReader = red.ExecuteReader
                    If dr.Read Then
                        moveId = dr("MoveID").ToString
                        moveCode = dr("MoveCode").ToString
                    End If
                End Using
            End Using
        Else
            ' Outside a batch, ClsGaid runs its own lookup, and its MoveID and MoveCode fields are
            ' read back right after the call.
            ClsGaid.GetMoveGaid(docNo, branchId, frm)
            moveId = ClsGaid.MoveID
            moveCode = ClsGaid.MoveCode
        End If
    End Sub

    ''' Batch-safe debit/credit roll-up: uses batchConn when inside a batch so
    ''' the old per-document open/close overhead collapses.
    Private Sub QueueGaidTotalUpdate(ByVal gaidId As String, ByVal branchId As String)
        ' An empty gaidId means there is no entry to total, so no roll-up runs.
        If gaidId = "" Then Return
        If batchPostActive AndAlso batchConn IsNot Nothing AndAlso batchConn.State = ConnectionState.Open Then
            UPDATERECORDGAIDDEBITORCREDITOnConnection(gaidId, branchId, batchConn)
        Else
            UPDATERECORDGAIDDEBITORCREDIT(gaidId, branchId)
        End If
    End Sub

    ''' Queues a false-status audit row during a batch. Emitted in one SqlCommand
    ''' at EndBatchPostConnection.
    Private Sub QueueSaveAllTransfer(disForm As String, typeForm As Integer, nameButton As Integer, invoiceNo As String, branchId As String)
        ' Inside a batch the row is only queued. Outside a batch it is written immediately through
        ' Clsmain.SaveAllTransfer.
        If batchPostActive Then
            pendingTransfers.Add(New PendingTransferEntry() With {
                .DisForm = disForm, .TypeForm = typeForm, .NameButton = nameButton,
                .InvoiceNo = invoiceNo, .BranchId = branchId})
        Else
            Clsmain.SaveAllTransfer(disForm, typeForm, nameButton, invoiceNo, branchId)
        End If
    End Sub

    ''' Flushes queued False-status audit rows in one SqlCommand using batchConn.
    Private Sub FlushPendingTransfers(ByVal branchId As String)
        ' An empty queue returns before any connection is opened.
        If pendingTransfers.Count = 0 Then Return
        Dim conn As SqlConnection = Nothing
        Dim ownConn As Boolean = False
        Try
            ' The flush borrows batchConn when it is open. Otherwise it opens its own connection,
            ' and only that owned connection is closed in Finally.
            If batchConn IsNot Nothing AndAlso batchConn.State = ConnectionState.Open Then
                conn = batchConn
            Else
                conn = New SqlConnection(SqlConstring)
                conn.Open()
                ownConn = True
            End If
            Using com As New SqlCommand("INSERT INTO [AllTransUser]([DateCreate],[TimeCreate],[UserID],[DisForm],[TypeForm],[NameButton],[BranchID],[Status],[No],[PcName]) VALUES (@DateCreate,@TimeCreate,@UserID,@DisForm,@TypeForm,@NameButton,@BranchID,@Status,@No,@PcName)", conn)
                com.CommandType = CommandType.Text
                ' The parameters are declared once and their values are reassigned for each entry.
                ' Each queued row is still its own ExecuteNonQuery round trip.
                com.Parameters.Add("@DateCreate", SqlDbType.NVarChar, 50)
                com.Parameters.Add("@TimeCreate", SqlDbType.NVarChar, 50)
                com.Parameters.Add("@UserID", SqlDbType.Int)
                com.Parameters.Add("@DisForm", SqlDbType.NText)
                com.Parameters.Add("@TypeForm", SqlDbType.Int)
                com.Parameters.Add("@NameButton", SqlDbType.Int)
                com.Parameters.Add("@BranchID", SqlDbType.Int)
                com.Parameters.Add("@Status", SqlDbType.Bit)
                com.Parameters.Add("@No", SqlDbType.NVarChar, 50)
                com.Parameters.Add("@PcName", SqlDbType.NVarChar, 50)
                ' The date and time are taken once at flush time, so every flushed row carries the
                ' same stamp rather than the time it was queued. The "hh" format is 12-hour with
                ' AM/PM.
                Dim dateCreate As String = Format(Now, "yyyy/MM/dd")
                Dim timeCreate As String = Format(Now, "hh:mm:ss tt")
                Dim pc As String = My.Computer.Name
                For Each entry In pendingTransfers
                    com.Parameters("@DateCreate").Value = dateCreate
                    com.Parameters("@TimeCreate").Value = timeCreate
                    com.Parameters("@UserID").Value = UserLoginID
                    com.Parameters("@DisForm").Value = entry.DisForm
                    com.Parameters("@TypeForm").Value = entry.TypeForm
                    com.Parameters("@NameButton").Value = entry.NameButton
                    ' Every row takes the branchId passed to the flush. The BranchId stored on
                    ' each entry is not read here.
                    com.Parameters("@BranchID").Value = branchId
                    com.Parameters("@Status").Value = False
                    com.Parameters("@No").Value = entry.InvoiceNo
                    com.Parameters("@PcName").Value = pc
                    com.ExecuteNonQuery()
                Next
            End Using
        Catch ex As Exception
        Finally
            ' The queue is cleared whether or not the inserts succeeded, so a later flush never
            ' repeats these rows. Exceptions are swallowed by the empty Catch.
            If ownConn AndAlso conn IsNot Nothing Then conn.Close()
            pendingTransfers.Clear()
        End Try
    End Sub

    ''' <summary>
    ''' This is the shared FROM clause for the detail queries. The header is matched on InvoiceCode
    ''' and branch. The LEFT JOINs keep detail lines that have no warehouse or salesman row, which
    ''' leaves the bw and sm columns NULL. The trailing space lets callers append their WHERE clause
    ''' directly.
    ''' </summary>
    Private Function SqlInvoiceDetailsBaseFrom(ByVal branchId As String) As String
        Return " FROM dbo.AllInvoicesDetails d " &
               "INNER JOIN dbo.AllInvoices h ON h.InvoiceCode = d.InvoiceCode AND h.BranchID = " + branchId + " " &
               "LEFT JOIN dbo.BranchsAndWarehouse bw ON bw.BWCode = d.WarehouseID " &
               "LEFT JOIN dbo.SalesManInfo sm ON sm.SalesManCode = h.SalesManCode "
    End Function

    ''' <summary>
    ''' CustomersBranch comes back as '' when the invoice has no matching customer branch.
    ''' </summary>
    Private Function SqlPostInvoiceHeader(ByVal invoiceCode As String, ByVal branchId As String) As String
        Return "Select v.*,isnull(cb.PCName,'') as CustomersBranch from ViewAllInvoice v " &
               "LEFT JOIN dbo.CustomersBranch cb ON cb.ID = v.CustomerBranchID " &
               "where v.InvoiceCode=" + invoiceCode + " and v.BranchID=" + branchId
    End Function

    Private Function SqlPostInvoiceDetailsWarehouseSales(ByVal invoiceCode As String, ByVal branchId As String) As String
        ' Produces one row per warehouse, with Net as line net minus tax and NetCost as cost price
        ' times quantity plus bonus, each rounded to 4 places. For a salesman with HisWarhouse=1
        ' on lines with WarehouseID 0, the salesman's AccID replaces the warehouse account. Two
        ' lines of 100-15 and 50-7.5 give Net 127.5.
        Return "Select Case When sm.HisWarhouse=1 And d.WarehouseID=0 then sm.AccID else bw.BWAccID End As BWAccID,d.WarehouseID,Round(Sum(d.NetDetails-d.TaxDetails),4) as Net,Round(Sum(d.CostPrice * (d.Quantity + d.QuantityBouns)),4) as NetCost" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " Group By bw.BWAccID,h.BranchID,h.FrmValue,sm.AccID,sm.HisWarhouse,d.WarehouseID"
    End Function

    Private Function SqlPostInvoiceDetailsWarehouse(ByVal invoiceCode As String, ByVal branchId As String) As String
        ' Same totals as the sales variant, but always uses the warehouse account.
        Return "Select bw.BWAccID,d.WarehouseID,Round(Sum(d.NetDetails-d.TaxDetails),4) as Net,Round(Sum(d.CostPrice * (d.Quantity + d.QuantityBouns)),4) as NetCost" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " Group By bw.BWAccID,h.BranchID,h.FrmValue,d.WarehouseID"
    End Function

    Private Function SqlPostInvoiceDetailsItemsByType(ByVal frm As String, ByVal invoiceCode As String, ByVal branchId As String) As String
        ' The grouping includes d.ItemID, so there is one row per item. Several rows can carry the
        ' same TypeItems.
        Return "Select i.TypeItems,Round(Sum(d.NetDetails-d.TaxDetails),4) as Net" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "INNER JOIN dbo.Items i ON i.ItemID = d.ItemID " &
               "where h.FrmValue=" + frm + " and d.InvoiceCode=" + invoiceCode + " Group By h.BranchID,d.ItemID,i.TypeItems"
    End Function

    Private Function SqlPostInvoiceDetailsProduction(ByVal frm As String, ByVal invoiceCode As String, ByVal branchId As String) As String
        ' For frm 23 only lines with ProductItem<>'0' are summed, and for 24 only lines with
        ' ProductItem='0'. For 28 all lines are summed, grouped by ProductItem, with Net computed
        ' as quantity times price. Any other frm yields "".
        If frm = "23" Then
            Return "Select bw.BWAccID,Round(Sum(d.TotalDetails),4) as Net,Round(Sum(d.OtherPrice),4) as NetLoss,Round(Sum(d.NetDetails),4) as NetCost" +
                   SqlInvoiceDetailsBaseFrom(branchId) +
                   "where d.InvoiceCode=" + invoiceCode + " and d.ProductItem<>'0' Group By bw.BWAccID,h.BranchID"
        ElseIf frm = "24" Then
            Return "Select bw.BWAccID,Round(Sum(d.TotalDetails),4) as Net,Round(Sum(d.OtherPrice),4) as NetLoss,Round(Sum(d.NetDetails),4) as NetCost" +
                   SqlInvoiceDetailsBaseFrom(branchId) +
                   "where d.InvoiceCode=" + invoiceCode + " and d.ProductItem='0' Group By bw.BWAccID,h.BranchID"
        ElseIf frm = "28" Then
            Return "Select bw.BWAccID,Round(Sum((d.Quantity+d.QuantityBouns)*(d.Price)),4) as Net,Round(Sum(d.OtherPrice),4) as NetLoss,Round(Sum(d.NetDetails),4) as NetCost,d.ProductItem" +
                   SqlInvoiceDetailsBaseFrom(branchId) +
                   "where d.InvoiceCode=" + invoiceCode + " Group By bw.BWAccID,h.BranchID,d.ProductItem"
        End If
        Return ""
    End Function

    Private Function SqlPostInvoiceDetailsPurchaseBonus(ByVal frm As String, ByVal invoiceCode As String, ByVal branchId As String) As String
        ' Each line's bonus share is its per-unit net times its bonus quantity. A net of 90, tax
        ' 0, quantity 8 and bonus 1 gives 90/9*1 = 10.
        Return "Select Round(Sum(((d.NetDetails-d.TaxDetails)/(d.Quantity+d.QuantityBouns))*(d.QuantityBouns)),4) as Net" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " and h.FrmValue=" + frm
    End Function

    Private Function SqlPostInvoiceDetailsCostLoss24(ByVal invoiceCode As String, ByVal branchId As String) As String
        ' This sum is not rounded. When no lines match, Net comes back NULL.
        Return "Select Sum(d.OtherPrice*d.Price) as Net" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " and h.FrmValue=24"
    End Function

    Private Function SqlPostInvoiceDetailsCostLoss28(ByVal invoiceCode As String, ByVal branchId As String) As String
        ' Covers only frm 28 lines with ProductItem='0', matching the raw-material side of
        ' SqlPostInvoiceDetailsProduction for 28.
        Return "Select Sum(d.OtherPrice) as Net" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " and h.FrmValue=28 and d.ProductItem='0'"
    End Function

    Private Function SqlPostInvoiceDetailsCostNet28(ByVal invoiceCode As String, ByVal branchId As String) As String
        Return "Select Sum((d.Quantity+d.QuantityBouns)*(d.Price)) as Net" +
               SqlInvoiceDetailsBaseFrom(branchId) +
               "where d.InvoiceCode=" + invoiceCode + " and h.FrmValue=28 and d.ProductItem='0'"
    End Function

    ''' Reserves MoveID + MoveCode for a whole posting batch, starting from the
    ''' current maximum values. newGaidCount is the count of GaidPost rows that
    ''' will create a new MoveGaid; nothing is reserved when it is zero.
    Private Sub BeginBatchMoveReservation(ByVal newGaidCount As Integer, ByVal branchId As String)
        ' The flag is cleared first, so a zero count leaves TakeNext working from whatever the
        ' counters already hold.
        batchMoveReservationActive = False
        If newGaidCount <= 0 Then Exit Sub
        ' Val turns an empty or non-numeric maximum into 0, and CInt then fits the value into an
        ' Integer.
        batchMoveIdNext = CInt(Val(Clsmain.MaxRecord2("MoveGaid", "MoveID")))
        batchMoveCodeNext = CInt(Val(Clsmain.MaxRecord6("MoveGaid", "MoveCode", "BranchID", branchId, "FinancialID", FinancialID)))
        batchMoveReservationActive = True
    End Sub

    Private Sub EndBatchMoveReservation()
        ' Only the flag is cleared. The counters keep their last values until the next reservation
        ' reseeds them.
        batchMoveReservationActive = False
    End Sub

    Private Function TakeNextMoveId() As String
        ' The current value is returned before incrementing, so the first call yields the seeded
        ' value itself. A seed of 40 hands out 40, 41, 42 and so on.
        Dim r As Integer = batchMoveIdNext
        batchMoveIdNext += 1
        Return r.ToString
    End Function

    Private Function TakeNextMoveCode() As String
        Dim r As Integer = batchMoveCodeNext
        batchMoveCodeNext += 1
        Return r.ToString
    End Function

    ' Wrapper for per-document GaidPost detail INSERTs. Returns
    ' ExecuteNonQuery's affected-row count.
    Private Function ExecuteGaidDetailLine(ByVal cmd As SqlCommand) As Integer
        Return cmd.ExecuteNonQuery()
    End Function

    Public Function ValdationPostBatch(ByVal batchItems As List(Of PostBatchItem), ByVal branchId As String) As List(Of PostBatchItemResult)
        Dim results As New List(Of PostBatchItemResult)()
        If batchItems Is Nothing OrElse batchItems.Count = 0 Then Return results
        Dim newGaidCount As Integer
        ' PostGaidOnly "1" with a GaidPostNo already set reserves nothing. "1" without one
        ' reserves a single MoveGaid for the batch. Any other setting reserves one per item, so
        ' five items give 5.
        If PostGaidOnly = "1" AndAlso GaidPostNo <> "" Then
            newGaidCount = 0
        ElseIf PostGaidOnly = "1" Then
            newGaidCount = 1
        Else
            newGaidCount = batchItems.Count
        End If

        ' Reserve the MoveID/MoveCode set before posting the documents.
        BeginBatchMoveReservation(newGaidCount, branchId)
        Try
            ' Items are posted in list order. The results keep the same order and carry each
            ' item's RowIndex.
            For Each item In batchItems
                ' Capture per-item success/failure so the caller can color the
                ' source grid rows.
                Dim ok As Boolean = ValdationPostDoc(item.FrmValue, item.InvoiceCode, item.Net, branchId)
                results.Add(New PostBatchItemResult() With {.RowIndex = item.RowIndex, .Succeeded = ok})
            Next
        Finally
            ' Finally clears the reservation even when a document throws. That exception still
            ' reaches the caller, and no results are returned.
            EndBatchMoveReservation()
        End Try

        Return results
    End Function

End Class
