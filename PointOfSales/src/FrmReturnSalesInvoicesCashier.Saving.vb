' Saves a cashier sales-return invoice as one operation. It reserves new codes, loads the
' e-invoice XML builder ClsXml with supplier, customer and document data, and when clearance is
' enabled has ClsXml sign the invoice. It then inserts the header through Insert_AllInvoices and
' every grid row through Insert_AllInvoicesDetails inside one SQL transaction. After the commit it
' logs the save, posts it, may submit it, may print it, and resets the form. The XML step must run
' before the database step: a missing hash stops the save before anything is written, and the QR
' text that ClsXml produces is stored in the header. The values shared across these steps are the
' new TxtID and TxtInvoiceNo, the generated UUID and ClsXml's output fields.
Imports System.Data.SqlClient
Imports System.Math
Imports EInvoiceZatca
Partial Public Class FrmReturnSalesInvoicesCashier
    Inherits System.Windows.Forms.Form

    ''' <summary>
    ''' Reads everything straight from form controls and form-level settings such as BranchID,
    ''' FinancialID and BranchProTax. The grid, header fields and combo selections must therefore be
    ''' filled before this is called.
    ''' </summary>
    Public Sub SaveRecord()
        ' The same GUID is given to the XML builder as GuidUUID and stored in the @UUID column, so
        ' the saved row and the signed document carry one identifier.
        Dim _UUID As System.Guid = CreateUUID()
        Dim I As Integer
        ' Both numbers are read before anything is saved. TxtID becomes the key shared by the
        ' header and every detail row. TxtInvoiceNo comes from MaxRecord8, whose arguments pair
        ' column names with values for FrmValue "10", the current branch and the financial period.
        TxtID.Text = CType(MaxRecord2("AllInvoices", "InvoiceCode"), String)
        TxtInvoiceNo.Text = CType(MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", "10", "BranchID", BranchID, "FinancialID", FinancialID), String)
        'XML Supplier
        ClsXml.SupIdentityId = ClsCom.CompCRNNo
        ' The supplier identity type is fixed as "CRN" and paired with the company's CR number.
        ' The other supplier fields are copied from ClsCom unchanged.
        ClsXml.SupIdentityType = "CRN"
        ClsXml.SupVAT = ClsCom.CompVatNo
        ClsXml.SupRegistrationName = ClsCom.CompanyName
        ClsXml.SupStreetName = ClsCom.CompStreet
        ClsXml.SupBuildingNumber = ClsCom.CompBuildingNo
        ClsXml.SupPlotIdentification = ClsCom.CompPlotIdNo
        ClsXml.SupCitySubdivisionName = ClsCom.CompCitySubName
        ClsXml.SupPostalZone = ClsCom.CompPostalZone
        ClsXml.SupCityName = ClsCom.CompCityName
        'xml Customer
        If CmbNameCustomers.SelectedValue <> 0 Then
            ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
            ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
            ClsXml.CusVAT = ClsCust.CustomerTaxNo
            ClsXml.CusRegistrationName = CmbNameCustomers.Text
            ClsXml.CusStreetName = ClsCust.CustomerAddress
            ClsXml.CusBuildingNumber = ClsCust.CustomerBulidNo
            ClsXml.CusPlotIdentification = ClsCust.CustomerExtraNo
            ClsXml.CusCitySubdivisionName = ClsCust.CustomerDistrict
            ClsXml.CusCityName = ClsCust.CustomerCity
            ClsXml.CusPostalZone = ClsCust.CustomerZip
            ClsXml.CusCountry = "SA"
        Else
            ClsXml.CusIdentityId = TxtIdNo.Text
            ' Looks up the identity type code for the ID held in TxtTypeIdnitityNo; Val of a blank
            ' box gives 0. The placeholder result "---" is replaced by "OTH" before it reaches the
            ' XML.
            Dim TypeIndenty As String = CType(GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text)), String)
            If TypeIndenty = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = TypeIndenty
            End If
            ClsXml.CusVAT = TxtTaxNo.Text
            ClsXml.CusRegistrationName = CmbNameCustomers.Text
            ClsXml.CusStreetName = TxtAddress.Text
            ClsXml.CusBuildingNumber = TxtBulidNo.Text
            ClsXml.CusPlotIdentification = TxtSubNo.Text
            ClsXml.CusCitySubdivisionName = TxtDist.Text
            ' The city name is looked up in Cities from TxtCityID, not taken from a text box as
            ' the other address parts are.
            ClsXml.CusCityName = CType(GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text), String)
            ClsXml.CusPostalZone = TxtZip.Text
            ClsXml.CusCountry = "SA"
        End If
        ' The document ID joins the branch code label and the new invoice number with a hyphen, so
        ' branch code "B1" and invoice 25 give "B1-25". The original-invoice reference at 69 is
        ' built the same way from LblBrCode1 and TxtInvoiceSalesNo.
        ClsXml.InvoiceID = LblBrCode.Text & "-" & TxtInvoiceNo.Text
        ' The issue date and the delivery date both come from DTInvoice. The time gets a literal
        ' "Z" appended. These conversions run before the Try block, so date or time text that
        ' cannot be parsed raises out of SaveRecord instead of reaching the message box in the
        ' Catch.
        ClsXml.InDate = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
        ClsXml.InTime = Format(Convert.ToDateTime(TxtTime.Text), "HH:mm:ssZ")
        ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
        ClsXml.GuidUUID = _UUID
        ' The type code "381" and reason ID "0" are fixed for every return saved here. CategoryID
        ' is the VAT-category combo index as it stands, even where the header column at 336 stores
        ' a different value.
        ClsXml.InvoiceTypeCode = "381"
        ClsXml.CategoryID = CmbCategoryVat.SelectedIndex
        ClsXml.ReasonTypasID = "0"
        ' Payment-type index 0 sends 10 and any other index sends 30. The same index-0 test
        ' decides at 101 whether a cashier fund is stored.
        If CmbTypeInvoice.SelectedIndex = 0 Then
            ClsXml.PaymentMeanID = 10
        Else
            ClsXml.PaymentMeanID = 30
        End If
        ' A fixed return-reason text is sent for every return, regardless of what the user
        ' entered.
        ClsXml.OptionReturnID = "الغاء او وقف التوريد بحد حدوثة كليا او جزئيا"
        ClsXml.InvoiceOrginailNo = LblBrCode1.Text & "-" & TxtInvoiceSalesNo.Text
        ' Signing happens only when the clearance flag string is exactly "True" and a production
        ' token exists. The previous hash from GetHashInvoice is passed in, and ReportInvoiceTax
        ' builds the document from DGVINVOICE. The VAT type value gets "0" appended, so "020000"
        ' becomes "0200000". An empty _currentHash afterwards is treated as failure: the signing
        ' error is shown and the method exits before any connection is opened, so nothing is
        ' written.
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ClsXml.PrInvoiceHash = CType(GetHashInvoice(BranchID, "10", TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue), String)
            ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
            ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
            ClsXml.PrivateKey = ClsZCsr.PrivateKey
            ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, "10")
            If ClsXml._currentHash = "" Then
                MessageBox.Show(GetMsg("NotSaveInvoiceErrorXml") & vbCrLf & ClsXml._ErrorSigned, GetMsg("HeaderRepN"))
                Exit Sub
            End If
        Else
            ' Without signing, the three outputs are cleared so that a hash, QR text or signed
            ' document left from an earlier save is not reused by this one.
            ClsXml._currentHash = "" : ClsXml._qrCodeString = "" : ClsXml._SignedInvoice64 = ""
        End If
        ' One connection and one transaction cover the header and all detail rows. Cmd holds the
        ' SqlTransaction, and the single command Com is bound to it for both stored procedures.
        Using Cn As New SqlConnection(SqlConstring)
            Cn.Open()
            Dim Cmd = Cn.BeginTransaction()
            Using Com As New SqlCommand
                Com.Connection = Cn
                Com.Transaction = Cmd
                Com.CommandType = CommandType.StoredProcedure
                Try
                    ' Each value is set by position right after its Add, so the index must equal
                    ' the order of the Add calls: @InvoiceCode is 0 and @TypeIdnitityNo is 91.
                    ' Adding or removing a parameter means renumbering every index after it. Names
                    ' must also match the stored procedure's.
                    Com.Parameters.Clear()
                    Com.CommandText = "Insert_AllInvoices"
                    Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(0).Value = TxtID.Text


                    Com.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(1).Value = (TxtInvoiceNo.Text)

                    Com.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A cashier fund is recorded only for payment-type index 0. Every other type
                    ' stores 0.
                    If CmbTypeInvoice.SelectedIndex = 0 Then
                        Com.Parameters(2).Value = CmbFund.SelectedValue
                    Else
                        Com.Parameters(2).Value = 0
                    End If
                    Com.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(3).Value = BranchID

                    Com.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' Customer value "0" (no selected customer) is stored as 0. Otherwise the
                    ' combo's value is stored.
                    If CmbNameCustomers.SelectedValue = "0" Then
                        Com.Parameters(4).Value = 0
                    Else
                        Com.Parameters(4).Value = (CmbNameCustomers.SelectedValue)
                    End If

                    Com.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(5).Value = UserLoginID

                    Com.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(6).Value = FinancialID

                    Com.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    Com.Parameters(7).Value = ""

                    Com.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(8).Value = ""

                    Com.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(9).Value = ""

                    Com.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(10).Value = DTInvoice.Text

                    Com.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' When CalnderID is 0, @DateHi gets ConvertDateCalendarH of the invoice date,
                    ' otherwise ConvertDateCalendarG. @DateGr always keeps the raw DTInvoice text.
                    If CalnderID = 0 Then
                        Com.Parameters(11).Value = ConvertDateCalendarH(DTInvoice.Text)
                    Else
                        Com.Parameters(11).Value = ConvertDateCalendarG(DTInvoice.Text)
                    End If

                    Com.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The totals are converted with GetDisNo before going into Money parameters.
                    ' Net (index 14) and tax (index 46) are read back later for the QR text.
                    Com.Parameters(12).Value = GetDisNo(TxtTotals.Text)

                    Com.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(13).Value = GetDisNo(TxtDiscountAmount.Text)

                    Com.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(14).Value = GetDisNo(TxtNet.Text)

                    Com.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(15).Value = TxtNotes.Text

                    Com.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(16).Value = False

                    Com.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(17).Value = 0

                    Com.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @PayType stores the payment combo index, while @TypeReturn at 236 stores a
                    ' different combo, CmbTypePay.
                    Com.Parameters(18).Value = CmbTypeInvoice.SelectedIndex

                    Com.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(19).Value = 0

                    Com.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(20).Value = 10

                    Com.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters(21).Value = TxtCustomerName.Text

                    Com.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(22).Value = 0

                    Com.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(23).Value = 0

                    Com.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(24).Value = Val(TxtInvoiceSalesNo.Text)


                    Com.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(25).Value = ""

                    Com.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(26).Value = CmbNameSalesman.SelectedValue

                    Com.Parameters.Add("@Bookmark", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(27).Value = False

                    Com.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(28).Value = 0

                    Com.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(29).Value = 0

                    Com.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(30).Value = 0

                    Com.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(31).Value = TxtTime.Text

                    Com.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(32).Value = Val(CostCenterPosID)

                    Com.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(33).Value = 0

                    Com.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(34).Value = 0

                    Com.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(35).Value = 0


                    Com.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(36).Value = 0


                    Com.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(37).Value = 0

                    Com.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(38).Value = 0

                    Com.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(39).Value = 0

                    Com.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(40).Value = 0

                    Com.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(41).Value = 0

                    Com.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(42).Value = CmbTypePay.SelectedIndex

                    Com.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(43).Value = ""

                    Com.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(44).Value = ""

                    Com.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(45).Value = 0

                    Com.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    Com.Parameters(46).Value = GetDisNo(TxtTaxTotal.Text)

                    Com.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters(47).Value = 0

                    Com.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(48).Value = TxtTaxNo.Text

                    Com.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' Customer points come from GetPointCustomer at save time.
                    Com.Parameters(49).Value = GetPointCustomer()

                    Com.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(50).Value = 0

                    Com.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(51).Value = ""
                    Com.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    Com.Parameters(52).Value = DBNull.Value
                    Com.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The supply date copies the value already placed in parameter 10, so it
                    ' always equals the invoice date text. This depends on @DateGr staying at
                    ' index 10.
                    Com.Parameters(53).Value = Com.Parameters(10).Value

                    Com.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(54).Value = ""

                    Com.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(55).Value = ""


                    Com.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(56).Value = DBNull.Value


                    Com.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    Com.Parameters(57).Value = 0

                    Com.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(58).Value = 0

                    Com.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(59).Value = TxtMobielNo.Text

                    Com.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    Com.Parameters(60).Value = TxtAddress.Text

                    Com.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(61).Value = TxtIdNo.Text

                    Com.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(62).Value = TxtCardNo.Text

                    Com.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(63).Value = TxtCopenDiscount.Text

                    Com.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(64).Value = 0
                    Com.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(65).Value = 0

                    Com.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(66).Value = 0


                    Com.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(67).Value = ""
                    Com.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(68).Value = ""

                    Com.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The same VAT-type value is stored here and tested at 522 to decide whether
                    ' the invoice is submitted.
                    Com.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue


                    Com.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(70).Value = 0
                    Com.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    Com.Parameters(71).Value = _UUID

                    Com.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(72).Value = ""
                    Com.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(73).Value = False

                    Com.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(74).Value = 1

                    Com.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(75).Value = TxtEmailCus.Text

                    Com.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' When BranchProTax is 0 the stored category is forced to 3. Otherwise it is
                    ' the combo index. The XML at 61 always uses the combo index.
                    If Val(BranchProTax) = 0 Then
                        Com.Parameters(76).Value = 3
                    Else
                        Com.Parameters(76).Value = CmbCategoryVat.SelectedIndex
                    End If

                    Com.Parameters.Add("@PaidTaxProvider", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(77).Value = True

                    Com.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(78).Value = 0
                    Com.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    ' The hash and XML columns are saved empty. Only the QR text from the signing
                    ' step is kept.
                    Com.Parameters(79).Value = ""

                    Com.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(80).Value = ""

                    Com.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' On the signing path the QR text is ClsXml's _qrCodeString. Otherwise ClsTlv
                    ' builds a Base64 QR string from the company name, VAT number, a timestamp,
                    ' net (parameter 14) and tax (parameter 46). The timestamp is the date of
                    ' parameter 10, then "T", then the time of parameter 31, then "Z".
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        Com.Parameters(81).Value = ClsXml._qrCodeString
                    Else
                        Com.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(Com.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(Com.Parameters(31).Value), "HH:mm:ss") & "Z", Com.Parameters(14).Value, Com.Parameters(46).Value)
                    End If
                    Com.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    Com.Parameters(82).Value = False
                    Com.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    Com.Parameters(83).Value = ""
                    Com.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' ClearanceStatus is stored as False on the signing path and as True when no
                    ' signing was done.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        Com.Parameters(84).Value = False
                    Else
                        Com.Parameters(84).Value = True
                    End If
                    Com.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A country or city ID of 0, including a blank box, is stored as NULL instead
                    ' of 0.
                    If Val(TxtCountryID.Text) = 0 Then
                        Com.Parameters(85).Value = DBNull.Value
                    Else
                        Com.Parameters(85).Value = Val(TxtCountryID.Text)
                    End If

                    Com.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    If Val(TxtCityID.Text) = 0 Then
                        Com.Parameters(86).Value = DBNull.Value
                    Else
                        Com.Parameters(86).Value = Val(TxtCityID.Text)
                    End If
                    Com.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    Com.Parameters(87).Value = TxtDist.Text
                    Com.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(88).Value = TxtBulidNo.Text
                    Com.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(89).Value = TxtSubNo.Text

                    Com.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    Com.Parameters(90).Value = TxtZip.Text

                    Com.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    Com.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)


                    ' ExecuteNonQuery returns the affected row count. Detail rows are inserted
                    ' only when it is above 0. If it is not, the method reaches neither Commit nor
                    ' any later step.
                    I = Com.ExecuteNonQuery()
                    If I > 0 Then
                        Com.Parameters.Clear()
                        ' The 34 detail parameters are declared once and rebound for each row,
                        ' indexes 0 to 33, under the same position-equals-Add-order rule as the
                        ' header.
                        Com.CommandText = "Insert_AllInvoicesDetails"
                        Com.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                        Com.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input


                        Com.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input

                        Com.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input
                        ' The grid's new-row placeholder is skipped. Calling ToString on a cell
                        ' whose Value is Nothing throws, which lands in the Catch and rolls back
                        ' the whole invoice, header included.
                        For Each row As DataGridViewRow In DGVINVOICE.Rows
                            If row.IsNewRow = False Then
                                Com.Parameters(0).Value = TxtID.Text
                                Com.Parameters(1).Value = (row.Cells("ItemID").Value.ToString)
                                Com.Parameters(2).Value = (row.Cells("UnitID").Value.ToString)
                                ' The stored warehouse is chosen by ResolveReturnWarehouse from
                                ' the row's item, unit, batch and grid warehouse, not taken
                                ' directly from the grid.
                                Com.Parameters(3).Value = ResolveReturnWarehouse(row.Cells("ItemID").Value.ToString, row.Cells("UnitID").Value.ToString, row.Cells("BatchNo").Value.ToString, row.Cells("WarehouseID").Value.ToString)
                                Com.Parameters(4).Value = Val(row.Cells("Quantity").Value)
                                Com.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value)
                                Com.Parameters(6).Value = Val(row.Cells("QuantityFull").Value)
                                Com.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                                Com.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                                Com.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                                Com.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                                Com.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                                Com.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)
                                Com.Parameters(13).Value = (row.Cells("OfferItem").Value.ToString)
                                Com.Parameters(14).Value = (row.Cells("ProductItem").Value.ToString)
                                Com.Parameters(15).Value = (row.Cells("SerialNo").Value.ToString)
                                Com.Parameters(16).Value = (row.Cells("NotesItem").Value.ToString)
                                Com.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                                Com.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)
                                Com.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString
                                Com.Parameters(20).Value = (row.Cells("UnitSpID").Value.ToString)
                                ' Quantity-special, commission, return-invoice item and
                                ' return-branch fields are stored as fixed zeros for every row.
                                Com.Parameters(21).Value = 0
                                Com.Parameters(22).Value = Convert.ToString(row.Cells("EmployeeID").Value)
                                Com.Parameters(23).Value = 0
                                Com.Parameters(24).Value = row.Cells("BatchNo").Value.ToString
                                Com.Parameters(25).Value = Val(row.Cells("SNo").Value.ToString)

                                Com.Parameters(26).Value = Val(row.Cells("QuantityS").Value.ToString)
                                Com.Parameters(27).Value = Val(row.Cells("PriceS").Value.ToString)
                                Com.Parameters(28).Value = row.Cells("St").Value.ToString
                                Com.Parameters(29).Value = 0
                                Com.Parameters(30).Value = 0
                                ' Tax-code choice: a positive TaxPerItem gives "S". Otherwise
                                ' BranchProTax 0 gives "O". Otherwise category index 0 gives "E",
                                ' 1 gives "O" and 3 gives "Z". Any other index uses the row's
                                ' TaxCode, with "S" turned into "Z". For example, TaxPerItem 0,
                                ' BranchProTax 1, index 2 and row code "S" store "Z".
                                If Val(row.Cells("TaxPerItem").Value.ToString) > 0 Then
                                    Com.Parameters(31).Value = "S"
                                Else
                                    If Val(BranchProTax) = 0 Then
                                        Com.Parameters(31).Value = "O"
                                    Else
                                        If CmbCategoryVat.SelectedIndex = 0 Then
                                            Com.Parameters(31).Value = "E"
                                        ElseIf CmbCategoryVat.SelectedIndex = 1 Then
                                            Com.Parameters(31).Value = "O"
                                        ElseIf CmbCategoryVat.SelectedIndex = 3 Then
                                            Com.Parameters(31).Value = "Z"
                                        Else
                                            If row.Cells("TaxCode").Value.ToString = "S" Then
                                                Com.Parameters(31).Value = "Z"
                                            Else
                                                Com.Parameters(31).Value = row.Cells("TaxCode").Value.ToString
                                            End If
                                        End If

                                    End If
                                End If

                                Com.Parameters(32).Value = ""
                                ' Line numbers are the grid index plus 1, so the first row is 1.
                                ' The placeholder row is last and skipped, so the numbers run 1 to
                                ' n.
                                Com.Parameters(33).Value = row.Index + 1
                                I = Com.ExecuteNonQuery()
                            End If
                        Next
                        Cmd.Commit()
                        If I > 0 Then
                            ' Logs the save with code 17 and the new invoice number. Posting
                            ' follows only when GetPostDoc("10") returns True, using TxtID and the
                            ' net amount.
                            SaveAllTransfer("إضافة فاتوره مردود المبيعات", 17, 0, TxtInvoiceNo.Text, BranchID)
                            If GetPostDoc("10") = True Then
                                ClsPoAcc.ValdationPostDoc(10, TxtID.Text, GetDisNo(TxtNet.Text), BranchID)
                            End If
                            ' Submission needs all of these: the approval flag, clearance with a
                            ' production token, a device name equal to this machine's upper-cased
                            ' name, an internet connection, and StatusFinised not yet set.
                            If ZacatApprovedInvoice = "True" Then
                                If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                    If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                        If ConnectToInternet() = True Then
                                            If Not ClsZactSend.StatusFinised Then
                                                Dim canSend As Boolean = False
                                                ' Setting 0 sends every invoice, 1 only "010000" and
                                                ' 2 only "020000". Any other setting value sends
                                                ' nothing.
                                                If ZacatApprovedTypeInvoice = 0 Then
                                                    ' All Invoices
                                                    canSend = True
                                                ElseIf ZacatApprovedTypeInvoice = 1 Then
                                                    ' Only Standard
                                                    If CmbTypeInvoiceVat.SelectedValue = "010000" Then canSend = True
                                                ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                    ' Only Simplified
                                                    If CmbTypeInvoiceVat.SelectedValue = "020000" Then canSend = True
                                                End If

                                                If canSend Then
                                                    ' StatusFinised is set True before SendData runs.
                                                    ' While it stays True, later saves skip this block
                                                    ' at 520.
                                                    ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                    ClsZactSend.TypeDoc = 10
                                                    ClsZactSend.TypeBranID = BranchID
                                                    ClsZactSend.StatusFinised = True
                                                    ClsZactSend.SendData()
                                                End If
                                            End If
                                        End If
                                    End If
                                End If
                            End If
                            ' The form is re-enabled, printed when PrintInvoice is set, and
                            ' cleared by NEWRECORD. This happens only when the last insert
                            ' reported rows.
                            Call BTNENABLEDTRUE()
                            Beep()
                            If PrintInvoice Then
                                BTNPRINTED()
                            End If

                            NEWRECORD()
                        End If

                    End If
                Catch ex As Exception
                    ' After a successful Commit the transaction's Connection is Nothing, so errors
                    ' from logging, posting, sending or printing skip the rollback and only show a
                    ' message, and the invoice stays saved. Errors before the commit roll back the
                    ' header and all detail rows together.
                    If Cmd.Connection IsNot Nothing Then Cmd.Rollback()
                    MessageBox.Show(ex.Message, GetMsg("HeaderRepN"))
                End Try
            End Using
        End Using
    End Sub
End Class
