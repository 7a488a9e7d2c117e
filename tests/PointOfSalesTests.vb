Imports System.Text
Imports System.Windows.Forms
Imports EInvoiceKSADemo.Helpers.Zatca.Helpers
Imports EInvoiceKSADemo.Helpers.Zatca.Models
Imports Org.BouncyCastle.Pkcs
Imports Xunit

''' <summary>
''' The PointOfSales part and its e-invoicing helpers (EInvoiceZatca). The screens run against the
''' database the program is connected to (Classes.SqlConstring, from scripts/start-services.sh), in branch 1,
''' year 1, user 1 of the seed; PointOfSales reads its own connection values (PointOfSales.SqlConstring …), which the
''' sign-in sets from them (TestSupport.SignIn).
''' </summary>
Public Class PointOfSalesTests
    Implements IClassFixture(Of FreshDatabase)

    ''' <summary>
    ''' Runs once, before the first test of the class is constructed. Every screen opened below
    ''' reads the connection, branch and user values that this sign-in leaves in place, so no test
    ''' signs in for itself.
    ''' </summary>
    Shared Sub New()
        SignIn()
    End Sub

    ''' <summary>
    ''' Builds a complete and valid set of CSR entries for one branch. Only IsProduction changes
    ''' between callers. Each call returns a new object, so a test can blank one field (as the VAT
    ''' test does) without affecting any other test.
    ''' </summary>
    Private Shared Function BranchCsrInput(Production As Boolean) As InputZatcaCsr
        Return New InputZatcaCsr With {.VATNumber = "300000000000003", .OrganizationName = "Test Co", .BranchName = "Main",
            .BusinessCategory = "Retail", .CountryName = "SA", .Email = "a@b.c", .InvoiceType = "1100", .IsProduction = Production,
            .LocationAddress = "Riyadh", .SerialNumber = "1-ERP|2-V7.1|3-6460676A", .CommonName = "POS1"}
    End Function

    <Fact>
    Public Sub CreateCsrMakesASignedRequestForTheBranch()
        Dim Result = New ZatcaCsrGenerator().GenerateCsr(BranchCsrInput(False))

        ' The generator's Csr value is Base64 of the whole PEM text, armour lines included. It is
        ' therefore decoded twice: here to PEM text, and again below to the DER bytes of the
        ' request.
        Dim Pem = Encoding.UTF8.GetString(Convert.FromBase64String(Result.Csr))
        Assert.StartsWith("-----BEGIN CERTIFICATE REQUEST-----", Pem)
        ' With the BEGIN/END lines and the LF breaks removed, what is left is the Base64 body
        ' alone. That body is what the DER parser below needs.
        Dim Body = Pem.Replace("-----BEGIN CERTIFICATE REQUEST-----", "").Replace("-----END CERTIFICATE REQUEST-----", "").Replace(vbLf, "")
        ' BouncyCastle parses the DER into a PKCS#10 request. A malformed body would throw here,
        ' before any assertion runs.
        Dim Request As New Pkcs10CertificationRequest(Convert.FromBase64String(Body))
        ' Verify checks the request's signature against the public key it carries. A pass shows
        ' the request was signed by the key pair it names.
        Assert.True(Request.Verify())
        ' The subject renders as comma-separated RDNs, such as CN and O, so Contains can match
        ' each one without depending on their order.
        Dim Subject = Request.GetCertificationRequestInfo().Subject.ToString()
        Assert.Contains("CN=POS1", Subject)
        Assert.Contains("O=Test Co", Subject)
        ' The simulation template name and the VAT number travel in the request's extensions.
        Dim Der = Encoding.ASCII.GetString(Request.GetEncoded())
        ' Reading the DER bytes as ASCII leaves any text values embedded in the encoding readable,
        ' so a plain substring search finds them. The template expected here is the non-production
        ' one, which matches BranchCsrInput(False).
        Assert.Contains("PREZATCA-Code-Signing", Der)
        Assert.Contains("300000000000003", Der)
        ' The generated private key comes back beside the request, since the screen test below
        ' expects both to be stored together.
        Assert.NotEqual("", Result.PrivateKey)
    End Sub

    <Fact>
    Public Sub CreateCsrRefusesARequestWithoutVatNumber()
        Dim Input = BranchCsrInput(True)
        Input.VATNumber = ""
        ' With the VAT number blank, GenerateCsr returns Nothing rather than throwing. The
        ' assertion depends on that null result, so an exception here would fail the test.
        Assert.Null(New ZatcaCsrGenerator().GenerateCsr(Input))
    End Sub

    <Fact>
    Public Sub CreateCsrScreenSavesTheBranchRequestAndKey()
        ' Branch 1's settings row is removed first so the reads after the button press can only
        ' see what this screen wrote. A row left behind by another test could otherwise satisfy
        ' them.
        Scalar("Delete from SettingZacat where BranchID=@p0", 1)
        ' The branch ID and name are set in the initializer, before Show, so the screen's load
        ' already knows which branch it is creating a request for.
        Using Frm As New PointOfSales.FrmCreateCSR With {.CsrBrID = "1", .BranchNameCSR = "Main"}
            Frm.Show()
            ' DoEvents lets the load finish before the boxes are filled, so the load cannot
            ' overwrite the values typed next.
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TxtVatNo").Text = "300000000000003"
            Find(Of TextBox)(Frm, "TxtCompanyName").Text = "Test Co"
            Find(Of TextBox)(Frm, "TxtCompanyCategory").Text = "Retail"
            Find(Of TextBox)(Frm, "TxtCompanyEmail").Text = "a@b.c"
            Find(Of TextBox)(Frm, "TxtCompanyAddress").Text = "Riyadh"
            ' Exactly one message is expected from the button. The SettingZacat reads below show
            ' that this single message comes with a saved request.
            Assert.Single(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnGenerateCsr").PerformClick()))
        End Using
        ' The stored certificate has the same form as the generator's Csr value, Base64 of PEM
        ' text, so it is decoded once before the header is checked.
        Dim Csr = Encoding.UTF8.GetString(Convert.FromBase64String(CStr(Scalar("Select CsrCertificate from SettingZacat where BranchID=@p0", 1))))
        Assert.StartsWith("-----BEGIN CERTIFICATE REQUEST-----", Csr)
        ' The screen saves the non-production kind, matching a request made with IsProduction
        ' False.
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
            ' A four-digit VAT number still brings up exactly one message. The count of zero below
            ' shows that no row was written for the branch.
            Assert.Single(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnGenerateCsr").PerformClick()))
        End Using
        Assert.Equal(0, CInt(Scalar("Select Count(*) from SettingZacat where BranchID=@p0", 1)))
    End Sub

    ''' <summary>Presses a key on the screen as the user does (its ProcessCmdKey).</summary>
    Private Shared Sub PressKey(Frm As Form, Key As Keys)
        ' ProcessCmdKey is not public, so reflection calls it with a blank Message and the key.
        ' This is the route a shortcut key takes before any control handles it. GetType on the
        ' form finds the screen's own override, or else the one it inherits.
        Frm.GetType().GetMethod("ProcessCmdKey", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {New Message, Key})
    End Sub

    ' F5 on the CSR screen checks the entries as the button does: a VAT number of the wrong length saves nothing.
    <Fact>
    Public Sub CreateCsrScreenF5RefusesAVatNumberOfWrongLength()
        Scalar("Delete from SettingZacat where BranchID=@p0", 1)
        Using Frm As New PointOfSales.FrmCreateCSR With {.CsrBrID = "1", .BranchNameCSR = "Main"}
            Frm.Show()
            Application.DoEvents()
            Find(Of TextBox)(Frm, "TxtVatNo").Text = "3000"
            Find(Of TextBox)(Frm, "TxtCompanyName").Text = "Test Co"
            Find(Of TextBox)(Frm, "TxtCompanyCategory").Text = "Retail"
            Find(Of TextBox)(Frm, "TxtCompanyEmail").Text = "a@b.c"
            Find(Of TextBox)(Frm, "TxtCompanyAddress").Text = "Riyadh"
            ' Every other field holds a valid value, so when no row is saved the short VAT number
            ' is the only cause.
            AnswerDialogs(Sub() PressKey(Frm, Keys.F5))
        End Using
        Assert.Equal(0, CInt(Scalar("Select Count(*) from SettingZacat where BranchID=@p0", 1)))
    End Sub

    <Fact>
    Public Sub SpecialOfferIsSavedWithItsOfferPrice()
        MakeItem("OFF-1", 10D)
        ' The count is taken before and compared after, instead of against a fixed number. The
        ' class fixture shares one database across these tests, so earlier tests may already have
        ' saved offers.
        Dim Before = CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=21 and BranchID=1"))
        Using Frm As New PointOfSales.FrmSpecialOffers
            Frm.Show()
            Application.DoEvents()
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "OFF-1"
            ' Runs the screen's handler for leaving the item box, as tabbing out would. The line
            ' is only added after this handler has run.
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "1"
            Find(Of TextBox)(Frm, "TxtPrice").Text = "8"
            Dim Added = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            ' Yes answers any question the save asks. The messages from the add and the save are
            ' joined into the failure text, so a failed count shows why nothing was saved.
            Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            Assert.True(CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=21 and BranchID=1")) = Before + 1, String.Join(" | ", Added.Concat(Saved)))
        End Using
        ' Ordered newest first, so the top row is the offer just saved. Its price is the 8 typed,
        ' not the item's 10.
        Assert.Equal(8D, CDec(Scalar("Select Price from ViewAllInvoice_InvoiceDetails where FrmValue=21 and ItemID=@p0 Order By InvoiceCode Desc", "OFF-1")))
    End Sub

    ''' <summary>The posting accounts a sales invoice needs (cash/credit sales, inventory), a fund of branch 1, and
    ''' automatic posting of sales invoices (9) and returns (10); a new invoice starts as cash (SettingSystem.TypeIn 1).</summary>
    Private Shared Sub SalesSetup()
        Scalar("Update SettingSystem set TypeIn=1")
        Scalar("Update MainAccCompany set AccountID='4' where AccountValue in (0,1,8,24)")
        Scalar("Update MainAccCompany set AccountID='1' where AccountValue=11")
        Scalar("Update MainDataDefault set PostAuto='True' where MDDCode in (9,10)")
        ' The fund is added only when branch 1 has none. This lets several tests call SalesSetup
        ' without inserting a second row with MDCode 1.
        If CInt(Scalar("Select Count(*) from MainData where MFrmValue=0 and MBranchID=1")) = 0 Then
            Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,MAccID,MNotes) values (1,@p0,@p1,0,1,'1','2')", "الصندوق", "Fund")
        End If
    End Sub

    ''' <summary>Enters each item with quantity Qty on a new invoice of the open screen and saves it; the
    ''' messages shown come back.</summary>
    Private Shared Function EnterInvoice(Frm As Form, Credit As Boolean, Qty As Integer, ParamArray Items() As String) As List(Of String)
        Dim Messages As New List(Of String)
        ' New clears the screen for a fresh document before anything is typed.
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
        ' For a credit invoice, the second invoice type is chosen and customer 1 is selected.
        ' Tests that pass Credit call MakeCustomer first so that customer exists.
        If Credit Then
            Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 1
            Find(Of ComboBox)(Frm, "CmbNameCustomers").SelectedValue = 1
            ' The customer box's leave handler runs before the items are entered, so the lines are
            ' added to an invoice that already has its customer.
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbNameCustomers_Leave")))
        End If
        ' Every item gets the same quantity and goes through the same leave-then-add steps, in the
        ' order given.
        For Each It In Items
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = It
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
            Find(Of TextBox)(Frm, "TxtQty").Text = Qty.ToString
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
        Next
        ' Every message from New to Save is collected and returned, so the caller can include them
        ' in a failed assertion.
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
        Return Messages
    End Function

    <Fact>
    Public Sub SalesInvoiceCashWithTwoItemsIsSavedAndTakenFromStock()
        SalesSetup()
        MakeItem("SI-1", 10D)
        MakeItem("SI-2", 20D)
        Dim Before = CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=9 and BranchID=1"))
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            Dim Messages = EnterInvoice(Frm, False, 2, "SI-1", "SI-2")
            ' Exactly one new sale, compared with the count taken before. Any message shown along
            ' the way becomes the failure text.
            Assert.True(CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=9 and BranchID=1")) = Before + 1, String.Join(" | ", Messages))
        End Using
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=9 and BranchID=1")
        ' The net is 2 × 10 + 2 × 20 = 60.
        Assert.Equal(60D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        ' One detail row for each item entered.
        Assert.Equal(2, CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
        ' Items from MakeItem start at 100 in warehouse 2, as the assembly tests also assume, so
        ' selling 2 leaves 98.
        Assert.Equal(98D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "SI-1")))
    End Sub

    ''' <summary>Customer 1 of branch 1 (account 1), whom a credit invoice is made out to.</summary>
    Private Shared Sub MakeCustomer()
        ' The customer is inserted only if missing, so calling this from several tests in the
        ' shared database does not duplicate customer 1.
        If CInt(Scalar("Select Count(*) from ProviderCustomers where ProviderCustomerID=1 and FrmValueCust=0")) = 0 Then
            Scalar("Insert into ProviderCustomers (ProviderCustomerID,ProviderCustomerCode,BranchID,PCName,PCNameEng,AccID,FrmValueCust,PcStatus) values (1,1,1,@p0,@p1,'1',0,1)", "عميل", "Customer")
        End If
    End Sub

    <Fact>
    Public Sub SalesInvoiceOnCreditIsSavedForTheCustomerAndTakenFromStock()
        SalesSetup()
        MakeCustomer()
        MakeItem("CR-1", 10D)
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            Dim Messages = EnterInvoice(Frm, True, 3, "CR-1")
            Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=9 and BranchID=1")
            Assert.True(Code IsNot DBNull.Value, String.Join(" | ", Messages))
            ' PayType 1 marks the credit sale. The cash documents in the reports tests are saved
            ' with 0.
            Assert.Equal(1, CInt(Scalar("Select PayType from AllInvoices where InvoiceCode=@p0", Code)))
            Assert.Equal(1, CInt(Scalar("Select PrCuID from AllInvoices where InvoiceCode=@p0", Code)))
            ' 3 × 10 = 30, and this credit invoice is recorded against customer 1.
            Assert.Equal(30D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        End Using
        ' 100 − 3 = 97: a credit sale takes stock just as a cash sale does.
        Assert.Equal(97D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "CR-1")))
    End Sub

    <Fact>
    Public Sub JobOrderIsSavedAndTurnedIntoASalesInvoice()
        SalesSetup()
        MakeCustomer()
        MakeItem("JO-1", 25D)
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmInvoiceJobOrder
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            ' On credit (a cash order asks for its payment in a dialog of its own).
            Find(Of ComboBox)(Frm, "CmbTypeInvoice").SelectedIndex = 1
            Find(Of ComboBox)(Frm, "CmbNameCustomers").SelectedValue = 1
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbNameCustomers_Leave")))
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "JO-1"
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
            Find(Of TextBox)(Frm, "TxtQty").Text = "2"
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
            ' The job order is read back by its document kind (30) before it is transferred.
            Dim JobCode = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=30 and BranchID=1")
            Assert.True(JobCode IsNot DBNull.Value, String.Join(" | ", Messages))
            ' The job order's number (InvoiceID), not its InvoiceCode, is what the invoice made
            ' from it carries.
            Dim JobNo = Scalar("Select InvoiceID from AllInvoices where InvoiceCode=@p0", JobCode)
            ' 2 × 25 = 50 across the order's lines.
            Assert.Equal(50D, CDec(Scalar("Select Sum(NetDetails) from AllInvoicesDetails where InvoiceCode=@p0", JobCode)))
            ' The transfer opens a sales invoice screen. Single requires that exactly one is open,
            ' so the screen of an earlier test must already be closed.
            Messages.AddRange(AnswerDialogs(Sub() Frm.TrasferToInvoice()))
            Dim Inv = Application.OpenForms.OfType(Of PointOfSales.FrmSalesInvoices).Single()
            ' The new invoice carries the job order's number in its booking box.
            Assert.Equal(JobNo.ToString, Find(Of TextBox)(Inv, "TxtBookID").Text)
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Inv, "BtnSave").PerformClick(), DialogResult.Yes))
            ' Yes answers any question raised when the invoice screen closes.
            AnswerDialogs(Sub() Inv.Close(), DialogResult.Yes)
            ' The saved invoice is linked back to the job order through BookingID, and it keeps
            ' the order's net of 50.
            Assert.True(50D = CDec(Scalar("Select NetInv from AllInvoices where FrmValue=9 and BookingID=@p0 and BranchID=1", JobNo)), String.Join(" | ", Messages))
        End Using
    End Sub

    ''' <summary>The assembled item CX-P (type 5) made of 2 of the material CX-M (both 100 in stock).</summary>
    Private Shared Sub MakeAssembledItem()
        MakeItem("CX-M", 2D)
        MakeItem("CX-P", 50D)
        Scalar("Update Items set TypeItems=5 where ItemID='CX-P'")
        ' Removing any earlier recipe first keeps CX-P at one line. Otherwise a second call would
        ' give two material lines and double the material each assembly takes.
        Scalar("Delete from ItemsJoin where JoinItem='CX-P'")
        ' The single recipe line takes 2 of CX-M (unit 1) for each CX-P (unit 1).
        Scalar("Insert into ItemsJoin (ItemID,UnitID,Quantity,JoinItem,JoinUnitID,BatchNo) values ('CX-M',1,2,'CX-P',1,'')")
    End Sub

    ''' <summary>Enters Qty of the assembled item CX-P on a new document of the open assembly screen and saves it.</summary>
    Private Shared Function EnterAssembly(Frm As Form, Qty As Integer) As List(Of String)
        Dim Messages As New List(Of String)
        ' EnterAssembly drives both the assembly screen and its return through the same control
        ' names, so one routine fits both.
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
        Find(Of ComboBox)(Frm, "CmbItemNo").Text = "CX-P"
        Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave")))
        Find(Of TextBox)(Frm, "TxtQty").Text = Qty.ToString
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick()))
        Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
        Return Messages
    End Function

    <Fact>
    Public Sub ComplexOrderAssemblesTheItemAndItsReturnTakesItApart()
        MakeAssembledItem()
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmComplexOrder
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(EnterAssembly(Frm, 3))
        End Using
        ' The assembly document is read back by its kind (25).
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=25 and BranchID=1")
        Assert.True(Code IsNot DBNull.Value, String.Join(" | ", Messages))
        ' The document records the material taken: 3 assembled × 2 each = 6 of CX-M.
        Assert.Equal(6D, CDec(Scalar("Select Quantity from AllInvoicesDetails where InvoiceCode=@p0 and ItemID='CX-M'", Code)))
        ' 100 + 3 made.
        Assert.Equal(103D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='CX-P' and WareHouseID=2")))
        ' 100 − 6 used.
        Assert.Equal(94D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='CX-M' and WareHouseID=2")))
        Using Frm As New PointOfSales.FrmReturnOrderComplex
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            ' Returning the same 3 runs the recipe in reverse: CX-P goes out and its material
            ' comes back.
            Messages.AddRange(EnterAssembly(Frm, 3))
        End Using
        ' Exactly one return document of kind 26 is expected, so no other test may save one.
        Assert.True(1 = CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=26 and BranchID=1")), String.Join(" | ", Messages))
        ' Both items are back at their starting 100 once the return has taken the assembly apart.
        Assert.Equal(100D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='CX-P' and WareHouseID=2")))
        Assert.Equal(100D, CDec(Scalar("Select QuantityAv from Quantity where ItemID='CX-M' and WareHouseID=2")))
    End Sub

    <Fact>
    Public Sub ReturnAgainstASalesInvoiceTakesItsItemsBack()
        SalesSetup()
        MakeItem("RT-1", 15D)
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            EnterInvoice(Frm, False, 3, "RT-1")
        End Using
        ' The sale's number (InvoiceID), not its code, is what the return screen looks the invoice
        ' up by.
        Dim No = Scalar("Select Max(InvoiceID) from AllInvoices where FrmValue=9 and BranchID=1")
        Assert.Equal(97D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "RT-1")))
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmReturnSalesInvoices
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            Find(Of TextBox)(Frm, "TxtInvoiceSalesNo").Text = No.ToString
            ' Leaving the sale-number box loads that invoice into the return. Yes answers the
            ' question this step raises.
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "TxtInvoiceSalesNo_Leave"), DialogResult.Yes))
            ' The cash goes back from the invoice's fund.
            Assert.Equal(CInt(Scalar("Select CashierID from AllInvoices where FrmValue=9 and InvoiceID=@p0", No)), CInt(Find(Of ComboBox)(Frm, "CmbFund").SelectedValue))
            ' Saving the return with all 3 units that were loaded from the sale.
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes))
        End Using
        ' The return is linked to the sale through ReturnInvoiceID, and there is exactly one such
        ' return.
        Assert.True(CInt(Scalar("Select Count(*) from AllInvoices where FrmValue=10 and ReturnInvoiceID=@p0", No)) = 1, String.Join(" | ", Messages))
        ' 97 + 3 returned = 100, the starting stock.
        Assert.Equal(100D, CDec(Scalar("Select QuantityAv from Quantity where ItemID=@p0 and WareHouseID=2", "RT-1")))
    End Sub

    <Fact>
    Public Sub SpecialOfferChangesThePriceAtSale()
        SalesSetup()
        MakeItem("OFS-1", 10D)
        Using Frm As New PointOfSales.FrmSpecialOffers
            Frm.Show()
            Application.DoEvents()
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            ' The offer runs until tomorrow, to the end of that day, so the sale entered right
            ' after it falls inside its period.
            Find(Of Control)(Frm, "DTTo").Text = Format(Now.AddDays(1), "yyyy/MM/dd")
            Find(Of Control)(Frm, "TxtToTime").Text = "23:59"
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "OFS-1"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "1"
            Find(Of TextBox)(Frm, "TxtPrice").Text = "7"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
        End Using
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            Dim Messages = EnterInvoice(Frm, False, 2, "OFS-1")
            Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=9 and BranchID=1")
            ' The line is priced at the offer's 7 instead of the item's 10.
            Assert.True(7D = CDec(Scalar("Select Price from AllInvoicesDetails where InvoiceCode=@p0 and ItemID=@p1", Code, "OFS-1")), String.Join(" | ", Messages))
            ' 2 × 7 = 14.
            Assert.Equal(14D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
        End Using
    End Sub

    <Fact>
    Public Sub SalesInvoiceIsReopenedEditedPrintedAndDeleted()
        SalesSetup()
        MakeItem("ED-1", 10D)
        MakeItem("ED-2", 5D)
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            EnterInvoice(Frm, False, 1, "ED-1")
        End Using
        ' This is the invoice saved just above. The same screen is opened again below to check
        ' that it comes back.
        Dim Code = Scalar("Select Max(InvoiceCode) from AllInvoices where FrmValue=9 and BranchID=1")
        Using Frm As New PointOfSales.FrmSalesInvoices
            ' Opening the screen shows the last invoice.
            AnswerDialogs(Sub() Frm.Show())
            ' TxtID shows the InvoiceCode, not the invoice number.
            Assert.Equal(Code.ToString, Find(Of TextBox)(Frm, "TxtID").Text)
            ' The grid's blank row for new input is left out of the count, leaving the one saved
            ' line.
            Assert.Equal(1, Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Cast(Of DataGridViewRow).Count(Function(r) Not r.IsNewRow))
            ' Edit has to be pressed before a line can be added to a saved invoice.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnEdit").PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "ED-2"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "2"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            ' The edited invoice now has two detail rows under the same code: the original line
            ' plus ED-2.
            Assert.True(2 = CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)), String.Join(" | ", Messages))
            ' 1 × 10 + 2 × 5 = 20.
            Assert.Equal(20D, CDec(Scalar("Select NetInv from AllInvoices where InvoiceCode=@p0", Code)))
            ' Print: the report window (the report stand-in) opens on the invoice.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnPrint").PerformClick())
            ' The report window is matched by type name, because the test refers to it only by
            ' name.
            Assert.Contains(Application.OpenForms.Cast(Of Form), Function(f) f.GetType().Name = "FrmMainReport")
            ' The matches are copied with ToList first, because closing a form changes
            ' Application.OpenForms while it is being enumerated.
            For Each f In Application.OpenForms.Cast(Of Form).Where(Function(x) x.GetType().Name = "FrmMainReport").ToList()
                f.Close()
            Next
            ' Yes confirms the deletion.
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnDelete").PerformClick(), DialogResult.Yes)
        End Using
        ' Both the header and every detail row under the code are gone.
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllInvoices where InvoiceCode=@p0", Code)))
        Assert.Equal(0, CInt(Scalar("Select Count(*) from AllInvoicesDetails where InvoiceCode=@p0", Code)))
    End Sub

    <Fact>
    Public Sub QuotationIsSavedAndTurnedIntoASalesInvoice()
        SalesSetup()
        MakeItem("QT-1", 12D)
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmQuotations
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            ' EnterInvoice works on the quotations screen as well, since it uses the same control
            ' names as the sales invoice.
            Messages.AddRange(EnterInvoice(Frm, False, 2, "QT-1"))
            ' The quotation is read back by its kind (8) and its number.
            Dim QuoteNo = Scalar("Select Max(InvoiceID) from AllInvoices where FrmValue=8 and BranchID=1")
            Assert.True(QuoteNo IsNot DBNull.Value, String.Join(" | ", Messages))
            ' The end date is moved a day ahead before the transfer, in the same way as the
            ' stock-cut test.
            Find(Of Control)(Frm, "DTEndDate").Text = Format(Now.AddDays(1), "yyyy/MM/dd")
            Messages.AddRange(AnswerDialogs(Sub() Frm.TrasferToInvoice()))
            Dim Inv = Application.OpenForms.OfType(Of PointOfSales.FrmSalesInvoices).Single()
            ' The invoice made from the quotation carries its number.
            Assert.Equal(QuoteNo.ToString, Find(Of TextBox)(Inv, "TxtQutNo").Text)
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Inv, "BtnSave").PerformClick(), DialogResult.Yes))
            Inv.Close()
            ' 2 × 12 = 24, and the invoice is linked to the quotation through QutationID.
            Assert.True(24D = CDec(Scalar("Select NetInv from AllInvoices where FrmValue=9 and QutationID=@p0 and BranchID=1", QuoteNo)), String.Join(" | ", Messages))
        End Using
    End Sub

    ' A customer's identity of type 7 takes its 15 digits: leaving the box goes on to the next one.
    <Fact>
    Public Sub CustomerDetailsTakeAFifteenDigitIdOfType7()
        ' Rows are inserted until the largest ID reaches 7. The loop ends at once when the list
        ' already goes that far.
        While CInt(Scalar("Select isnull(max(ID),0) from InvoiceIndentifyType")) < 7
            Scalar("Insert Into InvoiceIndentifyType (IndNameArb,IndNameEng) Values (N'رقم ضريبي',N'Tax number')")
        End While
        Using Frm As New PointOfSales.FrmDetailCustomer
            ' Show and DoEvents run inside AnswerDialogs, so any message shown while the screen
            ' loads is answered there.
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Frm.CmbTypeDif.SelectedValue = 7
            Frm.TxtIdNo.Text = "300000000000003"
            ' Focus is moved away first, as a user leaving the box would do. The leave handler is
            ' then called directly.
            Frm.TxtMobileNo.Focus()
            Invoke(Frm, "TxtIdNo_Leave")
            ' After a valid 15-digit number of type 7, the handler does not pull focus back to the
            ' ID box.
            Assert.NotSame(Frm.TxtIdNo, Frm.ActiveControl)
            ' Yes answers the question asked on closing.
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ' A percent discount typed on the line's keypad with a stray second point is read as far as it is a number
    ' (10.5 % of 100), and the net follows it.
    <Fact>
    Public Sub KeypadPercentDiscountWithAStrayPointSetsTheNet()
        ' With the tax rate at 0, the net depends only on quantity, price and discount.
        Using Frm As New PointOfSales.FrmNumbersPos With {.POSTaxPer = "0"}
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Find(Of TextBox)(Frm, "TxtQty").Text = "2"
            Find(Of TextBox)(Frm, "TxtPrice").Text = "50"
            ' 2 × 50 = 100 before any discount.
            Assert.Equal(100D, CDec(Val(Find(Of TextBox)(Frm, "TxtNet").Text)))
            Find(Of TextBox)(Frm, "TxtDiscount").Text = "10.5.%"
            ' The discount is read as 10.5%, which is 10.5 of 100, leaving a net of 89.5.
            Assert.Equal(89.5D, CDec(Val(Find(Of TextBox)(Frm, "TxtNet").Text)))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>An item of price 5 a piece (unit 1, the default) that is also sold by the carton of 12 (unit 2) for 50.</summary>
    Private Shared Sub MakeCartonItem(ItemID As String)
        MakeItem(ItemID, 5D)
        ' The carton unit is added only once, so several carton items can share it.
        If CInt(Scalar("Select count(*) from MainData where MFrmValue='1' and MDCode=2")) = 0 Then Scalar("Insert into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID) values (2,N'كرتون',N'Carton','1',1)")
        ' The item's carton holds 12 and sells for 50. It is marked as not the default, so the
        ' piece (unit 1) stays the default unit.
        Scalar("Insert into UnitsItems (ItemID,UnitID,Qty,BranchID,UnitDefaut,UnitSalesPrice,UnitPriceAverage,UnitPriceCost) values (@p0,2,12,1,'False',50,1,1)", ItemID)
    End Sub

    ' A job order's returned part entered by the carton, then opened again and changed to the piece, shows the piece.
    <Fact>
    Public Sub ReturnedPartEditedToAnotherUnitShowsThatUnit()
        MakeCartonItem("JU-1")
        Dim Messages As New List(Of String)
        Using Frm As New PointOfSales.FrmInvoiceJobOrder
            Messages.AddRange(AnswerDialogs(Sub() Frm.Show()))
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick()))
            ' The grid of returned parts sits on a tab page of its own.
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICER")
            Dim Page = CType(Grid.Parent, TabPage)
            ' Its tab is selected so the page's controls are shown, as they would be when a user
            ' works on that page.
            CType(Page.Parent, TabControl).SelectedTab = Page
            Dim Unit = Find(Of ComboBox)(Frm, "CmbUnitNameMr")
            ' Chooses the unit (and the warehouse) of the line as the user does.
            Dim Choose = Sub(UnitID As Integer)
                             Unit.SelectedValue = UnitID
                             Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbUnitNameMr_SelectionChangeCommitted")))
                             Find(Of ComboBox)(Frm, "CmbWarehoseNameMr").SelectedValue = 2
                         End Sub
            Find(Of ComboBox)(Frm, "CmbItemNoMr").Text = "JU-1"
            Messages.AddRange(AnswerDialogs(Sub() Invoke(Frm, "CmbItemNoMr_Leave")))
            ' The line is entered by the carton.
            Choose(2)
            Find(Of TextBox)(Frm, "TxtQtymr").Text = "1"
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddMt").PerformClick()))
            ' One row must be present before the test goes on to edit it.
            Assert.True(1 = Grid.Rows.Cast(Of DataGridViewRow).Count(Function(R) Not R.IsNewRow), String.Join(" | ", Messages))
            ' The line is opened for editing and changed to the piece.
            Grid.CurrentCell = Grid.Rows(0).Cells("ItemName")
            ' The screen's click handler is called through reflection, with the grid and the
            ' clicked cell, to load row 0 back into the entry boxes.
            Messages.AddRange(AnswerDialogs(Sub() Frm.GetType().GetMethod("DGVINVOICER_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {Grid, New DataGridViewCellEventArgs(Grid.Columns("ItemName").Index, 0)})))
            Choose(1)
            ' The piece's name is taken as the unit box now shows it, to compare with the grid
            ' cell after the update.
            Dim Piece = Unit.Text
            ' Add after the click updates row 0 instead of adding a second row, so the checks
            ' below read row 0.
            Messages.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddMt").PerformClick()))
            ' The line's unit ID is now 1, the piece.
            Assert.True("1" = Grid.Rows(0).Cells("UnitIDR").Value.ToString, String.Join(" | ", Messages))
            Assert.Equal(Piece, Grid.Rows(0).Cells("Unit").Value.ToString)
        End Using
    End Sub

    ' A net typed on a quotation line gives the line's price: after its discount (10% of 2 x 50), and with no discount
    ' left where the net is exactly a price (3 x 10).
    <Fact>
    Public Sub NetTypedOnAQuotationLineGivesItsPrice()
        MakeItem("QN-1", 50D)
        Using Frm As New PointOfSales.FrmQuotations
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "QN-1"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            ' Each line sets tax to 0 first, so the price is worked out from the net alone.
            Dim Line = Sub(Qty As String, Price As String, Discount As String, Net As String)
                           Find(Of TextBox)(Frm, "TxtTaxPerItem").Text = "0"
                           Find(Of TextBox)(Frm, "TxtQty").Text = Qty
                           Find(Of TextBox)(Frm, "TxtPrice").Text = Price
                           Find(Of TextBox)(Frm, "TxtDiscountItems").Text = Discount
                           Find(Of TextBox)(Frm, "TxtNetItems").Text = Net
                           AnswerDialogs(Sub() Invoke(Frm, "TxtNetItems_Leave"))
                       End Sub
            ' The 10% discount is 10% of 2 × 50, which is 10, and stays fixed. The price becomes
            ' (81 + 10) / 2 = 45.5.
            Line("2", "50", "10%", "81")
            Assert.Equal(45.5, Val(Find(Of TextBox)(Frm, "TxtPrice").Text))
            Assert.Equal(81.0, Val(Find(Of TextBox)(Frm, "TxtNetItems").Text))
            ' A net of 30 over 3 units is exactly 10 each, so the typed discount of 1 is cleared
            ' to 0.
            Line("3", "12", "1", "30")
            Assert.Equal(10.0, Val(Find(Of TextBox)(Frm, "TxtPrice").Text))
            Assert.Equal(0.0, Val(Find(Of TextBox)(Frm, "TxtDiscountItems").Text))
            Assert.Equal(30.0, Val(Find(Of TextBox)(Frm, "TxtNetItems").Text))
        End Using
    End Sub

    ' A salesman who carries his own goods, then no salesman: the return's warehouse list is back.
    <Fact>
    Public Sub ReturnWarehouseComesBackWhenTheSalesmanIsCleared()
        ' A salesman with code 0 is made available so that selecting "no salesman" can pick code
        ' 0.
        If CInt(Scalar("Select count(*) from SalesManInfo where SalesManCode=0")) = 0 Then Scalar("Insert into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID) values (0,'','',1)")
        Using Frm As New PointOfSales.FrmReturnSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Dim Ware = Find(Of ComboBox)(Frm, "CmbWarehoseName")
            ' Salesman 1 is chosen first and then 0, with the leave handler running after each
            ' choice.
            For Each Code In {1, 0}
                Find(Of ComboBox)(Frm, "CmbNameSalesman").SelectedValue = Code
                AnswerDialogs(Sub() Invoke(Frm, "CmbNameSalesman_Leave"))
            Next
            ' Once the salesman is cleared, the warehouse list is usable again and only accepts
            ' entries from its list.
            Assert.True(Ware.Enabled)
            Assert.Equal(ComboBoxStyle.DropDownList, Ware.DropDownStyle)
        End Using
    End Sub

    ' A quotation of 4 with a line discount of 4, turned into an invoice with only 2.6 in stock (no permission 283):
    ' the line keeps the whole 2 units there are, and its discount shrinks with it to 2.
    <Fact>
    Public Sub QuotationCutToTheStockKeepsWholeUnitsAndItsDiscountPerUnit()
        SalesSetup()
        MakeItem("QS-1", 10D)
        ' SetPermission returns the previous permission string. The Finally block writes it back
        ' so other tests see it unchanged.
        Dim Perm = SetPermission(283, "0"c)
        Try
            Using Frm As New PointOfSales.FrmQuotations
                AnswerDialogs(Sub() Frm.Show())
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
                Find(Of ComboBox)(Frm, "CmbItemNo").Text = "QS-1"
                AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
                Find(Of TextBox)(Frm, "TxtQty").Text = "4"
                Find(Of TextBox)(Frm, "TxtDiscountItems").Text = "4"
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
                AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                ' The stock is cut to 2.6 after the quotation is saved and before it is
                ' transferred.
                Scalar("Update Quantity set QuantityAv=2.6 where ItemID='QS-1'")
                Find(Of Control)(Frm, "DTEndDate").Text = Format(Now.AddDays(1), "yyyy/MM/dd")
                Dim Messages = AnswerDialogs(Sub() Frm.TrasferToInvoice())
                Dim Inv = Application.OpenForms.OfType(Of PointOfSales.FrmSalesInvoices).Single()
                Dim Line = Find(Of DataGridView)(Inv, "DGVINVOICE").Rows(0)
                ' The line keeps the whole units that 2.6 allows: 2.
                Assert.True(2.0 = Val(Line.Cells("Quantity").Value), String.Join(" | ", Messages))
                ' The discount of 4 over 4 units is 1 per unit, so 2 units carry a discount of 2.
                Assert.Equal(2.0, Val(Line.Cells("DiscountDetails").Value))
                AnswerDialogs(Sub() Inv.Close(), DialogResult.Yes)
            End Using
        Finally
            ' This runs even when an assertion fails, so the permission is never left changed.
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Perm)
        End Try
    End Sub
    ' A customer's tax number pasted with a space before it is still the 15 digits that start and end with 3: the cash
    ' invoice is saved.
    <Fact>
    Public Sub SalesInvoiceTakesATaxNumberPastedWithASpace()
        SalesSetup()
        MakeItem("TX-1", 10D)
        Using Frm As New PointOfSales.FrmSalesInvoices
            AnswerDialogs(Sub() Frm.Show())
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnNew").PerformClick())
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = "TX-1"
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "1"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick())
            ' The leading space is kept as pasted. The saved line below shows the number is still
            ' accepted.
            Find(Of TextBox)(Frm, "TxtTaxNo").Text = " 300000000000003"
            Dim Messages = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
            ' Exactly one detail row is expected for TX-1, an item that only this test uses.
            Assert.True(1 = CInt(Scalar("Select Count(*) from AllInvoicesDetails where ItemID=@p0", "TX-1")), String.Join(" | ", Messages))
        End Using
    End Sub
End Class
