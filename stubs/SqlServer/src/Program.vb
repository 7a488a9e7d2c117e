' Stand-in for SQL Server: a TDS listener on 127.0.0.1 that runs its clients' T-SQL on MariaDB.
'   dotnet SqlServer.dll                 listen (settings below)
'   dotnet SqlServer.dll sqlcmd [args]   the sqlcmd stand-in (see Sqlcmd.vb)
' Settings (environment): SQLSERVER_PORT (default 1433), SQLSERVER_MARIADB_SOCKET (MariaDB's socket; or
' SQLSERVER_MARIADB = a full MySqlConnector connection string), SQLSERVER_DATA (root for BACKUP files given as
' Windows paths), SQLSERVER_VERBOSE=1 (log every statement).
Imports System.Net
Imports System.Net.Sockets
Imports Microsoft.SqlServer.TransactSql.ScriptDom
Imports MySqlConnector

''' <summary>
''' Accepts TDS clients on the loopback address only and serves each one on its own background
''' thread. SQL Server, by contrast, can listen on any configured address. Every MariaDB connection
''' comes from OpenMaria, with the same appended options and session sql_mode. At start the master,
''' tempdb, model and msdb databases are created as empty MariaDB databases. Column sets and trigger
''' lists are cached per database, and all of them go stale together whenever InvalidateSchema bumps
''' the shared version number.
''' </summary>
Public Module Program
    Public Verbose As Boolean
    Private _maria As String
    Private _schemaVersion As Integer
    Private ReadOnly _stringCols As New Dictionary(Of String, (Integer, HashSet(Of String)))(StringComparer.OrdinalIgnoreCase)
    Private ReadOnly _bitCols As New Dictionary(Of String, (Integer, HashSet(Of String)))(StringComparer.OrdinalIgnoreCase)

    Function Main(args As String()) As Integer
        If args.Length > 0 AndAlso args(0).Equals("sqlcmd", StringComparison.OrdinalIgnoreCase) Then Return Sqlcmd.Run(args.Skip(1).ToArray())
        Dim port = CInt(Val(If(Environment.GetEnvironmentVariable("SQLSERVER_PORT"), "1433")))
        Verbose = Environment.GetEnvironmentVariable("SQLSERVER_VERBOSE") = "1"
        _maria = Environment.GetEnvironmentVariable("SQLSERVER_MARIADB")
        If String.IsNullOrEmpty(_maria) Then
            Dim sock = If(Environment.GetEnvironmentVariable("SQLSERVER_MARIADB_SOCKET"), "/run/mysqld/mysqld.sock")
            _maria = "Server=" & sock & ";Protocol=Unix;User ID=root"
        End If
        _maria &= ";AllowUserVariables=true;UseAffectedRows=false;TreatTinyAsBoolean=true;ConvertZeroDateTime=true;DefaultCommandTimeout=0;Pooling=false;CharacterSet=utf8mb4;GuidFormat=Char36;IgnoreCommandTransaction=true"
        ' the system databases always exist, as on SQL Server
        Using c = OpenMaria(Nothing)
            Using cmd As New MySqlCommand("CREATE DATABASE IF NOT EXISTS `master`; CREATE DATABASE IF NOT EXISTS `tempdb`; CREATE DATABASE IF NOT EXISTS `model`; CREATE DATABASE IF NOT EXISTS `msdb`", c)
                cmd.ExecuteNonQuery()
            End Using
            Using cmd As New MySqlCommand(Translator.BitFunctionDef, c)
                cmd.ExecuteNonQuery()
            End Using
        End Using
        Dim l As New TcpListener(IPAddress.Loopback, port)
        l.Start()
        Console.WriteLine("SQL Server stand-in listening on 127.0.0.1," & port)
        Do
            Dim c = l.AcceptTcpClient()
            Dim s As New Session(c)
            Dim t As New Threading.Thread(AddressOf s.Run) With {.IsBackground = True}
            t.Start()
        Loop
    End Function

    Public Function OpenMaria(db As String) As MySqlConnection
        Dim c As New MySqlConnection(_maria & If(String.IsNullOrEmpty(db), "", ";Database=" & db))
        c.Open()
        Using cmd As New MySqlCommand("SET SESSION sql_mode = 'NO_BACKSLASH_ESCAPES,NO_ENGINE_SUBSTITUTION', SESSION max_sp_recursion_depth = 10", c)
            cmd.ExecuteNonQuery()
        End Using
        Return c
    End Function

    ''' <summary>Each database keeps its procedures' and functions' T-SQL text in __tsql_modules.</summary>
    Public Sub EnsureModules(c As MySqlConnection)
        Using cmd As New MySqlCommand("CREATE TABLE IF NOT EXISTS " & Catalog.Modules & " (name VARCHAR(128) PRIMARY KEY, type CHAR(2), definition LONGTEXT, created DATETIME)", c)
            cmd.ExecuteNonQuery()
        End Using
    End Sub

    Public Sub InvalidateSchema()
        Threading.Interlocked.Increment(_schemaVersion)
    End Sub

    ''' <summary>Names of the current database's text columns (to tell string + string from number + number).</summary>
    Public Function StringColumns(c As MySqlConnection) As HashSet(Of String)
        Return ColumnSet(c, _stringCols, "DATA_TYPE IN ('char','varchar','text','tinytext','mediumtext','longtext')")
    End Function

    ''' <summary>Names of the current database's bit columns (TINYINT(1)).</summary>
    Public Function BitColumns(c As MySqlConnection) As HashSet(Of String)
        Return ColumnSet(c, _bitCols, "COLUMN_TYPE LIKE 'tinyint(1)%'")
    End Function

    Private Function ColumnSet(c As MySqlConnection, cache As Dictionary(Of String, (Integer, HashSet(Of String))), cond As String) As HashSet(Of String)
        Dim db = c.Database
        SyncLock cache
            Dim e As (Integer, HashSet(Of String)) = Nothing
            If cache.TryGetValue(If(db, ""), e) AndAlso e.Item1 = _schemaVersion Then Return e.Item2
        End SyncLock
        Dim h As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase)
        Dim v = _schemaVersion
        Using cmd As New MySqlCommand("SELECT DISTINCT COLUMN_NAME FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE() AND " & cond, c)
            Using rd = cmd.ExecuteReader()
                While rd.Read() : h.Add(rd.GetString(0)) : End While
            End Using
        End Using
        SyncLock cache
            cache(If(db, "")) = (v, h)
        End SyncLock
        Return h
    End Function

    Public Class TriggerDef
        Public Table As String
        Public Definition As String
        Public Body As TriggerStatementBody
    End Class

    Private ReadOnly _triggers As New Dictionary(Of String, (Integer, List(Of TriggerDef)))(StringComparer.OrdinalIgnoreCase)

    ''' <summary>The current database's triggers (kept as T-SQL in __tsql_modules, type TR), parsed, in name order.</summary>
    Public Function Triggers(c As MySqlConnection) As List(Of TriggerDef)
        Dim db = If(c.Database, "")
        SyncLock _triggers
            Dim e As (Integer, List(Of TriggerDef)) = Nothing
            If _triggers.TryGetValue(db, e) AndAlso e.Item1 = _schemaVersion Then Return e.Item2
        End SyncLock
        Dim v = _schemaVersion
        Dim l As New List(Of TriggerDef)
        Using cmd As New MySqlCommand("SELECT definition FROM " & Catalog.Modules & " WHERE type = 'TR' ORDER BY name", c)
            Using rd = cmd.ExecuteReader()
                While rd.Read()
                    Dim errs As IList(Of ParseError) = Nothing
                    Dim sc = TryCast(New TSql160Parser(True).Parse(New IO.StringReader(rd.GetString(0)), errs), TSqlScript)
                    Dim b = CType(sc.Batches(0).Statements(0), TriggerStatementBody)
                    l.Add(New TriggerDef With {.Table = b.TriggerObject.Name.BaseIdentifier.Value, .Definition = rd.GetString(0), .Body = b})
                End While
            End Using
        End Using
        SyncLock _triggers
            _triggers(db) = (v, l)
        End SyncLock
        Return l
    End Function

    ''' <summary>A path as the client gave it (C:\Backup\x.bak) as a path on this machine.</summary>
    Public Function MapPath(p As String) As String
        Dim s = p.Replace("\"c, "/"c)
        If s.Length >= 2 AndAlso s(1) = ":"c Then
            Dim root = If(Environment.GetEnvironmentVariable("SQLSERVER_DATA"), IO.Path.Combine(IO.Path.GetTempPath(), "sqlserver-standin"))
            ' A drive-letter path such as C:\Backup\x.bak lands under the data root as
            ' c/Backup/x.bak. Unlike on SQL Server, the file is not written to the Windows path
            ' the client named.
            s = IO.Path.Combine(root, Char.ToLowerInvariant(s(0)).ToString(), s.Substring(2).TrimStart("/"c))
        End If
        Return IO.Path.GetFullPath(s)
    End Function

    ''' <summary>Runs mariadb-dump / mariadb against the same server (for BACKUP and RESTORE DATABASE).</summary>
    Public Sub RunTool(tool As String, args As String, outFile As String, inFile As String)
        Dim b As New MySqlConnectionStringBuilder(_maria)
        Dim conn = If(b.ConnectionProtocol = MySqlConnectionProtocol.UnixSocket, "--socket=" & b.Server, "--host=" & b.Server & " --port=" & b.Port)
        Dim psi As New ProcessStartInfo(tool, conn & " -u" & b.UserID & If(String.IsNullOrEmpty(b.Password), "", " -p" & b.Password) & " " & args)
        psi.UseShellExecute = False
        psi.RedirectStandardOutput = outFile IsNot Nothing
        psi.RedirectStandardInput = inFile IsNot Nothing
        psi.RedirectStandardError = True
        Using p = Process.Start(psi)
            If inFile IsNot Nothing Then
                Using f = IO.File.OpenRead(inFile)
                    f.CopyTo(p.StandardInput.BaseStream)
                End Using
                p.StandardInput.Close()
            End If
            If outFile IsNot Nothing Then
                Using f = IO.File.Create(outFile)
                    p.StandardOutput.BaseStream.CopyTo(f)
                End Using
            End If
            Dim err = p.StandardError.ReadToEnd()
            p.WaitForExit()
            If p.ExitCode <> 0 Then Throw New SqlErr(3013, tool & " failed: " & err)
        End Using
    End Sub
End Module

