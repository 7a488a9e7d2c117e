' Saves a sales return made at the point of sale. It first picks the cashier account and reads new
' invoice numbers. It then fills the shared ClsXml object with supplier, customer and invoice
' data; when clearance mode is on and a production token exists, ClsXml signs the return before
' anything is written. One SQL transaction then inserts the header row, the grid lines and the
' joined item rows from DSJ through stored procedures. If the header insert affects no rows, the
' transaction is rolled back and control jumps to Start to read fresh numbers and rebuild the XML.
' After commit the method may print, logs the action, may post the document and may hand the
' return to ClsZactSend before closing the form.
Imports System.Data.SqlClient
Imports EInvoiceZatca
Partial Public Class FrmSalesInvoicesReturnPos
    Inherits Form


    ''' <summary>
    ''' Runs the whole save in one pass, in this order: numbering, XML data, optional signing,
    ''' database inserts, then follow-up steps. If signing fails, it leaves before opening a
    ''' connection, so nothing is written. Any exception is shown in a message box rather than
    ''' thrown to the caller.
    ''' </summary>
    Sub SaveRecord()
        ' The UUID is created once, above the Start label. A retry through GoTo Start therefore
        ' reuses the same value in ClsXml.GuidUUID and in the @UUID header parameter.
        Dim UUID As Guid = Clsmain.CreateUUID()

        ' CashierPosID is compared as a string. Any value other than "0" is used directly as the
        ' cashier account. "0" falls back to a MainData lookup scoped to the current BranchID.
        If CashierPosID <> "0" Then
            AccFID = CashierPosID
        Else
            AccFID = Clsmain.GetEnter8("MainData", "MDCode", "MNotes", "0", "MFrmValue", 0, "MBranchID", BranchID)

        End If
        ' Runs before Start, so a retry does not call it again. The joined item rows read from DSJ
        ' near the end are not refreshed on a retry.
        GetJoinItems()

