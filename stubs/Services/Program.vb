' Stand-in program for the outside services that the parts call over the network, all on this
' machine (a setting of each part points its address here; the code's own address stays the default):
'   - the e-invoicing authority's API (ZATCA gateway): POST …/invoices/reporting/single and
'     …/invoices/clearance/single, answered from the signed invoice sent;
'   - WhatsApp: the Cloud (graph) API (…/{phone id}/media and …/{phone id}/messages), the UltraMsg API
'     (…/{instance}/messages/document) and the messaging gateway (…/api/v1/messages/document|text);
'   - SMS: …/sms/{type}/send (user, password, numbers, sender, message);
'   - the activation (licence) server: every path with "activation" in it, which always refuses;
'   - the Nami payment terminal over TCP (port 8888), answered by NamiTerminal from the card file;
'   - file uploads to the cloud drive: POST …/upload/drive/v3/files (multipart or media);
'   - mail: a plain SMTP server (port 2525) that keeps each message;
'   - files under --files (e.g. AutoUpdate's manifest and update files) for GET.
' Usage: mono ServicesStandIn.exe [--http-port 8089] [--nami-port 8888] [--smtp-port 2525]
'                                 [--files DIR] [--out DIR]
' Each request is logged to the console and to DIR/requests.log; what was sent (messages, media,
' invoices) is kept under --out (default ./services-out).
Imports System.IO
Imports System.Net
Imports System.Net.Sockets
Imports System.Security.Cryptography
Imports System.Security.Cryptography.Xml
Imports System.Text
Imports System.Threading
Imports System.Web
Imports System.Web.Script.Serialization
Imports System.Xml

