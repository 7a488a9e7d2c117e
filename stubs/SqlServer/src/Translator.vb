' Stand-in for SQL Server: turns one T-SQL statement (or expression) into MariaDB SQL, token by token.
Imports System.Globalization

''' <summary>The value of a table variable (DECLARE @t TABLE): a temporary table named after it.</summary>
Public Class TableVariable
End Class

Public Class Tok
    Public Kind As Char   ' W word, Q quoted name, S string, N number, V @variable, O operator/punctuation
    Public Text As String
    Public Sub New(k As Char, t As String)
        Kind = k : Text = t
    End Sub
    Public Function IsW(ParamArray words As String()) As Boolean
        If Kind <> "W"c Then Return False
        For Each w In words
            If String.Equals(Text, w, StringComparison.OrdinalIgnoreCase) Then Return True
        Next
        Return False
    End Function
    Public Function IsO(s As String) As Boolean
        Return Kind = "O"c AndAlso Text = s
    End Function
    Public Overrides Function ToString() As String
        Return Kind & ":" & Text
    End Function
End Class

''' <summary>What the translator needs from the session: variables, temp tables, string columns.</summary>
Public Interface ITranslateContext
    Function TryGetVariable(name As String, ByRef value As Object) As Boolean
    Function GlobalVariable(name As String) As String
    Function IsStringColumn(name As String) As Boolean
    Function TempTableExists(name As String) As Boolean
    Function IsBitColumn(name As String) As Boolean
    Property LastError As String
End Interface

