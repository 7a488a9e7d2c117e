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
        Classes.BranchID = "1" : Classes.FinancialID = "1" : Classes.UserLoginID = "1" : Classes.currentLanguage = "ar-Sa"
        PointOfSales.SqlConstring = Classes.SqlConstring
        PointOfSales.BranchID = "1" : PointOfSales.FinancialID = "1" : PointOfSales.UserLoginID = "1"
        PointOfSales.currentLanguage = "ar-Sa"
        ' No salesman or cost center is tied to this point of sale.
        PointOfSales.SalesmanPosID = "0" : PointOfSales.CostCenterPosID = "0"
    End Sub

    ''' <summary>A standard invoice of branch 1 waiting for clearance: signed with the branch's key, sent to the
    ''' gateway (the services stand-in) and marked cleared with its QR code, as the gateway answers.</summary>
    <Fact>
    Public Sub StandardInvoiceIsSignedClearedAndMarkedWithItsQrCode()
        Const Code As Integer = 990001
        Dim Key = New ZatcaCsrGenerator().GenerateCsr(New InputZatcaCsr With {.VATNumber = "300000000000003", .OrganizationName = "Test Co",
            .BranchName = "Main", .BusinessCategory = "Retail", .InvoiceType = "1100", .LocationAddress = "Riyadh",
            .SerialNumber = "1-ERP|2-V7.1|3-1", .CommonName = "POS1"}).PrivateKey
        Scalar("Update FinancialYear Set ClearnanceZacat=1 Where FinancialID=1")
        Scalar("Delete from SettingZacat Where BranchID=1")
        Scalar("Insert Into SettingZacat (BranchID,ProdOnboardToken,ProdOnboardSecret,PrivateKey,CertificateStartedDate,CertificateExpiredDate,ZacatType) Values (1,'token','secret',@p0,'2000/01/01','2099/12/31','simulation')", Key)
        Scalar("Update CompanyInformation Set CIVATNo='300000000000003',TypeDefiNo='1010101010',CIAddressArb=N'King Fahd Road',CIBulidNo='1234',CIExtraNo='5678',PBox='12345',CIDistrict=N'Olaya',CityID=1")
        Scalar("Update BranchsAndWarehouse Set BWVatNo='' Where BWCode=1")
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

        ' The gateway's answer is written to the invoice: its status and messages, and cleared or not as it says.
        Dim Notes = CStr(Scalar("Select NotesGAZT from AllInvoices Where InvoiceCode=@p0", Code))
        Assert.Matches("^Status : (NOT_)?CLEARED - Warning \d+", Notes)
        Assert.Equal(Notes.StartsWith("Status : CLEARED"), CBool(Scalar("Select ClearanceStatus from AllInvoices Where InvoiceCode=@p0", Code)))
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
End Class
