' Runs one database job on a BackgroundWorker behind a progress bar and closes itself once the
' worker is no longer busy. The caller sets TR, PathBackup and the string flags before showing the
' form. Load derives the catalog names with GETDTBAS, starts Timer1 and launches the worker, which
' picks a full backup, a year close, an update script or a scripted build of a new database. The
' year close builds the new database, copies setup and carried-over data into it from the current
' one, archives the old year, points NameDB at the new catalog and restarts. The copy methods
' share DBN, DBO, DBNCatalog and constringNew, which GETDTBAS and ConstringN fill.
Imports System.ComponentModel
Imports System.Data.SqlClient
Imports System.IO
Public Class FrmProgressBackup
    ''' <summary>
    ''' One helper instance serves every call this form makes to WriteDebug, GetEnter2, GetEnter4,
    ''' UpdateBalance, the calendar converters, SetCommCurrentUserVar and the backup upload. That
    ''' includes the calls made on the worker thread.
    ''' </summary>
    Dim Clsmain As New Classes.ClsClasses
    ''' <summary>
    ''' Bracketed new catalog name set by GETDTBAS. It is the target prefix in every copy statement,
    ''' as in [NewName].dbo.TreeAccount, so a name holding a closing bracket still forms one
    ''' identifier.
    ''' </summary>
    Dim DBN As String = ""
    ''' <summary>
    ''' The same new catalog name without brackets. It goes through WithCatalog into connection
    ''' strings (ConstringN, the Open and UpdateOpen scripts) and is stored as NameDB by
    ''' SetDataBasNew, so it must stay the raw name and not the quoted one.
    ''' </summary>
    Dim DBNCatalog As String = ""
    ''' <summary>
    ''' Bracketed name of the current database DBName, captured when GETDTBAS runs. Every insert
    ''' reads its source rows through this prefix, so changing DBName later does not move the source
    ''' of a copy.
    ''' </summary>
    Dim DBO As String = ""
    ''' <summary>
    ''' Tb, Ad and cmd are used only by GetBranchNameProfit. Tb is a form-level DataSet that the
    ''' method clears before each fill, so rows from an earlier call do not mix with the new branch
    ''' totals.
    ''' </summary>
    Dim Tb As New DataSet
    Dim Ad As SqlDataAdapter
    ''' <summary>
    ''' Several methods declare a local SqlCommand that is also named cmd. Inside those methods the
    ''' local hides this field, so only GetBranchNameProfit touches it.
    ''' </summary>
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' Connection string for the new catalog. ConstringN rebuilds it just before TransferData and
    ''' TransferDataHR open their connections. Until then it is empty, and if ConstringN's remote
    ''' branch throws, it keeps whatever value it held before.
    ''' </summary>
    Dim constringNew As String = ""
    ''' <summary>
    ''' Job selector that DoWork reads once: "_" backs up, "C" closes the year, "M" runs the update
    ''' script on the current database, and any other value runs the new-database script. DoWork
    ''' clears it after the chosen job returns.
    ''' </summary>
    Public TR As String = ""
    ''' <summary>
    ''' When "True", TransferData seeds each new Quantity row with the old QuantityAv in both
    ''' QuantityAv and QuantityIn. Otherwise both start at 0. Negative stock is reset to 0 in both
    ''' cases.
    ''' </summary>
    Public QS As String = ""
    ''' <summary>
    ''' When "True", each new AccountBalance row opens with the old start plus the movement on each
    ''' side. Otherwise every amount column starts at 0. In both cases the netting and the reset of
    ''' accounts whose MainFinalAccount is not 2 follow.
    ''' </summary>
    Public BS As String = ""
    ''' <summary>
    ''' When "True", CloseYear's TransferProfit step posts per-branch totals through
    ''' GetBranchNameProfit. Any other value skips that step.
    ''' </summary>
    Public PR As String = ""
    ''' <summary>
    ''' When "True", CustomersPoints carries PoOpenBalance plus PoMoveBalance into the new opening
    ''' balance. Otherwise the opening balance is 0. Move, current balance and CurrentPoint start at
    ''' 0 in both cases.
    ''' </summary>
    Public PO As String = ""
    ''' <summary>
    ''' When "True", type 3 vouchers that have at least one detail row with PromissoryStats 'False'
    ''' are copied together with all their detail rows.
    ''' </summary>
    Public VO As String = ""
    ''' <summary>
    ''' When "True", FrmValue 30 invoices are copied unless a same-branch FrmValue 31 invoice names
    ''' them as ReturnInvoiceID or a same-branch FrmValue 9 invoice names them as BookingID. Their
    ''' details follow, and so do the payment rows of every invoice then in the new AllInvoices.
    ''' </summary>
    Public JO As String = ""
    ''' <summary>
    ''' When "True", every FrmValue 21 invoice is copied with its detail rows. Only the JO branch
    ''' copies payment rows, so with SP on and JO off these invoices arrive without payments.
    ''' </summary>
    Public SP As String = ""
    ''' <summary>
    ''' When "True", coupons whose DateFromGr to DateToGr range contains today's date are copied,
    ''' with their detail rows.
    ''' </summary>
    Public CO As String = ""
    ''' <summary>
    ''' When "True", TransferData ends by seeding DocumentSequenceSettings in the new database from
    ''' the highest document numbers used in the old one.
    ''' </summary>
    Public SN As String = ""
    ''' <summary>
    ''' Load always passes this to GETDTBAS as the new catalog name. The backup job also reads it as
    ''' the target folder, and CreateDatabase and TransferData use it as the database name and the
    ''' FinancialName value.
    ''' </summary>
    Public PathBackup As String = ""
    ''' <summary>
    ''' GETDTBAS must fill DBN, DBO and DBNCatalog before the worker reads them. Timer ticks run on
    ''' the UI thread and cannot fire before Load returns, and RunWorkerAsync has set IsBusy by
    ''' then, so the first tick never takes an unstarted worker for a finished one.
    ''' </summary>
    Private Sub FrmProgressBackup_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        Call GETDTBAS(PathBackup)
        Timer1.Start()
        BackgroundWorker1.RunWorkerAsync()
    End Sub
    ''' <summary>
    ''' Backup with no upload and no messages. The inner handler swallows errors from the BACKUP and
    ''' the outer one swallows errors from opening the connection, so the caller gets no sign of
    ''' failure. The statement and parameters match the two-argument overload.
    ''' </summary>
    Public Sub BtnCeateBackup(BaHO As String)
        Try
            Dim con As New SqlConnection
            con.ConnectionString = SqlConstring
            con.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Try
                cmd.Parameters.Clear()
                Timer1.Enabled = True
                ' BACKUP accepts variables for the database name, the disk path and the backup set
                ' name, so all three are passed as parameters. NOINIT appends a new set to an
                ' existing file instead of overwriting it, and SKIP bypasses expiration checks.
                ' NOREWIND and NOUNLOAD only affect tape. STATS = 10 makes the server report
                ' progress every ten percent as informational messages, which nothing here reads.
                cmd.CommandText = "BACKUP DATABASE @DBName TO  DISK = @BackupFile WITH NOFORMAT, NOINIT,  NAME = @BackupName, SKIP, NOREWIND, NOUNLOAD,  STATS = 10"
                cmd.Parameters.AddWithValue("@DBName", DBName)
                cmd.Parameters.AddWithValue("@BackupFile", BaHO)
                cmd.Parameters.AddWithValue("@BackupName", DBName & "-Full Database Backup")
                Dim ra As Integer = cmd.ExecuteNonQuery
            Catch ex As Exception
            End Try
            cmd.Dispose()
            con.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Normalizes the folder, runs the uploading backup with a timestamped file name, and returns
    ''' the normalized folder. An empty folder stays empty, so the file name then carries no folder.
    ''' Any other folder ends with exactly one backslash. Both the function and the local are
    ''' untyped, so they are Object.
    ''' </summary>
    Public Function BackupBath(BaNa As String)
        Dim BasNa
        Select Case BaNa
            Case ""
                BasNa = ""
            Case Else
                ' Only the last character is checked: D:\Bak becomes D:\Bak\ and D:\Bak\ stays as
                ' it is. The empty case is handled first because Substring(Length - 1) throws for
                ' a zero-length string.
                Select Case BaNa.Substring(BaNa.Length - 1)
                    Case "\"
                        BasNa = BaNa
                    Case Else
                        BasNa = BaNa & "\"
                End Select
        End Select
        ' The file is folder + DBName + "#" + yyyy_MM_dd + "_" + hh_mm_ss + ".bak", with the date
        ' from Date.Today and the time from Date.Now. hh is the 12-hour hour with no AM/PM marker.
        ' Both the folder and the full path go to the two-argument overload, which uploads after
        ' the backup.
        BtnCeateBackup(BasNa, BasNa & DBName & "#" & Format(Date.Today, "yyyy_MM_dd") & "_" & Format(Date.Now, "hh_mm_ss") & ".bak")
        Return BasNa
    End Function
    ''' <summary>
    ''' Polls the worker. While it is busy, the bar stays visible. On the first tick after DoWork
    ''' returns, the timer stops and the form closes. Closing does not check whether the job
    ''' succeeded.
    ''' </summary>
    Private Sub Timer1_Tick(sender As Object, e As EventArgs) Handles Timer1.Tick
        If BackgroundWorker1.IsBusy Then
            ProgressBar1.Show()
        Else
            Timer1.Stop()
            Me.Close()
        End If
    End Sub
    ''' <summary>
    ''' Backs up DBName to the file BaHO. When ExecuteNonQuery returns without throwing, it hands
    ''' DBName, the folder Bath and the file path to the upload. A failed backup shows its message.
    ''' A failure to open the connection is swallowed by the outer handler.
    ''' </summary>
    Public Sub BtnCeateBackup(Bath As String, BaHO As String)
        Try
            Dim con As New SqlConnection
            con.ConnectionString = SqlConstring
            con.Open()
            Dim cmd As New SqlCommand
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            Try
                cmd.Parameters.Clear()
                Dim ret As Integer = 0
                Timer1.Enabled = True
                cmd.CommandText = "BACKUP DATABASE @DBName TO  DISK = @BackupFile WITH NOFORMAT, NOINIT,  NAME = @BackupName, SKIP, NOREWIND, NOUNLOAD,  STATS = 10"
                cmd.Parameters.AddWithValue("@DBName", DBName)
                cmd.Parameters.AddWithValue("@BackupFile", BaHO)
                cmd.Parameters.AddWithValue("@BackupName", DBName & "-Full Database Backup")
                ' ExecuteNonQuery returns the affected row count, or -1 for statements such as
                ' BACKUP, so any completed backup passes the <> 0 test. A backup error raises an
                ' exception instead, which skips the upload and is shown below.
                ret = cmd.ExecuteNonQuery
                If ret <> 0 Then
                    ' Bath is the folder and BaHO the full file path built by BackupBath. The
                    ' upload receives both, together with the database name.
                    Clsmain.UploadGoogleDriveBackup(DBName, Bath, BaHO)
                End If
            Catch ex As Exception
                MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Backup failed.")
            End Try
            cmd.Dispose()
            con.Close()
        Catch ex As Exception

        End Try
    End Sub
    ''' <summary>
    ''' Runs on the worker thread. The branches are exclusive and compare plain strings, so TR must
    ''' equal "_", "C" or "M" to avoid falling through to Script.
    ''' </summary>
    Private Sub BackgroundWorker1_DoWork(sender As Object, e As DoWorkEventArgs) Handles BackgroundWorker1.DoWork
        If TR = "_" Then
            Call BackupBath(PathBackup)
        ElseIf TR = "C" Then
            Call CloseYear()
        ElseIf TR = "M" Then
            Call UpdateDataBasice()
        Else
            Call Script()
        End If
        ' TR is cleared after whichever job returns. Running the worker again without setting TR
        ' therefore takes the Script branch.
        TR = ""
    End Sub
    Private Sub CreateDatabase()
        Dim sqlCommand = "IF EXISTS (SELECT * FROM master..sysdatabases WHERE Name = @DbName)" & vbCrLf & "DROP DATABASE " + QuoteName(PathBackup.ToString) & vbCrLf & "CREATE DATABASE " & QuoteName(PathBackup.ToString) & ""
        Try
            Dim sqlConnection = New SqlConnection
            ' AppTyp 0 connects with Windows authentication to tempdb, so the session is not
            ' inside the database being dropped. AppTyp 1 uses the remote SQL login with no
            ' catalog. Any other AppTyp leaves a connection with no connection string; its Open
            ' throws and lands in the general handler.
            If AppTyp = 0 Then
                sqlConnection = New SqlConnection("Data Source=" & DbPath & ";Initial Catalog=tempdb;Integrated Security=SSPI;")
            ElseIf AppTyp = 1 Then
                sqlConnection = New SqlConnection("Data Source=" & DbPath & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";connect Timeout=2000;")
            End If
            Dim sqlCmd = New SqlCommand(sqlCommand, sqlConnection)
            sqlCmd.Parameters.AddWithValue("@DbName", PathBackup.ToString)
            sqlConnection.Open()
            sqlCmd.ExecuteNonQuery()
            sqlConnection.Close()
        Catch sqlEx As SqlException
            ' This runs on the worker thread, so the form is closed through Invoke on the UI
            ' thread. Invoke waits, so the SQL error message appears after the form has closed.
            Me.Invoke(New MethodInvoker(AddressOf Me.Close))
            MsgBox(sqlEx.Message, MsgBoxStyle.OkOnly, "SQL Exception Error")
        Catch ex As Exception
            MsgBox(ex.Message, MsgBoxStyle.OkOnly, "Connection failed.")
        End Try
    End Sub
    ''' <summary>
    ''' Marks the year identified by the global FinancialID as archived, through SqlConstring.
    ''' intResult is not checked, so a FinancialID that matches no row passes silently. Errors are
    ''' logged and never raised, so CloseYear continues regardless.
    ''' </summary>
    Private Sub UPDATERECORDSt() ' تعديل لاغلاق السنة 
        Try
            Dim SqlConstring1 As String
            Dim con As New SqlClient.SqlConnection()
            SqlConstring1 = SqlConstring
            con.ConnectionString = SqlConstring1
            con.Open()
            Dim cmd As New System.Data.SqlClient.SqlCommand
            Dim intResult As Integer
            cmd.Connection = con
            cmd.CommandType = CommandType.Text
            cmd.Parameters.Clear()
            cmd.CommandText = "Update FinancialYear set [Archive]='True' where FinancialID =@FinancialID"
            cmd.Parameters.AddWithValue("@FinancialID", FinancialID)
            intResult = cmd.ExecuteNonQuery()
            cmd.Dispose()
            con.Close()
        Catch ex As Exception
            Clsmain.WriteDebug(ex.Message)
        End Try
    End Sub
    ''' <summary>
    ''' Runs in the worker when TR is "C", and the order matters. ScriptOpen creates and scripts the
    ''' new database, and the copies need its tables. The old year is archived only after the
    ''' copies. NameDB is then switched to the new catalog, the update script runs on it, and the
    ''' application restarts. TransferDataHR and UPDATERECORDSt log or swallow their own errors. A
    ''' failed TransferData copy stops the close before the archive flag, the NameDB switch and the
    ''' restart.
    ''' </summary>
    Public Sub CloseYear()
        ' If the Open script file does not exist, ScriptOpen does nothing. When no database of
        ' that name exists either, TransferData cannot connect to its catalog, returns False, and
        ' the close stops on the next line.
        Call ScriptOpen()
        ' TransferData is untyped and returns a boxed Boolean, which CBool unwraps. False means an
        ' unguarded insert failed. Rows written before the failure stay in the new database,
        ' because no transaction wraps the copy.
        If Not CBool(TransferData()) Then Exit Sub
        Call TransferDataHR()
        Call TransferProfit()
        Call UPDATERECORDSt()
        Call SetDataBasNew()
        Call UpdateDataBasiceClose()
        Application.Restart()
    End Sub
    ''' <summary>
    ''' For each branch row with BWType 0 and a nonzero BWCode, sums the net credit (StartCredit
    ''' minus StartDebit plus BalanceCredit minus BalanceDebit) over that branch's AccountBalance
    ''' rows whose account is level 1 with MainFinalAccount other than 2. Each total is then posted
    ''' to AccNoR through UpdateBalance. The query runs on SqlConstring. Errors are logged, and the
    ''' untyped function returns Nothing.
    ''' </summary>
    Public Function GetBranchNameProfit(AccNoR As String)
        Try
            ' ISNULL guards each column, but a branch with no matching AccountBalance rows still
            ' gets a NULL sum, which the loop skips. The inner BranchID is matched to the outer
            ' BWCode, so each total belongs to exactly one branch.
            Ad = New SqlDataAdapter("Select BWCode,BWBrWaName,(Select Sum(isnull(StartCredit,0)-isnull(StartDebit,0)+isnull(BalanceCredit,0)-isnull(BalanceDebit,0)) as Bala FROM AccountBalance where BranchID=BranchsAndWarehouse.BWCode" & " and AccID in (Select AccID from TreeAccount where MainFinalAccount<>2 and LevelAccount=1)) as Bala from BranchsAndWarehouse where BWCode <>0 and BWType=0 " & " Order By BwCodeID", SqlConstring)
            cmd = New SqlCommandBuilder(Ad)
            ' Clears the shared DataSet so the BranchsAndWarehouse table holds only this query's
            ' rows.
            Tb.Clear()
            Ad.Fill(Tb, "BranchsAndWarehouse")
            For i As Integer = 0 To Tb.Tables("BranchsAndWarehouse").Rows.Count - 1
                If IsDBNull(Tb.Tables("BranchsAndWarehouse").Rows(i)("Bala")) Then Continue For
                ' The sign decides which amount slot carries the magnitude. A total of 1500 calls
                ' UpdateBalance(0, 1500, ...), a total of -400 calls UpdateBalance(400, 0, ...),
                ' and 0 takes the first branch as UpdateBalance(0, 0, ...).
                If Val(Tb.Tables("BranchsAndWarehouse").Rows(i)("Bala")) >= 0 Then
                    Clsmain.UpdateBalance(0, Val(Tb.Tables("BranchsAndWarehouse").Rows(i)("Bala")), AccNoR, Tb.Tables("BranchsAndWarehouse").Rows(i)("BWCode"))
                Else
                    Clsmain.UpdateBalance(-1 * Val(Tb.Tables("BranchsAndWarehouse").Rows(i)("Bala")), 0, AccNoR, Tb.Tables("BranchsAndWarehouse").Rows(i)("BWCode"))
                End If
            Next
        Catch ex As Exception
            Clsmain.WriteDebug(ex.Message)
        End Try
    End Function
    ''' <summary>
    ''' Acts only when PR is "True". The target account is the value GetEnter4 returns for
    ''' MainAccCompany, AccountID, AccountValue and 27. Returns Nothing in every case.
    ''' </summary>
    Public Function TransferProfit()
        If PR = "True" Then
            GetBranchNameProfit(Clsmain.GetEnter4("MainAccCompany", "AccountID", "AccountValue", 27))
        End If
    End Function
    ''' <summary>
    ''' Derives all three name fields from the new catalog name DBNR and the global DBName. Returns
    ''' Nothing. Load calls it once with PathBackup before the worker starts.
    ''' </summary>
    Public Function GETDTBAS(DBNR As String)
        Try
            DBNCatalog = DBNR
            DBN = QuoteName(DBNR)
            DBO = QuoteName(DBName)
        Catch ex As Exception
        End Try
    End Function
    ''' <summary>
    ''' Brackets a name the way T-SQL QUOTENAME does: wraps it in [ ] and doubles each ]. So a]b
    ''' becomes [a]]b], and Nothing becomes []. Database names go into DROP, CREATE and three-part
    ''' names as text, where parameters are not allowed.
    ''' </summary>
    Private Shared Function QuoteName(name As String) As String
        Dim value As String = If(name, "")
        Return "[" & value.Replace("]", "]]") & "]"
    End Function
    ''' <summary>
    ''' Parses the connection string with SqlConnectionStringBuilder and sets Initial Catalog, so
    ''' the builder escapes the database name instead of it being spliced into the text. Nothing
    ''' becomes an empty catalog. A malformed input string throws from the builder constructor.
    ''' </summary>
    Private Shared Function WithCatalog(connectionString As String, database As String) As String
        Dim builder As New SqlConnectionStringBuilder(connectionString)
        builder.InitialCatalog = If(database, "")
        Return builder.ConnectionString
    End Function
    ''' <summary>
    ''' Builds constringNew for the new catalog. AppTyp 0 uses Windows authentication; any other
    ''' value uses the remote SQL login with a 2000-second connect timeout. Only the remote branch
    ''' catches errors, and then constringNew keeps its previous value.
    ''' </summary>
    Public Sub ConstringN()
        If AppTyp = 0 Then
            constringNew = WithCatalog("Data Source=" & DbPath & ";Integrated Security=True", DBNCatalog)
        Else
            Try
                constringNew = WithCatalog("Data Source=" & DbPath & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";connect Timeout=2000;", DBNCatalog)
            Catch ex As Exception

            End Try
        End If
    End Sub
    ''' <summary>
    ''' Copies setup tables, plus flagged data (balances, stock, points, vouchers, invoices,
    ''' coupons, sequence numbers), from DBO into DBN over one connection to the new catalog. No
    ''' transaction wraps the statements. An exception from an unguarded statement skips all later
    ''' ones and returns False. A statement in its own Try is skipped on failure and the copy goes
    ''' on. Parent tables go before tables whose filters read the new parent.
    ''' </summary>
    Public Function TransferData()
        Dim DateFN As String = ""
        Dim DateTN As String = ""
        Dim Con4 As New SqlClient.SqlConnection
        Try
            Try
                ' Converts the global DFN and DTN into the other calendar form. TypeCalendarNo 0
                ' selects ConvertDateCalendarH, and anything else selects ConvertDateCalendarG. If
                ' reading the setting or converting fails, both variables stay as declared, and
                ' the FinancialYear and EventsCalander statements use those values.
                If Clsmain.GetEnter2("SettingSystem", "TypeCalendarNo") = 0 Then
                    DateFN = Clsmain.ConvertDateCalendarH(CDate(DFN))
                    DateTN = Clsmain.ConvertDateCalendarH(CDate(DTN))
                Else
                    DateFN = Clsmain.ConvertDateCalendarG(CDate(DFN))
                    DateTN = Clsmain.ConvertDateCalendarG(CDate(DTN))
                End If
            Catch ex As Exception

            End Try
            ' The connection opens on the new catalog. The unqualified UPDATE statements below
            ' therefore act on the new database, even though the inserts name it explicitly
            ' through DBN.
            Call ConstringN()
            Con4.ConnectionString = constringNew
            Dim Cmd4 As New SqlClient.SqlCommand
            Cmd4.Connection = Con4
            ' Con4 opens outside any inner Try. If it fails, the outer handler logs the error and
            ' TransferData returns False before any row is written.
            Con4.Open()
            'Treeaccount
            Cmd4.CommandText = "insert into " & DBN & ".dbo.TreeAccount" & " (AccID,AccName,MainFinalAccount,MaxBalance,MainAccountNo,AccPeriod,MainOrSub,LevelAccount,JoinCostCenter,AccNameEng,TaxNo,TypeCash)" & " Select AccID,AccName,MainFinalAccount,MaxBalance,MainAccountNo,AccPeriod,MainOrSub,LevelAccount,JoinCostCenter,AccNameEng,TaxNo,TypeCash " & " from " & DBO & ".dbo.TreeAccount"
            Cmd4.ExecuteNonQuery()
            'Country
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Country ([CountryID],[CConNameArb],[CConNameEng],[CKey])" & " SELECT [CountryID],[CConNameArb],[CConNameEng],[CKey] " & " FROM " & DBO & ".dbo.[Country]"
            Cmd4.ExecuteNonQuery()
            'Cities
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Cities " & " ([CityID] ,[CountryID] ,[CityNameArb]  ,[CityNameEng] ,[CityKey] )" & "SELECT  [CityID] ,[CountryID] ,[CityNameArb]  ,[CityNameEng] ,[CityKey]" & " FROM " & DBO & ".dbo.[Cities]"
            Cmd4.ExecuteNonQuery()
            'FinancialYear
            Cmd4.Parameters.Clear()
            ' Writes one row per old FinancialYear row. FinancialID is kept, but the dates become
            ' the new period: @DFN and @DTN for the Gr columns, and the converted @DateFN and
            ' @DateTN for the Hi columns. FinancialName becomes the new catalog name, Status
            ' 'True', Archive 'False'. With several old rows, each gets the same new dates.
            Cmd4.CommandText = "insert into " & DBN & ".dbo.FinancialYear ([FinancialID],[BeginingFYGr],[EndingFYGr],[BeginingFYHi],[EndingFYHi] ,[FinancialName],[Status],[Archive],[Notes],[CreateFile],[DateEditSales],[ClearnanceZacat])" & " SELECT [FinancialID],@DFN,@DTN,@DateFN,@DateTN,@FinancialName,'True','False','',@CreateFile,DateEditSales,ClearnanceZacat FROM " & DBO & ".dbo.FinancialYear"
            Cmd4.Parameters.AddWithValue("@DFN", DFN)
            Cmd4.Parameters.AddWithValue("@DTN", DTN)
            Cmd4.Parameters.AddWithValue("@DateFN", DateFN)
            Cmd4.Parameters.AddWithValue("@DateTN", DateTN)
            Cmd4.Parameters.AddWithValue("@FinancialName", PathBackup)
            ' CreateFile stores today's date as yyyy/MM/dd text. The parameters are cleared right
            ' afterwards so they do not stay attached to the statements that follow.
            Cmd4.Parameters.AddWithValue("@CreateFile", Format(Now, "yyyy/MM/dd"))
            Cmd4.ExecuteNonQuery()
            Cmd4.Parameters.Clear()
            'Currency
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Currency (CurrencyID,CurrencyName,CurrencyCode,CurrencyPart,TransferRateGeneral,LocalOrForiegn,CurrencyNameEng,CurrencyCodeEng,CurrencyPartEng) " & "SELECT  CurrencyID,CurrencyName,CurrencyCode,CurrencyPart,TransferRateGeneral,LocalOrForiegn,CurrencyNameEng,CurrencyCodeEng,CurrencyPartEng FROM " & DBO & ".dbo.[Currency]"
            Cmd4.ExecuteNonQuery()
            'BranchsAndWarehouse
            Cmd4.CommandText = "insert into " & DBN & ".dbo.BranchsAndWarehouse ([BWCode],[BwCodeID],[BWAccID],[BWBrWaName],[BWPerson],[BWPhone],[BWFax],[BWAddress] ,[BWType] " & " ,[BWMobile],[BWImage],[BWVatNo],[BWBrWaNameEng],[BWImageStamp],[BWIdnitityNo],[BWStatus],[BWAddressEng],[BWZip],[BWIDistrict],[BWBulidNo],[BWExtraNo],[CountryID],[CityID],[BWTaxable],[BWEmail])" & " SELECT [BWCode],[BwCodeID],[BWAccID],[BWBrWaName],[BWPerson],[BWPhone],[BWFax],[BWAddress] ,[BWType],[BWMobile],[BWImage],[BWVatNo],[BWBrWaNameEng],[BWImageStamp],[BWIdnitityNo],[BWStatus],[BWAddressEng],[BWZip],[BWIDistrict],[BWBulidNo],[BWExtraNo],[CountryID],[CityID],[BWTaxable],[BWEmail] FROM " & DBO & ".dbo.BranchsAndWarehouse"
            Cmd4.ExecuteNonQuery()
            'MainAccCompany
            Cmd4.CommandText = "insert into " & DBN & ".dbo.MainAccCompany ([AccountID],[AccountValue],[NameValue] ,[NameValueEng],[AccounSerID],[AccounExtID]) " & "Select  [AccountID],[AccountValue],[NameValue] ,[NameValueEng],[AccounSerID],[AccounExtID] " & " FROM " & DBO & ".dbo.MainAccCompany"
            Cmd4.ExecuteNonQuery()
            'UsersGroups
            Cmd4.CommandText = "insert into " & DBN & ".dbo.UsersGroups ([GroupUserNo],[GroupUserName],[GroupUserNameEng] ,[PermssisonString],[PermssisonStringHr],[FrmValue]) " & "Select [GroupUserNo],[GroupUserName],[GroupUserNameEng] ,[PermssisonString],[PermssisonStringHr],[FrmValue] " & " FROM " & DBO & ".dbo.UsersGroups"
            Cmd4.ExecuteNonQuery()
            'UsersData
            Cmd4.CommandText = "insert into " & DBN & ".dbo.UsersData ([UserID],[UserName],[UserPassword] ,[DiscountCash],[DiscountCredit],[NoActive],[Notes],[TypeUser],[MinuteWait],[UserDocPassword],[FingerPrint],[UserMobileNo]) " & "Select  [UserID],[UserName],[UserPassword] ,[DiscountCash],[DiscountCredit],[NoActive],[Notes],[TypeUser],[MinuteWait],[UserDocPassword],[FingerPrint],[UserMobileNo] " & " FROM " & DBO & ".dbo.UsersData"
            ' Users, groups and permissions are copied unchanged, so the new database has the same
            ' user records after the restart.
            Cmd4.ExecuteNonQuery()
            'UserDataPermission
            Cmd4.CommandText = "insert into " & DBN & ".dbo.UserDataPermission ([UserID],[BranchID],[PermssisonString],[SalesmanID],[PermssisonStringAcc],[CostCenterID],[WareHouseID],[CashierID],[BranchFromID],[WarehouseFromID],[UserGroupID]) " & "Select  [UserID],[BranchID],[PermssisonString],[SalesmanID],[PermssisonStringAcc],[CostCenterID],[WareHouseID],[CashierID],[BranchFromID],[WarehouseFromID],[UserGroupID] " & " FROM " & DBO & ".dbo.UserDataPermission"
            Cmd4.ExecuteNonQuery()
            'MainDataDefault
            Cmd4.CommandText = "insert into " & DBN & ".dbo.MainDataDefault ([MDDCode],[MDDFrmValue],[MDDValueNo],[MDDName],[MDDNameEng],[PostAuto],[AddSMSAuto],[UpdateSMSAuto],[TypeSMSAuto],[AddEmailAuto],[UpdateEmailAuto])" & "SELECT [MDDCode],[MDDFrmValue],[MDDValueNo],[MDDName],[MDDNameEng],[PostAuto],[AddSMSAuto],[UpdateSMSAuto],[TypeSMSAuto],[AddEmailAuto],[UpdateEmailAuto]" & " FROM " & DBO & ".dbo.MainDataDefault"
            Cmd4.ExecuteNonQuery()
            'MainData
            Cmd4.CommandText = "insert into " & DBN & ".dbo.MainData ([MDCode] ,[MDCodeID],[MBranchID],[MName],[MNotes],[MFrmValue],[MAccID],[PrintName],[PerNo],[MNameEng],[PrintName1],[TimeSite],[LimitOrder],[Lox],[Loy],[BgColor],[OprType],[WeightAdd],[ChAddQty])" & "SELECT [MDCode] ,[MDCodeID],[MBranchID],[MName],[MNotes],[MFrmValue],[MAccID],[PrintName],[PerNo],[MNameEng],[PrintName1],[TimeSite],[LimitOrder],[Lox],[Loy],[BgColor],[OprType],[WeightAdd],[ChAddQty]" & " FROM " & DBO & ".dbo.MainData"
            Cmd4.ExecuteNonQuery()
            'AccountBalance
            If BS = "True" Then
                ' Carry-forward on: each side's start becomes start plus movement, and the
                ' movements restart at 0. For example, StartDebit 200 with BalanceDebit 500 opens
                ' as StartDebit 700.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.AccountBalance ([AccID],[FinancialID],[BranchID],[StartDebit],[StartCredit],[BalanceDebit],[BalanceCredit],[MainAccountNo],[VirualBalance],[NoteAccStat]) " & "SELECT  [AccID],[FinancialID],[BranchID],[StartDebit]+[BalanceDebit],[StartCredit]+[BalanceCredit],0,0,[MainAccountNo],[VirualBalance],[NoteAccStat] FROM " & DBO & ".dbo.[AccountBalance]"
                Cmd4.ExecuteNonQuery()
            Else
                ' Carry-forward off: every account row is kept, but all four amounts are 0; only
                ' its keys and flags come over.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.AccountBalance ([AccID],[FinancialID],[BranchID],[StartDebit],[StartCredit],[BalanceDebit],[BalanceCredit],[MainAccountNo],[VirualBalance],[NoteAccStat]) " & "SELECT  [AccID],[FinancialID],[BranchID],0,0,0,0,[MainAccountNo],[VirualBalance],[NoteAccStat] FROM " & DBO & ".dbo.[AccountBalance]"
                Cmd4.ExecuteNonQuery()
            End If
            ' These three updates net each row to one side. Debit 700 and credit 300 become debit
            ' 400, credit 0. Credit 900 and debit 250 become credit 650, debit 0. After netting
            ' one side is 0, so the next update's WHERE no longer matches that row.
            Cmd4.CommandText = "UPDATE AccountBalance SET StartDebit=StartDebit-StartCredit,StartCredit=0 WHERE StartDebit>StartCredit"
            Cmd4.ExecuteNonQuery()
            Cmd4.CommandText = "UPDATE AccountBalance SET StartCredit=StartCredit-StartDebit,StartDebit=0 WHERE StartCredit>StartDebit"
            Cmd4.ExecuteNonQuery()
            ' Rows with equal sides, such as 500 and 500, become 0 and 0. Rows already at 0 and 0
            ' also match and stay unchanged.
            Cmd4.CommandText = "UPDATE AccountBalance SET StartCredit=0,StartDebit=0 WHERE StartCredit=StartDebit"
            Cmd4.ExecuteNonQuery()
            ' Clears every amount for accounts whose MainFinalAccount is not 2. After the close,
            ' only MainFinalAccount 2 accounts keep an opening balance, whatever BS says.
            Cmd4.CommandText = "Update  " & DBN & ".dbo.AccountBalance set StartDebit=0,StartCredit=0,BalanceDebit=0,BalanceCredit=0 where AccID in (Select AccID from TreeAccount where MainFinalAccount<>2)"
            Cmd4.ExecuteNonQuery()
            'CompanyInformation
            Cmd4.CommandText = "insert into " & DBN & ".dbo.CompanyInformation ([CompanyCode],[CINameArb] ,[CountryID] ,[CityID]  ,[CIAddressArb]   ,[Phone]  ,[Fax],[Emails] ,[PBox]  ,[CIImage] " & " ,[CINameEng] ,[CIAddressEng],[CIVATNo],[CIBulidNo],[TypeDefiID],[TypeDefiNo],[CIExtraNo],[CIGroupVATNo],[CIDistrict]) " & "SELECT [CompanyCode],[CINameArb] ,[CountryID] ,[CityID]  ,[CIAddressArb]   ,[Phone]  ,[Fax],[Emails] ,[PBox]  ,[CIImage]  ,[CINameEng] ,[CIAddressEng],[CIVATNo],[CIBulidNo],[TypeDefiID],[TypeDefiNo],[CIExtraNo],[CIGroupVATNo],[CIDistrict] " & " FROM " & DBO & ".dbo.[CompanyInformation]"
            Cmd4.ExecuteNonQuery()
            'SettingSystem
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingSystem " & "([PrintNameC],[WarningDue],[InvoiceReturn] ,[WarningDays],[afterDays],[CeateBackupExitP],[CreateBackupFDay],[BackupPath] " & ",[TypeCalendarNo],[TybeLangeugeNo],[CurrencyName],[CurrencyPart],[CurrencyCode],[NamePrintInvoice],[NamePrintVouchars],[ChSelectPrint],[BarcodeInvoice],[ShowIcons] ,[PostType],[ShowSetup],[SerialInvoiceNo],[ExpressInvoicePrint],[ShowFormSalesman],[TypeCardNo],[StatsCardNo],[DisPercent],[MinAmount],[DisPoint],[InvoiceReturnCh],[WarningDaysCh],[CashierUnder],[SalesmanPrice],[ItemSerail],[ItemSerialGroup],[AddWarehouseAuto],[SendSMSCusto],[GaidOnly],[RepDescGaid],[LetterPoint],[TypeIn],[UpdatePirce],[TableInvoice],[PrintOptionDoc],[PriceTransferQty],[ShowPaymentPos],[SelectDepPos],[BookingDay],[TimeOrder],[ExpireDate],[QtyDeci],[PriceDeci],[PathArchiveDoc],[PerSalesTax],[ChRoundSales],[ChCostCenter],[ChTaxBounsSales],[ChTaxBounsPurch],[ChPriceTaxAdd],[ChShowDetailsItem],[ChShowSalesman],[DayNoEditInvoice],[GaidNoSerial],[ShowDetailsForm],[DayNoInstallement],[TypePayPoint],[PassWordUser],[ChRequsetQty],[ActiveExpired],[ActiveBatchNo],[SerialBatchNo],[UpdateWarehouseAuto],[PrintSalesInvoice],[BarcodeStock],[AddItemWare],[GaidCostTransfer],[ChangeUserDoc],[MobieCustCahsier],[RerturnInvoiceMobile],[ShowNameBatch],[CustomerMobileCards],[ShowBalanceCustomer],[ShowDeleiveryPrice],[EnterIndentifyCustomer],[PrintHeaderBranch],[PostVouchersSummary],[TypeInvoiceTax],[TypeInvoicePayCash],[ZacatApproved],[ZacatTypeApproved],[DisPercentCashBack],[FieldVisitsDay],[CloseOrderPos])" & " Select [PrintNameC],[WarningDue],[InvoiceReturn] ,[WarningDays],[afterDays],[CeateBackupExitP],[CreateBackupFDay],[BackupPath] ,[TypeCalendarNo],[TybeLangeugeNo],[CurrencyName],[CurrencyPart],[CurrencyCode],[NamePrintInvoice],[NamePrintVouchars],[ChSelectPrint],[BarcodeInvoice],[ShowIcons] ,[PostType],[ShowSetup],[SerialInvoiceNo],[ExpressInvoicePrint],[ShowFormSalesman],[TypeCardNo],[StatsCardNo],[DisPercent],[MinAmount],[DisPoint],[InvoiceReturnCh],[WarningDaysCh],[CashierUnder],[SalesmanPrice],[ItemSerail],[ItemSerialGroup],[AddWarehouseAuto],[SendSMSCusto],[GaidOnly],[RepDescGaid],[LetterPoint],[TypeIn],[UpdatePirce],[TableInvoice],[PrintOptionDoc],[PriceTransferQty],[ShowPaymentPos],[SelectDepPos],[BookingDay],[TimeOrder],[ExpireDate],[QtyDeci],[PriceDeci],[PathArchiveDoc],[PerSalesTax],[ChRoundSales],[ChCostCenter],[ChTaxBounsSales],[ChTaxBounsPurch],[ChPriceTaxAdd],[ChShowDetailsItem],[ChShowSalesman],[DayNoEditInvoice],[GaidNoSerial],[ShowDetailsForm],[DayNoInstallement],[TypePayPoint],[PassWordUser],[ChRequsetQty],[ActiveExpired],[ActiveBatchNo],[SerialBatchNo],[UpdateWarehouseAuto],[PrintSalesInvoice],[BarcodeStock],[AddItemWare],[GaidCostTransfer],[ChangeUserDoc],[MobieCustCahsier],[RerturnInvoiceMobile],[ShowNameBatch],[CustomerMobileCards],[ShowBalanceCustomer],[ShowDeleiveryPrice],[EnterIndentifyCustomer],[PrintHeaderBranch],[PostVouchersSummary],[TypeInvoiceTax],[TypeInvoicePayCash],[ZacatApproved],[ZacatTypeApproved],[DisPercentCashBack],[FieldVisitsDay],[CloseOrderPos] " & " FROM " & DBO & ".dbo.[SettingSystem]"
            ' SettingSystem and CompanyInformation are copied row for row, so the new database
            ' starts with the old settings, including BackupPath and TypeCalendarNo.
            Cmd4.ExecuteNonQuery()

            'SalesManInfo
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SalesManInfo ([SalesManCode],[BranchID],[SalName],[Phone],[Note],[Fax],[AccID],[TargetIncomeRequired],[TargetSalesMonthly],[CommissionType],[CommissionValue],[CommissionOthers],[CommissionOthersValue],[HisWarhouse],[Mobile],[SalNameEng],[SalType]) " & "SELECT [SalesManCode],[BranchID],[SalName],[Phone],[Note],[Fax],[AccID],[TargetIncomeRequired],[TargetSalesMonthly],[CommissionType],[CommissionValue],[CommissionOthers],[CommissionOthersValue],[HisWarhouse],[Mobile],[SalNameEng],[SalType]" & " FROM " & DBO & ".dbo.[SalesManInfo]"
            Cmd4.ExecuteNonQuery()

            'ProviderCustomers
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ProviderCustomers ([ProviderCustomerID],[ProviderCustomerCode],[BranchID],[PCName] ,[PCPerson] ,[Phone] ,[Fax] ,[Mobile],[PCAddress] ,[CityID] ,[PBox],[Zip] ,[EMail] ,[AccID] ,[DiscountPriceType],[DiscountPriceValue],[FrmValueCust],[CountryID] ,[SalemanID],[GroupNo],[Notes1],[Notes2],[BarcodeNo],[TaxNo],[PCType],[Taxable],[PCNameEng],[IdnitityNo],[TypeIdnitityNo],[PcStatus],[PeriodID],[PCBulidNo],[PCExtraNo],[PCGroupVATNo],[PCIDistrict],[SpecialOffersID]) " & "SELECT [ProviderCustomerID],[ProviderCustomerCode],[BranchID],[PCName] ,[PCPerson] ,[Phone] ,[Fax] ,[Mobile],[PCAddress] ,[CityID] ,[PBox],[Zip] ,[EMail] ,[AccID] ,[DiscountPriceType],[DiscountPriceValue],[FrmValueCust],[CountryID] ,[SalemanID],[GroupNo],[Notes1],[Notes2],[BarcodeNo],[TaxNo],[PCType],[Taxable],[PCNameEng],[IdnitityNo],[TypeIdnitityNo],[PcStatus],[PeriodID],[PCBulidNo],[PCExtraNo],[PCGroupVATNo],[PCIDistrict],[SpecialOffersID]" & " FROM " & DBO & ".dbo.[ProviderCustomers]"
            Cmd4.ExecuteNonQuery()
            'SMSSettings
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SMSSettings ([SenderName],[UserName],[Password],[TypeID]) SELECT [SenderName],[UserName],[Password],[TypeID] FROM " & DBO & ".dbo.[SMSSettings]"
            Cmd4.ExecuteNonQuery()
            'EmailSettings
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmailSettings  ([SenderName],[UserName],[Password],[ClientId],[ClientSecret],[ClientCredentials],[TypeSender]) SELECT  [SenderName],[UserName],[Password],[ClientId],[ClientSecret],[ClientCredentials],[TypeSender] FROM " & DBO & ".dbo.EmailSettings"
            Cmd4.ExecuteNonQuery()
            'BaracnhAndWarehouseReleted
            Cmd4.CommandText = "insert into " & DBN & ".dbo.BaracnhAndWarehouseReleted ([BranchID],[WarehouseID]) SELECT [BranchID],[WarehouseID] FROM " & DBO & ".dbo.[BaracnhAndWarehouseReleted]"
            Cmd4.ExecuteNonQuery()
            'Items
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Items " & " ([ItemID],[MDCodeGroup],[MDCodeUnit],[ItemName],[FactoryNo],[OtherData],[Barcode],[Images],[BarcodeValue],[Location],[RequestQuantity],[RequestPoint],[ProfitSales],[ShowItemNoBar],[ShowItemNameBar],[MDCodeGroup1],[MDCodeGroup2],[MDCodeGroup3],[MDCodeGroup4],[TypeItems],[StatsItems],[AmountVan],[StatsTax],[ItemNameEng],[MDCodeGroup5],[IteWeight],[ProviderID],[StatusSerialNo],[FavoritesItems],[TaxCode],[ReasonCode])" & "SELECT [ItemID],[MDCodeGroup],[MDCodeUnit],[ItemName],[FactoryNo],[OtherData],[Barcode],[Images],[BarcodeValue],[Location],[RequestQuantity],[RequestPoint],[ProfitSales],[ShowItemNoBar],[ShowItemNameBar],[MDCodeGroup1],[MDCodeGroup2],[MDCodeGroup3],[MDCodeGroup4],[TypeItems],[StatsItems],[AmountVan],[StatsTax],[ItemNameEng],[MDCodeGroup5],[IteWeight],[ProviderID],[StatusSerialNo],[FavoritesItems],[TaxCode],[ReasonCode]" & " FROM " & DBO & ".dbo.[Items]"
            Cmd4.ExecuteNonQuery()
            'UnitsItems
            Cmd4.CommandText = "insert into " & DBN & ".dbo.UnitsItems ([ItemID],[UnitID],[BranchID],[Qty],[UnitSalesPrice],[UnitMinSalesPrice],[UnitWholePrice],[UnitBarcode],[UnitPriceCost],[UnitPriceAverage],[UnitPriceCostOpen],[UnitPriceMarket],[UnitPriceSalesman],[UnitDefaut]) " & "SELECT [ItemID],[UnitID],[BranchID],[Qty],[UnitSalesPrice],[UnitMinSalesPrice],[UnitWholePrice],[UnitBarcode],[UnitPriceCost],[UnitPriceAverage],[UnitPriceAverage],[UnitPriceMarket],[UnitPriceSalesman],[UnitDefaut]" & " FROM " & DBO & ".dbo.[UnitsItems]"
            ' In the insert above, UnitPriceCostOpen takes the old UnitPriceAverage, which appears
            ' twice in the SELECT list. The opening cost is therefore the last average cost, not
            ' the old opening cost.
            Cmd4.ExecuteNonQuery()
            'Quantity
            If QS = "True" Then
                ' Stock carried: QuantityAv is copied into both QuantityAv and QuantityIn. A row
                ' with 12 on hand opens as 12 available and 12 in.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.Quantity " & "([WareHouseID] ,[ItemID],[BranchID] ,[QuantityAv] ,[QuantityIn] ,[Note],[ExpireDate],[ExpireDayNo],[RequestQuantity],[RequestPoint],[BatchNo],[ColorID],[SizeID],[StatusItem]) " & "SELECT [WareHouseID] ,[ItemID],[BranchID] ,[QuantityAv] ,[QuantityAv] ,[Note],[ExpireDate],[ExpireDayNo],[RequestQuantity],[RequestPoint],[BatchNo],[ColorID],[SizeID],[StatusItem] " & " FROM " & DBO & ".dbo.[Quantity]"
                Cmd4.ExecuteNonQuery()
            Else
                ' Stock not carried: every item, warehouse and batch row is kept with both
                ' quantities at 0.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.Quantity " & "([WareHouseID] ,[ItemID],[BranchID] ,[QuantityAv] ,[QuantityIn] ,[Note],[ExpireDate],[ExpireDayNo],[RequestQuantity],[RequestPoint],[BatchNo],[ColorID],[SizeID],[StatusItem]) " & "SELECT [WareHouseID] ,[ItemID],[BranchID] ,0,0 ,[Note],[ExpireDate],[ExpireDayNo],[RequestQuantity],[RequestPoint],[BatchNo],[ColorID],[SizeID],[StatusItem] " & " FROM " & DBO & ".dbo.[Quantity]"
                Cmd4.ExecuteNonQuery()
            End If
            ' Unqualified, so it runs on the new database. Negative stock is not carried:
            ' QuantityAv -3 opens as 0 and 0.
            Cmd4.CommandText = "UPDATE Quantity SET QuantityAv=0,QuantityIn=0 WHERE QuantityAv<0"
            Cmd4.ExecuteNonQuery()

            'ItemsJoin
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ItemsJoin (ItemID,UnitID,Quantity,Price,Notes,JoinItem,HidePriceJoin,HidePriceMain,BatchNo,JoinUnitID,QtyFixed) " & "SELECT  ItemID,UnitID,Quantity,Price,Notes,JoinItem,HidePriceJoin,HidePriceMain,BatchNo,JoinUnitID,QtyFixed FROM " & DBO & ".dbo.[ItemsJoin]"
            Cmd4.ExecuteNonQuery()
            'ItemsAlternative
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ItemsAlternative (ItemID,AlterNotes,AlterItem) " & "SELECT  ItemID,AlterNotes,AlterItem FROM " & DBO & ".dbo.[ItemsAlternative]"
            Cmd4.ExecuteNonQuery()
            'ItemsProduction
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ItemsProduction (ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo) " & "SELECT  ItemID,UnitID,Quantity,Price,Notes,ProductItem,BatchNo FROM " & DBO & ".dbo.[ItemsProduction]"
            Cmd4.ExecuteNonQuery()
            'SalesmanQuantity
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SalesmanQuantity ([BranchID],[SalesmanID],[ItemID],[Quantity]) " & "SELECT [BranchID],[SalesmanID],[ItemID],0 FROM " & DBO & ".dbo.[SalesmanQuantity]"
            ' SalesmanQuantity keeps the branch, salesman and item links but starts every quantity
            ' at 0.
            Cmd4.ExecuteNonQuery()
            'SalesmanCommItems
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SalesmanCommItems ([BranchID],[SalesmanID],[ItemID],[Amount],[TypeCom]) " & "SELECT  BranchID,SalesmanID,ItemID,Amount,TypeCom FROM " & DBO & ".dbo.[SalesmanCommItems]"
            Cmd4.ExecuteNonQuery()
            'CustomersBranch
            Cmd4.CommandText = "insert into " & DBN & ".dbo.CustomersBranch ([CustomerID],[BranchID],[PCName],[PCPerson],[Phone] ,[Fax],[Mobile],[PCAddress],[CityID] ,[PBox] ,[Zip],[EMail],[AccID],[CountryID],[SalemanID],[TaxNo]) " & "SELECT [CustomerID],[BranchID],[PCName],[PCPerson],[Phone] ,[Fax],[Mobile],[PCAddress],[CityID] ,[PBox] ,[Zip],[EMail],[AccID],[CountryID],[SalemanID],[TaxNo] FROM " & DBO & ".dbo.[CustomersBranch]"
            Cmd4.ExecuteNonQuery()
            'OthersForms
            Cmd4.CommandText = "insert into " & DBN & ".dbo.OthersForms  ([ID],[Address] ,[Notes] ,[DateIn] ,[UserID] ,[PathFile],[BranchID]) " & "SELECT  [ID],[Address] ,[Notes] ,[DateIn] ,[UserID] ,[PathFile],[BranchID] FROM " & DBO & ".dbo.OthersForms"
            Cmd4.ExecuteNonQuery()
            'MainAccPurExp (AccPurchasesID)
            Try
                ' Failures in this insert, and in each other insert wrapped in its own Try, are
                ' ignored and the copy continues. Those tables may end up empty without
                ' TransferData returning False.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.MainAccPurExp (AccPurchasesID) " & "SELECT  AccPurchasesID FROM " & DBO & ".dbo.[MainAccPurExp]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'ComissionBank
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.ComissionBank (Comiss,ToAmount,AccID,BranchID,FundID,TypeCash,PerTax) " & "SELECT  Comiss,ToAmount,AccID,BranchID,FundID,TypeCash,PerTax FROM " & DBO & ".dbo.[ComissionBank]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'FxiedAssets
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.FxiedAssets " & "(AssetID,AssetCode,BranchID,ProviderName,AssetNo,PurchasePrice,PurchaseDate,DatestrartDep,Notes,Location,PerDep,DepType,GroupNo,AccID,AccExID,AccDeID,UserID ,Done,CostCenterID,AccCashID,AccProfitID,AmountRemove,DateRemove ,AssetStats,NotesRemove,DatestrartDepHi,DateRemoveHi,DepTypeGaid,PrintCopyNo) " & "SELECT AssetID,AssetCode,BranchID,ProviderName,AssetNo,PurchasePrice,PurchaseDate,DatestrartDep,Notes,Location,PerDep,DepType,GroupNo,AccID,AccExID,AccDeID,UserID ,Done,CostCenterID,AccCashID,AccProfitID,AmountRemove,DateRemove ,AssetStats,NotesRemove,DatestrartDepHi,DateRemoveHi,DepTypeGaid,PrintCopyNo " & " FROM " & DBO & ".dbo.[FxiedAssets]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'FxiedAssetsDetails
            Try
                ' Detail rows are copied only for assets present in the old FxiedAssets. The
                ' insert above has already copied those assets, unless that insert failed.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.FxiedAssetsDetails " & "(AssetID,FromDate,ToDate,RateM,AccAmount,PerAmount,NewAmount,BookAmount,AddAmount,SubAmount,Done,FexidAmount,FinancialID,AssetNo,SubAmountValue,BranchID,FromDateHi,ToDateHi) " & "SELECT  AssetID,FromDate,ToDate,RateM,AccAmount,PerAmount,NewAmount,BookAmount,AddAmount,SubAmount,Done,FexidAmount,FinancialID,AssetNo,SubAmountValue,BranchID,FromDateHi,ToDateHi" & " FROM " & DBO & ".dbo.[FxiedAssetsDetails] where AssetID in (select AssetID from " & DBO & ".dbo.[FxiedAssets])"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            'FxiedAssetsAdded
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.FxiedAssetsAdded " & "(AssetID,BranchID,PriceAdded,DateAddGr,DateAddHr,Notes) " & "SELECT  AssetID,BranchID,PriceAdded,DateAddGr,DateAddHr,Notes" & " FROM " & DBO & ".dbo.[FxiedAssetsAdded]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'CustomersPoints
            Try
                If PO = "True" Then
                    ' Points carried: the new opening balance is PoOpenBalance plus PoMoveBalance,
                    ' so 40 and 15 give 55. Move, current balance and CurrentPoint start at 0.
                    Cmd4.CommandText = "insert into " & DBN & ".dbo.CustomersPoints " & "(PoCustomerNo,PoCustomerName,PoCustomerAddress,PoCustomerEmail,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoCustomerNotes,PoDateCreate,PoBranchNo,PoOpenBalance,PoMoveBalance,PoCurrentBalance,CurrentPoint,TaxNo,FingerPrint,NationalIDNo,PoDateBirth,PoRateCash,PoRateCashBack,GroupNo,CountryID,CityID,PCIDistrict,PCBulidNo,PCExtraNo,Zip,TypeIdnitityNo) " & "SELECT  PoCustomerNo,PoCustomerName,PoCustomerAddress,PoCustomerEmail,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoCustomerNotes,PoDateCreate,PoBranchNo,PoOpenBalance+PoMoveBalance,0,0,0,TaxNo,FingerPrint,NationalIDNo,PoDateBirth,PoRateCash,PoRateCashBack,GroupNo,CountryID,CityID,PCIDistrict,PCBulidNo,PCExtraNo,Zip,TypeIdnitityNo" & " FROM " & DBO & ".dbo.[CustomersPoints]"
                    Cmd4.ExecuteNonQuery()
                Else
                    ' Points not carried: customers are copied with all four balance and point
                    ' columns at 0.
                    Cmd4.CommandText = "insert into " & DBN & ".dbo.CustomersPoints " & "(PoCustomerNo,PoCustomerName,PoCustomerAddress,PoCustomerEmail,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoCustomerNotes,PoDateCreate,PoBranchNo,PoOpenBalance,PoMoveBalance,PoCurrentBalance,CurrentPoint,TaxNo,FingerPrint,NationalIDNo,PoDateBirth,PoRateCash,PoRateCashBack,GroupNo,CountryID,CityID,PCIDistrict,PCBulidNo,PCExtraNo,Zip,TypeIdnitityNo) " & "SELECT  PoCustomerNo,PoCustomerName,PoCustomerAddress,PoCustomerEmail,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoCustomerNotes,PoDateCreate,PoBranchNo,0,0,0,0,TaxNo,FingerPrint,NationalIDNo,PoDateBirth,PoRateCash,PoRateCashBack,GroupNo,CountryID,CityID,PCIDistrict,PCBulidNo,PCExtraNo,Zip,TypeIdnitityNo" & " FROM " & DBO & ".dbo.[CustomersPoints]"
                    Cmd4.ExecuteNonQuery()
                End If

            Catch ex As Exception

            End Try
            'CostProduction
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.CostProduction " & "(CostNo,CostName,CostStats,CostPercent,AccID,CostValue,CostType,CostNameEng) " & "SELECT  CostNo,CostName,CostStats,CostPercent,AccID,CostValue,CostType,CostNameEng" & " FROM " & DBO & ".dbo.[CostProduction]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'GroupOrder
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.GroupOrder " & "(BranchID,MDCodeGroup,GroupIndex,Active) " & "SELECT  BranchID,MDCodeGroup,GroupIndex,Active" & " FROM " & DBO & ".dbo.[GroupOrder]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'SettingColor
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingColor " & "(ID,NameValue,NameValueEng,NameColor) " & "SELECT  ID,NameValue,NameValueEng,NameColor" & " FROM " & DBO & ".dbo.[SettingColor]"
            Cmd4.ExecuteNonQuery()
            'DocumentArchive
            Cmd4.CommandText = "insert into " & DBN & ".dbo.DocumentArchive " & " (BranchID,FinancialID,UserID,FrmValue,DocNo,PathDoc,ImageDoc,Notes,TitelDoc,DateInsert,TimeInsert,BankID,SizeH,SizeW) " & "SELECT  BranchID,FinancialID,UserID,FrmValue,DocNo,PathDoc,ImageDoc,Notes,TitelDoc,DateInsert,TimeInsert,BankID,SizeH,SizeW " & " FROM " & DBO & ".dbo.[DocumentArchive] where FrmValue=10"
            ' Only archived documents with FrmValue 10 carry over; the rest stay in the old
            ' database.
            Cmd4.ExecuteNonQuery()
            'SettingBarcode
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingBarcode " & "(RotItems,Alignment,LabLocation,ShowItemsNo,ShowItemName,ShowText,ShowPrice,SizeH,SizeW,HPosX,HPosY,FPosX,FPosY,PricePosX,PricePosY,ItemIDPosX,ItemIDPosY,BarPosX,BarPosY,SizeH1,SizeW1,WeiPosX,WeiPosY,ExpirPosX,ExpirPosY,OtherPosX,OtherPosY,ShowOtherData,ShowExpireDate,ShowWeight,ShowCurrency,OtherData)" & " Select RotItems,Alignment,LabLocation,ShowItemsNo,ShowItemName,ShowText,ShowPrice,SizeH,SizeW,HPosX,HPosY,FPosX,FPosY,PricePosX,PricePosY,ItemIDPosX,ItemIDPosY,BarPosX,BarPosY,SizeH1,SizeW1,WeiPosX,WeiPosY,ExpirPosX,ExpirPosY,OtherPosX,OtherPosY,ShowOtherData,ShowExpireDate,ShowWeight,ShowCurrency,OtherData " & " FROM " & DBO & ".dbo.[SettingBarcode]"
            Cmd4.ExecuteNonQuery()
            'EventsCalander
            Cmd4.Parameters.Clear()
            ' Only events of type 0 or 2, dated on or after the converted start date, are carried
            ' over. @DateFN is bound again because the parameters were cleared after the
            ' FinancialYear insert.
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EventsCalander " & "(ID,EventTitel,EventDate,EventTime,EventNotes,EventType,EmployeeCode,CostCenterID,BranchID,ProviderCustomerID,ProviderCustomerBranchID) " & "SELECT  ID,EventTitel,EventDate,EventTime,EventNotes,EventType,EmployeeCode,CostCenterID,BranchID,ProviderCustomerID,ProviderCustomerBranchID" & " FROM " & DBO & ".dbo.[EventsCalander] where EventType in(0,2) and EventDate>=@DateFN"
            Cmd4.Parameters.AddWithValue("@DateFN", DateFN)
            Cmd4.ExecuteNonQuery()
            Cmd4.Parameters.Clear()

            'CarrierGood
            Cmd4.CommandText = "insert into " & DBN & ".dbo.CarrierGood ([CaNo],[CaNameArb],[CaNameEng],[CaPerson],[CaPhone],[CaFax],[CaAddress],[CaMobile],[CaFrmValue])" & " SELECT CaNo,CaNameArb,CaNameEng,CaPerson,CaPhone,CaFax,CaAddress,CaMobile,CaFrmValue" & " FROM " & DBO & ".dbo.[CarrierGood]"
            ' CarrierGood and the inserts after it, up to PaymentPolicyDetails, are unguarded
            ' except WhatsAppBusiness. A failure in any of them makes TransferData return False.
            Cmd4.ExecuteNonQuery()
            'InvoiceCreditDue
            Cmd4.CommandText = "insert into " & DBN & ".dbo.InvoiceCreditDue ([PeriodID],[PeriodNameArb],[PeriodNameEng],[DayNo])" & " SELECT PeriodID,PeriodNameArb,PeriodNameEng,DayNo" & " FROM " & DBO & ".dbo.[InvoiceCreditDue]"
            Cmd4.ExecuteNonQuery()
            'ContractDetails
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ContractDetails  ([ConName],[TypeID])" & " SELECT ConName,TypeID" & " FROM " & DBO & ".dbo.[ContractDetails]"
            Cmd4.ExecuteNonQuery()
            'Regions
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Regions  ([RegionsID],[CountryID],[RegionsNameArb],[RegionsNameEng],[RegionsKey])" & " SELECT  RegionsID,CountryID,RegionsNameArb,RegionsNameEng,RegionsKey" & " FROM " & DBO & ".dbo.[Regions]"
            Cmd4.ExecuteNonQuery()
            'WhatsAppBusiness
            Try
                Cmd4.CommandText = "insert into " & DBN & ".dbo.WhatsAppBusiness  ([ID],[WhatsBusinessTemplateName],[WhatsBusinessAccessToken],[WhatsAppBusinessId],[WhatsAppBusinessAccountID],[WhatsAppBusinessPhoneNumberId],[WhatsAppBusinessRecipientPhoneNumber],[TemplatesType],[CompanyType])" & " SELECT ID,WhatsBusinessTemplateName,WhatsBusinessAccessToken,WhatsAppBusinessId,WhatsAppBusinessAccountID,WhatsAppBusinessPhoneNumberId,WhatsAppBusinessRecipientPhoneNumber,TemplatesType,CompanyType" & " FROM " & DBO & ".dbo.[WhatsAppBusiness]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'PaymentPolicy
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PaymentPolicy ([PolicyNo],[PolicyNameArb],[PolicyNameEng],[PolicyType],[PolicyPayCountNo],[PolicyFrmValue])" & " SELECT PolicyNo,PolicyNameArb,PolicyNameEng,PolicyType,PolicyPayCountNo,PolicyFrmValue" & " FROM " & DBO & ".dbo.[PaymentPolicy]"
            Cmd4.ExecuteNonQuery()
            'PaymentPolicyDetails
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PaymentPolicyDetails  ([PolicyNo],[PaymentNo],[DetailsPayment],[PerOrDay])" & " SELECT  PolicyNo,PaymentNo,DetailsPayment,PerOrDay" & " FROM " & DBO & ".dbo.[PaymentPolicyDetails]"
            Cmd4.ExecuteNonQuery()
            'VOU
            If VO = "True" Then
                ' Header filter: type 3 vouchers with at least one detail row whose
                ' PromissoryStats is 'False'.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.AllVouchers (VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateHi,DateVoucher,FromAccID,VoucherDetails,Done,VoucherTotal,RefDocNo,RefDocDate,FinancialID,SalesManCode,PrintCopyNo)" & " SELECT  VoucherID,VoucherCode,BranchID,UserID,FrmValueVoucher,DateGr,DateHi,DateVoucher,FromAccID,VoucherDetails,Done,VoucherTotal,RefDocNo,RefDocDate,FinancialID,SalesManCode,PrintCopyNo" & " FROM " & DBO & ".dbo.[AllVouchers] where FrmValueVoucher=3 and VoucherID in (Select VoucherID from " & DBO & ".dbo.AllVouchersDetails where PromissoryStats='False')"
                Cmd4.ExecuteNonQuery()
                ' The details filter reads the new AllVouchers, so it must run after the header
                ' insert. Every detail of a copied voucher comes along, including rows whose
                ' PromissoryStats is not 'False'.
                Cmd4.CommandText = "insert into " & DBN & ".dbo.AllVouchersDetails (VoucherID,ToAccID,VoucherDescriptions,VoucherAmount,TypeDoc,InvoiceNo,CostCenterID,BankID,CheckNo,CheckDate,PerTaxExp,TaxAmountExp,TaxNo,PromissoryID,DocPromissoryID,PromissoryStats,BankCardTypeID,ComissCard,StatsPay,ComissPerTax,ComissTax)" & " SELECT  VoucherID,ToAccID,VoucherDescriptions,VoucherAmount,TypeDoc,InvoiceNo,CostCenterID,BankID,CheckNo,CheckDate,PerTaxExp,TaxAmountExp,TaxNo,PromissoryID,DocPromissoryID,PromissoryStats,BankCardTypeID,ComissCard,StatsPay,ComissPerTax,ComissTax" & " FROM " & DBO & ".dbo.[AllVouchersDetails] where VoucherID in (Select VoucherID from " & DBN & ".dbo.AllVouchers where FrmValueVoucher=3)"
                Cmd4.ExecuteNonQuery()
            End If

            'SP SalesInvoice
            If SP = "True" Then
                ' Copies every FrmValue 21 invoice header as it is.
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.[AllInvoices] ([InvoiceCode],[InvoiceID],[CashierID],[BranchID],[PrCuID],[UserID],[FinancialID],[DueDate],[ProvInvNo],[ProvInvDate],[DateGr],[DateHi],[TotalInv] ,[DiscountInv],[NetInv],[Note],[Done],[UpdatePrice],[PayType],[OrderPurchase],[FrmValue],[CustomerName],[PriceID],[QutationID],[ReturnInvoiceID],[DateEnd],[SalesManCode],[BookMark],[PofitInvoice],[BonusPercent],[CopyNo],[TimeIN],[CostCenterID],[AccID],[CarID],[EmployeeID],[PostionID],[DeliveryID],[PointActive],[OrderPosNo],[TablePosNo],[TypeOrderPos],[TypeReturn],[DateDelivery],[TimeDelivery],[BookingID],[TaxAmount],[PerTaxAmount],[PCTaxNo],[CustPoint],[PreparationID],[WaybillNo],[QrCode],[SupplyInDate],[CheckNo],[CheckDate],[CurrencyID],[Transfer],[CustomerBranchID],[MobileCustomer],[AddressCustomer],[IdentNoCustomer],[CardNoCustomer],[EmailCustomer],[CouponNo],[CarrierGoodID],[TaxExempReasonID],[ApprovalsID],[ApprovalsNotes],[ReferenceNo],[ContractNo],[ContractDetails],[InvoiceTypeTax],[PaymentPolicyID],[TaxBounsQty],[InvoiceOptionReturnID],[CategoryVatID],[PaidTaxProvider],[UUID],[InvCountType],[InvHashXml],[Invoicexml],[InvQrCode],[UploadGAZT],[NotesGAZT],[ClearanceStatus])" & " Select [InvoiceCode],[InvoiceID],[CashierID],[BranchID],[PrCuID],[UserID],[FinancialID],[DueDate],[ProvInvNo],[ProvInvDate],[DateGr],[DateHi],[TotalInv] ,[DiscountInv],[NetInv],[Note],[Done],[UpdatePrice],[PayType],[OrderPurchase],[FrmValue],[CustomerName],[PriceID],[QutationID],[ReturnInvoiceID],[DateEnd],[SalesManCode],[BookMark],[PofitInvoice],[BonusPercent],[CopyNo],[TimeIN],[CostCenterID],[AccID],[CarID],[EmployeeID],[PostionID],[DeliveryID],[PointActive],[OrderPosNo],[TablePosNo],[TypeOrderPos],[TypeReturn],[DateDelivery],[TimeDelivery],[BookingID],[TaxAmount],[PerTaxAmount],[PCTaxNo],[CustPoint],[PreparationID],[WaybillNo],[QrCode],[SupplyInDate],[CheckNo],[CheckDate],[CurrencyID],[Transfer],[CustomerBranchID],[MobileCustomer],[AddressCustomer],[IdentNoCustomer],[CardNoCustomer],[EmailCustomer],[CouponNo],[CarrierGoodID],[TaxExempReasonID],[ApprovalsID],[ApprovalsNotes],[ReferenceNo],[ContractNo],[ContractDetails],[InvoiceTypeTax],[PaymentPolicyID],[TaxBounsQty],[InvoiceOptionReturnID],[CategoryVatID],[PaidTaxProvider],[UUID],[InvCountType],[InvHashXml],[Invoicexml],[InvQrCode],[UploadGAZT],[NotesGAZT],[ClearanceStatus] from " & DBO & ".dbo.AllInvoices  Where FrmValue=21"
                Cmd4.ExecuteNonQuery()
                ' Details are matched against the new AllInvoices rows with FrmValue 21, so this
                ' must follow the header insert.
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.[AllInvoicesDetails] ([InvoiceCode],[ItemID],[UnitID],[WarehouseID],[Quantity],[QuantityBouns],[QuantityFull],[Price],[TotalDetails],[DiscountDetails],[NetDetails],[CostPrice],[OtherPrice],[OfferItem],[SerialNo],[NotesItem],[ProductItem],[TaxDetails],[TaxPerItem],[ItemSpID],[UnitSpID],[QuantitySpFull],[EmployeeID],[ComisEmp],[BatchNo],[SpecialNo],[SpeciaQty],[SpeciaPrice],[SpeciaState],[GroupVatID],[ItemReInvoiceID],[BranchReInvoiceID],[TaxCode],[SupplyItemDate],[InvoiceItemID])" & " Select [InvoiceCode],[ItemID],[UnitID],[WarehouseID],[Quantity],[QuantityBouns],[QuantityFull],[Price],[TotalDetails],[DiscountDetails],[NetDetails],[CostPrice],[OtherPrice],[OfferItem],[SerialNo],[NotesItem],[ProductItem],[TaxDetails],[TaxPerItem],[ItemSpID],[UnitSpID],[QuantitySpFull],[EmployeeID],[ComisEmp],[BatchNo],[SpecialNo],[SpeciaQty],[SpeciaPrice],[SpeciaState],[GroupVatID],[ItemReInvoiceID],[BranchReInvoiceID],[TaxCode],[SupplyItemDate],[InvoiceItemID] from " & DBO & ".[dbo].[AllInvoicesDetails] Where  InvoiceCode in (Select InvoiceCode from " & DBN & ".dbo.AllInvoices Where FrmValue=21)"
                Cmd4.ExecuteNonQuery()
            End If

            'JO
            If JO = "True" Then
                'AllInvoices
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.[AllInvoices] ([InvoiceCode],[InvoiceID],[CashierID],[BranchID],[PrCuID],[UserID],[FinancialID],[DueDate],[ProvInvNo],[ProvInvDate],[DateGr],[DateHi],[TotalInv] ,[DiscountInv],[NetInv],[Note],[Done],[UpdatePrice],[PayType],[OrderPurchase],[FrmValue],[CustomerName],[PriceID],[QutationID],[ReturnInvoiceID],[DateEnd],[SalesManCode],[BookMark],[PofitInvoice],[BonusPercent],[CopyNo],[TimeIN],[CostCenterID],[AccID],[CarID],[EmployeeID],[PostionID],[DeliveryID],[PointActive],[OrderPosNo],[TablePosNo],[TypeOrderPos],[TypeReturn],[DateDelivery],[TimeDelivery],[BookingID],[TaxAmount],[PerTaxAmount],[PCTaxNo],[CustPoint],[PreparationID],[WaybillNo],[QrCode],[SupplyInDate],[CheckNo],[CheckDate],[CurrencyID],[Transfer],[CustomerBranchID],[MobileCustomer],[AddressCustomer],[IdentNoCustomer],[CardNoCustomer],[EmailCustomer],[CouponNo],[CarrierGoodID],[TaxExempReasonID],[ApprovalsID],[ApprovalsNotes],[ReferenceNo],[ContractNo],[ContractDetails],[InvoiceTypeTax],[PaymentPolicyID],[TaxBounsQty],[InvoiceOptionReturnID],[CategoryVatID],[PaidTaxProvider],[UUID],[InvCountType],[InvHashXml],[Invoicexml],[InvQrCode],[UploadGAZT],[NotesGAZT],[ClearanceStatus],[ClearanceDate],[TypeErrorWarinig],[TypeCloseOrderPos],[CountryID],[CityID],[PCIDistrict],[PCBulidNo],[PCExtraNo],[Zip],[TypeIdnitityNo])" & " Select [InvoiceCode],[InvoiceID],[CashierID],[BranchID],[PrCuID],[UserID],[FinancialID],[DueDate],[ProvInvNo],[ProvInvDate],[DateGr],[DateHi],[TotalInv] ,[DiscountInv],[NetInv],[Note],[Done],[UpdatePrice],[PayType],[OrderPurchase],[FrmValue],[CustomerName],[PriceID],[QutationID],[ReturnInvoiceID],[DateEnd],[SalesManCode],[BookMark],[PofitInvoice],[BonusPercent],[CopyNo],[TimeIN],[CostCenterID],[AccID],[CarID],[EmployeeID],[PostionID],[DeliveryID],[PointActive],[OrderPosNo],[TablePosNo],[TypeOrderPos],[TypeReturn],[DateDelivery],[TimeDelivery],[BookingID],[TaxAmount],[PerTaxAmount],[PCTaxNo],[CustPoint],[PreparationID],[WaybillNo],[QrCode],[SupplyInDate],[CheckNo],[CheckDate],[CurrencyID],[Transfer],[CustomerBranchID],[MobileCustomer],[AddressCustomer],[IdentNoCustomer],[CardNoCustomer],[EmailCustomer],[CouponNo],[CarrierGoodID],[TaxExempReasonID],[ApprovalsID],[ApprovalsNotes],[ReferenceNo],[ContractNo],[ContractDetails],[InvoiceTypeTax],[PaymentPolicyID],[TaxBounsQty],[InvoiceOptionReturnID],[CategoryVatID],[PaidTaxProvider],[UUID],[InvCountType],[InvHashXml],[Invoicexml],[InvQrCode],[UploadGAZT],[NotesGAZT],[ClearanceStatus],[ClearanceDate],[TypeErrorWarinig],[TypeCloseOrderPos],[CountryID],[CityID],[PCIDistrict],[PCBulidNo],[PCExtraNo],[Zip],[TypeIdnitityNo] from " & DBO & ".dbo.AllInvoices  Where FrmValue=30 and InvoiceID Not In (Select ReturnInvoiceID from " & DBO & ".dbo.AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=31 and AllInvoices1.BranchID=AllInvoices.BranchID) and InvoiceID Not In (Select BookingID from " & DBO & ".dbo.AllInvoices as AllInvoices1 where AllInvoices1.FrmValue=9 and AllInvoices1.BranchID=AllInvoices.BranchID)"
                ' Copies open FrmValue 30 invoices. An invoice is left out when a same-branch
                ' FrmValue 31 invoice points to it through ReturnInvoiceID, or a same-branch
                ' FrmValue 9 invoice points to it through BookingID. The outer AllInvoices is
                ' correlated with the AllInvoices1 alias in both subqueries.
                Cmd4.ExecuteNonQuery()
                'AllInvoicesDetails
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.[AllInvoicesDetails] ([InvoiceCode],[ItemID],[UnitID],[WarehouseID],[Quantity],[QuantityBouns],[QuantityFull],[Price],[TotalDetails],[DiscountDetails],[NetDetails],[CostPrice],[OtherPrice],[OfferItem],[SerialNo],[NotesItem],[ProductItem],[TaxDetails],[TaxPerItem],[ItemSpID],[UnitSpID],[QuantitySpFull],[EmployeeID],[ComisEmp],[BatchNo],[SpecialNo],[SpeciaQty],[SpeciaPrice],[SpeciaState],[GroupVatID],[ItemReInvoiceID],[BranchReInvoiceID],[TaxCode],[SupplyItemDate],[InvoiceItemID])" & " Select [InvoiceCode],[ItemID],[UnitID],[WarehouseID],[Quantity],[QuantityBouns],[QuantityFull],[Price],[TotalDetails],[DiscountDetails],[NetDetails],[CostPrice],[OtherPrice],[OfferItem],[SerialNo],[NotesItem],[ProductItem],[TaxDetails],[TaxPerItem],[ItemSpID],[UnitSpID],[QuantitySpFull],[EmployeeID],[ComisEmp],[BatchNo],[SpecialNo],[SpeciaQty],[SpeciaPrice],[SpeciaState],[GroupVatID],[ItemReInvoiceID],[BranchReInvoiceID],[TaxCode],[SupplyItemDate],[InvoiceItemID] from " & DBO & ".[dbo].[AllInvoicesDetails] Where  InvoiceCode in (Select InvoiceCode from " & DBN & ".dbo.AllInvoices Where  FrmValue=30)"
                ' Details are matched against the new AllInvoices rows with FrmValue 30, so this
                ' follows the header insert above.
                Cmd4.ExecuteNonQuery()
                'AllInvoicesDetailsPayment
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.[AllInvoicesDetailsPayment] ([BranchID],[FinancialID],[InvoiceCode],[InvoiceID],[FrmValue],[AccCashID],[AccCheckID],[AccChangeID],[AmountCash],[AmountVBank],[ChangeAmount],[PointAmount],[BookingAmount],[PaymentAmount],[RoundAmount],[RemainAmount],[PaymentInv],[RemainInv],[AmountCashNote],[AmountVBankNote],[ChangeAmountNote],[AmountPointNote],[RetunChangeID],[BankCardTypeID],[ComissCard],[CurrencyID],[Transfer],[NetInvFc],[NameSales],[MobileSales],[MobileCustomer],[CheckNo],[CheckDate],[AddressSales],[AddressCustomer],[CardNoCustomer],[BookNoID],[ComissPerTax],[ComissTax])" & " Select [BranchID],[FinancialID],[InvoiceCode],[InvoiceID],[FrmValue],[AccCashID],[AccCheckID],[AccChangeID],[AmountCash],[AmountVBank],[ChangeAmount],[PointAmount],[BookingAmount],[PaymentAmount],[RoundAmount],[RemainAmount],[PaymentInv],[RemainInv],[AmountCashNote],[AmountVBankNote],[ChangeAmountNote],[AmountPointNote],[RetunChangeID],[BankCardTypeID],[ComissCard],[CurrencyID],[Transfer],[NetInvFc],[NameSales],[MobileSales],[MobileCustomer],[CheckNo],[CheckDate],[AddressSales],[AddressCustomer],[CardNoCustomer],[BookNoID],[ComissPerTax],[ComissTax] from " & DBO & ".[dbo].[AllInvoicesDetailsPayment] Where  InvoiceCode in (Select InvoiceCode from " & DBN & ".dbo.AllInvoices)"
                ' Payment rows follow every invoice now in the new AllInvoices, not only FrmValue
                ' 30. FrmValue 21 invoices copied by the SP branch get their payments here, but
                ' only when JO is on too.
                Cmd4.ExecuteNonQuery()
            End If

            If CO = "True" Then
                'CustomerCoupon
                Cmd4.CommandText = "insert into " & DBN & ".dbo.CustomerCoupon ([InvoiceID],[CouponCode],[DateFromGr],[DateToGr],[CouponCountNo],[UserID],[Note],[Done],[TypeCoupon],[CouponQR],[FromTime],[ToTime],[BranchID])" & " SELECT [InvoiceID],[CouponCode],[DateFromGr],[DateToGr],[CouponCountNo],[UserID],[Note],[Done],[TypeCoupon],[CouponQR],[FromTime],[ToTime],[BranchID]" & " FROM " & DBO & ".dbo.[CustomerCoupon] Where '" & Format(Now, "yyyy/MM/dd") & "' Between DateFromGr and DateToGr"
                ' Today's date is spliced in as a yyyy/MM/dd literal and compared with BETWEEN. A
                ' coupon is copied when today falls within its range, both ends included.
                Cmd4.ExecuteNonQuery()
                'CustomerCouponDetails
                Cmd4.CommandText = "insert into " & DBN & ".dbo.CustomerCouponDetails  ([InvoiceID],[InvoiceAmount],[CouponAmount],[CouponUser],[CouponNotes])" & " SELECT [InvoiceID],[InvoiceAmount],[CouponAmount],[CouponUser],[CouponNotes]" & " FROM " & DBO & ".dbo.[CustomerCouponDetails] Where InvoiceID in (Select InvoiceID from " & DBN & ".dbo.CustomerCoupon)"
                ' Coupon details are matched to the coupons now in the new database, so this
                ' follows the header insert.
                Cmd4.ExecuteNonQuery()
            End If
            'SettingEmailInvoice
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingEmailInvoice (ID,BGImage,DetailArb,DetailEng) " & "SELECT ID,BGImage,DetailArb,DetailEng FROM " & DBO & ".dbo.[SettingEmailInvoice]"
            Cmd4.ExecuteNonQuery()
            'IPAddressDevice
            Cmd4.CommandText = "insert into " & DBN & ".dbo.IPAddressDevice  ([NameDeveic],[IPAddress],[TerminalNo],[Status],[UserNo],[PassNo],[SerialDeveic],[TransferMode],[TransferTime])" & " SELECT NameDeveic,IPAddress,TerminalNo,Status,UserNo,PassNo,SerialDeveic,TransferMode,TransferTime" & " FROM " & DBO & ".dbo.[IPAddressDevice]"
            Cmd4.ExecuteNonQuery()
            'SettingZacat
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingZacat  ([BranchID],[DeviceSerailNo],[CsrCertificate],[ComplianceToken],[ComplianceSecret],[ProdOnboardToken],[ProdOnboardSecret],[PrivateKey],[CertificateStartedDate],[CertificateExpiredDate],[ZacatType],[DeviceName])" & " SELECT BranchID,DeviceSerailNo,CsrCertificate,ComplianceToken,ComplianceSecret,ProdOnboardToken,ProdOnboardSecret,PrivateKey,CertificateStartedDate,CertificateExpiredDate,ZacatType,DeviceName" & " FROM " & DBO & ".dbo.[SettingZacat]"
            Cmd4.ExecuteNonQuery()
            'InvoiceTemplates
            Try
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.InvoiceTemplates  (Id,IsDefault,FrmValue,NameLayout)" & " SELECT  Id,IsDefault,FrmValue,NameLayout" & " FROM " & DBO & ".dbo.InvoiceTemplates"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'OnlineStores
            Try
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.OnlineStores  (TypeStoreOnline,Token,TokenCreate,TokenExpired,CreatedDate,UpdatedDate,BranchID)" & " SELECT  TypeStoreOnline,Token,TokenCreate,TokenExpired,CreatedDate,UpdatedDate,BranchID" & " FROM " & DBO & ".dbo.OnlineStores"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try

            'CustomInvoiceTemplateLayouts
            Try
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.CustomInvoiceTemplateLayouts  ([FrmValue],[TemplateName],[LayoutJson],[CreatedDate],[UpdatedDate],[BackgroundImageUrl])" & " SELECT FrmValue,TemplateName,LayoutJson,CreatedDate,UpdatedDate,BackgroundImageUrl" & " FROM " & DBO & ".dbo.[CustomInvoiceTemplateLayouts]"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'UserShortcuts
            Try
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.UserShortcuts  ([UserId],[FormId],[DisplayOrder])" & " SELECT  [UserId],[FormId],[DisplayOrder]" & " FROM " & DBO & ".dbo.UserShortcuts"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            'SettingBranchOrders
            Try
                Cmd4.CommandText = "INSERT INTO " & DBN & ".dbo.SettingBranchOrders  ([BranchID],[ReceiveOrders],[CheckPeriod],[TransferType],[PaymentType],[CostType])" & " SELECT  [BranchID],[ReceiveOrders],[CheckPeriod],[TransferType],[PaymentType],[CostType]" & " FROM " & DBO & ".dbo.SettingBranchOrders"
                Cmd4.ExecuteNonQuery()
            Catch ex As Exception

            End Try
            ' Reuses Cmd4 and its open connection. The parameters were cleared after the events
            ' insert, so the sequence queries run with none attached.
            If SN = "True" Then
                CopySequenceNumbersFromPreviousYear(Cmd4)
            End If
            ' Reached only when every unguarded statement succeeded.
            ' CopySequenceNumbersFromPreviousYear logs its own errors and does not change this
            ' result.
            Return True
        Catch ex As Exception
            Clsmain.WriteDebug(ex.Message)
            Return False
        Finally
            ' Disposing closes the connection on both the success and the failure path.
            Con4.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' For each old branch with BWType 0 and each listed form number, finds the highest number used
    ''' in the old database and stores that number plus one as the next number in the new database.
    ''' Any error stops all remaining branch and form pairs and is logged. Pairs already written
    ''' stay in place.
    ''' </summary>
    Public Sub CopySequenceNumbersFromPreviousYear(cmd As SqlClient.SqlCommand)
        Try
            ' 23 form numbers. Most read MAX(InvoiceID) from AllInvoices with FrmValue equal to
            ' the form. The exceptions are 21 (assets), 16 (MoveGaid) and 14, 15, 17 and 35
            ' (vouchers).
            Dim formsToCopy() As Integer = {1, 2, 3, 4, 5, 6, 7, 8, 9, 10, 11, 12, 13, 14, 15, 16, 17, 21, 30, 31, 35, 36, 38}
            Dim branches As New List(Of String)
            ' Reads branches from the old database through DBO. Unlike GetBranchNameProfit, this
            ' does not exclude BWCode 0.
            cmd.CommandText = "SELECT DISTINCT BWCode FROM " & DBO & ".dbo.BranchsAndWarehouse WHERE BWType = 0"
            ' The codes are collected and the reader closed before the loop. The same command and
            ' connection then run further queries, which a connection without multiple active
            ' result sets cannot do while a reader is open.
            Dim reader As SqlClient.SqlDataReader = cmd.ExecuteReader()
            While reader.Read()
                branches.Add(reader(0).ToString())
            End While
            reader.Close()
            For Each branchId As String In branches
                For Each formId As Integer In formsToCopy
                    Dim maxNumber As Integer = 0
                    Dim result As Object = Nothing
                    ' Form 21 takes its number from FxiedAssets.AssetCode and form 16 from
                    ' MoveGaid.MoveCode, not from AllInvoices.
                    If formId = 21 Then
                        cmd.CommandText = "SELECT ISNULL(MAX(AssetCode), 0) FROM " & DBO & ".dbo.FxiedAssets WHERE BranchID = " & branchId
                    ElseIf formId = 16 Then
                        cmd.CommandText = "SELECT ISNULL(MAX(MoveCode), 0) FROM " & DBO & ".dbo.MoveGaid WHERE BranchID = " & branchId
                    Else
                        If formId = 14 Or formId = 15 Or formId = 17 Or formId = 35 Then
                            Dim VoucherType As Integer = -1
                            ' The voucher forms map onto FrmValueVoucher: 14 to 0, 15 to 1, 17 to
                            ' 2 and 35 to 3. The starting value -1 is never used, because the
                            ' outer test admits only these four forms.
                            If formId = 14 Then
                                VoucherType = 0
                            ElseIf formId = 15 Then
                                VoucherType = 1
                            ElseIf formId = 17 Then
                                VoucherType = 2
                            ElseIf formId = 35 Then
                                VoucherType = 3
                            End If
                            cmd.CommandText = "SELECT ISNULL(MAX(VoucherCode), 0) FROM " & DBO & ".dbo.AllVouchers WHERE FrmValueVoucher = " & VoucherType & " AND BranchID = " & branchId

                        Else
                            cmd.CommandText = "SELECT ISNULL(MAX(InvoiceID), 0) FROM " & DBO & ".dbo.AllInvoices WHERE FrmValue = " & formId & " AND BranchID = " & branchId
                        End If
                    End If
                    ' ISNULL turns an empty set into 0, so the DBNull test is a second guard. Val
                    ' parses the text, and its Double result is converted to Integer.
                    result = cmd.ExecuteScalar()
                    If result IsNot Nothing AndAlso Not result Is DBNull.Value Then
                        maxNumber = Val(result.ToString())
                    End If
                    ' Zero means that form has no documents in that branch. Nothing is written
                    ' then, so the new database has no sequence row for that pair.
                    If maxNumber > 0 Then
                        ' Example: a branch whose highest FrmValue 1 InvoiceID is 158 gets
                        ' SequenceNumber 159 for form 1.
                        Dim nextNumber As Integer = maxNumber + 1
                        ' Insert or update in one batch. A new row gets CreatedDate, and an
                        ' existing row gets the new number and UpdatedDate. Running the copy twice
                        ' therefore leaves one row per branch and form.
                        cmd.CommandText = "IF NOT EXISTS (SELECT 1 FROM " & DBN & ".dbo.DocumentSequenceSettings WHERE BranchID = " & branchId & " AND FrmValue = " & formId & ") " &
                                          "INSERT INTO " & DBN & ".dbo.DocumentSequenceSettings (BranchID, FrmValue, SequenceNumber, CreatedDate) VALUES (" & branchId & ", " & formId & ", " & nextNumber & ", GETDATE()) " &
                                          "ELSE " &
                                          "UPDATE " & DBN & ".dbo.DocumentSequenceSettings SET SequenceNumber = " & nextNumber & ", UpdatedDate = GETDATE() WHERE BranchID = " & branchId & " AND FrmValue = " & formId

                        cmd.ExecuteNonQuery()
                    End If
                Next
            Next
        Catch ex As Exception
            Clsmain.WriteDebug(ex.Message)
        End Try
    End Sub

    ''' <summary>
    ''' Copies every row of each HR reference and employee table from DBO into DBN, over its own
    ''' connection to the new catalog, with no flags or filters. Any failure logs the message and
    ''' skips the remaining HR tables, and rows already inserted stay. Returns Nothing on every
    ''' path, and CloseYear continues either way.
    ''' </summary>
    Public Function TransferDataHR()
        Dim Con4 As New SqlClient.SqlConnection
        Try
            ' ConstringN runs again because this method opens a separate connection. It rebuilds
            ' the same string from DBNCatalog.
            Call ConstringN()
            Con4.ConnectionString = constringNew
            Dim Cmd4 As New SqlClient.SqlCommand
            Cmd4.Connection = Con4
            Con4.Open()
            'BonusTypes
            Cmd4.CommandText = "insert into " & DBN & ".dbo.BonusTypes " & " ([BonusTypeID] ,[BonusTypeNameA] ,[BonusTypeNameE]) " & "SELECT  [BonusTypeID] ,[BonusTypeNameA] ,[BonusTypeNameE]" & " FROM " & DBO & ".dbo.BonusTypes"
            Cmd4.ExecuteNonQuery()
            'ContractType
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ContractType " & " ([ContractTypeID] ,[ContractTypeNameA],[ContractTypeNameE]) " & "SELECT   [ContractTypeID] ,[ContractTypeNameA],[ContractTypeNameE]" & " FROM " & DBO & ".dbo.ContractType"
            Cmd4.ExecuteNonQuery()
            'DeductionType
            Cmd4.CommandText = "insert into " & DBN & ".dbo.DeductionType " & " ([DeductionTypeID],[DeductionTypeNameA],[DeductionTypeNameE]) " & "SELECT  [DeductionTypeID],[DeductionTypeNameA],[DeductionTypeNameE]" & " FROM " & DBO & ".dbo.DeductionType"
            Cmd4.ExecuteNonQuery()
            'Departments
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Departments " & " ([DepartmentID],[DepartmentNameA],[DepartmentNameE],[ManagerCode]) " & "SELECT [DepartmentID],[DepartmentNameA],[DepartmentNameE],[ManagerCode] " & " FROM " & DBO & ".dbo.Departments"
            Cmd4.ExecuteNonQuery()
            'EmployeeCategory
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmployeeCategory " & " ([CategoryID] ,[CategoryNameA],[CategoryNameE],[Description]) " & "SELECT [CategoryID] ,[CategoryNameA],[CategoryNameE],[Description] " & " FROM " & DBO & ".dbo.EmployeeCategory"
            Cmd4.ExecuteNonQuery()
            'EmpStatus
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmpStatus " & " ([StTypeID],[StTypeNameA],[StTypeNameE],[Active]) " & "SELECT  [StTypeID],[StTypeNameA],[StTypeNameE],[Active]" & " FROM " & DBO & ".dbo.EmpStatus"
            Cmd4.ExecuteNonQuery()
            'Evaluation
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Evaluation " & " ([EvaluationID],[EvNameArb] ,[EvNameEng],[EvDegree]) " & "SELECT [EvaluationID],[EvNameArb] ,[EvNameEng],[EvDegree] " & " FROM " & DBO & ".dbo.Evaluation"
            Cmd4.ExecuteNonQuery()
            'LeaveDays
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LeaveDays " & " ([DayID],[NameDayArb],[NameDayEng],[Status],[DayValue]) " & "SELECT  [DayID],[NameDayArb],[NameDayEng],[Status],[DayValue]" & " FROM " & DBO & ".dbo.LeaveDays"
            Cmd4.ExecuteNonQuery()
            'Holidays
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Holidays " & " ([StartDate],[EndDate] ,[NoOfDays],[LeName],[LeNotes]) " & "SELECT  [StartDate],[EndDate] ,[NoOfDays],[LeName],[LeNotes]" & " FROM " & DBO & ".dbo.Holidays"
            Cmd4.ExecuteNonQuery()
            'Job
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Job " & " ([JobID],[JobNameA],[JobNameE],[JobDescription]) " & "SELECT  [JobID],[JobNameA],[JobNameE],[JobDescription]" & " FROM " & DBO & ".dbo.Job"
            Cmd4.ExecuteNonQuery()
            'LogoHR
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LogoHR " & " ([ComID],[ImageHo]) " & "SELECT [ComID],[ImageHo] " & " FROM " & DBO & ".dbo.LogoHR"
            Cmd4.ExecuteNonQuery()
            'LeaveType
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LeaveType " & " ([LeaveTypeID],[LeaveTypeNameAr],[LeaveTypeNameEn],[ChLeaveYear] ,[ChLeavePayroall]) " & "SELECT  [LeaveTypeID],[LeaveTypeNameAr],[LeaveTypeNameEn],[ChLeaveYear] ,[ChLeavePayroall] FROM " & DBO & ".dbo.LeaveType"
            Cmd4.ExecuteNonQuery()
            'MainAccCompanyHR
            Cmd4.CommandText = "insert into " & DBN & ".dbo.MainAccCompanyHR " & " ([AccountID],[AccountValue] ,[NameValue],[NameValueEng] ,[TypeIn]) " & "SELECT [AccountID],[AccountValue] ,[NameValue],[NameValueEng] ,[TypeIn] " & " FROM " & DBO & ".dbo.MainAccCompanyHR"
            Cmd4.ExecuteNonQuery()
            'Professions
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Professions " & " ([IDProfessions],[NameProfessionsA],[NameProfessionsE]) " & "SELECT  [IDProfessions],[NameProfessionsA],[NameProfessionsE] FROM " & DBO & ".dbo.Professions"
            Cmd4.ExecuteNonQuery()
            'PrintContract
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PrintContract " & " ([ContrectText],[Type]) " & "SELECT [ContrectText],[Type] " & " FROM " & DBO & ".dbo.PrintContract"
            Cmd4.ExecuteNonQuery()
            'Qualifications
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Qualifications " & " ([QualificationID],[QualificationNameA],[QualificationNameE]) " & "SELECT  [QualificationID],[QualificationNameA],[QualificationNameE] FROM " & DBO & ".dbo.Qualifications"
            Cmd4.ExecuteNonQuery()
            'RecordsCompany
            Cmd4.CommandText = "insert into " & DBN & ".dbo.RecordsCompany " & " ([RecordNo],[TypeRecord],[PlaceRecord],[Notes],[StratNewDate],[EndNewDate],[StratNewDateG] ,[EndNewDateG]) " & "SELECT [RecordNo],[TypeRecord],[PlaceRecord],[Notes],[StratNewDate],[EndNewDate],[StratNewDateG] ,[EndNewDateG] " & " FROM " & DBO & ".dbo.RecordsCompany"
            Cmd4.ExecuteNonQuery()
            'SettingSystemHR
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettingSystemHR " & " ([CeateBackupExitP],[CreateBackupFDay],[BackupPath],[TypeCalendarNo],[TybeLangeugeNo],[CurrencyName] ,[CurrencyPart],[CurrencyCode],[ShowIcons],[AramConCh] ,[AramConDay],[BranchID]  ,[AramLeaveCh] ,[AramLeaveDay] ,[AramPossPortCh]  ,[AramPossPortDay] ,[AramDocumentCh]  ,[AramDocumentDay],[LeaveYears],[LeaveDays]  ,[BounsYears] ,[BounsDays],[ChkBouns]   ,[ShowSetup]  ,[AramDocumentOhda]    ,[AramOhdCh]   ,[BackupPathDoc],[ChOverTime] ,[ChAbsent] ,[LeaveFiveYear],[BounsFiveYear] ,[PerCom1]  ,[PerEmp1] ,[PerCom2],[PerEmp2],[PrintNameC] ,[OpenPeriodOne]  ,[ClosePeriodOne]  ,[OpenPeriodTwo]   ,[ClosePeriodTwo]    ,[ChTypeAtt]  ,[StatTime]   ,[EndTime]   ,[Att1]    ,[Att2]   ,[Exit1] ,[Exit2],[DayMoType]) " & "SELECT  [CeateBackupExitP],[CreateBackupFDay],[BackupPath],[TypeCalendarNo],[TybeLangeugeNo],[CurrencyName] ,[CurrencyPart],[CurrencyCode],[ShowIcons],[AramConCh] ,[AramConDay],[BranchID]  ,[AramLeaveCh] ,[AramLeaveDay] ,[AramPossPortCh]  ,[AramPossPortDay] ,[AramDocumentCh]  ,[AramDocumentDay],[LeaveYears],[LeaveDays]  ,[BounsYears] ,[BounsDays],[ChkBouns]   ,[ShowSetup]  ,[AramDocumentOhda]    ,[AramOhdCh]   ,[BackupPathDoc],[ChOverTime] ,[ChAbsent] ,[LeaveFiveYear],[BounsFiveYear] ,[PerCom1]  ,[PerEmp1] ,[PerCom2],[PerEmp2],[PrintNameC] ,[OpenPeriodOne]  ,[ClosePeriodOne]  ,[OpenPeriodTwo]   ,[ClosePeriodTwo]    ,[ChTypeAtt]  ,[StatTime]   ,[EndTime]   ,[Att1]    ,[Att2]   ,[Exit1] ,[Exit2],[DayMoType] FROM " & DBO & ".dbo.SettingSystemHR"
            Cmd4.ExecuteNonQuery()
            'Sponsors
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Sponsors " & " ([SNo],[SName],[SPhone],[SFax],[SAddress] ,[SType] ,[RNo],[RNo1]  ,[IussR] ,[IussR1] ,[DateIuss]  ,[DateIuss1] ,[DateExpired] ,[DateExpired1] ,[Notes]) " & "SELECT  [SNo],[SName],[SPhone],[SFax],[SAddress] ,[SType] ,[RNo],[RNo1]  ,[IussR] ,[IussR1] ,[DateIuss]  ,[DateIuss1] ,[DateExpired] ,[DateExpired1] ,[Notes] FROM " & DBO & ".dbo.Sponsors"
            Cmd4.ExecuteNonQuery()
            'UserDataPermissionHR
            Cmd4.CommandText = "insert into " & DBN & ".dbo.UserDataPermissionHR " & " ([UserID],[BranchID],[PermssisonString]) " & "SELECT [UserID],[BranchID],[PermssisonString] " & " FROM " & DBO & ".dbo.UserDataPermissionHR"
            Cmd4.ExecuteNonQuery()
            'TypeOhda
            Cmd4.CommandText = "insert into " & DBN & ".dbo.TypeOhda " & " ([OhdaTypeID],[OhdaTypeNameA],[OhdaTypeNameE]) " & "SELECT [OhdaTypeID],[OhdaTypeNameA],[OhdaTypeNameE] " & " FROM " & DBO & ".dbo.TypeOhda"
            Cmd4.ExecuteNonQuery()
            'EmployeesDetails
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmployeesDetails " & " ([EmployeeCode],[EmployeeNameA],[EmployeeNameE],[Passwords],[GenderID],[DOBHI],[DOBGR] ,[ReligionID],[BloodType],[Qualification],[Major],[Nationality],[MaritalStatus],[Dependents],[PassportNo],[PassportExpires],[NationalNo],[NationalExpires],[ResidenceNo],[ResidenceExpires],[DrivingLicNo],[DrivingLicExpires],[MedicalInsurance],[MedicalInsExpires],[SocialInsurance],[BankName],[BankAccountNo],[AddressA],[AddressE],[Phone],[Mobile],[Email] ,[SponsorName],[SponsorPhone],[SponsorAddress] ,[BranchID]  ,[DepartmentID] ,[ProfessionsID]  ,[Manager]  ,[HireDate] ,[CategoryID] ,[JobID] ,[PermissionString] ,[Status]  ,[AccID]  ,[EmpImage] ,[AccIDDe] ,[AccIDE],[AccIDO],[ChType],[AccIDL],[TypeEm],[CostCenterID]) " & "SELECT  [EmployeeCode],[EmployeeNameA],[EmployeeNameE],[Passwords],[GenderID],[DOBHI],[DOBGR] ,[ReligionID],[BloodType],[Qualification],[Major],[Nationality],[MaritalStatus],[Dependents],[PassportNo],[PassportExpires],[NationalNo],[NationalExpires],[ResidenceNo],[ResidenceExpires],[DrivingLicNo],[DrivingLicExpires],[MedicalInsurance],[MedicalInsExpires],[SocialInsurance],[BankName],[BankAccountNo],[AddressA],[AddressE],[Phone],[Mobile],[Email] ,[SponsorName],[SponsorPhone],[SponsorAddress] ,[BranchID]  ,[DepartmentID] ,[ProfessionsID]  ,[Manager]  ,[HireDate] ,[CategoryID] ,[JobID] ,[PermissionString] ,[Status]  ,[AccID]  ,[EmpImage] ,[AccIDDe] ,[AccIDE],[AccIDO],[ChType],[AccIDL],[TypeEm],[CostCenterID] " & " FROM " & DBO & ".dbo.EmployeesDetails"
            Cmd4.ExecuteNonQuery()
            'Documents
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Documents " & " ([EmployeeCode],[DocumentPath],[DocumentName],[Remarks],[DocumentDate],[DocumentImages],[DocumenLoaction]) " & "SELECT  [EmployeeCode],[DocumentPath],[DocumentName],[Remarks],[DocumentDate],[DocumentImages],[DocumenLoaction] FROM " & DBO & ".dbo.Documents"
            Cmd4.ExecuteNonQuery()
            'ContractStatus
            Cmd4.CommandText = "insert into " & DBN & ".dbo.ContractStatus " & " ([ContractStatusID] ,[ContractStatusNameA]  ,[ContractStatusNameE]) " & "SELECT  [ContractStatusID] ,[ContractStatusNameA]  ,[ContractStatusNameE] FROM " & DBO & ".dbo.ContractStatus"
            Cmd4.ExecuteNonQuery()
            'EmployeeCosting
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmployeeCosting " & " ([ContractID],[EmployeeCode],[TypeDocument],[DateType],[AmountMonth],[AmountMonthDay],[DateYear]) " & "SELECT  [ContractID],[EmployeeCode],[TypeDocument],[DateType],[AmountMonth],[AmountMonthDay],[DateYear] " & " FROM " & DBO & ".dbo.EmployeeCosting"
            Cmd4.ExecuteNonQuery()
            'EmpLang
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmpLang " & " ([EmployeeCode],[LanguageID],[LangSkillLevelID],[LangYearsOfExperience],[LangLastUsed]) " & "SELECT [EmployeeCode],[LanguageID],[LangSkillLevelID],[LangYearsOfExperience],[LangLastUsed] " & " FROM " & DBO & ".dbo.EmpLang"
            Cmd4.ExecuteNonQuery()
            'AttendanceEmployessPeriod
            Cmd4.CommandText = "insert into " & DBN & ".dbo.AttendanceEmployessPeriod (" & "[FromTime],[ToTime],[Hourse],[EmployeeCode],[PeriodNo],[DepartmentID],[Notes],[DateInsert],[TimeInsert],[TypePeriod],[TypeAtten],[AveLeat],[MuLeat]) " & "SELECT [FromTime],[ToTime],[Hourse],[EmployeeCode],[PeriodNo],[DepartmentID],[Notes],[DateInsert],[TimeInsert],[TypePeriod],[TypeAtten],[AveLeat],[MuLeat] FROM " & DBO & ".dbo.AttendanceEmployessPeriod"
            Cmd4.ExecuteNonQuery()
            'AbsenceOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.AbsenceOrder " & "([EmployeeCode],[AbsenceOrderStartDate],[AbsenceAmount],[Note],[ReDate],[AbsenceOrderEndDate],[CountAbsentNo],[TypeID]) " & "Select [EmployeeCode],[AbsenceOrderStartDate],[AbsenceAmount],[Note],[ReDate],[AbsenceOrderEndDate],[CountAbsentNo],[TypeID]" & " FROM " & DBO & ".dbo.AbsenceOrder"
            Cmd4.ExecuteNonQuery()
            'AdministrativeDecisions
            Cmd4.CommandText = "insert into " & DBN & ".dbo.AdministrativeDecisions " & "([EmployeeCode] ,[DecisionsIss] ,[DecisionsAll],[DecisionsDate]) " & "Select [EmployeeCode] ,[DecisionsIss] ,[DecisionsAll],[DecisionsDate] " & " from " & DBO & ".dbo.AdministrativeDecisions"
            Cmd4.ExecuteNonQuery()
            'BonusOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.BonusOrder " & " ([BonusOrderNo],[EmployeeCode],[BonusOrderDate],[BonusType],[BonusAmount],[Note],[AddBounsDate],[AccFundID],[ChekAdd],[Done]) " & "SELECT [BonusOrderNo],[EmployeeCode],[BonusOrderDate],[BonusType],[BonusAmount],[Note],[AddBounsDate],[AccFundID],[ChekAdd],[Done] " & " FROM " & DBO & ".dbo.BonusOrder"
            ' Orders, loans, payroll and settlement history are copied in full here, not limited
            ' to the new period.
            Cmd4.ExecuteNonQuery()
            'Contracts
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Contracts " & " ([ContractID],[EmployeeCode],[ContractType],[ContractStatusID],[ContractStart],[ContractEnd],[WorkingDays],[WorkingHours],[NoOfVacationDay],[NoOfTicket],[PayType],[BasicSalary] ,[HousingAllow],[TransAllow] ,[HealthInsurance] ,[OtherAllow] ,[TicketAmount] ,[Net] ,[SocialnsuranceAmount]) " & "SELECT  [ContractID],[EmployeeCode],[ContractType],[ContractStatusID],[ContractStart],[ContractEnd],[WorkingDays],[WorkingHours],[NoOfVacationDay],[NoOfTicket],[PayType],[BasicSalary] ,[HousingAllow],[TransAllow] ,[HealthInsurance] ,[OtherAllow] ,[TicketAmount] ,[Net] ,[SocialnsuranceAmount] " & " FROM " & DBO & ".dbo.Contracts"
            Cmd4.ExecuteNonQuery()
            'Deduction
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Deduction " & " ([DisOrderNo] ,[EmployeeCode],[DisOrderDate],[FromMonth],[InstallmentAmount] ,[Note],[InstallmentIn] ,[ChPaymentSalar] ,[Done]   ,[DeductionType]) " & "SELECT [DisOrderNo] ,[EmployeeCode],[DisOrderDate],[FromMonth],[InstallmentAmount] ,[Note],[InstallmentIn] ,[ChPaymentSalar] ,[Done]   ,[DeductionType] " & " FROM " & DBO & ".dbo.Deduction"
            Cmd4.ExecuteNonQuery()
            'DeductionDetails
            Cmd4.CommandText = "insert into " & DBN & ".dbo.DeductionDetails " & " ([EmployeeCode],[FromMonth],[InstallmentAmount],[PaymentAm],[RemainAm],[IDDis]) " & "SELECT [EmployeeCode],[FromMonth],[InstallmentAmount],[PaymentAm],[RemainAm],[IDDis] " & " FROM " & DBO & ".dbo.DeductionDetails"
            Cmd4.ExecuteNonQuery()
            'DeductionOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.DeductionOrder " & " ([DeductionOrderNo] ,[EmployeeCode]  ,[DeductionOrderDate] ,[DeductionType]  ,[DeductionAmount]  ,[Note]  ,[DeductionForDate]) " & "SELECT [DeductionOrderNo] ,[EmployeeCode]  ,[DeductionOrderDate] ,[DeductionType]  ,[DeductionAmount]  ,[Note]  ,[DeductionForDate] " & " FROM " & DBO & ".dbo.DeductionOrder"
            Cmd4.ExecuteNonQuery()
            'EmployeesDetailsFamily
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmployeesDetailsFamily " & " ([EmployeeCode],[EmployeeNameA],[EmployeeNameE] ,[Passwords] ,[GenderID],[DOBHI] ,[DOBGR] ,[ReligionID] ,[BloodType] ,[Qualification] ,[FamilyEmp] ,[Nationality] ,[MaritalStatus]   ,[Dependents] ,[PassportNo],[PassportExpires] ,[PassportStart] ,[PassportPlace] ,[IdntityNo] ,[IdntityExpires] ,[IdntityStart] ,[IdntityPlace]  ,[Mobile] ,[Email],[BranchID]  ,[Status]) " & "SELECT [EmployeeCode],[EmployeeNameA],[EmployeeNameE] ,[Passwords] ,[GenderID],[DOBHI] ,[DOBGR] ,[ReligionID] ,[BloodType] ,[Qualification] ,[FamilyEmp] ,[Nationality] ,[MaritalStatus]   ,[Dependents] ,[PassportNo],[PassportExpires] ,[PassportStart] ,[PassportPlace] ,[IdntityNo] ,[IdntityExpires] ,[IdntityStart] ,[IdntityPlace]  ,[Mobile] ,[Email],[BranchID]  ,[Status] " & " FROM " & DBO & ".dbo.EmployeesDetailsFamily"
            Cmd4.ExecuteNonQuery()
            'EmployessPeriod
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EmployessPeriod " & " ([PeriodID],[FromTime],[ToTime] ,[Hourse] ,[EmployeeCode] ,[PeriodNo]  ,[HourseAll]  ,[AveBouns]  ,[AveAbsen]  ,[AveLeat] ,[MuLeat] ,[FromTime24] ,[ToTime24] ,[minutes] ,[DayID]) " & "SELECT [PeriodID],[FromTime],[ToTime] ,[Hourse] ,[EmployeeCode] ,[PeriodNo]  ,[HourseAll]  ,[AveBouns]  ,[AveAbsen]  ,[AveLeat] ,[MuLeat] ,[FromTime24] ,[ToTime24] ,[minutes] ,[DayID] " & " FROM " & DBO & ".dbo.EmployessPeriod"
            Cmd4.ExecuteNonQuery()
            'EvaluationEmployees
            Cmd4.CommandText = "insert into " & DBN & ".dbo.EvaluationEmployees " & " ([PerID],[EvaluationID],[EmpDegree],[PerDate],[EmployeeCode],[ManagerCode],[InstallType] ,[NotesDep],[NotesManager]) " & "SELECT  [PerID],[EvaluationID],[EmpDegree],[PerDate],[EmployeeCode],[ManagerCode],[InstallType] ,[NotesDep],[NotesManager] FROM " & DBO & ".dbo.EvaluationEmployees"
            Cmd4.ExecuteNonQuery()
            'Experience
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Experience " & " ([EmployeeCode],[StartDate] ,[EndDate],[WorkInCompany],[CompanyName],[ExitCompany],[BasicSalary],[JobDiscription] ,[CityID] ,[CountryID] ,[DepartmentID]) " & "SELECT [EmployeeCode],[StartDate] ,[EndDate],[WorkInCompany],[CompanyName],[ExitCompany],[BasicSalary],[JobDiscription] ,[CityID] ,[CountryID] ,[DepartmentID] " & " FROM " & DBO & ".dbo.Experience"
            Cmd4.ExecuteNonQuery()
            'InstallmentMonthly
            Cmd4.CommandText = "insert into " & DBN & ".dbo.InstallmentMonthly " & " ([MonthDate],[EmployeeCode] ,[Posted],[PaymentAmount],[RemainPa] ,[InstallAmount] ,[OrderID]) " & "SELECT  [MonthDate],[EmployeeCode] ,[Posted],[PaymentAmount],[RemainPa] ,[InstallAmount] ,[OrderID] FROM " & DBO & ".dbo.InstallmentMonthly"
            Cmd4.ExecuteNonQuery()
            'LeaveOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LeaveOrder " & " ([LeaveOrderNo],[EmployeeCode],[LeaveOrderDate],[TypeLeaveID],[LeaveStart],[LeaveEnd],[LAddress],[Mobile],[Note],[LeaveDone],[CountDayLeave],[RetLeaveDone],[ReDate],[ChPayment],[TypePaymentID],[Amount],[DateAddPayment],[CountDayLeaveWork]) " & "SELECT  [LeaveOrderNo],[EmployeeCode],[LeaveOrderDate],[TypeLeaveID],[LeaveStart],[LeaveEnd],[LAddress],[Mobile],[Note],[LeaveDone],[CountDayLeave],[RetLeaveDone],[ReDate],[ChPayment],[TypePaymentID],[Amount],[DateAddPayment],[CountDayLeaveWork] FROM " & DBO & ".dbo.LeaveOrder"
            Cmd4.ExecuteNonQuery()
            'Loans
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Loans " & " ([LoanOrderNo] ,[EmployeeCode],[LoanOrderDate],[FromMonth],[InstallmentAmount] ,[Note],[InstallmentIn],[ChPaymentSalar],[Done],[AccFundID],[LoansDone]) " & "SELECT  [LoanOrderNo] ,[EmployeeCode],[LoanOrderDate],[FromMonth],[InstallmentAmount] ,[Note],[InstallmentIn],[ChPaymentSalar],[Done],[AccFundID],[LoansDone] FROM " & DBO & ".dbo.Loans"
            Cmd4.ExecuteNonQuery()
            'LoansDetails
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LoansDetails " & " ([EmployeeCode] ,[FromMonth] ,[InstallmentAmount] ,[PaymentAm]  ,[RemainAm] ,[IDLoan]) " & "SELECT  [EmployeeCode] ,[FromMonth] ,[InstallmentAmount] ,[PaymentAm]  ,[RemainAm] ,[IDLoan] FROM " & DBO & ".dbo.LoansDetails"
            Cmd4.ExecuteNonQuery()
            'LoansForms
            Cmd4.CommandText = "insert into " & DBN & ".dbo.LoansForms " & " ([LoanOrderNo],[EmployeeCode] ,[LoanOrderDate] ,[FromMonth] ,[InstallmentAmount]   ,[Note] ,[InstallmentIn]  ,[Done]) " & "SELECT [LoanOrderNo],[EmployeeCode] ,[LoanOrderDate] ,[FromMonth] ,[InstallmentAmount]   ,[Note] ,[InstallmentIn]  ,[Done] " & " FROM " & DBO & ".dbo.LoansForms"
            Cmd4.ExecuteNonQuery()
            'OhdaOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.OhdaOrder " & " ([OhdaOrderNo],[EmployeeCode],[OhdaOrderDate],[TypeOhdaID],[OhdaNo],[OhdaAmount],[Notes] ,[RetOhdaDone],[ReDate] ,[Done],[AccFundID]) " & "SELECT [OhdaOrderNo],[EmployeeCode],[OhdaOrderDate],[TypeOhdaID],[OhdaNo],[OhdaAmount],[Notes] ,[RetOhdaDone],[ReDate] ,[Done],[AccFundID] " & " FROM " & DBO & ".dbo.OhdaOrder"
            Cmd4.ExecuteNonQuery()
            'OpenBalanceLeave
            Cmd4.CommandText = "insert into " & DBN & ".dbo.OpenBalanceLeave " & " ([EmployeeCode],[OpenLeave],[Notes]) " & "SELECT  [EmployeeCode],[OpenLeave],[Notes] FROM " & DBO & ".dbo.OpenBalanceLeave"
            Cmd4.ExecuteNonQuery()
            'OverTimeOrder
            Cmd4.CommandText = "insert into " & DBN & ".dbo.OverTimeOrder " & " ([OverTimeOrderNo],[EmployeeCode],[OverTimeOrderDate],[TotalOverHourse],[OverTimeAmount],[Note],[AddOverDate] ,[ChekAdd]  ,[Done] ,[AccFundID]) " & "SELECT  [OverTimeOrderNo],[EmployeeCode],[OverTimeOrderDate],[TotalOverHourse],[OverTimeAmount],[Note],[AddOverDate] ,[ChekAdd]  ,[Done] ,[AccFundID] FROM " & DBO & ".dbo.OverTimeOrder"
            Cmd4.ExecuteNonQuery()
            'PassportData
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PassportData " & " ([PassportNo],[EmployeeCode],[IssuPassportDate],[IssuCountry],[Notes],[TypeID],[StratNewDate] ,[EndNewDate] ,[Period] ,[StratNewDateG]  ,[EndNewDateG]  ,[AmountVist] ,[AmountRenwal]) " & "SELECT  [PassportNo],[EmployeeCode],[IssuPassportDate],[IssuCountry],[Notes],[TypeID],[StratNewDate] ,[EndNewDate] ,[Period] ,[StratNewDateG]  ,[EndNewDateG]  ,[AmountVist] ,[AmountRenwal] FROM " & DBO & ".dbo.PassportData"
            Cmd4.ExecuteNonQuery()
            'PayRoll
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PayRoll " & " ([EmployeeCode],[PayRollDate],[BasicSalary],[HousingAllow] ,[TransAllow] ,[BonusAmount] ,[TotalOverTime] ,[TotalDeduction]   ,[Loan]    ,[TotalPay]  ,[TotalOverTimeHours]   ,[TotalDeductionDay]    ,[PaymentType] ,[CheckNo] ,[CheckDate]  ,[BankID] ,[Notes]  ,[OtherAllow]      ,[HealthInsurance]  ,[AbesnAmount] ,[Done] ,[PaySales],[OpenBalance]   ,[Socialinsurance],[AllowanceLeave],[AllowanceLeaveNo],[WorkDayNo]) " & "SELECT [EmployeeCode],[PayRollDate],[BasicSalary],[HousingAllow] ,[TransAllow] ,[BonusAmount] ,[TotalOverTime] ,[TotalDeduction]   ,[Loan]    ,[TotalPay]  ,[TotalOverTimeHours]   ,[TotalDeductionDay]    ,[PaymentType] ,[CheckNo] ,[CheckDate]  ,[BankID] ,[Notes]  ,[OtherAllow]      ,[HealthInsurance]  ,[AbesnAmount] ,[Done] ,[PaySales],[OpenBalance]   ,[Socialinsurance],[AllowanceLeave],[AllowanceLeaveNo],[WorkDayNo]  FROM " & DBO & ".dbo.PayRoll"
            Cmd4.ExecuteNonQuery()
            'PeriodsAttan
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PeriodsAttan " & " ([FromTime],[ToTime] ,[Hourse],[ChPeriod],[AveLeat]   ,[MuLeat] ,[minutes]) " & "SELECT  [FromTime],[ToTime] ,[Hourse],[ChPeriod],[AveLeat]   ,[MuLeat] ,[minutes] FROM " & DBO & ".dbo.PeriodsAttan"
            Cmd4.ExecuteNonQuery()
            'PermissionExit
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PermissionExit " & " ([PermissionOrderNo],[EmployeeCode],[PermissionOrderDate],[FromTime] ,[ToTime]  ,[Note]  ,[PermissionType] ,[NoMinutes]   ,[PermissionDone]) " & "SELECT  [PermissionOrderNo],[EmployeeCode],[PermissionOrderDate],[FromTime] ,[ToTime]  ,[Note]  ,[PermissionType] ,[NoMinutes]   ,[PermissionDone] FROM " & DBO & ".dbo.PermissionExit"
            Cmd4.ExecuteNonQuery()
            'PromotionJob
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PromotionJob " & " ([OrderNo] ,[EmployeeCode] ,[OrderDate]  ,[DepartmentID]   ,[Manager]  ,[CategoryID]    ,[JobID]  ,[IDJobOld]) " & "SELECT  [OrderNo] ,[EmployeeCode] ,[OrderDate]  ,[DepartmentID]   ,[Manager]  ,[CategoryID]    ,[JobID]  ,[IDJobOld] FROM " & DBO & ".dbo.PromotionJob"
            Cmd4.ExecuteNonQuery()
            'PromotionSalary
            Cmd4.CommandText = "insert into " & DBN & ".dbo.PromotionSalary " & " ([EmployeeCode],[OrderNo],[OrderDate] ,[WorkingDays] ,[WorkingHours]  ,[NoOfVacationDay]   ,[NoOfTicket] ,[PayType] ,[BasicSalary] ,[HousingAllow]  ,[TransAllow] ,[HealthInsurance] ,[OtherAllow]  ,[TicketAmount] ,[Net]  ,[ContractNo]  ,[SocialnsuranceAmount]) " & "SELECT [EmployeeCode],[OrderNo],[OrderDate] ,[WorkingDays] ,[WorkingHours]  ,[NoOfVacationDay]   ,[NoOfTicket] ,[PayType] ,[BasicSalary] ,[HousingAllow]  ,[TransAllow] ,[HealthInsurance] ,[OtherAllow]  ,[TicketAmount] ,[Net]  ,[ContractNo]  ,[SocialnsuranceAmount] " & " FROM " & DBO & ".dbo.PromotionSalary"
            Cmd4.ExecuteNonQuery()
            'SettlementEmp
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SettlementEmp " & " ([EmployeeCode] ,[SettDate],[BasicSalary],[HousingAllow],[TransAllow],[BonusAmount],[TotalOverTime],[TotalDeduction],[Loan],[TotalPay],[TotalOverTimeHours],[TotalDeductionDay],[PaymentType],[CheckNo],[CheckDate],[BankID],[Notes] ,[OtherAllow],[HealthInsurance] ,[AbesnAmount] ,[Done] ,[OpenBalance],[SetAmount] ,[SetLeveAmount] ,[TickAmount]  ,[HospAmount]  ,[DayNoLe] ,[DayNoRemain] ,[DayS] ,[TypeSett] ,[SettNo] ,[DateStartLeave] ,[DaysLeave] ,[DateStartSett],[DaysSett],[PeriodNote],[AmountOther],[Socialinsurance]) " & "SELECT  [EmployeeCode] ,[SettDate],[BasicSalary],[HousingAllow],[TransAllow],[BonusAmount],[TotalOverTime],[TotalDeduction],[Loan],[TotalPay],[TotalOverTimeHours],[TotalDeductionDay],[PaymentType],[CheckNo],[CheckDate],[BankID],[Notes] ,[OtherAllow],[HealthInsurance] ,[AbesnAmount] ,[Done] ,[OpenBalance],[SetAmount] ,[SetLeveAmount] ,[TickAmount]  ,[HospAmount]  ,[DayNoLe] ,[DayNoRemain] ,[DayS] ,[TypeSett] ,[SettNo] ,[DateStartLeave] ,[DaysLeave] ,[DateStartSett],[DaysSett],[PeriodNote],[AmountOther],[Socialinsurance] FROM " & DBO & ".dbo.SettlementEmp"
            Cmd4.ExecuteNonQuery()
            'Skills
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Skills " & " ([EmployeeCode],[Skill] ,[SkillLevelID],[YearsOfExperience] ,[LastUsed]) " & "SELECT  [EmployeeCode],[Skill] ,[SkillLevelID],[YearsOfExperience] ,[LastUsed] FROM " & DBO & ".dbo.Skills"
            Cmd4.ExecuteNonQuery()
            'SocialnsuranceAmount
            Cmd4.CommandText = "insert into " & DBN & ".dbo.SocialnsuranceAmount " & " ([ID],[EmployeeCode],[ContractType],[ContractStatusID],[ContractStart],[ContractEnd],[WorkingDays],[WorkingHours],[NoOfVacationDay] ,[NoOfTicket] ,[PayType] ,[BasicSalary],[HousingAllow],[TransAllow] ,[HealthInsurance] ,[OtherAllow]  ,[TicketAmount],[Net] ,[SocialnsuranceAmount]) " & "SELECT  [ID],[EmployeeCode],[ContractType],[ContractStatusID],[ContractStart],[ContractEnd],[WorkingDays],[WorkingHours],[NoOfVacationDay] ,[NoOfTicket] ,[PayType] ,[BasicSalary],[HousingAllow],[TransAllow] ,[HealthInsurance] ,[OtherAllow]  ,[TicketAmount],[Net] ,[SocialnsuranceAmount] FROM " & DBO & ".dbo.SocialnsuranceAmount"
            Cmd4.ExecuteNonQuery()
            'Tickets
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Tickets " & " ([TicOrderNo],[EmployeeCode] ,[TicOrderDate] ,[LAddress]  ,[TicNo]   ,[Note]   ,[TicAmount],[Done]) " & "SELECT  [TicOrderNo],[EmployeeCode] ,[TicOrderDate] ,[LAddress]  ,[TicNo]   ,[Note]   ,[TicAmount],[Done] FROM " & DBO & ".dbo.Tickets"
            Cmd4.ExecuteNonQuery()
            'Training
            Cmd4.CommandText = "insert into " & DBN & ".dbo.Training " & " ([EmployeeCode],[StartDate],[EndDate],[WorkInCompany],[TrainName],[TrainDiscription] ,[CityID] ,[CountryID]) " & "SELECT  [EmployeeCode],[StartDate],[EndDate],[WorkInCompany],[TrainName],[TrainDiscription] ,[CityID] ,[CountryID] FROM " & DBO & ".dbo.Training"
            Cmd4.ExecuteNonQuery()
            'CarsData
            Cmd4.CommandText = "insert into " & DBN & ".dbo.CarsData " & " (NoID,EmployeeCode,LicenseDate,PlantNo,SturchNo,TypeCar,ColorCar,ModelCar,Owner,StratFDate,EndFDate,StratFDateG,EndFDateG,InsAmount,InsCompany,StratIDate,EndIDate,StratIDateG,EndIDateG) " & "SELECT " &
            " NoID,EmployeeCode,LicenseDate,PlantNo,SturchNo,TypeCar,ColorCar,ModelCar,Owner,StratFDate,EndFDate,StratFDateG,EndFDateG,InsAmount,InsCompany,StratIDate,EndIDate,StratIDateG,EndIDateG " & " FROM " & DBO & ".dbo.CarsData"
            Cmd4.ExecuteNonQuery()

        Catch ex As Exception
            ' Only the message is logged. The caller gets no signal that the HR copy stopped or
            ' which table failed.
            Clsmain.WriteDebug(ex.Message)
        Finally
            Con4.Dispose()
        End Try
    End Function
    ''' <summary>
    ''' Stores the new catalog name under the NameDB key, for the current user and the application
    ''' name from GetApplicationName.
    ''' </summary>
    Public Sub SetDataBasNew()
        Clsmain.SetCommCurrentUserVar(Clsmain.GetApplicationName, "NameDB", DBNCatalog)
    End Sub
    ''' <summary>
    ''' Builds a new database only when ScriptBraterixAccounting.sql sits beside the executable.
    ''' Without the file nothing happens and no message is shown.
    ''' </summary>
    Public Sub Script()
        Dim Scri As String
        If File.Exists(Application.StartupPath & "\ScriptBraterixAccounting.sql") Then
            ' CreateDatabase first drops any database named PathBackup. The script then runs on
            ' DBNCatalog, which GETDTBAS set from the same PathBackup, so both steps act on one
            ' database.
            Call CreateDatabase()
            Scri = Application.StartupPath & "\ScriptBraterixAccounting.sql"
            Execute_SqlScript(Scri, DBNCatalog)
        Else
        End If
    End Sub
    ''' <summary>
    ''' Same steps as Script, but with the Open script file: drop and recreate the PathBackup
    ''' database, then run the Open script on it. When the file does not exist, nothing happens and
    ''' no message is shown.
    ''' </summary>
    Public Sub ScriptOpen()
        Dim Scri As String
        If File.Exists(Application.StartupPath & "\ScriptBraterixAccountingOpen.sql") Then
            Call CreateDatabase()
            Scri = Application.StartupPath & "\ScriptBraterixAccountingOpen.sql"
            Execute_SqlScript(Scri, DBNCatalog)
        Else
        End If
    End Sub
    ''' <summary>
    ''' Runs the Update script on the current database DBName and creates nothing. When the file
    ''' does not exist, nothing happens.
    ''' </summary>
    Public Sub UpdateDataBasice()
        Dim Scri As String
        If File.Exists(Application.StartupPath & "\ScriptBraterixAccountingUpdate.sql") Then
            Scri = Application.StartupPath & "\ScriptBraterixAccountingUpdate.sql"
            Execute_SqlScript(Scri, DBName)
        Else
        End If
    End Sub
    ''' <summary>
    ''' Runs the UpdateOpen script on the new catalog DBNCatalog. When the file does not exist,
    ''' nothing happens.
    ''' </summary>
    Public Sub UpdateDataBasiceClose()
        Dim Scri As String
        If File.Exists(Application.StartupPath & "\ScriptBraterixAccountingUpdateOpen.sql") Then
            Scri = Application.StartupPath & "\ScriptBraterixAccountingUpdateOpen.sql"
            Execute_SqlScript(Scri, DBNCatalog)
        Else
        End If
    End Sub
    ''' <summary>
    ''' Splits a script file into batches at GO lines and executes each batch on a connection to the
    ''' given database. The connection string is chosen by AppTyp, as in CreateDatabase, with
    ''' Initial Catalog set through WithCatalog. Any AppTyp other than 0 or 1 leaves it empty.
    ''' </summary>
    Private Sub Execute_SqlScript(ByVal fileName As String, ByVal database As String)
        Dim s As StreamReader = Nothing
        Dim sb As System.Text.StringBuilder = Nothing
        Dim line As String = ""
        Dim SqlConstring12 As String = ""
        Dim connection As New SqlConnection
        If AppTyp = 0 Then
            SqlConstring12 = WithCatalog("Data Source=" & DbPath & ";Integrated Security=SSPI;", database)
        ElseIf AppTyp = 1 Then
            SqlConstring12 = WithCatalog("Data Source=" & DbPath & ";User ID=" & UserIdRemote & ";Password=" & UserPasswordRemote & ";connect Timeout=2000;", database)
        End If
        connection = New SqlClient.SqlConnection(SqlConstring12)
        ' Open runs before the Try, so a connection failure is not caught here. It propagates to
        ' the caller and, on the worker thread, ends DoWork.
        connection.Open()
        Try
            s = New StreamReader(fileName)
            ' For a file with the lines CREATE TABLE A, GO, CREATE TABLE B, GO, the loop runs two
            ' batches. Each batch text begins with a CRLF before its first line.
            Do
                sb = New System.Text.StringBuilder()

                ' Reads one batch, appending each line after a CRLF so the statements keep their
                ' line breaks. A GO line with surrounding spaces or a trailing comment does not
                ' end the batch and is sent as part of the batch text.
                Do
                    'Read and append line until 'GO' is found.
                    line = s.ReadLine()
                    If line = "GO" Or line Is Nothing Then
                        Exit Do
                    Else
                        sb.Append(vbCrLf + line)
                    End If
                Loop
                ' End of file leaves the loop before executing, so text read after the last GO
                ' line is not run. A script file must therefore end its final batch with a GO
                ' line.
                If line Is Nothing Then Exit Do

                ' Execute
                Dim commandScript As New SqlCommand(sb.ToString(), connection)
                ' Errors in a batch are swallowed. A failing batch does not stop the later ones,
                ' and the caller is not told.
                Try
                    commandScript.ExecuteNonQuery()
                Catch ex As Exception

                End Try
            Loop Until line Is Nothing
            If s IsNot Nothing Then s.Close()
            Reset()
        Catch ex As Exception
            ' Only errors from opening or reading the file and from building a command reach this
            ' message box. Connection failures happen before the Try, and batch errors are
            ' swallowed inside it.
            MsgBox(ex.ToString, MsgBoxStyle.OkOnly, "SQL Exception Error")
        Finally
            ' Closing the reader again after the normal path has no further effect. The connection
            ' is closed on both paths.
            If s IsNot Nothing Then s.Close()
            connection.Close()
        End Try
    End Sub
End Class
