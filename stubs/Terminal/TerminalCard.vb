' Stand-in for the card reader of the payment terminals (ECR libraries dotNET_ECRLIB and
' CoreSkybandECR, and the Nami terminal the services stand-in plays on port 8888): the card
' "presented" to the terminal is read from a local file, and the terminal approves or declines from
' that card and the amount it is given. Same rules as stubs/Native/card.c (the native terminal stand-ins).
' The card file is named by the environment variable TERMINAL_CARD, else terminal-card.txt in the
' current folder or the program's folder; lines KEY=VALUE with PAN, EXPIRY (YYMM), SCHEME
' (P1/VC/MC/AX/DM/GN), BALANCE (e.g. 5000.00) and NAME. Without a file it reads a default mada card.
Imports System.Globalization
Imports System.IO

Friend Class TerminalResult
    Public Approved As Boolean
    Public Code As String          ' 000 approved, 100 bad amount, 101 expired, 111 invalid card, 116 no funds
    Public Text As String          ' APPROVED / DECLINED
    Public Scheme As String        ' P1 VC MC AX DM GN
    Public SchemeName As String    ' mada, Visa, MASTERCARD ...
    Public MaskedPan As String
    Public Rrn As String
    Public Stan As String
    Public AuthCode As String
    Public TerminalId As String = "STUB0001"
    Public AmountMinor As Long
    Public Expiry As String
    Public Stamp As String
End Class

Friend Module TerminalCard
    Private counter As Integer

    Private Function CardFile() As String
        Dim named As String = Environment.GetEnvironmentVariable("TERMINAL_CARD")
        If Not String.IsNullOrEmpty(named) Then Return named
        If File.Exists("terminal-card.txt") Then Return "terminal-card.txt"
        Return Path.Combine(AppDomain.CurrentDomain.BaseDirectory, "terminal-card.txt")
    End Function

    Public Function ParseMinor(text As String) As Long
        ' "12.34" gives 1234.
        Dim value As Decimal
        If Decimal.TryParse(If(text, "").Trim(), NumberStyles.Number, CultureInfo.InvariantCulture, value) Then Return CLng(Math.Round(value * 100))
        Return 0
    End Function

    Public Function Decide(amountMinor As Long) As TerminalResult
        Dim card As New Dictionary(Of String, String)(StringComparer.OrdinalIgnoreCase) From {
            {"PAN", "5888840000000013"}, {"EXPIRY", "3012"}, {"SCHEME", ""}, {"BALANCE", "5000.00"}, {"NAME", "MADA TEST CARD"}}
        Dim path As String = CardFile()
        If File.Exists(path) Then
            For Each line In File.ReadAllLines(path)
                Dim eq As Integer = line.IndexOf("="c)
                If eq > 0 Then card(line.Substring(0, eq).Trim()) = line.Substring(eq + 1).Trim()
            Next
        End If
        Dim pan As String = New String(card("PAN").Where(AddressOf Char.IsDigit).ToArray())
        Dim now As DateTime = DateTime.Now
        Dim r As New TerminalResult With {.AmountMinor = amountMinor, .Expiry = card("EXPIRY")}
        Dim expiry As Integer
        Integer.TryParse(card("EXPIRY"), expiry)
        If amountMinor <= 0 Then
            r.Code = "100"
        ElseIf Not LuhnOk(pan) Then
            r.Code = "111"
        ElseIf expiry < (now.Year Mod 100) * 100 + now.Month Then
            r.Code = "101"
        ElseIf amountMinor > ParseMinor(card("BALANCE")) Then
            r.Code = "116"
        Else
            r.Code = "000"
        End If
        r.Approved = r.Code = "000"
        r.Text = If(r.Approved, "APPROVED", "DECLINED")
        r.Scheme = If(card("SCHEME") <> "", card("SCHEME").ToUpperInvariant(), SchemeOf(pan))
        r.SchemeName = SchemeName(r.Scheme)
        r.MaskedPan = If(pan.Length > 10, pan.Substring(0, 6) & "******" & pan.Substring(pan.Length - 4), pan)
        counter += 1
        ' The STAN (and the RRN made from it) differ between terminals (processes) and between calls.
        Dim stan As Integer = CInt((CLng(now.TimeOfDay.TotalMilliseconds) + counter * 7919L + Process.GetCurrentProcess().Id * 104729L) Mod 1000000)
        r.Stan = stan.ToString("D6")
        r.Rrn = (now.Year Mod 100).ToString("D2") & now.DayOfYear.ToString("D3") & stan.ToString("D7")
        r.AuthCode = If(r.Approved, ((amountMinor * 7919 + stan) Mod 1000000).ToString("D6"), "")
        r.Stamp = now.ToString("yyMMddHHmmss", CultureInfo.InvariantCulture)
        Return r
    End Function

    Private Function LuhnOk(pan As String) As Boolean
        If pan.Length < 12 Then Return False
        Dim sum As Integer = 0
        For i As Integer = 0 To pan.Length - 1
            Dim d As Integer = AscW(pan(pan.Length - 1 - i)) - 48
            If i Mod 2 = 1 Then d *= 2 : If d > 9 Then d -= 9
            sum += d
        Next
        Return sum Mod 10 = 0
    End Function

    Private Function SchemeOf(pan As String) As String
        If pan.StartsWith("5888") OrElse pan.StartsWith("4464") OrElse pan.StartsWith("9682") Then Return "P1"
        If pan.StartsWith("4") Then Return "VC"
        If pan.StartsWith("34") OrElse pan.StartsWith("37") Then Return "AX"
        If pan.StartsWith("50") OrElse pan.StartsWith("6") Then Return "DM"
        If pan.StartsWith("5") OrElse pan.StartsWith("2") Then Return "MC"
        Return "GN"
    End Function

    Private Function SchemeName(scheme As String) As String
        Select Case scheme
            Case "P1" : Return "mada"
            Case "VC" : Return "Visa"
            Case "MC" : Return "MASTERCARD"
            Case "AX" : Return "AMERICAN EXPRESS"
            Case "DM" : Return "MAESTRO"
            Case Else : Return "GCCNET"
        End Select
    End Function
End Module
