Imports System.Text
Imports EInvoiceKSADemo.Helpers.Zatca.Helpers
Imports EInvoiceKSADemo.Helpers.Zatca.Models
Imports Org.BouncyCastle.Pkcs
Imports Xunit

''' <summary>The PointOfSales part (003) and its e-invoicing helpers (EInvoiceZatca).</summary>
Public Class PointOfSalesTests

    Private Shared Function BranchCsrInput(Production As Boolean) As InputZatcaCsr
        Return New InputZatcaCsr With {.VATNumber = "300000000000003", .OrganizationName = "Test Co", .BranchName = "Main",
            .BusinessCategory = "Retail", .CountryName = "SA", .Email = "a@b.c", .InvoiceType = "1100", .IsProduction = Production,
            .LocationAddress = "Riyadh", .SerialNumber = "1-ERP|2-V7.1|3-6460676A", .CommonName = "POS1"}
    End Function

    <Fact>
    Public Sub CreateCsrMakesASignedRequestForTheBranch()
        Dim Result = New ZatcaCsrGenerator().GenerateCsr(BranchCsrInput(False))

        Dim Pem = Encoding.UTF8.GetString(Convert.FromBase64String(Result.Csr))
        Assert.StartsWith("-----BEGIN CERTIFICATE REQUEST-----", Pem)
        Dim Body = Pem.Replace("-----BEGIN CERTIFICATE REQUEST-----", "").Replace("-----END CERTIFICATE REQUEST-----", "").Replace(vbLf, "")
        Dim Request As New Pkcs10CertificationRequest(Convert.FromBase64String(Body))
        Assert.True(Request.Verify())
        Dim Subject = Request.GetCertificationRequestInfo().Subject.ToString()
        Assert.Contains("CN=POS1", Subject)
        Assert.Contains("O=Test Co", Subject)
        ' The simulation template name and the VAT number travel in the request's extensions.
        Dim Der = Encoding.ASCII.GetString(Request.GetEncoded())
        Assert.Contains("PREZATCA-Code-Signing", Der)
        Assert.Contains("300000000000003", Der)
        Assert.NotEqual("", Result.PrivateKey)
    End Sub

    <Fact>
    Public Sub CreateCsrRefusesARequestWithoutVatNumber()
        Dim Input = BranchCsrInput(True)
        Input.VATNumber = ""
        Assert.Null(New ZatcaCsrGenerator().GenerateCsr(Input))
    End Sub
End Class
