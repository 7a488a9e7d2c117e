' Stand-in for SQL Server: the TDS wire format (packets, tokens, data types) as SqlClient reads and writes it.
Imports System.IO
Imports System.Net.Sockets

''' <summary>Reads and writes TDS packets on one client socket.</summary>
Public Class TdsStream
    Private ReadOnly _s As NetworkStream
    Public PacketSize As Integer = 4096
    Public LastStatus As Byte

    Public Sub New(s As NetworkStream)
        _s = s
    End Sub

    Private Function ReadExact(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Dim got = 0
        While got < n
            Dim r = _s.Read(b, got, n - got)
            If r <= 0 Then Throw New EndOfStreamException()
            got += r
        End While
        Return b
    End Function

    ''' <summary>Reads one message (all packets up to end-of-message); returns its type, or -1 at end of stream.</summary>
    Public Function ReadMessage(ByRef data As Byte()) As Integer
        Dim ms As New MemoryStream()
        Dim type = -1
        Dim first = True
        Try
            Do
                Dim h = ReadExact(8)
                type = h(0)
                Dim len = (CInt(h(2)) << 8) Or h(3)
                If len > 8 Then ms.Write(ReadExact(len - 8), 0, len - 8)
                If first Then LastStatus = h(1) : first = False
                If (h(1) And 1) <> 0 Then Exit Do
            Loop
        Catch ex As EndOfStreamException
            Return -1
        Catch ex As IOException
            Return -1
        End Try
        data = ms.ToArray()
        Return type
    End Function

    Public Sub WriteMessage(type As Byte, payload As Byte())
        If Program.Verbose AndAlso payload.Length < 400 Then Console.WriteLine("  tds out: " & Convert.ToHexString(payload))
        Dim max = PacketSize - 8
        Dim pos = 0
        Dim id As Byte = 1
        Do
            Dim n = Math.Min(max, payload.Length - pos)
            Dim last = pos + n >= payload.Length
            Dim p(n + 7) As Byte
            p(0) = type : p(1) = If(last, CByte(1), CByte(0))
            p(2) = CByte((n + 8) >> 8) : p(3) = CByte((n + 8) And &HFF)
            ' Bytes 4 and 5, the SPID, stay zero in every packet, where SQL Server puts the
            ' session's process id there.
            p(6) = id : id = CByte((id + 1) And &HFF)
            Buffer.BlockCopy(payload, pos, p, 8, n)
            _s.Write(p, 0, p.Length)
            pos += n
            If last Then Exit Do
        Loop
        _s.Flush()
    End Sub
End Class

