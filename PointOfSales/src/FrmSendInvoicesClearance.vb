' Sends a branch's pending sales invoices, returns and credit-note vouchers to the e-invoicing
' gateway one at a time and writes each answer back to the database. On Shown the form loads
' branch settings, the financial year and company data, checks them with ValidationsCompany and
' points the shared gateway data at the simulation or core endpoint. FillGridSearch then loads the
' rows not yet marked cleared or uploaded into one table, and ClearanceInvoice walks that table.
' For each row, GetInvoiceXml reads the items into TbItems through FillInvoiceItems and sets every
' field of the shared ClsXml instance, and the row is sent only when that leaves a non-empty hash.
' The caller must set TypeBranID, TypeInv and TypeDoc before showing the form, and the form closes
' itself when the run ends.
Imports System.Data.SqlClient
Imports Classes
Public Class FrmSendInvoicesClearance
    ''' <summary>
    ''' Shows the branch name in the current UI language by passing TypeBranID and type 0 to
    ''' GetEnter6, so TypeBranID must already be set by the caller. For any language other than the
    ''' two handled, the label keeps its existing text.
    ''' </summary>
    Private Sub FrmSendInvoicesClearance_Load(sender As Object, e As EventArgs) Handles MyBase.Load
        If currentLanguage = "ar-Sa" Then
            BranchName.Text = Clsmain.GetEnter6("BranchsAndWarehouse", "BWBrWaName", "BWCode", TypeBranID, "BWType", "0")
        ElseIf currentLanguage = "en-Us" Then
            BranchName.Text = Clsmain.GetEnter6("BranchsAndWarehouse", "BWBrWaNameEng", "BWCode", TypeBranID, "BWType", "0")
        End If
    End Sub

    Dim Clsmain As New ClsClasses
    ''' <summary>
    ''' ClsXml is one instance reused for every row sent, so GetInvoiceXml must assign each field it
    ''' relies on every time, or values from the previous row would remain.
    ''' </summary>
    Dim ClsXml As New ClsInvoiceXml
    ''' <summary>
    ''' ClsZCsr, CLsYear and ClsCom are filled once in the Shown handler and then read by
    ''' ValidationsCompany, GetInvoiceXml and the send loop.
    ''' </summary>
    Dim ClsZCsr As New ClsSettingZacat
    Dim CLsYear As New ClsFinancialYear
    Dim ClsCom As New ClsCompanyInfo
    Dim ClsCust As New ClsCustomerData
    Dim ClsTaxEx As New ClsInvoiceTaxExemption
    ''' <summary>
    ''' Tb holds the table ViewAllInvoice, which FillGridSearch fills from both the invoice query
    ''' and the voucher query and which ClearanceInvoice reads row by row.
    ''' </summary>
    Dim Tb As New DataSet
    ''' <summary>
    ''' TbItems is refilled for each row by FillInvoiceItems and handed to ReportInvoiceTax; when it
    ''' ends up empty, the row is not sent.
    ''' </summary>
    Dim TbItems As New DataTable
    Dim Ad As SqlDataAdapter
    Dim cmd As SqlCommandBuilder
    ''' <summary>
    ''' TypeInv filters by InvoiceTypeTax unless it is "0"; TypeDoc selects form 9, 10 or 11, or all
    ''' three when empty; TypeBranID is the branch used by every query.
    ''' </summary>
    Public TypeInv As String = ""
    Public TypeDoc As String = ""
    Public TypeBranID As String = ""

    ''' <summary>
    ''' Returns True only when clearance is switched on for the financial year, a production token
    ''' exists, today lies inside the certificate's start and expiry dates, and all nine company
    ''' fields are filled. Otherwise Label1 receives the reason and the result is False.
    ''' </summary>
    Function ValidationsCompany()
        ValidationsCompany = True
        ' The dates are compared as strings, so they order correctly only when the stored
        ' certificate dates use this same zero-padded year/month/day layout.
        Dim FinDateNow As String = Format(Now, "yyyy/MM/dd")
        ' When clearance is off or there is no production token, the function returns False and
        ' nothing is sent.
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            If FinDateNow > ClsZCsr.CerExpiredDate Or FinDateNow < ClsZCsr.CerStartedDate Then
                Label1.Text = Clsmain.GetMsg("CsidExpired")
                ValidationsCompany = False
            End If

            ' Both checks always run. When the certificate is out of date and the company data is
            ' also incomplete, this message replaces the expiry message in Label1.
            If ClsCom.CompanyName = "" Or ClsCom.CompStreet = "" Or ClsCom.CompBuildingNo = "" Or ClsCom.CompPlotIdNo = "" Or ClsCom.CompCitySubName = "" Or ClsCom.CompCityName = "" Or ClsCom.CompPostalZone = "" Or ClsCom.CompVatNo = "" Or ClsCom.CompCRNNo = "" Then
                Label1.Text = Clsmain.GetMsg("CompanyData") + vbNewLine + Clsmain.GetMsg("AllDataCompany")
                ValidationsCompany = False
            End If
        Else
            ' Label1 is not changed on this path, so the Shown handler displays whatever text the
            ' label already holds.
            ValidationsCompany = False
        End If
    End Function

    ''' <summary>
    ''' Rebuilds the ViewAllInvoice table from rows of the current branch and financial year that
    ''' are neither cleared nor uploaded. The invoice query runs for TypeDoc 9, 10 or empty, and the
    ''' voucher query runs for TypeDoc empty or 11. Voucher rows are appended after the invoice
    ''' rows, so with TypeDoc empty every invoice goes out before any voucher.
    ''' </summary>
    Private Sub FillGridSearch()
        Try
            ' Clearing first means rows from an earlier fill are not sent again.
            Tb.Clear()
            If TypeDoc = "9" Or TypeDoc = "10" Or TypeDoc = "" Then
                Dim Where As String = ""
                ' With TypeInv "0" no tax-type filter is added; for example, TypeInv "0" with
                ' TypeDoc "" leaves only the FrmValue in (9,10) condition.
                If TypeInv <> "0" Then Where = " And InvoiceTypeTax=@TypeInv"

                If TypeDoc <> "" Then
                    Where &= " And FrmValue=@TypeDoc"
                Else
                    Where &= " And FrmValue in (9,10)"
                End If

                ' InvoiceID is cast to int, so rows go out in numeric order within each branch and
                ' form. A failure here is shown and leaves the table without these rows.
                Ad = New SqlDataAdapter("Select InvoiceCode,BranchID,InvoiceID,DateGr,TimeIN,NetInv,NotesGAZT,FrmValue,ClearanceStatus,InvoiceTypeTax,UUID,InvHashXml,PrCuID,PayType,CategoryVatID,TaxExempReasonID,InvNo,RInvNo,ReferenceNo,UpdatePrice As TypeReturn,InvoiceOptionReturnID,IdentNoCustomer,AddressCustomer,PCName,PCBulidNo,PCExtraNo,PCIDistrict,Zip,TaxNo,TypeIdnitityNo,CityID,OrderPurchase from dbo.ViewAllInvoice where BranchID =@BranchID And FinancialID= @FinancialID And ClearanceStatus='False' and UploadGAZT='False' " & Where & " Order By BranchID,FrmValue,Cast(InvoiceID as int)", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", TypeBranID)
                Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                Ad.SelectCommand.Parameters.AddWithValue("@TypeInv", TypeInv)
                Ad.SelectCommand.Parameters.AddWithValue("@TypeDoc", TypeDoc)
                cmd = New SqlCommandBuilder(Ad)
                Ad.Fill(Tb, "ViewAllInvoice")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        Try
            If TypeDoc = "" Or TypeDoc = "11" Then
                Dim Where As String = ""
                If TypeInv <> "0" Then Where = " And InvoiceTypeTax=@TypeInv"

                ' Vouchers with FrmValueVoucher 2 and TypeDoc 1 are reshaped to the invoice column
                ' names. Constants fill the fields vouchers lack: FrmValue 11, PayType 1,
                ' CategoryVatID 2 and empty buyer fields. This lets the send loop and
                ' GetInvoiceXml treat both kinds of row alike.
                Ad = New SqlDataAdapter("Select VoucherID as InvoiceCode,BranchID,VoucherCode as InvoiceID,DateGr,DateVoucher as TimeIN,VoucherTotal as NetInv,NotesGAZT,11 as FrmValue,ClearanceStatus,InvoiceTypeTax,UUID,InvHashXml,ToAccID as PrCuID,1 as PayType,2 as CategoryVatID,0 as TaxExempReasonID,VouNo as InvNo,InvoiceNo as RInvNo,ReferenceNo,0 As TypeReturn,2 as InvoiceOptionReturnID,'' as IdentNoCustomer,'' as AddressCustomer,ToAccount as PCName,'' as PCBulidNo,'' as PCExtraNo,'' as PCIDistrict,'' as Zip,'' as TaxNo,0 as TypeIdnitityNo,0 as CityID,0 as OrderPurchase from dbo.ViewAllVouchers_VouchersDetails where BranchID =@BranchID And FinancialID= @FinancialID And ClearanceStatus='False' and UploadGAZT='False' and FrmValueVoucher=2 and TypeDoc=1 " & Where & " Order By BranchID,Cast(VoucherCode as int)", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@BranchID", TypeBranID)
                Ad.SelectCommand.Parameters.AddWithValue("@FinancialID", FinancialID)
                Ad.SelectCommand.Parameters.AddWithValue("@TypeInv", TypeInv)
                cmd = New SqlCommandBuilder(Ad)
                ' Filling the same table name adds these rows to the table instead of replacing
                ' the invoice rows.
                Ad.Fill(Tb, "ViewAllInvoice")
            End If
        Catch ex As Exception
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
    End Sub

    Function FillInvoiceItems1(Net As String, Tax As String, PerTax As String)
        Try
            Dim dt As New DataTable
            dt.Columns.Add("ItemID", GetType(String))
            dt.Columns.Add("CmbItemNameD", GetType(String))
            dt.Columns.Add("Quantity", GetType(Double))
            dt.Columns.Add("Price", GetType(Decimal))
            dt.Columns.Add("DiscountDetails", GetType(Decimal))
            dt.Columns.Add("TaxPerItem", GetType(Double))
            dt.Columns.Add("TaxCode", GetType(String))
            Dim rdt As DataRow
            rdt = dt.NewRow
            rdt("ItemID") = ""
            rdt("CmbItemNameD") = "Credit Notes Discount"
            rdt("Quantity") = 1
            rdt("Price") = Val(Net) - Val(Tax)
            rdt("DiscountDetails") = 0
            rdt("TaxPerItem") = PerTax
            If Val(Tax) > 0 Then
                rdt("TaxCode") = "S"
            Else
                rdt("TaxCode") = "O"
            End If
            dt.Rows.Add(rdt)
            Return dt
        Catch ex As Exception

        End Try
    End Function
    ''' <summary>
    ''' Loads the lines of one document into TbItems, which GetInvoiceXml then passes to
    ''' ReportInvoiceTax. Forms 9 and 10 take their lines from the invoice details view, while form
    ''' 11 builds a single line from the voucher itself. Errors are rethrown, so inside
    ''' ClearanceInvoice they reach its outer handler and end the run.
    ''' </summary>
    Public Sub FillInvoiceItems(InvCode As String, BraID As String, Frm As String)
        Try
            If Frm = 9 Or Frm = 10 Then
                Dim Name As String = ""
                ' The item name column follows the UI language, so line names come out in Arabic
                ' or English.
                If currentLanguage = "ar-Sa" Then
                    Name = "ItemName"
                ElseIf currentLanguage = "en-Us" Then
                    Name = "ItemNameEng"
                End If
                ' Lines whose ProductItem is not '0' are kept only when they carry a price, so
                ' such lines at zero price are dropped. Ordering by ID keeps the lines in entry
                ' order.
                Ad = New SqlDataAdapter("Select ID,InvoiceCode,ItemID," & Name & " as CmbItemNameD,UnitID,WarehouseID,BatchNo,Quantity,QuantityBouns,QuantityFull,Price,TotalDetails,DiscountDetails,TaxDetails,NetDetails,CostPrice,OtherPrice,OfferItem,ProductItem,SerialNo,NotesItem,TaxPerItem,EmployeeID,ItemSpID,SpecialNo as SNo,SpeciaQty as QuantityS,SpeciaPrice as PriceS,0 as St,SpeciaState as SGroNo,TaxCode,AmountVan,ItemTaxCode,ItemReasonCode from ViewAllInvoice_InvoiceDetails where InvoiceCode =@InvCode and (ProductItem='0' Or Price<>0) and BranchID=@BraID Order By ID", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@InvCode", InvCode)
                Ad.SelectCommand.Parameters.AddWithValue("@BraID", BraID)
                cmd = New SqlCommandBuilder(Ad)
                ' TbItems is cleared before each fill so that lines from the previous document do
                ' not carry over.
                TbItems.Clear()
                Ad.Fill(TbItems)
            ElseIf Frm = 11 Then
                ' The voucher line's price is the amount without tax. For example, VoucherAmount
                ' 115 with TaxAmountExp 15 gives Price 100 and TaxCode S; with no tax the code is
                ' O.
                Ad = New SqlDataAdapter("Select VoucherID as InvoiceCode,'' as ItemID,'Credit Notes Discount' as CmbItemNameD,1 as Quantity,(VoucherAmount-TaxAmountExp) as Price,PerTaxExp as TaxPerItem,0 as DiscountDetails,Case When TaxAmountExp>0 Then 'S' else 'O' End as TaxCode,InvCountType from ViewAllVouchers_VouchersDetails where VoucherID =@InvCode and BranchID=@BraID and FrmValueVoucher=2 and TypeDoc=1", SqlConstring)
                Ad.SelectCommand.Parameters.AddWithValue("@InvCode", InvCode)
                Ad.SelectCommand.Parameters.AddWithValue("@BraID", BraID)
                cmd = New SqlCommandBuilder(Ad)
                TbItems.Clear()
                Ad.Fill(TbItems)
            End If
        Catch ex As Exception
            Throw
        End Try
    End Sub

    ''' <summary>
    ''' Prepares ClsXml for one row: supplier data from ClsCom, buyer data from the customer record
    ''' or from the row's own fields, dates, document type, return references and payment means.
    ''' Then, when clearance is active, it hands the items to ReportInvoiceTax. ClearanceInvoice
    ''' afterwards reads _currentHash, _qrCodeString and _SignedInvoice64, and an empty hash makes
    ''' it skip the row.
    ''' </summary>
    Public Sub GetInvoiceXml(InvCode As String, BraID As String, CustID As String, HashInvoice As String, TypeTax As String, UUID As Guid, PayType As String, DateInvoice As String, TimeInvoice As String, InvoiceID As String, CategoryVatID As String, TaxExempReasonID As String, FrmValue As String, TypeReturn As String, ReturnNo As String, RefNo As String, InvoiceOptionReturnID As String, IdentNoCustomer As String, CustomerName As String, CustomerAddress As String, CustomerBuildNo As String, CustomerExtraNo As String, CustomerDistrict As String, CustomerZip As String, CustomerTaxNo As String, CustomerIdentityType As String, CustomerCityId As String, OrderPurchaseNo As String)


        ' Items are loaded first because the clearance step at the end needs TbItems for this same
        ' document.
        FillInvoiceItems(InvCode, BraID, FrmValue)

        ''Supplier
        ClsXml.SupIdentityId = ClsCom.CompCRNNo
        ClsXml.SupIdentityType = "CRN"

        ClsXml.SupVAT = ClsCom.CompVatNo
        ClsXml.SupRegistrationName = ClsCom.CompanyName

        ClsXml.SupStreetName = ClsCom.CompStreet
        ClsXml.SupBuildingNumber = ClsCom.CompBuildingNo
        ClsXml.SupPlotIdentification = ClsCom.CompPlotIdNo
        ClsXml.SupCitySubdivisionName = ClsCom.CompCitySubName
        ClsXml.SupPostalZone = ClsCom.CompPostalZone

        ClsXml.SupCityName = ClsCom.CompCityName

        ''Customer

        If FrmValue = "11" Then
            ' For vouchers, PrCuID holds an account ID, so the customer is resolved through the
            ' accounts tree and CustID is replaced by the customer ID found there.
            ClsCust.GetAccountsTreeByAccountID(CustID, "0", BraID)
            CustID = ClsCust.CustomerID
        End If
        ' A nonzero customer ID takes all buyer data from the customer record. Without one,
        ' InvoiceTypeTax 010000 uses the buyer fields stored on the row, and other types send
        ' blanks.
        If CustID <> 0 Then
            If FrmValue <> "11" Then
                ClsCust.GetAccountsTree(CustID, "0", BraID)
            End If

            ClsXml.CusIdentityId = ClsCust.CustomerIdnNo

            ' A "---" identity code is sent as OTH.
            If ClsCust.CustomerTypeCodeNo = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
            End If

            ClsXml.CusVAT = ClsCust.CustomerTaxNo
            ClsXml.CusRegistrationName = ClsCust.CustomerName

            ClsXml.CusStreetName = ClsCust.CustomerAddress
            ClsXml.CusBuildingNumber = ClsCust.CustomerBulidNo
            ClsXml.CusPlotIdentification = ClsCust.CustomerExtraNo
            ClsXml.CusCitySubdivisionName = ClsCust.CustomerDistrict

            ClsXml.CusCityName = ClsCust.CustomerCity
            ClsXml.CusPostalZone = ClsCust.CustomerZip
            ClsXml.CusCountry = "SA"
        Else
            ' Without a customer record, a 010000 document still carries the buyer details typed
            ' on the invoice. The identity type ID is turned into its code, and the city ID into
            ' its Arabic name.
            If TypeTax = "010000" Then
                Dim Type As String = Clsmain.GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(CustomerIdentityType))

                If Type = "---" Then
                    ClsXml.CusIdentityType = "OTH"
                Else
                    ClsXml.CusIdentityType = Type
                End If
                ClsXml.CusIdentityId = IdentNoCustomer
                ClsXml.CusRegistrationName = CustomerName
                ClsXml.CusVAT = CustomerTaxNo

                ClsXml.CusStreetName = CustomerAddress
                ClsXml.CusBuildingNumber = CustomerBuildNo
                ClsXml.CusPlotIdentification = CustomerExtraNo
                ClsXml.CusCitySubdivisionName = CustomerDistrict
                ClsXml.CusCityName = Clsmain.GetEnter4("Cities", "CityNameArb", "CityID", CustomerCityId)

                ClsXml.CusPostalZone = CustomerZip
                ClsXml.CusCountry = "SA"
            Else
                ' Every buyer field is blanked here; otherwise ClsXml would still hold the
                ' previous row's values.
                ClsXml.CusIdentityType = ""
                ClsXml.CusIdentityId = ""
                ClsXml.CusRegistrationName = ""

                ClsXml.CusVAT = ""

                ClsXml.CusStreetName = ""
                ClsXml.CusBuildingNumber = ""
                ClsXml.CusPlotIdentification = ""
                ClsXml.CusCitySubdivisionName = ""

                ClsXml.CusCityName = ""
                ClsXml.CusPostalZone = ""
                ClsXml.CusCountry = ""
            End If
        End If

        ' Val turns an empty or non-numeric purchase order into a number; for example, "" gives
        ' "0" and "12a" gives "12".
        ClsXml.OrderPurchase = Val(OrderPurchaseNo).ToString

        ClsXml.InvoiceID = InvoiceID
        ' DateGr and TimeIN are parsed with Convert.ToDateTime, so a value that does not parse
        ' throws into ClearanceInvoice's handler. The delivery date is set to the invoice date.
        ClsXml.InDate = Format(Convert.ToDateTime(DateInvoice), "yyyy-MM-dd")
        ClsXml.InTime = Format(Convert.ToDateTime(TimeInvoice), "HH:mm:ssZ")
        ClsXml.InDateDelivery = Format(Convert.ToDateTime(DateInvoice), "yyyy-MM-dd")

        ClsXml.GuidUUID = UUID

        ' Form 9 is sent with type code 388, and forms 10 and 11 with 381.
        If FrmValue = "9" Then
            ClsXml.InvoiceTypeCode = "388"
        ElseIf FrmValue = "10" Then
            ClsXml.InvoiceTypeCode = "381"
            ' A return option ID of "0" sends no reason text; any other ID is looked up and its
            ' English reason name is sent.
            If InvoiceOptionReturnID <> "0" Then
                ClsTaxEx.GetInvoiceReturnExemption(InvoiceOptionReturnID)
                ClsXml.OptionReturnID = ClsTaxEx.ReasonNameEng
            Else
                ClsXml.OptionReturnID = ""
            End If
            ClsXml.ReasonTypasID = "0"

            ' TypeReturn comes from the UpdatePrice column. A value of 0 refers to the original
            ' invoice number RInvNo, and any other value refers to ReferenceNo.
            If Val(TypeReturn) = 0 Then
                ClsXml.InvoiceOrginailNo = ReturnNo
            Else
                ClsXml.InvoiceOrginailNo = RefNo
            End If
        ElseIf FrmValue = "11" Then
            ClsXml.InvoiceTypeCode = "381"
            If InvoiceOptionReturnID <> "0" Then
                ClsTaxEx.GetInvoiceReturnExemption(InvoiceOptionReturnID)
                ClsXml.OptionReturnID = ClsTaxEx.ReasonNameEng
            Else
                ClsXml.OptionReturnID = ""
            End If
            ClsXml.ReasonTypasID = "0"
            ' For vouchers, a numeric original number is prefixed with the branch code, so RInvNo
            ' 25 becomes BranchCodeNo followed by "-25". A zero or empty number falls back to
            ' ReferenceNo.
            If Val(ReturnNo) <> 0 Then
                ClsXml.InvoiceOrginailNo = BranchCodeNo & "-" & ReturnNo
            Else
                ClsXml.InvoiceOrginailNo = RefNo
            End If
        End If

        ClsXml.CategoryID = CategoryVatID

        ClsXml.ReasonTypasID = TaxExempReasonID

        ' PayType 0 gives payment means 10 and anything else gives 30; voucher rows always get 30
        ' because their query fixes PayType at 1.
        If PayType = 0 Then
            ClsXml.PaymentMeanID = 10
        Else
            ClsXml.PaymentMeanID = 30
        End If

        ''''''''Clesarnce Zatca
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ' The hash looked up for this row, the production credentials and the private key are
            ' handed to ClsXml before ReportInvoiceTax runs.
            ClsXml.PrInvoiceHash = HashInvoice
            ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
            ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
            ClsXml.PrivateKey = ClsZCsr.PrivateKey
            ' ReportInvoiceTax receives the tax type with a 0 appended, so 010000 becomes 0100000.
            ' With no item lines, the three outputs are emptied so the send loop skips the row.
            If TbItems.Rows.Count > 0 Then
                ClsXml.ReportInvoiceTax(TbItems, TypeTax & "0", TypeBranID, FrmValue)
            Else
                ClsXml._currentHash = ""
                ClsXml._qrCodeString = ""
                ClsXml._SignedInvoice64 = ""
            End If
        Else
            ' With clearance off, the outputs are emptied as well, so nothing is sent for the row.
            ClsXml._currentHash = ""
            ClsXml._qrCodeString = ""
            ClsXml._SignedInvoice64 = ""
        End If

    End Sub

    ''' <summary>
    ''' Order matters here: ValidationsCompany and GetInvoiceXml read the settings, year and company
    ''' data fetched by these three calls, so the calls must come before validation.
    ''' </summary>
    Private Sub FrmSendInvoicesClearance_Shown(sender As Object, e As EventArgs) Handles Me.Shown
        ClsZCsr.GetSettingZacat(TypeBranID)
        CLsYear.GetFinancialYear(FinancialID)
        ClsCom.GetCompanyInfo(TypeBranID)

        If ValidationsCompany() = True Then
            Label1.Visible = False
            PictureBox1.Visible = True
            ' The gateway credentials and URL live in shared data, so they are set once here
            ' before any row is sent. ZacatType "simulation" selects the simulation path, and any
            ' other value selects the core path.
            EInvoiceKSADemo.Helpers.Zatca.SharedData.UserName = ClsZCsr.ProdOnboardToken
            EInvoiceKSADemo.Helpers.Zatca.SharedData.Secret = ClsZCsr.ProdOnboardSecret
            If ClsZCsr.ZacatType = "simulation" Then
                EInvoiceKSADemo.Helpers.Zatca.SharedData.APIUrl = ClsSendDataToZacat.GatewayUrl() & "simulation/"
            Else
                EInvoiceKSADemo.Helpers.Zatca.SharedData.APIUrl = ClsSendDataToZacat.GatewayUrl() & "core/"
            End If

            FillGridSearch()
            ' ClearanceInvoice is an Async Sub called without waiting, so Shown returns at its
            ' first Await while the loop carries on. FillGridSearch must finish first because the
            ' loop reads Tb.
            ClearanceInvoice()
        Else
            ' When validation fails, the form stays open showing Label1, and nothing is loaded or
            ' sent.
            PictureBox1.Visible = False
            Label1.Visible = True
        End If

    End Sub

    ''' <summary>
    ''' Set to False once the form starts closing. The send loop checks it before each row, so
    ''' closing during a send stops the run after the row in progress.
    ''' </summary>
    Private CloseStop As Boolean = True
    Private Sub FrmSendInvoicesClearance_FormClosing(sender As Object, e As FormClosingEventArgs) Handles Me.FormClosing
        CloseStop = False
    End Sub

    ''' <summary>
    ''' Walks the loaded rows in order, awaiting each send before the next, and records each answer
    ''' through UpdateApprovalInvoice or UpdateApprovalVouchers before closing the form. Rows with
    ''' InvoiceTypeTax 010000 are sent with flag 1 and judged by CLEARED; all others are sent with
    ''' flag 0 and judged by REPORTED. A duplicate answer moves on to the next row. No connection, a
    ''' second empty answer, a busy gateway or a rejection ends the whole run.
    ''' </summary>
    Public Async Sub ClearanceInvoice()
        Try
            Dim FlagsTry As Integer = 0
            ' CheckUpdate and Result span the whole run. Only the paths that end the run set
            ' CheckUpdate to False, so Result then holds the message of the row that stopped it.
            Dim CheckUpdate As String = "True"
            Dim Result As String = ""
            '''''''''''''يتم استدعاء البيانات ويتم فحصها ويتم التحقق من الحقل الذى يلزم عكسه 
            For i As Integer = 0 To Tb.Tables("ViewAllInvoice").Rows.Count - 1
                FlagsTry = 0
                Result = ""
                If CloseStop = False Then
                    Exit For
                End If
                ' ValueUpdate records "0" for a clean answer, "1" when warnings came back and "2"
                ' when errors came back.
                Dim ValueUpdate As String = "0"
                Dim HashInv As String = ""

                ' Vouchers take their hash from GetHashVouchers with form "2", and invoices take
                ' theirs from GetHashInvoice with their own form value.
                If Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString = "11" Then
                    HashInv = Clsmain.GetHashVouchers(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, "2", Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceTypeTax").ToString)
                Else
                    HashInv = Clsmain.GetHashInvoice(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceTypeTax").ToString)
                End If
                Dim UUID_ As System.Guid

                ' A missing or malformed stored UUID makes the Guid constructor throw. A new UUID
                ' is then created, and that one is passed on to the update calls.
                Try
                    UUID_ = New Guid(Tb.Tables("ViewAllInvoice").Rows(i).Item("UUID").ToString)
                Catch ex As Exception
                    UUID_ = Clsmain.CreateUUID()
                End Try

                ''''''''''''''''''''''''''''''''''''''''''''
                If Clsmain.ConnectToInternet = False Then
                    ' No connection ends the run silently for this row and all later ones, because
                    ' CheckUpdate is still True whenever this point is reached.
                    GoTo EndUp
                End If


                '''''''''''''''''''''''''' يتم دخول الى كلاس انشاء الكود
                GetInvoiceXml(Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("PrCuID").ToString, HashInv, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceTypeTax").ToString, UUID_, Tb.Tables("ViewAllInvoice").Rows(i).Item("PayType").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("DateGr").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("TimeIN").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("CategoryVatID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("TaxExempReasonID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("TypeReturn").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("RInvNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("ReferenceNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceOptionReturnID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("IdentNoCustomer").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("PCName").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("AddressCustomer").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("PCBulidNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("PCExtraNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("PCIDistrict").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("Zip").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("TaxNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("TypeIdnitityNo").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("CityID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("OrderPurchase").ToString)
                ' An empty hash means GetInvoiceXml produced nothing to send, so the row is passed
                ' over and stays pending.
                If ClsXml._currentHash <> "" Then
                    If Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceTypeTax").ToString = "010000" Then
                        '''''''''''''''''يتم ارسال الفاتورة الى الزاتكا
Err1:
                        Dim Retun As EInvoiceKSADemo.Helpers.Models.ZatcaInvoiceReportResult = Await ClsXml.ReportInvoiceAsync(ClsXml._currentHash, UUID_.ToString, ClsXml._SignedInvoice64, 1)
                        ' An answer with no Data is resent once, and a second empty answer ends
                        ' the run. FlagsTry goes from 0 to 1 for the resend, then from 1 back to 0
                        ' when giving up.
                        If Retun.Data Is Nothing Then
                            If FlagsTry = 0 Then
                                FlagsTry = 1
                                GoTo Err1
                            Else
                                FlagsTry = 0
                                GoTo EndUp
                            End If
                        End If


                        If Retun.Success = True Then
                            FlagsTry = 0
                        Else
                            ' A failed call with no error messages and status NOT_CLEARED gets the
                            ' same single resend as an empty answer.
                            If Retun.Data?.ErrorMessages.Count = 0 And Retun.Data.ReportingStatus = "NOT_CLEARED" Then
                                If FlagsTry = 0 Then
                                    FlagsTry = 1
                                    GoTo Err1
                                Else
                                    FlagsTry = 0
                                    GoTo EndUp
                                End If
                            End If
                        End If

                        Dim wa As String = ""
                        Dim Erm As String = ""
                        ' A cleared answer is stored with approval True and its warnings joined
                        ' line by line. For example, two warnings A and B give "Status : CLEARED -
                        ' Warning 2 - A", then a new line and B.
                        If Retun.Data.ReportingStatus = "CLEARED" Then
                            If Retun.Data?.WarningMessages.Count > 0 Then
                                ValueUpdate = "1"
                                For p = 0 To Retun.Data?.WarningMessages.Count - 1
                                    If wa = "" Then
                                        wa = Retun.Data.WarningMessages(p).Message
                                    Else
                                        wa = wa & vbNewLine & Retun.Data.WarningMessages(p).Message
                                    End If
                                Next
                            End If
                            Result = "Status : " & Retun.Data?.ReportingStatus & " - Warning " & Retun.Data?.WarningMessages.Count & " - " & wa
                            ' Vouchers and invoices are written back through separate update calls
                            ' that take the same arguments.
                            If Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString = "11" Then
                                Clsmain.UpdateApprovalVouchers(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "True", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            Else
                                Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "True", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            End If
                        Else
                            ' Errors are joined into Erm and ValueUpdate becomes "2"; the first
                            ' error alone then decides which path follows.
                            If Retun.Data?.ErrorMessages.Count > 0 Then
                                ValueUpdate = "2"
                                For p = 0 To Retun.Data?.ErrorMessages.Count - 1
                                    If Erm = "" Then
                                        Erm = Retun.Data.ErrorMessages(p).Message
                                    Else
                                        Erm = Erm & vbNewLine & Retun.Data.ErrorMessages(p).Message
                                    End If
                                Next
                                ' A duplicate answer jumps to Errhash, which leaves this row
                                ' unrecorded and moves on to the next one.
                                If Retun.Data.ErrorMessages(0).Message.Contains("Invoice hash previously submitted") Or Retun.Data.ErrorMessages(0).Category = "Duplicate-Invoice" Then
                                    GoTo Errhash
                                ElseIf Retun.Data.ErrorMessages(0).Message.Contains("System busy, Please try again") Then
                                    ' A busy gateway ends the run and shows its message, but
                                    ' records nothing for the row.
                                    Result = Retun.Data.ErrorMessages(0).Message
                                    CheckUpdate = "False"
                                    GoTo EndUp
                                End If
                            End If
                            ' Any other rejection is recorded with approval False, and the run
                            ' then ends, so later rows stay pending.
                            CheckUpdate = "False"
                            Result = "Status : " & Retun.Data?.ReportingStatus & " - Warning " & Retun.Data?.ErrorMessages.Count & " - " & Erm
                            If Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString = "11" Then
                                Clsmain.UpdateApprovalVouchers(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "False", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            Else
                                Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "False", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            End If
                            GoTo EndUp
                        End If
                    Else
                        '''''''''''''''''يتم ارسال الفاتورة الى الزاتكا
Err2:
                        ' This path mirrors the one above, using flag 0, the statuses REPORTED and
                        ' NOT_REPORTED, and the already-reported text as the duplicate check.
                        Dim Retun As EInvoiceKSADemo.Helpers.Models.ZatcaInvoiceReportResult = Await ClsXml.ReportInvoiceAsync(ClsXml._currentHash, UUID_.ToString, ClsXml._SignedInvoice64, 0)
                        If Retun.Data Is Nothing Then
                            If FlagsTry = 0 Then
                                FlagsTry = 1
                                GoTo Err2
                            Else
                                FlagsTry = 0
                                GoTo EndUp
                            End If
                        End If

                        If Retun.Success = True Then
                            FlagsTry = 0
                        Else
                            If Retun.Data?.ErrorMessages.Count = 0 And Retun.Data.ReportingStatus = "NOT_REPORTED" Then
                                If FlagsTry = 0 Then
                                    FlagsTry = 1
                                    GoTo Err2
                                Else
                                    FlagsTry = 0
                                    GoTo EndUp
                                End If
                            End If
                        End If

                        Dim wa As String = ""
                        Dim Erm As String = ""
                        If Retun.Data.ReportingStatus = "REPORTED" Then
                            If Retun.Data?.WarningMessages.Count > 0 Then
                                ValueUpdate = "1"
                                For p = 0 To Retun.Data?.WarningMessages.Count - 1
                                    If wa = "" Then
                                        wa = Retun.Data.WarningMessages(p).Message
                                    Else
                                        wa = wa & vbNewLine & Retun.Data.WarningMessages(p).Message
                                    End If
                                Next
                            End If
                            Result = "Status : " & Retun.Data?.ReportingStatus & " - Warning " & Retun.Data?.WarningMessages.Count & " - " & wa
                            If Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString = "11" Then
                                Clsmain.UpdateApprovalVouchers(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "True", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            Else
                                Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "True", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            End If
                        Else
                            If Retun.Data?.ErrorMessages.Count > 0 Then
                                ValueUpdate = "2"
                                For p = 0 To Retun.Data?.ErrorMessages.Count - 1
                                    If Erm = "" Then
                                        Erm = Retun.Data.ErrorMessages(p).Message
                                    Else
                                        Erm = Erm & vbNewLine & Retun.Data.ErrorMessages(p).Message
                                    End If
                                Next
                                If Retun.Data.ErrorMessages(0).Message.Contains("Invoice was already Reported successfully earlier") Or Retun.Data.ErrorMessages(0).Category = "Duplicate-Invoice" Then
                                    GoTo Errhash
                                ElseIf Retun.Data.ErrorMessages(0).Message.Contains("System busy, Please try again") Then
                                    Result = Retun.Data.ErrorMessages(0).Message
                                    CheckUpdate = "False"
                                    GoTo EndUp
                                End If
                            End If
                            CheckUpdate = "False"
                            Result = "Status : " & Retun.Data?.ReportingStatus & " - Warning " & Retun.Data?.ErrorMessages.Count & " - " & Erm
                            If Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString = "11" Then
                                Clsmain.UpdateApprovalVouchers(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "False", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            Else
                                Clsmain.UpdateApprovalInvoice(Tb.Tables("ViewAllInvoice").Rows(i).Item("BranchID").ToString, Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceID"), Tb.Tables("ViewAllInvoice").Rows(i).Item("InvoiceCode"), Tb.Tables("ViewAllInvoice").Rows(i).Item("FrmValue").ToString, ClsXml._qrCodeString, Result, "False", UUID_, Retun.Data.InvoiceHash, Retun.Data.InvoiceBase64, Retun.Data.SubmissionDate, ValueUpdate)
                            End If
                            GoTo EndUp
                        End If
                    End If
                End If
' Errhash marks the end of the loop body, so jumping here moves straight to the next row.
Errhash:
            Next
' Every path that ends early lands here, and the message appears only when CheckUpdate was set to
' False.
EndUp:
            If CheckUpdate = "False" Then
                MessageBox.Show(Clsmain.GetMsg("ReviewInvoices") & vbNewLine & "--------------------------------------" & vbNewLine & Result, Clsmain.GetMsg("HeaderRepN"))
            End If
        Catch ex As Exception
            ' Errors from any step, including those rethrown by FillInvoiceItems, are shown and
            ' end the run.
            MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
        End Try
        ' The form closes after the run in every case, which also raises FormClosing and sets
        ' CloseStop.
        Close()
    End Sub
End Class