Start:
        ' Both numbers are read and shown in the form before the transaction opens. TxtID feeds
        ' @InvoiceCode for the header and for every detail row. TxtInvoiceNo is scoped by FrmValue
        ' 10, the branch and the financial year. It feeds the XML invoice ID, the hash lookup and
        ' the transfer log. A retry re-reads both values.
        TxtID.Text = Clsmain.MaxRecord2("AllInvoices", "InvoiceCode")
        TxtInvoiceNo.Text = Clsmain.MaxRecord8("AllInvoices", "InvoiceID", "FrmValue", 10, "BranchID", BranchID, "FinancialID", FinancialID)

        '//invoice zactvate
        ClsXml.SupIdentityId = ClsCom.CompCRNNo
        ' Supplier data comes only from the company settings in ClsCom. The identity type is
        ' always the literal "CRN", paired with the company CR number.
        ClsXml.SupIdentityType = "CRN"
        ClsXml.SupVAT = ClsCom.CompVatNo
        ClsXml.SupRegistrationName = ClsCom.CompanyName
        ClsXml.SupStreetName = ClsCom.CompStreet
        ClsXml.SupBuildingNumber = ClsCom.CompBuildingNo
        ClsXml.SupPlotIdentification = ClsCom.CompPlotIdNo
        ClsXml.SupCitySubdivisionName = ClsCom.CompCitySubName
        ClsXml.SupPostalZone = ClsCom.CompPostalZone
        ClsXml.SupCityName = ClsCom.CompCityName

        ' A non-zero CustomerID takes every buyer field from the loaded ClsCust record. Otherwise
        ' the buyer fields come from the form's text boxes, so a walk-in customer still gets buyer
        ' data in the XML. Both branches fix the country as "SA". Val of an empty or non-numeric
        ' ID gives 0, which selects the text-box branch.
        If Val(CustomerID) <> 0 Then
            ClsXml.CusIdentityId = ClsCust.CustomerIdnNo
            ClsXml.CusIdentityType = ClsCust.CustomerTypeCodeNo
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
            ClsXml.CusIdentityId = TxtIdNo.Text
            ' Looks up the identity type code by the numeric ID typed in TxtTypeIdnitityNo. When
            ' the lookup returns "---", the code "OTH" is used instead, so the XML never carries
            ' "---" as an identity type.
            Dim CustomerTypeCodeNo As String = Clsmain.GetEnter4("InvoiceIndentifyType", "IndTypeCode", "ID", Val(TxtTypeIdnitityNo.Text))
            If CustomerTypeCodeNo = "---" Then
                ClsXml.CusIdentityType = "OTH"
            Else
                ClsXml.CusIdentityType = CustomerTypeCodeNo
            End If

            ClsXml.CusVAT = TxtTaxNo.Text
            ClsXml.CusRegistrationName = TxtCustomerName.Text
            ClsXml.CusStreetName = TxtAddress.Text
            ClsXml.CusBuildingNumber = TxtBulidNo.Text
            ClsXml.CusPlotIdentification = TxtSubNo.Text
            ClsXml.CusCitySubdivisionName = TxtDist.Text
            ' Only the city ID is stored on the form, so the city name for the XML is looked up in
            ' Cities by TxtCityID.
            ClsXml.CusCityName = Clsmain.GetEnter4("Cities", "CityNameArb", "CityID", TxtCityID.Text)
            ClsXml.CusPostalZone = TxtZip.Text
            ClsXml.CusCountry = "SA"
        End If

        '//base Date 
        ClsXml.InvoiceID = BranchCodeNo & "-" & TxtInvoiceNo.Text
        ' Issue date and time come from the clock at save time, while the delivery date comes from
        ' DTInvoice. The time format adds a literal trailing Z, giving text such as "14:05:09Z".
        ClsXml.InDate = Format(Convert.ToDateTime(Date.Now), "yyyy-MM-dd")
        ClsXml.InTime = Format(Convert.ToDateTime(Date.Now), "HH:mm:ssZ")
        ClsXml.InDateDelivery = Format(Convert.ToDateTime(DTInvoice.Text), "yyyy-MM-dd")
        ClsXml.GuidUUID = UUID
        ' Fixed values for a return made through this form: document type "381", category 2 and
        ' reason "0". None of these vary with the input.
        ClsXml.InvoiceTypeCode = "381"
        ClsXml.CategoryID = 2
        ClsXml.ReasonTypasID = "0"

        ' The payment means follows the cash radio button: cash sends 10 and any other choice
        ' sends 30. The header's @PayType below uses 0 and 1 for the same choice.
        If RBCash.Checked Then
            ClsXml.PaymentMeanID = 10
        Else
            ClsXml.PaymentMeanID = 30
        End If


        ' A fixed Arabic return-reason text is sent for every return, together with a reference to
        ' the original invoice built as branch code, hyphen, then TxtReturnNo.
        ClsXml.OptionReturnID = "الغاء او وقف التوريد بحد حدوثة كليا او جزئيا"
        ClsXml.InvoiceOrginailNo = BranchCodeNo & "-" & TxtReturnNo.Text

        ' Clearance mode needs both the year setting "True" and a non-empty production token. The
        ' same two-part test repeats for @InvQrCode, @ClearanceStatus and the send step, so change
        ' all four together.
        If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
            ' The hash lookup takes the branch, form value 10, the new invoice number and the
            ' selected VAT invoice type. Because it runs after numbering, a retry through Start
            ' repeats it with the new number.
            ClsXml.PrInvoiceHash = (Clsmain.GetHashInvoice(BranchID, 10, TxtInvoiceNo.Text, CmbTypeInvoiceVat.SelectedValue))
            ClsXml.BiSecurityToken = ClsZCsr.ProdOnboardToken
            ClsXml.BiSecuritySecret = ClsZCsr.ProdOnboardSecret
            ClsXml.PrivateKey = ClsZCsr.PrivateKey
            ' A "0" is appended to the selected VAT type before it is passed, so "010000" becomes
            ' "0100000". The signed result is read back from ClsXml's _currentHash and
            ' _qrCodeString fields.
            ClsXml.ReportInvoiceTax(DGVINVOICE, CmbTypeInvoiceVat.SelectedValue & "0", BranchID, 10)


            ' An empty hash after ReportInvoiceTax means signing failed. The method shows ClsXml's
            ' error text and exits. No connection has been opened yet, so nothing is stored,
            ' though the new numbers stay visible in the form.
            If ClsXml._currentHash = "" Then
                MessageBox.Show(Clsmain.GetMsg("NotSaveInvoiceErrorXml") + vbNewLine + ClsXml._ErrorSigned, Clsmain.GetMsg("HeaderRepN"))
                Exit Sub
            End If
        Else
            ' Outside clearance mode these ClsXml fields are emptied, so values left from an
            ' earlier invoice are not reused for this one.
            ClsXml._currentHash = ""
            ClsXml._qrCodeString = ""
            ClsXml._SignedInvoice64 = ""
        End If


        ' One connection and one transaction cover the header, every grid line and every joined
        ' item row. Nothing is committed until all of them have executed.
        Using conn As New SqlConnection(SqlConstring)
            conn.Open()
            Dim transaction As SqlTransaction = conn.BeginTransaction()

            ' One command object is reused for both stored procedures. Its parameter list is
            ' cleared and rebuilt between the header and the detail inserts.
            Using cmd As New SqlCommand()
                cmd.Connection = conn
                cmd.Transaction = transaction
                cmd.CommandType = CommandType.StoredProcedure

                Try
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Insert_AllInvoices"
                    ' Values are assigned by index right after each Add, so every index must match
                    ' the position of its Add. Inserting or removing a parameter means renumbering
                    ' every index after it. Later lines also read back indexes 10, 14, 31 and 46.
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(0).Value = TxtID.Text

                    cmd.Parameters.Add("@InvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(1).Value = TxtInvoiceNo.Text
                    cmd.Parameters.Add("@CashierID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(2).Value = AccFID
                    cmd.Parameters.Add("@BranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(3).Value = BranchID
                    cmd.Parameters.Add("@PrCuID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(4).Value = Val(CustomerID)
                    cmd.Parameters.Add("@UserID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(5).Value = UserLoginID
                    cmd.Parameters.Add("@FinancialID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(6).Value = FinancialID
                    cmd.Parameters.Add("@DueDate", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input
                    cmd.Parameters(7).Value = ""
                    cmd.Parameters.Add("@ProvInvNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @ProvInvNo is declared as NVarChar, but the value assigned here is 0.
                    cmd.Parameters(8).Value = 0
                    cmd.Parameters.Add("@ProvInvDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(9).Value = ""
                    cmd.Parameters.Add("@DateGr", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @DateGr is the save date as "yyyy/MM/dd", not DTInvoice. It is copied into
                    ' @SupplyInDate and used to build the fallback QR timestamp.
                    cmd.Parameters(10).Value = Format(Now, "yyyy/MM/dd")

                    cmd.Parameters.Add("@DateHi", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' When CalnderID is 0, @DateHi is produced by ConvertDateCalendarH. Any other
                    ' value uses ConvertDateCalendarG. Both calls convert the same "yyyy/MM/dd"
                    ' text of the current date.
                    If CalnderID = 0 Then
                        cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarH(Format(Now, "yyyy/MM/dd"))
                    Else
                        cmd.Parameters(11).Value = Clsmain.ConvertDateCalendarG(Format(Now, "yyyy/MM/dd"))
                    End If


                    cmd.Parameters.Add("@TotalInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The totals are read from the display text boxes through Clsmain.GetDisNo,
                    ' not recalculated from the grid. They must be current when SaveRecord runs.
                    cmd.Parameters(12).Value = Clsmain.GetDisNo(TxtTotals.Text)
                    cmd.Parameters.Add("@DiscountInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(13).Value = Clsmain.GetDisNo(TxtDiscountAmount.Text)
                    cmd.Parameters.Add("@NetInv", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(14).Value = Clsmain.GetDisNo(TxtNet.Text)
                    cmd.Parameters.Add("@Note", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' The note text depends on the exact culture string: "ar-Sa" gets the Arabic
                    ' wording and "en-Us" the English. Each holds the order number after a line
                    ' break and a colon.
                    If currentLanguage = "ar-Sa" Then
                        cmd.Parameters(15).Value = " إرجاع الطلب رقم " + vbNewLine + ":" + TxtOrderNo.Text
                    ElseIf currentLanguage = "en-Us" Then
                        cmd.Parameters(15).Value = " Return Order No " + vbNewLine + ":" + TxtOrderNo.Text
                    End If
                    cmd.Parameters.Add("@Done", SqlDbType.Bit).Direction = ParameterDirection.Input
                    cmd.Parameters(16).Value = False
                    cmd.Parameters.Add("@UpdatePrice", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(17).Value = 0
                    cmd.Parameters.Add("@PayType", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' Cash stores 0 in @PayType and any other choice stores 1.
                    If RBCash.Checked Then
                        cmd.Parameters(18).Value = 0
                    Else
                        cmd.Parameters(18).Value = 1
                    End If
                    cmd.Parameters.Add("@OrderPurchase", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(19).Value = 0
                    cmd.Parameters.Add("@FrmValue", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' FrmValue 10 is the same value used to scope MaxRecord8, the hash lookup,
                    ' GetPostDoc, posting and ClsZactSend.TypeDoc. These must stay equal for the
                    ' numbering and follow-up steps to match this document.
                    cmd.Parameters(20).Value = 10
                    cmd.Parameters.Add("@CustomerName", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    cmd.Parameters(21).Value = TxtCustomerName.Text
                    cmd.Parameters.Add("@PriceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(22).Value = 0
                    cmd.Parameters.Add("@QutationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(23).Value = 0
                    cmd.Parameters.Add("@ReturnInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The original invoice number is stored with Val, so a blank or non-numeric
                    ' TxtReturnNo becomes 0. The XML reference still uses the raw text.
                    cmd.Parameters(24).Value = Val(TxtReturnNo.Text)
                    cmd.Parameters.Add("@DateEnd", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(25).Value = ""
                    cmd.Parameters.Add("@SalesManCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(26).Value = Val(SalesmanPosID)
                    cmd.Parameters.Add("@Bookmark", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' @Bookmark is the opposite of the CloseOrderPos string. "False" stores True,
                    ' and any other value, including "True", stores False. The values are strings
                    ' converted to the bit type.
                    If CloseOrderPos = "False" Then
                        cmd.Parameters(27).Value = "True"
                    Else
                        cmd.Parameters(27).Value = "False"
                    End If
                    cmd.Parameters.Add("@PofitInvoice", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(28).Value = 0
                    cmd.Parameters.Add("@BonusPercent", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(29).Value = 0
                    cmd.Parameters.Add("@CopyNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(30).Value = 0
                    cmd.Parameters.Add("@TimeIN", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(31).Value = Format(Now, "HH:mm")
                    cmd.Parameters.Add("@CostCenterID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(32).Value = Val(CostCenterPosID)
                    cmd.Parameters.Add("@AccID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(33).Value = 0
                    cmd.Parameters.Add("@CarID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(34).Value = Val(TxtCarNo.Text)
                    cmd.Parameters.Add("@EmployeeID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(35).Value = 0
                    cmd.Parameters.Add("@PostionID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(36).Value = 0
                    cmd.Parameters.Add("@DeliveryID ", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(37).Value = 0
                    cmd.Parameters.Add("@PointActive", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(38).Value = 0
                    cmd.Parameters.Add("@OrderPosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(39).Value = Val(TxtOrderNo.Text)
                    cmd.Parameters.Add("@TablePosNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(40).Value = Val(TxtTableNo.Text)
                    cmd.Parameters.Add("@TypeOrderPos", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' The order type is 1, 2 or 3, depending on which of RBON, RBOFF or RBDE is
                    ' checked, tested in that order.
                    If RBON.Checked Then
                        cmd.Parameters(41).Value = 1
                    ElseIf RBOFF.Checked Then
                        cmd.Parameters(41).Value = 2
                    ElseIf RBDE.Checked Then
                        cmd.Parameters(41).Value = 3
                    End If
                    cmd.Parameters.Add("@TypeReturn", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(42).Value = 0
                    cmd.Parameters.Add("@DateDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' The booking date and time come from the form-level fields BooKDate and
                    ' BookTime as they stand. This method does not set them.
                    cmd.Parameters(43).Value = BooKDate
                    cmd.Parameters.Add("@TimeDelivery", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(44).Value = BookTime
                    cmd.Parameters.Add("@BookingID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(45).Value = 0

                    cmd.Parameters.Add("@TaxAmount", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters(46).Value = Clsmain.GetDisNo(TxtTaxTotal.Text)
                    cmd.Parameters.Add("@PerTaxAmount", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(47).Value = 0
                    cmd.Parameters.Add("@PCTaxNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(48).Value = TxtTaxNo.Text

                    cmd.Parameters.Add("@CustPoint", SqlDbType.Money).Direction = ParameterDirection.Input
                    ' The customer point value comes from GetPointCustomer and is computed while
                    ' the header parameters are being built.
                    cmd.Parameters(49).Value = GetPointCustomer()

                    cmd.Parameters.Add("@PreparationID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(50).Value = 0
                    cmd.Parameters.Add("@WaybillNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(51).Value = TxtWaybillNo.Text
                    cmd.Parameters.Add("@QrCode", SqlDbType.Image).Direction = ParameterDirection.Input
                    cmd.Parameters(52).Value = DBNull.Value
                    cmd.Parameters.Add("@SupplyInDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    ' @SupplyInDate copies the value already given to @DateGr, so both columns
                    ' hold the same "yyyy/MM/dd" text.
                    cmd.Parameters(53).Value = cmd.Parameters(10).Value
                    cmd.Parameters.Add("@CheckNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(54).Value = ""
                    cmd.Parameters.Add("@CheckDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(55).Value = ""
                    cmd.Parameters.Add("@CurrencyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(56).Value = DBNull.Value
                    cmd.Parameters.Add("@Transfer", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters(57).Value = 0
                    cmd.Parameters.Add("@CustomerBranchID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(58).Value = 0
                    cmd.Parameters.Add("@MobileCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(59).Value = TxtMobielNo.Text
                    cmd.Parameters.Add("@AddressCustomer", SqlDbType.NVarChar, 200).Direction = ParameterDirection.Input
                    cmd.Parameters(60).Value = TxtAddress.Text
                    cmd.Parameters.Add("@IdentNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(61).Value = TxtIdNo.Text
                    cmd.Parameters.Add("@CardNoCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(62).Value = TxtCardNo.Text
                    cmd.Parameters.Add("@CouponNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(63).Value = TxtCopenDiscount.Text
                    cmd.Parameters.Add("@CarrierGoodID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(64).Value = 0
                    cmd.Parameters.Add("@TaxExempReasonID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(65).Value = 0
                    cmd.Parameters.Add("@ApprovalsID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(66).Value = 0
                    cmd.Parameters.Add("@ReferenceNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(67).Value = ""
                    cmd.Parameters.Add("@ContractNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(68).Value = ""
                    cmd.Parameters.Add("@InvoiceTypeTax", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(69).Value = CmbTypeInvoiceVat.SelectedValue
                    cmd.Parameters.Add("@PaymentPolicyID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(70).Value = 0

                    cmd.Parameters.Add("@UUID", SqlDbType.UniqueIdentifier).Direction = ParameterDirection.Input
                    cmd.Parameters(71).Value = UUID
                    cmd.Parameters.Add("@ContractDetails", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(72).Value = ""
                    cmd.Parameters.Add("@TaxBounsQty", SqlDbType.Bit).Direction = ParameterDirection.Input
                    cmd.Parameters(73).Value = False
                    cmd.Parameters.Add("@InvoiceOptionReturnID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(74).Value = 1
                    cmd.Parameters.Add("@EmailCustomer", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(75).Value = TxtEmailCus.Text
                    '//ضريبه 
                    cmd.Parameters.Add("@CategoryVatID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' @CategoryVatID is 2 when Val(BranchProTax) is exactly 1, and 3 for any other
                    ' value, including 0 or blank.
                    If Val(BranchProTax) = 1 Then
                        cmd.Parameters(76).Value = 2
                    Else
                        cmd.Parameters(76).Value = 3
                    End If
                    cmd.Parameters.Add("@PaidTaxProvider", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(77).Value = True
                    cmd.Parameters.Add("@InvCountType", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(78).Value = 0
                    ' The hash and XML columns are stored empty even in clearance mode. Of
                    ' ClsXml's results, only the QR string is saved in the header.
                    cmd.Parameters.Add("@InvHashXml", SqlDbType.NVarChar, 255).Direction = ParameterDirection.Input
                    cmd.Parameters(79).Value = ""
                    cmd.Parameters.Add("@Invoicexml", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(80).Value = ""
                    cmd.Parameters.Add("@InvQrCode", SqlDbType.NText).Direction = ParameterDirection.Input
                    ' In clearance mode the QR text is the one ClsXml produced while signing.
                    ' Otherwise it is built locally as a Base64 TLV string from the company name,
                    ' VAT number, timestamp, net total and tax total.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        cmd.Parameters(81).Value = ClsXml._qrCodeString
                    Else
                        ' The timestamp joins the @DateGr date and the @TimeIN time. The time
                        ' holds only hours and minutes, so seconds are always 00. For example,
                        ' "2024/05/01" and "14:05" become "2024-05-01T14:05:00Z". Indexes 14 and
                        ' 46 supply the net and tax amounts.
                        cmd.Parameters(81).Value = ClsTlv.ToBase64QrString(ClsCom.CompanyName, ClsCom.CompVatNo, Format(Convert.ToDateTime(cmd.Parameters(10).Value), "yyyy-MM-dd") & "T" & Format(Convert.ToDateTime(cmd.Parameters(31).Value), "HH:mm:ss") & "Z", cmd.Parameters(14).Value, cmd.Parameters(46).Value)
                    End If

                    cmd.Parameters.Add("@UploadGAZT", SqlDbType.Bit).Direction = ParameterDirection.Input
                    cmd.Parameters(82).Value = False
                    cmd.Parameters.Add("@NotesGAZT", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters(83).Value = ""

                    cmd.Parameters.Add("@ClearanceStatus", SqlDbType.Bit).Direction = ParameterDirection.Input
                    ' @ClearanceStatus is False when the invoice went through clearance signing
                    ' and True otherwise, using the same two-part test as above.
                    If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                        cmd.Parameters(84).Value = False
                    Else
                        cmd.Parameters(84).Value = True
                    End If


                    cmd.Parameters.Add("@CountryID", SqlDbType.Int).Direction = ParameterDirection.Input
                    ' A country or city ID that Val reads as 0, including blank text, is stored as
                    ' database NULL instead of 0.
                    If Val(TxtCountryID.Text) = 0 Then
                        cmd.Parameters(85).Value = DBNull.Value
                    Else
                        cmd.Parameters(85).Value = Val(TxtCountryID.Text)
                    End If

                    cmd.Parameters.Add("@CityID", SqlDbType.Int).Direction = ParameterDirection.Input
                    If Val(TxtCityID.Text) = 0 Then
                        cmd.Parameters(86).Value = DBNull.Value
                    Else
                        cmd.Parameters(86).Value = Val(TxtCityID.Text)
                    End If


                    cmd.Parameters.Add("@PCIDistrict", SqlDbType.NVarChar, 100).Direction = ParameterDirection.Input
                    cmd.Parameters(87).Value = TxtDist.Text
                    cmd.Parameters.Add("@PCBulidNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(88).Value = TxtBulidNo.Text
                    cmd.Parameters.Add("@PCExtraNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(89).Value = TxtSubNo.Text
                    cmd.Parameters.Add("@Zip", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters(90).Value = TxtZip.Text

                    cmd.Parameters.Add("@TypeIdnitityNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters(91).Value = Val(TxtTypeIdnitityNo.Text)


                    ' Header insert. If it reports no affected rows, the transaction is rolled
                    ' back and GoTo Start leaves both Using blocks, disposing the command and
                    ' connection. Numbers, XML data and signing are then redone with a new
                    ' connection and transaction.
                    Dim result As Integer = cmd.ExecuteNonQuery()
                    If result <= 0 Then
                        transaction.Rollback()
                        GoTo Start
                    End If

                    ' The detail parameters are only declared here. Their values are set per row
                    ' below, by index 0 to 33 in this Add order: index 31 is @TaxCode and 33 is
                    ' @InvoiceItemID.
                    cmd.Parameters.Clear()
                    cmd.CommandText = "Insert_AllInvoicesDetails"
                    cmd.Parameters.Add("@InvoiceCode", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@ItemID", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@UnitID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@WarehouseID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@Quantity", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@QuantityBouns", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@QuantityFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@Price", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@TotalDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@DiscountDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@NetDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@CostPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@OtherPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@OfferItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@ProductItem", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@SerialNo", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@NotesItem", SqlDbType.NText).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@TaxDetails", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@TaxPerItem", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@ItemSpID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@UnitSpID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@QuantitySpFull", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@EmployeeID ", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@ComisEmp", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@BatchNo", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@SpecialNo", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@SpeciaQty", SqlDbType.Float).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@SpeciaPrice", SqlDbType.Money).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@SpeciaState", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@ItemReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@BranchReInvoiceID", SqlDbType.Int).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@TaxCode", SqlDbType.NVarChar, 20).Direction = ParameterDirection.Input

                    cmd.Parameters.Add("@SupplyItemDate", SqlDbType.NVarChar, 50).Direction = ParameterDirection.Input
                    cmd.Parameters.Add("@InvoiceItemID", SqlDbType.Int).Direction = ParameterDirection.Input

                    ' The placeholder new row of the grid is skipped. Each other row calls
                    ' ToString on cell values, so an empty (Nothing) cell throws. The catch block
                    ' then rolls back the uncommitted transaction.
                    For Each row As DataGridViewRow In DGVINVOICE.Rows
                        If Not row.IsNewRow Then
                            ' Every detail row is tied to the header through TxtID, the same value
                            ' inserted as @InvoiceCode above.
                            cmd.Parameters(0).Value = TxtID.Text
                            cmd.Parameters(1).Value = row.Cells("ItemID").Value.ToString
                            cmd.Parameters(2).Value = row.Cells("UnitID").Value.ToString
                            cmd.Parameters(3).Value = row.Cells("WarehouseID").Value.ToString
                            cmd.Parameters(4).Value = Val(row.Cells("Quantity").Value.ToString)
                            cmd.Parameters(5).Value = Val(row.Cells("QuantityBouns").Value.ToString)
                            cmd.Parameters(6).Value = Val(row.Cells("QuantityFull").Value.ToString)
                            cmd.Parameters(7).Value = Val(row.Cells("Price").Value.ToString)
                            cmd.Parameters(8).Value = Val(row.Cells("TotalDetails").Value.ToString)
                            cmd.Parameters(9).Value = Val(row.Cells("DiscountDetails").Value.ToString)
                            cmd.Parameters(10).Value = Val(row.Cells("NetDetails").Value.ToString)
                            cmd.Parameters(11).Value = Val(row.Cells("CostPrice").Value.ToString)
                            cmd.Parameters(12).Value = Val(row.Cells("OtherPrice").Value.ToString)
                            cmd.Parameters(13).Value = row.Cells("OfferItem").Value.ToString
                            cmd.Parameters(14).Value = row.Cells("ProductItem").Value.ToString
                            cmd.Parameters(15).Value = ""
                            cmd.Parameters(16).Value = row.Cells("NotesItem").Value.ToString
                            cmd.Parameters(17).Value = Val(row.Cells("TaxDetails").Value.ToString)
                            cmd.Parameters(18).Value = Val(row.Cells("TaxPerItem").Value.ToString)
                            cmd.Parameters(19).Value = row.Cells("ItemSpID").Value.ToString
                            cmd.Parameters(20).Value = 0
                            cmd.Parameters(21).Value = 0
                            ' Each line gets the form-level EmpID, not a value from the row.
                            cmd.Parameters(22).Value = EmpID
                            cmd.Parameters(23).Value = 0
                            cmd.Parameters(24).Value = row.Cells("BatchNo").Value.ToString
                            cmd.Parameters(25).Value = Val(row.Cells("SNo").Value.ToString)
                            cmd.Parameters(26).Value = Val(row.Cells("QuantityS").Value.ToString)
                            cmd.Parameters(27).Value = Val(row.Cells("PriceS").Value.ToString)
                            cmd.Parameters(28).Value = row.Cells("St").Value.ToString
                            cmd.Parameters(29).Value = 0
                            cmd.Parameters(30).Value = 0
                            ' The tax code follows this order. A positive tax percentage gives
                            ' "S". Otherwise, BranchProTax 0 gives "O". Otherwise, a cell code of
                            ' "S" is changed to "Z", and any other cell code is kept. For example,
                            ' rate 15 gives "S"; rate 0 with BranchProTax 1 and cell "S" gives
                            ' "Z"; rate 0 with BranchProTax 0 gives "O".
                            If Val(row.Cells("TaxPerItem").Value.ToString) > 0 Then
                                cmd.Parameters(31).Value = "S"
                            Else
                                If Val(BranchProTax) = 0 Then
                                    cmd.Parameters(31).Value = "O"
                                Else
                                    If row.Cells("TaxCode").Value.ToString = "S" Then
                                        cmd.Parameters(31).Value = "Z"
                                    Else
                                        cmd.Parameters(31).Value = row.Cells("TaxCode").Value.ToString

                                    End If

                                End If

                            End If

                            cmd.Parameters(32).Value = ""
                            ' Line numbers are 1-based grid indexes, so the first grid row is item
                            ' 1. The placeholder row is skipped but has the last index, so no gap
                            ' appears.
                            cmd.Parameters(33).Value = row.Index + 1

                            result = cmd.ExecuteNonQuery()
                        End If
                    Next
                    ' Joined item rows come from the DSJ table ViewQuantityProdectN. They are
                    ' inserted through the same procedure, after the grid lines, with price,
                    ' totals and discount set to 0. The cost price is used for both cost and other
                    ' price. The ProductItem, UnitSpID and SpeciaQty slots take JoinItemID,
                    ' JoinUnitID and Quantity, and TaxPerItem takes AmountVan.
                    For i As Integer = 0 To DSJ.Tables("ViewQuantityProdectN").Rows.Count - 1

                        cmd.Parameters(0).Value = TxtID.Text
                        cmd.Parameters(1).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("ItemIDJ")
                        cmd.Parameters(2).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("UnitIDJ")
                        cmd.Parameters(3).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("WareHouseIDJ")
                        cmd.Parameters(4).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i)("QuantityJ"))
                        cmd.Parameters(5).Value = 0
                        cmd.Parameters(6).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i)("QuantityFullJ"))
                        cmd.Parameters(7).Value = 0
                        cmd.Parameters(8).Value = 0
                        cmd.Parameters(9).Value = 0
                        cmd.Parameters(10).Value = 0
                        cmd.Parameters(11).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("CostPriceJ")
                        cmd.Parameters(12).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("CostPriceJ")
                        cmd.Parameters(13).Value = 0
                        cmd.Parameters(14).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("JoinItemID")
                        cmd.Parameters(15).Value = ""
                        cmd.Parameters(16).Value = ""
                        cmd.Parameters(17).Value = 0
                        cmd.Parameters(18).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i)("AmountVan"))
                        cmd.Parameters(19).Value = ""
                        cmd.Parameters(20).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("JoinUnitID")
                        cmd.Parameters(21).Value = 0
                        cmd.Parameters(22).Value = EmpID
                        cmd.Parameters(23).Value = 0
                        cmd.Parameters(24).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("BatchNoJ")
                        cmd.Parameters(25).Value = 0
                        cmd.Parameters(26).Value = Val(DSJ.Tables("ViewQuantityProdectN").Rows(i)("Quantity"))
                        cmd.Parameters(27).Value = 0
                        cmd.Parameters(28).Value = ""
                        cmd.Parameters(29).Value = 0
                        cmd.Parameters(30).Value = 0
                        cmd.Parameters(31).Value = DSJ.Tables("ViewQuantityProdectN").Rows(i)("TaxCode")
                        cmd.Parameters(32).Value = ""
                        ' Numbering restarts at 1 for these rows. With three grid lines numbered 1
                        ' to 3, the first joined row is also numbered 1.
                        cmd.Parameters(33).Value = i + 1

                        result = cmd.ExecuteNonQuery()
                    Next

                    ' The commit comes only after the header and every detail insert have run
                    ' without an exception. From here on, a failure in printing, logging, posting
                    ' or sending shows a message but leaves the invoice saved, with the form still
                    ' open.
                    transaction.Commit() ' Commit the transaction if all commands succeed

                    ' result holds the last ExecuteNonQuery value. That is the last joined row,
                    ' else the last grid line, else the header. For example, with an empty grid
                    ' and no joined rows, the header's 1 is checked. When this is not positive,
                    ' none of the follow-up steps or the close run, although the data is
                    ' committed.
                    If result > 0 Then
                        If PrintAuto Then
                            BTNPRINTED()
                        End If
                        ' The action is logged with fixed Arabic text meaning adding a sales
                        ' return invoice, code 17, the visible invoice number and the branch.
                        Clsmain.SaveAllTransfer("إضافة فاتوره مردود المبيعات", 17, 0, TxtInvoiceNo.Text, BranchID)
                        ' Posting runs only when GetPostDoc(10) is True and CloseOrderPos is the
                        ' string "True". It receives the internal code TxtID and the net total.
                        If Clsmain.GetPostDoc(10) = True And CloseOrderPos = "True" Then '//Posting Documnet
                            ClsPoAcc.ValdationPostDoc(10, TxtID.Text, Clsmain.GetDisNo(TxtNet.Text), BranchID)
                        End If

                        ' Sending needs all of these: approval on, clearance mode, this machine's
                        ' name (uppercased) equal to ClsZCsr.DeviceName, an internet connection,
                        ' and ClsZactSend.StatusFinised False. If any one fails, the return is
                        ' saved but not sent here.
                        If ZacatApprovedInvoice = "True" Then
                            If CLsYear.ClearnanceZacat = "True" And ClsZCsr.ProdOnboardToken <> "" Then
                                If ClsZCsr.DeviceName = My.Computer.Name.ToUpper Then
                                    If Clsmain.ConnectToInternet() Then
                                        If ClsZactSend.StatusFinised = False Then
                                            Dim m As Boolean = False
                                            ' ZacatApprovedTypeInvoice 0 sends any VAT type, 1
                                            ' sends only "010000", and 2 sends only "020000". Any
                                            ' other value leaves m False, so nothing is sent.
                                            If ZacatApprovedTypeInvoice = 0 Then
                                                m = True
                                            Else
                                                If ZacatApprovedTypeInvoice = 1 Then
                                                    If CmbTypeInvoiceVat.SelectedValue = "010000" Then
                                                        m = True
                                                    End If
                                                ElseIf ZacatApprovedTypeInvoice = 2 Then
                                                    If CmbTypeInvoiceVat.SelectedValue = "020000" Then
                                                        m = True
                                                    End If
                                                End If
                                            End If
                                            If m Then
                                                ClsZactSend.TypeInv = CmbTypeInvoiceVat.SelectedValue
                                                ClsZactSend.TypeDoc = 10
                                                ClsZactSend.TypeBranID = BranchID
                                                ' StatusFinised is set to True before SendData, so a
                                                ' later save skips this block while the flag stays
                                                ' True.
                                                ClsZactSend.StatusFinised = True
                                                ClsZactSend.SendData()

                                            End If

                                        End If

                                    End If
                                End If
                            End If
                        End If

                        ' The number is locked, buttons are re-enabled and the form closes. These
                        ' run only on the success path, so a failure keeps the form open with its
                        ' data.
                        TxtInvoiceNo.ReadOnly = True
                        BTNENABLEDTRUE()
                        Beep()
                        Me.Close()
                    End If

                Catch ex As Exception
                    ' The exception message is shown and not rethrown. Me.Close is skipped, so the
                    ' form stays open. Only an uncommitted transaction is rolled back.
                    MessageBox.Show(ex.Message, Clsmain.GetMsg("HeaderRepN"))
                    If transaction.Connection IsNot Nothing Then
                        transaction.Rollback() ' Rollback the transaction if an error occurs
                    End If
                End Try
            End Using
        End Using

    End Sub


End Class
