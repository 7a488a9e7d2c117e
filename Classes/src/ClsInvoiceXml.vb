Imports System.Globalization
Imports System.Net.Http
Imports System.Security.Cryptography
Imports System.Text
Imports System.Xml
Imports EInvoiceKSADemo.Helpers.Models
Imports Newtonsoft.Json.Linq
''' <summary>
''' One e-invoice for the ZATCA gateway: the seller and buyer and the invoice's identity are set
''' by the screen; ReportInvoiceTax builds the UBL 2.1 document from the lines, its hash (SHA-256 of
''' the document's canonical form without its QR reference), the ECDSA signature of that hash with
''' PrivateKey in the invoice's signature block and the QR text (tags 1 to 7); ReportInvoiceAsync sends it for clearance (Mode 1) or reporting (Mode 0).
''' </summary>
Public Class ClsInvoiceXml
    Public SupIdentityId As String = ""
    Public SupIdentityType As String = ""
    Public SupVAT As String = ""
    Public SupRegistrationName As String = ""
    Public SupStreetName As String = ""
    Public SupBuildingNumber As String = ""
    Public SupPlotIdentification As String = ""
    Public SupCitySubdivisionName As String = ""
    Public SupPostalZone As String = ""
    Public SupCityName As String = ""

    Public CusIdentityId As String = ""
    Public CusIdentityType As String = ""
    Public CusVAT As String = ""
    Public CusRegistrationName As String = ""
    Public CusStreetName As String = ""
    Public CusBuildingNumber As String = ""
    Public CusPlotIdentification As String = ""
    Public CusCitySubdivisionName As String = ""
    Public CusCityName As String = ""
    Public CusPostalZone As String = ""
    Public CusCountry As String = ""

    Public OrderPurchase As String = ""
    Public InvoiceID As String = ""
    Public InDate As String = ""
    Public InTime As String = ""
    Public InDateDelivery As String = ""
    Public GuidUUID As Object = ""
    Public InvoiceTypeCode As String = ""
    Public OptionReturnID As String = ""
    Public ReasonTypasID As String = ""
    Public InvoiceOrginailNo As String = ""
    Public CategoryID As String = ""
    Public PaymentMeanID As String = ""
    Public PrInvoiceHash As String = ""
    Public BiSecurityToken As String = ""
    Public BiSecuritySecret As String = ""
    Public PrivateKey As String = ""

    Public _currentHash As String = ""
    Public _qrCodeString As String = ""
    Public _SignedInvoice64 As String = ""
    Public _ErrorSigned As String = ""

    Private Const Cbc As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonBasicComponents-2"
    Private Const Cac As String = "urn:oasis:names:specification:ubl:schema:xsd:CommonAggregateComponents-2"

    Private Shared Function Cell(ByVal Row As Object, ByVal Name As String) As Object
        Try
            If TypeOf Row Is DataRow Then
                Dim r As DataRow = CType(Row, DataRow)
                Return If(r.Table.Columns.Contains(Name), r(Name), Nothing)
            End If
            Dim g As DataGridViewRow = CType(Row, DataGridViewRow)
            Return If(g.DataGridView.Columns.Contains(Name), g.Cells(Name).Value, Nothing)
        Catch ex As Exception
            Return Nothing
        End Try
    End Function

    Private Shared Function Num(ByVal V As Object) As Decimal
        If V Is Nothing OrElse IsDBNull(V) Then Return 0
        Return CDec(Val(V.ToString.Replace(",", "")))
    End Function

    Private Shared Function Amt(ByVal V As Decimal) As String
        Return Math.Round(V, 2, MidpointRounding.AwayFromZero).ToString("0.00", CultureInfo.InvariantCulture)
    End Function

    Private Function Lines(ByVal Items As Object) As List(Of Object)
        Dim rows As New List(Of Object)
        If TypeOf Items Is DataTable Then
            For Each r As DataRow In CType(Items, DataTable).Rows
                rows.Add(r)
            Next
        ElseIf TypeOf Items Is DataGridView Then
            For Each r As DataGridViewRow In CType(Items, DataGridView).Rows
                If Not r.IsNewRow Then rows.Add(r)
            Next
        End If
        ' A line of a product's parts with no price is not a line of the invoice.
        rows.RemoveAll(Function(r) Num(Cell(r, "Price")) = 0 AndAlso If(Cell(r, "ProductItem"), "0").ToString <> "0")
        Return rows
    End Function

    Private Shared Function El(ByVal Doc As XmlDocument, ByVal Parent As XmlNode, ByVal Ns As String, ByVal Name As String, Optional ByVal Text As String = Nothing) As XmlElement
        Dim e As XmlElement = Doc.CreateElement(If(Ns = Cbc, "cbc:", "cac:") & Name, Ns)
        If Text IsNot Nothing Then e.InnerText = Text
        Parent.AppendChild(e)
        Return e
    End Function

    Private Shared Function Money(ByVal Doc As XmlDocument, ByVal Parent As XmlNode, ByVal Name As String, ByVal V As Decimal) As XmlElement
        Dim e As XmlElement = El(Doc, Parent, Cbc, Name, Amt(V))
        e.SetAttribute("currencyID", "SAR")
        Return e
    End Function

    Private Sub Party(ByVal Doc As XmlDocument, ByVal Parent As XmlNode, ByVal IdType As String, ByVal IdNo As String, ByVal Street As String, ByVal Building As String, ByVal Plot As String, ByVal District As String, ByVal City As String, ByVal Zip As String, ByVal Country As String, ByVal Vat As String, ByVal Name As String)
        Dim party As XmlElement = El(Doc, Parent, Cac, "Party")
        If IdNo <> "" Then El(Doc, El(Doc, party, Cac, "PartyIdentification"), Cbc, "ID", IdNo).SetAttribute("schemeID", IdType)
        Dim addr As XmlElement = El(Doc, party, Cac, "PostalAddress")
        El(Doc, addr, Cbc, "StreetName", Street)
        El(Doc, addr, Cbc, "BuildingNumber", Building)
        El(Doc, addr, Cbc, "PlotIdentification", Plot)
        El(Doc, addr, Cbc, "CitySubdivisionName", District)
        El(Doc, addr, Cbc, "CityName", City)
        El(Doc, addr, Cbc, "PostalZone", Zip)
        El(Doc, El(Doc, addr, Cac, "Country"), Cbc, "IdentificationCode", If(Country = "", "SA", Country))
        If Vat <> "" Then
            Dim tax As XmlElement = El(Doc, party, Cac, "PartyTaxScheme")
            El(Doc, tax, Cbc, "CompanyID", Vat)
            El(Doc, El(Doc, tax, Cac, "TaxScheme"), Cbc, "ID", "VAT")
        End If
        El(Doc, El(Doc, party, Cac, "PartyLegalEntity"), Cbc, "RegistrationName", Name)
    End Sub

    ''' <summary>
    ''' Builds, hashes and signs the invoice of the given lines (a grid or a table with the columns
    ''' CmbItemNameD, Quantity, Price, DiscountDetails, TaxPerItem and TaxCode). TypeTax is the
    ''' invoice's subtype ("0100000" standard, "0200000" simplified). On failure _ErrorSigned holds
    ''' the reason and the three results stay empty.
    ''' </summary>
    Public Sub ReportInvoiceTax(ByVal Items As Object, ByVal TypeTax As String, ByVal BranchNo As Object, ByVal FrmValue As Object)
        _currentHash = "" : _qrCodeString = "" : _SignedInvoice64 = "" : _ErrorSigned = ""
        Try
            Dim doc As New XmlDocument With {.PreserveWhitespace = False}
            Dim inv As XmlElement = doc.CreateElement("Invoice", "urn:oasis:names:specification:ubl:schema:xsd:Invoice-2")
            inv.SetAttribute("xmlns:cac", Cac)
            inv.SetAttribute("xmlns:cbc", Cbc)
            doc.AppendChild(inv)
            El(doc, inv, Cbc, "ProfileID", "reporting:1.0")
            El(doc, inv, Cbc, "ID", InvoiceID)
            El(doc, inv, Cbc, "UUID", If(GuidUUID, "").ToString)
            El(doc, inv, Cbc, "IssueDate", InDate)
            El(doc, inv, Cbc, "IssueTime", InTime.TrimEnd("Z"c))
            El(doc, inv, Cbc, "InvoiceTypeCode", InvoiceTypeCode).SetAttribute("name", TypeTax)
            El(doc, inv, Cbc, "DocumentCurrencyCode", "SAR")
            El(doc, inv, Cbc, "TaxCurrencyCode", "SAR")
            If Val(OrderPurchase) > 0 Then El(doc, El(doc, inv, Cac, "OrderReference"), Cbc, "ID", OrderPurchase)
            If InvoiceTypeCode = "381" OrElse InvoiceTypeCode = "383" Then
                El(doc, El(doc, El(doc, inv, Cac, "BillingReference"), Cac, "InvoiceDocumentReference"), Cbc, "ID", InvoiceOrginailNo)
            End If
            Dim icv As XmlElement = El(doc, inv, Cac, "AdditionalDocumentReference")
            El(doc, icv, Cbc, "ID", "ICV")
            El(doc, icv, Cbc, "UUID", InvoiceID)
            Dim pih As XmlElement = El(doc, inv, Cac, "AdditionalDocumentReference")
            El(doc, pih, Cbc, "ID", "PIH")
            El(doc, El(doc, pih, Cac, "Attachment"), Cbc, "EmbeddedDocumentBinaryObject", PrInvoiceHash).SetAttribute("mimeCode", "text/plain")
            Party(doc, El(doc, inv, Cac, "AccountingSupplierParty"), SupIdentityType, SupIdentityId, SupStreetName, SupBuildingNumber, SupPlotIdentification, SupCitySubdivisionName, SupCityName, SupPostalZone, "SA", SupVAT, SupRegistrationName)
            Party(doc, El(doc, inv, Cac, "AccountingCustomerParty"), CusIdentityType, CusIdentityId, CusStreetName, CusBuildingNumber, CusPlotIdentification, CusCitySubdivisionName, CusCityName, CusPostalZone, CusCountry, CusVAT, CusRegistrationName)
            El(doc, El(doc, inv, Cac, "Delivery"), Cbc, "ActualDeliveryDate", InDateDelivery)
            Dim pay As XmlElement = El(doc, inv, Cac, "PaymentMeans")
            El(doc, pay, Cbc, "PaymentMeansCode", If(PaymentMeanID = "", "10", PaymentMeanID))
            If InvoiceTypeCode = "381" OrElse InvoiceTypeCode = "383" Then El(doc, pay, Cbc, "InstructionNote", If(OptionReturnID = "", "Return", OptionReturnID))

            Dim net As Decimal = 0, tax As Decimal = 0
            Dim lineXml As New List(Of XmlElement)
            Dim n As Integer = 0
            For Each r As Object In Lines(Items)
                n += 1
                Dim qty As Decimal = Num(Cell(r, "Quantity")), price As Decimal = Num(Cell(r, "Price")), disc As Decimal = Num(Cell(r, "DiscountDetails"))
                Dim per As Decimal = Num(Cell(r, "TaxPerItem"))
                Dim lineNet As Decimal = Math.Round(qty * price - disc, 2), lineTax As Decimal = Math.Round(lineNet * per / 100, 2)
                net += lineNet : tax += lineTax
                Dim line As XmlElement = doc.CreateElement("cac:InvoiceLine", Cac)
                El(doc, line, Cbc, "ID", n.ToString)
                El(doc, line, Cbc, "InvoicedQuantity", qty.ToString(CultureInfo.InvariantCulture)).SetAttribute("unitCode", "PCE")
                Money(doc, line, "LineExtensionAmount", lineNet)
                Dim lt As XmlElement = El(doc, line, Cac, "TaxTotal")
                Money(doc, lt, "TaxAmount", lineTax)
                Money(doc, lt, "RoundingAmount", lineNet + lineTax)
                Dim item As XmlElement = El(doc, line, Cac, "Item")
                El(doc, item, Cbc, "Name", If(Cell(r, "CmbItemNameD"), "").ToString)
                Dim cat As XmlElement = El(doc, item, Cac, "ClassifiedTaxCategory")
                El(doc, cat, Cbc, "ID", If(If(Cell(r, "TaxCode"), "").ToString = "", If(per > 0, "S", "Z"), Cell(r, "TaxCode").ToString))
                El(doc, cat, Cbc, "Percent", per.ToString("0.00", CultureInfo.InvariantCulture))
                El(doc, El(doc, cat, Cac, "TaxScheme"), Cbc, "ID", "VAT")
                Money(doc, El(doc, line, Cac, "Price"), "PriceAmount", price)
                lineXml.Add(line)
            Next
            Dim tt As XmlElement = El(doc, inv, Cac, "TaxTotal")
            Money(doc, tt, "TaxAmount", tax)
            Dim lm As XmlElement = El(doc, inv, Cac, "LegalMonetaryTotal")
            Money(doc, lm, "LineExtensionAmount", net)
            Money(doc, lm, "TaxExclusiveAmount", net)
            Money(doc, lm, "TaxInclusiveAmount", net + tax)
            Money(doc, lm, "PayableAmount", net + tax)
            For Each l As XmlElement In lineXml
                inv.AppendChild(l)
            Next

            ' The hash is taken of the document's canonical form, before the QR reference and the signature join it.
            Dim hash() As Byte = EInvoiceKSADemo.Helpers.Zatca.Helpers.ZatcaInvoiceSigner.InvoiceHash(doc)
            _currentHash = Convert.ToBase64String(hash)
            Dim signature As String = Sign(hash)

            Dim stamp As String = InDate & "T" & InTime.TrimEnd("Z"c)
            Using ms As New IO.MemoryStream
                Dim tags() As String = {SupRegistrationName, SupVAT, stamp, Amt(net + tax), Amt(tax), _currentHash, signature}
                For i As Integer = 0 To tags.Length - 1
                    Dim b() As Byte = Encoding.UTF8.GetBytes(tags(i))
                    ms.WriteByte(CByte(i + 1)) : ms.WriteByte(CByte(Math.Min(b.Length, 255))) : ms.Write(b, 0, Math.Min(b.Length, 255))
                Next
                _qrCodeString = Convert.ToBase64String(ms.ToArray)
            End Using
            Dim qr As XmlElement = doc.CreateElement("cac:AdditionalDocumentReference", Cac)
            El(doc, qr, Cbc, "ID", "QR")
            El(doc, El(doc, qr, Cac, "Attachment"), Cbc, "EmbeddedDocumentBinaryObject", _qrCodeString).SetAttribute("mimeCode", "text/plain")
            inv.InsertAfter(qr, pih)
            EInvoiceKSADemo.Helpers.Zatca.Helpers.ZatcaInvoiceSigner.AddSignature(doc, _currentHash, signature, BiSecurityToken)
            _SignedInvoice64 = Convert.ToBase64String(Encoding.UTF8.GetBytes(doc.OuterXml))
        Catch ex As Exception
            _ErrorSigned = ex.Message
            _currentHash = "" : _qrCodeString = "" : _SignedInvoice64 = ""
        End Try
    End Sub

    ''' <summary>The ECDSA signature (DER, Base64) of the hash with PrivateKey (PEM or Base64 of an EC key); "" without a key.</summary>
    Private Function Sign(ByVal Hash() As Byte) As String
        If PrivateKey.Trim = "" Then Return ""
        Dim pem As String = PrivateKey.Trim
        If Not pem.StartsWith("-----") Then pem = "-----BEGIN EC PRIVATE KEY-----" & vbLf & pem & vbLf & "-----END EC PRIVATE KEY-----"
        Dim obj As Object = New Org.BouncyCastle.OpenSsl.PemReader(New IO.StringReader(pem)).ReadObject()
        Dim key As Org.BouncyCastle.Crypto.AsymmetricKeyParameter
        If TypeOf obj Is Org.BouncyCastle.Crypto.AsymmetricCipherKeyPair Then
            key = CType(obj, Org.BouncyCastle.Crypto.AsymmetricCipherKeyPair).Private
        Else
            key = CType(obj, Org.BouncyCastle.Crypto.AsymmetricKeyParameter)
        End If
        Dim signer As Org.BouncyCastle.Crypto.ISigner = Org.BouncyCastle.Security.SignerUtilities.GetSigner("NONEwithECDSA")
        signer.Init(True, key)
        signer.BlockUpdate(Hash, 0, Hash.Length)
        Return Convert.ToBase64String(signer.GenerateSignature())
    End Function

    ''' <summary>
    ''' Sends the signed invoice to the gateway (SharedData.APIUrl, else the ZatcaUrl value under
    ''' the application's key) with the production CSID; Mode 1 for clearance, 0 for reporting.
    ''' Data is Nothing when the gateway gave no answer.
    ''' </summary>
    Public Async Function ReportInvoiceAsync(ByVal InvoiceHash As String, ByVal UUID As String, ByVal Invoice64 As String, ByVal Mode As Integer) As Task(Of ZatcaInvoiceReportResult)
        Dim result As New ZatcaInvoiceReportResult
        Try
            Dim baseUrl As String = EInvoiceKSADemo.Helpers.Zatca.SharedData.APIUrl
            If baseUrl = "" Then baseUrl = ClsClasses.GetRegValue(ApplicationName, "ZatcaUrl").ToString
            If baseUrl = "" Then baseUrl = "http://127.0.0.1:5082/e-invoicing/core"
            Dim url As String = baseUrl.TrimEnd("/"c) & If(Mode = 1, "/invoices/clearance/single", "/invoices/reporting/single")
            Using http As New HttpClient With {.Timeout = TimeSpan.FromSeconds(60)}
                Dim req As New HttpRequestMessage(HttpMethod.Post, url)
                req.Headers.Add("Accept-Version", "V2")
                req.Headers.Add("Accept-Language", "en")
                If Mode = 1 Then req.Headers.Add("Clearance-Status", "1")
                req.Headers.Authorization = New Headers.AuthenticationHeaderValue("Basic", Convert.ToBase64String(Encoding.UTF8.GetBytes(BiSecurityToken & ":" & BiSecuritySecret)))
                Dim body As New JObject From {{"invoiceHash", InvoiceHash}, {"uuid", UUID}, {"invoice", Invoice64}}
                req.Content = New StringContent(body.ToString, Encoding.UTF8, "application/json")
                Dim resp As HttpResponseMessage = Await http.SendAsync(req)
                Dim text As String = Await resp.Content.ReadAsStringAsync()
                If text.Trim = "" Then Return result
                Dim j As JObject = JObject.Parse(text)
                Dim data As New ZatcaInvoiceReportData With {
                    .ReportingStatus = If(j.Value(Of String)(If(Mode = 1, "clearanceStatus", "reportingStatus")), ""),
                    .InvoiceHash = InvoiceHash,
                    .InvoiceBase64 = If(j.Value(Of String)("clearedInvoice"), Invoice64),
                    .SubmissionDate = Format(Now, "yyyy-MM-dd HH:mm:ss")}
                Dim vr As JToken = j("validationResults")
                If vr IsNot Nothing Then
                    data.WarningMessages = Messages(vr("warningMessages"))
                    data.ErrorMessages = Messages(vr("errorMessages"))
                End If
                result.Data = data
                result.Success = resp.IsSuccessStatusCode AndAlso data.ErrorMessages.Count = 0
            End Using
        Catch ex As Exception
            _ErrorSigned = ex.Message
        End Try
        Return result
    End Function

    Private Shared Function Messages(ByVal Arr As JToken) As List(Of ZatcaResultMessage)
        Dim list As New List(Of ZatcaResultMessage)
        If Arr Is Nothing OrElse Arr.Type <> JTokenType.Array Then Return list
        For Each m As JToken In Arr
            list.Add(New ZatcaResultMessage With {.Type = If(m.Value(Of String)("type"), ""), .Code = If(m.Value(Of String)("code"), ""),
                .Category = If(m.Value(Of String)("category"), ""), .Message = If(m.Value(Of String)("message"), ""), .Status = If(m.Value(Of String)("status"), "")})
        Next
        Return list
    End Function
End Class