''' <summary>
''' Main reads its options, starts the Nami and SMTP listeners on background threads, then serves
''' HTTP in an endless loop, giving each request to Handle on the thread pool, which routes by the
''' lower-cased path to one handler per service. The handlers share OutDir through Save, which
''' prefixes every kept file with NextId. They also share the Media map, which GraphMedia fills and
''' GraphMessage reads, so a document message passes only for a media id uploaded earlier in the
''' same run. Log holds Sync so that console and requests.log lines from concurrent handlers do not
''' interleave.
''' </summary>
Module Program
    Private ReadOnly Json As New JavaScriptSerializer() With {.MaxJsonLength = Integer.MaxValue}
    Private ReadOnly Media As New Dictionary(Of String, String)
    Private ReadOnly Sync As New Object()
    Private OutDir As String = "services-out"
    Private FilesDir As String = ""
    Private counter As Long

    Sub Main(args As String())
        Dim httpPort As Integer = 8089, namiPort As Integer = 8888, smtpPort As Integer = 2525
        For i As Integer = 0 To args.Length - 2
            Select Case args(i)
                Case "--http-port" : httpPort = CInt(args(i + 1))
                Case "--nami-port" : namiPort = CInt(args(i + 1))
                Case "--smtp-port" : smtpPort = CInt(args(i + 1))
                Case "--files" : FilesDir = args(i + 1)
                Case "--out" : OutDir = args(i + 1)
            End Select
        Next
        Directory.CreateDirectory(OutDir)
        Dim nami As New TcpListener(IPAddress.Loopback, namiPort)
        nami.Start()
        Dim namiThread As New Thread(Sub() ServeNami(nami)) With {.IsBackground = True}
        namiThread.Start()
        Dim smtp As New TcpListener(IPAddress.Loopback, smtpPort)
        smtp.Start()
        Dim smtpThread As New Thread(Sub() ServeSmtp(smtp)) With {.IsBackground = True}
        smtpThread.Start()
        Dim http As New HttpListener()
        http.Prefixes.Add("http://127.0.0.1:" & httpPort & "/")
        http.Start()
        Console.WriteLine("services stand-in: http://127.0.0.1:" & httpPort & "/  nami terminal: 127.0.0.1:" & namiPort & "  out: " & Path.GetFullPath(OutDir))
        While True
            Dim context As HttpListenerContext = http.GetContext()
            ThreadPool.QueueUserWorkItem(Sub(state) Handle(context))
        End While
    End Sub

    Private Sub Log(text As String)
        SyncLock Sync
            Console.WriteLine(text)
            File.AppendAllText(Path.Combine(OutDir, "requests.log"), DateTime.Now.ToString("s") & " " & text & Environment.NewLine)
        End SyncLock
    End Sub

    Private Function NextId() As Long
        Return Interlocked.Increment(counter) + DateTime.Now.Ticks Mod 1000000000L * 1000L
    End Function

    ' ---- Nami payment terminal over TCP -------------------------------------------------------------

    Private Sub ServeNami(listener As TcpListener)
        Dim terminal As New NamiTerminal()
        While True
            Using client As TcpClient = listener.AcceptTcpClient()
                Try
                    client.ReceiveTimeout = 5000
                    Dim stream As NetworkStream = client.GetStream()
                    Dim frame As New List(Of Byte)
                    Dim buf(1023) As Byte
                    ' A frame ends with ETX and one LRC byte.
                    Do
                        Dim n As Integer = stream.Read(buf, 0, buf.Length)
                        If n <= 0 Then Exit Do
                        frame.AddRange(buf.Take(n))
                        Dim etx As Integer = frame.IndexOf(3)
                        If etx >= 0 AndAlso frame.Count > etx + 1 Then Exit Do
                    Loop
                    Dim answer As Byte() = Nothing
                    SyncLock terminal
                        answer = terminal.AnswerFrame(frame.ToArray())
                    End SyncLock
                    If answer IsNot Nothing Then stream.Write(answer, 0, answer.Length)
                    Log("NAMI " & Printable(frame.ToArray()) & " -> " & If(answer Is Nothing, "(bad frame, no answer)", Printable(answer)))
                Catch ex As Exception
                    Log("NAMI error: " & ex.Message)
                End Try
            End Using
        End While
    End Sub

    Private Function Printable(bytes As Byte()) As String
        Dim sb As New StringBuilder()
        For Each b As Byte In bytes
            sb.Append(If(b = &HFC, ";"c, If(b < 32 OrElse b > 126, "."c, ChrW(b))))
        Next
        Return sb.ToString()
    End Function

    ' ---- HTTP ------------------------------------------------------------------------------------------

    Private Sub Handle(context As HttpListenerContext)
        Dim req As HttpListenerRequest = context.Request
        Dim status As Integer = 200, body As String = "", contentType As String = "application/json; charset=utf-8"
        Dim raw As Byte() = {}
        Try
            Using ms As New MemoryStream()
                req.InputStream.CopyTo(ms)
                raw = ms.ToArray()
            End Using
            Dim p As String = req.Url.AbsolutePath.ToLowerInvariant()
            Dim fileBytes As Byte() = Nothing
            If p.Contains("activation") Then
                ' The licence server of this stand-in never grants an activation.
                body = If(p.Contains("send"), """False""", """0""")
            ElseIf p.EndsWith("/invoices/reporting/single") Then
                status = Zatca(req, raw, False, body)
            ElseIf p.EndsWith("/invoices/clearance/single") Then
                status = Zatca(req, raw, True, body)
            ElseIf p.Contains("/api/v1/messages/") Then
                status = Gateway(req, raw, p.EndsWith("/document"), body)
            ElseIf p.EndsWith("/messages/document") Then
                status = UltraMsg(req, raw, body)
            ElseIf p.EndsWith("/media") AndAlso req.HttpMethod = "POST" Then
                status = GraphMedia(req, raw, body)
            ElseIf p.EndsWith("/messages") AndAlso req.HttpMethod = "POST" Then
                status = GraphMessage(req, raw, body)
            ElseIf p.Contains("/upload/drive/") AndAlso req.HttpMethod = "POST" Then
                status = DriveUpload(req, raw, body)
            ElseIf p.Contains("/sms/") Then
                contentType = "text/plain; charset=utf-8"
                body = Sms(req, raw)
            ElseIf req.HttpMethod = "GET" AndAlso FilesDir <> "" AndAlso File.Exists(Path.Combine(FilesDir, Uri.UnescapeDataString(req.Url.AbsolutePath.TrimStart("/"c)))) Then
                fileBytes = File.ReadAllBytes(Path.Combine(FilesDir, Uri.UnescapeDataString(req.Url.AbsolutePath.TrimStart("/"c))))
                contentType = "application/octet-stream"
            Else
                status = 404
                body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", "no such service: " & req.Url.AbsolutePath}})
            End If
            Dim output As Byte() = If(fileBytes, Encoding.UTF8.GetBytes(body))
            context.Response.StatusCode = status
            context.Response.ContentType = contentType
            context.Response.ContentLength64 = output.Length
            context.Response.OutputStream.Write(output, 0, output.Length)
            Log(req.HttpMethod & " " & req.Url.PathAndQuery & " (" & raw.Length & " bytes) -> " & status & " " & If(fileBytes IsNot Nothing, "(file)", Left(body, 300)))
        Catch ex As Exception
            Log(req.HttpMethod & " " & req.Url.PathAndQuery & " -> error " & ex.Message)
            Try
                context.Response.StatusCode = 500
            Catch
            End Try
        Finally
            context.Response.Close()
        End Try
    End Sub

    Private Function Left(text As String, n As Integer) As String
        Return If(text.Length > n, text.Substring(0, n) & "…", text)
    End Function

    Private Function Form(req As HttpListenerRequest, raw As Byte()) As Specialized.NameValueCollection
        Dim all As Specialized.NameValueCollection = HttpUtility.ParseQueryString(req.Url.Query)
        If (If(req.ContentType, "")).StartsWith("application/x-www-form-urlencoded") Then
            all.Add(HttpUtility.ParseQueryString(Encoding.UTF8.GetString(raw)))
        End If
        Return all
    End Function

    Private Function ErrorJson(message As String, Optional code As Integer = 0) As String
        Return Json.Serialize(New Dictionary(Of String, Object) From {{"error", New Dictionary(Of String, Object) From {{"message", message}, {"code", code}}}})
    End Function

    Private Function Digits(text As String) As String
        Return New String(If(text, "").Where(AddressOf Char.IsDigit).ToArray())
    End Function

    Private Function Save(folder As String, name As String, bytes As Byte()) As String
        Dim dir As String = Path.Combine(OutDir, folder)
        Directory.CreateDirectory(dir)
        Dim file As String = Path.Combine(dir, NextId().ToString() & "-" & Path.GetFileName(If(name, "file")))
        IO.File.WriteAllBytes(file, bytes)
        Return file
    End Function

    ' ---- e-invoicing authority (ZATCA gateway) ---------------------------------------------------------

    ''' <summary>
    ''' Reporting (simplified invoices) or clearance (standard invoices): Basic authentication with the
    ''' CSID token and secret; body {invoiceHash, uuid, invoice (base64 signed XML)}. The invoice is
    ''' checked (well-formed UBL, the UUID, issue date, supplier VAT number, totals, the signature block and
    ''' that its digest and the hash sent are the hash of the invoice) and the
    ''' answer says REPORTED/CLEARED, or NOT_REPORTED/NOT_CLEARED with the errors found.
    ''' </summary>
    Private Function Zatca(req As HttpListenerRequest, raw As Byte(), clearance As Boolean, ByRef body As String) As Integer
        ' Any Basic credentials with a non-empty part after the colon pass, whatever the user and
        ' secret are. The real gateway accepts only the CSID token and secret it issued, and
        ' answers 401 for anything else.
        Dim auth As String = If(req.Headers("Authorization"), "")
        Dim user As String = ""
        If auth.StartsWith("Basic ", StringComparison.OrdinalIgnoreCase) Then
            Try
                Dim pair As String = Encoding.UTF8.GetString(Convert.FromBase64String(auth.Substring(6).Trim()))
                If pair.Contains(":") AndAlso pair.Split(":"c)(1) <> "" Then user = pair.Split(":"c)(0)
            Catch
            End Try
        End If
        If user = "" Then
            body = Json.Serialize(New Dictionary(Of String, Object) From {{"code", "Unauthorized"}, {"message", "Invalid or missing binary security token and secret"}})
            Return 401
        End If
        Dim errors As New List(Of Object), warnings As New List(Of Object)
        Dim addError = Sub(code As String, message As String) errors.Add(New Dictionary(Of String, Object) From {{"type", "ERROR"}, {"code", code}, {"category", "KSA"}, {"message", message}, {"status", "ERROR"}})
        Dim addWarning = Sub(code As String, message As String) warnings.Add(New Dictionary(Of String, Object) From {{"type", "WARNING"}, {"code", code}, {"category", "KSA"}, {"message", message}, {"status", "WARNING"}})
        Dim request As Dictionary(Of String, Object) = Nothing
        Try
            request = Json.Deserialize(Of Dictionary(Of String, Object))(Encoding.UTF8.GetString(raw))
        Catch
        End Try
        If request Is Nothing Then
            body = Json.Serialize(New Dictionary(Of String, Object) From {{"code", "Invalid-Request"}, {"message", "The request body is not JSON"}})
            Return 400
        End If
        Dim invoice64 As String = If(request.ContainsKey("invoice"), CStr(request("invoice")), "")
        Dim uuid As String = If(request.ContainsKey("uuid"), CStr(request("uuid")), "")
        Dim hash As String = If(request.ContainsKey("invoiceHash"), CStr(request("invoiceHash")), "")
        Dim doc As New XmlDocument() With {.PreserveWhitespace = True}
        Dim xmlBytes As Byte() = Nothing
        Try
            xmlBytes = Convert.FromBase64String(invoice64)
            doc.LoadXml(Encoding.UTF8.GetString(xmlBytes).TrimStart(ChrW(&HFEFF)))
        Catch ex As Exception
            addError("XSD_SCHEMA_ERROR", "The invoice is not base64-encoded well-formed XML: " & ex.Message)
            doc = Nothing
        End Try
        If doc IsNot Nothing Then
            Dim ns As New XmlNamespaceManager(doc.NameTable)
            ns.AddNamespace("cbc", "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2")
            ns.AddNamespace("cac", "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2")
            ns.AddNamespace("ext", "urn:oasis:names:specification:ubl:schema:xsd:CommonExtensionComponents-2")
            Dim text = Function(xpath As String) As String
                           Dim n As XmlNode = doc.SelectSingleNode(xpath, ns)
                           Return If(n Is Nothing, "", n.InnerText.Trim())
                       End Function
            If doc.DocumentElement.LocalName <> "Invoice" Then addError("XSD_SCHEMA_ERROR", "The root element must be a UBL Invoice")
            If text("/*/cbc:ID") = "" Then addError("BR-02", "An invoice shall have an invoice number (BT-1)")
            If text("/*/cbc:IssueDate") = "" Then addError("BR-03", "An invoice shall have an invoice issue date (BT-2)")
            Dim docUuid As String = text("/*/cbc:UUID")
            If docUuid = "" OrElse Not String.Equals(docUuid, uuid, StringComparison.OrdinalIgnoreCase) Then addError("invalid-uuid", "The UUID of the request (" & uuid & ") does not match the invoice's UUID (" & docUuid & ")")
            Dim typeName As String = ""
            Dim typeNode As XmlNode = doc.SelectSingleNode("/*/cbc:InvoiceTypeCode", ns)
            If typeNode Is Nothing Then
                addError("BR-04", "An invoice shall have an invoice type code (BT-3)")
            Else
                typeName = If(typeNode.Attributes("name") Is Nothing, "", typeNode.Attributes("name").Value)
                If clearance AndAlso Not typeName.StartsWith("01") Then addError("invoice-type", "Only standard tax invoices (name 01…) are cleared; simplified invoices are reported")
                If Not clearance AndAlso Not typeName.StartsWith("02") Then addError("invoice-type", "Only simplified tax invoices (name 02…) are reported; standard invoices are cleared")
            End If
            Dim vat As String = text("/*/cac:AccountingSupplierParty/cac:Party/cac:PartyTaxScheme/cbc:CompanyID")
            If Not (vat.Length = 15 AndAlso Digits(vat) = vat AndAlso vat.StartsWith("3") AndAlso vat.EndsWith("3")) Then addError("BR-KSA-39", "The seller's VAT registration number must be 15 digits that start and end with 3 (found '" & vat & "')")
            If text("/*/cac:AccountingSupplierParty/cac:Party/cac:PartyLegalEntity/cbc:RegistrationName") = "" Then addError("BR-06", "An invoice shall contain the seller name (BT-27)")
            If text("/*/cac:LegalMonetaryTotal/cbc:PayableAmount") = "" Then addError("BR-15", "An invoice shall have the amount due for payment (BT-115)")
            If clearance AndAlso text("/*/cac:AccountingCustomerParty/cac:Party/cac:PartyLegalEntity/cbc:RegistrationName") = "" Then addError("BR-KSA-42", "A standard invoice shall contain the buyer name (BT-44)")
            If text("/*/cac:AdditionalDocumentReference[cbc:ID='ICV']/cbc:UUID") = "" Then addWarning("BR-KSA-33", "The invoice counter value (ICV) is missing")
            If Not clearance AndAlso text("/*/cac:AdditionalDocumentReference[cbc:ID='QR']/cac:Attachment/cbc:EmbeddedDocumentBinaryObject") = "" Then addError("BR-KSA-27", "A simplified invoice shall contain the QR code")
            Dim computed As String = InvoiceHash(doc, ns)
            ' The signature block: present, with a signature value, and signing the invoice's own hash.
            ns.AddNamespace("ds", "http://www.w3.org/2000/09/xmldsig#")
            ' The signature value is only checked for presence, and the digest is compared with
            ' the recomputed hash. Nothing here verifies the signature against the signing
            ' certificate, unlike the real gateway, which rejects an invoice whose signature does
            ' not verify.
            If doc.SelectSingleNode("//ext:UBLExtensions", ns) Is Nothing Then
                addError("signature", "The invoice is not signed (no UBLExtensions)")
            ElseIf text("//ext:UBLExtensions//ds:Signature/ds:SignatureValue") = "" Then
                addError("signature", "The invoice's signature block holds no signature value")
            ElseIf text("//ext:UBLExtensions//ds:Signature/ds:SignedInfo/ds:Reference[@Id='invoiceSignedData']/ds:DigestValue") <> computed Then
                addError("signature", "The digest in the invoice's signature block does not match the hash of the invoice (" & computed & ")")
            End If
            If doc.SelectSingleNode("/*/cac:Signature", ns) Is Nothing Then addError("signature", "The invoice has no cac:Signature")
            Dim hashBytes As Byte() = Nothing
            Try
                hashBytes = Convert.FromBase64String(hash)
            Catch
            End Try
            If hashBytes Is Nothing OrElse hashBytes.Length <> 32 Then
                addError("invalid-invoice-hash", "The invoice hash must be the base64 of a SHA-256 digest")
            ElseIf hash <> computed Then
                addError("invalid-invoice-hash", "The invoice hash sent does not match the hash of the invoice's canonical form (" & computed & ")")
            End If
        End If
        Dim ok As Boolean = errors.Count = 0
        ' Only the root name and the fields listed above are checked, not the full UBL 2.1 schema
        ' that the real gateway validates against. Even so, this XSD info message always reports
        ' PASS, including when errors were found.
        Dim validation As New Dictionary(Of String, Object) From {
            {"infoMessages", New List(Of Object) From {New Dictionary(Of String, Object) From {{"type", "INFO"}, {"code", "XSD_ZATCA_VALID"}, {"category", "XSD validation"}, {"message", "Complied with UBL 2.1 standards in line with ZATCA specifications"}, {"status", "PASS"}}}},
            {"warningMessages", warnings}, {"errorMessages", errors},
            {"status", If(ok, If(warnings.Count = 0, "PASS", "WARNING"), "ERROR")}}
        Dim answer As New Dictionary(Of String, Object) From {{"validationResults", validation}}
        If clearance Then
            answer("clearanceStatus") = If(ok, "CLEARED", "NOT_CLEARED")
            answer("clearedInvoice") = If(ok, invoice64, Nothing)
        Else
            answer("reportingStatus") = If(ok, "REPORTED", "NOT_REPORTED")
        End If
        body = Json.Serialize(answer)
        If xmlBytes IsNot Nothing Then Save("invoices", If(clearance, "clearance-", "reporting-") & If(uuid = "", "invoice", uuid) & ".xml", xmlBytes)
        Return If(ok, If(warnings.Count = 0, 200, 202), 400)
    End Function

    ''' <summary>Base64 SHA-256 of the invoice's canonical form without its extensions, signature and QR reference.</summary>
    Private Function InvoiceHash(original As XmlDocument, ns As XmlNamespaceManager) As String
        Dim doc As XmlDocument = CType(original.Clone(), XmlDocument)
        For Each xpath As String In {"//ext:UBLExtensions", "//cac:Signature", "//cac:AdditionalDocumentReference[cbc:ID='QR']"}
            For Each n As XmlNode In doc.SelectNodes(xpath, ns).Cast(Of XmlNode)().ToList()
                n.ParentNode.RemoveChild(n)
            Next
        Next
        Dim c14n As New XmlDsigC14NTransform(False)
        c14n.LoadInput(doc)
        Using s As Stream = CType(c14n.GetOutput(GetType(Stream)), Stream), sha As SHA256 = SHA256.Create()
            Return Convert.ToBase64String(sha.ComputeHash(s))
        End Using
    End Function

    ' ---- WhatsApp ---------------------------------------------------------------------------------------

    Private Function Bearer(req As HttpListenerRequest) As String
        ' Bearer only extracts the token. GraphMedia, GraphMessage and DriveUpload accept any
        ' non-empty value, whereas the real Cloud API and the real drive service reject a token
        ' they did not issue or that has expired.
        Dim auth As String = If(req.Headers("Authorization"), "")
        Return If(auth.StartsWith("Bearer ", StringComparison.OrdinalIgnoreCase), auth.Substring(7).Trim(), "")
    End Function

    ''' <summary>Cloud API media upload (multipart: messaging_product and file); answers {"id":"…"}.</summary>
    Private Function GraphMedia(req As HttpListenerRequest, raw As Byte(), ByRef body As String) As Integer
        If Bearer(req) = "" Then body = ErrorJson("Invalid OAuth access token.", 190) : Return 401
        Dim parts As Dictionary(Of String, Tuple(Of String, Byte())) = Multipart(req.ContentType, raw)
        If Not parts.ContainsKey("messaging_product") OrElse Encoding.UTF8.GetString(parts("messaging_product").Item2) <> "whatsapp" Then body = ErrorJson("(#100) The parameter messaging_product is required.", 100) : Return 400
        If Not parts.ContainsKey("file") OrElse parts("file").Item2.Length = 0 Then body = ErrorJson("(#100) The parameter file is required.", 100) : Return 400
        Dim id As String = NextId().ToString()
        Dim saved As String = Save("whatsapp-media", parts("file").Item1, parts("file").Item2)
        SyncLock Media
            Media(id) = saved
        End SyncLock
        body = Json.Serialize(New Dictionary(Of String, Object) From {{"id", id}})
        Return 200
    End Function

    ''' <summary>Cloud API template message with a document header that names an uploaded media id.</summary>
    Private Function GraphMessage(req As HttpListenerRequest, raw As Byte(), ByRef body As String) As Integer
        If Bearer(req) = "" Then body = ErrorJson("Invalid OAuth access token.", 190) : Return 401
        Dim m As Dictionary(Of String, Object) = Nothing
        Try
            m = Json.Deserialize(Of Dictionary(Of String, Object))(Encoding.UTF8.GetString(raw))
        Catch
        End Try
        If m Is Nothing Then body = ErrorJson("(#100) The request body is not JSON.", 100) : Return 400
        Dim [to] As String = If(m.ContainsKey("to"), Convert.ToString(m("to")), "")
        If Digits([to]).Length < 8 Then body = ErrorJson("(#100) Invalid parameter: to", 100) : Return 400
        Dim template As Dictionary(Of String, Object) = If(m.ContainsKey("template"), TryCast(m("template"), Dictionary(Of String, Object)), Nothing)
        ' Any non-empty template name is accepted here, and its language and parameters are never
        ' compared with a template. The real Cloud API rejects a name that has no approved
        ' template on the business account.
        If template Is Nothing OrElse Convert.ToString(template("name")) = "" Then body = ErrorJson("(#132001) Template name does not exist in the translation", 132001) : Return 404
        Dim documentId As String = ""
        Dim comps = TryCast(template("components"), ArrayList)
        If comps IsNot Nothing Then
            For Each comp As Dictionary(Of String, Object) In comps
                For Each prm As Dictionary(Of String, Object) In CType(comp("parameters"), ArrayList)
                    If Convert.ToString(prm("type")) = "document" Then documentId = Convert.ToString(CType(prm("document"), Dictionary(Of String, Object))("id"))
                Next
            Next
        End If
        SyncLock Media
            ' A media id is known only if GraphMedia stored it since this process started, because
            ' Media is held in memory. After a restart every earlier id is refused, unlike the
            ' real Cloud API, which keeps uploaded media for a period.
            If documentId <> "" AndAlso Not Media.ContainsKey(documentId) Then body = ErrorJson("(#131053) Media upload error: unknown media id " & documentId, 131053) : Return 400
        End SyncLock
        Save("whatsapp-messages", "message.json", raw)
        body = Json.Serialize(New Dictionary(Of String, Object) From {
            {"messaging_product", "whatsapp"},
            {"contacts", New List(Of Object) From {New Dictionary(Of String, Object) From {{"input", [to]}, {"wa_id", Digits([to])}}}},
            {"messages", New List(Of Object) From {New Dictionary(Of String, Object) From {{"id", "wamid." & NextId()}}}}})
        Return 200
    End Function

    ''' <summary>UltraMsg document message: form token, to, document (base64), filename, caption.</summary>
    Private Function UltraMsg(req As HttpListenerRequest, raw As Byte(), ByRef body As String) As Integer
        Dim f As Specialized.NameValueCollection = Form(req, raw)
        If If(f("token"), "") = "" Then body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", "Wrong token. Please provide token as a GET parameter."}}) : Return 200
        If Digits(f("to")).Length < 8 Then body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", New List(Of Object) From {New Dictionary(Of String, Object) From {{"to", "Invalid phone number: " & f("to")}}}}}) : Return 200
        Dim bytes As Byte() = Nothing
        Try
            bytes = Convert.FromBase64String(If(f("document"), ""))
        Catch
        End Try
        If bytes Is Nothing OrElse bytes.Length = 0 Then body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", New List(Of Object) From {New Dictionary(Of String, Object) From {{"document", "document is not a valid base64 file"}}}}}) : Return 200
        Save("whatsapp-media", If(f("filename"), "document"), bytes)
        body = Json.Serialize(New Dictionary(Of String, Object) From {{"sent", "true"}, {"message", "ok"}, {"id", NextId()}})
        Return 200
    End Function

    ''' <summary>Messaging gateway: X-Api-Key; JSON instanceId, to, and text or fileName/mimeType/contentBase64.</summary>
    Private Function Gateway(req As HttpListenerRequest, raw As Byte(), document As Boolean, ByRef body As String) As Integer
        If If(req.Headers("X-Api-Key"), "").Trim() = "" Then body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", "Missing API key (X-Api-Key)"}}) : Return 401
        Dim m As Dictionary(Of String, Object) = Nothing
        Try
            m = Json.Deserialize(Of Dictionary(Of String, Object))(Encoding.UTF8.GetString(raw))
        Catch
        End Try
        Dim problem As String = ""
        If m Is Nothing Then
            problem = "The request body is not JSON"
        ElseIf Val(Convert.ToString(If(m.ContainsKey("instanceId"), m("instanceId"), ""))) <= 0 Then
            problem = "instanceId must be a positive device id"
        ElseIf Digits(Convert.ToString(If(m.ContainsKey("to"), m("to"), ""))).Length < 8 Then
            problem = "to must be a phone number"
        ElseIf Not document AndAlso Convert.ToString(If(m.ContainsKey("text"), m("text"), "")) = "" Then
            problem = "text is empty"
        End If
        Dim bytes As Byte() = Nothing
        If problem = "" AndAlso document Then
            Try
                bytes = Convert.FromBase64String(Convert.ToString(m("contentBase64")))
            Catch
            End Try
            If bytes Is Nothing OrElse bytes.Length = 0 Then problem = "contentBase64 is not a file"
        End If
        If problem <> "" Then body = Json.Serialize(New Dictionary(Of String, Object) From {{"error", problem}}) : Return 400
        If document Then Save("whatsapp-media", Convert.ToString(m("fileName")), bytes) Else Save("whatsapp-messages", "text.json", raw)
        body = Json.Serialize(New Dictionary(Of String, Object) From {{"id", NextId()}, {"status", "queued"}})
        Return 200
    End Function

    ''' <summary>The parts of a multipart body: each part's header text and its bytes.</summary>
    Private Function MultipartParts(contentType As String, raw As Byte()) As List(Of Tuple(Of String, Byte()))
        Dim parts As New List(Of Tuple(Of String, Byte()))
        Dim i As Integer = If(contentType, "").IndexOf("boundary=", StringComparison.OrdinalIgnoreCase)
        If i < 0 Then Return parts
        Dim boundary As String = "--" & contentType.Substring(i + 9).Split(";"c)(0).Trim().Trim(""""c)
        ' Latin-1 keeps one character a byte, so offsets in the text are offsets in the body.
        Dim latin As Encoding = Encoding.GetEncoding(28591)
        Dim text As String = latin.GetString(raw)
        For Each section As String In text.Split(New String() {boundary}, StringSplitOptions.None)
            Dim headEnd As Integer = section.IndexOf(vbCrLf & vbCrLf)
            If headEnd < 0 Then Continue For
            Dim content As String = section.Substring(headEnd + 4)
            If content.EndsWith(vbCrLf) Then content = content.Substring(0, content.Length - 2)
            parts.Add(Tuple.Create(section.Substring(0, headEnd), latin.GetBytes(content)))
        Next
        Return parts
    End Function

    ''' <summary>The named parts of a form-data body: name to (file name, bytes).</summary>
    Private Function Multipart(contentType As String, raw As Byte()) As Dictionary(Of String, Tuple(Of String, Byte()))
        Dim named As New Dictionary(Of String, Tuple(Of String, Byte()))
        For Each part In MultipartParts(contentType, raw)
            Dim name As String = HeaderParam(part.Item1, "name")
            If name <> "" Then named(name) = Tuple.Create(HeaderParam(part.Item1, "filename"), part.Item2)
        Next
        Return named
    End Function

    Private Function HeaderParam(head As String, key As String) As String
        For Each piece As String In head.Split(";"c, ControlChars.Cr, ControlChars.Lf)
            Dim t As String = piece.Trim()
            If t.StartsWith(key & "=", StringComparison.OrdinalIgnoreCase) Then Return t.Substring(key.Length + 1).Trim(""""c)
        Next
        Return ""
    End Function

    ' ---- file upload (cloud drive) ----------------------------------------------------------------------

    ''' <summary>
    ''' Drive upload (…/upload/drive/v3/files): Bearer token; uploadType=multipart (JSON metadata with
    ''' the name, then the file) or media (the file alone). The file is kept under drive/.
    ''' </summary>
    Private Function DriveUpload(req As HttpListenerRequest, raw As Byte(), ByRef body As String) As Integer
        If Bearer(req) = "" Then body = ErrorJson("Request is missing required authentication credential.", 401) : Return 401
        Dim name As String = "upload", mime As String = If(req.ContentType, "application/octet-stream"), bytes As Byte() = raw
        Dim metaMime As String = ""
        ' The upload type is decided by the Content-Type alone, and the uploadType query parameter
        ' is never read. The real drive API requires uploadType on this endpoint and rejects a
        ' request without it.
        If (If(req.ContentType, "")).StartsWith("multipart/", StringComparison.OrdinalIgnoreCase) Then
            Dim parts = MultipartParts(req.ContentType, raw)
            If parts.Count < 2 Then body = ErrorJson("Multipart upload needs the metadata and the media parts.", 400) : Return 400
            Try
                Dim meta = Json.Deserialize(Of Dictionary(Of String, Object))(Encoding.UTF8.GetString(parts(0).Item2))
                If meta IsNot Nothing AndAlso meta.ContainsKey("name") Then name = Convert.ToString(meta("name"))
                If meta IsNot Nothing AndAlso meta.ContainsKey("mimeType") Then metaMime = Convert.ToString(meta("mimeType"))
            Catch
                body = ErrorJson("The metadata part is not JSON.", 400) : Return 400
            End Try
            bytes = parts(1).Item2
            For Each headerLine As String In parts(1).Item1.Split(ControlChars.Cr, ControlChars.Lf)
                If headerLine.StartsWith("Content-Type:", StringComparison.OrdinalIgnoreCase) Then mime = headerLine.Substring(13).Trim()
            Next
        End If
        If bytes.Length = 0 Then body = ErrorJson("Media is empty.", 400) : Return 400
        If metaMime <> "" Then mime = metaMime
        Dim saved As String = Save("drive", name, bytes)
        body = Json.Serialize(New Dictionary(Of String, Object) From {{"kind", "drive#file"}, {"id", Path.GetFileName(saved).Split("-"c)(0)}, {"name", name}, {"mimeType", mime}})
        Return 200
    End Function

    ' ---- mail (SMTP) --------------------------------------------------------------------------------------

    ''' <summary>
    ''' A plain SMTP server (no TLS): EHLO/HELO, AUTH LOGIN/PLAIN (any non-empty user and password),
    ''' MAIL FROM, RCPT TO (an address with @), DATA, RSET, NOOP, QUIT. Each message is kept under mail/.
    ''' </summary>
    Private Sub ServeSmtp(listener As TcpListener)
        While True
            Dim client As TcpClient = listener.AcceptTcpClient()
            Dim t As New Thread(Sub() SmtpSession(client)) With {.IsBackground = True}
            t.Start()
        End While
    End Sub

    Private Sub SmtpSession(client As TcpClient)
        Dim latin As Encoding = Encoding.GetEncoding(28591)
        Using client
            Try
                client.ReceiveTimeout = 60000
                Dim stream As NetworkStream = client.GetStream()
                Dim reader As New StreamReader(stream, latin)
                Dim writer As New StreamWriter(stream, latin) With {.NewLine = vbCrLf, .AutoFlush = True}
                Dim from As String = "", rcpt As New List(Of String)
                writer.WriteLine("220 127.0.0.1 ESMTP services stand-in")
                Do
                    Dim line As String = reader.ReadLine()
                    If line Is Nothing Then Exit Do
                    Dim verb As String = line.Split(" "c)(0).ToUpperInvariant()
                    Dim arg As String = If(line.Length > verb.Length, line.Substring(verb.Length).Trim(), "")
                    Select Case verb
                        Case "EHLO"
                            writer.WriteLine("250-127.0.0.1 greets " & arg)
                            writer.WriteLine("250-AUTH LOGIN PLAIN")
                            writer.WriteLine("250 8BITMIME")
                        Case "HELO"
                            writer.WriteLine("250 127.0.0.1")
                        Case "AUTH"
                            Dim user As String = "", password As String = ""
                            If arg.ToUpperInvariant().StartsWith("PLAIN") Then
                                Dim data As String = arg.Substring(5).Trim()
                                If data = "" Then writer.WriteLine("334 ") : data = reader.ReadLine()
                                Dim fields As String() = latin.GetString(Convert.FromBase64String(data)).Split(ChrW(0))
                                If fields.Length = 3 Then user = fields(1) : password = fields(2)
                            Else
                                writer.WriteLine("334 VXNlcm5hbWU6")
                                user = latin.GetString(Convert.FromBase64String(reader.ReadLine()))
                                writer.WriteLine("334 UGFzc3dvcmQ6")
                                password = latin.GetString(Convert.FromBase64String(reader.ReadLine()))
                            End If
                            ' The user and password are never compared with any account. Only
                            ' their being non-empty decides 235 or 535, and MAIL and DATA are
                            ' accepted even when no AUTH was sent, unlike a real mail server that
                            ' requires authentication.
                            writer.WriteLine(If(user <> "" AndAlso password <> "", "235 2.7.0 Authentication successful", "535 5.7.8 Authentication credentials invalid"))
                        Case "MAIL"
                            from = EnvelopeAddress(arg)
                            rcpt.Clear()
                            ' The sender is accepted if it merely contains "@". The address is
                            ' never checked against the authenticated user, and nothing is
                            ' delivered onward. DATA only saves the message under mail/.
                            writer.WriteLine(If(from.Contains("@"), "250 2.1.0 OK", "501 5.1.7 Bad sender address"))
                        Case "RCPT"
                            Dim address As String = EnvelopeAddress(arg)
                            If address.Contains("@") Then rcpt.Add(address) : writer.WriteLine("250 2.1.5 OK") Else writer.WriteLine("501 5.1.3 Bad recipient address")
                        Case "DATA"
                            If from = "" OrElse rcpt.Count = 0 Then writer.WriteLine("503 5.5.1 MAIL and RCPT first") : Continue Do
                            writer.WriteLine("354 End data with <CR><LF>.<CR><LF>")
                            Dim message As New StringBuilder()
                            Do
                                Dim dataLine As String = reader.ReadLine()
                                If dataLine Is Nothing OrElse dataLine = "." Then Exit Do
                                message.Append(If(dataLine.StartsWith(".."), dataLine.Substring(1), dataLine)).Append(vbCrLf)
                            Loop
                            Dim saved As String = Save("mail", "message.eml", latin.GetBytes("X-Envelope-From: " & from & vbCrLf & "X-Envelope-To: " & String.Join(", ", rcpt) & vbCrLf & message.ToString()))
                            Log("SMTP from " & from & " to " & String.Join(", ", rcpt) & " -> " & saved)
                            writer.WriteLine("250 2.0.0 OK queued as " & Path.GetFileNameWithoutExtension(saved))
                            from = "" : rcpt.Clear()
                        Case "RSET"
                            from = "" : rcpt.Clear() : writer.WriteLine("250 2.0.0 OK")
                        Case "NOOP"
                            writer.WriteLine("250 2.0.0 OK")
                        Case "QUIT"
                            writer.WriteLine("221 2.0.0 Bye")
                            Exit Do
                        Case Else
                            writer.WriteLine("502 5.5.2 Command not recognized")
                    End Select
                Loop
            Catch ex As Exception
                Log("SMTP error: " & ex.Message)
            End Try
        End Using
    End Sub

    Private Function EnvelopeAddress(arg As String) As String
        Dim a As Integer = arg.IndexOf("<"c), b As Integer = arg.IndexOf(">"c)
        If a >= 0 AndAlso b > a Then Return arg.Substring(a + 1, b - a - 1).Trim()
        Return arg.Substring(arg.IndexOf(":"c) + 1).Trim()
    End Function

    ' ---- SMS --------------------------------------------------------------------------------------------

    ''' <summary>
    ''' …/sms/{type}/send with user, password, numbers (or to), sender and message (query or form).
    ''' Success answers "1" for type 0 and "100" for the other types; errors: "-1" no login, "-2" no
    ''' valid number, "-3" empty message.
    ''' </summary>
    Private Function Sms(req As HttpListenerRequest, raw As Byte()) As String
        Dim f As Specialized.NameValueCollection = Form(req, raw)
        Dim segments As String() = req.Url.AbsolutePath.ToLowerInvariant().Split(New Char() {"/"c}, StringSplitOptions.RemoveEmptyEntries)
        Dim at As Integer = Array.IndexOf(segments, "sms")
        Dim type As String = If(at >= 0 AndAlso at + 1 < segments.Length, segments(at + 1), "0")
        Dim user As String = If(f("user"), f("username")), password As String = If(f("password"), f("pass"))
        Dim numbers As String = If(f("numbers"), If(f("to"), f("mobile")))
        Dim message As String = If(f("message"), If(f("msg"), f("text")))
        If String.IsNullOrEmpty(user) OrElse String.IsNullOrEmpty(password) Then Return "-1"
        If numbers Is Nothing OrElse numbers.Split(","c).All(Function(n) Digits(n).Length < 8) Then Return "-2"
        If String.IsNullOrEmpty(message) Then Return "-3"
        Save("sms", "sms.txt", Encoding.UTF8.GetBytes("to: " & numbers & vbCrLf & "sender: " & f("sender") & vbCrLf & vbCrLf & message))
        Return If(type = "0", "1", "100")
    End Function
End Module
