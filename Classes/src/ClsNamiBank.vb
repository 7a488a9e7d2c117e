' Runs one card purchase on a Nami payment terminal, over a serial port or over TCP port 8888
' depending on whether the port name parses as an IPv4 address. Both paths follow the same order:
' a type-17 request whose response supplies the callsign, then a type-18 request that must answer
' 00 or 000, then the purchase request signed by hashing the ECR reference plus the callsign. The
' six-digit ECR reference and the last RRN/STAN pair live in per-user storage through ClsClasses,
' so they carry over from one sale to the next. Responses are read as semicolon-separated fields
' by position, and busy code 995 is retried by Send or Exchange.
Imports System.Globalization
Imports System.Text
Imports System.Text.RegularExpressions
Imports System.Threading
Imports CoreSkybandECR


''' <summary>
''' Callers use only Sale; every other member is private and shared, so the class keeps no instance
''' state.
''' </summary>
Public Class ClsNamiBank
    ' Busy code returned by the Nami ECR simulator.
    Private Const BusyCode As String = "995"
    ' The simulator keeps returning 995 while it handles the automatic
    ' REMOVE_CARD screen. Busy responses are retried for up to BusyWindowMs,
    ' waiting BusyDelayMs between attempts.
    Private Const BusyWindowMs As Integer = 60000
    Private Const BusyDelayMs As Integer = 1000
    ''' <summary>
    ''' Prefixed to the ECR reference to form the purchase's local operation field, so reference
    ''' 000042 gives 12345678000042; the TCP start requests write the same digits literally.
    ''' </summary>
    Private Const CashRegister As String = "12345678"
    ''' <summary>
    ''' Every TCP attempt in Exchange connects to this port.
    ''' </summary>
    Private Const NamiPort As Integer = 8888

    Public Shared Function Sale(ByVal portName As String, ByVal amountMinorText As String) As NamiSaleResult
        Dim ip As String = ""
        If TcpEndpoint(portName, ip) Then Return SaleTcp(ip, amountMinorText)

        Dim result As New NamiSaleResult
        Dim portNo As Integer = ComNumber(portName)
        Dim amountMinor As Integer = MinorUnits(amountMinorText)
        ' A zero or unparseable port or amount returns before any connection is opened.
        If portNo <= 0 Then Return result
        If amountMinor <= 0 Then Return result

        Dim clsClass As New ClsClasses
        Dim app As String = clsClass.GetApplicationName

        ' The ECR reference (LOCALNUMBER) starts from 000001 and is stored
        ' after each completed purchase.
        Dim ecrTrn As String = SixDigits(RegText(clsClass, app, "NamiEcrRef"), "000001")
        Dim lastRRN As String = RegText(clsClass, app, "NamiLastRrn")
        Dim lastStan As String = RegText(clsClass, app, "NamiLastStan")

        Dim ecr As New InteroperableService
        ' The connection, and every doCOMTransaction in Send, uses 115200 baud, no parity, 8 data
        ' bits and 1 stop bit.
        ecr.DtrEnable = True
        ecr.RtsEnable = True

        Try
            ' Returning here still runs the Finally block, which disconnects.
            If ecr.doCOMConnection(portNo, "115200", "None", 8, 1) <> 0 Then Return result

            ' Start the Nami session.
            Dim callSign As String = ""
            Dim startResp As String = ""
            Dim startReq As String = Stamp() & ";" & CashRegister & "!"
            If Send(ecr, portNo, startReq, 17, "", startResp) <> 0 Then Return result
            ' Send hands back 995 once its busy window has run out, so the busy case has to be
            ' checked here.
            If ResponseCode(startResp) = BusyCode Then Return result
            callSign = FieldAt(startResp, 3)    ' Callsign is index 3.
            If callSign = "" Then Return result

            ' Register the end of the initial configuration screen.
            startResp = ""
            Dim endConfigReq As String = Stamp() & ";" & CashRegister & "!"
            If Send(ecr, portNo, endConfigReq, 18, "", startResp) <> 0 Then Return result
            ' The terminal may report success with either two or three digits, so both forms are
            ' accepted.
            If ResponseCode(startResp) <> "00" AndAlso ResponseCode(startResp) <> "000" Then Return result

            ' Purchase. The same ECRTrn is used while waiting for the user to
            ' enter the PIN and pass the card. Busy responses are retried for
            ' up to BusyWindowMs.
            Dim localHostOper As String = CashRegister & ecrTrn
            ' With amount 1500 and reference 000042, the request is the stamp followed by
            ' ;1500;0;12345678000042!.
            Dim req As String = Stamp() & ";" & amountMinor.ToString(CultureInfo.InvariantCulture) & ";0;" & localHostOper & "!"
            ' The signature depends on both the reference and this session's callsign, so a retry
            ' with the same reference in the same session yields the same signature.
            Dim pin As String = ecr.ComputeSha256Hash(ecrTrn & callSign)

            startResp = ""
            Dim trxNo As Integer = Send(ecr, portNo, req, 0, pin, startResp)
            result.ResponseCode = ResponseCode(startResp)
            result.Scheme = SchemeFrom(startResp)
            ' A return of 4 still advances the stored reference. Other non-zero returns and a
            ' lingering busy code leave it unchanged, so the next sale reuses the same reference.
            If trxNo = 4 Then
                ' The ECR reference changes here, even if the amount is the same.
                SaveRef(clsClass, app, NextRef(ecrTrn))
                Return result
            End If
            If trxNo <> 0 Then Return result
            If result.ResponseCode = BusyCode Then Return result

            ' The ECR reference changes after the transaction ends, even if it is
            ' approved or declined.
            SaveRef(clsClass, app, NextRef(ecrTrn))

            ' The reference has already been advanced at this point, so declined sales also use up
            ' a number.
            If Not PurchaseAccepted(startResp) Then Return result

            ' Store the latest receipt numbers returned by the device.
            Dim rrn As String = FieldAt(startResp, 10)
            Dim stan As String = FieldAt(startResp, 7)
            ' If the device repeats the RRN and STAN of the last approved sale, the sale is not
            ' approved and the stored pair stays as it was. An empty RRN skips this check.
            If rrn <> "" AndAlso rrn = lastRRN AndAlso stan = lastStan Then Return result
            clsClass.SetCommCurrentUserVar(app, "NamiLastRrn", rrn)
            clsClass.SetCommCurrentUserVar(app, "NamiLastStan", stan)
            result.Approved = True
            Return result
        Catch
            Return result
        Finally
            Try
                ' Errors during disconnect are swallowed so they cannot replace the result being
                ' returned.
                ecr.doCOMDisconnection()
            Catch
            End Try
        End Try
    End Function

    ' IP transaction used when the port name is an IPv4 address.
    Private Shared Function SaleTcp(ByVal ip As String, ByVal amountMinorText As String) As NamiSaleResult
        ' Follows the same steps as the serial path, but each request opens its own TCP connection
        ' through Exchange, and several failure paths fill Detail with a message for the operator.
        Dim result As New NamiSaleResult
        Dim amountMinor As Integer = MinorUnits(amountMinorText)
        If amountMinor <= 0 Then Return result

        Dim clsClass As New ClsClasses
        Dim app As String = clsClass.GetApplicationName
        Dim ecrTrn As String = SixDigits(RegText(clsClass, app, "NamiEcrRef"), "000001")
        Dim lastRRN As String = RegText(clsClass, app, "NamiLastRrn")
        Dim lastStan As String = RegText(clsClass, app, "NamiLastStan")

        Try
            Dim callSign As String = ""
            Dim resp As String = ""

            ' Start the session.
            Dim setReq As String = Stamp() & ";12345678!"
            ' 20000 ms is the read wait for each attempt. A non-zero return here means the frame
            ' could not be built or no reply arrived.
            If Exchange(ip, setReq, 17, "", 20000, resp) <> 0 Then
                result.Detail = "تعذر إرسال المبلغ إلى الجهاز على المنفذ 8888"
                Return result
            End If
            If ResponseCode(resp) = BusyCode Then
                result.Detail = BusyText(resp)
                Return result
            End If
            callSign = FieldAt(resp, 3)
            ' An empty callsign returns with Detail left unset.
            If callSign = "" Then Return result

            ' Register the end of the initial configuration screen.
            resp = ""
            If Exchange(ip, Stamp() & ";12345678!", 18, "", 20000, resp) <> 0 Then
                Return result
            End If
            If ResponseCode(resp) = BusyCode Then
                result.Detail = BusyText(resp)
                Return result
            End If
            If ResponseCode(resp) <> "00" AndAlso ResponseCode(resp) <> "000" Then Return result

            ' Purchase. The same ECRTrn is used while waiting for the user to
            ' enter the PIN and pass the card; after the transaction ends,
            ' LOCALNUMBER is incremented so the next sale is not treated as a
            ' duplicate operation.
            Dim localHostOper As String = CashRegister & ecrTrn
            Dim req As String = Stamp() & ";" & amountMinor.ToString(CultureInfo.InvariantCulture) & ";0;" & localHostOper & "!"
            ' This instance is used only for hashing; no serial connection is opened on it.
            Dim pin As String = New InteroperableService().ComputeSha256Hash(ecrTrn & callSign)

            resp = ""
            ' The purchase read waits up to 150000 ms; Exchange returns 4 when nothing arrives in
            ' that time.
            Dim trx As Integer = Exchange(ip, req, 0, pin, 150000, resp)
            result.ResponseCode = ResponseCode(resp)
            result.Scheme = SchemeFrom(resp)
            If trx = 4 Then
                result.Detail = "انتهت مهلة انتظار البطاقة على الجهاز"
                ' The ECR reference changes here, even if the amount is the same.
                SaveRef(clsClass, app, NextRef(ecrTrn))
                Return result
            End If
            If trx <> 0 Then Return result
            If result.ResponseCode = BusyCode Then
                result.Detail = BusyText(resp)
                Return result
            End If

            ' The ECR reference changes after the transaction ends, even if it is
            ' approved or declined.
            SaveRef(clsClass, app, NextRef(ecrTrn))

            If Not PurchaseAccepted(resp) Then Return result

            Dim rrn As String = FieldAt(resp, 10)
            Dim stan As String = FieldAt(resp, 7)
            ' Extra safety: a number repeated by the simulator is not used.
            If rrn <> "" AndAlso rrn = lastRRN AndAlso stan = lastStan Then Return result
            clsClass.SetCommCurrentUserVar(app, "NamiLastRrn", rrn)
            clsClass.SetCommCurrentUserVar(app, "NamiLastStan", stan)
            result.Approved = True
        Catch ex As System.Net.Sockets.SocketException
            result.Detail = "تعذر الاتصال بالجهاز على المنفذ 8888"
        Catch
            result.Detail = "تعذر الاتصال بالجهاز على المنفذ 8888"
        End Try
        Return result
    End Function

    ''' <summary>
    ''' Each attempt builds the frame, opens a fresh TcpClient, sends and reads. It returns 2 when
    ''' no frame can be built, 4 on an empty reply, and otherwise 0. A busy reply is retried every
    ''' BusyDelayMs until BusyWindowMs has passed since the first attempt, counting read time too;
    ''' after that it returns 0 with the 995 response so the caller sees the busy code.
    ''' </summary>
    Private Shared Function Exchange(ByVal ip As String, ByVal request As String, ByVal trxType As Integer,
                                     ByVal signature As String, ByVal waitMs As Integer,
                                     ByRef response As String) As Integer
        Dim sw As Stopwatch = Stopwatch.StartNew

        Do
            response = ""
            Dim frame As Byte() = BuildFrame(request, trxType, signature)
            ' The same request text is framed on every retry, so the timestamp inside it does not
            ' change.
            If frame Is Nothing Then Return 2

            Using client As New System.Net.Sockets.TcpClient
                ' Only sending has a timeout here; the read is bounded by waitMs inside ReadFrame.
                client.SendTimeout = 5000
                client.Connect(ip, NamiPort)
                Dim stream As System.Net.Sockets.NetworkStream = client.GetStream()
                stream.Write(frame, 0, frame.Length)
                response = ReadFrame(client, waitMs)
            End Using

            If response = "" Then Return 4 ' The user did not pass the card in time.
            If ResponseCode(response) <> BusyCode Then Return 0
            If sw.ElapsedMilliseconds >= BusyWindowMs Then Return 0
            Thread.Sleep(BusyDelayMs)
        Loop
    End Function

    ' Packs the request into a Nami frame for TCP.
    Private Shared Function BuildFrame(ByVal request As String, ByVal trxType As Integer, ByVal signature As String) As Byte()
        ' pack fills a 200-byte block. The scan starts at 1 and stops at Length-3 so that i+1 and
        ' the byte after the marker stay in range. If FC is at 40 and ETX at 41, stx is 41, the
        ' frame has 43 bytes, 42 are copied and byte 42 is added last.
        Dim block As Byte() = New Byte(199) {}
        InteroperableService.pack(request, trxType, If(signature, ""), block)

        ' Find the 0xFC + ETX pair that ends the frame and keep the byte that follows it.
        Dim stx As Integer = -1
        For i As Integer = 1 To block.Length - 3
            If block(i) = &HFC AndAlso block(i + 1) = 3 Then stx = i + 1 : Exit For
        Next
        ' With no FC+ETX pair the result is Nothing, and Exchange returns 2.
        If stx < 0 Then Return Nothing
        Dim frame(stx + 1) As Byte
        System.Array.Copy(block, frame, stx + 1)
        frame(stx + 1) = block(stx + 1)
        Return frame
    End Function

    ' Reads a response until ETX appears and no more data is available, then converts FC to ';' for parsing.
    Private Shared Function ReadFrame(ByVal client As System.Net.Sockets.TcpClient, ByVal waitMs As Integer) As String
        ' Polls in slices of at most 500 ms until waitMs runs out. Before ETX arrives, a quiet
        ' slice just keeps waiting; after ETX, a quiet slice or an empty buffer ends the read.
        ' Bytes map one-to-one to characters through ChrW, with no text encoding, and conversion
        ' stops at the first ETX.
        Dim stream As System.Net.Sockets.NetworkStream = client.GetStream()
        Dim buf As New List(Of Byte)
        Dim tmp(8191) As Byte
        Dim sw As Stopwatch = Stopwatch.StartNew
        Dim sawETX As Boolean = False

        Do
            Dim remaining As Integer = waitMs - CInt(sw.ElapsedMilliseconds)
            If remaining <= 0 Then Exit Do
            ' Poll takes microseconds, hence the factor of 1000.
            If Not client.Client.Poll(Math.Min(remaining, 500) * 1000, System.Net.Sockets.SelectMode.SelectRead) Then
                If sawETX Then Exit Do
                Continue Do
            End If

            ' A readable socket with no bytes available means the peer has closed the connection.
            If client.Available = 0 Then Exit Do
            Dim n As Integer = stream.Read(tmp, 0, Math.Min(tmp.Length, client.Available))
            If n <= 0 Then Exit Do
            For i As Integer = 0 To n - 1
                buf.Add(tmp(i))
                If tmp(i) = 3 Then sawETX = True
            Next

            If sawETX AndAlso client.Available = 0 Then Exit Do
        Loop

        ' An empty string is what Exchange treats as a timeout and turns into 4.
        If buf.Count = 0 Then Return ""
        Dim sb As New StringBuilder
        For Each b As Byte In buf
            If b = 3 Then Exit For
            If b = &HFC Then sb.Append(";"c) Else sb.Append(ChrW(b))
        Next
        Return sb.ToString
    End Function

    ''' <summary>
    ''' The busy response's field 3 is shown as the message when present; otherwise fixed text is
    ''' used.
    ''' </summary>
    Private Shared Function BusyText(ByVal response As String) As String
        Dim text As String = FieldAt(response, 3)
        If text <> "" Then Return text
        Return "الجهاز مشغول، أعد المحاولة"
    End Function

    ''' <summary>
    ''' Accepts only four dot-separated decimal parts, each 0 to 255. NumberStyles.None rejects
    ''' signs, spaces and empty parts, so 10.0.0. fails. ip is written only on success.
    ''' </summary>
    Private Shared Function TcpEndpoint(ByVal text As String, ByRef ip As String) As Boolean
        Dim value As String = If(text, "").Trim()
        If value.StartsWith("COM", StringComparison.OrdinalIgnoreCase) Then Return False
        Dim parts As String() = value.Split("."c)
        If parts.Length <> 4 Then Return False
        For Each part As String In parts
            Dim octet As Integer
            If Not (Integer.TryParse(part, NumberStyles.None, CultureInfo.InvariantCulture, octet) AndAlso octet >= 0) Then Return False
            If octet > 255 Then Return False
        Next
        ip = value
        Return True
    End Function

    ''' <summary>
    ''' Uses the same busy retry as Exchange, but the serial connection stays open across attempts
    ''' and any non-zero return from doCOMTransaction is passed back at once.
    ''' </summary>
    Private Shared Function Send(ByVal ecr As InteroperableService, ByVal portNo As Integer, ByVal request As String,
                                 ByVal trxType As Integer, ByVal signature As String, ByRef response As String) As Integer
        Dim sw As Stopwatch = Stopwatch.StartNew

        Do
            response = ""
            Dim trx As Integer = ecr.doCOMTransaction(portNo, "115200", "None", 8, 1, request, trxType, signature, response)
            If trx <> 0 Then Return trx
            If ResponseCode(response) <> BusyCode Then Return trx
            If sw.ElapsedMilliseconds >= BusyWindowMs Then Return trx
            Thread.Sleep(BusyDelayMs)
        Loop
    End Function

    Private Shared Function Stamp() As String
        ' Twelve digits of local time, two each for day, month, year, hour, minute and second; the
        ' invariant culture keeps the digits ASCII.
        Return DateTime.Now.ToString("ddMMyyHHmmss", CultureInfo.InvariantCulture)
    End Function

    ''' <summary>
    ''' COM3 and 3 both give 3; COM alone, an empty string or null gives 0, which Sale rejects.
    ''' </summary>
    Private Shared Function ComNumber(ByVal portName As String) As Integer
        Dim text As String = (If(portName, "")).Trim()
        If text.StartsWith("COM", StringComparison.OrdinalIgnoreCase) Then text = text.Substring(3)

        Dim number As Integer
        If Integer.TryParse(text, NumberStyles.None, CultureInfo.InvariantCulture, number) Then Return number
        Return 0
    End Function

    ''' <summary>
    ''' Everything from the first period or comma is dropped, so 1500.75 gives 1500. Signed, empty
    ''' or overflowing text gives 0.
    ''' </summary>
    Private Shared Function MinorUnits(ByVal amountMinorText As String) As Integer
        Dim cleaned As String = (If(amountMinorText, "")).Trim()
        Dim dotIndex As Integer = cleaned.IndexOfAny(New Char() {"."c, ","c})
        If dotIndex >= 0 Then cleaned = cleaned.Substring(0, dotIndex)

        Dim minor As Integer
        If Integer.TryParse(cleaned, NumberStyles.None, CultureInfo.InvariantCulture, minor) Then Return minor
        Return 0
    End Function

    Private Shared Function RegText(ByVal store As ClsClasses, ByVal app As String, ByVal name As String) As String
        Dim value As Object = store.GetRegValue(app, name)
        ' A missing or DBNull value reads as empty text, which SixDigits then replaces with its
        ' fallback.
        If value Is Nothing OrElse IsDBNull(value) Then Return ""
        Return Convert.ToString(value, CultureInfo.InvariantCulture).Trim()
    End Function

    ''' <summary>
    ''' Only exactly six digits are kept; 42 or 0000042 falls back, so a new store starts at 000001.
    ''' </summary>
    Private Shared Function SixDigits(ByVal value As String, ByVal fallback As String) As String
        Dim cleaned As String = (If(value, "")).Trim()
        If Regex.IsMatch(cleaned, "^\d{6}$") Then Return cleaned
        Return fallback
    End Function

    ''' <summary>
    ''' 000041 becomes 000042, and 999999 becomes 1000000, which wraps to 000000. Text that does not
    ''' parse counts as 1, giving 000002.
    ''' </summary>
    Private Shared Function NextRef(ByVal currentRef As String) As String
        Dim number As Integer
        If Not Integer.TryParse(currentRef, NumberStyles.None, CultureInfo.InvariantCulture, number) Then number = 1
        number += 1
        If number > 999999 Then number = 0
        Return number.ToString("D6", CultureInfo.InvariantCulture)
    End Function

    Private Shared Sub SaveRef(ByVal store As ClsClasses, ByVal app As String, ByVal nextRef As String)
        store.SetCommCurrentUserVar(app, "NamiEcrRef", nextRef)
    End Sub

    ' The response code is at index 2; the payment status is at index 3.
    Private Shared Function ResponseCode(ByVal response As String) As String
        Return FieldAt(response, 2)
    End Function

    ''' <summary>
    ''' A payment status of ACCEPTED or APPROVED in field 3 wins first; otherwise response code 00,
    ''' 000 or 400 counts as accepted.
    ''' </summary>
    Private Shared Function PurchaseAccepted(ByVal response As String) As Boolean
        Dim code As String = ResponseCode(response)
        Dim paymentStatus As String = FieldAt(response, 3)
        If String.Equals(paymentStatus, "ACCEPTED", StringComparison.OrdinalIgnoreCase) Then Return True
        If String.Equals(paymentStatus, "APPROVED", StringComparison.OrdinalIgnoreCase) Then Return True
        Return (code = "00" OrElse code = "000") OrElse code = "400"
    End Function

    ''' <summary>
    ''' Indexes are zero-based, so in a;b;00 index 2 is 00. A null or blank response, or an index
    ''' out of range, gives an empty string.
    ''' </summary>
    Private Shared Function FieldAt(ByVal response As String, ByVal index As Integer) As String
        If String.IsNullOrWhiteSpace(response) Then Return ""
        Dim parts As String() = response.Split(";"c)
        If index < 0 OrElse index >= parts.Length OrElse parts(index) Is Nothing Then Return ""
        Return parts(index).Trim()
    End Function

    ''' <summary>
    ''' An exact field equal to one of the six codes wins first. Otherwise the whole response is
    ''' searched for brand words in the order below, so the first match in that order decides, and a
    ''' response with none gives an empty string.
    ''' </summary>
    Private Shared Function SchemeFrom(ByVal response As String) As String
        If String.IsNullOrWhiteSpace(response) Then Return ""
        For Each part As String In response.Split(";"c)
            Dim scheme As String = part.Trim().ToUpperInvariant()
            If scheme = "P1" OrElse scheme = "MC" OrElse scheme = "DM" OrElse scheme = "VC" OrElse scheme = "AX" OrElse scheme = "GN" Then Return scheme
        Next

        Dim text As String = response.ToUpperInvariant()
        If text.Contains("MADA") OrElse text.Contains("SPAN") Then Return "P1"
        If text.Contains("AMERICAN") OrElse text.Contains("AMEX") Then Return "AX"
        If text.Contains("MAESTRO") Then Return "DM"
        If text.Contains("MASTERCARD") OrElse text.Contains("MASTER") Then Return "MC"
        If text.Contains("VISA") Then Return "VC"
        If text.Contains("GCC") Then Return "GN"
        Return ""
    End Function
End Class
