Imports System.Windows.Forms
Imports EInvoiceKSADemo.Helpers.Zatca.Helpers
Imports EInvoiceKSADemo.Helpers.Zatca.Models
Imports Xunit

''' <summary>
''' The PointOfSales part's reports, customers' points and coupons, and the sending of e-invoices, against the
''' database the program is connected to (branch 1, year 1, user 1 of the seed).
''' </summary>
Public Class PointOfSalesReportsTests
    Implements IClassFixture(Of FreshDatabase)

    Shared Sub New()
        SignIn()
        ' No salesman or cost center is tied to this point of sale.
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0"
    End Sub

    ''' <summary>Clearance on for year 1, branch 1 holding its signing key and certificate dates, and the company's
    ''' details the invoice XML needs.</summary>
    Private Sub ClearanceSetup()
        Dim Key = New ZatcaCsrGenerator().GenerateCsr(New InputZatcaCsr With {.VATNumber = "300000000000003", .OrganizationName = "Test Co",
            .BranchName = "Main", .BusinessCategory = "Retail", .InvoiceType = "1100", .LocationAddress = "Riyadh",
            .SerialNumber = "1-ERP|2-V7.1|3-1", .CommonName = "POS1"}).PrivateKey
        Scalar("Update FinancialYear Set ClearnanceZacat=1 Where FinancialID=1")
        Scalar("Delete from SettingZacat Where BranchID=1")
        Scalar("Insert Into SettingZacat (BranchID,ProdOnboardToken,ProdOnboardSecret,PrivateKey,CertificateStartedDate,CertificateExpiredDate,ZacatType) Values (1,'token','secret',@p0,'2000/01/01','2099/12/31','simulation')", Key)
        Scalar("Update CompanyInformation Set CIVATNo='300000000000003',TypeDefiNo='1010101010',CIAddressArb=N'King Fahd Road',CIBulidNo='1234',CIExtraNo='5678',PBox='12345',CIDistrict=N'Olaya',CityID=1")
        Scalar("Update BranchsAndWarehouse Set BWVatNo='' Where BWCode=1")
    End Sub

    ''' <summary>A standard invoice of branch 1 waiting for clearance: signed with the branch's key, sent to the
    ''' gateway (the services stand-in) and marked cleared with its QR code, as the gateway answers.</summary>
    <Fact>
    Public Sub StandardInvoiceIsSignedClearedAndMarkedWithItsQrCode()
        Const Code As Integer = 990001
        ClearanceSetup()
        Scalar("Delete from ProviderCustomers Where ProviderCustomerID=9001")
        Scalar("Insert Into ProviderCustomers (ProviderCustomerID,BranchID,PCName,FrmValueCust,TaxNo) Values (9001,1,N'Buyer Co',0,'300000000000013')")
        Scalar("Delete from Items Where ItemID='CLR1'")
        Scalar("Insert Into Items (ItemID,ItemName) Values ('CLR1',N'Test item')")
        Scalar("Delete from AllInvoices Where InvoiceCode=@p0", Code)
        Scalar("Delete from AllInvoicesDetails Where InvoiceCode=@p0", Code)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,PrCuID,DateGr,TimeIN,NetInv,FrmValue,InvoiceTypeTax,ClearanceStatus,UploadGAZT,PayType,CategoryVatID) Values (@p0,@p0,1,1,9001,'2026-12-14','10:00:00',115,9,'010000',0,0,0,0)", Code)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,Quantity,Price,TaxPerItem,TaxDetails,NetDetails,TaxCode,ProductItem,BranchID,FinancialID) Values (@p0,'CLR1',1,100,15,15,115,'S','0',1,1)", Code)

        ' The gateway is the services stand-in that scripts/start-services.sh starts and points ZatcaApiUrl at; only
        ' this invoice is left waiting to be sent.
        Scalar("Update AllInvoices Set UploadGAZT=1 Where InvoiceCode<>@p0 And ClearanceStatus=0 And UploadGAZT=0", Code)
        Try
            Dim Send As New PointOfSales.ClsSendDataToZacat With {.TypeInv = "0", .TypeDoc = "9", .TypeBranID = "1"}
            AnswerDialogs(Sub() Send.SendData(), done:=Function() CStr(Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code)) <> "")
        Finally
            Scalar("Update FinancialYear Set ClearnanceZacat=0 Where FinancialID=1")
        End Try

        ' The gateway checks the signature block and that the hash sent is the invoice's own: it clears the invoice,
        ' and the answer is written to it.
        Dim Notes = CStr(Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code))
        Assert.StartsWith("Status : CLEARED", Notes)
        Assert.True(CBool(Scalar("Select ClearanceStatus from AllInvoices Where InvoiceCode=@p0", Code)))
        Dim Signed As New Xml.XmlDocument
        Signed.LoadXml(Text.Encoding.UTF8.GetString(Convert.FromBase64String(CStr(Scalar("Select Invoicexml from AllInvoices Where InvoiceCode=@p0", Code)))))
        Assert.Equal("UBLExtensions", Signed.DocumentElement.FirstChild.LocalName)
        Assert.NotEqual("", CStr(Scalar("Select InvHashXml from AllInvoices Where InvoiceCode=@p0", Code)))
        ' The QR code (TLV) kept with the invoice is the picture the invoice's QR screen shows.
        Dim Tlv = CStr(Scalar("Select InvQrCode from AllInvoices Where InvoiceCode=@p0", Code))
        Assert.NotEqual("", Tlv)
        Scalar("Update AllInvoices Set QrCode=@p1 Where InvoiceCode=@p0", Code, Classes.ClsClasses.CreateQrCode(Tlv, "QR"))
        Using Qr As New PointOfSales.FrmQRCodeInvoice With {.ID = Code.ToString}
            Qr.Show()
            Assert.True(Qr.PCItems.Image IsNot Nothing AndAlso Qr.PCItems.Image.Width > 1)
        End Using
    End Sub

    ''' <summary>An invoice whose lines cannot be read (the language is neither of the two the line query knows) is not
    ''' sent to the gateway blank: it stays waiting, with no answer written to it.</summary>
    <Fact>
    Public Sub ClearanceSendsNoInvoiceWhoseLinesCannotBeRead()
        Const Code As Integer = 990011
        ClearanceSetup()
        Scalar("Delete from Items Where ItemID='CLR2'")
        Scalar("Insert Into Items (ItemID,ItemName) Values ('CLR2',N'Test item')")
        Scalar("Delete from AllInvoices Where InvoiceCode=@p0", Code)
        Scalar("Delete from AllInvoicesDetails Where InvoiceCode=@p0", Code)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,PrCuID,DateGr,TimeIN,NetInv,FrmValue,InvoiceTypeTax,ClearanceStatus,UploadGAZT,PayType,CategoryVatID) Values (@p0,@p0,1,1,0,'2026-12-14','10:00:00',115,9,'020000',0,0,0,0)", Code)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,Quantity,Price,TaxPerItem,TaxDetails,NetDetails,TaxCode,ProductItem,BranchID,FinancialID) Values (@p0,'CLR2',1,100,15,15,115,'S','0',1,1)", Code)
        Scalar("Update AllInvoices Set UploadGAZT=1 Where InvoiceCode<>@p0 And ClearanceStatus=0 And UploadGAZT=0", Code)
        PointOfSales.currentLanguage = "fr-FR"
        Try
            ' As the sales screens do: the flag is raised before the send and drops when the batch ends.
            Dim Send As New PointOfSales.ClsSendDataToZacat With {.TypeInv = "0", .TypeDoc = "9", .TypeBranID = "1", .StatusFinised = True}
            AnswerDialogs(Sub() Send.SendData(), done:=Function() Not Send.StatusFinised)
        Finally
            PointOfSales.currentLanguage = "ar-Sa"
            Scalar("Update FinancialYear Set ClearnanceZacat=0 Where FinancialID=1")
        End Try
        Assert.Equal("", If(Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code), "").ToString)
        Assert.False(CBool(Scalar("Select ClearanceStatus from AllInvoices Where InvoiceCode=@p0", Code)))
    End Sub

    ''' <summary>With clearance off for the year, an invoice left waiting from before is not sent blank: no answer is
    ''' written to it and its QR code stays.</summary>
    <Fact>
    Public Sub NoInvoiceIsSentWhileClearanceIsOff()
        Const Code As Integer = 990021
        ClearanceSetup()
        Scalar("Update FinancialYear Set ClearnanceZacat=0 Where FinancialID=1")
        Scalar("Delete from AllInvoices Where InvoiceCode=@p0", Code)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,PrCuID,DateGr,TimeIN,NetInv,FrmValue,InvoiceTypeTax,ClearanceStatus,UploadGAZT,PayType,CategoryVatID,InvQrCode) Values (@p0,@p0,1,1,0,'2026-12-14','10:00:00',115,9,'020000',0,0,0,0,'QR')", Code)
        Scalar("Update AllInvoices Set UploadGAZT=1 Where InvoiceCode<>@p0 And ClearanceStatus=0 And UploadGAZT=0", Code)
        Dim Notes = Function() Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code).ToString
        ' An answer of the gateway (the services stand-in) comes within a second or two.
        Dim Waited As New Stopwatch : Waited.Start()
        Dim Send As New PointOfSales.ClsSendDataToZacat With {.TypeInv = "0", .TypeDoc = "9", .TypeBranID = "1"}
        AnswerDialogs(Sub() Send.SendData(), done:=Function() Notes() <> "" OrElse Waited.ElapsedMilliseconds > 5000)
        Assert.Equal("", Notes())
        Assert.Equal("QR", CStr(Scalar("Select InvQrCode from AllInvoices Where InvoiceCode=@p0", Code)))
    End Sub

    ''' <summary>The cashier's totals report sums the cash sales saved in the period asked for, and none outside it.</summary>
    <Fact>
    Public Sub TotalPaymentReportSumsTheCashSalesOfThePeriod()
        Scalar("Delete from AllInvoices Where InvoiceCode in (990101,990102)")
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,NetInv,FrmValue,PayType) Values (990101,990101,1,1,1,'2026/02/03','10:00',230,9,0)")
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,NetInv,FrmValue,PayType) Values (990102,990102,1,1,1,'2026/02/03','11:30',20,9,0)")
        Dim CashOfDay = Function(Day As String) As Double
                            Using Frm As New PointOfSales.FrmReportOfSalesInvoicesTotalPayment
                                Frm.Show()
                                Frm.DTFrom.Text = Day : Frm.DTTo.Text = Day
                                Frm.FromTime.Text = "00:00" : Frm.ToTime.Text = "23:59"
                                AnswerDialogs(Sub() Frm.BtnShow.PerformClick())
                                Return CDbl(Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow).First(Function(r) CInt(r.Cells("FrmValue").Value) = 1).Cells("Amount").Value)
                            End Using
                        End Function
        Assert.Equal(250.0, CashOfDay("2026/02/03"))
        Assert.Equal(0.0, CashOfDay("2026/02/04"))
    End Sub

    ''' <summary>A discount coupon is saved with its tiers and its QR picture, and the coupons report lists it.</summary>
    <Fact>
    Public Sub CouponIsSavedWithItsTiersAndListedByTheReport()
        Scalar("Delete from CustomerCoupon Where CouponCode='TESTCP1'")
        Using Frm As New PointOfSales.FrmCustomerCoupon
            Frm.Show()
            Application.DoEvents()
            Frm.BtnNew.PerformClick()
            Frm.TxtCoupNo.Text = "TESTCP1"
            Frm.TxtNoCount.Text = "5"
            Frm.DGVINVOICE.Rows(0).Cells("InvoiceAmount").Value = 100
            Frm.DGVINVOICE.Rows(0).Cells("CouponAmount").Value = 10
            Frm.DGVINVOICE.EndEdit()
            AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
            Assert.False(Frm.BtnSave.Enabled)
        End Using
        Dim No = Scalar("Select InvoiceID from CustomerCoupon Where CouponCode='TESTCP1'")
        Assert.Equal(10.0, CDbl(Scalar("Select CouponAmount from CustomerCouponDetails Where InvoiceID=@p0 And InvoiceAmount=100", No)))
        Assert.NotNull(Scalar("Select CouponQR from CustomerCoupon Where CouponCode='TESTCP1'"))
        Using Rep As New PointOfSales.FrmReportOfCustomerCoupon
            Rep.Show()
            Rep.TxtNote.Text = "TESTCP1"
            AnswerDialogs(Sub() Rep.BtnShow.PerformClick())
            Assert.Equal(1, Rep.DGVINVOICE.Rows.Cast(Of DataGridViewRow).Count(Function(r) CStr(r.Cells("CouponCode").Value) = "TESTCP1"))
        End Using
    End Sub

    ''' <summary>A new coupon hides its QR picture while it is typed; undone, the coupon shown has its picture again.</summary>
    <Fact>
    Public Sub CouponPictureShowsAgainAfterANewCouponIsUndone()
        Using Frm As New PointOfSales.FrmCustomerCoupon
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Frm.BtnNew.PerformClick()
            Assert.False(Frm.PCItems.Visible)
            AnswerDialogs(Sub() Frm.BtnUndo.PerformClick(), DialogResult.Yes)
            Assert.True(Frm.PCItems.Visible)
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
    End Sub

    ''' <summary>The cashier's payment dialog, answered with the whole net in cash, while the returned timer runs.</summary>
    Private Shared Function PayCash() As Timer
        Dim Done As New HashSet(Of Form)
        Dim Pay As New Timer With {.Interval = 50}
        AddHandler Pay.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If TypeOf f Is PointOfSales.FrmPaymentInvoice AndAlso f.Visible AndAlso Done.Add(f) Then
                                         Find(Of TextBox)(f, "TxtAmountCash").Text = CType(f, PointOfSales.FrmPaymentInvoice).NetInvP
                                         Find(Of Button)(f, "BtnOk").PerformClick()
                                     End If
                                 Next
                             End Sub
        Pay.Start()
        Return Pay
    End Function

    ''' <summary>The point of sale's dialogs, answered as the cashier would: the first table on the map, 2 persons on
    ''' the keypad, the payment dialog with Points of the net paid with the card's points and the rest in cash, and
    ''' the print choice.</summary>
    Private Shared Function PosPayWithPoints(Points As String) As Timer
        Dim Done As New HashSet(Of Form)
        Dim Pay As New Timer With {.Interval = 50}
        AddHandler Pay.Tick, Sub()
                                 For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                     If Not f.Visible OrElse Not Done.Add(f) Then Continue For
                                     If TypeOf f Is PointOfSales.FrmRoomsMap Then CType(f.Controls("PanelTables").Controls(0), Button).PerformClick()
                                     If TypeOf f Is PointOfSales.FrmNumbersAll Then Find(Of Button)(f, "C2").PerformClick() : Find(Of Button)(f, "CP").PerformClick()
                                     If TypeOf f Is PointOfSales.FrmPaymentInvoicePosSub Then
                                         Find(Of TextBox)(f, "TxtAmountPoint").Text = Points
                                         Invoke(f, "TxtAmountPoint_Leave")
                                         Find(Of Button)(f, "BtnOk").PerformClick()
                                     End If
                                     If TypeOf f Is PointOfSales.FrmPOSOk Then Find(Of Button)(f, "BtnPrinter1").PerformClick()
                                 Next
                             End Sub
        Pay.Start()
        Return Pay
    End Function

    ''' <summary>The number of the invoice the last CashierSale saved ("" when it saved none).</summary>
    Private Shared LastSale As String = ""

    ''' <summary>A cashier sale of one ItemID with the coupon code typed in; returns the messages it showed and
    ''' the net the screen came to; with a card number, the customer's card is typed in too.</summary>
    Private Shared Function CashierSale(ItemID As String, Coupon As String, ByRef Net As Decimal, Optional CardNo As String = "", Optional Salesman As Integer = 0) As List(Of String)
        Dim Said As New List(Of String)
        LastSale = ""
        Using Frm As New PointOfSales.FrmSalesInvoicesCashier
            AnswerDialogs(Sub()
                              Frm.Show()
                              Application.DoEvents()
                          End Sub)
            Find(Of ComboBox)(Frm, "CmbFund").SelectedIndex = 0
            If Salesman <> 0 Then Find(Of ComboBox)(Frm, "CmbNameSalesman").SelectedValue = Salesman
            Find(Of ComboBox)(Frm, "CmbItemNo").Text = ItemID
            AnswerDialogs(Sub() Invoke(Frm, "CmbItemNo_Leave"))
            Find(Of TextBox)(Frm, "TxtQty").Text = "1"
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnAddItem").PerformClick(), DialogResult.Yes)
            If CardNo <> "" Then
                Find(Of TextBox)(Frm, "TxtCardNo").Text = CardNo
                Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "TxtCardNo_Leave")))
            End If
            Find(Of TextBox)(Frm, "TxtCopenDiscount").Text = Coupon
            Said.AddRange(AnswerDialogs(Sub() Invoke(Frm, "TxtCopenDiscount_Leave")))
            Net = CDec(Find(Of TextBox)(Frm, "TxtNet").Text)
            Dim No = Find(Of TextBox)(Frm, "TxtInvoiceNo").Text
            Dim Grid = Find(Of DataGridView)(Frm, "DGVINVOICE")
            Said.AddRange(AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes, Function() Grid.Rows.Count = 0))
            If Grid.Rows.Count = 0 Then LastSale = No
            AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
        End Using
        Return Said
    End Function

    ''' <summary>A coupon is given (saved with a tier: 10 % off invoices from 100, for one use) and taken at a
    ''' cashier sale of 200: the sale is saved at 180 with the coupon; a second sale with it is refused.</summary>
    <Fact>
    Public Sub CouponGivenIsTakenOffACashierSaleOnce()
        MakeItem("CPN-1", 200D, 11)
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem")
        Scalar("Update SettingSystem set ShowPaymentPos='True'")
        Scalar("Delete from CustomerCoupon Where CouponCode='SALE10'")
        Using Frm As New PointOfSales.FrmCustomerCoupon
            Frm.Show()
            Application.DoEvents()
            Frm.BtnNew.PerformClick()
            Frm.TxtCoupNo.Text = "SALE10"
            Frm.TxtNoCount.Text = "1"
            Frm.TxtTime.Text = "00:00" : Frm.TxtToTime.Text = "23:59"
            Frm.DGVINVOICE.Rows(0).Cells("InvoiceAmount").Value = 100
            Frm.DGVINVOICE.Rows(0).Cells("CouponAmount").Value = 10
            Frm.DGVINVOICE.EndEdit()
            AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
            Assert.False(Frm.BtnSave.Enabled)
        End Using
        Dim Pay = PayCash()
        Try
            Dim Net As Decimal
            Dim Said = CashierSale("CPN-1", "SALE10", Net)
            Assert.True(180D = Net, String.Join(" | ", Said))
            Assert.Equal(180D, CDec(Scalar("Select NetInv from AllInvoices Where FrmValue=9 And CouponNo='SALE10'")))
            Assert.Equal(20D, CDec(Scalar("Select DiscountInv from AllInvoices Where FrmValue=9 And CouponNo='SALE10'")))
            ' Its one use is taken: the next sale keeps its full price.
            Said = CashierSale("CPN-1", "SALE10", Net)
            Assert.Contains(New Classes.ClsClasses().GetMsg("UsedCoupon"), Said)
            Assert.Equal(200D, Net)
            Assert.Equal(1, CInt(Scalar("Select count(*) from AllInvoices Where FrmValue=9 And CouponNo='SALE10'")))
        Finally
            Pay.Stop()
            Scalar("Update SettingSystem set ShowPaymentPos=@p0", Shown)
        End Try
    End Sub

    ''' <summary>Gift points are given to a card with no opening balance (saved, then approved), the card is used at a
    ''' cashier sale of 100 with 10 % cashback, and 20 of its points pay a point of sale's sale of 25 (which earns 2.5):
    ''' the card's kept balance (what the payment dialog lets the cashier spend) rises by the gift's 20 and the sale's 10,
    ''' and falls by the 20 paid to 12.5; the card's movement shows the gift's 20 and the sales' 10 and 2.5 in, the 20
    ''' paid out, a balance of 12.5.</summary>
    <Fact>
    Public Sub GiftPointsGivenToACardAddUpWithTheSaleInItsBalance()
        MakeItem("GFT-1", 100D, 11)
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem")
        Scalar("Update SettingSystem set ShowPaymentPos='True'")
        Scalar("Delete from CustomersPoints Where PoCustomerCardNo='GC1'")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoOpenBalance,PoMoveBalance,PoRateCash,PoRateCashBack,PoBranchNo) Values (9101,N'Gift customer',0,'GC1','0500000001',0,0,0,10,1)")
        ' The customers' search that adds the gift's customers: by card number.
        Dim Search As New Timer With {.Interval = 50}
        AddHandler Search.Tick, Sub()
                                    For Each f As Form In Application.OpenForms.Cast(Of Form)().ToList()
                                        If TypeOf f Is PointOfSales.FrmCustomersPointSearch AndAlso f.Visible Then
                                            Find(Of TextBox)(f, "TxtCardNo").Text = "GC1"
                                            Find(Of Button)(f, "BtnShow").PerformClick()
                                        End If
                                    Next
                                End Sub
        Search.Start()
        Try
            Using Frm As New PointOfSales.FrmCustomerGiftsPoints
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                Frm.BtnNew.PerformClick()
                Frm.TxtNameGift.Text = "Eid"
                Frm.TxtPointCount.Text = "200" : Frm.TxtAmountPoint.Text = "20"
                AnswerDialogs(Sub() Frm.BtnAddCustomer.PerformClick())
                Assert.Equal("GC1", CStr(Frm.DGVINVOICE.Rows(0).Cells("PoCustomerCardNo").Value))
                AnswerDialogs(Sub() Frm.BtnSave.PerformClick())
                Assert.False(Frm.BtnSave.Enabled)
                AnswerDialogs(Sub() Frm.BtnDone.PerformClick())
            End Using
        Finally
            Search.Stop()
        End Try
        Assert.Equal(20D, CDec(Scalar("Select PointDis from View_CustomerGiftsPoint Where PoCustomerCardNo='GC1' And Done='True'")))
        Assert.Equal("هدية نقاط", CStr(Scalar("Select MDDName from View_CustomerGiftsPoint Where PoCustomerCardNo='GC1'")))
        Assert.Equal(20D, CDec(Scalar("Select PoMoveBalance from CustomersPoints Where PoCustomerCardNo='GC1'")))

        Dim Pay = PayCash()
        Try
            Dim Net As Decimal
            Dim Said = CashierSale("GFT-1", "", Net, "GC1")
            Assert.True(100D = Net, String.Join(" | ", Said))
            Assert.Equal(10D, CDec(Scalar("Select CustPoint from AllInvoices Where FrmValue=9 And CardNoCustomer='GC1'")))
            Assert.Equal(30D, CDec(Scalar("Select PoMoveBalance from CustomersPoints Where PoCustomerCardNo='GC1'")))
        Finally
            Pay.Stop()
            Scalar("Update SettingSystem set ShowPaymentPos=@p0", Shown)
        End Try

        ' Points are spent at the point of sale: 20 of a sale of 25 paid with the card's points (the points discount
        ' account set), the rest in cash.
        MakeGroupItems("GFT-2", 25D)
        Dim Accounts = Scalar("Select AccountID from MainAccCompany Where AccountValue=17")
        Scalar("Update MainAccCompany set AccountID='41' Where AccountValue in (17,19)")
        Dim PosPay = PosPayWithPoints("20")
        Try
            Using Frm As New PointOfSales.FrmSalesInvoicesPos
                AnswerDialogs(Sub()
                                  Frm.Show()
                                  Application.DoEvents()
                              End Sub)
                AnswerDialogs(Sub() CType(Find(Of Panel)(Frm, "PanelGroup").Controls("7"), Button).PerformClick())
                AnswerDialogs(Sub() CType(Find(Of Panel)(Frm, "PanelItem").Controls("GFT-2"), Button).PerformClick(), DialogResult.Yes)
                Find(Of TextBox)(Frm, "TxtCardNo").Text = "GC1"
                AnswerDialogs(Sub() Invoke(Frm, "TxtCardNo_Leave"))
                Dim Saved = AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick(), DialogResult.Yes)
                Assert.True(Find(Of DataGridView)(Frm, "DGVINVOICE").Rows.Count = 0, String.Join(" | ", Saved))
                AnswerDialogs(Sub() Frm.Close(), DialogResult.Yes)
            End Using
        Finally
            PosPay.Stop()
            Scalar("Update MainAccCompany set AccountID=@p0 Where AccountValue in (17,19)", If(Accounts, "0"))
        End Try
        Assert.Equal(20D, CDec(Scalar("Select PointAmount from ViewAllInvoice Where FrmValue=9 And CardNoCustomer='GC1' And NetInv=25")))
        Assert.Equal(12.5D, CDec(Scalar("Select PoMoveBalance from CustomersPoints Where PoCustomerCardNo='GC1'")))

        Using Mov As New PointOfSales.FrmMovementCustomerPoint With {.CardNo = "GC1"}
            AnswerDialogs(Sub()
                              Mov.Show()
                              Application.DoEvents()
                          End Sub)
            ' Up to today.
            Mov.DTTo.Text = Format(Now, "yyyy/MM/dd")
            AnswerDialogs(Sub() Mov.BtnShow.PerformClick())
            Dim Rows = Mov.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().ToList()
            Assert.Contains(Rows, Function(r) CStr(r.Cells("TypeDes").Value) = "هدية نقاط" AndAlso CDec(r.Cells("QtyIn").Value) = 20D)
            Assert.Contains(Rows, Function(r) CInt(Val(CStr(r.Cells("FrmValue").Value))) = 9 AndAlso CDec(r.Cells("QtyIn").Value) = 10D)
            Assert.Contains(Rows, Function(r) CInt(Val(CStr(r.Cells("FrmValue").Value))) = 9 AndAlso CDec(r.Cells("QtyOut").Value) = 20D)
            Assert.Equal(12.5D, CDec(Rows.Last().Cells("QtyBalance").Value))
            AnswerDialogs(Sub() Mov.Close())
        End Using
    End Sub

    ''' <summary>The point of sale's payment dialog for a net of 100, to a card holding 50 points: 60 by the network
    ''' and then 50 in points are more than the net; the points are held to the 40 left, so the dialog hands back 60
    ''' by the network, 40 in points and no cash, not a cash of -10.</summary>
    <Fact>
    Public Sub PosPaymentByNetworkAndPointsHandsBackNoNegativeCash()
        Scalar("Delete from CustomersPoints Where PoCustomerCardNo='PC1'")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoOpenBalance,PoMoveBalance,PoBranchNo) Values (9103,N'Points customer',0,'PC1','0500000003',50,0,1)")
        ' The network's fund of branch 1 (MNotes '1'), on the cash account.
        Scalar("Delete from MainData Where MDCode=94 And MFrmValue='0'")
        Scalar("Insert Into MainData (MDCode,MName,MNameEng,MFrmValue,MBranchID,PerNo,MNotes,MAccID) Values (94,N'الشبكة',N'Network','0',1,0,'1',1101)")
        PointOfSales.AccFID = "1"
        Using Frm As New PointOfSales.FrmPaymentInvoicePosSub With {.NetInv = "100"}
            Frm.TxtCardNo.Text = "PC1"
            AnswerDialogs(Sub() Frm.Show())
            Frm.TxtAmoutBank.Text = "60"
            Frm.TxtAmountPoint.Text = "50"
            AnswerDialogs(Sub() Frm.BtnOk.PerformClick())
        End Using
        Assert.Equal({0D, 60D, 40D}, {CDec(PointOfSales.ObIn(0)), CDec(PointOfSales.ObIn(1)), CDec(PointOfSales.ObIn(11))})
    End Sub

    ''' <summary>The card's movement opened without a card asks for one and takes its wait screen away; a user without
    ''' permission 402 cannot change its branch.</summary>
    <Fact>
    Public Sub CardMovementWithoutACardClosesItsWaitAndKeepsTheBranch()
        Dim Waits = Application.OpenForms.OfType(Of Classes.FrmPleaseWait)().Count()
        Dim Perm = CStr(Scalar("Select PermssisonString from UserDataPermission Where UserID=1 And BranchID=1"))
        Dim Saved = PointOfSales.PermissionString
        PointOfSales.PermissionString = Perm.Substring(0, 401) & "0" & Perm.Substring(402)
        Try
            Using Mov As New PointOfSales.FrmMovementCustomerPoint With {.CardNo = ""}
                Dim Said = AnswerDialogs(Sub()
                                             Mov.Show()
                                             Application.DoEvents()
                                         End Sub)
                Assert.Equal({New Classes.ClsClasses().GetMsg("SelectCards")}, Said.ToArray())
                Application.DoEvents()
                Assert.Equal(Waits, Application.OpenForms.OfType(Of Classes.FrmPleaseWait)().Count(Function(f) f.Visible))
                Assert.False(Mov.CmbBranchName.Enabled)
                AnswerDialogs(Sub() Mov.Close())
            End Using
        Finally
            PointOfSales.PermissionString = Saved
        End Try
    End Sub

    ''' <summary>Shows a report screen for the days given (its date boxes, and its time boxes over the whole day, where
    ''' it has them), runs Setup on it, presses its Show button (where it has one) and returns the rows of its grid.</summary>
    Private Shared Function Report(Frm As Form, FromDay As String, ToDay As String, Optional Setup As Action = Nothing, Optional Grid As String = "DGVINVOICE") As List(Of DataGridViewRow)
        AnswerDialogs(Sub()
                          Frm.Show()
                          Application.DoEvents()
                      End Sub)
        If Frm.Controls.Find("DTFrom", True).Length > 0 Then Frm.Controls.Find("DTFrom", True)(0).Text = FromDay
        If Frm.Controls.Find("DTTo", True).Length > 0 Then Frm.Controls.Find("DTTo", True)(0).Text = ToDay
        If Frm.Controls.Find("FromTime", True).Length > 0 Then Frm.Controls.Find("FromTime", True)(0).Text = "00:00"
        If Frm.Controls.Find("ToTime", True).Length > 0 Then Frm.Controls.Find("ToTime", True)(0).Text = "23:59"
        If Setup IsNot Nothing Then Setup()
        If Frm.Controls.Find("BtnShow", True).Length > 0 Then AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnShow").PerformClick())
        Return Find(Of DataGridView)(Frm, Grid).Rows.Cast(Of DataGridViewRow)().Where(Function(r) Not r.IsNewRow).ToList()
    End Function

    ''' <summary>The rows of a report that name one of the invoice numbers given (its InvoiceID column).</summary>
    Private Shared Function Listed(Rows As List(Of DataGridViewRow), ParamArray Numbers() As String) As Integer
        Return Rows.Where(Function(r) r.DataGridView.Columns.Contains("InvoiceID") AndAlso Numbers.Contains(If(r.Cells("InvoiceID").Value, "").ToString)).Count()
    End Function

    ''' <summary>Two cashier sales of today (one to a points card with its mobile number) are listed by the sales
    ''' reports for today and by none for yesterday: the invoices report, the payments report, the payment details,
    ''' the salesman's statement, the point of sale's list, the e-invoice clearance list, the branches' totals and
    ''' the invoices of a mobile number.</summary>
    <Fact>
    Public Sub SalesReportsListTheCashierSalesOfTheirDay()
        MakeItem("REP-1", 100D, 11) : MakeItem("REP-2", 50D, 11)
        Scalar("Delete from CustomersPoints Where PoCustomerCardNo='RC1'")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoBranchNo) Values (9102,N'Report customer',0,'RC1','0500000002',1)")
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem")
        Scalar("Update SettingSystem set ShowPaymentPos='True'")
        Dim Today = Format(Now, "yyyy/MM/dd"), Yesterday = Format(Now.AddDays(-1), "yyyy/MM/dd")
        Dim BranchCash = Function() As Decimal
                             Using Frm As New PointOfSales.FrmReportOfSalesInvoicesTotalPaymentBranches
                                 Dim Rows = Report(Frm, Today, Today, Sub() Frm.CmbBranch.Text = "1")
                                 Dim Cash = CDec(Val(Rows.First(Function(r) CInt(Val(If(r.Cells("BWCode").Value, "").ToString)) = 1).Cells("AmountCash").Value.ToString))
                                 AnswerDialogs(Sub() Frm.Close())
                                 Return Cash
                             End Using
                         End Function
        Dim CashBefore = BranchCash()
        Dim Pay = PayCash()
        Dim Net As Decimal
        Dim Nos As New List(Of String)
        Try
            CashierSale("REP-1", "", Net, "RC1") : Nos.Add(LastSale)
            CashierSale("REP-2", "", Net) : Nos.Add(LastSale)
        Finally
            Pay.Stop()
            Scalar("Update SettingSystem set ShowPaymentPos=@p0", Shown)
        End Try
        Assert.DoesNotContain("", Nos)

        Dim Makers As Func(Of Form)() = {Function() New PointOfSales.FrmReportOfSalesInvoices, Function() New PointOfSales.FrmReportOfSalesInvoicesPayment,
                                         Function() New PointOfSales.FrmReportOfSalesInvoicesDetailsPayment}
        For Each Make In Makers
            Using Frm = Make()
                Assert.True(2 = Listed(Report(Frm, Today, Today), Nos.ToArray), Frm.Name & " today")
                AnswerDialogs(Sub() Frm.Close())
            End Using
            Using Frm = Make()
                Assert.True(0 = Listed(Report(Frm, Yesterday, Yesterday), Nos.ToArray), Frm.Name & " yesterday")
                AnswerDialogs(Sub() Frm.Close())
            End Using
        Next
        ' The salesman's statement (no salesman chosen: every sale) and the point of sale's list of today's invoices.
        Using Frm As New PointOfSales.FrmReportOfSalesmanDetails
            Assert.Equal(2, Listed(Report(Frm, Today, Today), Nos.ToArray))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfSalesmanDetails
            Assert.Equal(0, Listed(Report(Frm, Yesterday, Yesterday), Nos.ToArray))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfSalesInvoicesPOS
            Assert.Equal(2, Listed(Report(Frm, Today, Today), Nos.ToArray))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        ' The e-invoices list: without e-invoicing the sales are saved as cleared; they are listed as such, and not
        ' among the ones waiting.
        Using Frm As New PointOfSales.FrmReportOfInvoicesClearance
            Assert.Equal(0, Listed(Report(Frm, Today, Today), Nos.ToArray))
            Assert.Equal(2, Listed(Report(Frm, Today, Today, Sub()
                                                                  Frm.CmbTypeApproved.SelectedIndex = 1
                                                                  Frm.CmbTypeSend.SelectedIndex = 0
                                                              End Sub), Nos.ToArray))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        ' The branches' totals: branch 1's cash of the day grew by the two sales' 150.
        Assert.Equal(CashBefore + 150D, BranchCash())
        ' The invoices of a mobile number: the card's sale only.
        Using Frm As New PointOfSales.FrmReportOfSalesInvoicesMobile
            Dim Rows = Report(Frm, Today, Today, Sub()
                                                      Frm.TxtMobileCustomer.Text = "0500000002"
                                                      Invoke(Frm, "TxtMobileCustomer_Leave")
                                                  End Sub)
            Assert.Equal(1, Listed(Rows, Nos.ToArray))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>The customers' points report lists the cards with their balances, and its filters keep the cards
    ''' with a balance above 0 and the one card asked for.</summary>
    <Fact>
    Public Sub CustomerPointsReportListsTheCardsByBalanceAndCard()
        Scalar("Delete from CustomersPoints Where PoCustomerCardNo in ('PC1','PC2')")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoOpenBalance,PoMoveBalance,PoBranchNo) Values (9201,N'With points',0,'PC1','0500000011',30,12.5,1)")
        Scalar("Insert Into CustomersPoints (PoCustomerNo,PoCustomerName,PoCustomerType,PoCustomerCardNo,PoCustomerMobile,PoOpenBalance,PoMoveBalance,PoBranchNo) Values (9202,N'No points',0,'PC2','0500000012',0,0,1)")
        Dim Cards = Function(Rows As List(Of DataGridViewRow)) Rows.Select(Function(r) If(r.Cells("PoCustomerCardNo").Value, "").ToString).Where(Function(c) c.StartsWith("PC")).ToArray()
        Using Frm As New PointOfSales.FrmReportOfCustomerPoint
            Dim Rows = Report(Frm, "", "")
            Assert.Equal({"PC1", "PC2"}, Cards(Rows))
            Assert.Equal(42.5D, CDec(Rows.First(Function(r) If(r.Cells("PoCustomerCardNo").Value, "").ToString = "PC1").Cells("PoCurrentBalance").Value))
            Assert.Equal({"PC1"}, Cards(Report(Frm, "", "", Sub() Frm.CmbQtyBalance.SelectedIndex = 1)))
            Assert.Equal({"PC2"}, Cards(Report(Frm, "", "", Sub()
                                                                 Frm.CmbQtyBalance.SelectedIndex = 0
                                                                 Frm.TxtCardNo.Text = "PC2"
                                                             End Sub)))
            ' The points letter goes by SMS to the card with points: the gateway (the services stand-in, account type 0)
            ' answers 1, which counts as sent.
            Scalar("Delete from SMSSettings")
            Scalar("Insert into SMSSettings (SenderName,UserName,Password,TypeID) values ('Shop','shop1','pw',0)")
            Report(Frm, "", "", Sub() Frm.TxtCardNo.Text = "PC1")
            Dim Letter As New Timer With {.Interval = 100}
            AddHandler Letter.Tick, Sub()
                                        For Each F In Application.OpenForms.OfType(Of Classes.FrmEnterMsg)().ToList()
                                            F.Controls.OfType(Of TextBox)().First().Text = "Your points"
                                            F.Controls.OfType(Of Button)().First().PerformClick()
                                        Next
                                    End Sub
            Letter.Start()
            Dim Seen = AnswerDialogs(Sub() Frm.BtnSendSmsCustomer())
            Letter.Dispose()
            Assert.Equal({Classes.ClsClasses.GetMsg("DoneSendSMS") & " = 1" & vbCr & Classes.ClsClasses.GetMsg("NoDoneSendSMS") & " = 0"}, Seen.ToArray())
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>Two customers' bookings (documents 30), one of them returned (31): the bookings report lists the open
    ''' one by default, the returned one under its "returned" status and both under "all"; the branches' bookings
    ''' report lists the open one and the bookings returns report the return; a delivery order of the
    ''' point of sale waiting to be closed (a sale marked BookMark, order type 3) is listed by the close screen, which
    ''' closes it.</summary>
    <Fact>
    Public Sub BookingAndDeliveryReportsListTheirDocuments()
        Dim Today = Format(Now, "yyyy/MM/dd")
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,DateDelivery,TimeDelivery,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode,MobileCustomer) Values (@p0,9301,1,1,1,@p1,'09:00',@p1,'18:00',80,80,30,0,0,0,'0500000031')", Code, Today)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,OtherPrice,BranchID,FinancialID) Values (@p0,'BK-1',1,2,2,1,40,80,80,0,1,1)", Code)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,DateDelivery,TimeDelivery,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode) Values (@p0,9304,1,1,1,@p1,'09:30',@p1,'18:00',40,40,30,0,0,0)", Code + 3, Today)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,OtherPrice,BranchID,FinancialID) Values (@p0,'BK-1',1,2,1,1,40,40,40,0,1,1)", Code + 3)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode,ReturnInvoiceID) Values (@p0,9302,1,1,1,@p1,'10:00',80,80,31,0,0,0,9301)", Code + 1, Today)
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode,BookMark,TypeOrderPos,MobileCustomer) Values (@p0,9303,1,1,1,@p1,'11:00',60,60,9,0,0,0,'True',3,'0500000033')", Code + 2, Today)
        Dim Booked = Function(Rows As List(Of DataGridViewRow), Col As String, No As String) Rows.Where(Function(r) r.DataGridView.Columns.Contains(Col) AndAlso If(r.Cells(Col).Value, "").ToString = No).Count()
        Using Frm As New PointOfSales.FrmReportOfBookingCustomer
            ' The open bookings first: the returned one is not among them.
            Dim Rows = Report(Frm, Today, Today)
            Assert.Equal({1, 0}, {Booked(Rows, "InvoiceID", "9304"), Booked(Rows, "InvoiceID", "9301")})
            Rows = Report(Frm, Today, Today, Sub() Frm.CmbStatsBooking.SelectedIndex = 3)
            Assert.Equal({0, 1}, {Booked(Rows, "InvoiceID", "9304"), Booked(Rows, "InvoiceID", "9301")})
            Rows = Report(Frm, Today, Today, Sub() Frm.CmbStatsBooking.SelectedIndex = 0)
            Assert.Equal({1, 1}, {Booked(Rows, "InvoiceID", "9304"), Booked(Rows, "InvoiceID", "9301")})
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfBookingCustomerBranchs
            Assert.Equal(1, Booked(Report(Frm, Today, Today), "InvoiceID", "9304"))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfBookingReturnCustomer
            Assert.Equal(1, Booked(Report(Frm, Today, Today), "InvoiceID", "9302"))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfClosePOS
            Dim Rows = Report(Frm, Today, Today)
            Assert.Equal(1, Booked(Rows, "InvoiceID", "9303"))
            ' The order's row is clicked, then closed.
            Dim Cell = Rows.First(Function(r) If(r.Cells("InvoiceID").Value, "").ToString = "9303").Cells("InvoiceID")
            Frm.DGVINVOICE.CurrentCell = Cell
            Frm.GetType().GetMethod("DGVINVOICE_CellClick", Reflection.BindingFlags.Instance Or Reflection.BindingFlags.NonPublic).Invoke(Frm, New Object() {Frm.DGVINVOICE, New DataGridViewCellEventArgs(Cell.ColumnIndex, Cell.RowIndex)})
            AnswerDialogs(Sub() Frm.BtnCloseInvoice.PerformClick(), DialogResult.Yes)
            Assert.False(CBool(Scalar("Select BookMark from AllInvoices Where InvoiceID=9303 And FrmValue=9")))
            Assert.Equal(0, Booked(Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().ToList(), "InvoiceID", "9303"))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>A user without permission 561 who opens the customers' bookings report is shown no bookings.</summary>
    <Fact>
    Public Sub BookingsReportShowsNothingWithoutThePermission()
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,DateDelivery,TimeDelivery,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode) Values (980001,9801,1,1,1,@p0,'09:30',@p0,'18:00',40,40,30,0,0,0)", Format(Now, "yyyy/MM/dd"))
        Dim Before = SetPermission(561, "0"c)
        Try
            Using Frm As New PointOfSales.FrmReportOfBookingCustomer
                AnswerDialogs(Sub() Frm.Show())
                Application.DoEvents()
                Assert.False(Frm.BtnShow.Enabled)
                Assert.Equal(0, Frm.DGVINVOICE.Rows.Count)
                AnswerDialogs(Sub() Frm.Close())
            End Using
        Finally
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub

    ''' <summary>A cashier sale of 100 by salesman 7 and one of 50 by no salesman: filtered on salesman 7, his balance
    ''' report shows cash sales of 100, his statement lists his invoice only and his items' movement the one item he
    ''' sold; filtered on salesman 8, who sold nothing, they show none.</summary>
    <Fact>
    Public Sub SalesmanReportsListHisSalesOnly()
        MakeItem("SLM-1", 100D, 11) : MakeItem("SLM-2", 50D, 11)
        Scalar("Delete from SalesManInfo Where SalesManCode in (7,8)")
        Scalar("Insert Into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID,HisWarhouse,SalType) Values (7,N'Salesman seven','Salesman seven',1,0,0),(8,N'Salesman eight','Salesman eight',1,0,0)")
        Dim Shown = Scalar("Select ShowPaymentPos from SettingSystem")
        Scalar("Update SettingSystem set ShowPaymentPos='True'")
        Dim Pay = PayCash()
        Dim Net As Decimal, His As String
        Try
            CashierSale("SLM-1", "", Net, "", 7) : His = LastSale
            CashierSale("SLM-2", "", Net)
        Finally
            Pay.Stop()
            Scalar("Update SettingSystem set ShowPaymentPos=@p0", Shown)
        End Try
        Assert.NotEqual("", His)
        Dim Today = Format(Now, "yyyy/MM/dd")
        For Each Salesman In {7, 8}
            Dim Chosen As Integer = Salesman
            Using Frm As New PointOfSales.FrmAccountSalesmanBalance
                Dim Rows = Report(Frm, Today, Today, Sub() Frm.CmbNameSalesman.SelectedValue = Chosen)
                Dim Cash = Rows.Where(Function(r) CInt(Val(If(r.Cells("SalesManCode").Value, "").ToString)) <> 0).Sum(Function(r) CDec(Val(r.Cells("SalesCash").Value.ToString)))
                Assert.Equal(If(Chosen = 7, 100D, 0D), Cash)
                AnswerDialogs(Sub() Frm.Close())
            End Using
            Using Frm As New PointOfSales.FrmReportOfSalesmanDetails
                Dim Rows = Report(Frm, Today, Today, Sub() Frm.CmbNameSalesman.SelectedValue = Chosen)
                Assert.Equal(If(Chosen = 7, {His}, New String() {}), Rows.Where(Function(r) Val(If(r.Cells("FrmValue").Value, "").ToString) = 9).Select(Function(r) r.Cells("InvoiceID").Value.ToString).ToArray())
                AnswerDialogs(Sub() Frm.Close())
            End Using
            Using Frm As New PointOfSales.FrmMovementSalesman
                Dim Rows = Report(Frm, Today, Today, Sub() Frm.CmbNameSalesman.SelectedValue = Chosen)
                Assert.Equal(If(Chosen = 7, {"SLM-1"}, New String() {}), Rows.Where(Function(r) Val(If(r.Cells("QtyS").Value, "").ToString) <> 0 AndAlso If(r.Cells("ItemID").Value, "").ToString.StartsWith("SLM")).Select(Function(r) r.Cells("ItemID").Value.ToString).ToArray())
                AnswerDialogs(Sub() Frm.Close())
            End Using
        Next
    End Sub

    ''' <summary>Two electronic orders of today, one done: the orders report lists the open one by default, and both
    ''' under "all"; a move of a table's order to another table is listed by the table moves report for today and not
    ''' for yesterday; the lines of a table order of the local point of sale are listed by its orders report.</summary>
    <Fact>
    Public Sub OrderReportsListTheirDocuments()
        Dim Today = Format(Now, "yyyy/MM/dd"), Yesterday = Format(Now.AddDays(-1), "yyyy/MM/dd")
        Scalar("Delete from OrderInvoices Where InvoiceID in (9401,9402)")
        Scalar("Insert Into OrderInvoices (InvoiceCode,BranchID,FinancialID,Done,InvoiceID,CustomerName,PayType,DateGr,TimeIN,TotalInv,NetInv) Values (9401,1,1,0,9401,N'Web buyer',0,@p0,'08:00',30,30),(9402,1,1,1,9402,N'Web buyer',0,@p0,'08:30',45,45)", Today)
        Scalar("Delete from TransferSites Where ID=9501")
        Scalar("Insert Into TransferSites (TablePoFromNo,TablePoToNo,TransferNotes,TransferDate,TransferTime,SalesManCode,BranchID,UserID,ID) Values (3,7,N'Window table',@p0,'12:00',0,1,1,9501)", Today)
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,TotalInv,NetInv,FrmValue,PayType,PrCuID,SalesManCode,OrderPosNo,TablePosNo,BookMark) Values (@p0,9601,1,1,1,@p1,'13:00',24,24,29,0,0,0,9601,4,'True')", Code, Today)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,UnitID,WarehouseID,Quantity,QuantityFull,Price,TotalDetails,NetDetails,BranchID,FinancialID,ProductItem) Values (@p0,'LOC-9',1,2,2,1,12,24,24,1,1,'0')", Code)

        Dim Ids = Function(Rows As List(Of DataGridViewRow), Col As String) Rows.Where(Function(r) r.DataGridView.Columns.Contains(Col)).Select(Function(r) If(r.Cells(Col).Value, "").ToString).Where(Function(v) v.StartsWith("9")).ToArray()
        Using Frm As New PointOfSales.FrmReportOfElectronicOrders
            Assert.Equal({"9401"}, Ids(Report(Frm, Today, Today), "InvoiceID"))
            Assert.Equal({"9401", "9402"}, Ids(Report(Frm, Today, Today, Sub() Frm.CmbStatsus.SelectedIndex = 0), "InvoiceID"))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfTransferSites
            Assert.Single(Report(Frm, Today, Today).Where(Function(r) If(r.Cells("TransferNotes").Value, "").ToString = "Window table"))
            Assert.Empty(Report(Frm, Yesterday, Yesterday).Where(Function(r) If(r.Cells("TransferNotes").Value, "").ToString = "Window table"))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportReturnLocalOrder
            Dim Rows = Report(Frm, Today, Today)
            Assert.Contains(Rows, Function(r) If(r.Cells("InvoiceID").Value, "").ToString = "9601" AndAlso If(r.Cells("ItemID").Value, "").ToString = "LOC-9")
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>A cashier's close of today (its totals) and the cash count of user 1 for today, who sold for cash
    ''' today and yesterday: the closes report lists the close for today and not for yesterday; the cash status report
    ''' shows user 1 closed with the counted net sales for today, and not closed for yesterday.</summary>
    <Fact>
    Public Sub CashierCloseReportsListTheClosesOfTheirDay()
        Dim Today = Format(Now, "yyyy/MM/dd"), Yesterday = Format(Now.AddDays(-1), "yyyy/MM/dd")
        Scalar("Delete from CloseCashSales Where CloseSalesNo=9701")
        Scalar("Insert Into CloseCashSales (CloseSalesNo,UserID,BranchID,FinancialID,FromDate,FromTime,ToDate,ToTime,TotalCashClose,TotalCash,TotalNetSales,TotalNetClose,DateClose,TimeClose) Values (9701,1,1,1,@p0,'08:00',@p0,'16:00',150,150,150,150,@p0,'16:05')", Today)
        Scalar("Delete from ChecksInventory Where UserID=1 And DateDayin=@p0", Today)
        Scalar("Insert Into ChecksInventory (Amount,Details,BranchID,FileYearID,DateDayin,Number,GroupName,UserID,SalesManCode,CashierID) Values (150,N'إجمالي صافي المبيعات / البائع',1,1,@p0,1,'0',1,0,0)", Today)
        ' User 1's cash sales of today (counted) and of yesterday (not counted).
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,DateGr,TimeIN,NetInv,FrmValue,PayType) Values (@p0,9702,1,1,1,@p1,'09:00',150,9,0),(@p2,9703,1,1,1,@p3,'09:00',70,9,0)", Code, Today, Code + 1, Yesterday)
        Dim Closes = Function(Rows As List(Of DataGridViewRow)) Rows.Where(Function(r) If(r.Cells("InvNo").Value, "").ToString = "9701").Count()
        Using Frm As New PointOfSales.FrmReportOfInventoryCashClose
            Assert.Equal(1, Closes(Report(Frm, Today, Today, Sub() Frm.CmbBranch.Text = "1")))
            Assert.Equal(0, Closes(Report(Frm, Yesterday, Yesterday, Sub() Frm.CmbBranch.Text = "1")))
            AnswerDialogs(Sub() Frm.Close())
        End Using
        Using Frm As New PointOfSales.FrmReportOfInventoryCashDetails
            Dim Row = Report(Frm, Today, Today).First(Function(r) CStr(r.Cells("UserName").Value) = CStr(Scalar("Select UserName from UsersData Where UserID=1")))
            Assert.Equal(150D, CDec(Row.Cells("AmounFund").Value))
            Assert.Equal(New Classes.ClsClasses().GetMsg("DoneClose"), CStr(Row.Cells("StatsClose").Value))
            Row = Report(Frm, Yesterday, Yesterday).First(Function(r) CStr(r.Cells("UserName").Value) = CStr(Scalar("Select UserName from UsersData Where UserID=1")))
            Assert.Equal(New Classes.ClsClasses().GetMsg("DoneNotClose"), CStr(Row.Cells("StatsClose").Value))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>The cash count of today of user 1 and a salesman who sold 1,200 in cash today: the screen offers the
    ''' empty sheet (notes and coins, the float, the totals); 2 x 500 and 50 x 1 counted, a float of 100 and 200 on
    ''' cards make a cash total of 950 and a net of 1,150; saved, the count is kept row by row and shown back read-only
    ''' with the day's sales of 1,200 and a shortage of 50.</summary>
    <Fact>
    Public Sub CashCountIsSavedAndShownWithTheSalesAndTheShortage()
        Dim Today = Format(Now, "yyyy/MM/dd")
        Scalar("Delete from SalesManInfo Where SalesManCode=9301")
        Scalar("Insert Into SalesManInfo (SalesManCode,SalName,SalNameEng,BranchID,HisWarhouse,SalType) Values (9301,N'Cash counter','Cash counter',1,0,0)")
        Scalar("Delete from ChecksInventory Where SalesManCode=9301")
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,UserID,SalesManCode,DateGr,TimeIN,NetInv,FrmValue,PayType) Values (@p0,9301,1,1,1,9301,@p1,'10:00',1200,9,0)", Code, Today)
        Scalar("Insert Into AllInvoicesDetailsPayment (InvoiceCode,InvoiceID,BranchID,FinancialID,FrmValue,AmountCash,AmountVBank,RoundAmount,PointAmount) Values (@p0,9301,1,1,9,1000,200,0,0)", Code)
        Using Frm As New PointOfSales.FrmReportOfInventoryCash
            Dim Grid = Find(Of DataGridView)(Frm, "DataGridView1")
            Report(Frm, Today, Today, Sub()
                                          Find(Of ComboBox)(Frm, "CmbUserName").SelectedValue = 1
                                          Find(Of ComboBox)(Frm, "CmbNameSalesman").SelectedValue = 9301
                                      End Sub, "DataGridView1")
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnDetails").PerformClick())
            Assert.Equal(14, Grid.Rows.Cast(Of DataGridViewRow)().Count(Function(r) Not r.IsNewRow))
            Assert.Equal(500D, CDec(Grid.Rows(0).Cells("GroupAmount").Value))
            For Each Count In {(0, 2), (7, 50), (9, 100), (11, 200)}
                Grid.CurrentCell = Grid.Rows(Count.Item1).Cells("Number")
                Grid.Rows(Count.Item1).Cells("Number").Value = Count.Item2
            Next
            Assert.Equal(950D, CDec(Grid.Rows(10).Cells("AmountCa").Value))
            Assert.Equal(1150D, CDec(Grid.Rows(13).Cells("AmountCa").Value))
            AnswerDialogs(Sub() Find(Of Button)(Frm, "BtnSave").PerformClick())
            Assert.Equal(14, CInt(Scalar("Select count(*) from ChecksInventory Where SalesManCode=9301 And UserID=1 And DateDayin=@p0", Today)))
            Assert.Equal(1150D, CDec(Scalar("Select Amount from ChecksInventory Where SalesManCode=9301 And Details=N'إجمالي صافي المبيعات / البائع'")))
            Assert.False(Find(Of Button)(Frm, "BtnSave").Enabled)
            Assert.Equal(1200D, CDec(Grid.Rows(14).Cells("AmountCa").Value))
            Assert.Equal(50D, CDec(Grid.Rows(15).Cells("AmountCa").Value))
            Assert.Equal(New Classes.ClsClasses().GetMsg("BalMin"), CStr(Grid.Rows(15).Cells("DetailsC").Value))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>A preparation order of 5 of an item, all of it given out of stock and 3 of it invoiced: the sales
    ''' cycle screen of that order shows the item requested 5, given 5, invoiced 3 with 2 left to invoice, as
    ''' partly invoiced.</summary>
    <Fact>
    Public Sub SalesCycleShowsAPreparationOrderPartlyInvoiced()
        Dim Today = Format(Now, "yyyy/MM/dd")
        MakeItem("CYC-1", 10D, 11)
        Dim Code = CInt(Scalar("Select isnull(max(InvoiceCode),0)+1 from AllInvoices"))
        Scalar("Insert Into AllInvoices (InvoiceCode,InvoiceID,BranchID,FinancialID,DateGr,FrmValue,PayType,PreparationID) Values (@p0,9801,1,1,@p3,38,0,0),(@p1,9802,1,1,@p3,4,2,9801),(@p2,9803,1,1,@p3,9,0,9801)", Code, Code + 1, Code + 2, Today)
        Scalar("Insert Into AllInvoicesDetails (InvoiceCode,ItemID,Quantity,BranchID,FinancialID) Values (@p0,'CYC-1',5,1,1),(@p1,'CYC-1',5,1,1),(@p2,'CYC-1',3,1,1)", Code, Code + 1, Code + 2)
        Using Frm As New PointOfSales.FrmReportOfSalesCycleTrackingDetails
            AnswerDialogs(Sub()
                              Frm.Show()
                              Frm.LoadDetails(9801, "Customer")
                          End Sub)
            Dim Row = Frm.DGVINVOICE.Rows.Cast(Of DataGridViewRow)().First(Function(r) If(r.Cells("ItemID").Value, "").ToString = "CYC-1")
            Assert.Equal({5D, 5D, 3D, 2D}, {CDec(Row.Cells("RequestedQuantity").Value), CDec(Row.Cells("DisbursedQuantity").Value), CDec(Row.Cells("InvoicedQuantity").Value), CDec(Row.Cells("RemainingToInvoice").Value)})
            Assert.Equal(3, CInt(Row.Cells("CycleStatusCode").Value))
            AnswerDialogs(Sub() Frm.Close())
        End Using
    End Sub

    ''' <summary>A user without permission 624 who opens the local orders report cannot run it: its first listing leaves
    ''' the Show button off.</summary>
    <Fact>
    Public Sub LocalOrdersReportKeepsShowOffWithoutThePermission()
        Dim Before = SetPermission(624, "0"c)
        Try
            Using Frm As New PointOfSales.FrmReportReturnLocalOrder
                AnswerDialogs(Sub() Frm.Show())
                Application.DoEvents()
                Assert.False(Frm.BtnShow.Enabled)
                AnswerDialogs(Sub() Frm.Close())
            End Using
        Finally
            Scalar("Update UserDataPermission set PermssisonString=@p0 where UserID=1 and BranchID=1", Before)
        End Try
    End Sub
End Class
