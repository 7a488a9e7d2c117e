' Stand-in for the Nami payment terminal (the ECR that CoreSkybandECR.InteroperableService talks to
' over a serial port, and that Classes ClsNamiBank reaches over TCP port 8888): its frames and
' its answers. A frame is the transaction type (two digits) and the request's fields, separated by
' 0xFC, then 0xFC, ETX and an LRC byte (XOR of the bytes after STX up to ETX); the terminal answers
' with its fields separated by 0xFC, then ETX and LRC. Type 17 opens a session and hands out a call
' sign, 18 ends the configuration screen, 0 is a purchase "<stamp>;<amount minor>;0;<register+ref>!"
' signed with SHA-256 of (ref & call sign); the card and the amount decide it (TerminalCard).
' Answer fields: 0 type, 1 stamp, 2 response code, 3 call sign or status, 4 PAN, 5 amount, 6 auth
' code, 7 STAN, 8 terminal id, 9 scheme, 10 RRN, 11 scheme name.
Imports System.Security.Cryptography
Imports System.Text

Friend Class NamiTerminal
    Private callSign As String = ""

    Public Shared Function Sha256Hex(text As String) As String
        Using sha As SHA256 = SHA256.Create()
            Dim sb As New StringBuilder()
            For Each b As Byte In sha.ComputeHash(Encoding.UTF8.GetBytes(If(text, "")))
                sb.Append(b.ToString("x2"))
            Next
            Return sb.ToString()
        End Using
    End Function

    ''' <summary>Packs a request into a frame in block (STX, type, fields, 0xFC, ETX, LRC).</summary>
    Public Shared Sub Pack(request As String, trxType As Integer, signature As String, block As Byte())
        Dim bytes As New List(Of Byte) From {2}
        bytes.AddRange(Encoding.ASCII.GetBytes(trxType.ToString("D2")))
        bytes.Add(&HFC)
        For Each b As Byte In Encoding.ASCII.GetBytes(If(request, ""))
            bytes.Add(If(b = AscW(";"c), CByte(&HFC), b))
        Next
        If Not String.IsNullOrEmpty(signature) Then
            bytes.Add(&HFC)
            bytes.AddRange(Encoding.ASCII.GetBytes(signature))
        End If
        bytes.Add(&HFC)
        bytes.Add(3)
        bytes.Add(Lrc(bytes, 1, bytes.Count - 1))
        Array.Clear(block, 0, block.Length)
        bytes.CopyTo(0, block, 0, Math.Min(bytes.Count, block.Length))
    End Sub

    Public Shared Function Lrc(bytes As IList(Of Byte), first As Integer, last As Integer) As Byte
        Dim x As Byte = 0
        For i As Integer = first To last
            x = x Xor bytes(i)
        Next
        Return x
    End Function

    ''' <summary>Answers one frame as the terminal does; Nothing when the frame is not valid.</summary>
    Public Function AnswerFrame(frame As Byte()) As Byte()
        Dim etx As Integer = Array.IndexOf(frame, CByte(3))
        If frame.Length < 5 OrElse frame(0) <> 2 OrElse etx < 0 OrElse etx + 1 >= frame.Length Then Return Nothing
        If Lrc(frame, 1, etx) <> frame(etx + 1) Then Return Nothing
        Dim fields As New List(Of String)
        Dim current As New StringBuilder()
        For i As Integer = 1 To etx - 1
            If frame(i) = &HFC Then
                fields.Add(current.ToString()) : current.Clear()
            Else
                current.Append(ChrW(frame(i)))
            End If
        Next
        ' fields: type, the request's fields, [signature]; the last one is empty (the 0xFC before ETX).
        Dim trxType As Integer = CInt(Val(fields(0)))
        Dim text As String = Answer(trxType, fields.Skip(1).ToList())
        Dim reply As New List(Of Byte)
        For Each ch As Char In text
            reply.Add(If(ch = ";"c, CByte(&HFC), CByte(AscW(ch) And &HFF)))
        Next
        reply.Add(3)
        reply.Add(Lrc(reply, 0, reply.Count - 1))
        Return reply.ToArray()
    End Function

    ''' <summary>The terminal's answer to a request of the given type, fields separated by ';'.</summary>
    Public Function Answer(trxType As Integer, requestFields As IList(Of String)) As String
        Dim stamp As String = If(requestFields.Count > 0, requestFields(0), "")
        Select Case trxType
            Case 17
                callSign = (DateTime.Now.Ticks Mod 100000000).ToString("D8")
                Return "17;" & stamp & ";00;" & callSign
            Case 18
                If callSign = "" Then Return "18;" & stamp & ";10;NO SESSION"
                Return "18;" & stamp & ";00;CONFIG END"
            Case 0
                Dim amountText As String = If(requestFields.Count > 1, requestFields(1), "")
                Dim local As String = If(requestFields.Count > 3, requestFields(3).TrimEnd("!"c), "")
                Dim signature As String = If(requestFields.Count > 4, requestFields(4), "")
                Dim ecrRef As String = If(local.Length >= 6, local.Substring(local.Length - 6), "")
                If callSign = "" OrElse Not String.Equals(signature, Sha256Hex(ecrRef & callSign), StringComparison.OrdinalIgnoreCase) Then
                    Return "0;" & stamp & ";301;DECLINED;;" & amountText & ";;;;;;"
                End If
                Dim minor As Long
                Long.TryParse(amountText, minor)
                Dim r As TerminalResult = TerminalCard.Decide(minor)
                Return String.Join(";", New String() {"0", stamp, r.Code, r.Text, r.MaskedPan, amountText, r.AuthCode, r.Stan, r.TerminalId, r.Scheme, r.Rrn, r.SchemeName})
            Case Else
                Return trxType.ToString() & ";" & stamp & ";12;UNKNOWN REQUEST"
        End Select
    End Function
End Class
