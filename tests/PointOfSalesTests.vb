Imports System.Text
Imports System.Windows.Forms
Imports EInvoiceKSADemo.Helpers.Zatca.Helpers
Imports EInvoiceKSADemo.Helpers.Zatca.Models
Imports Org.BouncyCastle.Pkcs
Imports Xunit

''' <summary>
''' The PointOfSales part (003) and its e-invoicing helpers (EInvoiceZatca). The screens run against the
''' database the program is connected to (Classes.SqlConstring, from scripts/start-services.sh), in branch 1,
''' year 1, user 1 of the seed; 003 reads its own connection values (PointOfSales.SqlConstring …), which the
''' main window sets from them.
''' </summary>
Public Class PointOfSalesTests

    Shared Sub New()
        Classes.BranchID = "1" : Classes.FinancialID = "1" : Classes.UserLoginID = "1" : Classes.currentLanguage = "ar-Sa"
        PointOfSales.SqlConstring = Classes.SqlConstring
        PointOfSales.BranchID = "1" : PointOfSales.FinancialID = "1" : PointOfSales.UserLoginID = "1"
        PointOfSales.currentLanguage = "ar-Sa"
    End Sub

    Private Shared Function Find(Of T As Control)(Frm As Form, Name As String) As T
        Return CType(Frm.Controls.Find(Name, True)(0), T)
    End Function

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

    <Fact>
    Public Sub CreateCsrScreenSavesTheBranchRequestAndKey()
        Scalar("Delete from SettingZacat where BranchID=@p0", 1)
        Using Frm As New PointOfSales.FrmCreateCSR With {.CsrBrID = "1", .BranchNameCSR = "Main"}
            Frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TxtVatNo").Text = "300000000000003"
            Find(Of TextBox)(Frm, "TxtCompanyName").Text = "Test Co"
            Find(Of TextBox)(Frm, "TxtCompanyCategory").Text = "Retail"
            Find(Of TextBox)(Frm, "TxtCompanyEmail").Text = "a@b.c"
            Find(Of TextBox)(Frm, "TxtCompanyAddress").Text = "Riyadh"
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnGenerateCsr").PerformClick())
            Assert.Single(Messages)
        End Using
        Dim Csr = Encoding.UTF8.GetString(Convert.FromBase64String(CStr(Scalar("Select CsrCertificate from SettingZacat where BranchID=@p0", 1))))
        Assert.StartsWith("-----BEGIN CERTIFICATE REQUEST-----", Csr)
        Assert.Equal("simulation", CStr(Scalar("Select ZacatType from SettingZacat where BranchID=@p0", 1)))
        Assert.NotEqual("", CStr(Scalar("Select PrivateKey from SettingZacat where BranchID=@p0", 1)))
    End Sub

    <Fact>
    Public Sub CreateCsrScreenRefusesAVatNumberOfWrongLength()
        Scalar("Delete from SettingZacat where BranchID=@p0", 1)
        Using Frm As New PointOfSales.FrmCreateCSR With {.CsrBrID = "1", .BranchNameCSR = "Main"}
            Frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TxtVatNo").Text = "3000"
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnGenerateCsr").PerformClick())
            Assert.Single(Messages)
        End Using
        Assert.Equal(0, CInt(Scalar("Select Count(*) from SettingZacat where BranchID=@p0", 1)))
    End Sub
End Class
