' Stand-in for SQL Server: one client connection. Answers TDS requests (login, SQL batches, RPC calls, transaction
' requests, attention) and runs their T-SQL on MariaDB: leaf statements are translated and sent to MariaDB; control
' flow, variables, stored procedures and triggers (kept as T-SQL text in the table __tsql_modules) are run here.
Imports System.IO
Imports System.Net.Sockets
Imports System.Text.RegularExpressions
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports MySqlConnector

''' <summary>
''' Serves one client connection, decoding each TDS message and parsing its T-SQL with the ScriptDom
''' parser. Control flow, variables, procedures and triggers run in this class, while leaf
''' statements go through Translator to MariaDB. All replies to a message are gathered in one
''' TdsWriter and sent together. Unlike SQL Server, an error not caught by TRY…CATCH ends the rest
''' of the batch at the failing statement, because every error travels as a .NET exception up to
''' SqlBatch or Rpc.
''' </summary>
Public Class SqlErr
    Inherits Exception
    Public Number As Integer
    Public Severity As Integer
    Public Sub New(num As Integer, msg As String, Optional sev As Integer = 16)
        MyBase.New(msg)
        Number = num : Severity = sev
    End Sub
End Class

Friend Class ReturnSignal
    Inherits Exception
End Class
Friend Class BreakSignal
    Inherits Exception
End Class
Friend Class ContinueSignal
    Inherits Exception
End Class

Friend Class Scope
    Public Vars As New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
    Public Types As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
    Public ReturnValue As Integer
End Class

Public Class ProcArg
    Public Name As String
    Public Value As Object
    Public IsOutput As Boolean
    Public Ordinal As Integer
    Public TypeName As String
End Class