''' <summary>Reads TDS little-endian values from a message.</summary>
Public Class TdsReader
    Public ReadOnly Data As Byte()
    Public Pos As Integer

    Public Sub New(d As Byte(), Optional p As Integer = 0)
        Data = d : Pos = p
    End Sub

    Public ReadOnly Property AtEnd As Boolean
        Get
            Return Pos >= Data.Length
        End Get
    End Property
    Public Function U8() As Byte
        Pos += 1 : Return Data(Pos - 1)
    End Function
    Public Function U16() As Integer
        Pos += 2 : Return BitConverter.ToUInt16(Data, Pos - 2)
    End Function
    Public Function I32() As Integer
        Pos += 4 : Return BitConverter.ToInt32(Data, Pos - 4)
    End Function
    Public Function U32() As UInteger
        Pos += 4 : Return BitConverter.ToUInt32(Data, Pos - 4)
    End Function
    Public Function I64() As Long
        Pos += 8 : Return BitConverter.ToInt64(Data, Pos - 8)
    End Function
    Public Function Bytes(n As Integer) As Byte()
        Dim b(n - 1) As Byte
        Buffer.BlockCopy(Data, Pos, b, 0, n)
        Pos += n
        Return b
    End Function
    Public Function UniStr(chars As Integer) As String
        Dim s = Encoding.Unicode.GetString(Data, Pos, chars * 2)
        Pos += chars * 2
        Return s
    End Function
    Public Function BVarchar() As String
        Return UniStr(U8())
    End Function
    Public Function UsVarchar() As String
        Return UniStr(U16())
    End Function
    ''' <summary>A partly-length-prefixed value (varchar(max) and the like).</summary>
    Public Function Plp() As Byte()
        Dim total = I64()
        If total = -1 Then Return Nothing
        Dim ms As New MemoryStream()
        Do
            Dim n = CInt(U32())
            If n = 0 Then Exit Do
            ms.Write(Data, Pos, n) : Pos += n
        Loop
        Return ms.ToArray()
    End Function

    ''' <summary>Reads a TYPE_INFO and the value after it (RPC parameters); returns the value and its SQL type name.</summary>
    Public Function TypedValue(ByRef typeName As String) As Object
        Dim t = U8()
        Select Case t
            Case &H26 ' INTN
                Dim l = U8() : typeName = Choose(If(l = 8, 4, If(l = 4, 3, If(l = 2, 2, 1))), "tinyint", "smallint", "int", "bigint")
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Select Case n
                    Case 1 : Return CInt(U8())
                    Case 2 : Return CInt(BitConverter.ToInt16(Bytes(2), 0))
                    Case 4 : Return I32()
                    Case Else : Return I64()
                End Select
            Case &H30 : typeName = "tinyint" : Return CInt(U8())
            Case &H34 : typeName = "smallint" : Return CInt(BitConverter.ToInt16(Bytes(2), 0))
            Case &H38 : typeName = "int" : Return I32()
            Case &H7F : typeName = "bigint" : Return I64()
            Case &H32 : typeName = "bit" : Return U8() <> 0
            Case &H68 ' BITN
                U8() : typeName = "bit"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Return U8() <> 0
            Case &H6D, &H3E, &H3B ' FLTN, FLT8, FLT4
                Dim n As Integer
                If t = &H6D Then U8() : n = U8() Else n = If(t = &H3E, 8, 4)
                typeName = "float"
                If n = 0 Then Return DBNull.Value
                If n = 4 Then Return CDbl(BitConverter.ToSingle(Bytes(4), 0))
                Return BitConverter.ToDouble(Bytes(8), 0)
            Case &H6E, &H3C, &H7A ' MONEYN, MONEY, MONEY4
                Dim n As Integer
                If t = &H6E Then U8() : n = U8() Else n = If(t = &H3C, 8, 4)
                typeName = "money"
                If n = 0 Then Return DBNull.Value
                If n = 4 Then Return CDec(I32()) / 10000D
                Dim hi = I32() : Dim lo = U32()
                Return CDec((CLng(hi) << 32) Or lo) / 10000D
            Case &H6A, &H6C ' DECIMALN, NUMERICN
                U8() : Dim prec = U8() : Dim scale = U8()
                typeName = "decimal(" & prec & "," & scale & ")"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim sign = U8()
                Dim mag = Bytes(n - 1)
                Dim bi As New System.Numerics.BigInteger(mag.Concat(New Byte() {0}).ToArray())
                Dim d = CDec(bi)
                For i = 1 To scale : d /= 10D : Next
                Return If(sign = 0, -d, d)
            Case &H6F, &H3D, &H3A ' DATETIMN, DATETIME, DATETIM4
                Dim n As Integer
                If t = &H6F Then U8() : n = U8() Else n = If(t = &H3D, 8, 4)
                typeName = "datetime"
                If n = 0 Then Return DBNull.Value
                If n = 4 Then
                    Dim days = U16() : Dim mins = U16()
                    Return New DateTime(1900, 1, 1).AddDays(days).AddMinutes(mins)
                End If
                Dim dd = I32() : Dim ticks = U32()
                Return New DateTime(1900, 1, 1).AddDays(dd).AddMilliseconds(Math.Round(ticks * 10.0 / 3.0))
            Case &H28 ' DATEN
                typeName = "date"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Return New DateTime(1, 1, 1).AddDays(Days3())
            Case &H29, &H2A, &H2B ' TIMEN, DATETIME2N, DATETIMEOFFSETN
                Dim scale = U8()
                ' datetime2 and datetimeoffset parameters are both reported as datetime, and a
                ' datetimeoffset comes back as a DateTime with its offset added into the time and
                ' then dropped, where SQL Server keeps each type and the offset.
                typeName = If(t = &H29, "time", "datetime")
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Dim tl = If(scale <= 2, 3, If(scale <= 4, 4, 5))
                Dim tb = Bytes(tl)
                Dim tv As Long = 0
                For i = tl - 1 To 0 Step -1 : tv = (tv << 8) Or tb(i) : Next
                For i = scale To 6 : tv *= 10 : Next
                Dim ts = New TimeSpan(tv)
                If t = &H29 Then Return ts
                Dim dt = New DateTime(1, 1, 1).AddDays(Days3()).Add(ts)
                If t = &H2B Then
                    Dim off = BitConverter.ToInt16(Bytes(2), 0)
                    dt = dt.AddMinutes(off)
                End If
                Return dt
            Case &H24 ' GUIDN
                U8() : typeName = "uniqueidentifier"
                Dim n = U8()
                If n = 0 Then Return DBNull.Value
                Return New Guid(Bytes(16)).ToString()
            Case &HE7, &HEF, &HA7, &HAF ' NVARCHAR, NCHAR, VARCHAR, CHAR
                ' The five collation bytes are skipped, so varchar and char values are always
                ' decoded as Latin-1, and char and nchar are named varchar and nvarchar, where SQL
                ' Server uses the collation's code page and keeps the fixed-length types.
                Dim maxLen = U16() : Bytes(5)
                Dim uni = (t = &HE7 OrElse t = &HEF)
                typeName = If(uni, "nvarchar", "varchar")
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim n = U16()
                    If n = &HFFFF Then raw = Nothing Else raw = Bytes(n)
                End If
                If raw Is Nothing Then Return DBNull.Value
                Return If(uni, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
            Case &HA5, &HAD ' VARBINARY, BINARY
                Dim maxLen = U16()
                typeName = "varbinary"
                Dim raw As Byte()
                If maxLen = &HFFFF Then
                    raw = Plp()
                Else
                    Dim n = U16()
                    If n = &HFFFF Then raw = Nothing Else raw = Bytes(n)
                End If
                If raw Is Nothing Then Return DBNull.Value
                Return raw
            Case &H63, &H23, &H22 ' NTEXT, TEXT, IMAGE (as RPC parameters: max length, collation, then length and data)
                I32()
                If t <> &H22 Then Bytes(5)
                ' TEXT is named nvarchar here though its bytes are decoded as Latin-1 below; SQL
                ' Server keeps text, ntext and image as their own types.
                typeName = If(t = &H22, "varbinary", "nvarchar")
                Dim n = I32()
                If n = -1 Then Return DBNull.Value
                Dim raw = Bytes(n)
                If t = &H22 Then Return raw
                Return If(t = &H63, Encoding.Unicode.GetString(raw), Encoding.Latin1.GetString(raw))
            Case &HF1 ' XML
                Dim schemaPresent = U8()
                If schemaPresent <> 0 Then BVarchar() : BVarchar() : UsVarchar()
                typeName = "nvarchar"
                Dim raw = Plp()
                If raw Is Nothing Then Return DBNull.Value
                Return Encoding.Unicode.GetString(raw)
            Case Else
                ' Any other parameter type, such as sql_variant or a table-valued parameter, fails
                ' here, though SQL Server accepts them.
                Throw New NotSupportedException("TDS parameter type 0x" & Hex(t))
        End Select
    End Function

    Private Function Days3() As Integer
        Dim b = Bytes(3)
        Return b(0) Or (CInt(b(1)) << 8) Or (CInt(b(2)) << 16)
    End Function
End Class

''' <summary>A result column as sent in COLMETADATA.</summary>
Public Class TdsColumn
    Public Name As String
    Public Kind As String          ' int, bigint, smallint, tinyint, bit, float, real, decimal, datetime, nvarchar, varbinary, guid
    Public Size As Integer         ' characters for nvarchar, bytes for varbinary; -1 = max
    Public Precision As Integer = 18
    Public Scale As Integer
    Public Nullable As Boolean = True
    Public Identity As Boolean
    Public Key As Boolean
    Public BaseTable As String
    Public BaseColumn As String
    Public Wide As Boolean         ' MariaDB gave a BIGINT for an expression
