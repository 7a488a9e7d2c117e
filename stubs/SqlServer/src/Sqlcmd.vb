' Stand-in for SQL Server's sqlcmd: sends a script through the SQL Server stand-in (or any TDS server) with SqlClient.
'   sqlcmd -S 127.0.0.1,1433 -U sa -P pass -d Database -i a.sql[,b.sql] [-o out.txt] [-Q "query"] [-b] [-v name=value]
' GO lines end batches (GO n repeats one); :setvar and $(name) work as in sqlcmd; other :commands are skipped.
Imports System.Data
Imports System.Data.SqlClient
Imports System.IO
Imports System.Text.RegularExpressions

Public Module Sqlcmd
    Public Function Run(args As String()) As Integer
        Dim server As String = Environment.GetEnvironmentVariable("SQLCMDSERVER"), user = "sa", pass = "", db = "master"
        Dim inputs As New List(Of String), outFile As String = Nothing, query As String = Nothing, abortOnError = False
        Dim vars As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase)
        Dim i = 0
        While i < args.Length
            Dim a = args(i)
            Dim val = Function() As String
                          i += 1
                          Return If(i < args.Length, args(i), "")
                      End Function
            Select Case a
                Case "-S" : server = val()
                Case "-U" : user = val()
                Case "-P" : pass = val()
                Case "-d" : db = val()
                Case "-i" : inputs.AddRange(val().Split(","c))
                Case "-o" : outFile = val()
                Case "-Q", "-q" : query = val()
                Case "-b" : abortOnError = True
                Case "-v"
                    Dim kv = val().Split({"="c}, 2)
                    vars(kv(0)) = If(kv.Length > 1, kv(1).Trim(""""c), "")
                ' -E does nothing here; the login always uses -U and -P, where sqlcmd's -E means
                ' Windows authentication.
                Case "-E", "-I", "-x", "-X", "-r", "-e", "-C", "-N" ' switches without values
                Case "-h", "-s", "-w", "-W", "-t", "-l", "-f", "-a", "-c", "-H", "-m", "-V", "-y", "-Y", "-A"
                    ' These values are read and dropped, so -h, -s, -w and the rest never change
                    ' the output, unlike in sqlcmd.
                    If a <> "-W" AndAlso a <> "-A" Then val()
                Case Else
                    If a.StartsWith("-") AndAlso a.Length > 2 Then
                        ' -Sserver style
                        Dim rest = a.Substring(2)
                        Select Case a.Substring(0, 2)
                            Case "-S" : server = rest
                            Case "-U" : user = rest
                            Case "-P" : pass = rest
                            Case "-d" : db = rest
                            Case "-i" : inputs.AddRange(rest.Split(","c))
                            Case "-o" : outFile = rest
                            Case "-Q", "-q" : query = rest
                        End Select
                    End If
            End Select
            i += 1
        End While
        Dim port = If(Environment.GetEnvironmentVariable("SQL_PORT"), "1433")
        Dim host = "127.0.0.1"
        If Not String.IsNullOrEmpty(server) Then
            server = server.Replace("tcp:", "")
            Dim parts = server.Split(","c)
            If parts.Length > 1 Then port = parts(1)
            ' every name (., (local), localhost, a machine name, an instance) means the stand-in on this machine
        End If
        Dim output As TextWriter = If(outFile Is Nothing, Console.Out, New StreamWriter(LocalPath(outFile), False, New UTF8Encoding(False)))
        Dim failed = False
        Try
            Dim cs = "Data Source=" & host & "," & port & ";Initial Catalog=" & db & ";User ID=" & user & ";Password=" & pass & ";Pooling=false;Encrypt=false;Connect Timeout=30"
            Using c As New SqlConnection(cs)
                AddHandler c.InfoMessage, Sub(s, e) output.WriteLine(e.Message)
                c.Open()
                Dim scripts As New List(Of String)
                If query IsNot Nothing Then scripts.Add(query)
                For Each f In inputs
                    scripts.Add(File.ReadAllText(LocalPath(f)))
                Next
                For Each script In scripts
                    For Each b In Batches(script, vars)
                        For n = 1 To b.Item2
                            Try
                                RunBatch(c, b.Item1, output)
                            Catch ex As SqlException
                                For Each er As SqlError In ex.Errors
                                    ' sqlcmd puts a Server part between State and Line in this
                                    ' header; it is left out here.
                                    output.WriteLine("Msg " & er.Number & ", Level " & er.Class & ", State " & er.State & ", Line " & er.LineNumber)
                                    output.WriteLine(er.Message)
                                Next
                                If outFile IsNot Nothing Then Console.Error.WriteLine(ex.Message)
                                failed = True
                                If abortOnError Then Return 1
                            End Try
                        Next
                    Next
                Next
            End Using
        Catch ex As Exception
            Console.Error.WriteLine("Sqlcmd: Error: " & ex.Message)
            Return 1
        Finally
            output.Flush()
            If outFile IsNot Nothing Then output.Dispose()
        End Try
        Return 0
    End Function

    ' A Windows path (C:\app\x.sql, /app\x.sql) as a path here, when it is not one already.
    Private Function LocalPath(p As String) As String
        p = p.Trim().Trim(""""c)
        If File.Exists(p) OrElse Not p.Contains("\"c) Then Return p
        Dim s = p.Replace("\"c, "/"c)
        If s.Length >= 2 AndAlso s(1) = ":"c Then s = s.Substring(2)
        Return s
    End Function

    Private Function Batches(script As String, vars As Dictionary(Of String, String)) As List(Of (String, Integer))
        Dim r As New List(Of (String, Integer))
        Dim sb As New StringBuilder()
        Dim goRx As New Regex("^\s*GO\s*(\d+)?\s*(--.*)?$", RegexOptions.IgnoreCase)
        Dim setRx As New Regex("^\s*:setvar\s+(\w+)\s+""?(.*?)""?\s*$", RegexOptions.IgnoreCase)
        For Each raw In script.Replace(vbCrLf, vbLf).Split(ControlChars.Lf)
            Dim m = goRx.Match(raw)
            If m.Success Then
                If sb.ToString().Trim() <> "" Then r.Add((sb.ToString(), If(m.Groups(1).Success, CInt(m.Groups(1).Value), 1)))
                sb.Clear()
                Continue For
            End If
            Dim sv = setRx.Match(raw)
            If sv.Success Then vars(sv.Groups(1).Value) = sv.Groups(2).Value : Continue For
            If raw.TrimStart().StartsWith(":") Then Continue For
            ' An unknown $(name) stays as written, where sqlcmd stops with a variable-not-defined
            ' error.
            Dim line = Regex.Replace(raw, "\$\((\w+)\)", Function(x) If(vars.ContainsKey(x.Groups(1).Value), vars(x.Groups(1).Value), If(Environment.GetEnvironmentVariable(x.Groups(1).Value), x.Value)))
            sb.AppendLine(line)
        Next
        If sb.ToString().Trim() <> "" Then r.Add((sb.ToString(), 1))
        Return r
    End Function

    Private Sub RunBatch(c As SqlConnection, sql As String, output As TextWriter)
        Using cmd As New SqlCommand(sql, c)
            cmd.CommandTimeout = 0
            Using rd = cmd.ExecuteReader()
                Do
                    If rd.FieldCount > 0 Then
                        Dim names = Enumerable.Range(0, rd.FieldCount).Select(Function(x) rd.GetName(x))
                        ' Tab-separated header and no dashed underline row, unlike sqlcmd's padded
                        ' columns.
                        output.WriteLine(String.Join(vbTab, names))
                        Dim n = 0
                        While rd.Read()
                            output.WriteLine(String.Join(vbTab, Enumerable.Range(0, rd.FieldCount).Select(Function(x) If(rd.IsDBNull(x), "NULL", Convert.ToString(rd.GetValue(x), Globalization.CultureInfo.InvariantCulture)))))
                            n += 1
                        End While
                        ' Always plural: one row gives (1 rows affected), where sqlcmd writes (1
                        ' row affected).
                        output.WriteLine("(" & n & " rows affected)")
                    End If
                Loop While rd.NextResult()
                If rd.RecordsAffected > 0 Then output.WriteLine("(" & rd.RecordsAffected & " rows affected)")
            End Using
        End Using
    End Sub
End Module