Public Class Session
    Implements ITranslateContext

    Private ReadOnly _tcp As TcpClient
    Private _tds As TdsStream
    Private _my As MySqlConnection
    Private _loginDb As String = "master"
    Private _w As TdsWriter
    Private _lastDoneAt As Long = -1
    Private _procDepth As Integer
    Private _scope As New Scope()
    Private _noCount, _fmtOnly, _browse As Boolean
    Private _tranCount As Integer
    Private _tranId As Long
    Private _rowCount As Long
    Private _lastError As String = ""
    Private ReadOnly _tr As Translator
    Private Shared _nextTran As Long = 1
    Private Shared ReadOnly _prepared As New Dictionary(Of Integer, (String, String))
    Private Shared _nextHandle As Integer = 1

    Public Sub New(c As TcpClient)
        _tcp = c
        _tr = New Translator(Me)
    End Sub

    Private Shared Sub Log(s As String)
        If Program.Verbose Then Console.WriteLine(DateTime.Now.ToString("HH:mm:ss.fff") & " " & s)
    End Sub

    ' ---------------- Protocol loop ----------------
    Public Sub Run()
        Try
            _tcp.NoDelay = True
            _tds = New TdsStream(_tcp.GetStream())
            Do
                Dim data As Byte() = Nothing
                Dim type = _tds.ReadMessage(data)
                If type < 0 Then Exit Do
                If (_tds.LastStatus And &H18) <> 0 AndAlso type <> &H12 AndAlso type <> &H10 Then ResetConnection()
                _w = New TdsWriter()
                _lastDoneAt = -1
                Select Case type
                    Case &H12 : PreLogin()
                    Case &H10 : If Not Login(data) Then Exit Do
                    Case &H1 : SqlBatch(data)
                    Case &H3 : Rpc(data)
                    Case &HE : TransactionRequest(data)
                    Case &H6
                        ' Attention is acknowledged at once but cancels nothing. Messages are
                        ' handled one at a time, so the request it targets has already been
                        ' answered.
                        _w.Done(&HFD, TdsWriter.DoneAttn, 0, 0)
                        _tds.WriteMessage(4, _w.ToArray())
                    Case Else
                        Log("unknown message type " & type)
                End Select
            Loop
        Catch ex As Exception
            Log("session ended: " & ex.Message)
        Finally
            Try
                _my?.Dispose()
            Catch
            End Try
            _tcp.Close()
        End Try
    End Sub

    Private Sub ResetConnection()
        If _tranCount > 0 Then
            Try
                Exec("ROLLBACK")
            Catch
            End Try
        End If
        _tranCount = 0 : _noCount = False : _fmtOnly = False : _browse = False
        _scope = New Scope()
        _temps.Clear()
        _captures.Clear()
        Try
            _my.Dispose()
        Catch
        End Try
        _my = Program.OpenMaria(_loginDb)
    End Sub

    Private Sub PreLogin()
        ' VERSION, ENCRYPTION (not supported), INSTOPT, THREADID, MARS
        Dim opts = New List(Of (Byte, Byte()))
        opts.Add((0, New Byte() {16, 0, 0, 0, 0, 0}))
        ' Encryption option 2 says encryption is not supported. A client that demands an encrypted
        ' connection therefore cannot connect, whereas SQL Server offers TLS.
        opts.Add((1, New Byte() {2}))
        opts.Add((2, New Byte() {0}))
        opts.Add((3, New Byte() {}))
        opts.Add((4, New Byte() {0}))
        Dim w As New TdsWriter()
        Dim off = opts.Count * 5 + 1
        For Each o In opts
            w.U8(o.Item1) : w.U8(off >> 8) : w.U8(off) : w.U8(o.Item2.Length >> 8) : w.U8(o.Item2.Length)
            off += o.Item2.Length
        Next
        w.U8(&HFF)
        For Each o In opts : w.Raw(o.Item2) : Next
        _tds.WriteMessage(4, w.ToArray())
    End Sub

    ''' <summary>
    ''' The login name and password are never read, so any credentials are accepted, unlike SQL
    ''' Server, which authenticates them. Only the database name at offset 68 and the packet size
    ''' are taken from the login record.
    ''' </summary>
    Private Function Login(d As Byte()) As Boolean
        Dim pkt = BitConverter.ToInt32(d, 8)
        Dim str = Function(at As Integer) As String
                      Dim o = BitConverter.ToUInt16(d, at), l = BitConverter.ToUInt16(d, at + 2)
                      Return Encoding.Unicode.GetString(d, o, l * 2)
                  End Function
        Dim db = str(68)
        If String.IsNullOrEmpty(db) Then db = "master"
        _loginDb = db
        Try
            _my = Program.OpenMaria(db)
            Program.EnsureModules(_my)
        Catch ex As MySqlException
            _w.Message(True, 4060, 1, 11, "Cannot open database """ & db & """ requested by the login. The login failed.")
            _w.Done(&HFD, TdsWriter.DoneError, 0, 0)
            _tds.WriteMessage(4, _w.ToArray())
            Return False
        End Try
        If pkt >= 512 AndAlso pkt <= 32767 Then _tds.PacketSize = pkt
        _w.EnvChange(1, db, "master")
        _w.Message(False, 5701, 2, 0, "Changed database context to '" & db & "'.")
        _w.EnvChangeBin(7, TdsWriter.Collation, New Byte() {})
        _w.EnvChange(2, "us_english", "")
        _w.EnvChange(4, _tds.PacketSize.ToString(), "4096")
        _w.Token(&HAD, Sub(w)
                           w.U8(1)
                           w.U8(&H74) : w.U8(0) : w.U8(0) : w.U8(4)
                           w.BVarchar("Microsoft SQL Server")
                           w.U8(16) : w.U8(0) : w.U8(0) : w.U8(0)
                       End Sub)
        _w.Done(&HFD, 0, 0, 0)
        _tds.WriteMessage(4, _w.ToArray())
        Return True
    End Function

    Private Shared Function SkipHeaders(d As Byte()) As Integer
        If d.Length >= 4 Then
            Dim total = BitConverter.ToInt32(d, 0)
            If total >= 4 AndAlso total <= d.Length Then Return total
        End If
        Return 0
    End Function

    ' ---------------- Responses ----------------
    Private Sub WriteDone(curCmd As Integer, count As Long, hasCount As Boolean)
        Dim tok = If(_procDepth > 0, &HFF, &HFD)
        Dim st = TdsWriter.DoneMore
        If hasCount AndAlso (Not _noCount OrElse curCmd = &HC1) Then st = st Or TdsWriter.DoneCount
        If _tranCount > 0 Then st = st Or TdsWriter.DoneInXact
        _w.Done(tok, st, curCmd, count)
        If tok = &HFD Then _lastDoneAt = _w.Ms.Length
    End Sub

    ''' <summary>Ends a batch: the last DONE loses its MORE flag (or a final DONE is added).</summary>
    Private Sub FinishBatch(errorStatus As Boolean)
        If _lastDoneAt = _w.Ms.Length AndAlso Not errorStatus Then
            Dim pos = _lastDoneAt - 12
            _w.Ms.Position = pos
            Dim lo = _w.Ms.ReadByte()
            _w.Ms.Position = pos
            _w.Ms.WriteByte(CByte(lo And Not TdsWriter.DoneMore))
            _w.Ms.Position = _w.Ms.Length
        Else
            _w.Done(&HFD, If(errorStatus, TdsWriter.DoneError, 0) Or If(_tranCount > 0, TdsWriter.DoneInXact, 0), 0, 0)
        End If
        _tds.WriteMessage(4, _w.ToArray())
    End Sub

    Private Sub WriteError(ex As Exception)
        Dim num = 50000, sev = 16
        Dim msg = ex.Message
        If TypeOf ex Is SqlErr Then
            num = CType(ex, SqlErr).Number : sev = CType(ex, SqlErr).Severity
        ElseIf TypeOf ex Is MySqlException Then
            num = MapError(CType(ex, MySqlException), msg)
        ElseIf TypeOf ex Is ReturnSignal Then
            Return
        End If
        _lastError = msg
        Log("error " & num & ": " & msg)
        _w.Message(True, num, 1, sev, msg)
    End Sub

    ''' <summary>
    ''' Only the MariaDB error numbers listed here get a SQL Server counterpart; every other error
    ''' becomes 50000 with MariaDB's own text. Even mapped messages keep MariaDB's wording after the
    ''' SQL Server-like prefix, so clients that match on message text see something different from
    ''' SQL Server.
    ''' </summary>
    Private Shared Function MapError(ex As MySqlException, ByRef msg As String) As Integer
        Select Case ex.Number
            Case 1062
                msg = "Violation of PRIMARY KEY or UNIQUE KEY constraint. Cannot insert duplicate key. " & ex.Message : Return 2627
            Case 1451, 1452, 1216, 1217
                msg = "The statement conflicted with the REFERENCE constraint. " & ex.Message : Return 547
            Case 3819, 4025
                msg = "The statement conflicted with the CHECK constraint. " & ex.Message : Return 547
            Case 1146 : msg = "Invalid object name. " & ex.Message : Return 208
            Case 1054 : msg = "Invalid column name. " & ex.Message : Return 207
            Case 1064 : msg = "Incorrect syntax. " & ex.Message : Return 102
            Case 1048 : msg = "Cannot insert the value NULL into column. " & ex.Message : Return 515
            Case 1050 : msg = "There is already an object with that name in the database. " & ex.Message : Return 2714
            Case 1049 : Return 911
            Case 1213 : Return 1205
            Case 1205 : Return 1222
            Case 1406 : msg = "String or binary data would be truncated. " & ex.Message : Return 8152
            Case 1365 : msg = "Divide by zero error encountered." : Return 8134
            Case Else : Return 50000
        End Select
    End Function

    ' ---------------- Requests ----------------
    Private Shared ReadOnly SetOpt As New Regex("\bSET\s+(FMTONLY|NO_BROWSETABLE)\s+(ON|OFF)\s*;?", RegexOptions.IgnoreCase)

    Private Sub SqlBatch(d As Byte())
        Dim p = SkipHeaders(d)
        Dim text = Encoding.Unicode.GetString(d, p, d.Length - p)
        Log("batch: " & text)
        Dim failed = False
        Try
            RunWithOptions(text)
        Catch ex As Exception
            If Not TypeOf ex Is SqlErr AndAlso Not TypeOf ex Is MySqlException Then Log(ex.ToString())
            ' Any error stops the rest of the batch here. SQL Server carries on after
            ' statement-level errors such as a duplicate key.
            WriteError(ex) : failed = True
        End Try
        FinishBatch(failed)
    End Sub

    ''' <summary>Runs a batch, taking SET FMTONLY / NO_BROWSETABLE (which SqlClient adds for schema and key info) in place.</summary>
    Private Sub RunWithOptions(text As String)
        Dim pos = 0
        For Each m As Match In SetOpt.Matches(text)
            Dim piece = text.Substring(pos, m.Index - pos)
            If piece.Trim().Length > 0 Then RunBatch(piece)
            Dim onV = m.Groups(2).Value.Equals("ON", StringComparison.OrdinalIgnoreCase)
            If m.Groups(1).Value.Equals("FMTONLY", StringComparison.OrdinalIgnoreCase) Then _fmtOnly = onV Else _browse = onV
            pos = m.Index + m.Length
        Next
        Dim rest = text.Substring(pos)
        If rest.Trim().Length > 0 Then RunBatch(rest)
    End Sub

    Private Shared Function ProcIdName(id As Integer) As String
        Select Case id
            Case 10 : Return "sp_executesql"
            Case 11 : Return "sp_prepare"
            Case 12 : Return "sp_execute"
            Case 13 : Return "sp_prepexec"
            Case 15 : Return "sp_unprepare"
            Case Else : Return "sp_proc" & id
        End Select
    End Function

    Private Sub Rpc(d As Byte())
        If Program.Verbose AndAlso d.Length < 600 Then Log("rpc in: " & Convert.ToHexString(d))
        Dim r As New TdsReader(d, SkipHeaders(d))
        Dim failedAny = False
        While Not r.AtEnd
            Dim nl = r.U16()
            Dim name = If(nl = &HFFFF, ProcIdName(r.U16()), r.UniStr(nl))
            r.U16()
            Dim args As New List(Of ProcArg)
            While Not r.AtEnd AndAlso r.Data(r.Pos) <> &H80 AndAlso r.Data(r.Pos) <> &HFF AndAlso r.Data(r.Pos) <> &HFE
                Dim a As New ProcArg()
                a.Name = r.BVarchar()
                Dim status = r.U8()
                a.IsOutput = (status And 1) <> 0
                a.Value = r.TypedValue(a.TypeName)
                a.Ordinal = args.Count
                If a.Name = "" Then a.Name = Nothing
                args.Add(a)
            End While
            Dim more = Not r.AtEnd
            If more Then r.Pos += 1
            Log("rpc: " & name & " " & String.Join(", ", args.Select(Function(a) a.Name & "=" & Translator.Literal(a.Value))))
            Dim failed = False
            Dim outs As Dictionary(Of String, Object) = Nothing
            Dim ret = 0
            Try
                RunRpc(name, args, outs, ret)
            Catch ex As Exception
                If Not TypeOf ex Is SqlErr AndAlso Not TypeOf ex Is MySqlException Then Log(ex.ToString())
                WriteError(ex) : failed = True : failedAny = True
            End Try
            If Not failed Then
                _w.U8(&H79) : _w.I32(ret)
                For Each a In args.Where(Function(x) x.IsOutput)
                    Dim v As Object = DBNull.Value
                    If outs IsNot Nothing AndAlso a.Name IsNot Nothing AndAlso outs.ContainsKey(a.Name) Then v = outs(a.Name)
                    WriteReturnValue(a, v)
                Next
            End If
            Dim st = If(failed, TdsWriter.DoneError, 0) Or If(more, TdsWriter.DoneMore, 0) Or If(_tranCount > 0, TdsWriter.DoneInXact, 0)
            _w.Done(&HFE, st, &HE0, 0)
        End While
        _tds.WriteMessage(4, _w.ToArray())
    End Sub

    Private Sub WriteReturnValue(a As ProcArg, v As Object)
        Dim c = ParamColumn(a.TypeName)
        If c.Kind = "decimal" AndAlso v IsNot Nothing AndAlso Not TypeOf v Is DBNull Then
            Try
                Dim dv = Convert.ToDecimal(v)
                Dim sc = dv.Scale
                If sc > c.Scale Then c.Scale = Math.Min(sc, 10) : c.Precision = 38
            Catch
            End Try
        End If
        _w.U8(&HAC)
        _w.U16(a.Ordinal)
        _w.BVarchar(a.Name)
        _w.U8(1)
        _w.I32(0) : _w.U16(0)
        _w.TypeInfo(c)
        _w.Value(c, v)
    End Sub

    Private Shared Function ParamColumn(typeName As String) As TdsColumn
        Dim c As New TdsColumn()
        Dim t = If(typeName, "nvarchar").ToLowerInvariant()
        If t.StartsWith("decimal") Then
            c.Kind = "decimal"
            Dim m = Regex.Match(t, "\((\d+),(\d+)\)")
            c.Precision = If(m.Success, CInt(m.Groups(1).Value), 38) : c.Scale = If(m.Success, CInt(m.Groups(2).Value), 4)
        ElseIf t = "money" Then
            c.Kind = "decimal" : c.Precision = 19 : c.Scale = 4
        ElseIf t = "int" OrElse t = "bigint" OrElse t = "smallint" OrElse t = "tinyint" OrElse t = "bit" OrElse t = "float" Then
            c.Kind = t
        ElseIf t = "datetime" OrElse t = "date" Then
            c.Kind = "datetime"
        ElseIf t = "uniqueidentifier" Then
            c.Kind = "guid"
        ElseIf t = "varbinary" Then
            c.Kind = "varbinary" : c.Size = -1
        Else
            c.Kind = "nvarchar" : c.Size = -1
        End If
        Return c
    End Function

    Private Sub RunRpc(name As String, args As List(Of ProcArg), ByRef outs As Dictionary(Of String, Object), ByRef ret As Integer)
        Dim n = CleanName(name)
        Select Case n.ToLowerInvariant()
            Case "sp_executesql"
                Dim stmt = If(args.Count > 0, Convert.ToString(args(0).Value), "")
                outs = RunDynamic(stmt, args.Skip(2).ToList())
            Case "sp_prepexec", "sp_prepare"
                Dim h As Integer
                ' Prepared handles are numbered across all sessions and are never freed, because
                ' sp_unprepare does nothing here. SQL Server releases a handle on sp_unprepare.
                SyncLock _prepared
                    h = _nextHandle : _nextHandle += 1
                    _prepared(h) = (Convert.ToString(args(1).Value), Convert.ToString(args(2).Value))
                End SyncLock
                outs = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
                If n.Equals("sp_prepexec", StringComparison.OrdinalIgnoreCase) Then outs = RunDynamic(Convert.ToString(args(2).Value), args.Skip(3).ToList())
                If args(0).Name IsNot Nothing Then outs(args(0).Name) = h
            Case "sp_execute"
                Dim p As (String, String)
                SyncLock _prepared
                    p = _prepared(Convert.ToInt32(args(0).Value))
                End SyncLock
                outs = RunDynamic(p.Item2, args.Skip(1).ToList())
            Case "sp_unprepare", "sp_reset_connection"
            Case Else
                _procDepth += 1
                Try
                    ret = RunProcedure(n, args, outs)
                Finally
                    _procDepth -= 1
                End Try
        End Select
    End Sub

    Private Function RunDynamic(stmt As String, args As List(Of ProcArg)) As Dictionary(Of String, Object)
        Dim saved = _scope
        _scope = New Scope()
        _procDepth += 1
        For Each a In args
            If a.Name IsNot Nothing Then _scope.Vars(a.Name) = a.Value
        Next
        Try
            RunWithOptions(stmt)
            Return _scope.Vars
        Finally
            _scope = saved
            _procDepth -= 1
        End Try
    End Function

    Private Sub TransactionRequest(d As Byte())
        Dim r As New TdsReader(d, SkipHeaders(d))
        Dim type = r.U16()
        Try
            Select Case type
                Case 5 : BeginTran()
                Case 7
                    r.U8() : r.BVarchar()
                    Dim flags = If(r.AtEnd, 0, r.U8())
                    _tranCount = 1 : CommitTran()
                    If (flags And 1) <> 0 Then BeginTran()
                Case 8
                    Dim nm = r.BVarchar()
                    Dim flags = If(r.AtEnd, 0, r.U8())
                    If nm <> "" Then
                        Exec("ROLLBACK TO SAVEPOINT " & Translator.QName(nm))
                    Else
                        RollbackTran()
                        If (flags And 1) <> 0 Then BeginTran()
                    End If
                Case 9
                    Exec("SAVEPOINT " & Translator.QName(r.BVarchar()))
                Case Else
            End Select
            _w.Done(&HFD, If(_tranCount > 0, TdsWriter.DoneInXact, 0), 0, 0)
        Catch ex As Exception
            WriteError(ex)
            _w.Done(&HFD, TdsWriter.DoneError, 0, 0)
        End Try
        _tds.WriteMessage(4, _w.ToArray())
    End Sub

    Private Function TranBytes(id As Long) As Byte()
        Return BitConverter.GetBytes(id)
    End Function

    Private Sub BeginTran()
        If _tranCount = 0 Then
            Exec("START TRANSACTION")
            _tranId = Threading.Interlocked.Increment(_nextTran)
            _w.EnvChangeBin(8, TranBytes(_tranId), New Byte() {})
        End If
        _tranCount += 1
    End Sub

    Private Sub CommitTran()
        If _tranCount = 0 Then Throw New SqlErr(3902, "The COMMIT TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        _tranCount -= 1
        If _tranCount = 0 Then
            Exec("COMMIT")
            _w.EnvChangeBin(9, New Byte() {}, TranBytes(_tranId))
        End If
    End Sub

    Private Sub RollbackTran()
        If _tranCount = 0 Then Throw New SqlErr(3903, "The ROLLBACK TRANSACTION request has no corresponding BEGIN TRANSACTION.")
        Exec("ROLLBACK")
        _tranCount = 0
        _w.EnvChangeBin(10, New Byte() {}, TranBytes(_tranId))
    End Sub

    ' ---------------- MariaDB ----------------
    Private Function Exec(sql As String) As Integer
        Log("  maria: " & sql)
        Using cmd As New MySqlCommand(sql, _my)
            cmd.CommandTimeout = 0
            Return cmd.ExecuteNonQuery()
        End Using
    End Function

    Private Function Scalar(sql As String) As Object
        Log("  maria: " & sql)
        Using cmd As New MySqlCommand(sql, _my)
            cmd.CommandTimeout = 0
            Using rd = cmd.ExecuteReader()
                If rd.FieldCount = 0 OrElse Not rd.Read() Then Return DBNull.Value
                Return rd.GetValue(0)
            End Using
        End Using
    End Function

    Private Function Eval(exprTsql As String) As Object
        Return Scalar("SELECT " & _tr.TranslateExpression(exprTsql))
    End Function

    Private Function EvalBool(predTsql As String) As Boolean
        Return Convert.ToInt32(Scalar("SELECT CASE WHEN " & _tr.TranslateExpression(predTsql) & " THEN 1 ELSE 0 END")) = 1
    End Function

    ' ---------------- Batches and statements ----------------
    Private Shared Function Parse(text As String, ByRef errors As IList(Of ParseError)) As TSqlScript
        Dim p As New TSql160Parser(True)
        Using sr As New StringReader(text)
            Return TryCast(p.Parse(sr, errors), TSqlScript)
        End Using
    End Function

    Private Shared ReadOnly BackupRx As New Regex("^\s*BACKUP\s+DATABASE\s+(\S+)\s+TO\s+DISK\s*=\s*(N?'(?:[^']|'')*'|@\w+)", RegexOptions.IgnoreCase)
    Private Shared ReadOnly RestoreRx As New Regex("^\s*RESTORE\s+DATABASE\s+(\S+)\s+FROM\s+DISK\s*=\s*(N?'(?:[^']|'')*'|@\w+)", RegexOptions.IgnoreCase)

    Private Sub RunBatch(text As String)
        If BackupRx.IsMatch(text) OrElse RestoreRx.IsMatch(text) Then BackupRestore(text) : Return
        Dim errs As IList(Of ParseError) = Nothing
        Dim script = Parse(text, errs)
        If errs IsNot Nothing AndAlso errs.Count > 0 Then
            Log("parse errors: " & String.Join("; ", errs.Select(Function(e) e.Line & ":" & e.Message)))
            ' Not T-SQL the parser knows: hand it to MariaDB as one statement.
            RunLeaf(text)
            Return
        End If
        For Each b In script.Batches
            For Each s In b.Statements
                ExecStmt(s, text)
            Next
        Next
    End Sub

    Private Shared Function Txt(f As TSqlFragment, text As String) As String
        If f Is Nothing Then Return Nothing
        Return text.Substring(f.StartOffset, f.FragmentLength)
    End Function

    ''' <summary>The condition of IF/WHILE: the text between the keyword and the body (the parser's predicate
    ''' fragment of EXISTS (…) leaves the word EXISTS out).</summary>
    Private Shared Function Between(st As TSqlFragment, kwLen As Integer, body As TSqlFragment, text As String) As String
        Dim a = st.StartOffset + kwLen
        Return text.Substring(a, body.StartOffset - a)
    End Function

    Private Shared Function CleanName(n As String) As String
        Dim parts = n.Replace("[", "").Replace("]", "").Split("."c).Where(Function(p) p <> "").ToList()
        Return If(parts.Count = 0, n, parts.Last())
    End Function

    Private Sub ExecList(l As StatementList, text As String)
        If l Is Nothing Then Return
        For Each s In l.Statements
            ExecStmt(s, text)
        Next
    End Sub

    ''' <summary>
    ''' Each statement kind runs in its own case. GOTO, labels and WAITFOR fall into an empty case,
    ''' so no jump or wait happens as it would on SQL Server.
    ''' </summary>
    Private Sub ExecStmt(s As TSqlStatement, text As String)
        Select Case True
            Case TypeOf s Is BeginEndBlockStatement
                ExecList(CType(s, BeginEndBlockStatement).StatementList, text)
            Case TypeOf s Is IfStatement
                Dim st = CType(s, IfStatement)
                If EvalBool(Between(st, 2, st.ThenStatement, text)) Then
                    ExecStmt(st.ThenStatement, text)
                ElseIf st.ElseStatement IsNot Nothing Then
                    ExecStmt(st.ElseStatement, text)
                End If
            Case TypeOf s Is WhileStatement
                Dim st = CType(s, WhileStatement)
                Dim n = 0
                While EvalBool(Between(st, 5, st.Statement, text))
                    n += 1
                    If n > 10000000 Then Throw New SqlErr(50000, "WHILE loop runs too long")
                    Try
                        ExecStmt(st.Statement, text)
                    Catch ex As BreakSignal
                        Exit While
                    Catch ex As ContinueSignal
                    End Try
                End While
            Case TypeOf s Is BreakStatement : Throw New BreakSignal()
            Case TypeOf s Is ContinueStatement : Throw New ContinueSignal()
            Case TypeOf s Is DeclareVariableStatement
                For Each d In CType(s, DeclareVariableStatement).Declarations
                    Dim nm = d.VariableName.Value
                    Dim tn = TypeName(d.DataType)
                    _scope.Types(nm) = tn
                    _scope.Vars(nm) = If(d.Value Is Nothing, DBNull.Value, Coerce(Eval(Txt(d.Value, text)), tn))
                Next
            Case TypeOf s Is DeclareTableVariableStatement
                Dim st = CType(s, DeclareTableVariableStatement)
                Dim nm = st.Body.VariableName.Value
                _scope.Vars(nm) = New TableVariable()
                Exec("DROP TEMPORARY TABLE IF EXISTS " & Translator.QName(nm))
                Exec(_tr.Statement("CREATE TABLE [" & nm & "] " & Txt(st.Body.Definition, text).Trim().TrimStart("("c).Insert(0, "(")).Replace("CREATE TABLE", "CREATE TEMPORARY TABLE"))
            Case TypeOf s Is SetVariableStatement
                Dim st = CType(s, SetVariableStatement)
                Dim nm = st.Variable.Name
                Dim v = Eval(Txt(st.Expression, text))
                SetVar(nm, v, st.AssignmentKind)
            Case TypeOf s Is SelectStatement AndAlso TypeOf CType(s, SelectStatement).QueryExpression Is QuerySpecification AndAlso
                 CType(CType(s, SelectStatement).QueryExpression, QuerySpecification).SelectElements.Any(Function(x) TypeOf x Is SelectSetVariable)
                SelectAssign(CType(s, SelectStatement), text)
            Case TypeOf s Is ReturnStatement
                Dim st = CType(s, ReturnStatement)
                If st.Expression IsNot Nothing Then
                    Dim v = Eval(Txt(st.Expression, text))
                    _scope.ReturnValue = If(TypeOf v Is DBNull, 0, Convert.ToInt32(v))
                End If
                Throw New ReturnSignal()
            Case TypeOf s Is ExecuteStatement
                ExecuteStmt(CType(s, ExecuteStatement), text)
            Case TypeOf s Is PredicateSetStatement
                Dim st = CType(s, PredicateSetStatement)
                If (st.Options And SetOptions.NoCount) <> 0 Then _noCount = st.IsOn
                If (st.Options And SetOptions.FmtOnly) <> 0 Then _fmtOnly = st.IsOn
            ' These SET options are accepted and ignored. SET ROWCOUNT does not limit rows and the
            ' isolation level is not changed, unlike on SQL Server.
            Case TypeOf s Is SetTransactionIsolationLevelStatement, TypeOf s Is SetIdentityInsertStatement,
                 TypeOf s Is SetRowCountStatement, TypeOf s Is SetErrorLevelStatement, TypeOf s Is SetCommandStatement
                ' session options that MariaDB needs no counterpart for
            Case TypeOf s Is BeginTransactionStatement : BeginTran()
            Case TypeOf s Is CommitTransactionStatement : CommitTran()
            Case TypeOf s Is RollbackTransactionStatement
                Dim st = CType(s, RollbackTransactionStatement)
                If st.Name IsNot Nothing AndAlso st.Name.Identifier IsNot Nothing AndAlso _tranCount > 0 AndAlso SavePoints.Contains(st.Name.Identifier.Value) Then
                    Exec("ROLLBACK TO SAVEPOINT " & Translator.QName(st.Name.Identifier.Value))
                Else
                    RollbackTran()
                End If
            Case TypeOf s Is SaveTransactionStatement
                Dim nm = CType(s, SaveTransactionStatement).Name.Identifier.Value
                SavePoints.Add(nm)
                Exec("SAVEPOINT " & Translator.QName(nm))
            Case TypeOf s Is TryCatchStatement
                Dim st = CType(s, TryCatchStatement)
                Try
                    ExecList(st.TryStatements, text)
                Catch ex As Exception When TypeOf ex Is SqlErr OrElse TypeOf ex Is MySqlException
                    Dim m = ex.Message
                    If TypeOf ex Is MySqlException Then MapError(CType(ex, MySqlException), m)
                    _lastError = m
                    ExecList(st.CatchStatements, text)
                End Try
            Case TypeOf s Is RaiseErrorStatement
                Dim st = CType(s, RaiseErrorStatement)
                Dim msg = Convert.ToString(Eval(Txt(st.FirstParameter, text)))
                Dim sev = Convert.ToInt32(Eval(Txt(st.SecondParameter, text)))
                ' RAISERROR with severity 11 or more throws, which ends the batch outside
                ' TRY…CATCH, whereas SQL Server sends the error and goes on. Severities above 16
                ' are lowered to 16. The first parameter is used as it is: substitution arguments
                ' are ignored instead of being formatted into the message.
                If sev <= 10 Then
                    _w.Message(False, 50000, 1, sev, msg)
                Else
                    Throw New SqlErr(50000, msg, Math.Min(sev, 16))
                End If
            Case TypeOf s Is ThrowStatement
                Dim st = CType(s, ThrowStatement)
                ' THROW without arguments raises error 50000 with the last saved message even
                ' outside a CATCH block. SQL Server rethrows the original error number there and
                ' refuses THROW without arguments outside CATCH.
                If st.Message Is Nothing Then Throw New SqlErr(50000, _lastError)
                Throw New SqlErr(Convert.ToInt32(Eval(Txt(st.ErrorNumber, text))), Convert.ToString(Eval(Txt(st.Message, text))))
            Case TypeOf s Is PrintStatement
                _w.Message(False, 0, 1, 0, Convert.ToString(Eval(Txt(CType(s, PrintStatement).Expression, text))))
            Case TypeOf s Is UseStatement
                ChangeDb(CType(s, UseStatement).DatabaseName.Value)
            Case TypeOf s Is CreateDatabaseStatement
                Dim nm = CType(s, CreateDatabaseStatement).DatabaseName.Value
                Exec("CREATE DATABASE " & Translator.QName(nm))
                Using c = Program.OpenMaria(nm)
                    Program.EnsureModules(c)
                End Using
                WriteDone(0, 0, False)
            ' ALTER DATABASE changes nothing and only reports completion.
            Case TypeOf s Is AlterDatabaseStatement
                WriteDone(0, 0, False)
            Case TypeOf s Is DropDatabaseStatement
                For Each d In CType(s, DropDatabaseStatement).Databases
                    Exec("DROP DATABASE " & If(CType(s, DropDatabaseStatement).IsIfExists, "IF EXISTS ", "") & Translator.QName(d.Value))
                Next
            Case TypeOf s Is ProcedureStatementBodyBase AndAlso (TypeOf s Is CreateProcedureStatement OrElse TypeOf s Is AlterProcedureStatement OrElse TypeOf s Is CreateOrAlterProcedureStatement)
                Dim b = CType(s, ProcedureStatementBody)
                SaveModule(b.ProcedureReference.Name.BaseIdentifier.Value, "P", Txt(s, text), TypeOf s Is CreateProcedureStatement)
                WriteDone(0, 0, False)
            Case TypeOf s Is FunctionStatementBody
                CreateFunction(CType(s, FunctionStatementBody), text)
                WriteDone(0, 0, False)
            Case TypeOf s Is DropProcedureStatement OrElse TypeOf s Is DropFunctionStatement
                Dim st = CType(s, DropObjectsStatement)
                For Each o In st.Objects
                    Dim nm = o.BaseIdentifier.Value
                    Dim n = Exec("DELETE FROM " & Catalog.Modules & " WHERE name = " & Translator.Quote(nm))
                    If TypeOf s Is DropFunctionStatement Then Exec("DROP FUNCTION IF EXISTS " & Translator.QName(nm))
                    If n = 0 AndAlso Not st.IsIfExists Then Throw New SqlErr(3701, "Cannot drop the procedure '" & nm & "', because it does not exist or you do not have permission.")
                Next
            Case TypeOf s Is TriggerStatementBody
                CreateTrigger(CType(s, TriggerStatementBody), text)
            ' Dropping a trigger that does not exist raises no error here, unlike SQL Server's
            ' error 3701. The MariaDB capture triggers created for its table are left in place.
            Case TypeOf s Is DropTriggerStatement
                For Each o In CType(s, DropTriggerStatement).Objects
                    Exec("DELETE FROM " & Catalog.Modules & " WHERE name = " & Translator.Quote(o.BaseIdentifier.Value) & " AND type = 'TR'")
                Next
                Program.InvalidateSchema()
            Case TypeOf s Is CreateTypeStatement OrElse TypeOf s Is CreateSchemaStatement OrElse TypeOf s Is CreateStatisticsStatement OrElse TypeOf s Is UpdateStatisticsStatement OrElse TypeOf s Is DbccStatement OrElse TypeOf s Is CheckpointStatement
                ' nothing to do on MariaDB
            Case TypeOf s Is GoToStatement, TypeOf s Is LabelStatement, TypeOf s Is WaitForStatement
            Case Else
                RunLeaf(Txt(s, text))
        End Select
    End Sub

    Private ReadOnly SavePoints As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)

    Private Sub ChangeDb(db As String)
        Dim old = _my.Database
        Try
            _my.ChangeDatabase(db)
        Catch ex As MySqlException
            Throw New SqlErr(911, "Database '" & db & "' does not exist. Make sure that the name is entered correctly.")
        End Try
        Program.EnsureModules(_my)
        _w.EnvChange(1, db, old)
    End Sub

    Private Shared Function TypeName(dt As DataTypeReference) As String
        If dt Is Nothing Then Return "sql_variant"
        Dim n = dt.Name.BaseIdentifier.Value.ToLowerInvariant()
        If TypeOf dt Is ParameterizedDataTypeReference Then
            Dim p = CType(dt, ParameterizedDataTypeReference).Parameters
            If (n = "decimal" OrElse n = "numeric") Then
                Return "decimal(" & If(p.Count > 0, p(0).Value, "18") & "," & If(p.Count > 1, p(1).Value, "0") & ")"
            End If
        End If
        Return n
    End Function

    Private Shared Function Coerce(v As Object, tn As String) As Object
        If v Is Nothing OrElse TypeOf v Is DBNull OrElse tn Is Nothing Then Return If(v, DBNull.Value)
        Try
            Select Case True
                Case tn = "int" OrElse tn = "smallint" OrElse tn = "tinyint"
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1, 0)
                    Return CInt(Math.Round(Convert.ToDecimal(v, Globalization.CultureInfo.InvariantCulture), MidpointRounding.ToZero))
                Case tn = "bigint"
                    If TypeOf v Is Boolean Then Return If(CBool(v), 1L, 0L)
                    Return CLng(Math.Round(Convert.ToDecimal(v, Globalization.CultureInfo.InvariantCulture), MidpointRounding.ToZero))
                Case tn = "bit"
                    If TypeOf v Is String Then Return CStr(v).Trim() = "1" OrElse CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase)
                    Return Convert.ToDecimal(v) <> 0
                Case tn.StartsWith("decimal") OrElse tn = "numeric" OrElse tn = "money" OrElse tn = "smallmoney"
                    Return Convert.ToDecimal(v, Globalization.CultureInfo.InvariantCulture)
                Case tn = "float" OrElse tn = "real"
                    Return Convert.ToDouble(v, Globalization.CultureInfo.InvariantCulture)
                Case tn.Contains("date")
                    If TypeOf v Is DateTime Then Return v
                    Return Convert.ToDateTime(v, Globalization.CultureInfo.InvariantCulture)
                Case tn.Contains("char") OrElse tn.Contains("text") OrElse tn = "sysname" OrElse tn = "uniqueidentifier" OrElse tn = "xml"
                    Return TdsWriter.ToText(v)
                Case Else
                    Return v
            End Select
        Catch
            Return v
        End Try
    End Function

    Private Sub SetVar(nm As String, v As Object, kind As AssignmentKind)
        Dim tn As String = Nothing
        _scope.Types.TryGetValue(nm, tn)
        If kind = AssignmentKind.AddEquals Then
            Dim cur As Object = Nothing
            _scope.Vars.TryGetValue(nm, cur)
            If TypeOf cur Is String Then v = CStr(cur) & TdsWriter.ToText(v) Else v = Convert.ToDecimal(cur) + Convert.ToDecimal(v)
        ElseIf kind = AssignmentKind.SubtractEquals Then
            Dim cur As Object = Nothing
            _scope.Vars.TryGetValue(nm, cur)
            v = Convert.ToDecimal(cur) - Convert.ToDecimal(v)
        End If
        _scope.Vars(nm) = Coerce(v, tn)
    End Sub

    Private Sub SelectAssign(st As SelectStatement, text As String)
        Dim q = CType(st.QueryExpression, QuerySpecification)
        Dim stext = Txt(st, text)
        Dim baseOff = st.StartOffset
        Dim sets As New List(Of SelectSetVariable)
        Dim sb As New StringBuilder(stext)
        For Each el In q.SelectElements.Reverse()
            Dim sv = TryCast(el, SelectSetVariable)
            If sv Is Nothing Then Continue For
            sets.Insert(0, sv)
            sb.Remove(el.StartOffset - baseOff, el.FragmentLength)
            sb.Insert(el.StartOffset - baseOff, Txt(sv.Expression, text))
        Next
        Dim sql = _tr.Statement(sb.ToString())
        Log("  maria: " & sql)
        Dim last As Object() = Nothing
        Dim n = 0L
        Using cmd As New MySqlCommand(sql, _my)
            cmd.CommandTimeout = 0
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    last = New Object(rd.FieldCount - 1) {}
                    rd.GetValues(last)
                    n += 1
                End While
            End Using
        End Using
        If last IsNot Nothing Then
            For i = 0 To sets.Count - 1
                SetVar(sets(i).Variable.Name, last(i), sets(i).AssignmentKind)
            Next
        End If
        _rowCount = n
    End Sub

    Private Sub ExecuteStmt(st As ExecuteStatement, text As String)
        Dim spec = st.ExecuteSpecification
        If TypeOf spec.ExecutableEntity Is ExecutableStringList Then
            Dim sb As New StringBuilder()
            For Each v In CType(spec.ExecutableEntity, ExecutableStringList).Strings
                sb.Append(Convert.ToString(Eval(Txt(v, text))))
            Next
            Dim saved = _scope
            _scope = New Scope()
            Try
                RunBatch(sb.ToString())
            Finally
                _scope = saved
            End Try
            Return
        End If
        Dim pr = CType(spec.ExecutableEntity, ExecutableProcedureReference)
        Dim name As String
        If pr.ProcedureReference.ProcedureVariable IsNot Nothing Then
            name = Convert.ToString(_scope.Vars(pr.ProcedureReference.ProcedureVariable.Name))
        Else
            name = pr.ProcedureReference.ProcedureReference.Name.BaseIdentifier.Value
        End If
        Dim args As New List(Of ProcArg)
        For Each p In pr.Parameters
            Dim a As New ProcArg()
            a.Name = p.Variable?.Name
            a.IsOutput = p.IsOutput
            Dim vr = TryCast(p.ParameterValue, VariableReference)
            If vr IsNot Nothing Then
                Dim v As Object = Nothing
                _scope.Vars.TryGetValue(vr.Name, v)
                a.Value = If(v, DBNull.Value)
            ElseIf TypeOf p.ParameterValue Is IdentifierLiteral Then
                a.Value = CType(p.ParameterValue, IdentifierLiteral).Value
            ElseIf TypeOf p.ParameterValue Is DefaultLiteral Then
                a.Value = Nothing
            Else
                a.Value = Eval(Txt(p.ParameterValue, text))
            End If
            a.Ordinal = args.Count
            args.Add(a)
        Next
        Dim outs As Dictionary(Of String, Object) = Nothing
        Dim ret = 0
        ' An sp_ name with no stored module is taken for a system procedure and skipped without
        ' error. A misspelt or unsupported system procedure therefore succeeds silently, where SQL
        ' Server would run it or raise error 2812.
        If name.Equals("sp_executesql", StringComparison.OrdinalIgnoreCase) Then
            outs = RunDynamic(Convert.ToString(args(0).Value), args.Skip(2).ToList())
        ElseIf name.StartsWith("sp_", StringComparison.OrdinalIgnoreCase) AndAlso Not ModuleExists(name) Then
            ' system procedures (sp_rename, sp_addextendedproperty …): nothing to do here
            Return
        Else
            _procDepth += 1
            Try
                ret = RunProcedure(name, args, outs)
            Finally
                _procDepth -= 1
            End Try
        End If
        For i = 0 To args.Count - 1
            Dim p = pr.Parameters(i)
            Dim vr = TryCast(p.ParameterValue, VariableReference)
            If p.IsOutput AndAlso vr IsNot Nothing AndAlso outs IsNot Nothing Then
                Dim key = If(args(i).Name, "#" & i)
                If outs.ContainsKey(key) Then SetVar(vr.Name, outs(key), AssignmentKind.Equals)
            End If
        Next
        If spec.Variable IsNot Nothing Then SetVar(spec.Variable.Name, ret, AssignmentKind.Equals)
    End Sub

    ' ---------------- Stored procedures and functions ----------------
    Private Function ModuleExists(name As String) As Boolean
        Return Not TypeOf Scalar("SELECT 1 FROM " & Catalog.Modules & " WHERE name = " & Translator.Quote(name)) Is DBNull
    End Function

    Private Sub SaveModule(name As String, type As String, def As String, mustBeNew As Boolean)
        If mustBeNew AndAlso ModuleExists(name) Then Throw New SqlErr(2714, "There is already an object named '" & name & "' in the database.")
        Exec("REPLACE INTO " & Catalog.Modules & " (name, type, definition, created) VALUES (" & Translator.Quote(name) & ", '" & type & "', " & Translator.Quote(def) & ", NOW())")
        Program.InvalidateSchema()
    End Sub

    Private Shared ReadOnly _procCache As New Dictionary(Of String, (String, ProcedureStatementBodyBase))

    ''' <summary>Runs a stored procedure kept as T-SQL: binds its parameters and runs its statements here, in the caller's transaction.</summary>
    Private Function RunProcedure(name As String, args As List(Of ProcArg), ByRef outs As Dictionary(Of String, Object)) As Integer
        Dim defObj = Scalar("SELECT definition FROM " & Catalog.Modules & " WHERE name = " & Translator.Quote(name) & " AND type = 'P'")
        If TypeOf defObj Is DBNull Then Throw New SqlErr(2812, "Could not find stored procedure '" & name & "'.")
        Dim def = CStr(defObj)
        Dim body As ProcedureStatementBodyBase = Nothing
        SyncLock _procCache
            Dim c As (String, ProcedureStatementBodyBase) = Nothing
            If _procCache.TryGetValue(def, c) Then body = c.Item2
        End SyncLock
        If body Is Nothing Then
            Dim errs As IList(Of ParseError) = Nothing
            Dim sc = Parse(def, errs)
            If errs.Count > 0 Then Throw New SqlErr(102, "Incorrect syntax in procedure '" & name & "': " & errs(0).Message)
            body = CType(sc.Batches(0).Statements(0), ProcedureStatementBodyBase)
            SyncLock _procCache
                _procCache(def) = (def, body)
            End SyncLock
        End If
        Dim saved = _scope
        Dim procScope As New Scope()
        Dim savedNoCount = _noCount
        _scope = procScope
        Try
            For i = 0 To body.Parameters.Count - 1
                Dim p = body.Parameters(i)
                Dim pn = p.VariableName.Value
                Dim tn = TypeName(p.DataType)
                procScope.Types(pn) = tn
                Dim a = args.FirstOrDefault(Function(x) x.Name IsNot Nothing AndAlso String.Equals(x.Name.TrimEnd(), pn, StringComparison.OrdinalIgnoreCase))
                If a Is Nothing AndAlso i < args.Count AndAlso args(i).Name Is Nothing Then a = args(i)
                Dim v As Object
                If a IsNot Nothing AndAlso a.Value IsNot Nothing Then
                    v = a.Value
                ElseIf p.Value IsNot Nothing Then
                    _scope = saved
                    v = Eval(Txt(p.Value, def))
                    _scope = procScope
                ElseIf a IsNot Nothing Then
                    v = DBNull.Value
                Else
                    Throw New SqlErr(201, "Procedure or function '" & name & "' expects parameter '" & pn & "', which was not supplied.")
                End If
                procScope.Vars(pn) = Coerce(v, tn)
            Next
            Try
                ExecList(body.StatementList, def)
            Catch ex As ReturnSignal
            End Try
            outs = New Dictionary(Of String, Object)(StringComparer.OrdinalIgnoreCase)
            For i = 0 To body.Parameters.Count - 1
                Dim pn = body.Parameters(i).VariableName.Value
                Dim a = args.FirstOrDefault(Function(x) x.Name IsNot Nothing AndAlso String.Equals(x.Name, pn, StringComparison.OrdinalIgnoreCase))
                outs(pn) = procScope.Vars(pn)
                If a Is Nothing AndAlso i < args.Count AndAlso args(i).Name Is Nothing Then outs("#" & i) = procScope.Vars(pn)
            Next
            Return procScope.ReturnValue
        Finally
            _scope = saved
            _noCount = savedNoCount
        End Try
    End Function

    ''' <summary>A scalar function becomes a MariaDB function; its T-SQL body is translated statement by statement.</summary>
    Private Sub CreateFunction(b As FunctionStatementBody, text As String)
        Dim name = b.Name.BaseIdentifier.Value
        Dim def = Txt(b, text)
        SaveModule(name, "FN", def, False)
        Dim rt = TryCast(b.ReturnType, ScalarFunctionReturnType)
        If rt Is Nothing Then
            ' A table-valued function is stored, but no MariaDB function is created for it. Calls
            ' to it fail, whereas on SQL Server they would work.
            _w.Message(False, 0, 1, 0, "Table-valued function '" & name & "' is kept but not callable on this SQL Server stand-in.")
            Return
        End If
        Dim ps As New List(Of String)
        Dim pre As New StringBuilder()
        Dim localVars As New List(Of String)
        For Each p In b.Parameters
            Dim pn = p.VariableName.Value.TrimStart("@"c)
            ps.Add(Translator.QName("p_" & pn) & " " & DbType(p.DataType, text))
            pre.Append("SET @" & pn & " = " & Translator.QName("p_" & pn) & "; ")
        Next
        Dim body As New StringBuilder()
        Dim saved = _scope
        _scope = New Scope()
        Try
            FunctionBody(b.StatementList, text, body)
        Finally
            _scope = saved
        End Try
        Exec("DROP FUNCTION IF EXISTS " & Translator.QName(name))
        Exec("CREATE FUNCTION " & Translator.QName(name) & "(" & String.Join(", ", ps) & ") RETURNS " & DbType(rt.DataType, text) &
             " NOT DETERMINISTIC READS SQL DATA BEGIN " & pre.ToString() & body.ToString() & " RETURN NULL; END")
    End Sub

    Private Function DbType(dt As DataTypeReference, text As String) As String
        Dim args As New List(Of String)
        If TypeOf dt Is ParameterizedDataTypeReference Then
            For Each p In CType(dt, ParameterizedDataTypeReference).Parameters
                args.Add(p.Value)
            Next
        End If
        Dim t = Translator.ColumnType(dt.Name.BaseIdentifier.Value, args)
        If t = "LONGTEXT" Then t = "TEXT"
        If t.StartsWith("VARCHAR") OrElse t.StartsWith("TEXT") OrElse t.StartsWith("CHAR") Then t &= " CHARACTER SET utf8mb4"
        Return t
    End Function

    Private Sub FunctionBody(l As StatementList, text As String, sb As StringBuilder)
        For Each s In l.Statements
            FunctionStmt(s, text, sb)
        Next
    End Sub

    Private Sub FunctionStmt(s As TSqlStatement, text As String, sb As StringBuilder)
        Select Case True
            Case TypeOf s Is BeginEndBlockStatement
                FunctionBody(CType(s, BeginEndBlockStatement).StatementList, text, sb)
            Case TypeOf s Is DeclareVariableStatement
                For Each d In CType(s, DeclareVariableStatement).Declarations
                    sb.Append("SET " & d.VariableName.Value & " = " & If(d.Value Is Nothing, "NULL", _tr.TranslateExpression(Txt(d.Value, text))) & "; ")
                Next
            Case TypeOf s Is SetVariableStatement
                Dim st = CType(s, SetVariableStatement)
                sb.Append("SET " & st.Variable.Name & " = " & _tr.TranslateExpression(Txt(st.Expression, text)) & "; ")
            Case TypeOf s Is ReturnStatement
                sb.Append("RETURN " & _tr.TranslateExpression(Txt(CType(s, ReturnStatement).Expression, text)) & "; ")
            Case TypeOf s Is IfStatement
                Dim st = CType(s, IfStatement)
                sb.Append("IF " & _tr.TranslateExpression(Between(st, 2, st.ThenStatement, text)) & " THEN ")
                FunctionStmt(st.ThenStatement, text, sb)
                If st.ElseStatement IsNot Nothing Then sb.Append("ELSE ") : FunctionStmt(st.ElseStatement, text, sb)
                sb.Append("END IF; ")
            Case TypeOf s Is WhileStatement
                Dim st = CType(s, WhileStatement)
                sb.Append("WHILE " & _tr.TranslateExpression(Between(st, 5, st.Statement, text)) & " DO ")
                FunctionStmt(st.Statement, text, sb)
                sb.Append("END WHILE; ")
            Case TypeOf s Is SelectStatement AndAlso TypeOf CType(s, SelectStatement).QueryExpression Is QuerySpecification
                ' SELECT @a = x, @b = y FROM … -> SELECT x, y INTO @a, @b FROM … LIMIT 1
                Dim st = CType(s, SelectStatement)
                Dim q = CType(st.QueryExpression, QuerySpecification)
                Dim stext As New StringBuilder(Txt(st, text))
                Dim names As New List(Of String)
                For Each el In q.SelectElements.Reverse()
                    Dim sv = TryCast(el, SelectSetVariable)
                    If sv Is Nothing Then Continue For
                    names.Insert(0, sv.Variable.Name)
                    stext.Remove(el.StartOffset - st.StartOffset, el.FragmentLength)
                    stext.Insert(el.StartOffset - st.StartOffset, Txt(sv.Expression, text))
                Next
                Dim sql = _tr.Statement(stext.ToString())
                Dim fromAt = Regex.Match(sql, "\sFROM\s", RegexOptions.IgnoreCase)
                Dim into = " INTO " & String.Join(", ", names)
                If fromAt.Success Then sql = sql.Insert(fromAt.Index, into) Else sql &= into
                sb.Append(sql & "; ")
            Case Else
                sb.Append(_tr.Statement(Txt(s, text)) & "; ")
        End Select
    End Sub

    ' ---------------- BACKUP / RESTORE ----------------
    Private Sub BackupRestore(text As String)
        Dim isBackup = BackupRx.IsMatch(text)
        Dim m = If(isBackup, BackupRx.Match(text), RestoreRx.Match(text))
        Dim db = ArgValue(m.Groups(1).Value)
        Dim file = ArgValue(m.Groups(2).Value)
        Dim path = Program.MapPath(file)
        If isBackup Then
            Directory.CreateDirectory(IO.Path.GetDirectoryName(path))
            ' WITH options after the file name are ignored, and File.Create overwrites any
            ' existing file. SQL Server's default NOINIT would append a backup set to the file
            ' instead.
            Program.RunTool("mariadb-dump", "--routines --single-transaction " & Translator.QName(db).Replace("`", ""), path, Nothing)
            _w.Message(False, 3014, 1, 0, "BACKUP DATABASE successfully processed (" & path & ").")
        Else
            If Not IO.File.Exists(path) Then Throw New SqlErr(3201, "Cannot open backup device '" & file & "'.")
            ' RESTORE creates the database if needed and replays the dump into it. Tables missing
            ' from the dump stay in place, whereas SQL Server's RESTORE replaces the whole
            ' database. Options such as MOVE or REPLACE in the text are ignored.
            Exec("CREATE DATABASE IF NOT EXISTS " & Translator.QName(db))
            Program.RunTool("mariadb", db, Nothing, path)
            _w.Message(False, 3014, 1, 0, "RESTORE DATABASE successfully processed.")
        End If
        WriteDone(0, 0, False)
    End Sub

    Private Function ArgValue(s As String) As String
        s = s.Trim()
        If s.StartsWith("@") Then
            Dim v As Object = Nothing
            _scope.Vars.TryGetValue(s, v)
            Return Convert.ToString(v)
        End If
        If s.StartsWith("N'") OrElse s.StartsWith("n'") Then s = s.Substring(1)
        If s.StartsWith("'") Then Return s.Substring(1, s.Length - 2).Replace("''", "'")
        Return s.Trim("["c, "]"c)
    End Function

    ' ---------------- Leaf statements ----------------
    Private Shared ReadOnly FkErrors As New HashSet(Of Integer) From {1005, 1215, 1822, 1824, 1826, 6125, 150, 1452, 3780}

    ''' <summary>Translates one statement, runs it on MariaDB and sends its rows or row count.</summary>
    Private Sub RunLeaf(tsql As String)
        Dim head = tsql.TrimStart().Split({" "c, ControlChars.Tab, ControlChars.Cr, ControlChars.Lf, "("c}, 2)(0).ToUpperInvariant()
        Dim sql = _tr.Statement(tsql)
        If String.IsNullOrWhiteSpace(sql) Then Return
        Dim isDdl = head = "CREATE" OrElse head = "ALTER" OrElse head = "DROP"
        If _fmtOnly AndAlso head <> "SELECT" AndAlso head <> "WITH" AndAlso Not isDdl Then Return
        If head = "INSERT" OrElse head = "UPDATE" OrElse head = "DELETE" OrElse head = "MERGE" Then
            Dim tables = Program.Triggers(_my).Select(Function(t) t.Table).Distinct(StringComparer.OrdinalIgnoreCase).
                Where(Function(t) Regex.IsMatch(sql, "\b" & Regex.Escape(t) & "\b", RegexOptions.IgnoreCase)).ToList()
            If tables.Count > 0 Then RunWithTriggers(sql, head, tables) : Return
        End If
        Try
            RunMaria(sql, head)
        Catch ex As MySqlException When isDdl AndAlso head = "CREATE" AndAlso sql.Contains(" TABLE ") AndAlso (ex.Number = 1118 OrElse ex.Number = 1074 OrElse ex.Number = 1071 OrElse ex.Number = 1170)
            Log("  row too large; retrying with TEXT columns")
            RunMaria(_tr.Statement(tsql, longText:=True), head)
        Catch ex As MySqlException When isDdl AndAlso FkErrors.Contains(ex.Number) AndAlso sql.Contains(" TABLE ")
            ' A foreign key that MariaDB refuses is left out: CREATE TABLE retries without it, and
            ' ALTER only reports a message. The table then runs without the constraint SQL Server
            ' would enforce.
            If sql.StartsWith("CREATE", StringComparison.OrdinalIgnoreCase) Then
                Log("  foreign key refused by MariaDB; creating the table without it: " & ex.Message)
                RunMaria(_tr.Statement(tsql, noFk:=True), head)
            Else
                _w.Message(False, 0, 1, 0, "Constraint not added on the SQL Server stand-in: " & ex.Message)
            End If
        Catch ex As MySqlException When isDdl AndAlso sql.Contains(" INDEX ") AndAlso Not sql.StartsWith("DROP")
            ' A failed index creation is only reported as an informational message, and the batch
            ' goes on without the index instead of failing as on SQL Server.
            _w.Message(False, 0, 1, 0, "Index not created on the SQL Server stand-in: " & ex.Message)
        Finally
            If isDdl Then Program.InvalidateSchema()
        End Try
    End Sub

    ' ---------------- Triggers ----------------
    ' A trigger is kept as T-SQL (type TR in __tsql_modules) and run here after each INSERT, UPDATE or DELETE on
    ' its table, in the statement's transaction. MariaDB's own row triggers on that table copy the rows changed
    ' into this session's temporary tables __ins_<table> and __del_<table> (when the session has made them); the
    ' T-SQL trigger reads them as inserted and deleted. It runs when the statement changed rows (not for none),
    ' INSTEAD OF triggers are refused, and a trigger does not fire itself again (as RECURSIVE_TRIGGERS OFF).
    Private ReadOnly _captures As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _firing As New List(Of String)

    Private Sub CreateTrigger(st As TriggerStatementBody, text As String)
        If st.TriggerType = TriggerType.InsteadOf Then Throw New SqlErr(50000, "INSTEAD OF triggers are not run by this SQL Server stand-in.")
        Dim tbl = st.TriggerObject.Name.BaseIdentifier.Value
        Dim cols As New List(Of String)
        Using cmd As New MySqlCommand("SELECT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = " & Translator.Quote(tbl) & " ORDER BY ORDINAL_POSITION", _my)
            Using rd = cmd.ExecuteReader()
                While rd.Read() : cols.Add(Translator.QName(rd.GetString(0))) : End While
            End Using
        End Using
        If cols.Count = 0 Then Throw New SqlErr(8197, "The object '" & tbl & "' does not exist or is invalid for this operation.")
        SaveModule(st.Name.BaseIdentifier.Value, "TR", Txt(st, text), TypeOf st Is CreateTriggerStatement)
        Dim copy = Function(kind As String, row As String) "INSERT INTO " & Translator.QName("__" & kind & "_" & tbl) & " (" & String.Join(", ", cols) & ") VALUES (" &
                                                           String.Join(", ", cols.Select(Function(c) row & "." & c)) & "); "
        For Each ev In {"INSERT", "UPDATE", "DELETE"}
            Dim nm = Translator.QName("__tsql_" & tbl & "_" & ev.ToLowerInvariant())
            Exec("DROP TRIGGER IF EXISTS " & nm)
            Exec("CREATE TRIGGER " & nm & " AFTER " & ev & " ON " & Translator.QName(tbl) & " FOR EACH ROW BEGIN DECLARE CONTINUE HANDLER FOR 1146 BEGIN END; " &
                 If(ev <> "DELETE", copy("ins", "NEW"), "") & If(ev <> "INSERT", copy("del", "OLD"), "") & "END")
        Next
        WriteDone(0, 0, False)
    End Sub

    ''' <summary>Runs a statement that may change a table with triggers, then those triggers, in one transaction.</summary>
    Private Sub RunWithTriggers(sql As String, head As String, tables As List(Of String))
        For Each t In tables
            If _captures.Add(_my.Database & "." & t) Then
                Exec("CREATE TEMPORARY TABLE IF NOT EXISTS " & Translator.QName("__ins_" & t) & " AS SELECT * FROM " & Translator.QName(t) & " WHERE 1 = 0")
                Exec("CREATE TEMPORARY TABLE IF NOT EXISTS " & Translator.QName("__del_" & t) & " AS SELECT * FROM " & Translator.QName(t) & " WHERE 1 = 0")
            End If
        Next
        Dim own = _tranCount = 0 AndAlso _firing.Count = 0
        If own Then Exec("START TRANSACTION")
        Try
            RunMaria(sql, head)
            For Each t In tables
                FireTriggers(t)
            Next
            If own Then Exec("COMMIT")
        Catch
            If own Then Exec("ROLLBACK")
            Throw
        End Try
    End Sub

    Private Sub FireTriggers(tbl As String)
        Dim ins = Translator.QName("__ins_" & tbl), del = Translator.QName("__del_" & tbl)
        Dim ev = Convert.ToInt32(Scalar("SELECT EXISTS (SELECT 1 FROM " & ins & ") + 2 * EXISTS (SELECT 1 FROM " & del & ")"))
        If ev = 0 Then Return
        Dim kind = If(ev = 1, TriggerActionType.Insert, If(ev = 2, TriggerActionType.Delete, TriggerActionType.Update))
        Dim list = Program.Triggers(_my).Where(Function(x) x.Table.Equals(tbl, StringComparison.OrdinalIgnoreCase) AndAlso
                                                   x.Body.TriggerActions.Any(Function(a) a.TriggerActionType = kind)).ToList()
        If list.Count = 0 OrElse _firing.Contains(tbl, StringComparer.OrdinalIgnoreCase) Then
            Exec("DELETE FROM " & ins) : Exec("DELETE FROM " & del)
            Return
        End If
        If _firing.Count >= 32 Then Throw New SqlErr(217, "Maximum stored procedure, function, trigger, or view nesting level exceeded (limit 32).")
        Dim depth = _firing.Count
        If depth > 0 Then Exec("ALTER TABLE inserted RENAME TO `__inserted_" & depth & "`") : Exec("ALTER TABLE deleted RENAME TO `__deleted_" & depth & "`")
        Exec("CREATE TEMPORARY TABLE inserted AS SELECT * FROM " & ins)
        Exec("CREATE TEMPORARY TABLE deleted AS SELECT * FROM " & del)
        Exec("DELETE FROM " & ins) : Exec("DELETE FROM " & del)
        _firing.Add(tbl)
        Dim saved = _scope, savedNoCount = _noCount, savedRows = _rowCount
        _procDepth += 1
        Try
            For Each tr In list
                _scope = New Scope()
                Try
                    ExecList(tr.Body.StatementList, tr.Definition)
                Catch ex As ReturnSignal
                End Try
            Next
        Finally
            _scope = saved : _noCount = savedNoCount : _rowCount = savedRows
            _procDepth -= 1
            _firing.RemoveAt(depth)
            Exec("DROP TEMPORARY TABLE IF EXISTS inserted") : Exec("DROP TEMPORARY TABLE IF EXISTS deleted")
            If depth > 0 Then Exec("ALTER TABLE `__inserted_" & depth & "` RENAME TO inserted") : Exec("ALTER TABLE `__deleted_" & depth & "` RENAME TO deleted")
        End Try
    End Sub

    Private Sub RunMaria(sql As String, head As String)
        Log("  maria: " & sql)
        Dim tm = TempRx.Match(sql)
        If tm.Success Then
            If tm.Groups(1).Value.Equals("CREATE", StringComparison.OrdinalIgnoreCase) Then _temps.Add(tm.Groups(4).Value) Else _temps.Remove(tm.Groups(4).Value)
        End If
        Using cmd As New MySqlCommand(sql, _my)
            cmd.CommandTimeout = 0
            Using rd = cmd.ExecuteReader()
                Do
                    If rd.FieldCount > 0 Then
                        Dim cols = MapColumns(rd)
                        Dim rows As New List(Of Object())
                        If Not _fmtOnly Then
                            While rd.Read()
                                Dim vals(cols.Count - 1) As Object
                                rd.GetValues(vals)
                                rows.Add(vals)
                            End While
                        End If
                        ' an expression of MariaDB's BIGINT (COUNT(*) …) is int, as on SQL Server, while its values fit
                        For i = 0 To cols.Count - 1
                            Dim ci = i
                            If cols(i).Kind = "int" AndAlso cols(i).Wide AndAlso rows.Any(Function(r) Not TypeOf r(ci) Is DBNull AndAlso (Convert.ToDecimal(r(ci)) > Integer.MaxValue OrElse Convert.ToDecimal(r(ci)) < Integer.MinValue)) Then cols(i).Kind = "bigint"
                        Next
                        _w.ColMetadata(cols, _browse)
                        For Each vals In rows
                            _w.Row(cols, vals)
                        Next
                        Dim n = CLng(rows.Count)
                        _rowCount = n
                        WriteDone(&HC1, n, True)
                    Else
                        Dim n = Math.Max(0, rd.RecordsAffected)
                        _rowCount = n
                        Dim cc = If(head = "INSERT", &HC3, If(head = "UPDATE", &HC5, If(head = "DELETE", &HC4, 0)))
                        WriteDone(cc, n, cc <> 0)
                    End If
                Loop While rd.NextResult()
            End Using
        End Using
    End Sub

    Private Shared Function MapColumns(rd As MySqlDataReader) As List(Of TdsColumn)
        Dim r As New List(Of TdsColumn)
        For Each dc In rd.GetColumnSchema()
            Dim c As New TdsColumn()
            c.Name = dc.ColumnName
            c.BaseTable = dc.BaseTableName
            c.BaseColumn = dc.BaseColumnName
            c.Key = dc.IsKey.GetValueOrDefault()
            c.Identity = dc.IsAutoIncrement.GetValueOrDefault()
            c.Nullable = dc.AllowDBNull.GetValueOrDefault(True)
            Dim t = dc.DataType
            Dim tn = If(dc.DataTypeName, "").ToUpperInvariant()
            Dim size = dc.ColumnSize.GetValueOrDefault(-1)
            If t Is GetType(Boolean) Then
                c.Kind = "bit"
            ElseIf t Is GetType(Byte) OrElse t Is GetType(SByte) Then
                c.Kind = "tinyint"
            ElseIf t Is GetType(Short) Then
                c.Kind = "smallint"
            ElseIf t Is GetType(UShort) OrElse t Is GetType(Integer) Then
                c.Kind = "int"
            ElseIf t Is GetType(UInteger) OrElse t Is GetType(ULong) Then
                c.Kind = "bigint"
            ElseIf t Is GetType(Long) Then
                c.Kind = If(String.IsNullOrEmpty(c.BaseTable), "int", "bigint")
                c.Wide = True
            ElseIf t Is GetType(Single) Then
                c.Kind = "real"
            ElseIf t Is GetType(Double) Then
                c.Kind = "float"
            ElseIf t Is GetType(Decimal) Then
                c.Kind = "decimal"
                c.Precision = Math.Max(1, Math.Min(38, dc.NumericPrecision.GetValueOrDefault(38)))
                c.Scale = Math.Max(0, Math.Min(c.Precision, dc.NumericScale.GetValueOrDefault(0)))
                If c.Precision > 38 OrElse c.Precision < c.Scale Then c.Precision = 38
            ElseIf t Is GetType(DateTime) OrElse t Is GetType(DateTimeOffset) OrElse t Is GetType(DateOnly) Then
                c.Kind = "datetime"
            ElseIf t Is GetType(Guid) Then
                c.Kind = "guid"
            ElseIf t Is GetType(Byte()) Then
                c.Kind = "varbinary" : c.Size = If(size <= 0 OrElse size > 8000, -1, size)
            Else
                c.Kind = "nvarchar"
                c.Size = If(size <= 0 OrElse size > 4000, -1, size)
            End If
            r.Add(c)
        Next
        ' no primary key in the result: a unique key serves (as SQL Server's browse mode does)
        If Not r.Any(Function(x) x.Key) Then
            Dim i = 0
            For Each dc In rd.GetColumnSchema()
                If dc.IsUnique.GetValueOrDefault() Then r(i).Key = True
                i += 1
            Next
        End If
        Return r
    End Function

    ' ---------------- ITranslateContext ----------------
    Public Function TryGetVariable(name As String, ByRef value As Object) As Boolean Implements ITranslateContext.TryGetVariable
        Return _scope.Vars.TryGetValue(name, value)
    End Function

    Public Function GlobalVariable(name As String) As String Implements ITranslateContext.GlobalVariable
        Select Case name.ToUpperInvariant()
            Case "IDENTITY" : Return "CAST(LAST_INSERT_ID() AS DECIMAL(38,0))"
            Case "ROWCOUNT" : Return _rowCount.ToString()
            Case "TRANCOUNT" : Return _tranCount.ToString()
            Case "ERROR" : Return "0"
            Case "VERSION" : Return "'Microsoft SQL Server 2019 (stand-in over MariaDB)'"
            Case "SERVERNAME" : Return "'SQLSTANDIN'"
            Case "SPID" : Return "CONNECTION_ID()"
            Case "FETCH_STATUS" : Return "-1"
            Case "LANGUAGE" : Return "'us_english'"
            Case "DATEFIRST" : Return "7"
            Case Else : Return "NULL"
        End Select
    End Function

    Private ReadOnly _temps As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
    Private Shared ReadOnly TempRx As New Regex("^(CREATE|DROP) TEMPORARY TABLE (IF (NOT )?EXISTS )?`(#[^`]+)`", RegexOptions.IgnoreCase)

    Public Function IsBitColumn(name As String) As Boolean Implements ITranslateContext.IsBitColumn
        Return Program.BitColumns(_my).Contains(name)
    End Function

    Public Function TempTableExists(name As String) As Boolean Implements ITranslateContext.TempTableExists
        Return _temps.Contains(name)
    End Function

    Public Function IsStringColumn(name As String) As Boolean Implements ITranslateContext.IsStringColumn
        Return Program.StringColumns(_my).Contains(name)
    End Function

    Public Property LastError As String Implements ITranslateContext.LastError
        Get
            Return _lastError
        End Get
        Set(value As String)
            _lastError = value
        End Set
    End Property
End Class