End Class

''' <summary>Builds the tokens of one response message.</summary>
Public Class TdsWriter
    Public ReadOnly Ms As New MemoryStream()
    ''' <summary>
    ''' Every nvarchar column is described with this one fixed collation, whatever collation the
    ''' database or column has.
    ''' </summary>
    Public Shared ReadOnly Collation As Byte() = {&H9, &H4, &HD0, &H0, &H34}

    Public Sub U8(b As Integer)
        Ms.WriteByte(CByte(b And &HFF))
    End Sub
    Public Sub U16(v As Integer)
        U8(v) : U8(v >> 8)
    End Sub
    Public Sub I32(v As Integer)
        Ms.Write(BitConverter.GetBytes(v), 0, 4)
    End Sub
    Public Sub I64(v As Long)
        Ms.Write(BitConverter.GetBytes(v), 0, 8)
    End Sub
    Public Sub Raw(b As Byte())
        Ms.Write(b, 0, b.Length)
    End Sub
    Public Sub BVarchar(s As String)
        s = If(s, "")
        If s.Length > 255 Then s = s.Substring(0, 255)
        U8(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub
    Public Sub UsVarchar(s As String)
        s = If(s, "")
        U16(s.Length) : Raw(Encoding.Unicode.GetBytes(s))
    End Sub

    ''' <summary>Writes a token whose body starts with a USHORT length.</summary>
    Public Sub Token(tok As Integer, body As Action(Of TdsWriter))
        Dim w As New TdsWriter()
        body(w)
        U8(tok) : U16(CInt(w.Ms.Length)) : Raw(w.Ms.ToArray())
    End Sub

    Public Sub EnvChange(type As Integer, newV As String, oldV As String)
        Token(&HE3, Sub(w)
                        w.U8(type) : w.BVarchar(newV) : w.BVarchar(oldV)
                    End Sub)
    End Sub
    Public Sub EnvChangeBin(type As Integer, newV As Byte(), oldV As Byte())
        Token(&HE3, Sub(w)
                        w.U8(type)
                        w.U8(newV.Length) : w.Raw(newV)
                        w.U8(oldV.Length) : w.Raw(oldV)
                    End Sub)
    End Sub

    Public Sub Message(isError As Boolean, number As Integer, state As Integer, cls As Integer, text As String, Optional proc As String = "", Optional line As Integer = 1)
        Token(If(isError, &HAA, &HAB), Sub(w)
                                           w.I32(number) : w.U8(state) : w.U8(cls)
                                           ' The server name in every message is this fixed text,
                                           ' where SQL Server sends its own instance name.
                                           w.UsVarchar(text) : w.BVarchar("SQLSTANDIN") : w.BVarchar(proc) : w.I32(line)
                                       End Sub)
    End Sub

    Public Const DoneMore = &H1, DoneError = &H2, DoneInXact = &H4, DoneCount = &H10, DoneAttn = &H20
    Public Sub Done(tok As Integer, status As Integer, curCmd As Integer, rows As Long)
        U8(tok) : U16(status) : U16(curCmd) : I64(rows)
    End Sub

    ''' <summary>SqlClient reads a NOT NULL int/bit/float/datetime column as the fixed-length type (no length byte).</summary>
    Private Shared Function FixedType(c As TdsColumn) As Integer
        If c.Nullable Then Return 0
        Select Case c.Kind
            Case "tinyint" : Return &H30
            Case "smallint" : Return &H34
            Case "int" : Return &H38
            Case "bigint" : Return &H7F
            Case "bit" : Return &H32
            Case "float" : Return &H3E
            Case "real" : Return &H3B
            Case "datetime" : Return &H3D
            Case Else : Return 0
        End Select
    End Function

    Public Sub TypeInfo(c As TdsColumn)
        Dim fx = FixedType(c)
        If fx <> 0 Then U8(fx) : Return
        Select Case c.Kind
            Case "tinyint" : U8(&H26) : U8(1)
            Case "smallint" : U8(&H26) : U8(2)
            Case "int" : U8(&H26) : U8(4)
            Case "bigint" : U8(&H26) : U8(8)
            Case "bit" : U8(&H68) : U8(1)
            Case "float" : U8(&H6D) : U8(8)
            Case "real" : U8(&H6D) : U8(4)
            Case "decimal" : U8(&H6A) : U8(DecLen(c.Precision)) : U8(c.Precision) : U8(c.Scale)
            Case "datetime" : U8(&H6F) : U8(8)
            Case "guid" : U8(&H24) : U8(16)
            Case "varbinary"
                U8(&HA5) : U16(If(c.Size < 0 OrElse c.Size > 8000, &HFFFF, Math.Max(1, c.Size)))
            Case Else ' nvarchar
                U8(&HE7) : U16(If(c.Size < 0 OrElse c.Size > 4000, &HFFFF, Math.Max(1, c.Size) * 2)) : Raw(Collation)
        End Select
    End Sub

    Public Shared Function DecLen(prec As Integer) As Integer
        Return If(prec <= 9, 5, If(prec <= 19, 9, If(prec <= 28, 13, 17)))
    End Function

    Private Sub Plp(b As Byte())
        I64(b.Length)
        If b.Length > 0 Then I32(b.Length) : Raw(b)
        I32(0)
    End Sub

    ''' <summary>Writes one value in the encoding of the column's type.</summary>
    Public Sub Value(c As TdsColumn, v As Object)
        Dim isNull = v Is Nothing OrElse TypeOf v Is DBNull
        If FixedType(c) <> 0 Then
            ' fixed length: the value without its length byte (a NULL here would break the stream; send 0)
            Dim tmp As New TdsWriter()
            tmp.Value(New TdsColumn With {.Kind = c.Kind, .Nullable = True}, If(isNull, If(c.Kind = "datetime", CObj(New DateTime(1900, 1, 1)), CObj(0)), v))
            Dim b = tmp.ToArray()
            Ms.Write(b, 1, b.Length - 1)
            Return
        End If
        Select Case c.Kind
            Case "tinyint", "smallint", "int", "bigint"
                Dim n = If(c.Kind = "tinyint", 1, If(c.Kind = "smallint", 2, If(c.Kind = "int", 4, 8)))
                If isNull Then U8(0) : Return
                U8(n)
                Dim l As Long
                If TypeOf v Is Boolean Then l = If(CBool(v), 1, 0) Else l = Convert.ToInt64(Convert.ToDecimal(v))
                Dim b = BitConverter.GetBytes(l)
                Ms.Write(b, 0, n)
            Case "bit"
                If isNull Then U8(0) : Return
                U8(1)
                If TypeOf v Is String Then
                    Dim s = CStr(v).Trim()
                    U8(If(s = "1" OrElse s.Equals("true", StringComparison.OrdinalIgnoreCase), 1, 0))
                Else
                    U8(If(Convert.ToDecimal(If(TypeOf v Is Boolean, If(CBool(v), 1, 0), v)) <> 0, 1, 0))
                End If
            Case "float", "real"
                If isNull Then U8(0) : Return
                If c.Kind = "real" Then U8(4) : Raw(BitConverter.GetBytes(Convert.ToSingle(v))) Else U8(8) : Raw(BitConverter.GetBytes(Convert.ToDouble(v)))
            Case "decimal"
                If isNull Then U8(0) : Return
                Dim d = Math.Round(Convert.ToDecimal(v), c.Scale, MidpointRounding.AwayFromZero)
                Dim n = DecLen(c.Precision)
                U8(n) : U8(If(d < 0, 0, 1))
                Dim bi = New System.Numerics.BigInteger(Math.Abs(d) * CDec(Math.Pow(10, c.Scale)))
                Dim mag = bi.ToByteArray()
                Dim buf(n - 2) As Byte
                Buffer.BlockCopy(mag, 0, buf, 0, Math.Min(mag.Length, n - 1))
                Raw(buf)
            Case "datetime"
                If isNull Then U8(0) : Return
                Dim dt As DateTime
                If TypeOf v Is DateTime Then
                    dt = CDate(v)
                ElseIf TypeOf v Is TimeSpan Then
                    dt = New DateTime(1900, 1, 1).Add(CType(v, TimeSpan))
                ElseIf TypeOf v Is DateOnly Then
                    dt = CType(v, DateOnly).ToDateTime(TimeOnly.MinValue)
                Else
                    dt = Convert.ToDateTime(v, Globalization.CultureInfo.InvariantCulture)
                End If
                Dim base = New DateTime(1900, 1, 1)
                Dim days = CInt(Math.Floor((dt - base).TotalDays))
                Dim rest = dt - base.AddDays(days)
                Dim ticks = CLng(Math.Round(rest.Ticks / 10000D * 0.3D))
                If ticks >= 25920000 Then days += 1 : ticks = 0
                U8(8) : I32(days) : I32(CInt(ticks))
            Case "guid"
                If isNull Then U8(0) : Return
                Dim g As Guid
                If TypeOf v Is Guid Then g = CType(v, Guid) Else g = Guid.Parse(v.ToString())
                U8(16) : Raw(g.ToByteArray())
            Case "varbinary"
                Dim b As Byte() = Nothing
                If Not isNull Then b = If(TypeOf v Is Byte(), CType(v, Byte()), Encoding.UTF8.GetBytes(v.ToString()))
                If c.Size < 0 OrElse c.Size > 8000 Then
                    If b Is Nothing Then I64(-1) Else Plp(b)
                Else
                    If b Is Nothing Then U16(&HFFFF) Else U16(b.Length) : Raw(b)
                End If
            Case Else
                Dim b As Byte() = Nothing
                If Not isNull Then b = Encoding.Unicode.GetBytes(ToText(v))
                If c.Size < 0 OrElse c.Size > 4000 Then
                    If b Is Nothing Then I64(-1) Else Plp(b)
                Else
                    If b IsNot Nothing AndAlso b.Length > Math.Max(1, c.Size) * 2 Then ReDim Preserve b(Math.Max(1, c.Size) * 2 - 1)
                    If b Is Nothing Then U16(&HFFFF) Else U16(b.Length) : Raw(b)
                End If
        End Select
    End Sub

    Public Shared Function ToText(v As Object) As String
        If TypeOf v Is Byte() Then Return Encoding.UTF8.GetString(CType(v, Byte()))
        If TypeOf v Is DateTime Then Return CDate(v).ToString("yyyy-MM-dd HH:mm:ss", Globalization.CultureInfo.InvariantCulture)
        If TypeOf v Is Boolean Then Return If(CBool(v), "1", "0")
        Return Convert.ToString(v, Globalization.CultureInfo.InvariantCulture)
    End Function

    Public Sub ColMetadata(cols As List(Of TdsColumn), browse As Boolean)
        U8(&H81) : U16(cols.Count)
        For Each c In cols
            I32(0)
            Dim flags = 0
            If c.Nullable Then flags = flags Or 1
            If c.Identity Then flags = flags Or &H10 Else flags = flags Or &H8 ' updatability "unknown": SqlClient reads bits 0x0B, so 0x8 means writable
            If c.Key AndAlso browse Then flags = flags Or &H4000
            U16(flags)
            TypeInfo(c)
            BVarchar(c.Name)
        Next
        If Not browse Then Return
        ' Browse mode (NO_BROWSETABLE / key info): the base tables and each column's table, key flag and base name.
        Dim tables = cols.Where(Function(c) Not String.IsNullOrEmpty(c.BaseTable)).Select(Function(c) c.BaseTable).Distinct(StringComparer.OrdinalIgnoreCase).ToList()
        Token(&HA4, Sub(w)
                        For Each t In tables
                            w.U8(1) : w.UsVarchar(t)
                        Next
                    End Sub)
        Token(&HA5, Sub(w)
                        For i = 0 To cols.Count - 1
                            Dim c = cols(i)
                            Dim tn = If(String.IsNullOrEmpty(c.BaseTable), 0, tables.FindIndex(Function(x) String.Equals(x, c.BaseTable, StringComparison.OrdinalIgnoreCase)) + 1)
                            Dim st = 0
                            If tn = 0 Then st = st Or &H4
                            If c.Key Then st = st Or &H8
                            Dim diff = tn > 0 AndAlso Not String.IsNullOrEmpty(c.BaseColumn) AndAlso Not String.Equals(c.BaseColumn, c.Name, StringComparison.Ordinal)
                            If diff Then st = st Or &H20
                            w.U8(i + 1) : w.U8(tn) : w.U8(st)
                            If diff Then w.BVarchar(c.BaseColumn)
                        Next
                    End Sub)
    End Sub

    Public Sub Row(cols As List(Of TdsColumn), vals As Object())
        Dim start = Ms.Length
        Try
            U8(&HD1)
            For i = 0 To cols.Count - 1
                Value(cols(i), vals(i))
            Next
        Catch ex As Exception
            ' a value that does not fit its column: drop the half-written row so the stream stays readable
            Ms.SetLength(start)
            Throw New SqlErr(8115, "Conversion error in a result value: " & ex.Message)
        End Try
    End Sub

    Public Function ToArray() As Byte()
        Return Ms.ToArray()
    End Function
End Class