Public Class Translator
    Private ReadOnly Ctx As ITranslateContext
    Public Sub New(c As ITranslateContext)
        Ctx = c
    End Sub

    Private Shared ReadOnly Keywords As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "select", "from", "where", "and", "or", "not", "in", "is", "null", "as", "on", "join", "inner", "left", "right", "outer", "full", "cross",
        "group", "order", "by", "having", "union", "all", "distinct", "case", "when", "then", "else", "end", "insert", "into", "values", "update",
        "set", "delete", "exists", "between", "like", "top", "with", "asc", "desc", "over", "partition", "create", "table", "view", "drop", "alter",
        "index", "primary", "key", "foreign", "references", "constraint", "default", "unique", "check", "add", "column", "if", "begin", "return",
        "except", "intersect", "escape", "percent", "ties", "offset", "fetch", "next", "rows", "only", "collate", "apply", "for", "identity", "clustered", "nonclustered", "truncate"}

    Private Shared ReadOnly MariaReserved As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "interval", "div", "mod", "rows", "range", "limit", "keys", "read", "write", "change", "lines", "lock", "long", "show", "condition", "match",
        "release", "usage", "dual", "force", "load", "out", "leave", "loop", "repeat", "signal", "separator", "spatial", "explain", "analyze", "ignore",
        "natural", "rename", "optimize", "purge", "starting", "terminated", "trailing", "leading", "both", "unsigned", "zerofill", "regexp", "rlike",
        "xor", "accessible", "before", "int1", "int2", "int3", "int4", "int8", "iterate", "kill", "linear", "mediumint", "modifies", "outfile", "reads",
        "require", "resignal", "sensitive", "sql_big_result", "straight_join", "undo", "unlock", "utc_date", "utc_time", "varcharacter"}

    Private Shared ReadOnly StringFuncs As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {
        "ltrim", "rtrim", "trim", "upper", "lower", "substring", "left", "right", "replace", "concat", "str", "char", "nchar", "format", "space",
        "replicate", "reverse", "stuff", "quotename", "newid", "db_name", "host_name", "suser_sname", "datename", "string_agg", "concat_ws"}

    Private Shared ReadOnly CharTypes As New HashSet(Of String)(StringComparer.OrdinalIgnoreCase) From {"char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname", "xml"}

    ' ---------------- Tokens ----------------
    Public Shared Function Tokenize(s As String) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = 0
        Dim n = s.Length
        While i < n
            Dim c = s(i)
            If Char.IsWhiteSpace(c) Then i += 1 : Continue While
            If c = "-"c AndAlso i + 1 < n AndAlso s(i + 1) = "-"c Then
                While i < n AndAlso s(i) <> ControlChars.Lf : i += 1 : End While
                Continue While
            End If
            If c = "/"c AndAlso i + 1 < n AndAlso s(i + 1) = "*"c Then
                Dim e = s.IndexOf("*/", i + 2, StringComparison.Ordinal)
                i = If(e < 0, n, e + 2) : Continue While
            End If
            If c = "'"c OrElse ((c = "N"c OrElse c = "n"c) AndAlso i + 1 < n AndAlso s(i + 1) = "'"c) Then
                If c <> "'"c Then i += 1
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If s(i) = "'"c Then
                        If i + 1 < n AndAlso s(i + 1) = "'"c Then sb.Append("'"c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                r.Add(New Tok("S"c, sb.ToString())) : Continue While
            End If
            If c = "["c Then
                Dim sb As New StringBuilder()
                i += 1
                While i < n
                    If s(i) = "]"c Then
                        If i + 1 < n AndAlso s(i + 1) = "]"c Then sb.Append("]"c) : i += 2 : Continue While
                        i += 1 : Exit While
                    End If
                    sb.Append(s(i)) : i += 1
                End While
                r.Add(New Tok("Q"c, sb.ToString())) : Continue While
            End If
            If c = """"c OrElse c = "`"c Then
                Dim e = s.IndexOf(c, i + 1)
                If e < 0 Then e = n
                r.Add(New Tok("Q"c, s.Substring(i + 1, e - i - 1))) : i = e + 1 : Continue While
            End If
            If Char.IsDigit(c) OrElse (c = "."c AndAlso i + 1 < n AndAlso Char.IsDigit(s(i + 1))) Then
                Dim st = i
                If c = "0"c AndAlso i + 1 < n AndAlso (s(i + 1) = "x"c OrElse s(i + 1) = "X"c) Then
                    i += 2
                    While i < n AndAlso Uri.IsHexDigit(s(i)) : i += 1 : End While
                    r.Add(New Tok("N"c, s.Substring(st, i - st))) : Continue While
                End If
                While i < n AndAlso (Char.IsDigit(s(i)) OrElse s(i) = "."c) : i += 1 : End While
                If i < n AndAlso (s(i) = "e"c OrElse s(i) = "E"c) AndAlso i + 1 < n AndAlso (Char.IsDigit(s(i + 1)) OrElse s(i + 1) = "-"c OrElse s(i + 1) = "+"c) Then
                    i += 2
                    While i < n AndAlso Char.IsDigit(s(i)) : i += 1 : End While
                End If
                r.Add(New Tok("N"c, s.Substring(st, i - st))) : Continue While
            End If
            If Char.IsLetter(c) OrElse c = "_"c OrElse c = "@"c OrElse c = "#"c Then
                Dim st = i
                i += 1
                While i < n AndAlso (Char.IsLetterOrDigit(s(i)) OrElse s(i) = "_"c OrElse s(i) = "@"c OrElse s(i) = "#"c OrElse s(i) = "$"c) : i += 1 : End While
                Dim w = s.Substring(st, i - st)
                r.Add(New Tok(If(c = "@"c, "V"c, "W"c), w)) : Continue While
            End If
            Dim two = If(i + 1 < n, s.Substring(i, 2), "")
            If two = "<>" OrElse two = "!=" OrElse two = ">=" OrElse two = "<=" OrElse two = "!<" OrElse two = "!>" OrElse two = "+=" OrElse two = "-=" OrElse two = "::" Then
                r.Add(New Tok("O"c, two)) : i += 2 : Continue While
            End If
            r.Add(New Tok("O"c, c.ToString())) : i += 1
        End While
        Return r
    End Function

    Public Shared Function Quote(s As String) As String
        Return "'" & s.Replace("'", "''") & "'"
    End Function
    Public Shared Function QName(s As String) As String
        Return "`" & s.Replace("`", "``") & "`"
    End Function

    ''' <summary>A value as a MariaDB literal.</summary>
    Public Shared Function Literal(v As Object) As String
        If v Is Nothing OrElse TypeOf v Is DBNull Then Return "NULL"
        Select Case True
            Case TypeOf v Is String : Return Quote(CStr(v))
            Case TypeOf v Is Boolean : Return If(CBool(v), "1", "0")
            Case TypeOf v Is DateTime : Return "TIMESTAMP'" & CDate(v).ToString("yyyy-MM-dd HH:mm:ss.ffffff", CultureInfo.InvariantCulture) & "'"
            Case TypeOf v Is TimeSpan : Return "'" & CType(v, TimeSpan).ToString("c", CultureInfo.InvariantCulture) & "'"
            Case TypeOf v Is Byte()
                Dim b = CType(v, Byte())
                Return If(b.Length = 0, "''", "X'" & Convert.ToHexString(b) & "'")
            Case TypeOf v Is Guid : Return Quote(v.ToString())
            Case TypeOf v Is Double OrElse TypeOf v Is Single
                Dim r = Convert.ToDouble(v).ToString("R", CultureInfo.InvariantCulture)
                Return If(r.Contains("E") OrElse r.Contains("N") OrElse r.Contains("I"), r, r & "E0")
            Case Else : Return Convert.ToString(v, CultureInfo.InvariantCulture)
        End Select
    End Function

    ' ---------------- Type names ----------------
    ''' <summary>A T-SQL column type as a MariaDB column type. longText: nvarchar(n>64) as TEXT (row size fallback).</summary>
    Public Shared Function ColumnType(name As String, args As List(Of String), Optional longText As Boolean = False) As String
        Dim a0 = If(args IsNot Nothing AndAlso args.Count > 0, args(0).Trim(), "")
        Dim isMax = a0.Equals("max", StringComparison.OrdinalIgnoreCase)
        Select Case name.ToLowerInvariant()
            Case "bit" : Return "TINYINT(1)"
            Case "tinyint" : Return "TINYINT UNSIGNED"
            Case "smallint", "int", "bigint" : Return name.ToUpperInvariant()
            Case "integer" : Return "INT"
            Case "decimal", "numeric", "dec"
                If args Is Nothing OrElse args.Count = 0 Then Return "DECIMAL(18,0)"
                Return "DECIMAL(" & String.Join(",", args) & ")"
            Case "money" : Return "DECIMAL(19,4)"
            Case "smallmoney" : Return "DECIMAL(10,4)"
            Case "float" : Return "DOUBLE"
            Case "real" : Return "FLOAT"
            ' datetime2 and datetimeoffset both become plain DATETIME, which in MariaDB keeps no
            ' fractional seconds unless a precision is given. Sub-second parts and any time-zone
            ' offset are therefore dropped, whereas SQL Server keeps fractions for datetime and
            ' datetime2 and keeps the offset for datetimeoffset.
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset" : Return "DATETIME"
            Case "date" : Return "DATE"
            Case "time" : Return "TIME"
            Case "char", "nchar"
                Return "CHAR(" & If(a0 = "", "1", a0) & ")"
            Case "varchar", "nvarchar"
                If isMax Then Return "LONGTEXT"
                Dim n = If(a0 = "", 1, CInt(Val(a0)))
                If longText AndAlso n > 64 Then Return "TEXT"
                If n > 16000 Then Return "LONGTEXT"
                Return "VARCHAR(" & n & ")"
            Case "text", "ntext", "xml", "sql_variant" : Return "LONGTEXT"
            Case "sysname" : Return "VARCHAR(128)"
            Case "varbinary"
                If isMax OrElse a0 = "" Then Return "LONGBLOB"
                Return "VARBINARY(" & a0 & ")"
            Case "binary" : Return "BINARY(" & If(a0 = "", "1", a0) & ")"
            Case "image" : Return "LONGBLOB"
            Case "uniqueidentifier" : Return "CHAR(36)"
            ' timestamp and rowversion become an ordinary BINARY(8) column that nothing fills,
            ' whereas SQL Server writes a new value into such a column on every insert and update.
            Case "timestamp", "rowversion" : Return "BINARY(8)"
            Case Else : Return name & If(args IsNot Nothing AndAlso args.Count > 0, "(" & String.Join(",", args) & ")", "")
        End Select
    End Function

    ''' <summary>CAST(x AS bit) / CONVERT(bit, x): a function of master (Program.Main creates it) that returns TINYINT(1).</summary>
    Public Const BitFunction = "`master`.`__bit`"
    Public Const BitFunctionDef = "CREATE FUNCTION IF NOT EXISTS " & BitFunction & "(x VARCHAR(100)) RETURNS TINYINT(1) DETERMINISTIC " &
        "RETURN CASE WHEN x IS NULL THEN NULL WHEN TRIM(x) = 'true' THEN 1 WHEN TRIM(x) = 'false' THEN 0 ELSE x + 0 <> 0 END"

    ''' <summary>A T-SQL type as the target of CAST.</summary>
    Public Shared Function CastType(name As String, args As List(Of String)) As String
        Dim a0 = If(args IsNot Nothing AndAlso args.Count > 0, args(0).Trim(), "")
        Select Case name.ToLowerInvariant()
            Case "char", "nchar", "varchar", "nvarchar", "text", "ntext", "sysname", "xml"
                ' A character CAST with no length, or with max, gives CHAR with no length, so
                ' nothing is cut. In SQL Server, CAST(x AS varchar) has a default length of 30, so
                ' a 40-character string comes back cut to 30 there.
                If a0 = "" OrElse a0.Equals("max", StringComparison.OrdinalIgnoreCase) Then Return "CHAR"
                Return "CHAR(" & a0 & ")"
            ' Every integer type maps to SIGNED with no range check, so CAST(300 AS tinyint) gives
            ' 300 here, while SQL Server raises an overflow error.
            Case "int", "integer", "smallint", "tinyint", "bigint", "bit" : Return "SIGNED"
            Case "decimal", "numeric", "dec"
                If args Is Nothing OrElse args.Count = 0 Then Return "DECIMAL(18,0)"
                Return "DECIMAL(" & String.Join(",", args) & ")"
            Case "money" : Return "DECIMAL(19,4)"
            Case "smallmoney" : Return "DECIMAL(10,4)"
            Case "float", "real" : Return "DOUBLE"
            Case "date" : Return "DATE"
            Case "time" : Return "TIME"
            Case "datetime", "smalldatetime", "datetime2", "datetimeoffset" : Return "DATETIME"
            Case "varbinary", "binary", "image" : Return "BINARY"
            Case "uniqueidentifier" : Return "CHAR(36)"
            Case Else : Return "CHAR"
        End Select
    End Function

    ' ---------------- Helpers over token ranges ----------------
    Private Shared Function Match(t As List(Of Tok), i As Integer, e As Integer) As Integer
        ' i at "(" (or CASE): index of the matching ")" (END)
        Dim d = 0
        If t(i).IsW("case") Then
            For j = i To e - 1
                If t(j).IsW("case") Then d += 1
                If t(j).IsW("end") Then d -= 1 : If d = 0 Then Return j
            Next
            Return e - 1
        End If
        For j = i To e - 1
            If t(j).IsO("(") Then d += 1
            If t(j).IsO(")") Then d -= 1 : If d = 0 Then Return j
        Next
        Return e - 1
    End Function

    ''' <summary>Splits [a,e) at depth-0 commas.</summary>
    Private Shared Function SplitArgs(t As List(Of Tok), a As Integer, e As Integer) As List(Of (Integer, Integer))
        Dim r As New List(Of (Integer, Integer))
        Dim d = 0, st = a
        For j = a To e - 1
            If t(j).IsO("(") Then d += 1
            If t(j).IsO(")") Then d -= 1
            If d = 0 AndAlso t(j).IsO(",") Then r.Add((st, j)) : st = j + 1
        Next
        If e > a OrElse r.Count > 0 Then r.Add((st, e))
        Return r
    End Function

    Private Shared Function RawText(t As List(Of Tok), a As Integer, e As Integer) As String
        Dim sb As New StringBuilder()
        For j = a To e - 1
            sb.Append(If(t(j).Kind = "S"c, Quote(t(j).Text), t(j).Text))
        Next
        Return sb.ToString()
    End Function

    ''' <summary>Reads a type name with optional (args) at i; returns index after it.</summary>
    Private Shared Function ReadType(t As List(Of Tok), i As Integer, e As Integer, ByRef name As String, ByRef args As List(Of String)) As Integer
        name = t(i).Text
        args = New List(Of String)
        i += 1
        If i < e AndAlso t(i).IsO("(") Then
            Dim m = Match(t, i, e)
            For Each a In SplitArgs(t, i + 1, m)
                args.Add(RawText(t, a.Item1, a.Item2))
            Next
            i = m + 1
        End If
        Return i
    End Function

    ' ---------------- Units: the pieces of an expression list ----------------
    Private Class Unit
        Public Text As String
        Public Operand As Boolean
        Public Stringy As Boolean
        Public Numeric As Boolean
        Public IsPlus As Boolean
        Public Sub New(s As String, Optional op As Boolean = True)
            Text = s : Operand = op
        End Sub
    End Class

    Public Function TranslateExpression(sql As String) As String
        Dim t = Tokenize(sql)
        Return Emit(t, 0, t.Count, Nothing)
    End Function

    ''' <summary>Translates tokens [a,e) (an expression list, a query or a statement part).</summary>
    Public Function Emit(t As List(Of Tok), a As Integer, e As Integer, Optional ByRef stringy As Boolean = False) As String
        Dim units As New List(Of Unit)
        Dim pendingLimit As String = Nothing
        Dim i = a
        While i < e
            Dim k = t(i)
            Select Case k.Kind
                Case "S"c
                    Dim u As Unit
                    If IsTrueFalse(k.Text) AndAlso units.Count >= 2 AndAlso (units.Last().Text = "=" OrElse units.Last().Text = "<>") AndAlso IsBitName(units(units.Count - 2).Text) Then
                        ' bit_column = 'True' / 'False'
                        u = New Unit(If(k.Text.Trim().Equals("true", StringComparison.OrdinalIgnoreCase), "1", "0")) : u.Numeric = True
                    Else
                        u = New Unit(Quote(k.Text)) : u.Stringy = True
                    End If
                    units.Add(u) : i += 1
                Case "N"c
                    Dim u = New Unit(k.Text) : u.Numeric = True : units.Add(u) : i += 1
                Case "V"c
                    If k.Text.StartsWith("@@") Then
                        units.Add(New Unit(Ctx.GlobalVariable(k.Text.Substring(2))))
                    Else
                        Dim v As Object = Nothing
                        If Ctx.TryGetVariable(k.Text, v) AndAlso TypeOf v Is TableVariable Then
                            units.Add(New Unit(QName(k.Text)))
                        ElseIf Ctx.TryGetVariable(k.Text, v) Then
                            If TypeOf v Is String AndAlso IsTrueFalse(CStr(v)) AndAlso units.Count >= 2 AndAlso (units.Last().Text = "=" OrElse units.Last().Text = "<>") AndAlso IsBitName(units(units.Count - 2).Text) Then
                                v = CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase)
                            End If
                            Dim u = New Unit(Literal(v))
                            u.Stringy = TypeOf v Is String
                            u.Numeric = Not u.Stringy AndAlso v IsNot Nothing AndAlso Not TypeOf v Is DBNull AndAlso Not TypeOf v Is DateTime
                            units.Add(u)
                        Else
                            units.Add(New Unit(k.Text))
                        End If
                    End If
                    i += 1
                Case "O"c
                    If k.Text = "(" Then
                        Dim m = Match(t, i, e)
                        ' table hints: WITH (NOLOCK) / (NOLOCK)
                        If m > i + 1 AndAlso t(i + 1).IsW("nolock", "rowlock", "updlock", "holdlock", "readpast", "xlock", "tablock", "readuncommitted", "paglock", "nowait") Then
                            If units.Count > 0 AndAlso units.Last().Text.Equals("WITH", StringComparison.OrdinalIgnoreCase) Then units.RemoveAt(units.Count - 1)
                            i = m + 1 : Continue While
                        End If
                        Dim inner As Boolean = False
                        Dim body = Emit(t, i + 1, m, inner)
                        Dim prev = If(units.Count > 0, units.Last().Text, "")
                        If t(i + 1).IsW("select") AndAlso body.Contains(" LIMIT ") AndAlso (prev.Equals("IN", StringComparison.OrdinalIgnoreCase) OrElse prev.Equals("ANY", StringComparison.OrdinalIgnoreCase) OrElse prev.Equals("ALL", StringComparison.OrdinalIgnoreCase)) Then
                            body = "SELECT * FROM (" & body & ") AS _sub"
                        End If
                        Dim u = New Unit("(" & body & ")")
                        u.Stringy = inner
                        units.Add(u)
                        i = m + 1
                    ElseIf k.Text = "+" Then
                        Dim u = New Unit("+", False) : u.IsPlus = True : units.Add(u) : i += 1
                    ElseIf k.Text = "." Then
                        units.Add(New Unit(".", False)) : i += 1
                    ElseIf k.Text = ";" Then
                        i += 1
                    Else
                        units.Add(New Unit(If(k.Text = "!<", ">=", If(k.Text = "!>", "<=", k.Text)), False)) : i += 1
                    End If
                Case Else ' W or Q
                    If k.Kind = "W"c AndAlso k.IsW("select", "update", "delete") AndAlso i + 1 < e Then
                        ' SELECT [DISTINCT|ALL] TOP n [PERCENT] [WITH TIES] -> LIMIT n at the end of this query
                        Dim j = i + 1
                        If k.IsW("select") AndAlso t(j).IsW("distinct", "all") Then j += 1
                        If j < e AndAlso t(j).IsW("top") Then
                            Dim cnt As String
                            Dim after As Integer
                            If t(j + 1).IsO("(") Then
                                Dim m = Match(t, j + 1, e)
                                cnt = Emit(t, j + 2, m) : after = m + 1
                            Else
                                cnt = If(t(j + 1).Kind = "V"c, Emit(t, j + 1, j + 2), t(j + 1).Text) : after = j + 2
                            End If
                            Dim pct = after < e AndAlso t(after).IsW("percent")
                            If pct Then after += 1
                            If after + 1 < e AndAlso t(after).IsW("with") AndAlso t(after + 1).IsW("ties") Then after += 2
                            ' With PERCENT no LIMIT is added, so TOP 10 PERCENT returns every row
                            ' here, while SQL Server returns that share of the rows. WITH TIES is
                            ' skipped as well, so rows tied with the last one are not added as
                            ' they would be in SQL Server.
                            If Not pct Then pendingLimit = cnt
                            units.Add(New Unit(k.Text, False))
                            If j > i + 1 Then units.Add(New Unit(t(i + 1).Text, False))
                            i = after : Continue While
                        End If
                    End If
                    If k.Kind = "W"c AndAlso k.IsW("union", "except", "intersect") AndAlso pendingLimit IsNot Nothing Then
                        units.Add(New Unit("LIMIT " & pendingLimit, False)) : pendingLimit = Nothing
                    End If
                    If k.Kind = "W"c AndAlso k.IsW("case") Then
                        Dim m = Match(t, i, e)
                        Dim inner = Emit(t, i + 1, m)
                        units.Add(New Unit("CASE " & inner & " END"))
                        i = m + 1 : Continue While
                    End If
                    ' a name chain a.b.c (or a function call)
                    Dim parts As New List(Of Tok) From {k}
                    Dim j2 = i + 1
                    While j2 + 1 < e AndAlso t(j2).IsO(".") AndAlso (t(j2 + 1).Kind = "W"c OrElse t(j2 + 1).Kind = "Q"c OrElse t(j2 + 1).IsO("*") OrElse t(j2 + 1).IsO("."))
                        If t(j2 + 1).IsO(".") Then
                            j2 += 1 ' a..b
                        Else
                            parts.Add(t(j2 + 1)) : j2 += 2
                        End If
                    End While
                    If j2 < e AndAlso t(j2).IsO("(") AndAlso (parts.Count > 1 OrElse (k.Kind = "W"c AndAlso (Not Keywords.Contains(k.Text) OrElse k.IsW("left", "right")))) Then
                        Dim m = Match(t, j2, e)
                        units.Add(CallUnit(parts, t, j2 + 1, m))
                        i = m + 1 : Continue While
                    End If
                    units.Add(NameUnit(parts, t, j2, e))
                    i = j2
            End Select
        End While
        If pendingLimit IsNot Nothing Then units.Add(New Unit("LIMIT " & pendingLimit, False))
        ' SELECT a, * FROM t x -> SELECT a, x.* FROM t x (MariaDB takes a bare * only first)
        For x = 1 To units.Count - 1
            If units(x).Text = "*" AndAlso units(x - 1).Text = "," Then
                Dim f = units.FindIndex(x, Function(q) q.Text.Equals("FROM", StringComparison.OrdinalIgnoreCase))
                If f > 0 AndAlso f + 1 < units.Count Then
                    Dim nm = units(f + 1).Text
                    If f + 3 < units.Count AndAlso units(f + 2).Text.Equals("AS", StringComparison.OrdinalIgnoreCase) Then
                        nm = units(f + 3).Text
                    ElseIf f + 2 < units.Count AndAlso units(f + 2).Operand AndAlso Not units(f + 2).Text.StartsWith("(") AndAlso units(f + 2).Text <> "," Then
                        nm = units(f + 2).Text
                    End If
                    units(x).Text = nm & ".*"
                End If
            End If
        Next
        ' string + string -> CONCAT(...)
        stringy = False
        Dim idx = 0
        While idx < units.Count
            If units(idx).IsPlus AndAlso idx > 0 AndAlso units(idx - 1).Operand AndAlso idx + 1 < units.Count AndAlso units(idx + 1).Operand Then
                Dim st = idx - 1
                Dim ops As New List(Of Unit) From {units(st)}
                Dim en = idx
                While en < units.Count AndAlso units(en).IsPlus AndAlso en + 1 < units.Count AndAlso units(en + 1).Operand
                    ops.Add(units(en + 1)) : en += 2
                End While
                Dim anyStr = ops.Any(Function(o) o.Stringy)
                Dim anyNum = ops.Any(Function(o) o.Numeric)
                Dim anyStrCol = ops.Any(Function(o) Not o.Stringy AndAlso Not o.Numeric AndAlso IsStringName(o.Text))
                ' A string literal or string-valued operand anywhere in a + chain turns the whole
                ' chain into CONCAT. So '1' + 1 gives '11' here, while SQL Server converts the
                ' string to int and gives 2.
                If anyStr OrElse (anyStrCol AndAlso Not anyNum) Then
                    Dim u = New Unit("CONCAT(" & String.Join(", ", ops.Select(Function(o) o.Text)) & ")")
                    u.Stringy = True
                    units.RemoveRange(st, en - st)
                    units.Insert(st, u)
                    stringy = True
                    idx = st + 1
                    Continue While
                End If
                idx = en : Continue While
            End If
            idx += 1
        End While
        If units.Count = 1 AndAlso units(0).Stringy Then stringy = True
        Dim sb As New StringBuilder()
        For x = 0 To units.Count - 1
            Dim u = units(x)
            If x > 0 AndAlso u.Text <> "." AndAlso units(x - 1).Text <> "." AndAlso u.Text <> "," Then sb.Append(" "c)
            sb.Append(u.Text)
        Next
        Return sb.ToString()
    End Function

    Private Function IsStringName(text As String) As Boolean
        Dim n = text
        Dim p = n.LastIndexOf("."c)
        If p >= 0 Then n = n.Substring(p + 1)
        n = n.Trim("`"c)
        Return Ctx.IsStringColumn(n)
    End Function

    Private Shared Function PartName(p As Tok) As String
        Return p.Text
    End Function

    Private Shared Function CleanParts(parts As List(Of Tok)) As List(Of Tok)
        Dim r = parts.ToList()
        ' drop the schema dbo / sys-less prefixes: db.dbo.t -> db.t, dbo.t -> t; tempdb..#t -> #t
        If r.Count > 1 Then
            For x = r.Count - 2 To 0 Step -1
                If r(x).Text.Equals("dbo", StringComparison.OrdinalIgnoreCase) Then r.RemoveAt(x)
            Next
        End If
        If r.Count = 2 AndAlso r(0).Text.Equals("tempdb", StringComparison.OrdinalIgnoreCase) Then r.RemoveAt(0)
        Return r
    End Function

    Private Function NameUnit(partsIn As List(Of Tok), t As List(Of Tok), nextIdx As Integer, e As Integer) As Unit
        Dim parts = CleanParts(partsIn)
        Dim first = parts(0)
        ' catalog views
        If parts.Count >= 2 AndAlso (first.Text.Equals("sys", StringComparison.OrdinalIgnoreCase) OrElse first.Text.Equals("INFORMATION_SCHEMA", StringComparison.OrdinalIgnoreCase)) OrElse
           (parts.Count = 1 AndAlso first.Kind = "W"c AndAlso first.IsW("sysobjects", "sysdatabases", "syscolumns")) OrElse
           (parts.Count = 2 AndAlso first.Text.Equals("master", StringComparison.OrdinalIgnoreCase) AndAlso parts(1).Text.Equals("sysdatabases", StringComparison.OrdinalIgnoreCase)) Then
            Dim key = If(parts.Count = 1, "sys." & first.Text, parts(0).Text & "." & parts(parts.Count - 1).Text).ToLowerInvariant()
            If key = "master.sysdatabases" Then key = "sys.sysdatabases"
            Dim q = Catalog.View(key)
            If q IsNot Nothing Then
                Dim hasAlias = nextIdx < e AndAlso ((t(nextIdx).Kind = "W"c AndAlso Not Keywords.Contains(t(nextIdx).Text) AndAlso Not t(nextIdx).IsW("where", "group", "order", "inner", "left", "join", "cross", "outer", "right", "union", "having")) OrElse t(nextIdx).Kind = "Q"c OrElse t(nextIdx).IsW("as"))
                Return New Unit("(" & q & ")" & If(hasAlias, "", " AS " & QName(parts(parts.Count - 1).Text)))
            End If
        End If
        If parts.Count = 1 AndAlso first.Kind = "W"c Then
            Dim w = first.Text
            If w.StartsWith("#") Then Return New Unit(QName(w))
            If MariaReserved.Contains(w) Then Return New Unit(QName(w))
            If w.Equals("CURRENT_TIMESTAMP", StringComparison.OrdinalIgnoreCase) Then Return New Unit("NOW()")
            Dim isKw = Keywords.Contains(w)
            Return New Unit(w, Not isKw OrElse w.Equals("null", StringComparison.OrdinalIgnoreCase))
        End If
        Dim sb As New StringBuilder()
        For x = 0 To parts.Count - 1
            If x > 0 Then sb.Append("."c)
            sb.Append(If(parts(x).IsO("*"), "*", QName(parts(x).Text)))
        Next
        Return New Unit(sb.ToString())
    End Function

    Private Function Args(t As List(Of Tok), a As Integer, e As Integer) As List(Of String)
        Return SplitArgs(t, a, e).Select(Function(r) Emit(t, r.Item1, r.Item2)).ToList()
    End Function

    Private Shared Function DatePartName(s As String) As String
        Select Case s.Trim().Trim("'"c, "`"c).ToLowerInvariant()
            Case "year", "yy", "yyyy" : Return "YEAR"
            Case "quarter", "qq", "q" : Return "QUARTER"
            Case "month", "mm", "m" : Return "MONTH"
            Case "dayofyear", "dy", "y", "day", "dd", "d", "weekday", "dw", "w" : Return "DAY"
            Case "week", "wk", "ww" : Return "WEEK"
            Case "hour", "hh" : Return "HOUR"
            Case "minute", "mi", "n" : Return "MINUTE"
            Case "second", "ss", "s" : Return "SECOND"
            Case "millisecond", "ms" : Return "MILLISECOND"
            ' Date parts not listed, such as microsecond, mcs or nanosecond, fall back to DAY
            ' here, whereas SQL Server handles those parts in DATEADD, DATEDIFF and DATEPART.
            Case Else : Return "DAY"
        End Select
    End Function

    Private Shared Function DateStyle(style As String) As String
        Select Case style.Trim()
            Case "101" : Return "%m/%d/%Y"
            Case "103" : Return "%d/%m/%Y"
            Case "104" : Return "%d.%m.%Y"
            Case "105" : Return "%d-%m-%Y"
            ' SQL Server's style 114 is hh:mi:ss:mmm with milliseconds, but here it gives only
            ' whole seconds.
            Case "108", "114", "8", "24" : Return "%H:%i:%s"
            Case "110" : Return "%m-%d-%Y"
            Case "111" : Return "%Y/%m/%d"
            Case "112" : Return "%Y%m%d"
            ' SQL Server's styles 121 and 126 carry milliseconds, and 126 puts a T between date
            ' and time. Here all five styles give whole seconds with a space as the separator.
            Case "120", "20", "121", "21", "126" : Return "%Y-%m-%d %H:%i:%s"
            Case "23" : Return "%Y-%m-%d"
            Case "100", "0" : Return "%b %e %Y %l:%i%p"
            Case "106" : Return "%d %b %Y"
            Case "107" : Return "%b %d, %Y"
            Case "102" : Return "%Y.%m.%d"
            Case "1" : Return "%m/%d/%y"
            Case "3" : Return "%d/%m/%y"
            ' An unlisted style number gives Nothing, so CONVERT falls back to a plain CAST and
            ' ignores the style, whereas SQL Server formats by that style.
            Case Else : Return Nothing
        End Select
    End Function

    Private Function CallUnit(partsIn As List(Of Tok), t As List(Of Tok), a As Integer, e As Integer) As Unit
        Dim parts = CleanParts(partsIn)
        Dim name = parts.Last().Text
        Dim isUser = parts.Count > 1 OrElse partsIn.Count > 1 OrElse parts(0).Kind = "Q"c
        Dim u As Unit = Nothing
        If Not isUser Then
            Select Case name.ToLowerInvariant()
                Case "isnull" : u = New Unit("IFNULL(" & String.Join(", ", Args(t, a, e)) & ")")
                    Dim aa = SplitArgs(t, a, e)
                    Dim s1 As Boolean
                    Emit(t, aa(0).Item1, aa(0).Item2, s1)
                    u.Stringy = s1 OrElse (aa(0).Item2 - aa(0).Item1 = 1 AndAlso IsStringName(t(aa(0).Item1).Text)) OrElse (aa.Count > 1 AndAlso t(aa(1).Item1).Kind = "S"c)
                    Return u
                ' NOW() in MariaDB has whole-second precision, so GETDATE() and SYSDATETIME() lose
                ' the fractional seconds that SQL Server returns.
                Case "getdate", "sysdatetime", "current_timestamp" : Return New Unit("NOW()")
                Case "getutcdate", "sysutcdatetime" : Return New Unit("UTC_TIMESTAMP()")
                Case "len" : u = New Unit("CHAR_LENGTH(RTRIM(" & String.Join(", ", Args(t, a, e)) & "))") : u.Numeric = True : Return u
                ' LENGTH counts bytes in the value's character set, so N'abc' in a UTF-8 column
                ' gives 3 here, while SQL Server's DATALENGTH counts two bytes per nvarchar
                ' character and gives 6.
                Case "datalength" : Return New Unit("LENGTH(" & String.Join(", ", Args(t, a, e)) & ")")
                Case "charindex" : Return New Unit("LOCATE(" & String.Join(", ", Args(t, a, e)) & ")")
                Case "newid" : u = New Unit("UUID()") : u.Stringy = True : Return u
                ' LAST_INSERT_ID() gives 0 when the connection has generated no AUTO_INCREMENT
                ' value, while SQL Server's SCOPE_IDENTITY() returns NULL in that case.
                Case "scope_identity" : Return New Unit("CAST(LAST_INSERT_ID() AS DECIMAL(38,0))")
                Case "ident_current"
                    Return New Unit("(SELECT CAST(AUTO_INCREMENT - 1 AS DECIMAL(38,0)) FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME = " & Catalog.ObjName(Args(t, a, e)(0)) & ")")
                Case "iif" : Return New Unit("IF(" & String.Join(", ", Args(t, a, e)) & ")")
                Case "replicate" : Return New Unit("REPEAT(" & String.Join(", ", Args(t, a, e)) & ")")
                Case "square" : Return New Unit("POW(" & Args(t, a, e)(0) & ", 2)")
                Case "eomonth" : Return New Unit("LAST_DAY(" & Args(t, a, e)(0) & ")")
                Case "db_name" : u = New Unit("DATABASE()") : u.Stringy = True : Return u
                ' HAS_DBACCESS always gives 1 whatever its argument. SQL Server returns 0 when
                ' there is no access and NULL for a database name that is not valid.
                Case "has_dbaccess" : Return New Unit("1")
                ' These functions always give 'sa', and HOST_NAME always gives 'localhost'. SQL
                ' Server reports the current login, the current user and the client's workstation.
                Case "suser_sname", "suser_name", "user_name", "system_user" : u = New Unit("'sa'") : u.Stringy = True : Return u
                Case "host_name" : u = New Unit("'localhost'") : u.Stringy = True : Return u
                ' When LastError is Nothing this gives '', whereas SQL Server's ERROR_MESSAGE()
                ' returns NULL outside a CATCH block.
                Case "error_message" : u = New Unit(Quote(If(Ctx.LastError, ""))) : u.Stringy = True : Return u
                ' ERROR_NUMBER is fixed at 50000 here, while SQL Server returns the number of the
                ' error that was caught, or NULL outside a CATCH block.
                Case "error_number" : Return New Unit("50000")
                Case "object_id"
                    Dim aa = Args(t, a, e)
                    Dim onm = Catalog.ObjName(aa(0))
                    ' For a temp table this gives 1 or NULL, so every existing temp table shares
                    ' id 1, unlike SQL Server, which gives each one its own id.
                    If onm.StartsWith("'#") Then Return New Unit(If(Ctx.TempTableExists(onm.Trim("'"c)), "1", "NULL"))
                    Return New Unit(Catalog.ObjectId(aa(0)))
                Case "db_id"
                    Dim aa = Args(t, a, e)
                    ' DB_ID() with no argument is always 5, and with a name it is 5 when that
                    ' schema exists, else NULL. So every database shares one id, which also
                    ' differs from the database_id that the sys.databases view here reports. In
                    ' SQL Server each database has its own id.
                    If aa.Count = 0 OrElse aa(0).Trim() = "" Then Return New Unit("5")
                    Return New Unit("(SELECT MIN(5) FROM information_schema.SCHEMATA WHERE SCHEMA_NAME = " & aa(0) & ")")
                ' The pattern accepts only an optional sign, digits, and one point followed by at
                ' least one digit. So '5.', '1e5' and '$12' give 0 here but 1 in SQL Server. A
                ' NULL argument gives NULL here and 0 in SQL Server.
                Case "isnumeric" : Return New Unit("(CAST(" & Args(t, a, e)(0) & " AS CHAR) REGEXP '^[-+]?[0-9]*[.]?[0-9]+$')")
                Case "string_agg"
                    Dim aa = Args(t, a, e)
                    u = New Unit("GROUP_CONCAT(" & aa(0) & " SEPARATOR " & aa(1) & ")") : u.Stringy = True : Return u
                Case "round"
                    Dim aa = Args(t, a, e)
                    If aa.Count = 3 AndAlso aa(2).Trim() <> "0" Then Return New Unit("TRUNCATE(" & aa(0) & ", " & aa(1) & ")")
                    Return New Unit("ROUND(" & aa(0) & If(aa.Count > 1, ", " & aa(1), "") & ")")
                Case "dateadd"
                    Dim aa = SplitArgs(t, a, e)
                    Dim unitName = DatePartName(RawText(t, aa(0).Item1, aa(0).Item2))
                    Dim n = Emit(t, aa(1).Item1, aa(1).Item2)
                    Dim d = Emit(t, aa(2).Item1, aa(2).Item2)
                    If unitName = "MILLISECOND" Then Return New Unit("CAST(DATE_ADD(" & d & ", INTERVAL (" & n & ") * 1000 MICROSECOND) AS DATETIME)")
                    Return New Unit("CAST(DATE_ADD(" & d & ", INTERVAL (" & n & ") " & unitName & ") AS DATETIME)")
                Case "datediff"
                    Dim aa = SplitArgs(t, a, e)
                    Dim unitName = DatePartName(RawText(t, aa(0).Item1, aa(0).Item2))
                    Dim d1 = Emit(t, aa(1).Item1, aa(1).Item2)
                    Dim d2 = Emit(t, aa(2).Item1, aa(2).Item2)
                    Select Case unitName
                        Case "DAY" : Return New Unit("DATEDIFF(" & d2 & ", " & d1 & ")")
                        Case "YEAR" : Return New Unit("(YEAR(" & d2 & ") - YEAR(" & d1 & "))")
                        Case "MONTH" : Return New Unit("((YEAR(" & d2 & ") - YEAR(" & d1 & ")) * 12 + MONTH(" & d2 & ") - MONTH(" & d1 & "))")
                        ' This counts whole 7-day spans, while SQL Server counts the Sunday
                        ' boundaries crossed. So from a Saturday to the next day gives 0 here and
                        ' 1 in SQL Server.
                        Case "WEEK" : Return New Unit("FLOOR(DATEDIFF(" & d2 & ", " & d1 & ") / 7)")
                        Case "MILLISECOND" : Return New Unit("(TIMESTAMPDIFF(MICROSECOND, " & d1 & ", " & d2 & ") DIV 1000)")
                        ' TIMESTAMPDIFF counts complete units elapsed, while SQL Server counts
                        ' unit boundaries crossed. So DATEDIFF(hour, ...) from 10:59 to 11:01
                        ' gives 0 here and 1 in SQL Server.
                        Case Else : Return New Unit("TIMESTAMPDIFF(" & unitName & ", " & d1 & ", " & d2 & ")")
                    End Select
                Case "datepart", "datename"
                    Dim aa = SplitArgs(t, a, e)
                    Dim p = RawText(t, aa(0).Item1, aa(0).Item2).ToLowerInvariant()
                    Dim d = Emit(t, aa(1).Item1, aa(1).Item2)
                    If name.Equals("datename", StringComparison.OrdinalIgnoreCase) Then
                        If p = "month" OrElse p = "mm" OrElse p = "m" Then u = New Unit("MONTHNAME(" & d & ")") : u.Stringy = True : Return u
                        If p = "weekday" OrElse p = "dw" Then u = New Unit("DAYNAME(" & d & ")") : u.Stringy = True : Return u
                    End If
                    Select Case p
                        Case "weekday", "dw", "w" : Return New Unit("DAYOFWEEK(" & d & ")")
                        Case "dayofyear", "dy", "y" : Return New Unit("DAYOFYEAR(" & d & ")")
                        ' WEEK(d) with MariaDB's default mode starts weeks on Sunday and numbers
                        ' them from 0, so days before the year's first Sunday are week 0 here. SQL
                        ' Server's DATEPART(week) numbers the week holding January 1 as 1.
                        Case "week", "wk", "ww" : Return New Unit("WEEK(" & d & ")")
                        Case Else
                            Dim un = DatePartName(p)
                            If un = "MILLISECOND" Then Return New Unit("(MICROSECOND(" & d & ") DIV 1000)")
                            Return New Unit(un & "(" & d & ")")
                    End Select
                Case "convert", "try_convert"
                    Dim aa = SplitArgs(t, a, e)
                    Dim tn As String = Nothing, targs As List(Of String) = Nothing
                    ReadType(t, aa(0).Item1, aa(0).Item2, tn, targs)
                    Dim x = Emit(t, aa(1).Item1, aa(1).Item2)
                    Dim style = If(aa.Count > 2, RawText(t, aa(2).Item1, aa(2).Item2), Nothing)
                    Dim fmt = If(style Is Nothing, Nothing, DateStyle(style))
                    If CharTypes.Contains(tn) Then
                        If fmt IsNot Nothing Then
                            u = New Unit("DATE_FORMAT(" & x & ", '" & fmt & "')")
                        Else
                            u = New Unit("CAST(" & x & " AS " & CastType(tn, targs) & ")")
                        End If
                        u.Stringy = True : Return u
                    End If
                    If fmt IsNot Nothing AndAlso (tn.StartsWith("date", StringComparison.OrdinalIgnoreCase) OrElse tn.Equals("smalldatetime", StringComparison.OrdinalIgnoreCase)) Then
                        Return New Unit("CAST(COALESCE(STR_TO_DATE(" & x & ", '" & fmt & "'), " & x & ") AS " & CastType(tn, targs) & ")")
                    End If
                    If tn.Equals("bit", StringComparison.OrdinalIgnoreCase) Then
                        u = New Unit(BitFunction & "(" & x & ")") : u.Numeric = True
                        Return u
                    End If
                    u = New Unit("CAST(" & x & " AS " & CastType(tn, targs) & ")")
                    u.Numeric = CastType(tn, targs) <> "DATE" AndAlso Not CastType(tn, targs).StartsWith("DATETIME") AndAlso Not CastType(tn, targs).StartsWith("CHAR")
                    Return u
                Case "cast", "try_cast"
                    ' CAST(expr AS type)
                    Dim asAt = -1, d = 0
                    For j = a To e - 1
                        If t(j).IsO("(") Then d += 1
                        If t(j).IsO(")") Then d -= 1
                        If d = 0 AndAlso t(j).IsW("as") Then asAt = j
                    Next
                    If asAt > 0 Then
                        Dim tn As String = Nothing, targs As List(Of String) = Nothing
                        ReadType(t, asAt + 1, e, tn, targs)
                        Dim ct = CastType(tn, targs)
                        If tn.Equals("bit", StringComparison.OrdinalIgnoreCase) Then
                            ' a bit result: master.__bit returns TINYINT(1), which the client sees as a bit column
                            u = New Unit(BitFunction & "(" & Emit(t, a, asAt) & ")") : u.Numeric = True
                            Return u
                        End If
                        u = New Unit("CAST(" & Emit(t, a, asAt) & " AS " & ct & ")")
                        u.Stringy = ct.StartsWith("CHAR")
                        u.Numeric = ct.StartsWith("SIGNED") OrElse ct.StartsWith("DECIMAL") OrElse ct.StartsWith("DOUBLE")
                        Return u
                    End If
            End Select
        End If
        Dim fname As String
        If isUser OrElse name.StartsWith("#") Then
            fname = String.Join(".", parts.Select(Function(p) QName(p.Text)))
        Else
            fname = name
        End If
        u = New Unit(fname & "(" & String.Join(", ", Args(t, a, e)) & ")")
        u.Stringy = Not isUser AndAlso StringFuncs.Contains(name)
        If Not isUser AndAlso name.Equals("coalesce", StringComparison.OrdinalIgnoreCase) Then
            Dim aa = SplitArgs(t, a, e)
            u.Stringy = aa.Any(Function(r) r.Item2 - r.Item1 = 1 AndAlso t(r.Item1).Kind = "S"c)
        End If
        Return u
    End Function

    ' ---------------- Statements ----------------
    ''' <summary>Translates one leaf statement; returns Nothing for a statement to skip.</summary>
    Public Function Statement(sql As String, Optional longText As Boolean = False, Optional noFk As Boolean = False) As String
        Dim t = Tokenize(sql)
        While t.Count > 0 AndAlso t.Last().IsO(";") : t.RemoveAt(t.Count - 1) : End While
        If t.Count = 0 Then Return Nothing
        Dim f = t(0)
        If f.IsW("create", "alter") AndAlso t.Count > 2 AndAlso t(1).IsW("table") Then
            If f.IsW("create") Then Return CreateTable(t, longText, noFk)
            Return AlterTable(t, longText)
        End If
        If f.IsW("create") AndAlso t.Any(Function(x) x.IsW("index")) AndAlso t.FindIndex(Function(x) x.IsW("index")) < 5 Then Return CreateIndex(t)
        If f.IsW("create", "alter") AndAlso (t(1).IsW("view") OrElse (t(1).IsW("or") AndAlso t(3).IsW("view"))) Then
            Dim vi = t.FindIndex(Function(x) x.IsW("view"))
            Dim asi = t.FindIndex(vi, Function(x) x.IsW("as"))
            Dim head = If(f.IsW("alter") OrElse t(1).IsW("or"), "CREATE OR REPLACE VIEW ", "CREATE VIEW ")
            Dim nm = Emit(t, vi + 1, asi)
            nm = nm.Replace("WITH SCHEMABINDING", "").Trim()
            Return head & nm & " AS " & Emit(t, asi + 1, t.Count)
        End If
        If f.IsW("drop") AndAlso t.Count > 2 AndAlso t(1).IsW("table") Then
            Dim rest = Emit(t, 2, t.Count)
            Return "DROP " & If(rest.Contains("`#"), "TEMPORARY ", "") & "TABLE " & rest
        End If
        If f.IsW("select") Then
            ' SELECT ... INTO target FROM ... -> CREATE TABLE target AS SELECT ...
            Dim d = 0
            For j = 1 To t.Count - 1
                If t(j).IsO("(") Then d += 1
                If t(j).IsO(")") Then d -= 1
                If d = 0 AndAlso t(j).IsW("from", "union") Then Exit For
                If d = 0 AndAlso t(j).IsW("into") Then
                    Dim k = j + 1
                    While k + 1 < t.Count AndAlso t(k + 1).IsO(".") : k += 2 : End While
                    Dim target = Emit(t, j + 1, k + 1)
                    Dim rest As New List(Of Tok)(t.Take(j))
                    rest.AddRange(t.Skip(k + 1))
                    Return "CREATE " & If(target.Contains("`#"), "TEMPORARY ", "") & "TABLE " & target & " AS " & Emit(rest, 0, rest.Count)
                End If
            Next
        End If
        If f.IsW("update") Then
            BitSets(t)
            ' UPDATE x SET ... FROM <from> [WHERE ...] -> UPDATE <from> SET ... [WHERE ...]
            Dim si = -1, fi = -1, wi = -1, d = 0
            For j = 1 To t.Count - 1
                If t(j).IsO("(") Then d += 1
                If t(j).IsO(")") Then d -= 1
                If d <> 0 Then Continue For
                If si < 0 AndAlso t(j).IsW("set") Then si = j
                If si > 0 AndAlso fi < 0 AndAlso t(j).IsW("from") Then fi = j
                If fi > 0 AndAlso wi < 0 AndAlso t(j).IsW("where") Then wi = j
            Next
            If si > 0 AndAlso fi > 0 Then
                Dim target = Emit(t, 1, si)
                Dim fromPart = Emit(t, fi + 1, If(wi > 0, wi, t.Count))
                ' qualify the SET targets with the updated table/alias
                Dim sets = SplitArgs(t, si + 1, fi)
                Dim setText As New List(Of String)
                For Each s In sets
                    Dim eqAt = -1
                    For j = s.Item1 To s.Item2 - 1
                        If t(j).IsO("=") Then eqAt = j : Exit For
                    Next
                    Dim lhs = Emit(t, s.Item1, eqAt)
                    If Not lhs.Contains("."c) Then lhs = target & "." & lhs
                    setText.Add(lhs & " = " & Emit(t, eqAt + 1, s.Item2))
                Next
                Dim fromHasTarget = fromPart.IndexOf(target, StringComparison.OrdinalIgnoreCase) >= 0
                Return "UPDATE " & If(fromHasTarget, fromPart, target & ", " & fromPart) & " SET " & String.Join(", ", setText) & If(wi > 0, " " & Emit(t, wi, t.Count), "")
            End If
        End If
        If f.IsW("delete") AndAlso t.Count > 1 AndAlso Not t(1).IsW("from", "top") Then
            ' DELETE x WHERE ... (no FROM) / DELETE x FROM ...
            Dim hasFrom = t.Any(Function(x) x.IsW("from"))
            If Not hasFrom Then t.Insert(1, New Tok("W"c, "FROM"))
        End If
        If f.IsW("delete") AndAlso t.Count > 3 AndAlso t(1).IsW("from") Then
            ' DELETE FROM x FROM x JOIN ... -> DELETE x FROM x JOIN ...
            Dim second = -1, depth = 0
            For j = 2 To t.Count - 1
                If t(j).IsO("(") Then depth += 1
                If t(j).IsO(")") Then depth -= 1
                If depth = 0 AndAlso t(j).IsW("from") Then second = j : Exit For
            Next
            If second > 0 Then t.RemoveAt(1)
        End If
        ' DELETE FROM keeps the table's AUTO_INCREMENT counter, while SQL Server's TRUNCATE TABLE
        ' resets the identity to its seed.
        If f.IsW("truncate") Then Return "DELETE FROM " & Emit(t, 2, t.Count)
        If f.IsW("insert") Then BitValues(t)
        Return Emit(t, 0, t.Count)
    End Function

    ''' <summary>INSERT … (cols) VALUES (…): a 'True'/'False' string variable for a bit column becomes 1/0.</summary>
    Private Sub BitValues(t As List(Of Tok))
        Dim p = t.FindIndex(Function(x) x.IsO("("))
        Dim vi = t.FindIndex(Function(x) x.IsW("values"))
        If p < 0 OrElse vi < p Then Return
        Dim m = Match(t, p, t.Count)
        If vi + 1 >= t.Count OrElse Not t(vi + 1).IsO("(") Then Return
        Dim m2 = Match(t, vi + 1, t.Count)
        Dim cols = SplitArgs(t, p + 1, m)
        Dim vals = SplitArgs(t, vi + 2, m2)
        For i = 0 To Math.Min(cols.Count, vals.Count) - 1
            If vals(i).Item2 - vals(i).Item1 <> 1 OrElse cols(i).Item2 - cols(i).Item1 <> 1 Then Continue For
            Dim vt = t(vals(i).Item1)
            Dim v As Object = Nothing
            If vt.Kind = "S"c AndAlso IsTrueFalse(vt.Text) Then v = vt.Text
            If (vt.Kind = "S"c OrElse (vt.Kind = "V"c AndAlso Ctx.TryGetVariable(vt.Text, v))) AndAlso TypeOf v Is String AndAlso IsTrueFalse(CStr(v)) AndAlso Ctx.IsBitColumn(t(cols(i).Item1).Text) Then
                t(vals(i).Item1) = New Tok("N"c, If(CStr(v).Trim().Equals("true", StringComparison.OrdinalIgnoreCase), "1", "0"))
            End If
        Next
    End Sub

    ''' <summary>UPDATE … SET bitcol = (CASE … THEN 'True' ELSE 'False' END): the 'True'/'False' results become 1/0.</summary>
    Private Sub BitSets(t As List(Of Tok))
        Dim si = -1, en = t.Count, d = 0
        For j = 1 To t.Count - 1
            If t(j).IsO("(") Then d += 1
            If t(j).IsO(")") Then d -= 1
            If d <> 0 Then Continue For
            If si < 0 AndAlso t(j).IsW("set") Then
                si = j
            ElseIf si > 0 AndAlso t(j).IsW("from", "where", "output") Then
                en = j : Exit For
            End If
        Next
        If si < 0 Then Return
        For Each s In SplitArgs(t, si + 1, en)
            Dim eqAt = -1
            For j = s.Item1 To s.Item2 - 1
                If t(j).IsO("=") Then eqAt = j : Exit For
            Next
            If eqAt < 1 OrElse Not IsBitName(t(eqAt - 1).Text) Then Continue For
            For j = eqAt + 2 To s.Item2 - 1
                If t(j).Kind = "S"c AndAlso IsTrueFalse(t(j).Text) AndAlso t(j - 1).IsW("then", "else") Then
                    t(j) = New Tok("N"c, If(t(j).Text.Trim().Equals("true", StringComparison.OrdinalIgnoreCase), "1", "0"))
                End If
            Next
        Next
    End Sub

    Private Shared Function IsTrueFalse(s As String) As Boolean
        Dim x = s.Trim()
        Return x.Equals("true", StringComparison.OrdinalIgnoreCase) OrElse x.Equals("false", StringComparison.OrdinalIgnoreCase)
    End Function

    ''' <summary>A string 'True'/'False' goes into a bit column as 1/0, as SQL Server converts it.</summary>
    Private Function IsBitName(text As String) As Boolean
        Dim n = text
        Dim p = n.LastIndexOf("."c)
        If p >= 0 Then n = n.Substring(p + 1)
        Return Ctx.IsBitColumn(n.Trim("`"c))
    End Function

    Private Function ColumnDef(t As List(Of Tok), a As Integer, e As Integer, longText As Boolean, noFk As Boolean, ByRef identityCol As String, ByRef seed As String) As String
        Dim name = t(a).Text
        ' Computed columns, written as name AS expr, are left out of the table here, whereas SQL
        ' Server creates them.
        If a + 1 < e AndAlso t(a + 1).IsW("as") Then Return Nothing ' computed column: not kept
        Dim tn As String = Nothing, targs As List(Of String) = Nothing
        Dim i = ReadType(t, a + 1, e, tn, targs)
        Dim sb As New StringBuilder(QName(name) & " " & ColumnType(tn, targs, longText))
        While i < e
            Dim k = t(i)
            If k.IsW("identity") Then
                identityCol = name
                If i + 1 < e AndAlso t(i + 1).IsO("(") Then
                    Dim m = Match(t, i + 1, e)
                    ' Only the seed is read from IDENTITY(seed, increment) and the increment is
                    ' ignored. So IDENTITY(1,5) numbers rows 1, 2, 3 here instead of 1, 6, 11 as
                    ' in SQL Server.
                    seed = t(i + 2).Text
                    i = m + 1
                Else
                    i += 1
                End If
                sb.Append(" AUTO_INCREMENT")
            ElseIf k.IsW("constraint") Then
                i += 2
            ElseIf k.IsW("default") Then
                Dim st = i + 1
                Dim en = st + 1
                If t(st).IsO("(") Then
                    en = Match(t, st, e) + 1
                ElseIf st + 1 < e AndAlso t(st + 1).IsO("(") Then
                    en = Match(t, st + 1, e) + 1
                ElseIf t(st).IsO("-") Then
                    en = st + 2
                End If
                Dim dv = Emit(t, st, en)
                If tn.Equals("bit", StringComparison.OrdinalIgnoreCase) Then dv = dv.Replace("'True'", "1").Replace("'true'", "1").Replace("'False'", "0").Replace("'false'", "0")
                If tn.StartsWith("date", StringComparison.OrdinalIgnoreCase) AndAlso dv.Contains("NOW()") Then dv = "CURRENT_TIMESTAMP"
                If ColumnType(tn, targs, longText).Contains("TEXT") OrElse ColumnType(tn, targs, longText).Contains("BLOB") Then
                    sb.Append(" DEFAULT (" & dv & ")")
                Else
                    sb.Append(" DEFAULT " & If(dv.StartsWith("("), dv, "(" & dv & ")"))
                End If
                i = en
            ElseIf k.IsW("clustered", "nonclustered", "rowguidcol", "sparse", "filestream") Then
                i += 1
            ElseIf k.IsW("collate") Then
                i += 2
            ElseIf k.IsW("references") Then
                Dim j = i + 1
                While j < e AndAlso Not t(j).IsO("(") : j += 1 : End While
                Dim m = If(j < e, Match(t, j, e), e - 1)
                Dim en = m + 1
                While en < e AndAlso t(en).IsW("on") : en += 3 : End While
                If Not noFk Then sb.Append(" REFERENCES " & Emit(t, i + 1, j) & " " & Emit(t, j, en))
                i = en
            ElseIf k.IsW("foreign") Then
                i += 2
            ElseIf k.IsO("(") Then
                Dim m = Match(t, i, e)
                sb.Append(" (" & Emit(t, i + 1, m) & ")") : i = m + 1
            ElseIf k.IsW("with") AndAlso i + 1 < e AndAlso t(i + 1).IsO("(") Then
                i = Match(t, i + 1, e) + 1
            Else
                sb.Append(" " & Emit(t, i, i + 1)) : i += 1
            End If
        End While
        Return sb.ToString()
    End Function

    Private Function TableConstraint(t As List(Of Tok), a As Integer, e As Integer, noFk As Boolean) As String
        Dim isFk = t.Skip(a).Take(e - a).Any(Function(x) x.IsW("foreign"))
        If isFk AndAlso noFk Then Return Nothing
        Dim keep = Strip(t, a, e)
        Return Emit(keep, 0, keep.Count)
    End Function

    ''' <summary>Tokens [a,e) without SQL Server's storage options (CLUSTERED, WITH (…), ON [PRIMARY], INCLUDE (…), NOT FOR REPLICATION).</summary>
    Private Shared Function Strip(t As List(Of Tok), a As Integer, e As Integer) As List(Of Tok)
        Dim r As New List(Of Tok)
        Dim i = a
        While i < e
            Dim k = t(i)
            If k.IsW("clustered", "nonclustered") Then
                i += 1
            ElseIf k.IsW("with", "include") AndAlso i + 1 < e AndAlso t(i + 1).IsO("(") Then
                i = Match(t, i + 1, e) + 1
            ElseIf k.IsW("on") AndAlso i + 1 < e AndAlso (t(i + 1).IsW("primary") OrElse (t(i + 1).Kind = "Q"c AndAlso t(i + 1).Text.Equals("primary", StringComparison.OrdinalIgnoreCase))) Then
                i += 2
            ElseIf k.IsW("not") AndAlso i + 2 < e AndAlso t(i + 1).IsW("for") Then
                i += 3
            Else
                r.Add(k) : i += 1
            End If
        End While
        Return r
    End Function

    Private Function CreateTable(t As List(Of Tok), longText As Boolean, noFk As Boolean) As String
        Dim p = t.FindIndex(Function(x) x.IsO("("))
        Dim name = Emit(t, 2, p)
        Dim m = Match(t, p, t.Count)
        Dim items As New List(Of String)
        Dim identityCol As String = Nothing, seed As String = Nothing
        Dim hasPk = False
        For Each r In SplitArgs(t, p + 1, m)
            If r.Item2 <= r.Item1 Then Continue For
            Dim f = t(r.Item1)
            If f.IsW("constraint", "primary", "unique", "foreign", "check", "index") Then
                Dim c = TableConstraint(t, r.Item1, r.Item2, noFk)
                If c IsNot Nothing Then items.Add(c)
                If t.Skip(r.Item1).Take(r.Item2 - r.Item1).Any(Function(x) x.IsW("primary")) Then hasPk = True
            Else
                Dim c = ColumnDef(t, r.Item1, r.Item2, longText, noFk, identityCol, seed)
                If c IsNot Nothing Then items.Add(c)
            End If
        Next
        If identityCol IsNot Nothing Then items.Add("KEY (" & QName(identityCol) & ")")
        Dim temp = name.Contains("`#")
        Dim sql = "CREATE " & If(temp, "TEMPORARY ", "") & "TABLE " & name & " (" & String.Join(", ", items) & ")"
        ' A seed of 0 or 1 adds no AUTO_INCREMENT option, so IDENTITY(0,1) starts at 1 here rather
        ' than at 0 as in SQL Server.
        If seed IsNot Nothing AndAlso seed <> "1" AndAlso seed <> "0" Then sql &= " AUTO_INCREMENT=" & seed
        Return sql
    End Function

    Private Function AlterTable(t As List(Of Tok), longText As Boolean) As String
        ' ALTER TABLE name [WITH CHECK|NOCHECK] ADD ... | ALTER COLUMN ... | DROP ... | [NO]CHECK CONSTRAINT ...
        Dim i = 2
        Dim j = i
        While j + 1 < t.Count AndAlso t(j + 1).IsO(".") : j += 2 : End While
        Dim name = Emit(t, i, j + 1)
        i = j + 1
        If i < t.Count AndAlso t(i).IsW("with") Then i += 2
        If i >= t.Count Then Return Nothing
        ' CHECK and NOCHECK CONSTRAINT give an empty statement, so constraints stay as they are,
        ' whereas SQL Server turns checking of the named constraints on or off.
        If t(i).IsW("check", "nocheck") Then Return "" ' enabling/disabling constraints: nothing to do
        If t(i).IsW("add") Then
            Dim parts As New List(Of String)
            For Each r In SplitArgs(t, i + 1, t.Count)
                Dim f = t(r.Item1)
                If f.IsW("constraint") AndAlso r.Item1 + 2 < r.Item2 AndAlso t(r.Item1 + 2).IsW("default") Then
                    ' ADD CONSTRAINT DF DEFAULT (x) FOR col
                    Dim forAt = -1
                    For k = r.Item1 To r.Item2 - 1
                        If t(k).IsW("for") Then forAt = k
                    Next
                    Dim dv = Emit(t, r.Item1 + 3, forAt)
                    parts.Add("ALTER COLUMN " & QName(t(forAt + 1).Text) & " SET DEFAULT " & If(dv.StartsWith("("), dv, "(" & dv & ")"))
                ElseIf f.IsW("default") Then
                    Dim forAt = -1
                    For k = r.Item1 To r.Item2 - 1
                        If t(k).IsW("for") Then forAt = k
                    Next
                    Dim dv = Emit(t, r.Item1 + 1, forAt)
                    parts.Add("ALTER COLUMN " & QName(t(forAt + 1).Text) & " SET DEFAULT " & If(dv.StartsWith("("), dv, "(" & dv & ")"))
                ElseIf f.IsW("constraint", "primary", "unique", "foreign", "check") Then
                    parts.Add("ADD " & TableConstraint(t, r.Item1, r.Item2, False))
                Else
                    Dim ic As String = Nothing, sd As String = Nothing
                    Dim c = ColumnDef(t, r.Item1, r.Item2, longText, False, ic, sd)
                    If c IsNot Nothing Then parts.Add("ADD COLUMN " & c)
                End If
            Next
            Return "ALTER TABLE " & name & " " & String.Join(", ", parts)
        End If
        If t(i).IsW("alter") AndAlso i + 1 < t.Count AndAlso t(i + 1).IsW("column") Then
            Dim ic As String = Nothing, sd As String = Nothing
            Return "ALTER TABLE " & name & " MODIFY COLUMN " & ColumnDef(t, i + 2, t.Count, longText, True, ic, sd)
        End If
        If t(i).IsW("drop") AndAlso i + 1 < t.Count AndAlso t(i + 1).IsW("constraint") Then
            Return "ALTER TABLE " & name & " DROP CONSTRAINT IF EXISTS " & Emit(t, i + 2, t.Count)
        End If
        Return "ALTER TABLE " & name & " " & Emit(t, i, t.Count)
    End Function

    Private Function CreateIndex(t As List(Of Tok)) As String
        Dim w = t.FindIndex(Function(x) x.IsW("where"))
        Dim keep = Strip(t, 0, If(w < 0, t.Count, w))
        Return Emit(keep, 0, keep.Count)
    End Function
End Class

''' <summary>sys.* and INFORMATION_SCHEMA views over MariaDB's information_schema and the stand-in's module table.</summary>
Public Module Catalog
    Public Const Modules = "`__tsql_modules`"
    ''' <summary>
    ''' Object ids are CRC32 of the lowercased name with the top bit cleared, so a name always maps
    ''' to the same non-negative id. SQL Server assigns ids as objects are created, so a dropped and
    ''' recreated table gets a new id there but the same id here.
    ''' </summary>
    Private Const Oid = "CAST(CRC32(LOWER({0})) & 2147483647 AS SIGNED)"

    Private Function Id(col As String) As String
        Return String.Format(Oid, col)
    End Function

    ''' <summary>An object name given as a literal ('dbo.X', N'[dbo].[X]') as a MariaDB string expression.</summary>
    Public Function ObjName(arg As String) As String
        Dim s = arg.Trim()
        If s.StartsWith("'") AndAlso s.EndsWith("'") Then
            Dim v = s.Substring(1, s.Length - 2).Replace("''", "'").Replace("[", "").Replace("]", "")
            Dim parts = v.Split("."c).Where(Function(p) p <> "").ToList()
            v = parts.Last()
            Return Translator.Quote(v)
        End If
        Return "SUBSTRING_INDEX(REPLACE(REPLACE(" & s & ", '[', ''), ']', ''), '.', -1)"
    End Function

    Public Function ObjectId(arg As String) As String
        Dim n = ObjName(arg)
        Return "(SELECT MIN(object_id) FROM (" & View("sys.objects") & ") AS _o WHERE name = " & n & ")"
    End Function

    Public Function View(key As String) As String
        Dim objects = "SELECT TABLE_NAME AS name, " & Id("TABLE_NAME") & " AS object_id, CASE TABLE_TYPE WHEN 'VIEW' THEN 'V' ELSE 'U' END AS type, " &
            "CASE TABLE_TYPE WHEN 'VIEW' THEN 'VIEW' ELSE 'USER_TABLE' END AS type_desc, 1 AS schema_id, CREATE_TIME AS create_date, IFNULL(UPDATE_TIME, CREATE_TIME) AS modify_date, 0 AS parent_object_id, 0 AS is_ms_shipped " &
            "FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME <> '__tsql_modules' " &
            "UNION ALL SELECT name, " & Id("name") & ", type, CASE type WHEN 'P' THEN 'SQL_STORED_PROCEDURE' WHEN 'TR' THEN 'SQL_TRIGGER' ELSE 'SQL_SCALAR_FUNCTION' END, 1, created, created, 0, 0 FROM " & Modules
        Select Case key
            Case "sys.objects", "sys.all_objects", "sys.sysobjects"
                If key = "sys.sysobjects" Then Return "SELECT name, object_id AS id, type AS xtype, type, 1 AS uid FROM (" & objects & ") AS _so"
                Return objects
            Case "sys.tables"
                Return "SELECT TABLE_NAME AS name, " & Id("TABLE_NAME") & " AS object_id, 'U' AS type, 'USER_TABLE' AS type_desc, 1 AS schema_id, CREATE_TIME AS create_date, IFNULL(UPDATE_TIME, CREATE_TIME) AS modify_date, 0 AS is_ms_shipped FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_TYPE = 'BASE TABLE' AND TABLE_NAME <> '__tsql_modules'"
            Case "sys.views"
                Return "SELECT TABLE_NAME AS name, " & Id("TABLE_NAME") & " AS object_id, 'V' AS type, 1 AS schema_id FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_TYPE = 'VIEW'"
            Case "sys.procedures"
                Return "SELECT name, " & Id("name") & " AS object_id, type, 1 AS schema_id, created AS create_date, created AS modify_date FROM " & Modules & " WHERE type = 'P'"
            Case "sys.columns", "sys.all_columns", "sys.syscolumns"
                Return "SELECT COLUMN_NAME AS name, " & Id("TABLE_NAME") & " AS object_id, " & Id("TABLE_NAME") & " AS id, ORDINAL_POSITION AS column_id, IFNULL(CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION) AS max_length, " &
                    "IFNULL(NUMERIC_PRECISION, 0) AS `precision`, IFNULL(NUMERIC_SCALE, 0) AS scale, IS_NULLABLE = 'YES' AS is_nullable, EXTRA LIKE '%auto_increment%' AS is_identity, 0 AS is_computed, DATA_TYPE AS type_name " &
                    "FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE()"
            Case "sys.databases", "sys.sysdatabases"
                Return "SELECT SCHEMA_NAME AS name, CASE SCHEMA_NAME WHEN 'master' THEN 1 WHEN 'tempdb' THEN 2 WHEN 'model' THEN 3 WHEN 'msdb' THEN 4 ELSE 4 + " & Id("SCHEMA_NAME") & " END AS database_id, " &
                    "CASE SCHEMA_NAME WHEN 'master' THEN 1 ELSE 4 + " & Id("SCHEMA_NAME") & " END AS dbid, 0 AS state, 'ONLINE' AS state_desc, NOW() AS create_date " &
                    "FROM information_schema.SCHEMATA WHERE SCHEMA_NAME NOT IN ('information_schema', 'mysql', 'performance_schema', 'sys')"
            Case "sys.schemas"
                ' sys.schemas is one fixed row, dbo with id 1, whereas SQL Server lists every
                ' schema in the database.
                Return "SELECT 'dbo' AS name, 1 AS schema_id"
            Case "sys.types", "sys.systypes"
                ' sys.types is a single fixed row for int, whereas SQL Server lists every system
                ' and user-defined type.
                Return "SELECT 'int' AS name, 56 AS system_type_id, 56 AS user_type_id"
            Case "sys.indexes"
                Return "SELECT INDEX_NAME AS name, " & Id("TABLE_NAME") & " AS object_id, INDEX_NAME = 'PRIMARY' AS is_primary_key, NON_UNIQUE = 0 AS is_unique FROM information_schema.STATISTICS WHERE TABLE_SCHEMA = DATABASE() GROUP BY TABLE_NAME, INDEX_NAME, NON_UNIQUE"
            Case "sys.default_constraints", "sys.foreign_keys", "sys.check_constraints", "sys.key_constraints", "sys.triggers"
                ' The 1 = 0 filter keeps these views always empty, whereas SQL Server lists the
                ' defaults, foreign keys, check and key constraints, and triggers that exist.
                Return "SELECT CONSTRAINT_NAME AS name, " & Id("TABLE_NAME") & " AS parent_object_id, " & Id("CONSTRAINT_NAME") & " AS object_id FROM information_schema.TABLE_CONSTRAINTS WHERE TABLE_SCHEMA = DATABASE() AND 1 = 0"
            Case "information_schema.tables"
                Return "SELECT DATABASE() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, CASE TABLE_TYPE WHEN 'VIEW' THEN 'VIEW' ELSE 'BASE TABLE' END AS TABLE_TYPE FROM information_schema.TABLES WHERE TABLE_SCHEMA = DATABASE() AND TABLE_NAME <> '__tsql_modules'"
            Case "information_schema.columns"
                Return "SELECT DATABASE() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION, COLUMN_DEFAULT, IS_NULLABLE, DATA_TYPE, CHARACTER_MAXIMUM_LENGTH, NUMERIC_PRECISION, NUMERIC_SCALE FROM information_schema.COLUMNS WHERE TABLE_SCHEMA = DATABASE()"
            Case "information_schema.views"
                Return "SELECT DATABASE() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, VIEW_DEFINITION FROM information_schema.VIEWS WHERE TABLE_SCHEMA = DATABASE()"
            Case "information_schema.routines"
                Return "SELECT DATABASE() AS ROUTINE_CATALOG, 'dbo' AS ROUTINE_SCHEMA, name AS ROUTINE_NAME, name AS SPECIFIC_NAME, CASE type WHEN 'P' THEN 'PROCEDURE' ELSE 'FUNCTION' END AS ROUTINE_TYPE FROM " & Modules & " WHERE type <> 'TR'"
            Case "information_schema.table_constraints"
                Return "SELECT DATABASE() AS CONSTRAINT_CATALOG, 'dbo' AS CONSTRAINT_SCHEMA, CONSTRAINT_NAME, TABLE_NAME, CONSTRAINT_TYPE FROM information_schema.TABLE_CONSTRAINTS WHERE TABLE_SCHEMA = DATABASE()"
            Case "information_schema.key_column_usage"
                Return "SELECT CONSTRAINT_NAME, DATABASE() AS TABLE_CATALOG, 'dbo' AS TABLE_SCHEMA, TABLE_NAME, COLUMN_NAME, ORDINAL_POSITION FROM information_schema.KEY_COLUMN_USAGE WHERE TABLE_SCHEMA = DATABASE()"
            Case Else
                Return Nothing
        End Select
    End Function
End Module
